Imports Xunit
Imports eyaz.eyazdll4

''' <summary>Room bills (Satis_Oda), the caller-ID window (Dinleyici) and order tracking (SIPARIS_1).</summary>
Public Class OdaTestleri
    ''' <summary>
    ''' Shared, so it outlives the per-test instances xUnit creates. The rows below are inserted
    ''' once per run, while Ortam.Baslat above it still runs before every test.
    ''' </summary>
    Private Shared Tanimli As Boolean

    Public Sub New()
        ' Baslat comes before the flag check so that every test, not only the first, starts with
        ' the main window enabled again.
        Ortam.Baslat()
        If Tanimli Then Return
        Tanimli = True
        ' floor, room K96, its stay and guest, product 9601 with its hotel service and panel: all id 9601;
        ' customer 9601 with a mobile number
        For Each S In {"INSERT INTO tbl_001_OTL_Katlat (a_id, a_adi) VALUES (9601, 'Kat 1')",
                       "INSERT INTO tbl_001_OTL_Odalar (a_id, a_kod, a_adi, a_katid, a_turid) VALUES (9601, 'K96', 'Oda', 9601, 0)",
                       "INSERT INTO tbl_001_OTL_Rezervasyon (a_id, a_musid, a_odaid, a_rezdrmid) VALUES (9601, 9601, 9601, 2)",
                       "INSERT INTO tbl_001_OTL_Musteri (a_id, a_adi, a_soyadi) VALUES (9601, 'Ali', 'Veli')",
                       "INSERT INTO tbl_001_stok (a_id, a_kod, a_adi, a_sfiyat) VALUES (9601, '00961', 'Kahvaltı', 100)",
                       "INSERT INTO tbl_001_OTL_Hizmet (a_id, a_ggid, a_tsetid) VALUES (9601, 1, 9601)",
                       "INSERT INTO tbl_001_men_panmas (a_pid, a_adi) VALUES (9601, 'Şezlong Servisi')",
                       "INSERT INTO tbl_001_men_pandet (a_pid, a_sat, a_sut, a_sid) VALUES (9601, 1, 1, 9601)",
                       "INSERT INTO tbl_001_cari (a_id, a_kod, a_adi, a_fgsm) VALUES (9601, 'C961', 'Ayşe', '05559600000')"}
            ' Each statement must succeed. The statement text is the failure message, so a failing
            ' insert names itself.
            Assert.True(SQL_KOS(S, False), S)
        Next
    End Sub

    <Fact>
    Public Sub Oda_Hizmeti_Odaya_Yazilir_Ve_Adisyon_Kapanir()
        Dim F As New ADISYON.Satis_Oda
        F.Show()
        F.TextBox4.Text = "1"
        ' The key handler is non-public, so Enter (character 13) is raised through reflection.
        ' With "1" typed, the room tab is expected to show.
        Cagir(F, "TextBox4_KeyPress", F.TextBox4, New KeyPressEventArgs(ChrW(13)))
        Assert.True(F.TabControl2.Visible)
        ' X_Komut is called directly, with the room control for K96 as sender, as a click on that
        ' room would call it.
        F.X_Komut(F.flw_odalar.Controls.OfType(Of ADISYON.Kontrol_Odalar).First(Function(k) k.Numarasi = "K96"), EventArgs.Empty)
        ' Selects the entry whose text ends in the stay id 9601. If no entry matches, FindIndex
        ' gives -1, which leaves nothing selected.
        F.ListBox4.SelectedIndex = F.ListBox4.Items.Cast(Of String).ToList.FindIndex(Function(s) s.EndsWith(" 9601"))
        Dim Urun = CType(F.ButPan1.Controls(0), Button)
        ' Two clicks on the panel's first button add product 9601 at 100 each, so the open lines
        ' of room 9601 total 200.
        Urun.PerformClick()
        Urun.PerformClick()
        ' The bill number is read before Button3 closes the bill, because the queries below look
        ' up the closed lines and the header by it.
        Dim Ads As Long = Val(F.L_ANOSU.Text)
        Assert.Equal(200.0, Deger("SELECT SUM(a_tut) AS n FROM tbl_001_men_adisyon WHERE a_mid = 9601 AND a_rezervasyonid = 9601"))
        ' Button3 moves the bill to the stay. Both lines become one 200 charge, the two lines go
        ' to adskapat, none stay open, and the header gets status 1.
        F.Button3.PerformClick()
        Assert.Equal(200.0, Deger("SELECT SUM(a_tutar) AS n FROM tbl_001_otl_hizdet WHERE a_rezid = 9601 AND a_hizid = 9601"))
        Assert.Equal(2.0, Deger("SELECT COUNT(*) AS n FROM tbl_001_men_adskapat WHERE a_rezervasyonid = 9601 AND a_adsnosu = " & Ads))
        Assert.Equal(0.0, Deger("SELECT COUNT(*) AS n FROM tbl_001_men_adisyon WHERE a_mid = 9601"))
        Assert.Equal(1.0, Deger("SELECT a_durum AS n FROM tbl_001_men_adisyonmas WHERE a_id = " & Ads))
        F.Close()
        ' with a decimal comma, one and a half portions for 100 still write their charge
        Dim Kultur = Threading.Thread.CurrentThread.CurrentCulture
        ' Under tr-TR the decimal separator is a comma, so 1.5 is a case where a quantity could
        ' lose its fraction on the way to the database.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("tr-TR")
        Try
            ADISYON.Genel.OTL_Hizmet_Ekle(9601, Ortam.Tablo("SELECT 9601 AS a_sid, 1.5 AS a_mik, 100.0 AS a_tut"), 9602, "ADISYON")
        Finally
            ' Restored in Finally so that later tests keep the earlier culture even if the call
            ' throws.
            Threading.Thread.CurrentThread.CurrentCulture = Kultur
        End Try
        Assert.Equal({1.5, 100.0}, {"a_miktar", "a_tutar"}.Select(Function(k) Deger("SELECT " & k & " AS n FROM tbl_001_otl_hizdet WHERE a_aciklama = 'ADISYON - 9602'")))
    End Sub

    <Fact>
    Public Sub Arama_Kaydedilir_Ve_Musterisi_Bulunur()
        Dim F As New ADISYON.Dinleyici
        ' The call on line "1" must find customer 9601 through its mobile number and log the call
        ' once.
        F.Cihaz_Arama("1", "05559600000")
        Assert.Equal(9601L, F.Cari_Id)
        Assert.Equal(1.0, Deger("SELECT COUNT(*) AS n FROM tbl_001_men_telefon WHERE a_telefon = '05559600000' AND a_hat = '1'"))
        ' The form is never shown, so it is disposed rather than closed.
        F.Dispose()
    End Sub

    <Fact>
    Public Sub Siparis_Mutfaktan_Sevkiyata_Gecer()
        ' Table id -9601 keeps this line apart from the room test's rows. The line starts in the
        ' kitchen state as a delivery bill.
        Assert.True(SQL_KOS("INSERT INTO tbl_001_men_adisyon (a_mid, a_sira, a_sid, a_mik, a_tut, a_durum, a_yer, a_cid, a_master_id) VALUES (-9601, 1, 9601, 1, 100, @d, @y, 9601, 9601)",
                            New Dictionary(Of String, Object) From {{"@d", XL_Mutfakta}, {"@y", XL_PaketAdisyon}}))
        Dim F As New ADISYON.SIPARIS_1
        F.Show()
        ' The status filter at index 2 must list the line inserted above, or First on the next
        ' line throws.
        F.CB_Durum.SelectedIndex = 2
        F.DGV1.CurrentCell = F.DGV1.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("a_master_id").Value = 9601).Cells("a_durum")
        ' B_Ilerle advances the line one step, from the kitchen state to shipping. It stamps the
        ' logged-in user's code into a_suserid.
        F.B_Ilerle.PerformClick()
        Dim T = Ortam.Tablo("SELECT a_durum, a_suserid FROM tbl_001_men_adisyon WHERE a_mid = -9601")
        Assert.Equal(XL_Sevkiyatta, NULA(T, 0, "a_durum"))
        Assert.Equal(Val(KUL.KOD), NULN(T, 0, "a_suserid"))
        F.Close()
    End Sub
End Class
