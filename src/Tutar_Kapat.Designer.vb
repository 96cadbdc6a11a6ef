Partial Class Tutar_Kapat
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SMASA = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.LTOPLAM = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.KASA1 = New DevExpress.XtraEditors.SimpleButton()
        Me.BANKA1 = New DevExpress.XtraEditors.SimpleButton()
        Me.BANKA2 = New DevExpress.XtraEditors.SimpleButton()
        Me.BANKA3 = New DevExpress.XtraEditors.SimpleButton()
        Me.TL_K1 = New DevExpress.XtraEditors.SimpleButton()
        Me.Button3 = New DevExpress.XtraEditors.SimpleButton()
        Me.Button4 = New DevExpress.XtraEditors.SimpleButton()
        Me.Button5 = New DevExpress.XtraEditors.SimpleButton()
        Me.LCari_Hesap = New System.Windows.Forms.Label()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Button6 = New DevExpress.XtraEditors.SimpleButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Panel_ISK = New System.Windows.Forms.Panel()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.TISK1 = New eyaz.Tsayi()
        Me.SimpleButton6 = New DevExpress.XtraEditors.SimpleButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.LBL_FATID = New System.Windows.Forms.Label()
        Me.XGrid1 = New eyaz.XGrid()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Txt_FaturaNo = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
        Me.CHB_Yazarkasa = New System.Windows.Forms.CheckBox()
        Me.SimpleButton3 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton4 = New DevExpress.XtraEditors.SimpleButton()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.L_ANOSU = New System.Windows.Forms.Label()
        Me.P_Fat_Fis = New System.Windows.Forms.Panel()
        Me.R_Fis = New System.Windows.Forms.RadioButton()
        Me.R_Fat = New System.Windows.Forms.RadioButton()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.TACIK1 = New eyaz.Tsayi()
        Me.TPuan = New eyaz.Tsayi()
        Me.TBANKA3 = New eyaz.Tsayi()
        Me.TBANKA2 = New eyaz.Tsayi()
        Me.TBANKA1 = New eyaz.Tsayi()
        Me.TKASA1 = New eyaz.Tsayi()
        Me.L_ANOTU = New System.Windows.Forms.Label()
        Me.SimpleButton5 = New DevExpress.XtraEditors.SimpleButton()
        Me.Button2 = New DevExpress.XtraEditors.SimpleButton()
        Me.Button1 = New DevExpress.XtraEditors.SimpleButton()
        Me.ButKlv1 = New ADISYON.ButKlv()
        Me.Panel_ISK.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.P_Fat_Fis.SuspendLayout()
        Me.SuspendLayout()
        '
        'SMASA
        '
        Me.SMASA.BackColor = System.Drawing.Color.Maroon
        Me.SMASA.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.SMASA.ForeColor = System.Drawing.Color.White
        Me.SMASA.Location = New System.Drawing.Point(3, 6)
        Me.SMASA.Name = "SMASA"
        Me.SMASA.Size = New System.Drawing.Size(312, 31)
        Me.SMASA.TabIndex = 12
        Me.SMASA.Tag = "-1"
        Me.SMASA.Text = "Hesap Bilgisi"
        Me.SMASA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DimGray
        Me.Label10.Location = New System.Drawing.Point(3, 42)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(284, 29)
        Me.Label10.TabIndex = 13
        Me.Label10.Text = "Hesap Tutarı"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DimGray
        Me.Label1.Location = New System.Drawing.Point(318, 42)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(193, 29)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "0"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DimGray
        Me.Label2.Location = New System.Drawing.Point(517, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(74, 29)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "TL"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(291, 42)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(24, 29)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = ":"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold)
        Me.Label13.Location = New System.Drawing.Point(291, 248)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(24, 39)
        Me.Label13.TabIndex = 29
        Me.Label13.Text = ":"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold)
        Me.Label14.Location = New System.Drawing.Point(291, 293)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(24, 39)
        Me.Label14.TabIndex = 30
        Me.Label14.Text = ":"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold)
        Me.Label15.Location = New System.Drawing.Point(291, 337)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(24, 39)
        Me.Label15.TabIndex = 31
        Me.Label15.Text = ":"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold)
        Me.Label16.Location = New System.Drawing.Point(291, 381)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(24, 39)
        Me.Label16.TabIndex = 32
        Me.Label16.Text = ":"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.DimGray
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Location = New System.Drawing.Point(3, 212)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(585, 31)
        Me.Label17.TabIndex = 33
        Me.Label17.Text = "Hesap Kapama Şekli"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LTOPLAM
        '
        Me.LTOPLAM.BackColor = System.Drawing.Color.White
        Me.LTOPLAM.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LTOPLAM.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.LTOPLAM.ForeColor = System.Drawing.Color.DimGray
        Me.LTOPLAM.Location = New System.Drawing.Point(318, 509)
        Me.LTOPLAM.Name = "LTOPLAM"
        Me.LTOPLAM.Size = New System.Drawing.Size(193, 36)
        Me.LTOPLAM.TabIndex = 34
        Me.LTOPLAM.Text = "0"
        Me.LTOPLAM.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold)
        Me.Label18.Location = New System.Drawing.Point(291, 110)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(24, 29)
        Me.Label18.TabIndex = 40
        Me.Label18.Text = ":"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label20.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.DimGray
        Me.Label20.Location = New System.Drawing.Point(517, 110)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(74, 29)
        Me.Label20.TabIndex = 39
        Me.Label20.Text = "TL"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label21.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.DimGray
        Me.Label21.Location = New System.Drawing.Point(318, 110)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(193, 29)
        Me.Label21.TabIndex = 38
        Me.Label21.Text = "0"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label22.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.DimGray
        Me.Label22.Location = New System.Drawing.Point(3, 110)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(284, 29)
        Me.Label22.TabIndex = 37
        Me.Label22.Text = "Önceden Ödenen"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold)
        Me.Label23.Location = New System.Drawing.Point(291, 144)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(24, 29)
        Me.Label23.TabIndex = 44
        Me.Label23.Text = ":"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label24.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.DimGray
        Me.Label24.Location = New System.Drawing.Point(517, 144)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(74, 29)
        Me.Label24.TabIndex = 43
        Me.Label24.Text = "TL"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label25.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.DimGray
        Me.Label25.Location = New System.Drawing.Point(318, 144)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(193, 29)
        Me.Label25.TabIndex = 42
        Me.Label25.Text = "0"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label26.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.DimGray
        Me.Label26.Location = New System.Drawing.Point(3, 144)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(284, 29)
        Me.Label26.TabIndex = 41
        Me.Label26.Text = "Kalan Hesap Tutarı"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'KASA1
        '
        Me.KASA1.Appearance.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.KASA1.Appearance.ForeColor = System.Drawing.Color.DimGray
        Me.KASA1.Appearance.Options.UseFont = True
        Me.KASA1.Appearance.Options.UseForeColor = True
        Me.KASA1.Appearance.Options.UseTextOptions = True
        Me.KASA1.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.KASA1.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.KASA1.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat
        Me.KASA1.Location = New System.Drawing.Point(3, 248)
        Me.KASA1.LookAndFeel.SkinName = "Lilian"
        Me.KASA1.LookAndFeel.UseDefaultLookAndFeel = False
        Me.KASA1.Name = "KASA1"
        Me.KASA1.Size = New System.Drawing.Size(284, 39)
        Me.KASA1.TabIndex = 45
        Me.KASA1.Tag = "0"
        Me.KASA1.Text = "..."
        '
        'BANKA1
        '
        Me.BANKA1.Appearance.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.BANKA1.Appearance.ForeColor = System.Drawing.Color.DimGray
        Me.BANKA1.Appearance.Options.UseFont = True
        Me.BANKA1.Appearance.Options.UseForeColor = True
        Me.BANKA1.Appearance.Options.UseTextOptions = True
        Me.BANKA1.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.BANKA1.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.BANKA1.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat
        Me.BANKA1.Location = New System.Drawing.Point(3, 293)
        Me.BANKA1.LookAndFeel.SkinName = "Lilian"
        Me.BANKA1.LookAndFeel.UseDefaultLookAndFeel = False
        Me.BANKA1.Name = "BANKA1"
        Me.BANKA1.Size = New System.Drawing.Size(284, 39)
        Me.BANKA1.TabIndex = 46
        Me.BANKA1.Tag = "0"
        Me.BANKA1.Text = "..."
        '
        'BANKA2
        '
        Me.BANKA2.Appearance.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.BANKA2.Appearance.ForeColor = System.Drawing.Color.DimGray
        Me.BANKA2.Appearance.Options.UseFont = True
        Me.BANKA2.Appearance.Options.UseForeColor = True
        Me.BANKA2.Appearance.Options.UseTextOptions = True
        Me.BANKA2.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.BANKA2.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.BANKA2.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat
        Me.BANKA2.Location = New System.Drawing.Point(3, 337)
        Me.BANKA2.LookAndFeel.SkinName = "Lilian"
        Me.BANKA2.LookAndFeel.UseDefaultLookAndFeel = False
        Me.BANKA2.Name = "BANKA2"
        Me.BANKA2.Size = New System.Drawing.Size(284, 39)
        Me.BANKA2.TabIndex = 47
        Me.BANKA2.Tag = "0"
        Me.BANKA2.Text = "..."
        '
        'BANKA3
        '
        Me.BANKA3.Appearance.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.BANKA3.Appearance.ForeColor = System.Drawing.Color.DimGray
        Me.BANKA3.Appearance.Options.UseFont = True
        Me.BANKA3.Appearance.Options.UseForeColor = True
        Me.BANKA3.Appearance.Options.UseTextOptions = True
        Me.BANKA3.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.BANKA3.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.BANKA3.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat
        Me.BANKA3.Location = New System.Drawing.Point(3, 381)
        Me.BANKA3.LookAndFeel.SkinName = "Lilian"
        Me.BANKA3.LookAndFeel.UseDefaultLookAndFeel = False
        Me.BANKA3.Name = "BANKA3"
        Me.BANKA3.Size = New System.Drawing.Size(284, 39)
        Me.BANKA3.TabIndex = 48
        Me.BANKA3.Tag = "0"
        Me.BANKA3.Text = "..."
        '
        'TL_K1
        '
        Me.TL_K1.Appearance.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.TL_K1.Appearance.ForeColor = System.Drawing.Color.DimGray
        Me.TL_K1.Appearance.Options.UseFont = True
        Me.TL_K1.Appearance.Options.UseForeColor = True
        Me.TL_K1.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat
        Me.TL_K1.Location = New System.Drawing.Point(517, 248)
        Me.TL_K1.LookAndFeel.SkinName = "Lilian"
        Me.TL_K1.LookAndFeel.UseDefaultLookAndFeel = False
        Me.TL_K1.Name = "TL_K1"
        Me.TL_K1.Size = New System.Drawing.Size(71, 39)
        Me.TL_K1.TabIndex = 49
        Me.TL_K1.Text = "TL"
        '
        'Button3
        '
        Me.Button3.Appearance.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Button3.Appearance.ForeColor = System.Drawing.Color.DimGray
        Me.Button3.Appearance.Options.UseFont = True
        Me.Button3.Appearance.Options.UseForeColor = True
        Me.Button3.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat
        Me.Button3.Location = New System.Drawing.Point(517, 293)
        Me.Button3.LookAndFeel.SkinName = "Lilian"
        Me.Button3.LookAndFeel.UseDefaultLookAndFeel = False
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(71, 39)
        Me.Button3.TabIndex = 50
        Me.Button3.Text = "TL"
        '
        'Button4
        '
        Me.Button4.Appearance.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Button4.Appearance.ForeColor = System.Drawing.Color.DimGray
        Me.Button4.Appearance.Options.UseFont = True
        Me.Button4.Appearance.Options.UseForeColor = True
        Me.Button4.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat
        Me.Button4.Location = New System.Drawing.Point(517, 337)
        Me.Button4.LookAndFeel.SkinName = "Lilian"
        Me.Button4.LookAndFeel.UseDefaultLookAndFeel = False
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(71, 39)
        Me.Button4.TabIndex = 51
        Me.Button4.Text = "TL"
        '
        'Button5
        '
        Me.Button5.Appearance.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Button5.Appearance.ForeColor = System.Drawing.Color.DimGray
        Me.Button5.Appearance.Options.UseFont = True
        Me.Button5.Appearance.Options.UseForeColor = True
        Me.Button5.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat
        Me.Button5.Location = New System.Drawing.Point(517, 381)
        Me.Button5.LookAndFeel.SkinName = "Lilian"
        Me.Button5.LookAndFeel.UseDefaultLookAndFeel = False
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(71, 39)
        Me.Button5.TabIndex = 52
        Me.Button5.Text = "TL"
        '
        'LCari_Hesap
        '
        Me.LCari_Hesap.BackColor = System.Drawing.Color.DarkGreen
        Me.LCari_Hesap.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LCari_Hesap.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.LCari_Hesap.ForeColor = System.Drawing.Color.White
        Me.LCari_Hesap.Location = New System.Drawing.Point(522, 6)
        Me.LCari_Hesap.Name = "LCari_Hesap"
        Me.LCari_Hesap.Size = New System.Drawing.Size(386, 32)
        Me.LCari_Hesap.TabIndex = 53
        Me.LCari_Hesap.Tag = "0"
        Me.LCari_Hesap.Text = "Cari Hesap:"
        Me.LCari_Hesap.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RadioButton1
        '
        Me.RadioButton1.BackColor = System.Drawing.Color.Gainsboro
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.RadioButton1.Location = New System.Drawing.Point(7, 43)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(124, 39)
        Me.RadioButton1.TabIndex = 58
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Tutar İskonto"
        Me.RadioButton1.UseVisualStyleBackColor = False
        '
        'RadioButton2
        '
        Me.RadioButton2.BackColor = System.Drawing.Color.Gainsboro
        Me.RadioButton2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.RadioButton2.Location = New System.Drawing.Point(139, 43)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(109, 39)
        Me.RadioButton2.TabIndex = 59
        Me.RadioButton2.Text = "(%) İskonto"
        Me.RadioButton2.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold)
        Me.Label4.Location = New System.Drawing.Point(291, 468)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(24, 36)
        Me.Label4.TabIndex = 61
        Me.Label4.Text = ":"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.DimGray
        Me.Label5.Location = New System.Drawing.Point(3, 468)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(284, 35)
        Me.Label5.TabIndex = 60
        Me.Label5.Text = "Açık Hesap Tutar Toplamı"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button6
        '
        Me.Button6.Appearance.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Button6.Appearance.ForeColor = System.Drawing.Color.DimGray
        Me.Button6.Appearance.Options.UseFont = True
        Me.Button6.Appearance.Options.UseForeColor = True
        Me.Button6.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat
        Me.Button6.Location = New System.Drawing.Point(517, 468)
        Me.Button6.LookAndFeel.SkinName = "Lilian"
        Me.Button6.LookAndFeel.UseDefaultLookAndFeel = False
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(71, 39)
        Me.Button6.TabIndex = 63
        Me.Button6.Text = "TL"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold)
        Me.Label6.Location = New System.Drawing.Point(291, 76)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(24, 29)
        Me.Label6.TabIndex = 67
        Me.Label6.Text = ":"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.DimGray
        Me.Label7.Location = New System.Drawing.Point(517, 76)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(74, 29)
        Me.Label7.TabIndex = 66
        Me.Label7.Text = "TL"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.DimGray
        Me.Label8.Location = New System.Drawing.Point(318, 76)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(193, 29)
        Me.Label8.TabIndex = 65
        Me.Label8.Text = "0"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label9.Cursor = System.Windows.Forms.Cursors.AppStarting
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.DimGray
        Me.Label9.Location = New System.Drawing.Point(3, 76)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(284, 29)
        Me.Label9.TabIndex = 64
        Me.Label9.Text = "İskonto Tutarı"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.SteelBlue
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(4, 5)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(584, 35)
        Me.Label11.TabIndex = 68
        Me.Label11.Text = "Uygulanacak İskonto"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel_ISK
        '
        Me.Panel_ISK.Controls.Add(Me.RadioButton3)
        Me.Panel_ISK.Controls.Add(Me.TISK1)
        Me.Panel_ISK.Controls.Add(Me.Label11)
        Me.Panel_ISK.Controls.Add(Me.RadioButton1)
        Me.Panel_ISK.Controls.Add(Me.RadioButton2)
        Me.Panel_ISK.Controls.Add(Me.SimpleButton6)
        Me.Panel_ISK.Location = New System.Drawing.Point(3, 548)
        Me.Panel_ISK.Name = "Panel_ISK"
        Me.Panel_ISK.Size = New System.Drawing.Size(588, 85)
        Me.Panel_ISK.TabIndex = 69
        '
        'RadioButton3
        '
        Me.RadioButton3.BackColor = System.Drawing.Color.Gainsboro
        Me.RadioButton3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.RadioButton3.Location = New System.Drawing.Point(254, 43)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(120, 39)
        Me.RadioButton3.TabIndex = 173
        Me.RadioButton3.Text = "Tutarı Eşitle"
        Me.RadioButton3.UseVisualStyleBackColor = False
        '
        'TISK1
        '
        Me.TISK1.BackColor = System.Drawing.Color.White
        Me.TISK1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.TISK1.Location = New System.Drawing.Point(380, 43)
        Me.TISK1.Name = "TISK1"
        Me.TISK1.Size = New System.Drawing.Size(128, 39)
        Me.TISK1.TabIndex = 172
        '
        'SimpleButton6
        '
        Me.SimpleButton6.Appearance.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.SimpleButton6.Appearance.ForeColor = System.Drawing.Color.Black
        Me.SimpleButton6.Appearance.Options.UseFont = True
        Me.SimpleButton6.Appearance.Options.UseForeColor = True
        Me.SimpleButton6.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat
        Me.SimpleButton6.Location = New System.Drawing.Point(514, 43)
        Me.SimpleButton6.LookAndFeel.SkinName = "Lilian"
        Me.SimpleButton6.LookAndFeel.UseDefaultLookAndFeel = False
        Me.SimpleButton6.Name = "SimpleButton6"
        Me.SimpleButton6.Size = New System.Drawing.Size(71, 39)
        Me.SimpleButton6.TabIndex = 63
        Me.SimpleButton6.Text = "TL"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.LBL_FATID)
        Me.GroupBox1.Controls.Add(Me.XGrid1)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Panel2)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(29, 193)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(760, 392)
        Me.GroupBox1.TabIndex = 70
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Fatura Yazdırma Ekranı"
        Me.GroupBox1.Visible = False
        '
        'LBL_FATID
        '
        Me.LBL_FATID.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LBL_FATID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LBL_FATID.Location = New System.Drawing.Point(630, 16)
        Me.LBL_FATID.Name = "LBL_FATID"
        Me.LBL_FATID.Size = New System.Drawing.Size(125, 28)
        Me.LBL_FATID.TabIndex = 39
        Me.LBL_FATID.Visible = False
        '
        'XGrid1
        '
        Me.XGrid1.BackColor = System.Drawing.Color.White
        Me.XGrid1.DataSource = Nothing
        Me.XGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XGrid1.Location = New System.Drawing.Point(3, 47)
        Me.XGrid1.Name = "XGrid1"
        Me.XGrid1.RowCount = 0
        Me.XGrid1.Size = New System.Drawing.Size(754, 282)
        Me.XGrid1.TabIndex = 3
        Me.XGrid1.X_RowCount = 0
        Me.XGrid1.X_Secili_Satir = 0
        Me.XGrid1.X_Secili_Sutun = ""
        '
        'Label12
        '
        Me.Label12.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Red
        Me.Label12.Location = New System.Drawing.Point(3, 16)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(754, 31)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "Yazdırmak İstediğiniz Evrağın Matbu Form Tasarımını Seçiniz"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Txt_FaturaNo)
        Me.Panel2.Controls.Add(Me.Label19)
        Me.Panel2.Controls.Add(Me.SimpleButton1)
        Me.Panel2.Controls.Add(Me.SimpleButton2)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(3, 329)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(754, 60)
        Me.Panel2.TabIndex = 1
        '
        'Txt_FaturaNo
        '
        Me.Txt_FaturaNo.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Txt_FaturaNo.Location = New System.Drawing.Point(314, 32)
        Me.Txt_FaturaNo.Name = "Txt_FaturaNo"
        Me.Txt_FaturaNo.Size = New System.Drawing.Size(127, 20)
        Me.Txt_FaturaNo.TabIndex = 40
        '
        'Label19
        '
        Me.Label19.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Red
        Me.Label19.Location = New System.Drawing.Point(314, 7)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(127, 21)
        Me.Label19.TabIndex = 39
        Me.Label19.Text = "Fatura Numarası"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SimpleButton1
        '
        Me.SimpleButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SimpleButton1.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold)
        Me.SimpleButton1.Appearance.Options.UseFont = True
        Me.SimpleButton1.Location = New System.Drawing.Point(554, 5)
        Me.SimpleButton1.LookAndFeel.SkinName = "Lilian"
        Me.SimpleButton1.LookAndFeel.UseDefaultLookAndFeel = False
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(197, 51)
        Me.SimpleButton1.TabIndex = 38
        Me.SimpleButton1.Text = "Vazgeç"
        '
        'SimpleButton2
        '
        Me.SimpleButton2.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold)
        Me.SimpleButton2.Appearance.Options.UseFont = True
        Me.SimpleButton2.Location = New System.Drawing.Point(3, 5)
        Me.SimpleButton2.LookAndFeel.SkinName = "Lilian"
        Me.SimpleButton2.LookAndFeel.UseDefaultLookAndFeel = False
        Me.SimpleButton2.Name = "SimpleButton2"
        Me.SimpleButton2.Size = New System.Drawing.Size(180, 50)
        Me.SimpleButton2.TabIndex = 37
        Me.SimpleButton2.Text = "Yazdır"
        '
        'CHB_Yazarkasa
        '
        Me.CHB_Yazarkasa.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.CHB_Yazarkasa.ForeColor = System.Drawing.Color.Red
        Me.CHB_Yazarkasa.Location = New System.Drawing.Point(795, 529)
        Me.CHB_Yazarkasa.Name = "CHB_Yazarkasa"
        Me.CHB_Yazarkasa.Size = New System.Drawing.Size(105, 18)
        Me.CHB_Yazarkasa.TabIndex = 151
        Me.CHB_Yazarkasa.Text = "Kasa İrtibat"
        Me.CHB_Yazarkasa.UseVisualStyleBackColor = True
        Me.CHB_Yazarkasa.Visible = False
        '
        'SimpleButton3
        '
        Me.SimpleButton3.Appearance.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.SimpleButton3.Appearance.ForeColor = System.Drawing.Color.DimGray
        Me.SimpleButton3.Appearance.Options.UseFont = True
        Me.SimpleButton3.Appearance.Options.UseForeColor = True
        Me.SimpleButton3.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat
        Me.SimpleButton3.Location = New System.Drawing.Point(517, 424)
        Me.SimpleButton3.LookAndFeel.SkinName = "Lilian"
        Me.SimpleButton3.LookAndFeel.UseDefaultLookAndFeel = False
        Me.SimpleButton3.Name = "SimpleButton3"
        Me.SimpleButton3.Size = New System.Drawing.Size(71, 39)
        Me.SimpleButton3.TabIndex = 155
        Me.SimpleButton3.Text = "TL"
        '
        'SimpleButton4
        '
        Me.SimpleButton4.Appearance.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.SimpleButton4.Appearance.ForeColor = System.Drawing.Color.DimGray
        Me.SimpleButton4.Appearance.Options.UseFont = True
        Me.SimpleButton4.Appearance.Options.UseForeColor = True
        Me.SimpleButton4.Appearance.Options.UseTextOptions = True
        Me.SimpleButton4.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.SimpleButton4.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.SimpleButton4.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat
        Me.SimpleButton4.Location = New System.Drawing.Point(3, 424)
        Me.SimpleButton4.LookAndFeel.SkinName = "Lilian"
        Me.SimpleButton4.LookAndFeel.UseDefaultLookAndFeel = False
        Me.SimpleButton4.Name = "SimpleButton4"
        Me.SimpleButton4.Size = New System.Drawing.Size(284, 39)
        Me.SimpleButton4.TabIndex = 154
        Me.SimpleButton4.Tag = "0"
        Me.SimpleButton4.Text = "Puan İle Tahsilat"
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold)
        Me.Label27.Location = New System.Drawing.Point(291, 424)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(24, 39)
        Me.Label27.TabIndex = 153
        Me.Label27.Text = ":"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold)
        Me.Label28.Location = New System.Drawing.Point(291, 178)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(24, 29)
        Me.Label28.TabIndex = 159
        Me.Label28.Text = ":"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label29.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.DimGray
        Me.Label29.Location = New System.Drawing.Point(517, 178)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(74, 29)
        Me.Label29.TabIndex = 158
        Me.Label29.Text = "TL"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label30.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label30.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.DimGray
        Me.Label30.Location = New System.Drawing.Point(318, 178)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(193, 29)
        Me.Label30.TabIndex = 157
        Me.Label30.Text = "0"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label31.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.DimGray
        Me.Label31.Location = New System.Drawing.Point(3, 178)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(284, 29)
        Me.Label31.TabIndex = 156
        Me.Label31.Text = "Kullanılabilir Puan Tutarı"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'L_ANOSU
        '
        Me.L_ANOSU.BackColor = System.Drawing.Color.WhiteSmoke
        Me.L_ANOSU.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.L_ANOSU.ForeColor = System.Drawing.Color.Maroon
        Me.L_ANOSU.Location = New System.Drawing.Point(318, 6)
        Me.L_ANOSU.Name = "L_ANOSU"
        Me.L_ANOSU.Size = New System.Drawing.Size(193, 32)
        Me.L_ANOSU.TabIndex = 161
        Me.L_ANOSU.Tag = "-1"
        Me.L_ANOSU.Text = "0"
        Me.L_ANOSU.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'P_Fat_Fis
        '
        Me.P_Fat_Fis.Controls.Add(Me.R_Fis)
        Me.P_Fat_Fis.Controls.Add(Me.R_Fat)
        Me.P_Fat_Fis.Location = New System.Drawing.Point(594, 138)
        Me.P_Fat_Fis.Name = "P_Fat_Fis"
        Me.P_Fat_Fis.Size = New System.Drawing.Size(314, 68)
        Me.P_Fat_Fis.TabIndex = 163
        '
        'R_Fis
        '
        Me.R_Fis.BackColor = System.Drawing.Color.WhiteSmoke
        Me.R_Fis.Checked = True
        Me.R_Fis.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.R_Fis.Location = New System.Drawing.Point(4, 3)
        Me.R_Fis.Name = "R_Fis"
        Me.R_Fis.Size = New System.Drawing.Size(296, 27)
        Me.R_Fis.TabIndex = 1
        Me.R_Fis.TabStop = True
        Me.R_Fis.Text = "Satış Fişi"
        Me.R_Fis.UseVisualStyleBackColor = False
        '
        'R_Fat
        '
        Me.R_Fat.BackColor = System.Drawing.Color.WhiteSmoke
        Me.R_Fat.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.R_Fat.Location = New System.Drawing.Point(4, 30)
        Me.R_Fat.Name = "R_Fat"
        Me.R_Fat.Size = New System.Drawing.Size(296, 28)
        Me.R_Fat.TabIndex = 0
        Me.R_Fat.Text = "Satış Faturası"
        Me.R_Fat.UseVisualStyleBackColor = False
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold)
        Me.Label32.Location = New System.Drawing.Point(291, 509)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(24, 36)
        Me.Label32.TabIndex = 165
        Me.Label32.Text = ":"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label33.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.DimGray
        Me.Label33.Location = New System.Drawing.Point(3, 509)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(284, 36)
        Me.Label33.TabIndex = 164
        Me.Label33.Text = "Tahsilat Toplamı"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TACIK1
        '
        Me.TACIK1.BackColor = System.Drawing.Color.White
        Me.TACIK1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.TACIK1.ForeColor = System.Drawing.Color.DimGray
        Me.TACIK1.Location = New System.Drawing.Point(318, 466)
        Me.TACIK1.Name = "TACIK1"
        Me.TACIK1.Size = New System.Drawing.Size(193, 39)
        Me.TACIK1.TabIndex = 171
        '
        'TPuan
        '
        Me.TPuan.BackColor = System.Drawing.Color.White
        Me.TPuan.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.TPuan.ForeColor = System.Drawing.Color.DimGray
        Me.TPuan.Location = New System.Drawing.Point(318, 423)
        Me.TPuan.Name = "TPuan"
        Me.TPuan.Size = New System.Drawing.Size(193, 39)
        Me.TPuan.TabIndex = 170
        '
        'TBANKA3
        '
        Me.TBANKA3.BackColor = System.Drawing.Color.White
        Me.TBANKA3.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.TBANKA3.ForeColor = System.Drawing.Color.DimGray
        Me.TBANKA3.Location = New System.Drawing.Point(318, 381)
        Me.TBANKA3.Name = "TBANKA3"
        Me.TBANKA3.Size = New System.Drawing.Size(193, 39)
        Me.TBANKA3.TabIndex = 169
        '
        'TBANKA2
        '
        Me.TBANKA2.BackColor = System.Drawing.Color.White
        Me.TBANKA2.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.TBANKA2.ForeColor = System.Drawing.Color.DimGray
        Me.TBANKA2.Location = New System.Drawing.Point(318, 336)
        Me.TBANKA2.Name = "TBANKA2"
        Me.TBANKA2.Size = New System.Drawing.Size(193, 39)
        Me.TBANKA2.TabIndex = 168
        '
        'TBANKA1
        '
        Me.TBANKA1.BackColor = System.Drawing.Color.White
        Me.TBANKA1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.TBANKA1.ForeColor = System.Drawing.Color.DimGray
        Me.TBANKA1.Location = New System.Drawing.Point(318, 292)
        Me.TBANKA1.Name = "TBANKA1"
        Me.TBANKA1.Size = New System.Drawing.Size(193, 39)
        Me.TBANKA1.TabIndex = 167
        '
        'TKASA1
        '
        Me.TKASA1.BackColor = System.Drawing.Color.White
        Me.TKASA1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.TKASA1.ForeColor = System.Drawing.Color.DimGray
        Me.TKASA1.Location = New System.Drawing.Point(318, 248)
        Me.TKASA1.Name = "TKASA1"
        Me.TKASA1.Size = New System.Drawing.Size(193, 39)
        Me.TKASA1.TabIndex = 166
        '
        'L_ANOTU
        '
        Me.L_ANOTU.BackColor = System.Drawing.Color.WhiteSmoke
        Me.L_ANOTU.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.L_ANOTU.ForeColor = System.Drawing.Color.DimGray
        Me.L_ANOTU.Location = New System.Drawing.Point(594, 43)
        Me.L_ANOTU.Name = "L_ANOTU"
        Me.L_ANOTU.Size = New System.Drawing.Size(314, 62)
        Me.L_ANOTU.TabIndex = 13
        Me.L_ANOTU.Text = "Not:"
        '
        'SimpleButton5
        '
        Me.SimpleButton5.Appearance.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.SimpleButton5.Appearance.ForeColor = System.Drawing.Color.DimGray
        Me.SimpleButton5.Appearance.Options.UseFont = True
        Me.SimpleButton5.Appearance.Options.UseForeColor = True
        Me.SimpleButton5.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat
        Me.SimpleButton5.Location = New System.Drawing.Point(517, 509)
        Me.SimpleButton5.LookAndFeel.SkinName = "Lilian"
        Me.SimpleButton5.LookAndFeel.UseDefaultLookAndFeel = False
        Me.SimpleButton5.Name = "SimpleButton5"
        Me.SimpleButton5.Size = New System.Drawing.Size(71, 39)
        Me.SimpleButton5.TabIndex = 63
        Me.SimpleButton5.Text = "TL"
        '
        'Button2
        '
        Me.Button2.Appearance.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Button2.Appearance.ForeColor = System.Drawing.Color.DimGray
        Me.Button2.Appearance.Options.UseFont = True
        Me.Button2.Appearance.Options.UseForeColor = True
        Me.Button2.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat
        Me.Button2.ImageOptions.Image = Global.ADISYON.My.Resources.Resources.close_32x321
        Me.Button2.Location = New System.Drawing.Point(594, 553)
        Me.Button2.LookAndFeel.SkinName = "Lilian"
        Me.Button2.LookAndFeel.UseDefaultLookAndFeel = False
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(150, 80)
        Me.Button2.TabIndex = 36
        Me.Button2.Text = "Çıkış"
        '
        'Button1
        '
        Me.Button1.Appearance.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Button1.Appearance.ForeColor = System.Drawing.Color.DimGray
        Me.Button1.Appearance.Options.UseFont = True
        Me.Button1.Appearance.Options.UseForeColor = True
        Me.Button1.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat
        Me.Button1.ImageOptions.Image = Global.ADISYON.My.Resources.Resources.checkbox_32x32
        Me.Button1.Location = New System.Drawing.Point(749, 553)
        Me.Button1.LookAndFeel.SkinName = "Lilian"
        Me.Button1.LookAndFeel.UseDefaultLookAndFeel = False
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(150, 80)
        Me.Button1.TabIndex = 35
        Me.Button1.Text = "Onayla"
        '
        'ButKlv1
        '
        Me.ButKlv1.BackColor = System.Drawing.Color.Transparent
        Me.ButKlv1.Location = New System.Drawing.Point(592, 212)
        Me.ButKlv1.Name = "ButKlv1"
        Me.ButKlv1.Size = New System.Drawing.Size(316, 316)
        Me.ButKlv1.TabIndex = 172
        '
        'Tutar_Kapat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(897, 625)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.CHB_Yazarkasa)
        Me.Controls.Add(Me.ButKlv1)
        Me.Controls.Add(Me.TACIK1)
        Me.Controls.Add(Me.TPuan)
        Me.Controls.Add(Me.TBANKA3)
        Me.Controls.Add(Me.TBANKA2)
        Me.Controls.Add(Me.TBANKA1)
        Me.Controls.Add(Me.TKASA1)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.L_ANOSU)
        Me.Controls.Add(Me.Panel_ISK)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.SimpleButton5)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.LCari_Hesap)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.TL_K1)
        Me.Controls.Add(Me.BANKA3)
        Me.Controls.Add(Me.BANKA2)
        Me.Controls.Add(Me.BANKA1)
        Me.Controls.Add(Me.KASA1)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.LTOPLAM)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.L_ANOTU)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.SMASA)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.SimpleButton4)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.SimpleButton3)
        Me.Controls.Add(Me.P_Fat_Fis)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Tutar_Kapat"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Tutar Bazında Masayı Kapat"
        Me.Panel_ISK.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.P_Fat_Fis.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
