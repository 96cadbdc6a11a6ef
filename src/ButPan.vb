''' <summary>
''' Product button panel of the room-bill screen (men_panmas / men_pandet): Yukle shows one button
''' per product of a panel, row by row; a press raises X_Urun with the product's stock id.
''' </summary>
Public Class ButPan
    Inherits System.Windows.Forms.UserControl

    Public Event X_Urun(ByVal SID As Long, ByVal Adi As String)

    'Windows Form Tasarımcısı için gerekli
    Private components As System.ComponentModel.IContainer

    Public Sub New()
        InitializeComponent()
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
        'ButPan
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "ButPan"
        Me.Size = New System.Drawing.Size(420, 300)
        Me.AutoScroll = True
        Me.ResumeLayout(False)

    End Sub

    Public Sub Yukle(ByVal PID As Long)
        Controls.Clear()
        Dim T As DataTable = eyaz.eyazdll4.SQL_TABLO("SELECT D.a_sid, S.a_adi FROM " & eyaz.eyazdll4.KUL.tfrm & "men_pandet AS D INNER JOIN " & eyaz.eyazdll4.KUL.tfrm & "stok AS S ON S.a_id = D.a_sid WHERE D.a_pid = @p ORDER BY D.a_sat, D.a_sut",
                                                    New Dictionary(Of String, Object) From {{"@p", CInt(PID)}})
        For I As Integer = 0 To T.Rows.Count - 1
            Dim B As New Button
            B.Size = New Size(120, 70)
            B.Location = New Point((I Mod 4) * 124, (I \ 4) * 74)
            B.Font = New Font("Tahoma", 10, FontStyle.Bold)
            B.Text = eyaz.eyazdll4.NULA(T, I, "a_adi")
            B.Tag = eyaz.eyazdll4.NULN(T, I, "a_sid")
            AddHandler B.Click, AddressOf Urun_Click
            Controls.Add(B)
        Next
    End Sub

    Private Sub Urun_Click(sender As Object, e As EventArgs)
        RaiseEvent X_Urun(Val(sender.Tag), sender.Text)
    End Sub
End Class
