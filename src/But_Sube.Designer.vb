<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class But_Sube
    Inherits System.Windows.Forms.UserControl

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

    'Windows Form Tasarımcısı için gerekli
    Private components As System.ComponentModel.IContainer

    'NOT: Aşağıdaki yordam Windows Form Tasarımcısı için gereklidir.
    'Windows Form Tasarımcısı'nı kullanarak değiştirilebilir.  
    'Kod düzenleyici kullanarak değiştirmeyin.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.ME6 = New DevExpress.XtraEditors.SimpleButton()
        Me.ME5 = New DevExpress.XtraEditors.SimpleButton()
        Me.ME4 = New DevExpress.XtraEditors.SimpleButton()
        Me.ME3 = New DevExpress.XtraEditors.SimpleButton()
        Me.ME2 = New DevExpress.XtraEditors.SimpleButton()
        Me.ME1 = New DevExpress.XtraEditors.SimpleButton()
        Me.sola = New DevExpress.XtraEditors.SimpleButton()
        Me.saga = New DevExpress.XtraEditors.SimpleButton()
        Me.SuspendLayout()
        '
        'ME6
        '
        Me.ME6.Appearance.Options.UseTextOptions = True
        Me.ME6.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.ME6.Location = New System.Drawing.Point(500, 0)
        Me.ME6.LookAndFeel.SkinName = "Lilian"
        Me.ME6.LookAndFeel.UseDefaultLookAndFeel = False
        Me.ME6.Name = "ME6"
        Me.ME6.Size = New System.Drawing.Size(98, 60)
        Me.ME6.TabIndex = 64
        Me.ME6.Text = "..."
        '
        'ME5
        '
        Me.ME5.Appearance.Options.UseTextOptions = True
        Me.ME5.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.ME5.Location = New System.Drawing.Point(400, 0)
        Me.ME5.LookAndFeel.SkinName = "Lilian"
        Me.ME5.LookAndFeel.UseDefaultLookAndFeel = False
        Me.ME5.Name = "ME5"
        Me.ME5.Size = New System.Drawing.Size(98, 60)
        Me.ME5.TabIndex = 63
        Me.ME5.Text = "..."
        '
        'ME4
        '
        Me.ME4.Appearance.Options.UseTextOptions = True
        Me.ME4.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.ME4.Location = New System.Drawing.Point(300, 0)
        Me.ME4.LookAndFeel.SkinName = "Lilian"
        Me.ME4.LookAndFeel.UseDefaultLookAndFeel = False
        Me.ME4.Name = "ME4"
        Me.ME4.Size = New System.Drawing.Size(98, 60)
        Me.ME4.TabIndex = 62
        Me.ME4.Text = "..."
        '
        'ME3
        '
        Me.ME3.Appearance.Options.UseTextOptions = True
        Me.ME3.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.ME3.Location = New System.Drawing.Point(200, 0)
        Me.ME3.LookAndFeel.SkinName = "Lilian"
        Me.ME3.LookAndFeel.UseDefaultLookAndFeel = False
        Me.ME3.Name = "ME3"
        Me.ME3.Size = New System.Drawing.Size(98, 60)
        Me.ME3.TabIndex = 61
        Me.ME3.Text = "..."
        '
        'ME2
        '
        Me.ME2.Appearance.Options.UseTextOptions = True
        Me.ME2.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.ME2.Location = New System.Drawing.Point(100, 0)
        Me.ME2.LookAndFeel.SkinName = "Lilian"
        Me.ME2.LookAndFeel.UseDefaultLookAndFeel = False
        Me.ME2.Name = "ME2"
        Me.ME2.Size = New System.Drawing.Size(98, 60)
        Me.ME2.TabIndex = 60
        Me.ME2.Text = "..."
        '
        'ME1
        '
        Me.ME1.Appearance.Options.UseTextOptions = True
        Me.ME1.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.ME1.Location = New System.Drawing.Point(0, 0)
        Me.ME1.LookAndFeel.SkinName = "Lilian"
        Me.ME1.LookAndFeel.UseDefaultLookAndFeel = False
        Me.ME1.Name = "ME1"
        Me.ME1.Size = New System.Drawing.Size(98, 60)
        Me.ME1.TabIndex = 59
        Me.ME1.Text = "..."
        '
        'sola
        '
        Me.sola.Location = New System.Drawing.Point(604, 33)
        Me.sola.LookAndFeel.SkinName = "Lilian"
        Me.sola.LookAndFeel.UseDefaultLookAndFeel = False
        Me.sola.Name = "sola"
        Me.sola.Size = New System.Drawing.Size(65, 30)
        Me.sola.TabIndex = 74
        Me.sola.Text = "<<"
        Me.sola.Visible = False
        '
        'saga
        '
        Me.saga.Location = New System.Drawing.Point(604, 0)
        Me.saga.LookAndFeel.SkinName = "Lilian"
        Me.saga.LookAndFeel.UseDefaultLookAndFeel = False
        Me.saga.Name = "saga"
        Me.saga.Size = New System.Drawing.Size(65, 30)
        Me.saga.TabIndex = 73
        Me.saga.Text = ">>"
        Me.saga.Visible = False
        '
        'But_Sube
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.sola)
        Me.Controls.Add(Me.saga)
        Me.Controls.Add(Me.ME6)
        Me.Controls.Add(Me.ME5)
        Me.Controls.Add(Me.ME4)
        Me.Controls.Add(Me.ME3)
        Me.Controls.Add(Me.ME2)
        Me.Controls.Add(Me.ME1)
        Me.Name = "But_Sube"
        Me.Size = New System.Drawing.Size(674, 67)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ME6 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ME5 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ME4 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ME3 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ME2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ME1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents sola As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents saga As DevExpress.XtraEditors.SimpleButton
End Class
