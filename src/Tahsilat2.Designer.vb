Partial Class Tahsilat2
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Tahsilat2))
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.LBL_FATID = New System.Windows.Forms.Label()
        Me.XGrid1 = New eyaz.XGrid()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.Txt_FaturaNo = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.ButKlv1 = New ADISYON.ButKlv()
        Me.ButMasaPan2 = New ADISYON.ButMasaPan()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ButMasaPan1 = New ADISYON.ButMasaPan()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TACIK1 = New eyaz.Tsayi()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TBANKA1 = New eyaz.Tsayi()
        Me.TKASA1 = New eyaz.Tsayi()
        Me.L_ANOTU = New System.Windows.Forms.Label()
        Me.L_ANOSU = New System.Windows.Forms.Label()
        Me.SimpleButton3 = New DevExpress.XtraEditors.SimpleButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LTOPLAM = New System.Windows.Forms.Label()
        Me.Panel_ISK = New System.Windows.Forms.Panel()
        Me.TISK1 = New eyaz.Tsayi()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.CHB_Yazarkasa = New System.Windows.Forms.CheckBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.LCari_Hesap = New System.Windows.Forms.Label()
        Me.Button3 = New DevExpress.XtraEditors.SimpleButton()
        Me.TL_K1 = New DevExpress.XtraEditors.SimpleButton()
        Me.BANKA1 = New DevExpress.XtraEditors.SimpleButton()
        Me.KASA1 = New DevExpress.XtraEditors.SimpleButton()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LBL_Tutar = New System.Windows.Forms.Label()
        Me.SMASA = New System.Windows.Forms.Label()
        Me.Button1 = New DevExpress.XtraEditors.SimpleButton()
        Me.Button2 = New DevExpress.XtraEditors.SimpleButton()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.R_Fis = New System.Windows.Forms.RadioButton()
        Me.R_Fat = New System.Windows.Forms.RadioButton()
        Me.GroupBox3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_ISK.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.LBL_FATID)
        Me.GroupBox3.Controls.Add(Me.XGrid1)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.Panel2)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(1008, 692)
        Me.GroupBox3.TabIndex = 91
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Fatura Yazdırma Ekranı"
        '
        'LBL_FATID
        '
        Me.LBL_FATID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LBL_FATID.Location = New System.Drawing.Point(566, 10)
        Me.LBL_FATID.Name = "LBL_FATID"
        Me.LBL_FATID.Size = New System.Drawing.Size(125, 34)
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
        Me.XGrid1.Size = New System.Drawing.Size(1002, 571)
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
        Me.Label12.Size = New System.Drawing.Size(1002, 31)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "Yazdırmak İstediğiniz Evrağın Matbu Form Tasarımını Seçiniz"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.SimpleButton1)
        Me.Panel2.Controls.Add(Me.Txt_FaturaNo)
        Me.Panel2.Controls.Add(Me.Label19)
        Me.Panel2.Controls.Add(Me.SimpleButton2)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(3, 618)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1002, 71)
        Me.Panel2.TabIndex = 1
        '
        'SimpleButton1
        '
        Me.SimpleButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SimpleButton1.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold)
        Me.SimpleButton1.Appearance.Options.UseFont = True
        Me.SimpleButton1.Location = New System.Drawing.Point(802, 5)
        Me.SimpleButton1.LookAndFeel.SkinName = "Lilian"
        Me.SimpleButton1.LookAndFeel.UseDefaultLookAndFeel = False
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(197, 60)
        Me.SimpleButton1.TabIndex = 38
        Me.SimpleButton1.Text = "Vazgeç"
        '
        'Txt_FaturaNo
        '
        Me.Txt_FaturaNo.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Txt_FaturaNo.Location = New System.Drawing.Point(438, 37)
        Me.Txt_FaturaNo.Name = "Txt_FaturaNo"
        Me.Txt_FaturaNo.Size = New System.Drawing.Size(127, 20)
        Me.Txt_FaturaNo.TabIndex = 40
        '
        'Label19
        '
        Me.Label19.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Red
        Me.Label19.Location = New System.Drawing.Point(408, 12)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(175, 21)
        Me.Label19.TabIndex = 39
        Me.Label19.Text = "Fatura Numarası"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SimpleButton2
        '
        Me.SimpleButton2.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold)
        Me.SimpleButton2.Appearance.Options.UseFont = True
        Me.SimpleButton2.Location = New System.Drawing.Point(3, 5)
        Me.SimpleButton2.LookAndFeel.SkinName = "Lilian"
        Me.SimpleButton2.LookAndFeel.UseDefaultLookAndFeel = False
        Me.SimpleButton2.Name = "SimpleButton2"
        Me.SimpleButton2.Size = New System.Drawing.Size(180, 59)
        Me.SimpleButton2.TabIndex = 37
        Me.SimpleButton2.Text = "Yazdır"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.GroupBox2)
        Me.Panel3.Controls.Add(Me.GroupBox1)
        Me.Panel3.Controls.Add(Me.Panel1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1008, 692)
        Me.Panel3.TabIndex = 97
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ButKlv1)
        Me.GroupBox2.Controls.Add(Me.ButMasaPan2)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Left
        Me.GroupBox2.Location = New System.Drawing.Point(504, 0)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(504, 466)
        Me.GroupBox2.TabIndex = 94
        Me.GroupBox2.TabStop = False
        '
        'ButKlv1
        '
        Me.ButKlv1.BackColor = System.Drawing.Color.Transparent
        Me.ButKlv1.Location = New System.Drawing.Point(185, 149)
        Me.ButKlv1.Name = "ButKlv1"
        Me.ButKlv1.Size = New System.Drawing.Size(316, 316)
        Me.ButKlv1.TabIndex = 176
        '
        'ButMasaPan2
        '
        Me.ButMasaPan2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButMasaPan2.Location = New System.Drawing.Point(3, 16)
        Me.ButMasaPan2.Name = "ButMasaPan2"
        Me.ButMasaPan2.Size = New System.Drawing.Size(498, 447)
        Me.ButMasaPan2.TabIndex = 1
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ButMasaPan1)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Left
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(504, 466)
        Me.GroupBox1.TabIndex = 93
        Me.GroupBox1.TabStop = False
        '
        'ButMasaPan1
        '
        Me.ButMasaPan1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButMasaPan1.Location = New System.Drawing.Point(3, 16)
        Me.ButMasaPan1.Name = "ButMasaPan1"
        Me.ButMasaPan1.Size = New System.Drawing.Size(498, 447)
        Me.ButMasaPan1.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.R_Fis)
        Me.Panel1.Controls.Add(Me.R_Fat)
        Me.Panel1.Controls.Add(Me.TACIK1)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.TBANKA1)
        Me.Panel1.Controls.Add(Me.TKASA1)
        Me.Panel1.Controls.Add(Me.L_ANOTU)
        Me.Panel1.Controls.Add(Me.L_ANOSU)
        Me.Panel1.Controls.Add(Me.SimpleButton3)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.PictureBox6)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.LTOPLAM)
        Me.Panel1.Controls.Add(Me.Panel_ISK)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.Label23)
        Me.Panel1.Controls.Add(Me.Label24)
        Me.Panel1.Controls.Add(Me.Label26)
        Me.Panel1.Controls.Add(Me.CHB_Yazarkasa)
        Me.Panel1.Controls.Add(Me.Label25)
        Me.Panel1.Controls.Add(Me.LCari_Hesap)
        Me.Panel1.Controls.Add(Me.Button3)
        Me.Panel1.Controls.Add(Me.TL_K1)
        Me.Panel1.Controls.Add(Me.BANKA1)
        Me.Panel1.Controls.Add(Me.KASA1)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.LBL_Tutar)
        Me.Panel1.Controls.Add(Me.SMASA)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Controls.Add(Me.CheckBox2)
        Me.Panel1.Controls.Add(Me.Label30)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 466)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1008, 226)
        Me.Panel1.TabIndex = 92
        '
        'TACIK1
        '
        Me.TACIK1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TACIK1.BackColor = System.Drawing.Color.White
        Me.TACIK1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.TACIK1.Location = New System.Drawing.Point(788, 106)
        Me.TACIK1.Name = "TACIK1"
        Me.TACIK1.Size = New System.Drawing.Size(160, 35)
        Me.TACIK1.TabIndex = 174
        '
        'Label16
        '
        Me.Label16.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label16.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold)
        Me.Label16.ForeColor = System.Drawing.Color.DimGray
        Me.Label16.Location = New System.Drawing.Point(767, 188)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(17, 35)
        Me.Label16.TabIndex = 166
        Me.Label16.Text = ":"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TBANKA1
        '
        Me.TBANKA1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TBANKA1.BackColor = System.Drawing.Color.White
        Me.TBANKA1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.TBANKA1.Location = New System.Drawing.Point(788, 68)
        Me.TBANKA1.Name = "TBANKA1"
        Me.TBANKA1.Size = New System.Drawing.Size(160, 35)
        Me.TBANKA1.TabIndex = 173
        '
        'TKASA1
        '
        Me.TKASA1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TKASA1.BackColor = System.Drawing.Color.White
        Me.TKASA1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.TKASA1.Location = New System.Drawing.Point(788, 30)
        Me.TKASA1.Name = "TKASA1"
        Me.TKASA1.Size = New System.Drawing.Size(160, 35)
        Me.TKASA1.TabIndex = 172
        '
        'L_ANOTU
        '
        Me.L_ANOTU.BackColor = System.Drawing.Color.WhiteSmoke
        Me.L_ANOTU.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.L_ANOTU.ForeColor = System.Drawing.Color.Blue
        Me.L_ANOTU.Location = New System.Drawing.Point(788, 2)
        Me.L_ANOTU.Name = "L_ANOTU"
        Me.L_ANOTU.Size = New System.Drawing.Size(214, 27)
        Me.L_ANOTU.TabIndex = 171
        Me.L_ANOTU.Tag = "0"
        Me.L_ANOTU.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'L_ANOSU
        '
        Me.L_ANOSU.BackColor = System.Drawing.Color.White
        Me.L_ANOSU.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.L_ANOSU.ForeColor = System.Drawing.Color.Maroon
        Me.L_ANOSU.Location = New System.Drawing.Point(230, 2)
        Me.L_ANOSU.Name = "L_ANOSU"
        Me.L_ANOSU.Size = New System.Drawing.Size(45, 27)
        Me.L_ANOSU.TabIndex = 170
        Me.L_ANOSU.Tag = "-1"
        Me.L_ANOSU.Text = "0"
        Me.L_ANOSU.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SimpleButton3
        '
        Me.SimpleButton3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.SimpleButton3.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.SimpleButton3.Appearance.Options.UseFont = True
        Me.SimpleButton3.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat
        Me.SimpleButton3.Location = New System.Drawing.Point(950, 106)
        Me.SimpleButton3.LookAndFeel.SkinName = "Lilian"
        Me.SimpleButton3.LookAndFeel.UseDefaultLookAndFeel = False
        Me.SimpleButton3.Name = "SimpleButton3"
        Me.SimpleButton3.Size = New System.Drawing.Size(52, 35)
        Me.SimpleButton3.TabIndex = 166
        Me.SimpleButton3.Text = "TL"
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold)
        Me.Label5.ForeColor = System.Drawing.Color.DimGray
        Me.Label5.Location = New System.Drawing.Point(769, 106)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(17, 35)
        Me.Label5.TabIndex = 165
        Me.Label5.Text = ":"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox6
        '
        Me.PictureBox6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        Me.PictureBox6.Location = New System.Drawing.Point(970, 147)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox6.TabIndex = 155
        Me.PictureBox6.TabStop = False
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.DimGray
        Me.Label15.Location = New System.Drawing.Point(504, 188)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(263, 35)
        Me.Label15.TabIndex = 164
        Me.Label15.Text = "Toplam Tahsilat"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DimGray
        Me.Label1.Location = New System.Drawing.Point(504, 106)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(263, 35)
        Me.Label1.TabIndex = 164
        Me.Label1.Text = "Açık Hesap Tutarı"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LTOPLAM
        '
        Me.LTOPLAM.BackColor = System.Drawing.Color.White
        Me.LTOPLAM.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LTOPLAM.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.LTOPLAM.Location = New System.Drawing.Point(788, 188)
        Me.LTOPLAM.Name = "LTOPLAM"
        Me.LTOPLAM.Size = New System.Drawing.Size(160, 35)
        Me.LTOPLAM.TabIndex = 162
        Me.LTOPLAM.Text = "0"
        Me.LTOPLAM.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel_ISK
        '
        Me.Panel_ISK.Controls.Add(Me.TISK1)
        Me.Panel_ISK.Controls.Add(Me.Label11)
        Me.Panel_ISK.Controls.Add(Me.Label4)
        Me.Panel_ISK.Location = New System.Drawing.Point(504, 144)
        Me.Panel_ISK.Name = "Panel_ISK"
        Me.Panel_ISK.Size = New System.Drawing.Size(446, 41)
        Me.Panel_ISK.TabIndex = 161
        '
        'TISK1
        '
        Me.TISK1.BackColor = System.Drawing.Color.White
        Me.TISK1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.TISK1.Location = New System.Drawing.Point(284, 1)
        Me.TISK1.Name = "TISK1"
        Me.TISK1.Size = New System.Drawing.Size(159, 35)
        Me.TISK1.TabIndex = 175
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label11.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold)
        Me.Label11.ForeColor = System.Drawing.Color.DimGray
        Me.Label11.Location = New System.Drawing.Point(265, 4)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(17, 35)
        Me.Label11.TabIndex = 166
        Me.Label11.Text = ":"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.DimGray
        Me.Label4.Location = New System.Drawing.Point(0, 4)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(261, 32)
        Me.Label4.TabIndex = 154
        Me.Label4.Text = "Tutar İskonto"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold)
        Me.Label6.ForeColor = System.Drawing.Color.DimGray
        Me.Label6.Location = New System.Drawing.Point(221, 38)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(17, 35)
        Me.Label6.TabIndex = 160
        Me.Label6.Text = ":"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.DimGray
        Me.Label7.Location = New System.Drawing.Point(449, 2)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(52, 35)
        Me.Label7.TabIndex = 159
        Me.Label7.Text = "TL"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.DimGray
        Me.Label8.Location = New System.Drawing.Point(226, 38)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(222, 35)
        Me.Label8.TabIndex = 158
        Me.Label8.Text = "0"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label9.Cursor = System.Windows.Forms.Cursors.AppStarting
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.DimGray
        Me.Label9.Location = New System.Drawing.Point(3, 38)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(235, 35)
        Me.Label9.TabIndex = 157
        Me.Label9.Text = "İskonto Tutarı"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold)
        Me.Label23.ForeColor = System.Drawing.Color.DimGray
        Me.Label23.Location = New System.Drawing.Point(221, 74)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(17, 35)
        Me.Label23.TabIndex = 156
        Me.Label23.Text = ":"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label24.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.DimGray
        Me.Label24.Location = New System.Drawing.Point(449, 74)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(52, 35)
        Me.Label24.TabIndex = 155
        Me.Label24.Text = "TL"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label26.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.DimGray
        Me.Label26.Location = New System.Drawing.Point(3, 74)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(235, 35)
        Me.Label26.TabIndex = 153
        Me.Label26.Text = "Kalan Hesap Tutarı"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CHB_Yazarkasa
        '
        Me.CHB_Yazarkasa.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.CHB_Yazarkasa.ForeColor = System.Drawing.Color.Red
        Me.CHB_Yazarkasa.Location = New System.Drawing.Point(333, 146)
        Me.CHB_Yazarkasa.Name = "CHB_Yazarkasa"
        Me.CHB_Yazarkasa.Size = New System.Drawing.Size(165, 31)
        Me.CHB_Yazarkasa.TabIndex = 152
        Me.CHB_Yazarkasa.Text = "Kasa İrtibat"
        Me.CHB_Yazarkasa.UseVisualStyleBackColor = True
        Me.CHB_Yazarkasa.Visible = False
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label25.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.DimGray
        Me.Label25.Location = New System.Drawing.Point(226, 74)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(222, 35)
        Me.Label25.TabIndex = 88
        Me.Label25.Text = "0"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LCari_Hesap
        '
        Me.LCari_Hesap.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LCari_Hesap.BackColor = System.Drawing.Color.DarkGreen
        Me.LCari_Hesap.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.LCari_Hesap.ForeColor = System.Drawing.Color.White
        Me.LCari_Hesap.Location = New System.Drawing.Point(503, 0)
        Me.LCari_Hesap.Name = "LCari_Hesap"
        Me.LCari_Hesap.Size = New System.Drawing.Size(264, 27)
        Me.LCari_Hesap.TabIndex = 83
        Me.LCari_Hesap.Tag = "0"
        Me.LCari_Hesap.Text = "Cari Hesap:"
        Me.LCari_Hesap.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button3
        '
        Me.Button3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button3.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Button3.Appearance.Options.UseFont = True
        Me.Button3.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat
        Me.Button3.Location = New System.Drawing.Point(950, 68)
        Me.Button3.LookAndFeel.SkinName = "Lilian"
        Me.Button3.LookAndFeel.UseDefaultLookAndFeel = False
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(52, 35)
        Me.Button3.TabIndex = 82
        Me.Button3.Text = "TL"
        '
        'TL_K1
        '
        Me.TL_K1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TL_K1.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.TL_K1.Appearance.Options.UseFont = True
        Me.TL_K1.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat
        Me.TL_K1.Location = New System.Drawing.Point(950, 30)
        Me.TL_K1.LookAndFeel.SkinName = "Lilian"
        Me.TL_K1.LookAndFeel.UseDefaultLookAndFeel = False
        Me.TL_K1.Name = "TL_K1"
        Me.TL_K1.Size = New System.Drawing.Size(52, 35)
        Me.TL_K1.TabIndex = 81
        Me.TL_K1.Text = "TL"
        '
        'BANKA1
        '
        Me.BANKA1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BANKA1.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.BANKA1.Appearance.ForeColor = System.Drawing.Color.DimGray
        Me.BANKA1.Appearance.Options.UseFont = True
        Me.BANKA1.Appearance.Options.UseForeColor = True
        Me.BANKA1.Appearance.Options.UseTextOptions = True
        Me.BANKA1.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.BANKA1.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat
        Me.BANKA1.Location = New System.Drawing.Point(504, 68)
        Me.BANKA1.LookAndFeel.SkinName = "Lilian"
        Me.BANKA1.LookAndFeel.UseDefaultLookAndFeel = False
        Me.BANKA1.Name = "BANKA1"
        Me.BANKA1.Size = New System.Drawing.Size(263, 35)
        Me.BANKA1.TabIndex = 80
        Me.BANKA1.Tag = "0"
        Me.BANKA1.Text = "..."
        '
        'KASA1
        '
        Me.KASA1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.KASA1.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.KASA1.Appearance.ForeColor = System.Drawing.Color.DimGray
        Me.KASA1.Appearance.Options.UseFont = True
        Me.KASA1.Appearance.Options.UseForeColor = True
        Me.KASA1.Appearance.Options.UseTextOptions = True
        Me.KASA1.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.KASA1.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat
        Me.KASA1.Location = New System.Drawing.Point(504, 30)
        Me.KASA1.LookAndFeel.SkinName = "Lilian"
        Me.KASA1.LookAndFeel.UseDefaultLookAndFeel = False
        Me.KASA1.Name = "KASA1"
        Me.KASA1.Size = New System.Drawing.Size(263, 35)
        Me.KASA1.TabIndex = 79
        Me.KASA1.Tag = "0"
        Me.KASA1.Text = "..."
        '
        'Label14
        '
        Me.Label14.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label14.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold)
        Me.Label14.ForeColor = System.Drawing.Color.DimGray
        Me.Label14.Location = New System.Drawing.Point(769, 68)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(17, 35)
        Me.Label14.TabIndex = 77
        Me.Label14.Text = ":"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label13
        '
        Me.Label13.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label13.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold)
        Me.Label13.ForeColor = System.Drawing.Color.DimGray
        Me.Label13.Location = New System.Drawing.Point(769, 30)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(17, 35)
        Me.Label13.TabIndex = 76
        Me.Label13.Text = ":"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DimGray
        Me.Label2.Location = New System.Drawing.Point(449, 38)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(52, 35)
        Me.Label2.TabIndex = 72
        Me.Label2.Text = "TL"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LBL_Tutar
        '
        Me.LBL_Tutar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LBL_Tutar.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LBL_Tutar.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.LBL_Tutar.ForeColor = System.Drawing.Color.DimGray
        Me.LBL_Tutar.Location = New System.Drawing.Point(268, 2)
        Me.LBL_Tutar.Name = "LBL_Tutar"
        Me.LBL_Tutar.Size = New System.Drawing.Size(180, 35)
        Me.LBL_Tutar.TabIndex = 71
        Me.LBL_Tutar.Text = "0"
        Me.LBL_Tutar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SMASA
        '
        Me.SMASA.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.SMASA.BackColor = System.Drawing.Color.Maroon
        Me.SMASA.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.SMASA.ForeColor = System.Drawing.Color.White
        Me.SMASA.Location = New System.Drawing.Point(3, 2)
        Me.SMASA.Name = "SMASA"
        Me.SMASA.Size = New System.Drawing.Size(235, 35)
        Me.SMASA.TabIndex = 69
        Me.SMASA.Tag = "-1"
        Me.SMASA.Text = "Hesap Bilgisi"
        Me.SMASA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button1.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Button1.Appearance.Options.UseFont = True
        Me.Button1.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat
        Me.Button1.ImageOptions.Image = My.Resources.Resources.checkbox_32x32
        Me.Button1.Location = New System.Drawing.Point(3, 147)
        Me.Button1.LookAndFeel.SkinName = "Lilian"
        Me.Button1.LookAndFeel.UseDefaultLookAndFeel = False
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(162, 75)
        Me.Button1.TabIndex = 84
        Me.Button1.Text = "Onayla"
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button2.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Button2.Appearance.Options.UseFont = True
        Me.Button2.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat
        Me.Button2.ImageOptions.Image = My.Resources.Resources.close_32x321
        Me.Button2.Location = New System.Drawing.Point(165, 146)
        Me.Button2.LookAndFeel.SkinName = "Lilian"
        Me.Button2.LookAndFeel.UseDefaultLookAndFeel = False
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(162, 75)
        Me.Button2.TabIndex = 85
        Me.Button2.Text = "Çıkış"
        '
        'CheckBox2
        '
        Me.CheckBox2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.CheckBox2.ForeColor = System.Drawing.Color.Red
        Me.CheckBox2.Location = New System.Drawing.Point(333, 198)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(165, 23)
        Me.CheckBox2.TabIndex = 175
        Me.CheckBox2.Text = "Onayda Adisyon yaz"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label30.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label30.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label30.Location = New System.Drawing.Point(441, 147)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(54, 29)
        Me.Label30.TabIndex = 168
        Me.Label30.Text = "0"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label30.Visible = False
        '
        'R_Fis
        '
        Me.R_Fis.BackColor = System.Drawing.Color.WhiteSmoke
        Me.R_Fis.Checked = True
        Me.R_Fis.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.R_Fis.Location = New System.Drawing.Point(3, 112)
        Me.R_Fis.Name = "R_Fis"
        Me.R_Fis.Size = New System.Drawing.Size(237, 27)
        Me.R_Fis.TabIndex = 177
        Me.R_Fis.TabStop = True
        Me.R_Fis.Text = "Satış Fişi"
        Me.R_Fis.UseVisualStyleBackColor = False
        '
        'R_Fat
        '
        Me.R_Fat.BackColor = System.Drawing.Color.WhiteSmoke
        Me.R_Fat.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.R_Fat.Location = New System.Drawing.Point(259, 112)
        Me.R_Fat.Name = "R_Fat"
        Me.R_Fat.Size = New System.Drawing.Size(237, 27)
        Me.R_Fat.TabIndex = 176
        Me.R_Fat.Text = "Satış Faturası"
        Me.R_Fat.UseVisualStyleBackColor = False
        '
        'Tahsilat2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1008, 692)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.GroupBox3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "Tahsilat2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ürünleri Kapat"
        Me.GroupBox3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_ISK.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
