Imports System.IO
Imports Xunit
Imports eyaz.eyazdll4
Imports DevExpress.XtraEditors.Controls

''' <summary>The service stand-in (stubs/YemekSepeti) on a copy of its sample data in a temporary folder, for the whole class.</summary>
Public Class YemekSepetiSunucusu
    Implements IDisposable

    ''' <summary>
    ''' The folder name includes the process id, so separate test processes do not share order
    ''' files.
    ''' </summary>
    Public ReadOnly Veri As String = Path.Combine(Path.GetTempPath(), "ys_test_" & Process.GetCurrentProcess().Id)
    Private ReadOnly Islem As Process

    Public Sub New()
        ' Climbs four directories from the test output folder to reach the stub project.
        Dim kok = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "stubs", "YemekSepeti")
        Directory.CreateDirectory(Veri)
        For Each f In Directory.GetFiles(Path.Combine(kok, "ornek"))
            ' Copies with overwrite, so a folder left behind by an earlier run with the same
            ' process id does not make the copy fail.
            File.Copy(f, Path.Combine(Veri, Path.GetFileName(f)), True)
        Next
        ' A free port, so that other runs and a running stand-in are not in the way.
        Dim bos As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        bos.Start()
        ' Port 0 asked the OS for any free port; it is read back, and the listener is stopped so
        ' the service can bind it.
        Dim port = CType(bos.LocalEndpoint, Net.IPEndPoint).Port
        bos.Stop()
        ' The service is started under mono with three arguments: its exe, the data folder and the
        ' port. Both paths are quoted so spaces in them survive.
        Islem = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(kok, "bin", "Debug", "net48", "YemekSepeti.exe") & """ """ & Veri & """ " & port) With {
                              .UseShellExecute = False, .RedirectStandardOutput = True})
        ' Blocks until the service writes its first output line, which is taken as the sign it is
        ' listening before any test calls it.
        Islem.StandardOutput.ReadLine()
        ' Under the test runner the program's settings come from no config file: the address is set here.
        ADISYON.My.MySettings.Default("ADISYON_com_yemeksepeti_messaging_Integration") = "http://127.0.0.1:" & port & "/messagingwebservice/integration.asmx"
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Runs once after the last test of the class. The process is killed before its data folder
        ' is deleted, recursively.
        Islem.Kill()
        Directory.Delete(Veri, True)
    End Sub
End Class

Public Class YemekSepetiTestleri
    Implements IClassFixture(Of YemekSepetiSunucusu)

    Private ReadOnly Veri As String
    ''' <summary>
    ''' Shared across instances, so the settings dialog runs only for the first test constructed,
    ''' even though the constructor runs per test.
    ''' </summary>
    Private Shared Ayarlandi As Boolean

    Public Sub New(sunucu As YemekSepetiSunucusu)
        Ortam.Baslat()
        Veri = sunucu.Veri
        If Not Ayarlandi Then Ayarla()
    End Sub

    ''' <summary>Yemek Sepeti Ayarları from the main menu: the dialog is filled and saved, then the program connects.</summary>
    Private Shared Sub Ayarla()
        Ayarlandi = True
        ' The fill-and-save action is handed to Dialogda before the menu click that opens the
        ' dialog, since the dialog is expected to appear during that click.
        Dialogda(Of ADISYON.YemekSepetiAyarlari)(Sub(f)
                                                    ' N_SURE is in seconds: 3600 here shows up as a
                                                    ' Timer2 interval of 3600000 ms.
                                                    f.T_KULLANICI.Text = "demo" : f.T_SIFRE.Text = "demo" : f.N_SURE.Value = 3600
                                                    f.B_KAYDET.PerformClick()
                                                End Sub)
        ADISYON.Genel.F_Ana.YemekSepetiAyarlarıToolStripMenuItem.PerformClick()
    End Sub

    <Fact>
    Public Sub Ayarlar_kaydedilir_ve_servise_baglanir()
        ' Settings are saved again on purpose; the single row asserted below shows a second save
        ' replaces the first rather than adding a row.
        Ayarla()
        Dim t = Ortam.Tablo("SELECT a_username, a_pass, a_timer FROM tbl_001_men_ystanim")
        Assert.Equal(1, t.Rows.Count)
        Assert.Equal("demo|demo|3600", NULA(t, 0, "a_username") & "|" & NULA(t, 0, "a_pass") & "|" & NULN(t, 0, "a_timer"))
        ' The restaurant name is never entered by the test, so this checks what the connection
        ' brought back from the service's sample data.
        Assert.Equal("Deneme Restoranı", ADISYON.Genel.yemekSepetiRestorani.DisplayName)
        Assert.True(ADISYON.Genel.F_Ana.Timer2.Enabled)
        Assert.Equal(3600000, ADISYON.Genel.F_Ana.Timer2.Interval)
    End Sub

    <Fact>
    Public Sub Yeni_siparisler_bildirilir_ve_urunleriyle_listelenir()
        SiparisBirak("Yeni Bir") : SiparisBirak("Yeni Iki")
        ' The tick handler is raised directly rather than waiting an hour for Timer2; it must mark
        ' both dropped orders as acknowledged in their files.
        Cagir(ADISYON.Genel.F_Ana, "Timer2_Tick", Nothing, EventArgs.Empty)
        Assert.Equal("1", Siparis("Yeni Bir").@Acked)
        Assert.Equal("1", Siparis("Yeni Iki").@Acked)
        Dim frm = SiparisleriAc()
        Dim s = CType(frm.gridSiparisler.GridView1.GetRow(Satir(frm, "Yeni Iki")), ADISYON.YemekSepetiSiparis)
        ' Ids 1001 and 1002 are the two products written by SiparisBirak in that order; Quantity
        ' stays a string.
        Assert.Equal({"1001", "1002"}, s.Products.Select(Function(u) u.id))
        Assert.Equal("2", s.Products(0).Quantity)
        frm.Close()
    End Sub

    <Fact>
    Public Sub Kabul_paket_adisyonu_acar_ve_durumu_gonderir()
        Dim masterId = Kabul("Kabul Eden")
        Assert.NotEqual(0L, masterId)
        Assert.Equal("1", Siparis("Kabul Eden").@CurrentState)
        ' The bill opened for the order must have a negative a_mid.
        Assert.True(NULN(Ortam.Tablo("SELECT a_mid FROM tbl_001_men_adisyonmas WHERE a_id = " & masterId), 0, "a_mid") < 0)
        Dim satirlar = Ortam.Tablo("SELECT a_sid, a_adet, a_tut FROM tbl_001_men_adisyon WHERE a_master_id = " & masterId & " ORDER BY a_sid")
        ' Worked example: product 1001 maps to 9101 (2 × 40 = 80), and 1002 maps to 9102 (1 × 90 =
        ' 90).
        Assert.Equal("9101:2:80 9102:1:90", String.Join(" ", satirlar.Rows.Cast(Of DataRow).Select(Function(r) r("a_sid") & ":" & r("a_adet") & ":" & r("a_tut"))))
    End Sub

    <Fact>
    Public Sub Ayni_urun_iki_satirda_kabul_edilir()
        Dim masterId = Kabul("Iki Lahmacun", True)
        Dim satirlar = Ortam.Tablo("SELECT a_sid, a_adet, a_tut FROM tbl_001_men_adisyon WHERE a_master_id = " & masterId & " ORDER BY a_sid, a_adet")
        ' The extra 1001 line (1 × 45) stays a separate 9101 row instead of being merged into a
        ' quantity of 3. Sorting by a_adet puts it before the 2 × 80 row.
        Assert.Equal("9101:1:45 9101:2:80 9102:1:90", String.Join(" ", satirlar.Rows.Cast(Of DataRow).Select(Function(r) r("a_sid") & ":" & r("a_adet") & ":" & r("a_tut"))))
    End Sub

    <Fact>
    Public Sub Ozet_etiketleri_tam_metinlerini_gosterir()
        ADISYON.Genel.F_Ana.RestoranÖzetiToolStripMenuItem.PerformClick()
        Dim frm = ADISYON.Genel.F_Ana.MdiChildren.OfType(Of ADISYON.YemekSepetiOzet).Last
        For Each L In {frm.lblRestoranAdi, frm.lblHiz, frm.lblServis, frm.lblRestoranPuani}
            ' A label may be up to 6 px narrower than its measured text. On failure, the message
            ' shows the label's name, width and text.
            Assert.True(L.Width >= TextRenderer.MeasureText(L.Text, L.Font).Width - 6, L.Name & " " & L.Width & " " & L.Text)
        Next
        frm.Close()
    End Sub

    <Fact>
    Public Sub Red_bos_nedenle_servise_gider()
        SiparisBirak("Red Edilen")
        Dim frm = SiparisleriAc()
        Dugme(frm, "Red Edilen", "REJECTED")
        Dim x = Siparis("Red Edilen")
        Assert.Equal("3", x.@CurrentState)
        Assert.Equal("", x.@Reason)
        ' The order's Id comes from the service's copy of the file, since SiparisBirak writes
        ' none.
        Assert.Equal("Rejected", NULA(Ortam.Tablo("SELECT Durum FROM tbl_001_men_yssiparis WHERE Id = '" & x.@Id & "'"), 0, "Durum"))
        frm.Close()
    End Sub

    <Fact>
    Public Sub Teslim_edilen_siparis_kapatmaya_gider()
        Dim masterId = Kabul("Teslim Alan")
        Dim kapanis = ""
        ' The DELIVERED press is expected to open Tutar_Kapat; its bill number is captured and the
        ' dialog closed so the test is not blocked.
        Dialogda(Of ADISYON.Tutar_Kapat)(Sub(f)
                                             kapanis = f.L_ANOSU.Text
                                             f.Close()
                                         End Sub)
        Dim frm = SiparisleriAc()
        Dugme(frm, "Teslim Alan", "DELIVERED")
        Assert.Equal("2", Siparis("Teslim Alan").@CurrentState)
        Assert.Equal(masterId.ToString, kapanis)
        frm.Close()
    End Sub

    <Fact>
    Public Sub Restoran_durumu_ve_servis_suresi_gonderilir()
        ADISYON.Genel.F_Ana.RestoranÖzetiToolStripMenuItem.PerformClick()
        Dim frm = ADISYON.Genel.F_Ana.MdiChildren.OfType(Of ADISYON.YemekSepetiOzet).Last
        ' Raised with btnDurumKapali as sender to pick the Closed state, as a click on that button
        ' would.
        Cagir(frm, "restoranDurumAta", frm.btnDurumKapali, EventArgs.Empty)
        frm.spinTeslimatSuresi.Value = 45
        ' The header button acts on the selected tab, so the restaurant-info tab is selected
        ' before pressing it, as the menu tab is in the mapping test.
        frm.XtraTabControl1.SelectedTabPage = frm.tabRestoranBilgileri
        BaslikDugmesi(frm)
        Dim r = XDocument.Load(Path.Combine(Veri, "restaurant.xml")).Root
        Assert.Equal("Closed|45", r.@State & "|" & r.@ServiceTime)
        frm.Close()
    End Sub

    <Fact>
    Public Sub Menu_urunu_stok_karti_ile_eslestirilir()
        Stoklar()
        ADISYON.Genel.F_Ana.RestoranÖzetiToolStripMenuItem.PerformClick()
        Dim frm = ADISYON.Genel.F_Ana.MdiChildren.OfType(Of ADISYON.YemekSepetiOzet).Last
        frm.XtraTabControl1.SelectedTabPage = frm.tabMenu
        Dim v = frm.gridMenu.GridView1
        ' Menu product 1003 is left unmapped by Stoklar, so entering a stock code here creates its
        ' mapping. Entering YS-AYRAN must immediately show the name of card 9103.
        Dim i = Enumerable.Range(0, v.RowCount).First(Function(n) CStr(v.GetRowCellValue(n, "Id")) = "1003")
        v.SetRowCellValue(i, "stkod", "YS-AYRAN")
        Assert.Equal("Ayran", v.GetRowCellValue(i, "stadi"))
        BaslikDugmesi(frm)
        Assert.Equal(9103L, NULN(Ortam.Tablo("SELECT a_stokid FROM tbl_001_men_ysstok WHERE a_ysstokid = '1003' AND a_stoktur = 0"), 0, "a_stokid"))
        frm.Close()
    End Sub

    ''' <summary>Stock cards 9101-9103; the order products 1001 and 1002 mapped to the first two.</summary>
    Private Shared Sub Stoklar()
        ' Deleting before inserting keeps reruns from hitting the same keys.
        SQL_KOS("DELETE FROM tbl_001_stok WHERE a_id IN (9101, 9102, 9103)")
        SQL_KOS("INSERT INTO tbl_001_stok (a_id, a_kod, a_adi) VALUES (9101, 'YS-LAH', 'Lahmacun'), (9102, 'YS-PIDE', 'Pide'), (9103, 'YS-AYRAN', 'Ayran')")
        SQL_KOS("DELETE FROM tbl_001_men_ysstok WHERE a_ysstokid IN ('1001', '1002')")
        SQL_KOS("INSERT INTO tbl_001_men_ysstok (a_stokid, a_ysstokid, a_stoktur) VALUES (9101, '1001', 0), (9102, '1002', 0)")
    End Sub

    ''' <summary>Drops an order and accepts it on the orders screen; returns the bill id recorded for it.</summary>
    Private Function Kabul(musteri As String, Optional tekrar As Boolean = False) As Long
        Stoklar()
        SiparisBirak(musteri, tekrar)
        Dim frm = SiparisleriAc()
        Dugme(frm, musteri, "ACCEPTED")
        frm.Close()
        ' the order slip the accept printed
        Application.OpenForms.OfType(Of ADISYON.FR_Goster).ToList.ForEach(Sub(f) f.Close())
        ' The bill id is read only for the order whose status became OnDelivery after the accept;
        ' 0 is compared against by the caller.
        Return NULN(Ortam.Tablo("SELECT MenId FROM tbl_001_men_yssiparis WHERE Id = '" & Siparis(musteri).@Id & "' AND Durum = 'OnDelivery'"), 0, "MenId")
    End Function

    Private Sub SiparisBirak(musteri As String, Optional tekrar As Boolean = False)
        ' The name's hash is masked to 24 bits, at most 16777215, so D8 always gives 8 digits and
        ' a 12-character number.
        Dim tel = "0555" & (musteri.GetHashCode() And &HFFFFFF).ToString("D8")
        ' When tekrar is False, the embedded Nothing adds no element. The file is named after the
        ' customer so Siparis can read it back.
        Call <order CustomerName=<%= musteri %> CustomerPhone=<%= tel %> Address="Deneme Sok. 1" OrderTotal="170" Currency="TL">
                 <product id="1001" Name="Lahmacun" Quantity="2" Price="40" Options="" OrderIndex="1"/>
                 <product id="1002" Name="Kaşarlı Pide" Quantity="1" Price="90" Options="" OrderIndex="2"/>
                 <%= If(tekrar, <product id="1001" Name="Lahmacun" Quantity="1" Price="45" Options="Acılı" OrderIndex="3"/>, Nothing) %>
             </order>.Save(Path.Combine(Veri, "orders", musteri & ".xml"))
    End Sub

    Private Function Siparis(musteri As String) As XElement
        ' The file is re-read each time, because the service writes Acked, CurrentState, Reason
        ' and Id into it.
        Return XDocument.Load(Path.Combine(Veri, "orders", musteri & ".xml")).Root
    End Function

    Private Shared Function SiparisleriAc() As ADISYON.YemekSepetiSiparisYonetimi
        ADISYON.Genel.F_Ana.SiparişlerToolStripMenuItem.PerformClick()
        Return ADISYON.Genel.F_Ana.MdiChildren.OfType(Of ADISYON.YemekSepetiSiparisYonetimi).Last
    End Function

    Private Shared Function Satir(frm As ADISYON.YemekSepetiSiparisYonetimi, musteri As String) As Integer
        Dim v = frm.gridSiparisler.GridView1
        ' First throws if no grid row has that customer name.
        Return Enumerable.Range(0, v.RowCount).First(Function(n) CType(v.GetRow(n), ADISYON.YemekSepetiSiparis).CustomerName = musteri)
    End Function

    ''' <summary>Presses a button column (its caption: ACCEPTED, REJECTED, DELIVERED) on the order's row.</summary>
    Private Shared Sub Dugme(frm As ADISYON.YemekSepetiSiparisYonetimi, musteri As String, baslik As String)
        frm.gridSiparisler.GridView1.FocusedRowHandle = Satir(frm, musteri)
        ' The handler is not given the row, so the order is chosen by focusing it first; the
        ' caption on the synthetic button selects the action.
        Cagir(frm, "gridSiparisler_XGrid_But_Click", frm.gridSiparisler, New ButtonPressedEventArgs(New EditorButton(ButtonPredefines.Glyph) With {.Caption = baslik}))
    End Sub

    Private Shared Sub BaslikDugmesi(frm As ADISYON.YemekSepetiOzet)
        ' The first custom header button is passed as the one pressed; it is the save used by both
        ' summary-screen tests.
        Cagir(frm, "XtraTabControl1_CustomHeaderButtonClick", frm.XtraTabControl1,
              New DevExpress.XtraTab.ViewInfo.CustomHeaderButtonEventArgs(frm.XtraTabControl1.CustomHeaderButtons(0)))
    End Sub

End Class
