Imports Xunit
Imports eyaz.eyazdll4
Imports ADISYON

''' <summary>
''' Each report through its own handler, on bills and sales made here: branch 7101 with tables 7101
''' (empty) and 7102 (full, an open line of 30); on 15.06.2021 bill 7101 at table 7101 (lines 60 with
''' discount 10 and 40, fiscal, paid 90 in cash) and delivery bill 7102 at table 7102 (50, paid 50).
''' Branch 7102 (depot 7102) with table 7103 closes bills today through the payment screens.
''' </summary>
Public Class RaporTestleri
    Implements IDisposable
    ''' <summary>
    ''' Day of all seeded bills, in the dd.MM.yyyy form the date boxes take.
    ''' </summary>
    Private Const Gun As String = "15.06.2021"
    ''' <summary>
    ''' Seeds once per run, though xUnit makes a new instance, and later a Dispose, for every test.
    ''' </summary>
    Private Shared Hazir As Boolean

    Public Sub New()
        Ortam.Baslat()
        If Hazir Then Return
        Hazir = True
        ' The SQL refers to these as @d, @s and @c: d is the day, s noon on that day, c a time of
        ' day on a fixed date for a_ctime.
        Dim d As New Dictionary(Of String, Object) From {{"d", #6/15/2021#}, {"s", #6/15/2021 12:00:00 PM#}, {"c", #1/1/1900 12:00:00 PM#}}
        ' Branch 7101 gets table 7101 empty and 7102 full with 3 guests and an open line of 30.
        ' Invoice 7101 is 100 gross, 10 discount, paid 90. Delivery bill 7102 is 50, paid 50. Two
        ' calls come from the same number.
        For Each s In {"INSERT INTO tbl_001_sube (a_id, a_kod, a_adi) VALUES (7101, 'S901', 'Rapor Şube'), (7102, 'S902', 'Kapanış Şube')",
            "INSERT INTO tbl_001_ambar (a_id, a_kod, a_adi, a_subeid) VALUES (7102, 7102, 'Kapanış Depo', 7102)",
            "INSERT INTO tbl_001_men_masayer (a_id, a_kod, a_adi, a_sube) VALUES (7101, 'Y901', 'Rapor Salon', 7101)",
            "INSERT INTO tbl_001_men_masa (a_id, a_kod, a_adi, a_yerid, a_durum, a_sube, a_kisisay) VALUES (7101, 'M901', 'Rapor Masa 1', 7101, 'BOŞ', 7101, 0), (7102, 'M902', 'Rapor Masa 2', 7101, 'DOLU', 7101, 3), (7103, 'M903', 'Kapanış Masa', 0, 'BOŞ', 7102, 0)",
            "INSERT INTO tbl_001_stok (a_id, a_kod, a_adi, a_grup1, a_grup2, a_grup3, a_grup4, a_grup5, a_grup6) VALUES (7101, 'RPT1', 'Rapor Çorba', 'G', 'G', 'G', 'G', 'G', 'G'), (7102, 'RPT2', 'Rapor Tatlı', 'G', 'G', 'G', 'G', 'G', 'G')",
            "INSERT INTO tbl_001_stok (a_id, a_kod, a_adi, a_birim, a_sakdvor) VALUES (7104, 'RPT4', 'Fatura Çorba', 'AD', 18)",
            "INSERT INTO tbl_001_cari (a_id, a_kod, a_adi) VALUES (7101, 'C901', 'Rapor Müşteri')",
            "INSERT INTO tbl_001_kasa (a_id, a_kod, a_adi) VALUES (7101, 'K901', 'Rapor Kasa')",
            "INSERT INTO tbl_001_men_adisyonmas (a_id, a_tarih, a_saat, a_mid, a_subeid) VALUES (7101, @d, @s, 7101, 7101), (7102, @d, @s, 7102, 7101)",
            "INSERT INTO tbl_001_men_adisyon (a_mid, a_sira, a_sid, a_mik, a_tut, a_subeid, a_master_id) VALUES (7102, 1, 7102, 1, 30, 7101, 7103)",
            "INSERT INTO tbl_001_01_stkhmas (a_gc, a_tur, a_id, a_tarih, a_ctime, a_cari_id, a_sube_id, a_tuttop, a_isktop) VALUES ('C', 10, 7101, @d, @c, 7101, 7101, 100, 10), ('C', 10, 7102, @d, @c, 7101, 7101, 50, 0)",
            "INSERT INTO tbl_001_01_stkhdet (a_gc, a_tur, a_id, a_stok_id, a_mik, a_tutar) VALUES ('C', 10, 7101, 7101, 2, 60), ('C', 10, 7101, 7102, 1, 40), ('C', 10, 7102, 7101, 1, 50)",
            "INSERT INTO tbl_001_men_adskapat (a_adid, a_adsira, a_mid, a_sid, a_mik, a_tut, a_isktutar, a_tarih, a_ktarih, a_ksaat, a_subeid, a_yer, a_fatid, a_fattur, a_master_id, a_adsnosu, a_mali, a_satdurum, a_userid, a_cid) VALUES" &
            " (7101, 1, 7101, 7101, 2, 60, 10, @d, @d, @s, 7101, 'Masa Adisyon', 7101, 10, 7101, 7101, 1, 0, 1, 7101), (7101, 2, 7101, 7102, 1, 40, 0, @d, @d, @s, 7101, 'Masa Adisyon', 7101, 10, 7101, 7101, 1, 0, 1, 7101)," &
            " (7102, 1, 7102, 7101, 1, 50, 0, @d, @d, @s, 7101, 'Paket Adisyon', 7102, 10, 7102, 7102, 0, 0, 1, 7101)",
            "INSERT INTO tbl_001_01_faturakapat (a_ftur, a_fid, a_etur, a_refid, a_eid, a_evrak, a_tutar, a_tarih, a_sira) VALUES (10, 7101, 29, 7101, 1, 'E1', 90, @d, 1), (10, 7102, 29, 7101, 2, 'E2', 50, @d, 1)",
            "INSERT INTO tbl_001_men_silinen (a_id, a_sirax, a_sid, a_mik, a_tut, a_tarih, a_saat, a_userid, a_subeid, a_adsyaz) VALUES (7101, 1, 7102, 1, 40, @d, @s, 1, 7101, 1)",
            "INSERT INTO tbl_001_men_telefon (a_hat, a_telefon, a_tarih, a_saat, a_tarsa, a_durum) VALUES ('1', '5559010901', @d, @c, @s, 'Cevap'), ('1', '5559010901', @d, @c, @s, 'Cevap')"}
            ' Each statement must succeed. The statement text is the failure message.
            Assert.True(SQL_KOS(s, d), s)
        Next
    End Sub

    ''' <summary>
    ''' Runs a report job and returns the viewer it opened; none of its statements may fail. The
    ''' preview's Print command then appends each row shown to the printer file.
    ''' </summary>
    Private Shared Function Rapor(is_ As Action) As FR_Goster
        ' new SQL errors: those the error thread moved into SQL_RC meanwhile and the one still waiting
        Dim n = Genel.SQL_RC.Count, once = X_SQL_HATASI.Hata_SQL_Hata_SYNC
        ' The error count and the pending error are read before the job, so only errors raised by
        ' this job count.
        is_()
        ' Errors the job added to SQL_RC, leaving out a copy of the one that was already pending.
        Dim yeni = Genel.SQL_RC.ToArray().Skip(n).Where(Function(h) h.Hata_SQL_Hata_SYNC <> once).Select(Function(h) h.Hata_Metni).ToList()
        ' An error still waiting in X_SQL_HATASI, not yet moved into SQL_RC, counts too, unless it
        ' is the one that was pending before.
        If X_SQL_HATASI.Hata_SQL_Hata_SYNC <> "" AndAlso X_SQL_HATASI.Hata_SQL_Hata_SYNC <> once Then yeni.Add(X_SQL_HATASI.Hata_Metni)
        Assert.Empty(yeni)
        ' The newest viewer is taken as the one this job opened.
        Dim f = Application.OpenForms.OfType(Of FR_Goster)().Last()
        Dim onizleme = f.Controls.OfType(Of FastReport.Preview.PreviewControl)().Single()
        Dim dosya = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "rapor_yazici.txt")
        ' The file's length is kept, so that only text appended by this print is compared.
        Dim boy = If(IO.File.Exists(dosya), IO.File.ReadAllText(dosya).Length, 0)
        onizleme.Controls.OfType(Of ToolStrip)().Single().Items("Yazdir").PerformClick()
        Dim yazi = IO.File.ReadAllText(dosya).Substring(boy)
        For Each g In onizleme.Controls.OfType(Of DataGridView)()
            For Each r As DataRow In CType(g.DataSource, DataTable).Rows
                ' Each row of each grid in the preview, joined with " | ", must appear as a whole
                ' line of the printed text.
                Assert.Contains(String.Join(" | ", r.ItemArray) & Environment.NewLine, yazi)
            Next
        Next
        Return f
    End Function

    Private Shared Sub Menu(ad As String)
        ' Calls the main window's menu handler directly with sender Nothing, as if the menu were
        ' clicked.
        Cagir(Genel.F_Ana, ad, Nothing, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Forms opened by Ac. Dispose closes them and any viewer still open after each test, so forms
    ''' don't carry over.
    ''' </summary>
    Private ReadOnly Acilan As New List(Of Form)

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f In Acilan.Concat(Application.OpenForms.OfType(Of FR_Goster)()).ToList() : f.Dispose() : Next
    End Sub

    Private Function Ac(Of T As {Form, New})() As T
        ' Opened as an MDI child of the main window, where the program's own menus open reports.
        Dim f As New T With {.MdiParent = Genel.F_Ana}
        Acilan.Add(f)
        f.Show()
        Return f
    End Function

    ''' <summary>The button's click handler, also while a dialog left open elsewhere disables the main window.</summary>
    Private Shared Sub Tikla(b As Control)
        ' PerformClick does nothing on a control that can't be selected, so OnClick raises Click
        ' directly.
        Cagir(b, "OnClick", EventArgs.Empty)
    End Sub

    Private Shared Function Top(t As DataTable, kolon As String, Optional filtre As String = "") As Double
        ' Compute gives DBNull when no row matches the filter, which is returned as 0.
        Dim v = t.Compute("SUM(" & kolon & ")", filtre)
        Return If(IsDBNull(v), 0, CDbl(v))
    End Function

    <Fact>
    Public Sub Sube_listesi_bos_ve_dolu_masalari_sayar()
        ' Branch 7101 has table 7101 empty and 7102 full. Table 7103 belongs to branch 7102 and is
        ' not counted here.
        Dim r = Rapor(Sub() Menu("KasaDurumuToolStripMenuItem_Click")).R_VERI.Select("a_id = 7101")(0)
        Assert.Equal({1, 1}, {CInt(r!Bos), CInt(r!Dolu)})
    End Sub

    <Fact>
    Public Sub Mekan_listesi_masalari_duruma_gore_sayar()
        Dim t = Rapor(Sub() Menu("A03_04_Click")).R_VERI
        ' Place 7101 gets one row per table status, and the counts add up to its two tables.
        Assert.Equal(2.0, Top(t, "Adet", "a_id = 7101"))
        Assert.Equal(2, t.Select("a_id = 7101").Length)
    End Sub

    <Fact>
    Public Sub Masa_listesi_acik_adisyon_tutarini_verir()
        Dim t = Rapor(Sub() Menu("A03_05_Click")).R_VERI
        ' Table 2's open line of 30 and its guest count of 3.
        Assert.Equal(30.0, Top(t, "a_tutar", "Masa_Adi = 'Rapor Masa 2'"))
        Assert.Equal(3L, CLng(t.Select("Masa_Adi = 'Rapor Masa 2'")(0)!a_kisisay))
    End Sub

    <Fact>
    Public Sub Masa_tutar_grafigi_net_tutari_toplar()
        Dim f = Rapor(Sub() Menu("A03_08_01_Click"))
        ' Table 1's net is 100 − 10 = 90. Table 2's 50 is in the second data set.
        Assert.Equal(90.0, Top(f.R_VERI, "TOP_TUT", "a_adi = 'Rapor Masa 1'"))
        Assert.Equal(50.0, Top(f.R_VERI1, "TOP_TUT", "a_adi = 'Rapor Masa 2'"))
    End Sub

    <Fact>
    Public Sub Masa_kullanim_grafigi_adisyonlari_sayar()
        Dim t = Rapor(Sub() Menu("A03_08_02_Click")).R_VERI
        ' Bills 7101 and 7102, both at branch 7101.
        Assert.Equal(2.0, Top(t, "Adet", "Subesi = 'Rapor Şube'"))
    End Sub

    <Fact>
    Public Sub Gunluk_satislar_yaziciya_siraya_girer()
        Dim d As New Dictionary(Of String, Object) From {{"d", Date.Today}}
        ' Today's sale of 3 Rapor Tatlı for 45, with a close row pointing at it, so the daily
        ' report has a line to queue.
        Assert.True(SQL_KOS("INSERT INTO tbl_001_01_stkhmas (a_gc, a_tur, a_id, a_tarih) VALUES ('C', 10, 7103, @d)", d))
        Assert.True(SQL_KOS("INSERT INTO tbl_001_01_stkhdet (a_gc, a_tur, a_id, a_stok_id, a_mik, a_tutar) VALUES ('C', 10, 7103, 7102, 3, 45)", d))
        Assert.True(SQL_KOS("INSERT INTO tbl_001_men_adskapat (a_adid, a_adsira, a_ktarih, a_fatid) VALUES (7100, 1, @d, 7103)", d))
        Menu("A03_02_01_Click")
        ' The report is not shown. It is queued for the print server as a YAZ.BAT command row.
        Dim veri = NULA(SQL_TABLO("SELECT a_veri FROM tbl_001_men_pserver WHERE a_tur = 'RAPOR' AND a_komut = 'YAZ.BAT'"), 0, "a_veri")
        ' The dot in "Tatl." matches any character, so the test does not depend on how ı is
        ' written in the queued text.
        Assert.Matches("Rapor Tatl. +3 +45", veri)
    End Sub

    <Fact>
    Public Sub Restorant_satislari_iki_tarih_arasi()
        Dim f = Ac(Of Rapor_restorant2)()
        f.TbTarih1.TextBox1.Text = Gun : f.TbTarih2.TextBox1.Text = Gun
        Dim r = Rapor(Sub() Tikla(f.Button1))
        ' Gross 100 + 50 = 150 and discount 10, both bills of the day.
        Assert.Equal({150.0, 10.0}, {Top(r.R_VERI, "tut_top"), Top(r.R_VERI, "isk_top")})
        Assert.Equal(50.0, Top(r.R_VERI1, "tut_top", "a_yer = 'Paket Adisyon'"))
    End Sub

    <Fact>
    Public Sub Restorant_gun_sonu_ve_grup_adisyon_sayilari()
        Dim f = Ac(Of Rapor_restorant)()
        f.TbTarih1.TextBox1.Text = Gun : f.Tbtextbox2.TextBox1.Text = Gun
        Dim r = Rapor(Sub() Tikla(f.Button1))
        Assert.Equal({150.0, 10.0}, {Top(r.R_VERI, "tut_top"), Top(r.R_VERI, "isk_top")})
        ' Payments 90 + 50 = 140.
        Assert.Equal(140.0, Top(r.R_VERI4, "a_tutar"))
        Assert.Equal(90.0, Top(r.R_VERI5, "tahsilat", "a_fid = 7101")) ' once for its two lines
        ' Rows sorted by a_yer give one table bill and one delivery bill.
        Assert.Equal({1, 1}, r.R_VERI9.Select("", "a_yer").Select(Function(x) CInt(x!adssay)).ToArray())
    End Sub

    <Fact>
    Public Sub Isletme_gun_sonu_satislar_ve_en_cok_satan()
        Dim f = Ac(Of Rapor_isletme)()
        f.TbTarih1.TextBox1.Text = Gun : f.TbTarih2.TextBox1.Text = Gun
        Dim r = Rapor(Sub() Tikla(f.Button1))
        ' Two type 10 documents, 100 + 50 gross.
        Assert.Equal({150.0, 2.0}, {Top(r.R_VERI, "TOP_SAT", "a_tur = 10"), Top(r.R_VERI, "ADET", "a_tur = 10")})
        Assert.Equal("RPT1", r.R_VERI6.Rows(0)!a_kod)
        ' RPT1 sold 60 on invoice 7101 and 50 on 7102, 110 in all, ahead of RPT2's 40.
        Assert.Equal(110.0, CDbl(r.R_VERI6.Rows(0)!top_tutar))
    End Sub

    Private Function TahSat(secim As Integer) As FR_Goster
        Dim f = Ac(Of Rapor_Tah_Sat)()
        f.TbTarih1.TextBox1.Text = Gun : f.TbTarih2.TextBox1.Text = Gun
        ' The index picks which report of the screen runs. Indexes 0, 1 and 3 are used below.
        f.ComboBox1.SelectedIndex = secim
        Return Rapor(Sub() Tikla(f.Button1))
    End Function

    <Fact>
    Public Sub Satis_tahsilat_gun_bazli_kasa_toplami()
        ' Both cash payments, 90 + 50, name cash account 7101 (K901).
        Assert.Equal(140.0, Top(TahSat(1).R_VERI, "Tut_Top", "a_refkod = 'K901'"))
        Assert.Equal(140.0, Top(TahSat(0).R_VERI, "a_tutar", "sube_adi = 'Rapor Şube'"))
        ' a payment in points after the cash payments takes no cash account of theirs; receipt 7101
        ' of 20, paid in cash, is its own bill beside invoice 7101
        Dim d As New Dictionary(Of String, Object) From {{"d", #6/15/2021#}}
        ' Adds a points payment of 5 on 7102 (a_etur 23), and receipt 7101 of 20 paid in cash,
        ' with its own close row.
        For Each s In {"INSERT INTO tbl_001_01_faturakapat (a_ftur, a_fid, a_etur, a_refid, a_eid, a_evrak, a_tutar, a_tarih, a_sira) VALUES (10, 7102, 23, 7101, 3, 'P1', 5, @d, 2), (70, 7101, 29, 7101, 4, 'F1', 20, @d, 1)",
                       "INSERT INTO tbl_001_01_stkhmas (a_gc, a_tur, a_id, a_tarih, a_cari_id, a_sube_id, a_tuttop) VALUES ('C', 70, 7101, @d, 7101, 7101, 20)",
                       "INSERT INTO tbl_001_men_adskapat (a_adid, a_adsira, a_mid, a_sid, a_mik, a_tut, a_ktarih, a_subeid, a_yer, a_fatid, a_fattur) VALUES (7104, 1, 7101, 7102, 1, 20, @d, 7101, 'Masa Adisyon', 7101, 70)"}
            Assert.True(SQL_KOS(s, d), s)
        Next
        Try
            ' Only the receipt's cash is added: 140 + 20 = 160. The 5 in points does not count.
            Assert.Equal(160.0, Top(TahSat(1).R_VERI, "Tut_Top", "a_refkod = 'K901'"))
            Dim t = TahSat(0).R_VERI
            ' The points payment shows with an empty cash code.
            Assert.Equal("", t.Select("a_evrak = 'P1'")(0)!a_refkod)
            Assert.Equal({"70", "20"}, {t.Select("a_evrak = 'F1'")(0)!a_ftur.ToString, t.Select("a_evrak = 'F1'")(0)!a_tuttop.ToString})
            ' The invoice and the receipt share id 7101 but stay two rows, told apart by a_ftur.
            Assert.Equal(2, t.Select("a_fid = 7101").Length)
        Finally
            ' Deleted in Finally so the seeded totals hold for the other tests.
            SQL_KOS("DELETE FROM tbl_001_01_faturakapat WHERE a_evrak IN ('P1', 'F1')", False)
            SQL_KOS("DELETE FROM tbl_001_01_stkhmas WHERE a_tur = 70 AND a_id = 7101", False)
            SQL_KOS("DELETE FROM tbl_001_men_adskapat WHERE a_adid = 7104", False)
        End Try
    End Sub

    <Fact>
    Public Sub Masa_satis_ortalamasi_masa_basina_net()
        Dim t = TahSat(3).R_VERI
        ' Net per table: 90 for table 1, 50 for table 2.
        Assert.Equal({90.0, 50.0}, {Top(t, "a_tutar", "a_adi = 'Rapor Masa 1'"), Top(t, "a_tutar", "a_adi = 'Rapor Masa 2'")})
    End Sub

    ''' <summary>A bill at table 7103 today: the stock item, so many at the price; returns its id.</summary>
    Private Shared Function Adisyon(stok As Long, adet As Integer, fiyat As Double) As Long
        ' Each call writes a new bill at table 7103, branch 7102, dated today, and binds the table
        ' to it as full.
        Dim ads = New Genel.Adisyon_Fisleri With {.Kayit_Masa_Id = 7103, .Kayit_Sube_Id = 7102, .Kayit_Kullanici_Bilgisi = 1, .Kayit_Tarihi = TTAR.TARIH, .Kayit_Saati = TTAR.SAAT}.Ekle()
        Assert.True(SQL_KOS("UPDATE tbl_001_men_masa SET a_durum = @d, a_adsnosu = @a WHERE a_id = 7103", New Dictionary(Of String, Object) From {{"d", XL_DOLU}, {"a", ads}}))
        Genel.AdsUrunEkle("", 7103, stok, adet, 1, fiyat, "", XL_MasaAdisyon, "", 0, 7102, 0, 0, 0, 0, 0, ads)
        Return ads
    End Function

    ''' <summary>A bill of Rapor Çorba for the amount, closed in Tutarı Kapat.</summary>
    Private Shared Sub Kapat(tutar As Double, fatura As Boolean, kart As Boolean)
        Dim F As New Tutar_Kapat
        F.L_ANOSU.Text = Adisyon(7101, 1, tutar) : F.SMASA.Tag = 7103 : F.LCari_Hesap.Tag = 0
        F.Show()
        ' Fatura and Fiş are set as a pair, and the form is already shown, so the choice made here
        ' is what the close uses.
        F.R_Fat.Checked = fatura : F.R_Fis.Checked = Not fatura
        If kart Then F.Button3.PerformClick() Else F.TL_K1.PerformClick()
        F.Button1.PerformClick()
    End Sub

    Private Function GunSonu() As FR_Goster
        Return Rapor(Sub() Tikla(Ac(Of gunsonu)().Button1))
    End Function

    <Fact>
    Public Sub Gun_sonu_ozeti_ve_isletme_gun_sonu_kapanan_adisyonlardan()
        ' the day's bills at tables, and the branch's payments in cash and by card
        Dim Ozet = Function(r As FR_Goster) New Double() {Top(r.R_VERI, "Adet", "a_yer = '" & XL_MasaAdisyon & "'"),
            Top(r.R_VERI1, "Tut_Top", "a_subead = 'Kapanış Şube' AND a_refadi = 'Merkez Kasa'"), Top(r.R_VERI1, "Tut_Top", "a_subead = 'Kapanış Şube' AND a_refadi = 'Banka'")}
        Dim g = Ac(Of gunsonu)()
        ' An impossible date must be refused with the message, keeping the screen open for the
        ' retry below.
        g.TbTarih1.TextBox1.Text = "32.13.2026"
        Tikla(g.Button1)
        Assert.Equal("Lütfen geçerli bir tarih belirtiniz.", SON_MESAJ) ' no date: refused, the screen stays
        g.TbTarih1.TextBox1.Text = TTAR.TARIH()
        ' Baseline first, because other tests may already have closed bills at table 7103 today.
        ' The assert checks only the difference.
        Dim once = Ozet(Rapor(Sub() Tikla(g.Button1)))
        Kapat(30, False, False)   ' a receipt paid in cash
        Kapat(40, True, True)     ' an invoice paid by card
        ' Two more table bills, 30 more in the cash account and 40 more at the bank.
        Assert.Equal({once(0) + 2, once(1) + 30, once(2) + 40}, Ozet(GunSonu()))
        Dim f = Ac(Of Rapor_isletme)()
        ' The whole day's hours, so the receipt just closed falls inside the range.
        f.TbSaat1.TextBox1.Text = "00:00:00" : f.TbSaat2.TextBox1.Text = "23:59:59"
        Assert.Equal("Perakende Satış Fişi", Rapor(Sub() Tikla(f.Button1)).R_VERI.Select("a_tur = 70")(0)!a_adi)
    End Sub

    ''' <summary>Ürünleri Kapat as an invoice with printing set, then Yazdır: 2 × 59 (VAT 18 inside) for 118.</summary>
    <Fact>
    Public Sub Urun_kapatmada_yazdirilan_fatura_satirlari()
        Dim ads = Adisyon(7104, 2, 59)
        ' Adds the settings row only if the table is empty, then turns invoice printing on.
        ' Finally turns it off.
        Assert.True(SQL_KOS("INSERT INTO tbl_001_men_tanim (a_id) SELECT 1 WHERE NOT EXISTS (SELECT 1 FROM tbl_001_men_tanim)"))
        Assert.True(SQL_KOS("UPDATE tbl_001_men_tanim SET a_fatyaz = 1"))
        Try
            Dim F As New Tahsilat2
            Acilan.Add(F)
            F.L_ANOSU.Text = ads : F.SMASA.Tag = 7103
            F.Show()
            ' The single button is the 2 × 59 line of Fatura Çorba.
            CType(F.ButMasaPan1.FLP.Controls(0), Button).PerformClick()
            F.R_Fat.Checked = True
            F.TL_K1.PerformClick()
            F.Button1.PerformClick()
            Dim dosya = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "rapor_yazici.txt")
            Dim boy = If(IO.File.Exists(dosya), IO.File.ReadAllText(dosya).Length, 0)
            ' SimpleButton2 prints. The text appended to the printer file since the length was
            ' read is checked.
            F.SimpleButton2.PerformClick()
            Dim yazi = IO.File.ReadAllText(dosya).Substring(boy)
            ' The pattern needs the row with quantity 2, price 59 and rate 18, and 118 = 2 × 59
            ' eight columns later.
            Assert.Equal(2, Text.RegularExpressions.Regex.Matches(yazi, "\| Fatura Çorba \|[^|]*\|[^|]*\| 2 \| 59 \| 18 \|([^|]*\|){8} 118 \|").Count)
        Finally
            SQL_KOS("UPDATE tbl_001_men_tanim SET a_fatyaz = 0")
        End Try
    End Sub

    <Fact>
    Public Sub Sevkiyat_paket_adisyonlari()
        Dim f = Ac(Of R_Sevkiyat)()
        f.TbTarih1.TextBox1.Text = Gun : f.TbTarih2.TextBox1.Text = Gun
        Dim r = Rapor(Sub() Tikla(f.Button1)).R_VERI.Rows.Cast(Of DataRow).Single()
        ' Only delivery bill 7102 falls under shipping, with its customer and its 50.
        Assert.Equal({"7102", "Rapor Müşteri", "50"}, {r!a_adsnosu.ToString(), r!a_adi.ToString(), r!a_tutar.ToString()})
    End Sub

    <Fact>
    Public Sub Silinen_urunler()
        Dim f = Ac(Of Rapor_Silinen)()
        f.TbTarih1.TextBox1.Text = Gun : f.TbTarih2.TextBox1.Text = Gun
        Dim r = Rapor(Sub() Tikla(f.Button1)).R_VERI.Rows.Cast(Of DataRow).Single()
        ' The deleted Rapor Tatlı line was written to the bill (a_adsyaz 1), so it shows as
        ' YAZDIRILDI.
        Assert.Equal({"Rapor Tatlı", "40", "YAZDIRILDI"}, {r!STOK.ToString(), r!a_tut.ToString(), r!a_durum.ToString()})
    End Sub

    <Fact>
    Public Sub Mali_adisyon_listesi()
        Dim f = Ac(Of Rapor_AdisyonMali)()
        f.TbTarih1.TextBox1.Text = Gun : f.Tbtextbox2.TextBox1.Text = Gun
        Dim r = Rapor(Sub() Tikla(f.Button1)).R_VERI.Rows.Cast(Of DataRow).Single()
        ' Only bill 7101 is marked fiscal (a_mali 1). Its net is 100 − 10 = 90.
        Assert.Equal({90.0, 10.0, 100.0}, {CDbl(r!a_nettop), CDbl(r!a_isktop), CDbl(r!a_tuttop)})
    End Sub

    <Fact>
    Public Sub Telefon_aramalari()
        Dim f = Ac(Of Rapor_Telefon)()
        f.TbTarih1.TextBox1.Text = Gun : f.Tbtextbox2.TextBox1.Text = Gun
        Tikla(f.B_BUL)
        Assert.Equal(2, CType(f.XGrid1.DataSource, DataTable).Rows.Count)
        ' Both calls come from one number, so the summary's first row counts 2.
        Assert.Equal(2L, CLng(CType(f.XGrid2.DataSource, DataTable).Rows(0)!a_toplam))
    End Sub

    <Fact>
    Public Sub Yazdir_onizlemesiz_dosyaya_yazar()
        Dim t As New DataTable
        t.Columns.Add("a_kod") : t.Rows.Add("YAZ-7101")
        ' With R_YAZDIR the viewer prints straight to the printer file and hides itself without a
        ' preview.
        Dim f As New FR_Goster With {.R_TUR = "DATA", .R_DOSYA = "res_sevkiyat.frx", .R_VERI = t, .R_YAZDIR = True}
        f.Show()
        Application.DoEvents()
        Assert.False(f.Visible)
        Dim yazi = IO.File.ReadAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "rapor_yazici.txt"))
        ' The file must end with this report's title, the column name and the one value.
        Assert.Matches("Sevkiyat Raporu .*\s+a_kod\s+YAZ-7101\s*$", yazi)
    End Sub
End Class
