''' <summary>
''' Numeric keypad of the payment and fast-sale screens: a key types its character into the box
''' that has the focus in the keypad's window, "Sil" deletes the character before the cursor. The
''' keys never take the focus themselves, so the box keeps it.
''' </summary>
Public Class ButKlv
    Inherits System.Windows.Forms.UserControl

    ''' <summary>A key button that cannot be focused.</summary>
    Private Class Tus
        Inherits Button
        Public Sub New()
            SetStyle(ControlStyles.Selectable, False)
        End Sub
    End Class

    Private Sub Tuslar()
        For Each K As String In {"7", "8", "9", "4", "5", "6", "1", "2", "3", "0", ",", "Sil"}
            Dim B As New Tus
            B.Text = K
            B.Tag = If(K = "Sil", vbBack, K)
            B.Font = New Font("Tahoma", 14, FontStyle.Bold)
            AddHandler B.Click, AddressOf Tus_Click
            Controls.Add(B)
        Next
        Diz()
    End Sub

    ''' <summary>Three keys a row, four rows.</summary>
    Private Sub Diz()
        For I As Integer = 0 To Controls.Count - 1
            Controls(I).SetBounds((I Mod 3) * (Width \ 3), (I \ 3) * (Height \ 4), Width \ 3 - 2, Height \ 4 - 2)
        Next
    End Sub

    Private Sub ButKlv_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Diz()
    End Sub

    Private Sub Tus_Click(sender As Object, e As EventArgs)
        Btn_Klavye.Yaz(Me, sender.Tag)
    End Sub

    'Windows Form Tasarımcısı için gerekli
    Private components As System.ComponentModel.IContainer

    Public Sub New()
        InitializeComponent()
        Tuslar()
    End Sub

    'UserControl parçacığı bileşen listesini temizler.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'NOT: Aşağıdaki yordam Windows Form Tasarımcısı için gereklidir.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'ButKlv
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "ButKlv"
        Me.Size = New System.Drawing.Size(316, 316)
        Me.ResumeLayout(False)

    End Sub
End Class
