Partial Class ANA
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ANA))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.A01 = New System.Windows.Forms.ToolStripMenuItem()
        Me.A01_03 = New System.Windows.Forms.ToolStripSeparator()
        Me.A01_05 = New System.Windows.Forms.ToolStripSeparator()
        Me.A01_08 = New System.Windows.Forms.ToolStripSeparator()
        Me.A01_12 = New System.Windows.Forms.ToolStripSeparator()
        Me.A01_17 = New System.Windows.Forms.ToolStripSeparator()
        Me.A01_14 = New System.Windows.Forms.ToolStripSeparator()
        Me.A02 = New System.Windows.Forms.ToolStripMenuItem()
        Me.A02_02 = New System.Windows.Forms.ToolStripSeparator()
        Me.A02_06 = New System.Windows.Forms.ToolStripSeparator()
        Me.A02_08 = New System.Windows.Forms.ToolStripSeparator()
        Me.YemekSepetiEntegrasyonuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RestoranÖzetiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SiparişlerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.A03 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AdisyonListesiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TelefonAramaKayıtlarıToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.A04 = New System.Windows.Forms.ToolStripMenuItem()
        Me.A04_17 = New System.Windows.Forms.ToolStripMenuItem()
        Me.A04_03 = New System.Windows.Forms.ToolStripSeparator()
        Me.A04_06 = New System.Windows.Forms.ToolStripSeparator()
        Me.A04_16 = New System.Windows.Forms.ToolStripMenuItem()
        Me.YemekSepetiAyarlarıToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.A06 = New System.Windows.Forms.ToolStripMenuItem()
        Me.A05 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.B_Siptakip = New DevExpress.XtraEditors.SimpleButton()
        Me.B_Yerles = New DevExpress.XtraEditors.SimpleButton()
        Me.B_Oda = New DevExpress.XtraEditors.SimpleButton()
        Me.B_Masa = New DevExpress.XtraEditors.SimpleButton()
        Me.B_Hizli = New DevExpress.XtraEditors.SimpleButton()
        Me.B_Paket = New DevExpress.XtraEditors.SimpleButton()
        Me.B_Kapat = New DevExpress.XtraEditors.SimpleButton()
        Me.A01_01 = New System.Windows.Forms.ToolStripMenuItem()
        Me.A01_02 = New System.Windows.Forms.ToolStripMenuItem()
        Me.A01_04 = New System.Windows.Forms.ToolStripMenuItem()
        Me.A01_06 = New System.Windows.Forms.ToolStripMenuItem()
        Me.A01_07 = New System.Windows.Forms.ToolStripMenuItem()
        Me.A01_19 = New System.Windows.Forms.ToolStripMenuItem()
        Me.A01_09 = New System.Windows.Forms.ToolStripMenuItem()
        Me.A01_10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.A01_11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.A01_16 = New System.Windows.Forms.ToolStripMenuItem()
        Me.A01_13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.A01_15 = New System.Windows.Forms.ToolStripMenuItem()
        Me.A01_20 = New System.Windows.Forms.ToolStripMenuItem()
        Me.A01_18 = New System.Windows.Forms.ToolStripMenuItem()
        Me.A02_01 = New System.Windows.Forms.ToolStripMenuItem()
        Me.A02_03 = New System.Windows.Forms.ToolStripMenuItem()
        Me.A02_04 = New System.Windows.Forms.ToolStripMenuItem()
        Me.A02_05 = New System.Windows.Forms.ToolStripMenuItem()
        Me.A02_13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.A02_07 = New System.Windows.Forms.ToolStripMenuItem()
        Me.A02_09 = New System.Windows.Forms.ToolStripMenuItem()
        Me.A02_10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.A02_11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.A02_12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.A02_14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.A02_15 = New System.Windows.Forms.ToolStripMenuItem()
        Me.A03_01 = New System.Windows.Forms.ToolStripMenuItem()
        Me.A03_02 = New System.Windows.Forms.ToolStripMenuItem()
        Me.A03_02_01 = New System.Windows.Forms.ToolStripMenuItem()
        Me.A03_02_02 = New System.Windows.Forms.ToolStripMenuItem()
        Me.A03_02_03 = New System.Windows.Forms.ToolStripMenuItem()
        Me.A03_02_04 = New System.Windows.Forms.ToolStripMenuItem()
        Me.A03_02_05 = New System.Windows.Forms.ToolStripMenuItem()
        Me.A03_03 = New System.Windows.Forms.ToolStripMenuItem()
        Me.A03_04 = New System.Windows.Forms.ToolStripMenuItem()
        Me.A03_05 = New System.Windows.Forms.ToolStripMenuItem()
        Me.A03_08 = New System.Windows.Forms.ToolStripMenuItem()
        Me.A03_08_01 = New System.Windows.Forms.ToolStripMenuItem()
        Me.A03_08_02 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MasaKullanımKişiSayısıGrafiğiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MasaSatışOrtalamasıToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.A03_06 = New System.Windows.Forms.ToolStripMenuItem()
        Me.A03_07 = New System.Windows.Forms.ToolStripMenuItem()
        Me.A03_09 = New System.Windows.Forms.ToolStripMenuItem()
        Me.A03_10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.A03_11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.A03_12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.A03_13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.A04_01 = New System.Windows.Forms.ToolStripMenuItem()
        Me.A04_04 = New System.Windows.Forms.ToolStripMenuItem()
        Me.A04_05 = New System.Windows.Forms.ToolStripMenuItem()
        Me.A04_07 = New System.Windows.Forms.ToolStripMenuItem()
        Me.A04_08 = New System.Windows.Forms.ToolStripMenuItem()
        Me.A04_09 = New System.Windows.Forms.ToolStripMenuItem()
        Me.A04_10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.A04_11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.A04_12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.A04_13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.A04_14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.A04_15 = New System.Windows.Forms.ToolStripMenuItem()
        Me.A06_01 = New System.Windows.Forms.ToolStripMenuItem()
        Me.A06_02 = New System.Windows.Forms.ToolStripMenuItem()
        Me.A05_01 = New System.Windows.Forms.ToolStripMenuItem()
        Me.A05_02 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Btn_Klavye1 = New ADISYON.Btn_Klavye()
        Me.MenuStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.A01, Me.A02, Me.A03, Me.A04, Me.A06, Me.A05})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1060, 27)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'A01
        '
        Me.A01.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.A01_01, Me.A01_02, Me.A01_03, Me.A01_04, Me.A01_05, Me.A01_06, Me.A01_07, Me.A01_08, Me.A01_19, Me.A01_09, Me.A01_10, Me.A01_11, Me.A01_12, Me.A01_16, Me.A01_17, Me.A01_13, Me.A01_14, Me.A01_15, Me.A01_20, Me.A01_18})
        Me.A01.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.A01.Name = "A01"
        Me.A01.Size = New System.Drawing.Size(71, 23)
        Me.A01.Tag = "A01"
        Me.A01.Text = "Tanımlar"
        '
        'A01_03
        '
        Me.A01_03.Name = "A01_03"
        Me.A01_03.Size = New System.Drawing.Size(268, 6)
        Me.A01_03.Tag = "A01_03"
        '
        'A01_05
        '
        Me.A01_05.Name = "A01_05"
        Me.A01_05.Size = New System.Drawing.Size(268, 6)
        Me.A01_05.Tag = "A01_05"
        '
        'A01_08
        '
        Me.A01_08.Name = "A01_08"
        Me.A01_08.Size = New System.Drawing.Size(268, 6)
        Me.A01_08.Tag = "A01_08"
        '
        'A01_12
        '
        Me.A01_12.Name = "A01_12"
        Me.A01_12.Size = New System.Drawing.Size(268, 6)
        Me.A01_12.Tag = "A01_12"
        '
        'A01_17
        '
        Me.A01_17.Name = "A01_17"
        Me.A01_17.Size = New System.Drawing.Size(268, 6)
        Me.A01_17.Tag = "A01_17"
        '
        'A01_14
        '
        Me.A01_14.Name = "A01_14"
        Me.A01_14.Size = New System.Drawing.Size(268, 6)
        Me.A01_14.Tag = "A01_14"
        '
        'A02
        '
        Me.A02.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.A02_01, Me.A02_02, Me.A02_03, Me.A02_04, Me.A02_05, Me.A02_13, Me.A02_06, Me.A02_07, Me.A02_08, Me.A02_09, Me.A02_10, Me.A02_11, Me.A02_12, Me.A02_14, Me.A02_15, Me.YemekSepetiEntegrasyonuToolStripMenuItem})
        Me.A02.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.A02.Name = "A02"
        Me.A02.Size = New System.Drawing.Size(68, 23)
        Me.A02.Tag = "A02"
        Me.A02.Text = "İşlemler"
        '
        'A02_02
        '
        Me.A02_02.Name = "A02_02"
        Me.A02_02.Size = New System.Drawing.Size(266, 6)
        Me.A02_02.Tag = "A02_02"
        '
        'A02_06
        '
        Me.A02_06.Name = "A02_06"
        Me.A02_06.Size = New System.Drawing.Size(266, 6)
        Me.A02_06.Tag = "A02_06"
        '
        'A02_08
        '
        Me.A02_08.Name = "A02_08"
        Me.A02_08.Size = New System.Drawing.Size(266, 6)
        Me.A02_08.Tag = "A02_08"
        '
        'YemekSepetiEntegrasyonuToolStripMenuItem
        '
        Me.YemekSepetiEntegrasyonuToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RestoranÖzetiToolStripMenuItem, Me.SiparişlerToolStripMenuItem})
        Me.YemekSepetiEntegrasyonuToolStripMenuItem.Name = "YemekSepetiEntegrasyonuToolStripMenuItem"
        Me.YemekSepetiEntegrasyonuToolStripMenuItem.Size = New System.Drawing.Size(269, 44)
        Me.YemekSepetiEntegrasyonuToolStripMenuItem.Tag = "A02_17"
        Me.YemekSepetiEntegrasyonuToolStripMenuItem.Text = "YemekSepeti "
        '
        'RestoranÖzetiToolStripMenuItem
        '
        Me.RestoranÖzetiToolStripMenuItem.Name = "RestoranÖzetiToolStripMenuItem"
        Me.RestoranÖzetiToolStripMenuItem.Size = New System.Drawing.Size(168, 24)
        Me.RestoranÖzetiToolStripMenuItem.Text = "Restoran Özeti"
        '
        'SiparişlerToolStripMenuItem
        '
        Me.SiparişlerToolStripMenuItem.Name = "SiparişlerToolStripMenuItem"
        Me.SiparişlerToolStripMenuItem.Size = New System.Drawing.Size(168, 24)
        Me.SiparişlerToolStripMenuItem.Text = "Siparişler"
        '
        'A03
        '
        Me.A03.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.A03_01, Me.A03_02, Me.A03_03, Me.A03_04, Me.A03_05, Me.A03_08, Me.A03_06, Me.A03_07, Me.A03_09, Me.A03_10, Me.A03_11, Me.A03_12, Me.A03_13, Me.AdisyonListesiToolStripMenuItem, Me.TelefonAramaKayıtlarıToolStripMenuItem})
        Me.A03.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.A03.Name = "A03"
        Me.A03.Size = New System.Drawing.Size(72, 23)
        Me.A03.Tag = "A03"
        Me.A03.Text = "Raporlar"
        '
        'AdisyonListesiToolStripMenuItem
        '
        Me.AdisyonListesiToolStripMenuItem.Name = "AdisyonListesiToolStripMenuItem"
        Me.AdisyonListesiToolStripMenuItem.Size = New System.Drawing.Size(266, 38)
        Me.AdisyonListesiToolStripMenuItem.Tag = "A03_14"
        Me.AdisyonListesiToolStripMenuItem.Text = "Mali Adisyon Listesi"
        '
        'TelefonAramaKayıtlarıToolStripMenuItem
        '
        Me.TelefonAramaKayıtlarıToolStripMenuItem.Name = "TelefonAramaKayıtlarıToolStripMenuItem"
        Me.TelefonAramaKayıtlarıToolStripMenuItem.Size = New System.Drawing.Size(266, 38)
        Me.TelefonAramaKayıtlarıToolStripMenuItem.Tag = "A03_15"
        Me.TelefonAramaKayıtlarıToolStripMenuItem.Text = "Telefon Arama Kayıtları"
        '
        'A04
        '
        Me.A04.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.A04_01, Me.A04_17, Me.A04_03, Me.A04_04, Me.A04_05, Me.A04_06, Me.A04_07, Me.A04_08, Me.A04_09, Me.A04_10, Me.A04_11, Me.A04_16, Me.A04_12, Me.A04_13, Me.A04_14, Me.A04_15, Me.YemekSepetiAyarlarıToolStripMenuItem})
        Me.A04.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.A04.Name = "A04"
        Me.A04.Size = New System.Drawing.Size(64, 23)
        Me.A04.Tag = "A04"
        Me.A04.Text = "Ayarlar"
        '
        'A04_17
        '
        Me.A04_17.Name = "A04_17"
        Me.A04_17.Size = New System.Drawing.Size(267, 38)
        Me.A04_17.Tag = "A04_17"
        Me.A04_17.Text = "Belge Kilitleri"
        '
        'A04_03
        '
        Me.A04_03.Name = "A04_03"
        Me.A04_03.Size = New System.Drawing.Size(264, 6)
        Me.A04_03.Tag = "A04_03"
        '
        'A04_06
        '
        Me.A04_06.Name = "A04_06"
        Me.A04_06.Size = New System.Drawing.Size(264, 6)
        Me.A04_06.Tag = "A04_06"
        '
        'A04_16
        '
        Me.A04_16.Name = "A04_16"
        Me.A04_16.Size = New System.Drawing.Size(267, 38)
        Me.A04_16.Tag = "A04_16"
        Me.A04_16.Text = "Kullanıcı Özel Bilgileri"
        '
        'YemekSepetiAyarlarıToolStripMenuItem
        '
        Me.YemekSepetiAyarlarıToolStripMenuItem.Name = "YemekSepetiAyarlarıToolStripMenuItem"
        Me.YemekSepetiAyarlarıToolStripMenuItem.Size = New System.Drawing.Size(267, 38)
        Me.YemekSepetiAyarlarıToolStripMenuItem.Tag = "A04_18"
        Me.YemekSepetiAyarlarıToolStripMenuItem.Text = "Yemek Sepeti Ayarları"
        '
        'A06
        '
        Me.A06.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.A06_01, Me.A06_02})
        Me.A06.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.A06.Name = "A06"
        Me.A06.Size = New System.Drawing.Size(120, 23)
        Me.A06.Tag = "A06"
        Me.A06.Text = "Vardiya İşlemleri"
        '
        'A05
        '
        Me.A05.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.A05_01, Me.A05_02})
        Me.A05.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.A05.Name = "A05"
        Me.A05.Size = New System.Drawing.Size(49, 23)
        Me.A05.Tag = "A05"
        Me.A05.Text = "Çıkış"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.B_Siptakip)
        Me.Panel1.Controls.Add(Me.B_Yerles)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.B_Oda)
        Me.Panel1.Controls.Add(Me.B_Masa)
        Me.Panel1.Controls.Add(Me.B_Hizli)
        Me.Panel1.Controls.Add(Me.B_Paket)
        Me.Panel1.Controls.Add(Me.B_Kapat)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(0, 27)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(101, 700)
        Me.Panel1.TabIndex = 4
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label6.BackColor = System.Drawing.Color.White
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Red
        Me.Label6.Location = New System.Drawing.Point(3, 542)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(91, 33)
        Me.Label6.TabIndex = 52
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label7.BackColor = System.Drawing.Color.White
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(3, 526)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(91, 17)
        Me.Label7.TabIndex = 51
        Me.Label7.Text = "Kullanıcı"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'B_Siptakip
        '
        Me.B_Siptakip.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.B_Siptakip.Appearance.ForeColor = System.Drawing.Color.Black
        Me.B_Siptakip.Appearance.Options.UseFont = True
        Me.B_Siptakip.Appearance.Options.UseForeColor = True
        Me.B_Siptakip.Appearance.Options.UseTextOptions = True
        Me.B_Siptakip.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.B_Siptakip.BackgroundImage = My.Resources.Resources.MControlPanel
        Me.B_Siptakip.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.B_Siptakip.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.B_Siptakip.Dock = System.Windows.Forms.DockStyle.Top
        Me.B_Siptakip.ImageOptions.Image = CType(resources.GetObject("B_Siptakip.ImageOptions.Image"), System.Drawing.Image)
        Me.B_Siptakip.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.B_Siptakip.Location = New System.Drawing.Point(0, 415)
        Me.B_Siptakip.LookAndFeel.SkinName = "Lilian"
        Me.B_Siptakip.LookAndFeel.UseDefaultLookAndFeel = False
        Me.B_Siptakip.Name = "B_Siptakip"
        Me.B_Siptakip.Size = New System.Drawing.Size(99, 83)
        Me.B_Siptakip.TabIndex = 57
        Me.B_Siptakip.Text = "Sipariş Takibi"
        Me.B_Siptakip.Visible = False
        '
        'B_Yerles
        '
        Me.B_Yerles.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.B_Yerles.Appearance.ForeColor = System.Drawing.Color.Black
        Me.B_Yerles.Appearance.Options.UseFont = True
        Me.B_Yerles.Appearance.Options.UseForeColor = True
        Me.B_Yerles.Appearance.Options.UseTextOptions = True
        Me.B_Yerles.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.B_Yerles.BackgroundImage = My.Resources.Resources.Charmap
        Me.B_Yerles.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.B_Yerles.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.B_Yerles.Dock = System.Windows.Forms.DockStyle.Top
        Me.B_Yerles.ImageOptions.Image = CType(resources.GetObject("B_Yerles.ImageOptions.Image"), System.Drawing.Image)
        Me.B_Yerles.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.B_Yerles.Location = New System.Drawing.Point(0, 332)
        Me.B_Yerles.LookAndFeel.SkinName = "Lilian"
        Me.B_Yerles.LookAndFeel.UseDefaultLookAndFeel = False
        Me.B_Yerles.Name = "B_Yerles"
        Me.B_Yerles.Size = New System.Drawing.Size(99, 83)
        Me.B_Yerles.TabIndex = 56
        Me.B_Yerles.Text = "Masa Yerleşim Haritası"
        Me.B_Yerles.Visible = False
        '
        'B_Oda
        '
        Me.B_Oda.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.B_Oda.Appearance.ForeColor = System.Drawing.Color.Black
        Me.B_Oda.Appearance.Options.UseFont = True
        Me.B_Oda.Appearance.Options.UseForeColor = True
        Me.B_Oda.Appearance.Options.UseTextOptions = True
        Me.B_Oda.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.B_Oda.BackgroundImage = My.Resources.Resources.Wordpad
        Me.B_Oda.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.B_Oda.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.B_Oda.Dock = System.Windows.Forms.DockStyle.Top
        Me.B_Oda.ImageOptions.Image = CType(resources.GetObject("B_Oda.ImageOptions.Image"), System.Drawing.Image)
        Me.B_Oda.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.B_Oda.Location = New System.Drawing.Point(0, 249)
        Me.B_Oda.LookAndFeel.SkinName = "Lilian"
        Me.B_Oda.LookAndFeel.UseDefaultLookAndFeel = False
        Me.B_Oda.Name = "B_Oda"
        Me.B_Oda.Size = New System.Drawing.Size(99, 83)
        Me.B_Oda.TabIndex = 55
        Me.B_Oda.Text = "Oda Adisyon"
        Me.B_Oda.Visible = False
        '
        'B_Masa
        '
        Me.B_Masa.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.B_Masa.Appearance.ForeColor = System.Drawing.Color.Black
        Me.B_Masa.Appearance.Options.UseFont = True
        Me.B_Masa.Appearance.Options.UseForeColor = True
        Me.B_Masa.Appearance.Options.UseTextOptions = True
        Me.B_Masa.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.B_Masa.BackgroundImage = My.Resources.Resources.Wordpad
        Me.B_Masa.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.B_Masa.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.B_Masa.Dock = System.Windows.Forms.DockStyle.Top
        Me.B_Masa.ImageOptions.Image = CType(resources.GetObject("B_Masa.ImageOptions.Image"), System.Drawing.Image)
        Me.B_Masa.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.B_Masa.Location = New System.Drawing.Point(0, 166)
        Me.B_Masa.LookAndFeel.SkinName = "Lilian"
        Me.B_Masa.LookAndFeel.UseDefaultLookAndFeel = False
        Me.B_Masa.Name = "B_Masa"
        Me.B_Masa.Size = New System.Drawing.Size(99, 83)
        Me.B_Masa.TabIndex = 8
        Me.B_Masa.Text = "Masa Adisyon"
        Me.B_Masa.Visible = False
        '
        'B_Hizli
        '
        Me.B_Hizli.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.B_Hizli.Appearance.ForeColor = System.Drawing.Color.Black
        Me.B_Hizli.Appearance.Options.UseFont = True
        Me.B_Hizli.Appearance.Options.UseForeColor = True
        Me.B_Hizli.Appearance.Options.UseTextOptions = True
        Me.B_Hizli.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.B_Hizli.BackgroundImage = My.Resources.Resources.Desktop
        Me.B_Hizli.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.B_Hizli.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.B_Hizli.Dock = System.Windows.Forms.DockStyle.Top
        Me.B_Hizli.ImageOptions.Image = CType(resources.GetObject("B_Hizli.ImageOptions.Image"), System.Drawing.Image)
        Me.B_Hizli.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.B_Hizli.Location = New System.Drawing.Point(0, 83)
        Me.B_Hizli.LookAndFeel.SkinName = "Lilian"
        Me.B_Hizli.LookAndFeel.UseDefaultLookAndFeel = False
        Me.B_Hizli.Name = "B_Hizli"
        Me.B_Hizli.Size = New System.Drawing.Size(99, 83)
        Me.B_Hizli.TabIndex = 7
        Me.B_Hizli.Text = "Hızlı Adisyon"
        Me.B_Hizli.Visible = False
        '
        'B_Paket
        '
        Me.B_Paket.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.B_Paket.Appearance.ForeColor = System.Drawing.Color.Black
        Me.B_Paket.Appearance.Options.UseFont = True
        Me.B_Paket.Appearance.Options.UseForeColor = True
        Me.B_Paket.Appearance.Options.UseTextOptions = True
        Me.B_Paket.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.B_Paket.BackgroundImage = My.Resources.Resources.paket1
        Me.B_Paket.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.B_Paket.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.B_Paket.Dock = System.Windows.Forms.DockStyle.Top
        Me.B_Paket.ImageOptions.Image = CType(resources.GetObject("B_Paket.ImageOptions.Image"), System.Drawing.Image)
        Me.B_Paket.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.B_Paket.Location = New System.Drawing.Point(0, 0)
        Me.B_Paket.LookAndFeel.SkinName = "Lilian"
        Me.B_Paket.LookAndFeel.UseDefaultLookAndFeel = False
        Me.B_Paket.Name = "B_Paket"
        Me.B_Paket.Size = New System.Drawing.Size(99, 83)
        Me.B_Paket.TabIndex = 6
        Me.B_Paket.Text = "Paket Adisyon"
        Me.B_Paket.Visible = False
        '
        'B_Kapat
        '
        Me.B_Kapat.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.B_Kapat.Appearance.ForeColor = System.Drawing.Color.Black
        Me.B_Kapat.Appearance.Options.UseFont = True
        Me.B_Kapat.Appearance.Options.UseForeColor = True
        Me.B_Kapat.Appearance.Options.UseTextOptions = True
        Me.B_Kapat.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.B_Kapat.BackgroundImage = CType(resources.GetObject("B_Kapat.BackgroundImage"), System.Drawing.Image)
        Me.B_Kapat.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.B_Kapat.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.B_Kapat.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.B_Kapat.ImageOptions.Image = CType(resources.GetObject("B_Kapat.ImageOptions.Image"), System.Drawing.Image)
        Me.B_Kapat.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.B_Kapat.Location = New System.Drawing.Point(0, 615)
        Me.B_Kapat.LookAndFeel.SkinName = "Lilian"
        Me.B_Kapat.LookAndFeel.UseDefaultLookAndFeel = False
        Me.B_Kapat.Name = "B_Kapat"
        Me.B_Kapat.Size = New System.Drawing.Size(99, 83)
        Me.B_Kapat.TabIndex = 5
        Me.B_Kapat.Text = "Programı Kapat"
        '
        'A01_01
        '
        Me.A01_01.Image = CType(resources.GetObject("A01_01.Image"), System.Drawing.Image)
        Me.A01_01.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.A01_01.Name = "A01_01"
        Me.A01_01.Size = New System.Drawing.Size(271, 38)
        Me.A01_01.Tag = "A01_01"
        Me.A01_01.Text = "Şube Tanımları"
        '
        'A01_02
        '
        Me.A01_02.Image = CType(resources.GetObject("A01_02.Image"), System.Drawing.Image)
        Me.A01_02.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.A01_02.Name = "A01_02"
        Me.A01_02.Size = New System.Drawing.Size(271, 38)
        Me.A01_02.Tag = "A01_02"
        Me.A01_02.Text = "Mekan Tanımları"
        '
        'A01_04
        '
        Me.A01_04.Image = CType(resources.GetObject("A01_04.Image"), System.Drawing.Image)
        Me.A01_04.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.A01_04.Name = "A01_04"
        Me.A01_04.Size = New System.Drawing.Size(271, 38)
        Me.A01_04.Tag = "A01_04"
        Me.A01_04.Text = "Mutfak Tanımları"
        '
        'A01_06
        '
        Me.A01_06.Image = CType(resources.GetObject("A01_06.Image"), System.Drawing.Image)
        Me.A01_06.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.A01_06.Name = "A01_06"
        Me.A01_06.Size = New System.Drawing.Size(271, 38)
        Me.A01_06.Tag = "A01_06"
        Me.A01_06.Text = "Masa Tanımları"
        '
        'A01_07
        '
        Me.A01_07.Image = CType(resources.GetObject("A01_07.Image"), System.Drawing.Image)
        Me.A01_07.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.A01_07.Name = "A01_07"
        Me.A01_07.Size = New System.Drawing.Size(271, 38)
        Me.A01_07.Tag = "A01_07"
        Me.A01_07.Text = "Masa Yerleşim Haritası"
        '
        'A01_19
        '
        Me.A01_19.Image = CType(resources.GetObject("A01_19.Image"), System.Drawing.Image)
        Me.A01_19.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.A01_19.Name = "A01_19"
        Me.A01_19.Size = New System.Drawing.Size(271, 38)
        Me.A01_19.Tag = "A01_19"
        Me.A01_19.Text = "Kuver Tanımları"
        '
        'A01_09
        '
        Me.A01_09.Image = CType(resources.GetObject("A01_09.Image"), System.Drawing.Image)
        Me.A01_09.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.A01_09.Name = "A01_09"
        Me.A01_09.Size = New System.Drawing.Size(271, 38)
        Me.A01_09.Tag = "A01_09"
        Me.A01_09.Text = "Ürün Panel Tanımları"
        '
        'A01_10
        '
        Me.A01_10.Image = CType(resources.GetObject("A01_10.Image"), System.Drawing.Image)
        Me.A01_10.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.A01_10.Name = "A01_10"
        Me.A01_10.Size = New System.Drawing.Size(271, 38)
        Me.A01_10.Tag = "A01_10"
        Me.A01_10.Text = "Ürün Menü Tanımları"
        '
        'A01_11
        '
        Me.A01_11.Image = CType(resources.GetObject("A01_11.Image"), System.Drawing.Image)
        Me.A01_11.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.A01_11.Name = "A01_11"
        Me.A01_11.Size = New System.Drawing.Size(271, 38)
        Me.A01_11.Tag = "A01_11"
        Me.A01_11.Text = "Ürün Serbest Menü Tanımları"
        '
        'A01_16
        '
        Me.A01_16.Image = CType(resources.GetObject("A01_16.Image"), System.Drawing.Image)
        Me.A01_16.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.A01_16.Name = "A01_16"
        Me.A01_16.Size = New System.Drawing.Size(271, 38)
        Me.A01_16.Tag = "A01_16"
        Me.A01_16.Text = "Seçmeli Ürün Menü Panelleri"
        '
        'A01_13
        '
        Me.A01_13.Image = CType(resources.GetObject("A01_13.Image"), System.Drawing.Image)
        Me.A01_13.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.A01_13.Name = "A01_13"
        Me.A01_13.Size = New System.Drawing.Size(271, 38)
        Me.A01_13.Tag = "A01_13"
        Me.A01_13.Text = "Ürün Detay Tanımları"
        '
        'A01_15
        '
        Me.A01_15.Image = CType(resources.GetObject("A01_15.Image"), System.Drawing.Image)
        Me.A01_15.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.A01_15.Name = "A01_15"
        Me.A01_15.Size = New System.Drawing.Size(271, 38)
        Me.A01_15.Tag = "A01_15"
        Me.A01_15.Text = "Ürün İptal Nedenleri"
        '
        'A01_20
        '
        Me.A01_20.Image = My.Resources.Resources.indirim
        Me.A01_20.Name = "A01_20"
        Me.A01_20.Size = New System.Drawing.Size(271, 38)
        Me.A01_20.Tag = "A01_20"
        Me.A01_20.Text = "İskonto Nedenleri"
        '
        'A01_18
        '
        Me.A01_18.Image = CType(resources.GetObject("A01_18.Image"), System.Drawing.Image)
        Me.A01_18.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.A01_18.Name = "A01_18"
        Me.A01_18.Size = New System.Drawing.Size(271, 38)
        Me.A01_18.Tag = "A01_18"
        Me.A01_18.Text = "Kullanıcı Yetkileri"
        '
        'A02_01
        '
        Me.A02_01.Image = CType(resources.GetObject("A02_01.Image"), System.Drawing.Image)
        Me.A02_01.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.A02_01.Name = "A02_01"
        Me.A02_01.Size = New System.Drawing.Size(269, 44)
        Me.A02_01.Tag = "A02_01"
        Me.A02_01.Text = "Müşteri Tanıtma"
        '
        'A02_03
        '
        Me.A02_03.Image = CType(resources.GetObject("A02_03.Image"), System.Drawing.Image)
        Me.A02_03.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.A02_03.Name = "A02_03"
        Me.A02_03.Size = New System.Drawing.Size(269, 44)
        Me.A02_03.Tag = "A02_03"
        Me.A02_03.Text = "Adisyon Penceresi"
        '
        'A02_04
        '
        Me.A02_04.Image = CType(resources.GetObject("A02_04.Image"), System.Drawing.Image)
        Me.A02_04.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.A02_04.Name = "A02_04"
        Me.A02_04.Size = New System.Drawing.Size(269, 44)
        Me.A02_04.Tag = "A02_04"
        Me.A02_04.Text = "Paket Adisyon"
        '
        'A02_05
        '
        Me.A02_05.Image = CType(resources.GetObject("A02_05.Image"), System.Drawing.Image)
        Me.A02_05.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.A02_05.Name = "A02_05"
        Me.A02_05.Size = New System.Drawing.Size(269, 44)
        Me.A02_05.Tag = "A02_05"
        Me.A02_05.Text = "Hızlı Adisyon"
        '
        'A02_13
        '
        Me.A02_13.Image = My.Resources.Resources._1325251591_bedroom
        Me.A02_13.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.A02_13.Name = "A02_13"
        Me.A02_13.Size = New System.Drawing.Size(269, 44)
        Me.A02_13.Tag = "A02_13"
        Me.A02_13.Text = "Oda Adisyon"
        Me.A02_13.Visible = False
        '
        'A02_07
        '
        Me.A02_07.Image = CType(resources.GetObject("A02_07.Image"), System.Drawing.Image)
        Me.A02_07.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.A02_07.Name = "A02_07"
        Me.A02_07.Size = New System.Drawing.Size(269, 44)
        Me.A02_07.Tag = "A02_07"
        Me.A02_07.Text = "Telefon Araması Yakala"
        '
        'A02_09
        '
        Me.A02_09.Image = CType(resources.GetObject("A02_09.Image"), System.Drawing.Image)
        Me.A02_09.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.A02_09.Name = "A02_09"
        Me.A02_09.Size = New System.Drawing.Size(269, 44)
        Me.A02_09.Tag = "A02_09"
        Me.A02_09.Text = "Depo Transfer İstek Formu"
        '
        'A02_10
        '
        Me.A02_10.Image = CType(resources.GetObject("A02_10.Image"), System.Drawing.Image)
        Me.A02_10.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.A02_10.Name = "A02_10"
        Me.A02_10.Size = New System.Drawing.Size(269, 44)
        Me.A02_10.Tag = "A02_10"
        Me.A02_10.Text = "Depo Transfer İstek Yönetimi"
        '
        'A02_11
        '
        Me.A02_11.Image = CType(resources.GetObject("A02_11.Image"), System.Drawing.Image)
        Me.A02_11.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.A02_11.Name = "A02_11"
        Me.A02_11.Size = New System.Drawing.Size(269, 44)
        Me.A02_11.Tag = "A02_11"
        Me.A02_11.Text = "Sipariş Takibi"
        '
        'A02_12
        '
        Me.A02_12.Image = CType(resources.GetObject("A02_12.Image"), System.Drawing.Image)
        Me.A02_12.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.A02_12.Name = "A02_12"
        Me.A02_12.Size = New System.Drawing.Size(269, 44)
        Me.A02_12.Tag = "A02_12"
        Me.A02_12.Text = "Cari Hesap Tahsilat"
        '
        'A02_14
        '
        Me.A02_14.Image = My.Resources.Resources._1325153689_glossary
        Me.A02_14.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.A02_14.Name = "A02_14"
        Me.A02_14.Size = New System.Drawing.Size(269, 44)
        Me.A02_14.Tag = "A02_14"
        Me.A02_14.Text = "Gider İşlemleri"
        '
        'A02_15
        '
        Me.A02_15.Image = My.Resources.Resources._1325252047_fallingrocks
        Me.A02_15.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.A02_15.Name = "A02_15"
        Me.A02_15.Size = New System.Drawing.Size(269, 44)
        Me.A02_15.Tag = "A02_15"
        Me.A02_15.Text = "Fire İşlemleri"
        '
        'A03_01
        '
        Me.A03_01.Image = CType(resources.GetObject("A03_01.Image"), System.Drawing.Image)
        Me.A03_01.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.A03_01.Name = "A03_01"
        Me.A03_01.Size = New System.Drawing.Size(266, 38)
        Me.A03_01.Tag = "A03_01"
        Me.A03_01.Text = "Gün Sonu Özeti"
        '
        'A03_02
        '
        Me.A03_02.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.A03_02_01, Me.A03_02_02, Me.A03_02_03, Me.A03_02_04, Me.A03_02_05})
        Me.A03_02.Image = CType(resources.GetObject("A03_02.Image"), System.Drawing.Image)
        Me.A03_02.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.A03_02.Name = "A03_02"
        Me.A03_02.Size = New System.Drawing.Size(266, 38)
        Me.A03_02.Tag = "A03_02"
        Me.A03_02.Text = "Satışlar"
        '
        'A03_02_01
        '
        Me.A03_02_01.Name = "A03_02_01"
        Me.A03_02_01.Size = New System.Drawing.Size(211, 24)
        Me.A03_02_01.Tag = "A03_02_01"
        Me.A03_02_01.Text = "Günlük Satışlar"
        '
        'A03_02_02
        '
        Me.A03_02_02.Name = "A03_02_02"
        Me.A03_02_02.Size = New System.Drawing.Size(211, 24)
        Me.A03_02_02.Tag = "A03_02_02"
        Me.A03_02_02.Text = "İki Tarih Arası Satışlar"
        '
        'A03_02_03
        '
        Me.A03_02_03.Name = "A03_02_03"
        Me.A03_02_03.Size = New System.Drawing.Size(211, 24)
        Me.A03_02_03.Tag = "A03_02_03"
        Me.A03_02_03.Text = "Satış Durum Raporları"
        '
        'A03_02_04
        '
        Me.A03_02_04.Name = "A03_02_04"
        Me.A03_02_04.Size = New System.Drawing.Size(211, 24)
        Me.A03_02_04.Tag = "A03_02_04"
        Me.A03_02_04.Text = "İptal Edilen Ürünler"
        '
        'A03_02_05
        '
        Me.A03_02_05.Name = "A03_02_05"
        Me.A03_02_05.Size = New System.Drawing.Size(211, 24)
        Me.A03_02_05.Tag = "A03_02_05"
        Me.A03_02_05.Text = "Adisyon Fiş Dökümü"
        '
        'A03_03
        '
        Me.A03_03.Image = CType(resources.GetObject("A03_03.Image"), System.Drawing.Image)
        Me.A03_03.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.A03_03.Name = "A03_03"
        Me.A03_03.Size = New System.Drawing.Size(266, 38)
        Me.A03_03.Tag = "A03_03"
        Me.A03_03.Text = "Şube Listesi"
        '
        'A03_04
        '
        Me.A03_04.Image = CType(resources.GetObject("A03_04.Image"), System.Drawing.Image)
        Me.A03_04.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.A03_04.Name = "A03_04"
        Me.A03_04.Size = New System.Drawing.Size(266, 38)
        Me.A03_04.Tag = "A03_04"
        Me.A03_04.Text = "Mekan Listesi"
        '
        'A03_05
        '
        Me.A03_05.Image = CType(resources.GetObject("A03_05.Image"), System.Drawing.Image)
        Me.A03_05.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.A03_05.Name = "A03_05"
        Me.A03_05.Size = New System.Drawing.Size(266, 38)
        Me.A03_05.Tag = "A03_05"
        Me.A03_05.Text = "Masa Listesi"
        '
        'A03_08
        '
        Me.A03_08.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.A03_08_01, Me.A03_08_02, Me.MasaKullanımKişiSayısıGrafiğiToolStripMenuItem, Me.MasaSatışOrtalamasıToolStripMenuItem})
        Me.A03_08.Image = CType(resources.GetObject("A03_08.Image"), System.Drawing.Image)
        Me.A03_08.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.A03_08.Name = "A03_08"
        Me.A03_08.Size = New System.Drawing.Size(266, 38)
        Me.A03_08.Tag = "A03_08"
        Me.A03_08.Text = "Masa İstatistik"
        '
        'A03_08_01
        '
        Me.A03_08_01.Name = "A03_08_01"
        Me.A03_08_01.Size = New System.Drawing.Size(272, 24)
        Me.A03_08_01.Tag = "A03_08_01"
        Me.A03_08_01.Text = "Masa Tutar Grafiği"
        '
        'A03_08_02
        '
        Me.A03_08_02.Name = "A03_08_02"
        Me.A03_08_02.Size = New System.Drawing.Size(272, 24)
        Me.A03_08_02.Tag = "A03_08_02"
        Me.A03_08_02.Text = "Masa Kullanım Grafiği"
        '
        'MasaKullanımKişiSayısıGrafiğiToolStripMenuItem
        '
        Me.MasaKullanımKişiSayısıGrafiğiToolStripMenuItem.Name = "MasaKullanımKişiSayısıGrafiğiToolStripMenuItem"
        Me.MasaKullanımKişiSayısıGrafiğiToolStripMenuItem.Size = New System.Drawing.Size(272, 24)
        Me.MasaKullanımKişiSayısıGrafiğiToolStripMenuItem.Text = "Masa Kullanım Kişi Sayısı Grafiği"
        '
        'MasaSatışOrtalamasıToolStripMenuItem
        '
        Me.MasaSatışOrtalamasıToolStripMenuItem.Name = "MasaSatışOrtalamasıToolStripMenuItem"
        Me.MasaSatışOrtalamasıToolStripMenuItem.Size = New System.Drawing.Size(272, 24)
        Me.MasaSatışOrtalamasıToolStripMenuItem.Text = "Masa Satış Ortalaması"
        '
        'A03_06
        '
        Me.A03_06.Image = CType(resources.GetObject("A03_06.Image"), System.Drawing.Image)
        Me.A03_06.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.A03_06.Name = "A03_06"
        Me.A03_06.Size = New System.Drawing.Size(266, 38)
        Me.A03_06.Tag = "A03_06"
        Me.A03_06.Text = "Restorant Gün Sonu Raporu"
        '
        'A03_07
        '
        Me.A03_07.Image = CType(resources.GetObject("A03_07.Image"), System.Drawing.Image)
        Me.A03_07.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.A03_07.Name = "A03_07"
        Me.A03_07.Size = New System.Drawing.Size(266, 38)
        Me.A03_07.Tag = "A03_07"
        Me.A03_07.Text = "İşletme Gün Sonu Raporu"
        '
        'A03_09
        '
        Me.A03_09.Image = CType(resources.GetObject("A03_09.Image"), System.Drawing.Image)
        Me.A03_09.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.A03_09.Name = "A03_09"
        Me.A03_09.Size = New System.Drawing.Size(266, 38)
        Me.A03_09.Tag = "A03_09"
        Me.A03_09.Text = "Satış / Tahsilat Raporları"
        '
        'A03_10
        '
        Me.A03_10.Image = My.Resources.Resources._1325153803_autoship
        Me.A03_10.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.A03_10.Name = "A03_10"
        Me.A03_10.Size = New System.Drawing.Size(266, 38)
        Me.A03_10.Tag = "A03_10"
        Me.A03_10.Text = "Sevkiyat Raporları"
        '
        'A03_11
        '
        Me.A03_11.Image = My.Resources.Resources._1340712247_testimonials
        Me.A03_11.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.A03_11.Name = "A03_11"
        Me.A03_11.Size = New System.Drawing.Size(266, 38)
        Me.A03_11.Tag = "A03_11"
        Me.A03_11.Text = "Vardiya Raporları"
        '
        'A03_12
        '
        Me.A03_12.Image = My.Resources.Resources._1340711922_analysis
        Me.A03_12.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.A03_12.Name = "A03_12"
        Me.A03_12.Size = New System.Drawing.Size(266, 38)
        Me.A03_12.Tag = "A03_12"
        Me.A03_12.Text = "Eski Adisyon Fişleri"
        '
        'A03_13
        '
        Me.A03_13.Image = My.Resources.Resources._1340712206_running_process
        Me.A03_13.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.A03_13.Name = "A03_13"
        Me.A03_13.Size = New System.Drawing.Size(266, 38)
        Me.A03_13.Tag = "A03_13"
        Me.A03_13.Text = "Yönetici Konsolu"
        '
        'A04_01
        '
        Me.A04_01.Image = CType(resources.GetObject("A04_01.Image"), System.Drawing.Image)
        Me.A04_01.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.A04_01.Name = "A04_01"
        Me.A04_01.Size = New System.Drawing.Size(267, 38)
        Me.A04_01.Tag = "A04_01"
        Me.A04_01.Text = "Tabloları Oluştur ve Güncelle"
        '
        'A04_04
        '
        Me.A04_04.Image = CType(resources.GetObject("A04_04.Image"), System.Drawing.Image)
        Me.A04_04.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.A04_04.Name = "A04_04"
        Me.A04_04.Size = New System.Drawing.Size(267, 38)
        Me.A04_04.Tag = "A04_04"
        Me.A04_04.Text = "Klavyeyi Gizle"
        '
        'A04_05
        '
        Me.A04_05.Image = CType(resources.GetObject("A04_05.Image"), System.Drawing.Image)
        Me.A04_05.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.A04_05.Name = "A04_05"
        Me.A04_05.Size = New System.Drawing.Size(267, 38)
        Me.A04_05.Tag = "A04_05"
        Me.A04_05.Text = "Klavyeyi Göster"
        '
        'A04_07
        '
        Me.A04_07.Image = CType(resources.GetObject("A04_07.Image"), System.Drawing.Image)
        Me.A04_07.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.A04_07.Name = "A04_07"
        Me.A04_07.Size = New System.Drawing.Size(267, 38)
        Me.A04_07.Tag = "A04_07"
        Me.A04_07.Text = "Stok Bakım"
        '
        'A04_08
        '
        Me.A04_08.Image = CType(resources.GetObject("A04_08.Image"), System.Drawing.Image)
        Me.A04_08.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.A04_08.Name = "A04_08"
        Me.A04_08.Size = New System.Drawing.Size(267, 38)
        Me.A04_08.Tag = "A04_08"
        Me.A04_08.Text = "Fatura Bakım"
        '
        'A04_09
        '
        Me.A04_09.Image = CType(resources.GetObject("A04_09.Image"), System.Drawing.Image)
        Me.A04_09.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.A04_09.Name = "A04_09"
        Me.A04_09.Size = New System.Drawing.Size(267, 38)
        Me.A04_09.Tag = "A04_09"
        Me.A04_09.Text = "Tanımlar"
        '
        'A04_10
        '
        Me.A04_10.Image = CType(resources.GetObject("A04_10.Image"), System.Drawing.Image)
        Me.A04_10.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.A04_10.Name = "A04_10"
        Me.A04_10.Size = New System.Drawing.Size(267, 38)
        Me.A04_10.Tag = "A04_10"
        Me.A04_10.Text = "PDA Tanımları"
        '
        'A04_11
        '
        Me.A04_11.Image = CType(resources.GetObject("A04_11.Image"), System.Drawing.Image)
        Me.A04_11.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.A04_11.Name = "A04_11"
        Me.A04_11.Size = New System.Drawing.Size(267, 38)
        Me.A04_11.Tag = "A04_11"
        Me.A04_11.Text = "PSERVER Tanımları"
        '
        'A04_12
        '
        Me.A04_12.Image = CType(resources.GetObject("A04_12.Image"), System.Drawing.Image)
        Me.A04_12.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.A04_12.Name = "A04_12"
        Me.A04_12.Size = New System.Drawing.Size(267, 38)
        Me.A04_12.Tag = "A04_12"
        Me.A04_12.Text = "Kullanıcı Form Yetkileri"
        '
        'A04_13
        '
        Me.A04_13.Image = My.Resources.Resources._1325153929_openofficeorg_draw
        Me.A04_13.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.A04_13.Name = "A04_13"
        Me.A04_13.Size = New System.Drawing.Size(267, 38)
        Me.A04_13.Tag = "A04_13"
        Me.A04_13.Text = "Matbu Form Tasarımı"
        '
        'A04_14
        '
        Me.A04_14.Image = My.Resources.Resources._1325251608_Select_Language
        Me.A04_14.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.A04_14.Name = "A04_14"
        Me.A04_14.Size = New System.Drawing.Size(267, 38)
        Me.A04_14.Tag = "A04_14"
        Me.A04_14.Text = "Lisan Dosyasını Düzenle"
        '
        'A04_15
        '
        Me.A04_15.Image = My.Resources.Resources._1325155177_alert
        Me.A04_15.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.A04_15.Name = "A04_15"
        Me.A04_15.Size = New System.Drawing.Size(267, 38)
        Me.A04_15.Tag = "A04_15"
        Me.A04_15.Text = "SQL Hatalarını Goster"
        '
        'A06_01
        '
        Me.A06_01.Image = My.Resources.Resources._1325251546_play
        Me.A06_01.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.A06_01.Name = "A06_01"
        Me.A06_01.Size = New System.Drawing.Size(178, 38)
        Me.A06_01.Tag = "A06_01"
        Me.A06_01.Text = "Vardiya Aç"
        '
        'A06_02
        '
        Me.A06_02.Image = My.Resources.Resources._1325251529_Stop1NormalRed
        Me.A06_02.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.A06_02.Name = "A06_02"
        Me.A06_02.Size = New System.Drawing.Size(178, 38)
        Me.A06_02.Tag = "A06_02"
        Me.A06_02.Text = "Vardiya Kapat"
        '
        'A05_01
        '
        Me.A05_01.Image = CType(resources.GetObject("A05_01.Image"), System.Drawing.Image)
        Me.A05_01.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.A05_01.Name = "A05_01"
        Me.A05_01.Size = New System.Drawing.Size(196, 38)
        Me.A05_01.Tag = "A05_01"
        Me.A05_01.Text = "Yazılım Hakkında"
        '
        'A05_02
        '
        Me.A05_02.Image = CType(resources.GetObject("A05_02.Image"), System.Drawing.Image)
        Me.A05_02.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.A05_02.Name = "A05_02"
        Me.A05_02.Size = New System.Drawing.Size(196, 38)
        Me.A05_02.Tag = "A05_02"
        Me.A05_02.Text = "Çıkış"
        '
        'Btn_Klavye1
        '
        Me.Btn_Klavye1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Klavye1.BackColor = System.Drawing.Color.White
        Me.Btn_Klavye1.Location = New System.Drawing.Point(100, 448)
        Me.Btn_Klavye1.Name = "Btn_Klavye1"
        Me.Btn_Klavye1.Size = New System.Drawing.Size(966, 279)
        Me.Btn_Klavye1.TabIndex = 8
        Me.Btn_Klavye1.Visible = False
        '
        'ANA
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1060, 727)
        Me.Controls.Add(Me.Btn_Klavye1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "ANA"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = "0"
        Me.Text = "Cafe & Bar & Restaurant Takip Sistemi"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
