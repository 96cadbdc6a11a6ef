''' <summary>
''' The report viewer. Callers fill the template name (R_DOSYA, a .frx file), the data slots and
''' R_TUR ("DATA" = R_VERI only, "DATAn" = R_VERI and R_VERI1..n), then Show it. R_YAZDIR = True
''' prints at once without a preview. R_SQL is always "". The templates ship in the Raporlar folder
''' next to the program; slot R_VERIn is registered as the data source VERIn.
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

    Private ReadOnly Rapor As New FastReport.Report

    Private Sub FR_Goster_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim Veriler As DataTable() = {R_VERI, R_VERI1, R_VERI2, R_VERI3, R_VERI4, R_VERI5, R_VERI6, R_VERI7, R_VERI8, R_VERI9, R_VERI10, R_VERI11}
        Rapor.Load(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Raporlar", R_DOSYA))
        ' "DATA" gives 0, "DATA8" gives 8: the last slot registered. Empty slots are left out.
        For I As Integer = 0 To Val(Mid(R_TUR, 5))
            If Veriler(I) IsNot Nothing Then Rapor.RegisterData(Veriler(I), "VERI" & If(I = 0, "", I.ToString()))
        Next
        Rapor.Prepare()
        If R_YAZDIR = True Then
            Rapor.Print()
            Close()
        Else
            Rapor.Preview = PreviewControl1
            Rapor.ShowPrepared()
        End If
    End Sub

    'Windows Form Tasarımcısı için gerekli
    Private components As System.ComponentModel.IContainer
    Friend WithEvents PreviewControl1 As FastReport.Preview.PreviewControl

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
        Me.PreviewControl1 = New FastReport.Preview.PreviewControl()
        Me.SuspendLayout()
        '
        'PreviewControl1
        '
        Me.PreviewControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PreviewControl1.Location = New System.Drawing.Point(0, 0)
        Me.PreviewControl1.Name = "PreviewControl1"
        Me.PreviewControl1.Size = New System.Drawing.Size(800, 600)
        Me.PreviewControl1.TabIndex = 0
        '
        'FR_Goster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 600)
        Me.Controls.Add(Me.PreviewControl1)
        Me.Name = "FR_Goster"
        Me.Text = "Rapor"
        Me.ResumeLayout(False)

    End Sub
End Class
