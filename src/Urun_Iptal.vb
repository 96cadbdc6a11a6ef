''' <summary>
''' Asks why a line is cancelled (men_iptal_neden) and which authorised user approves it. DURUM
''' is True when approved, with the approving user in USER_ID and the reason in IPTAL_ID.
''' Only declared for now: the screen itself comes with a later issue.
''' </summary>
Public Class Urun_Iptal
    Inherits System.Windows.Forms.Form

    Public DURUM As Boolean = False
    Public USER_ID As Integer = 0
    Public IPTAL_ID As Integer = 0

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
        'Urun_Iptal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(400, 300)
        Me.Name = "Urun_Iptal"
        Me.Text = "Ürün İptal"
        Me.ResumeLayout(False)

    End Sub
End Class
