''' <summary>
''' Bill-line panel of Tahsilat2 (the bill's lines, and the lines chosen to close): one button
''' per line (a_sira, a_adi, a_mik, a_tut); a click raises X_Lannolix_Sec with the line's a_sira.
''' </summary>
Public Class ButMasaPan
    Inherits System.Windows.Forms.UserControl

    Public Event X_Lannolix_Sec(ByVal Sira As Long)
    Friend WithEvents FLP As System.Windows.Forms.FlowLayoutPanel

    Public Sub Yukle(ByVal T As DataTable)
        FLP.Controls.Clear()
        For i As Integer = 0 To T.Rows.Count - 1
            Dim B As New DevExpress.XtraEditors.SimpleButton
            B.Size = New System.Drawing.Size(150, 60)
            B.Tag = eyaz.eyazdll4.NULN(T, i, "a_sira")
            B.Text = eyaz.eyazdll4.NULA(T, i, "a_adi") & vbCrLf & eyaz.eyazdll4.NULD(T, i, "a_mik") & " = " & eyaz.eyazdll4.NULD(T, i, "a_tut")
            AddHandler B.Click, Sub(o, e) RaiseEvent X_Lannolix_Sec(CLng(o.Tag))
            FLP.Controls.Add(B)
        Next
    End Sub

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
        Me.FLP = New System.Windows.Forms.FlowLayoutPanel()
        Me.SuspendLayout()
        '
        'FLP
        '
        Me.FLP.AutoScroll = True
        Me.FLP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FLP.Name = "FLP"
        '
        'ButMasaPan
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.FLP)
        Me.Name = "ButMasaPan"
        Me.Size = New System.Drawing.Size(498, 447)
        Me.ResumeLayout(False)

    End Sub
End Class
