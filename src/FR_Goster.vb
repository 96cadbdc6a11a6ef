''' <summary>
''' The report viewer. Callers fill the template name (R_DOSYA, a .frx file), the data slots and
''' R_TUR ("DATA" = R_VERI only, "DATAn" = R_VERI and R_VERI1..n), then Show it. R_YAZDIR = True
''' prints at once without a preview. R_SQL is always "". Only declared for now: rendering through
''' the report library comes with a later issue.
''' </summary>
Public Class FR_Goster
    Inherits System.Windows.Forms.Form

    Public R_TUR As String = ""
    Public R_DOSYA As String = ""
    Public R_SQL As String = ""
    Public R_YAZDIR As Boolean = False
    Public R_VERI As DataTable
    Public R_VERI1 As DataTable
    Public R_VERI2 As DataTable
    Public R_VERI3 As DataTable
    Public R_VERI4 As DataTable
    Public R_VERI5 As DataTable
    Public R_VERI6 As DataTable
    Public R_VERI7 As DataTable
    Public R_VERI8 As DataTable
    Public R_VERI9 As DataTable
    Public R_VERI10 As DataTable
    Public R_VERI11 As DataTable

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
        'FR_Goster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 600)
        Me.Name = "FR_Goster"
        Me.Text = "Rapor"
        Me.ResumeLayout(False)

    End Sub
End Class
