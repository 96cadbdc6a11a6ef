<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class YemekSepetiOzet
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
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(YemekSepetiOzet))
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.lblRestoranAdiUst = New System.Windows.Forms.Label()
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl()
        Me.tabRestoranBilgileri = New DevExpress.XtraTab.XtraTabPage()
        Me.grupDigerBilgiler = New DevExpress.XtraEditors.GroupControl()
        Me.linkRestoranYorumlari = New DevExpress.XtraEditors.LabelControl()
        Me.titleRestoranPuani = New DevExpress.XtraEditors.LabelControl()
        Me.lblRestoranPuani = New DevExpress.XtraEditors.LabelControl()
        Me.titleDesteklenenOdemeTurleri = New DevExpress.XtraEditors.LabelControl()
        Me.lblDesteklenenOdemeTurleri = New DevExpress.XtraEditors.LabelControl()
        Me.spinTeslimatSuresi = New DevExpress.XtraEditors.SpinEdit()
        Me.btnDurumServisDisi = New DevExpress.XtraEditors.CheckButton()
        Me.btnDurumKapali = New DevExpress.XtraEditors.CheckButton()
        Me.btnDurumAcik = New DevExpress.XtraEditors.CheckButton()
        Me.titleRestoranDurumu = New DevExpress.XtraEditors.LabelControl()
        Me.titleTeslimatSuresi = New DevExpress.XtraEditors.LabelControl()
        Me.titleDakika = New DevExpress.XtraEditors.LabelControl()
        Me.grupRestoranOzeti = New DevExpress.XtraEditors.GroupControl()
        Me.titleRestoranAdi = New DevExpress.XtraEditors.LabelControl()
        Me.titleServis = New DevExpress.XtraEditors.LabelControl()
        Me.lblRestoranAdi = New DevExpress.XtraEditors.LabelControl()
        Me.titleHiz = New DevExpress.XtraEditors.LabelControl()
        Me.lblKategoriAdi = New DevExpress.XtraEditors.LabelControl()
        Me.lblKatalogAdi = New DevExpress.XtraEditors.LabelControl()
        Me.titleKatalogAdi = New DevExpress.XtraEditors.LabelControl()
        Me.titleKategoriAdi = New DevExpress.XtraEditors.LabelControl()
        Me.lblHiz = New DevExpress.XtraEditors.LabelControl()
        Me.lblServis = New DevExpress.XtraEditors.LabelControl()
        Me.tabMenu = New DevExpress.XtraTab.XtraTabPage()
        Me.gridMenu = New eyaz.XGrid()
        Me.tabYorumlar = New DevExpress.XtraTab.XtraTabPage()
        Me.gridYorumlar = New eyaz.XGrid()
        Me.lblRestoranDurum = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblSonGuncelleme = New System.Windows.Forms.Label()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl1.SuspendLayout()
        Me.tabRestoranBilgileri.SuspendLayout()
        CType(Me.grupDigerBilgiler, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grupDigerBilgiler.SuspendLayout()
        CType(Me.spinTeslimatSuresi.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grupRestoranOzeti, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grupRestoranOzeti.SuspendLayout()
        Me.tabMenu.SuspendLayout()
        Me.tabYorumlar.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblRestoranAdiUst
        '
        Me.lblRestoranAdiUst.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblRestoranAdiUst.Font = New System.Drawing.Font("Calibri", 14.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lblRestoranAdiUst.ForeColor = System.Drawing.SystemColors.WindowFrame
        Me.lblRestoranAdiUst.Location = New System.Drawing.Point(0, 0)
        Me.lblRestoranAdiUst.Name = "lblRestoranAdiUst"
        Me.lblRestoranAdiUst.Size = New System.Drawing.Size(749, 25)
        Me.lblRestoranAdiUst.TabIndex = 0
        Me.lblRestoranAdiUst.Text = "Deneme Restoranı ."
        Me.lblRestoranAdiUst.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'XtraTabControl1
        '
        EditorButtonImageOptions1.Image = CType(resources.GetObject("EditorButtonImageOptions1.Image"), System.Drawing.Image)
        EditorButtonImageOptions1.Location = DevExpress.XtraEditors.ImageLocation.TopCenter
        SerializableAppearanceObject1.Font = New System.Drawing.Font("Calibri", 8.75!, CType(((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic) _
            Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        SerializableAppearanceObject1.ForeColor = System.Drawing.Color.Blue
        SerializableAppearanceObject1.Options.UseFont = True
        SerializableAppearanceObject1.Options.UseForeColor = True
        Me.XtraTabControl1.CustomHeaderButtons.AddRange(New DevExpress.XtraTab.Buttons.CustomHeaderButton() {New DevExpress.XtraTab.Buttons.CustomHeaderButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "Değişiklikleri yemeksepetine gönder", -1, True, True, EditorButtonImageOptions1, SerializableAppearanceObject1, "", Nothing, Nothing)})
        Me.XtraTabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraTabControl1.HeaderAutoFill = DevExpress.Utils.DefaultBoolean.[False]
        Me.XtraTabControl1.HeaderButtons = DevExpress.XtraTab.TabButtons.None
        Me.XtraTabControl1.Location = New System.Drawing.Point(0, 25)
        Me.XtraTabControl1.LookAndFeel.UseWindowsXPTheme = True
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl1.SelectedTabPage = Me.tabRestoranBilgileri
        Me.XtraTabControl1.Size = New System.Drawing.Size(804, 465)
        Me.XtraTabControl1.TabIndex = 1
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tabRestoranBilgileri, Me.tabMenu, Me.tabYorumlar})
        '
        'tabRestoranBilgileri
        '
        Me.tabRestoranBilgileri.Controls.Add(Me.grupDigerBilgiler)
        Me.tabRestoranBilgileri.Controls.Add(Me.grupRestoranOzeti)
        Me.tabRestoranBilgileri.Name = "tabRestoranBilgileri"
        Me.tabRestoranBilgileri.Size = New System.Drawing.Size(798, 437)
        Me.tabRestoranBilgileri.Text = "Restoran Bilgileri"
        '
        'grupDigerBilgiler
        '
        Me.grupDigerBilgiler.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grupDigerBilgiler.Appearance.BackColor = System.Drawing.Color.White
        Me.grupDigerBilgiler.Appearance.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.grupDigerBilgiler.Appearance.Options.UseBackColor = True
        Me.grupDigerBilgiler.Appearance.Options.UseFont = True
        Me.grupDigerBilgiler.AppearanceCaption.Font = New System.Drawing.Font("Calibri", 13.0!)
        Me.grupDigerBilgiler.AppearanceCaption.Options.UseFont = True
        Me.grupDigerBilgiler.CaptionImageOptions.Image = CType(resources.GetObject("grupDigerBilgiler.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.grupDigerBilgiler.Controls.Add(Me.linkRestoranYorumlari)
        Me.grupDigerBilgiler.Controls.Add(Me.titleRestoranPuani)
        Me.grupDigerBilgiler.Controls.Add(Me.lblRestoranPuani)
        Me.grupDigerBilgiler.Controls.Add(Me.titleDesteklenenOdemeTurleri)
        Me.grupDigerBilgiler.Controls.Add(Me.lblDesteklenenOdemeTurleri)
        Me.grupDigerBilgiler.Controls.Add(Me.spinTeslimatSuresi)
        Me.grupDigerBilgiler.Controls.Add(Me.btnDurumServisDisi)
        Me.grupDigerBilgiler.Controls.Add(Me.btnDurumKapali)
        Me.grupDigerBilgiler.Controls.Add(Me.btnDurumAcik)
        Me.grupDigerBilgiler.Controls.Add(Me.titleRestoranDurumu)
        Me.grupDigerBilgiler.Controls.Add(Me.titleTeslimatSuresi)
        Me.grupDigerBilgiler.Controls.Add(Me.titleDakika)
        Me.grupDigerBilgiler.Location = New System.Drawing.Point(18, 209)
        Me.grupDigerBilgiler.LookAndFeel.SkinName = "Seven Classic"
        Me.grupDigerBilgiler.LookAndFeel.UseDefaultLookAndFeel = False
        Me.grupDigerBilgiler.Name = "grupDigerBilgiler"
        Me.grupDigerBilgiler.Size = New System.Drawing.Size(768, 214)
        Me.grupDigerBilgiler.TabIndex = 4
        Me.grupDigerBilgiler.Text = "Diğer Bilgiler "
        '
        'linkRestoranYorumlari
        '
        Me.linkRestoranYorumlari.Appearance.Font = New System.Drawing.Font("Calibri", 8.75!, CType((System.Drawing.FontStyle.Italic Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle))
        Me.linkRestoranYorumlari.Appearance.ForeColor = System.Drawing.Color.SlateBlue
        Me.linkRestoranYorumlari.Appearance.Options.UseFont = True
        Me.linkRestoranYorumlari.Appearance.Options.UseForeColor = True
        Me.linkRestoranYorumlari.Location = New System.Drawing.Point(319, 70)
        Me.linkRestoranYorumlari.Name = "linkRestoranYorumlari"
        Me.linkRestoranYorumlari.Size = New System.Drawing.Size(156, 14)
        Me.linkRestoranYorumlari.TabIndex = 7
        Me.linkRestoranYorumlari.Text = "Restoran Yorumlarını Görüntüle"
        '
        'titleRestoranPuani
        '
        Me.titleRestoranPuani.Appearance.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.titleRestoranPuani.Appearance.Options.UseFont = True
        Me.titleRestoranPuani.Location = New System.Drawing.Point(59, 65)
        Me.titleRestoranPuani.Name = "titleRestoranPuani"
        Me.titleRestoranPuani.Size = New System.Drawing.Size(106, 19)
        Me.titleRestoranPuani.TabIndex = 6
        Me.titleRestoranPuani.Text = "Restoran Puanı :"
        '
        'lblRestoranPuani
        '
        Me.lblRestoranPuani.Appearance.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.lblRestoranPuani.Appearance.Options.UseFont = True
        Me.lblRestoranPuani.Location = New System.Drawing.Point(277, 65)
        Me.lblRestoranPuani.Name = "lblRestoranPuani"
        Me.lblRestoranPuani.Size = New System.Drawing.Size(12, 19)
        Me.lblRestoranPuani.TabIndex = 5
        Me.lblRestoranPuani.Text = "..."
        '
        'titleDesteklenenOdemeTurleri
        '
        Me.titleDesteklenenOdemeTurleri.Appearance.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.titleDesteklenenOdemeTurleri.Appearance.Options.UseFont = True
        Me.titleDesteklenenOdemeTurleri.Location = New System.Drawing.Point(59, 37)
        Me.titleDesteklenenOdemeTurleri.Name = "titleDesteklenenOdemeTurleri"
        Me.titleDesteklenenOdemeTurleri.Size = New System.Drawing.Size(186, 19)
        Me.titleDesteklenenOdemeTurleri.TabIndex = 4
        Me.titleDesteklenenOdemeTurleri.Text = "Desteklenen Ödeme Türleri :"
        '
        'lblDesteklenenOdemeTurleri
        '
        Me.lblDesteklenenOdemeTurleri.Appearance.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.lblDesteklenenOdemeTurleri.Appearance.Options.UseFont = True
        Me.lblDesteklenenOdemeTurleri.Location = New System.Drawing.Point(277, 37)
        Me.lblDesteklenenOdemeTurleri.Name = "lblDesteklenenOdemeTurleri"
        Me.lblDesteklenenOdemeTurleri.Size = New System.Drawing.Size(12, 19)
        Me.lblDesteklenenOdemeTurleri.TabIndex = 3
        Me.lblDesteklenenOdemeTurleri.Text = "..."
        '
        'spinTeslimatSuresi
        '
        Me.spinTeslimatSuresi.EditValue = New Decimal(New Integer() {15, 0, 0, 0})
        Me.spinTeslimatSuresi.Location = New System.Drawing.Point(197, 103)
        Me.spinTeslimatSuresi.Name = "spinTeslimatSuresi"
        Me.spinTeslimatSuresi.Properties.Appearance.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.spinTeslimatSuresi.Properties.Appearance.Options.UseFont = True
        Me.spinTeslimatSuresi.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.spinTeslimatSuresi.Properties.Increment = New Decimal(New Integer() {15, 0, 0, 0})
        Me.spinTeslimatSuresi.Properties.MaxValue = New Decimal(New Integer() {180, 0, 0, 0})
        Me.spinTeslimatSuresi.Properties.MinValue = New Decimal(New Integer() {15, 0, 0, 0})
        Me.spinTeslimatSuresi.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.spinTeslimatSuresi.Size = New System.Drawing.Size(74, 26)
        Me.spinTeslimatSuresi.TabIndex = 3
        '
        'btnDurumServisDisi
        '
        Me.btnDurumServisDisi.Appearance.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.btnDurumServisDisi.Appearance.Options.UseFont = True
        Me.btnDurumServisDisi.Location = New System.Drawing.Point(319, 146)
        Me.btnDurumServisDisi.LookAndFeel.SkinMaskColor = System.Drawing.Color.Goldenrod
        Me.btnDurumServisDisi.LookAndFeel.SkinName = "Visual Studio 2013 Light"
        Me.btnDurumServisDisi.LookAndFeel.UseDefaultLookAndFeel = False
        Me.btnDurumServisDisi.Name = "btnDurumServisDisi"
        Me.btnDurumServisDisi.Size = New System.Drawing.Size(116, 39)
        Me.btnDurumServisDisi.TabIndex = 1
        Me.btnDurumServisDisi.Tag = "restDurum"
        Me.btnDurumServisDisi.Text = "Servis Dışı"
        '
        'btnDurumKapali
        '
        Me.btnDurumKapali.Appearance.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.btnDurumKapali.Appearance.Options.UseFont = True
        Me.btnDurumKapali.Location = New System.Drawing.Point(441, 146)
        Me.btnDurumKapali.LookAndFeel.SkinMaskColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnDurumKapali.LookAndFeel.SkinName = "Visual Studio 2013 Light"
        Me.btnDurumKapali.LookAndFeel.UseDefaultLookAndFeel = False
        Me.btnDurumKapali.Name = "btnDurumKapali"
        Me.btnDurumKapali.Size = New System.Drawing.Size(116, 39)
        Me.btnDurumKapali.TabIndex = 1
        Me.btnDurumKapali.Tag = "restDurum"
        Me.btnDurumKapali.Text = "Kapalı"
        '
        'btnDurumAcik
        '
        Me.btnDurumAcik.Appearance.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.btnDurumAcik.Appearance.Options.UseFont = True
        Me.btnDurumAcik.Location = New System.Drawing.Point(197, 146)
        Me.btnDurumAcik.LookAndFeel.SkinMaskColor = System.Drawing.Color.SpringGreen
        Me.btnDurumAcik.LookAndFeel.SkinName = "Visual Studio 2013 Light"
        Me.btnDurumAcik.LookAndFeel.UseDefaultLookAndFeel = False
        Me.btnDurumAcik.Name = "btnDurumAcik"
        Me.btnDurumAcik.Size = New System.Drawing.Size(116, 39)
        Me.btnDurumAcik.TabIndex = 1
        Me.btnDurumAcik.Tag = "restDurum"
        Me.btnDurumAcik.Text = "Açık"
        '
        'titleRestoranDurumu
        '
        Me.titleRestoranDurumu.Appearance.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.titleRestoranDurumu.Appearance.Options.UseFont = True
        Me.titleRestoranDurumu.Location = New System.Drawing.Point(59, 155)
        Me.titleRestoranDurumu.Name = "titleRestoranDurumu"
        Me.titleRestoranDurumu.Size = New System.Drawing.Size(121, 19)
        Me.titleRestoranDurumu.TabIndex = 0
        Me.titleRestoranDurumu.Text = "Restoran Durumu :"
        '
        'titleTeslimatSuresi
        '
        Me.titleTeslimatSuresi.Appearance.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.titleTeslimatSuresi.Appearance.Options.UseFont = True
        Me.titleTeslimatSuresi.Location = New System.Drawing.Point(59, 106)
        Me.titleTeslimatSuresi.Name = "titleTeslimatSuresi"
        Me.titleTeslimatSuresi.Size = New System.Drawing.Size(107, 19)
        Me.titleTeslimatSuresi.TabIndex = 2
        Me.titleTeslimatSuresi.Text = "Teslimat Süresi :"
        '
        'titleDakika
        '
        Me.titleDakika.Appearance.Font = New System.Drawing.Font("Calibri", 10.0!, System.Drawing.FontStyle.Italic)
        Me.titleDakika.Appearance.ForeColor = System.Drawing.Color.DimGray
        Me.titleDakika.Appearance.Options.UseFont = True
        Me.titleDakika.Appearance.Options.UseForeColor = True
        Me.titleDakika.Location = New System.Drawing.Point(277, 114)
        Me.titleDakika.Name = "titleDakika"
        Me.titleDakika.Size = New System.Drawing.Size(36, 15)
        Me.titleDakika.TabIndex = 0
        Me.titleDakika.Text = "dakika"
        '
        'grupRestoranOzeti
        '
        Me.grupRestoranOzeti.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grupRestoranOzeti.Appearance.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.grupRestoranOzeti.Appearance.Options.UseFont = True
        Me.grupRestoranOzeti.AppearanceCaption.Font = New System.Drawing.Font("Calibri", 13.0!)
        Me.grupRestoranOzeti.AppearanceCaption.Options.UseFont = True
        Me.grupRestoranOzeti.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Style3D
        Me.grupRestoranOzeti.CaptionImageOptions.Image = CType(resources.GetObject("grupRestoranOzeti.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.grupRestoranOzeti.CaptionLocation = DevExpress.Utils.Locations.Right
        Me.grupRestoranOzeti.Controls.Add(Me.titleRestoranAdi)
        Me.grupRestoranOzeti.Controls.Add(Me.titleServis)
        Me.grupRestoranOzeti.Controls.Add(Me.lblRestoranAdi)
        Me.grupRestoranOzeti.Controls.Add(Me.titleHiz)
        Me.grupRestoranOzeti.Controls.Add(Me.lblKategoriAdi)
        Me.grupRestoranOzeti.Controls.Add(Me.lblKatalogAdi)
        Me.grupRestoranOzeti.Controls.Add(Me.titleKatalogAdi)
        Me.grupRestoranOzeti.Controls.Add(Me.titleKategoriAdi)
        Me.grupRestoranOzeti.Controls.Add(Me.lblHiz)
        Me.grupRestoranOzeti.Controls.Add(Me.lblServis)
        Me.grupRestoranOzeti.Location = New System.Drawing.Point(18, 23)
        Me.grupRestoranOzeti.LookAndFeel.SkinName = "Seven Classic"
        Me.grupRestoranOzeti.LookAndFeel.UseDefaultLookAndFeel = False
        Me.grupRestoranOzeti.Name = "grupRestoranOzeti"
        Me.grupRestoranOzeti.Size = New System.Drawing.Size(768, 178)
        Me.grupRestoranOzeti.TabIndex = 3
        Me.grupRestoranOzeti.Text = "Restoran Özeti "
        '
        'titleRestoranAdi
        '
        Me.titleRestoranAdi.Appearance.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.titleRestoranAdi.Appearance.Options.UseFont = True
        Me.titleRestoranAdi.Location = New System.Drawing.Point(59, 32)
        Me.titleRestoranAdi.Name = "titleRestoranAdi"
        Me.titleRestoranAdi.Size = New System.Drawing.Size(91, 19)
        Me.titleRestoranAdi.TabIndex = 0
        Me.titleRestoranAdi.Text = "Restoran Adı :"
        '
        'titleServis
        '
        Me.titleServis.Appearance.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.titleServis.Appearance.Options.UseFont = True
        Me.titleServis.Location = New System.Drawing.Point(59, 143)
        Me.titleServis.Name = "titleServis"
        Me.titleServis.Size = New System.Drawing.Size(46, 19)
        Me.titleServis.TabIndex = 2
        Me.titleServis.Text = "Servis :"
        '
        'lblRestoranAdi
        '
        Me.lblRestoranAdi.Appearance.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.lblRestoranAdi.Appearance.Options.UseFont = True
        Me.lblRestoranAdi.Location = New System.Drawing.Point(277, 32)
        Me.lblRestoranAdi.Name = "lblRestoranAdi"
        Me.lblRestoranAdi.Size = New System.Drawing.Size(12, 19)
        Me.lblRestoranAdi.TabIndex = 0
        Me.lblRestoranAdi.Text = "..."
        '
        'titleHiz
        '
        Me.titleHiz.Appearance.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.titleHiz.Appearance.Options.UseFont = True
        Me.titleHiz.Location = New System.Drawing.Point(59, 118)
        Me.titleHiz.Name = "titleHiz"
        Me.titleHiz.Size = New System.Drawing.Size(28, 19)
        Me.titleHiz.TabIndex = 2
        Me.titleHiz.Text = "Hız :"
        '
        'lblKategoriAdi
        '
        Me.lblKategoriAdi.Appearance.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.lblKategoriAdi.Appearance.Options.UseFont = True
        Me.lblKategoriAdi.Location = New System.Drawing.Point(277, 57)
        Me.lblKategoriAdi.Name = "lblKategoriAdi"
        Me.lblKategoriAdi.Size = New System.Drawing.Size(12, 19)
        Me.lblKategoriAdi.TabIndex = 0
        Me.lblKategoriAdi.Text = "..."
        '
        'lblKatalogAdi
        '
        Me.lblKatalogAdi.Appearance.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.lblKatalogAdi.Appearance.Options.UseFont = True
        Me.lblKatalogAdi.Location = New System.Drawing.Point(277, 82)
        Me.lblKatalogAdi.Name = "lblKatalogAdi"
        Me.lblKatalogAdi.Size = New System.Drawing.Size(12, 19)
        Me.lblKatalogAdi.TabIndex = 0
        Me.lblKatalogAdi.Text = "..."
        '
        'titleKatalogAdi
        '
        Me.titleKatalogAdi.Appearance.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.titleKatalogAdi.Appearance.Options.UseFont = True
        Me.titleKatalogAdi.Location = New System.Drawing.Point(59, 82)
        Me.titleKatalogAdi.Name = "titleKatalogAdi"
        Me.titleKatalogAdi.Size = New System.Drawing.Size(82, 19)
        Me.titleKatalogAdi.TabIndex = 1
        Me.titleKatalogAdi.Text = "Katalog Adı :"
        '
        'titleKategoriAdi
        '
        Me.titleKategoriAdi.Appearance.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.titleKategoriAdi.Appearance.Options.UseFont = True
        Me.titleKategoriAdi.Location = New System.Drawing.Point(59, 57)
        Me.titleKategoriAdi.Name = "titleKategoriAdi"
        Me.titleKategoriAdi.Size = New System.Drawing.Size(87, 19)
        Me.titleKategoriAdi.TabIndex = 1
        Me.titleKategoriAdi.Text = "Kategori Adı :"
        '
        'lblHiz
        '
        Me.lblHiz.Appearance.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.lblHiz.Appearance.Options.UseFont = True
        Me.lblHiz.Location = New System.Drawing.Point(277, 118)
        Me.lblHiz.Name = "lblHiz"
        Me.lblHiz.Size = New System.Drawing.Size(12, 19)
        Me.lblHiz.TabIndex = 0
        Me.lblHiz.Text = "..."
        '
        'lblServis
        '
        Me.lblServis.Appearance.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.lblServis.Appearance.Options.UseFont = True
        Me.lblServis.Location = New System.Drawing.Point(277, 143)
        Me.lblServis.Name = "lblServis"
        Me.lblServis.Size = New System.Drawing.Size(12, 19)
        Me.lblServis.TabIndex = 0
        Me.lblServis.Text = "..."
        '
        'tabMenu
        '
        Me.tabMenu.Controls.Add(Me.gridMenu)
        Me.tabMenu.Name = "tabMenu"
        Me.tabMenu.Size = New System.Drawing.Size(798, 437)
        Me.tabMenu.Text = "Menü"
        '
        'gridMenu
        '
        Me.gridMenu.BackColor = System.Drawing.Color.White
        Me.gridMenu.DataSource = Nothing
        Me.gridMenu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridMenu.Location = New System.Drawing.Point(0, 0)
        Me.gridMenu.Name = "gridMenu"
        Me.gridMenu.RowCount = 0
        Me.gridMenu.Size = New System.Drawing.Size(798, 437)
        Me.gridMenu.TabIndex = 0
        Me.gridMenu.X_RowCount = 0
        Me.gridMenu.X_Secili_Satir = 0
        Me.gridMenu.X_Secili_Sutun = ""
        '
        'tabYorumlar
        '
        Me.tabYorumlar.Controls.Add(Me.gridYorumlar)
        Me.tabYorumlar.Name = "tabYorumlar"
        Me.tabYorumlar.Size = New System.Drawing.Size(798, 437)
        Me.tabYorumlar.Text = "Yorumlar"
        '
        'gridYorumlar
        '
        Me.gridYorumlar.BackColor = System.Drawing.Color.White
        Me.gridYorumlar.DataSource = Nothing
        Me.gridYorumlar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridYorumlar.Location = New System.Drawing.Point(0, 0)
        Me.gridYorumlar.Name = "gridYorumlar"
        Me.gridYorumlar.RowCount = 0
        Me.gridYorumlar.Size = New System.Drawing.Size(798, 437)
        Me.gridYorumlar.TabIndex = 0
        Me.gridYorumlar.X_RowCount = 0
        Me.gridYorumlar.X_Secili_Satir = 0
        Me.gridYorumlar.X_Secili_Sutun = ""
        '
        'lblRestoranDurum
        '
        Me.lblRestoranDurum.AutoSize = True
        Me.lblRestoranDurum.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblRestoranDurum.Font = New System.Drawing.Font("Calibri", 16.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.lblRestoranDurum.ForeColor = System.Drawing.Color.ForestGreen
        Me.lblRestoranDurum.Location = New System.Drawing.Point(749, 0)
        Me.lblRestoranDurum.Name = "lblRestoranDurum"
        Me.lblRestoranDurum.Size = New System.Drawing.Size(55, 27)
        Me.lblRestoranDurum.TabIndex = 2
        Me.lblRestoranDurum.Text = " Açık"
        Me.lblRestoranDurum.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblRestoranAdiUst)
        Me.Panel1.Controls.Add(Me.lblRestoranDurum)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(804, 25)
        Me.Panel1.TabIndex = 3
        '
        'lblSonGuncelleme
        '
        Me.lblSonGuncelleme.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblSonGuncelleme.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblSonGuncelleme.ForeColor = System.Drawing.Color.DimGray
        Me.lblSonGuncelleme.Location = New System.Drawing.Point(0, 490)
        Me.lblSonGuncelleme.Name = "lblSonGuncelleme"
        Me.lblSonGuncelleme.Size = New System.Drawing.Size(804, 16)
        Me.lblSonGuncelleme.TabIndex = 5
        Me.lblSonGuncelleme.Text = "Son güncelleme 17.05.2016 14:59 "
        Me.lblSonGuncelleme.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'YemekSepetiOzet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(804, 506)
        Me.Controls.Add(Me.XtraTabControl1)
        Me.Controls.Add(Me.lblSonGuncelleme)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "YemekSepetiOzet"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Yemek Sepeti - Firma İşlemleri"
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl1.ResumeLayout(False)
        Me.tabRestoranBilgileri.ResumeLayout(False)
        CType(Me.grupDigerBilgiler, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grupDigerBilgiler.ResumeLayout(False)
        Me.grupDigerBilgiler.PerformLayout()
        CType(Me.spinTeslimatSuresi.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grupRestoranOzeti, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grupRestoranOzeti.ResumeLayout(False)
        Me.grupRestoranOzeti.PerformLayout()
        Me.tabMenu.ResumeLayout(False)
        Me.tabYorumlar.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblRestoranAdiUst As System.Windows.Forms.Label
    Friend WithEvents XtraTabControl1 As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents tabRestoranBilgileri As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tabMenu As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents lblRestoranDurum As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents grupDigerBilgiler As DevExpress.XtraEditors.GroupControl
    Friend WithEvents btnDurumServisDisi As DevExpress.XtraEditors.CheckButton
    Friend WithEvents btnDurumKapali As DevExpress.XtraEditors.CheckButton
    Friend WithEvents btnDurumAcik As DevExpress.XtraEditors.CheckButton
    Friend WithEvents titleRestoranDurumu As DevExpress.XtraEditors.LabelControl
    Friend WithEvents grupRestoranOzeti As DevExpress.XtraEditors.GroupControl
    Friend WithEvents titleRestoranAdi As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblRestoranAdi As DevExpress.XtraEditors.LabelControl
    Friend WithEvents titleHiz As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblKategoriAdi As DevExpress.XtraEditors.LabelControl
    Friend WithEvents titleTeslimatSuresi As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblKatalogAdi As DevExpress.XtraEditors.LabelControl
    Friend WithEvents titleKatalogAdi As DevExpress.XtraEditors.LabelControl
    Friend WithEvents titleDakika As DevExpress.XtraEditors.LabelControl
    Friend WithEvents titleKategoriAdi As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblHiz As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblServis As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblSonGuncelleme As System.Windows.Forms.Label
    Friend WithEvents spinTeslimatSuresi As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents titleDesteklenenOdemeTurleri As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblDesteklenenOdemeTurleri As DevExpress.XtraEditors.LabelControl
    Friend WithEvents linkRestoranYorumlari As DevExpress.XtraEditors.LabelControl
    Friend WithEvents titleRestoranPuani As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblRestoranPuani As DevExpress.XtraEditors.LabelControl
    Friend WithEvents titleServis As DevExpress.XtraEditors.LabelControl
    Friend WithEvents tabYorumlar As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents gridMenu As eyaz.XGrid
    Friend WithEvents gridYorumlar As eyaz.XGrid
End Class
