<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class YemekSepetiAyarlari
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.T_KULLANICI = New System.Windows.Forms.TextBox()
        Me.T_SIFRE = New System.Windows.Forms.TextBox()
        Me.N_SURE = New System.Windows.Forms.NumericUpDown()
        Me.B_KAYDET = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.N_SURE, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 13)
        Me.Label1.Text = "Kullanıcı Adı"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 13)
        Me.Label2.Text = "Şifre"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 75)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(140, 13)
        Me.Label3.Text = "Sipariş Kontrolü (saniye)"
        '
        'T_KULLANICI
        '
        Me.T_KULLANICI.Location = New System.Drawing.Point(160, 12)
        Me.T_KULLANICI.MaxLength = 300
        Me.T_KULLANICI.Name = "T_KULLANICI"
        Me.T_KULLANICI.Size = New System.Drawing.Size(180, 20)
        Me.T_KULLANICI.TabIndex = 0
        '
        'T_SIFRE
        '
        Me.T_SIFRE.Location = New System.Drawing.Point(160, 42)
        Me.T_SIFRE.MaxLength = 300
        Me.T_SIFRE.Name = "T_SIFRE"
        Me.T_SIFRE.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.T_SIFRE.Size = New System.Drawing.Size(180, 20)
        Me.T_SIFRE.TabIndex = 1
        '
        'N_SURE
        '
        Me.N_SURE.Location = New System.Drawing.Point(160, 72)
        Me.N_SURE.Maximum = New Decimal(New Integer() {3600, 0, 0, 0})
        Me.N_SURE.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.N_SURE.Name = "N_SURE"
        Me.N_SURE.Size = New System.Drawing.Size(80, 20)
        Me.N_SURE.TabIndex = 2
        Me.N_SURE.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'B_KAYDET
        '
        Me.B_KAYDET.Location = New System.Drawing.Point(240, 105)
        Me.B_KAYDET.Name = "B_KAYDET"
        Me.B_KAYDET.Size = New System.Drawing.Size(100, 30)
        Me.B_KAYDET.TabIndex = 3
        Me.B_KAYDET.Text = "Kaydet"
        '
        'YemekSepetiAyarlari
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(355, 148)
        Me.Controls.Add(Me.B_KAYDET)
        Me.Controls.Add(Me.N_SURE)
        Me.Controls.Add(Me.T_SIFRE)
        Me.Controls.Add(Me.T_KULLANICI)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "YemekSepetiAyarlari"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Yemek Sepeti Ayarları"
        CType(Me.N_SURE, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents T_KULLANICI As System.Windows.Forms.TextBox
    Friend WithEvents T_SIFRE As System.Windows.Forms.TextBox
    Friend WithEvents N_SURE As System.Windows.Forms.NumericUpDown
    Friend WithEvents B_KAYDET As DevExpress.XtraEditors.SimpleButton
End Class
