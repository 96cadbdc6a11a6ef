''' <summary>
''' Picker for a stock item (stok) or, with IsMenuAra, a set menu (men_menumas). The choice comes
''' back in ID, ADI and KOD; Tag stays "CIK" when nothing was chosen. Only declared for now: the screen itself comes with a later issue.
''' </summary>
Public Class STOK_Y
    Inherits System.Windows.Forms.Form

    Public IsMenuAra As Boolean = False
    Public ID As Long = 0
    Public ADI As String = ""
    Public KOD As String = ""

    'Windows Form Tasarımcısı için gerekli
    Private components As System.ComponentModel.IContainer

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form, bileşen listesini temizler.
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
        'STOK_Y
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(600, 400)
        Me.Name = "STOK_Y"
        Me.Text = "Stok Seç"
        Me.ResumeLayout(False)

    End Sub

    Private Sub STOK_Y_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Nothing is chosen until a row is picked, so closing the dialog counts as a cancel.
        Me.Tag = "CIK"
    End Sub
End Class
