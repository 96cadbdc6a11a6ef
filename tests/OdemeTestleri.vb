Imports Xunit
Imports eyaz.eyazdll4

''' <summary>Payments: closing a bill by amount, by products and split; points; invoice cancel; collections, expenses, waste.</summary>
Public Class OdemeTestleri
    ''' <summary>
    ''' Seeds the shared rows once per run. Ortam.Baslat still runs for every test.
    ''' </summary>
    Private Shared Hazir As Boolean

    Public Sub New()
        Ortam.Baslat()
        If Hazir Then Return
        Hazir = True
        SQL_KOS("INSERT INTO tbl_001_stok (a_id, a_kod, a_adi, a_birim, a_sfiyat, a_sakdvor, a_puan) VALUES (951, 'O01', 'Köfte', 'AD', 10, 0, 10), (952, 'O02', 'Ayran', 'AD', 5, 0, 10), (953, 'O03', 'Pide', 'AD', 60, 20, 0), (956, 'O06', 'Kıymalı Pide', 'AD', 90, 10, 0), (957, 'O07', 'Sütlaç', 'AD', 35, 10, 0), (958, 'O08', 'Lahmacun', 'AD', 60, 10, 0), (959, 'O09', 'Çay', 'AD', 16, 8, 0)")
        SQL_KOS("INSERT INTO tbl_001_cari (a_id, a_kod, a_adi) VALUES (951, 'C951', 'Ali'), (954, 'C954', 'Deniz'), (955, 'C955', 'Ece')")
        ' The tests read a_tip 1 rows as points earned (a_kpuan) and a_tip 2 rows as points spent
        ' (a_hpuan). These rows give Deniz 6 points and Ece 16 before any bill.
        SQL_KOS("INSERT INTO tbl_001_puancari (a_cid, a_tip, a_sira, a_kpuan) VALUES (954, 1, 1, 6), (955, 1, 1, 16)") ' Deniz's and Ece's points from an earlier bill
        SQL_KOS("INSERT INTO tbl_001_puan (a_fattip, a_odetur, a_stokid, a_puan) VALUES ('Kapalı', 4, 952, 20)") ' Ayran paid with points earns 20 %
        SQL_KOS("INSERT INTO tbl_001_banka (a_id, a_kod, a_adi, a_tekor, a_serkdv, a_hesgun) VALUES (9, '9', 'Kart Banka', 3, 1, 0)")
        ' Customer 1 is inserted only if missing, because the database may already hold it. Table
        ' 616 opens its bill for this customer.
        SQL_KOS("INSERT INTO tbl_001_cari (a_id, a_kod, a_adi) SELECT 1, '1', 'Perakende' WHERE NOT EXISTS (SELECT 1 FROM tbl_001_cari WHERE a_id = 1)")
        SQL_KOS("INSERT INTO tbl_001_sube (a_id, a_kod, a_adi) VALUES (9, '9', 'Teras')")
        ' Masa_Ac records every bill at branch 9. This depot belongs to that branch.
        SQL_KOS("INSERT INTO tbl_001_ambar (a_id, a_kod, a_adi, a_subeid) VALUES (9, 9, 'Zeytin Depo', 9)")
        ' Starts at 1 point = 1 TL. The point tests change a_puan and a_ytl and set them back in
        ' their Finally blocks.
        SQL_KOS("INSERT INTO tbl_001_psis (a_durum, a_puan, a_ytl) VALUES ('5478520', 1, 1)")
    End Sub

    ''' <summary>
    ''' Every query passed here names its value "d". Only the first row is read.
    ''' </summary>
    Private Shared Function D(sql As String) As Double
        Return NULD(Ortam.Tablo(sql), 0, "d")
    End Function

    ''' <summary>The invoice that closed the lines of a table.</summary>
    Private Shared Function Fatura(masa As Long) As Long
        Return D("SELECT MAX(a_fatid) AS d FROM tbl_001_men_adskapat WHERE a_mid = " & masa)
    End Function

    ''' <summary>
    ''' Table Masa with an open bill: Köfte 2 × 10 and Ayran 1 × 5 (25), or Pide 2 × 60 (120, VAT
    ''' 20 % inside), or Kıymalı Pide 90 and Sütlaç 2 × 35 (160, VAT 10 % inside), or one of stock
    ''' tek at its price. Returns the bill id.
    ''' </summary>
    Private Shared Function Masa_Ac(masa As Long, Optional cari As Long = 0, Optional pide As Boolean = False, Optional kdv10 As Boolean = False, Optional tek As Long = 0) As Long
        ' Ekle writes the bill header and returns its id. The lines below hang on that id.
        Dim A As New ADISYON.Genel.Adisyon_Fisleri With {.Kayit_Masa_Id = masa, .Kayit_Sube_Id = 9, .Kayit_Kullanici_Bilgisi = 1, .Kayit_Cari_Id = cari, .Kayit_Tarihi = TTAR.TARIH, .Kayit_Saati = TTAR.SAAT}
        Dim ads As Long = A.Ekle()
        ' The table row is deleted and rewritten so that a reused table number starts over as
        ' full, bound to this new bill and customer.
        SQL_KOS("DELETE FROM tbl_001_men_masa WHERE a_id = " & masa)
        SQL_KOS("INSERT INTO tbl_001_men_masa (a_id, a_kod, a_adi, a_durum, a_sube, a_adsnosu, a_cariid) VALUES (" & masa & ", 'M" & masa & "', 'Masa', '" & XL_DOLU & "', 9, " & ads & ", " & cari & ")")
        If pide Then
            ADISYON.Genel.AdsUrunEkle("", masa, 953, 2, 1, 60, "", "Masa", "", cari, 9, 0, 0, 0, 0, 0, ads)
            Return ads
        End If
        If tek <> 0 Then
            ' The single item goes at its own list price, read from stok: Lahmacun 60, Çay 16.
            ADISYON.Genel.AdsUrunEkle("", masa, tek, 1, 1, D("SELECT a_sfiyat AS d FROM tbl_001_stok WHERE a_id = " & tek), "", "Masa", "", cari, 9, 0, 0, 0, 0, 0, ads)
            Return ads
        End If
        If kdv10 Then
            ADISYON.Genel.AdsUrunEkle("", masa, 956, 1, 1, 90, "", "Masa", "", cari, 9, 0, 0, 0, 0, 0, ads)
            ADISYON.Genel.AdsUrunEkle("", masa, 957, 2, 1, 35, "", "Masa", "", cari, 9, 0, 0, 0, 0, 0, ads)
            Return ads
        End If
        ' Default bill: 2 × 10 + 1 × 5 = 25, the amount the amount-closing tests expect on
        ' Label25.
        ADISYON.Genel.AdsUrunEkle("", masa, 951, 2, 1, 10, "", "Masa", "", cari, 9, 0, 0, 0, 0, 0, ads)
        ADISYON.Genel.AdsUrunEkle("", masa, 952, 1, 1, 5, "", "Masa", "", cari, 9, 0, 0, 0, 0, 0, ads)
        Return ads
    End Function

    ''' <summary>Customer adi (Ali) is picked in the musteri dialog that the click ad of form F (of type T) opens.</summary>
    Private Shared Sub Musteri_Sec(Of T As Form)(F As T, ad As String, Optional adi As String = "Ali")
        ' The timer is armed before the click. The dialog is modal, so the callback can only run
        ' inside its message loop: it types the name, searches with Button1 and confirms with
        ' Button2.
        Dialogda(Of ADISYON.musteri)(Sub(M)
                                         M.TextBox1.Text = adi
                                         M.Button1.PerformClick()
                                         M.Button2.PerformClick()
                                     End Sub)
        GetType(T).GetMethod(ad, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(F, {F, EventArgs.Empty}) ' Gider runs Cari_Tahsilat's own handler
        Assert.True(F.Enabled And ADISYON.Genel.F_Ana.Enabled) ' the closed dialog leaves the program usable
    End Sub

    ''' <summary>Tutar_Kapat as the bill screen opens it.</summary>
    Private Shared Function Tutar(masa As Long, ads As Long, Optional cari As Long = 0) As ADISYON.Tutar_Kapat
        ' The bill number, table and customer are set before Show, the way the bill screen fills
        ' them, so they are already in place when the form is shown.
        Dim F As New ADISYON.Tutar_Kapat
        F.L_ANOSU.Text = ads
        F.SMASA.Tag = masa
        F.LCari_Hesap.Tag = cari
        F.Show()
        Return F
    End Function

    <Fact>
    Public Sub Tutar_ile_nakit_kapatma_fatura_fis_ve_baglanti_yazar_masayi_bosaltir()
        Dim ads = Masa_Ac(601)
        Dim F = Tutar(601, ads)
        Assert.Equal(25.0, Val(V_SIL(F.Label25.Text)))
        ' TL_K1 puts the whole open amount (25) into cash. Button1 then closes the bill with it.
        F.TL_K1.PerformClick()
        F.Button1.PerformClick()
        Dim fat As Long = Fatura(601)
        Assert.NotEqual(0L, fat)
        Assert.Equal(25.0, D("SELECT a_tuttop AS d FROM tbl_001_01_stkhmas WHERE a_tur = 70 AND a_id = " & fat))
        ' The invoice's link row is followed to the nakitgc row it names by type and id. That cash
        ' row must carry the full 25.
        Assert.Equal(25.0, D("SELECT N.a_mebla AS d FROM tbl_001_01_faturakapat K JOIN tbl_001_01_nakitgc N ON N.a_tur = K.a_etur AND N.a_id = K.a_eid WHERE K.a_etur = 29 AND K.a_ftur = 70 AND K.a_fid = " & fat))
        Assert.Equal(1.0, D("SELECT a_durum AS d FROM tbl_001_men_adisyonmas WHERE a_id = " & ads))
        Assert.Equal(XL_BOS, NULA(Ortam.Tablo("SELECT a_durum FROM tbl_001_men_masa WHERE a_id = 601"), 0, "a_durum"))
        Assert.Equal(0.0, D("SELECT COUNT(*) AS d FROM tbl_001_men_adisyon WHERE a_mid = 601"))
        Assert.Equal(2.0, D("SELECT COUNT(*) AS d FROM tbl_001_men_adskapat WHERE a_mid = 601 AND a_fatid = " & fat))
    End Sub

    <Fact>
    Public Sub Tutar_ile_kart_kapatma_banka_fisi_yazar_bos_tutar_reddedilir()
        Dim ads = Masa_Ac(602)
        Dim F = Tutar(602, ads)
        ' With nothing paid the close is refused. The message box is answered automatically, and
        ' no invoice is written.
        F.Button1.PerformClick()   ' nothing paid: "25 TL Daha Tahsilat Yapılmalı."
        Assert.Equal(0L, Fatura(602))
        ' Button3 puts the open amount on the card. The following close writes a type 65 row,
        ' linked to the invoice, for 25.
        F.Button3.PerformClick()
        F.Button1.PerformClick()
        Assert.Equal(25.0, D("SELECT SUM(N.a_mebla) AS d FROM tbl_001_01_faturakapat K JOIN tbl_001_01_nakitgc N ON N.a_tur = K.a_etur AND N.a_id = K.a_eid WHERE K.a_etur = 65 AND K.a_ftur = 70 AND K.a_fid = " & Fatura(602)))
        Assert.Equal(1.0, D("SELECT a_durum AS d FROM tbl_001_men_adisyonmas WHERE a_id = " & ads))
    End Sub

    <Fact>
    Public Sub Urun_ile_kapatmada_yalniz_secilen_satirlar_kapanir()
        Dim ads = Masa_Ac(603)
        Dim F As New ADISYON.Tahsilat2
        F.L_ANOSU.Text = ads
        F.SMASA.Tag = 603
        F.Show()
        ' One button per bill line: Köfte and Ayran.
        Assert.Equal(2, F.ButMasaPan1.FLP.Controls.Count)
        ' Only Köfte goes into the group, so the amount to pay becomes 2 × 10 = 20, not 25.
        CType(F.ButMasaPan1.FLP.Controls(0), Button).PerformClick()   ' Köfte 2 × 10
        Assert.Equal(20.0, Val(V_SIL(F.Label25.Text)))
        F.TL_K1.PerformClick()
        F.Button1.PerformClick()
        Assert.Equal(20.0, D("SELECT SUM(a_tut) AS d FROM tbl_001_men_adskapat WHERE a_mid = 603"))
        ' Ayran stays open on the bill. The group table is empty once the group is paid.
        Assert.Equal(1.0, D("SELECT COUNT(*) AS d FROM tbl_001_men_adisyon WHERE a_mid = 603 AND a_sid = 952"))
        Assert.Equal(0.0, D("SELECT COUNT(*) AS d FROM tbl_001_men_adisyong WHERE a_mid = 603"))
        ' The table stays full because the Ayran line is still open.
        Assert.Equal(XL_DOLU, NULA(Ortam.Tablo("SELECT a_durum FROM tbl_001_men_masa WHERE a_id = 603"), 0, "a_durum"))
        ' the rest by amount
        Dim T = Tutar(603, ads)
        ' What is left for Tutar_Kapat is the Ayran's 5. Paying it closes the last line and frees
        ' the table.
        Assert.Equal(5.0, Val(V_SIL(T.Label25.Text)))
        T.TL_K1.PerformClick()
        T.Button1.PerformClick()
        Assert.Equal(XL_BOS, NULA(Ortam.Tablo("SELECT a_durum FROM tbl_001_men_masa WHERE a_id = 603"), 0, "a_durum"))
    End Sub

    <Fact>
    Public Sub Puan_kazanilir_ve_harcanir()
        ' The customer is given both to the bill and to the screen, so the close earns points for
        ' 951.
        Dim ads = Masa_Ac(604, 951)
        Dim F = Tutar(604, ads, 951)
        F.TL_K1.PerformClick()
        F.Button1.PerformClick()
        Dim kazanilan As Double = ADISYON.Genel.PUAN_BUL(951)
        Assert.Equal(2.5, kazanilan)   ' 10 % of 25
        ' Masa_Ac rewrites table 604 with a new bill of the same 25 for the same customer.
        ads = Masa_Ac(604, 951)
        F = Tutar(604, ads, 951)
        ' The two buttons move the customer's 2.5 points into TPuan. Cash then pays the rest: 25 −
        ' 2.5 = 22.5.
        F.SimpleButton4.PerformClick()
        F.SimpleButton3.PerformClick()   ' the points (2.5) into TPuan
        F.TL_K1.PerformClick()
        F.Button1.PerformClick()
        Assert.Equal(2.5, D("SELECT SUM(a_hpuan) AS d FROM tbl_001_puancari WHERE a_cid = 951 AND a_tip = 2"))
        ' Filtering on 22.5 keeps the first bill's cash payment of 25 out of the sum.
        Assert.Equal(22.5, D("SELECT SUM(a_mebla) AS d FROM tbl_001_01_nakitgc WHERE a_tur = 29 AND a_cari_id = 951 AND a_mebla = 22.5"))
    End Sub

    ''' <summary>
    ''' With 4 points = 2 TL, Ece's 16 points are worth 8 TL in Tutarı Kapat: the TL button offers 8
    ''' of the 60 bill, paying it spends 16 points, and her next bill and the split payment show none.
    ''' </summary>
    <Fact>
    Public Sub Puan_orani_ile_tutar_kapatmada_TL_karsiligi_harcanir()
        ' With 4 points = 2 TL, Ece's 16 points are 16 / 4 × 2 = 8 TL. The Finally block puts back
        ' 1 = 1.
        SQL_KOS("UPDATE tbl_001_psis SET a_puan = 4, a_ytl = 2")
        Try
            ' Ece's bill is one Lahmacun at 60, so the 8 TL of points cover part of it.
            Dim F = Tutar(615, Masa_Ac(615, 955, tek:=958), 955)
            Assert.Equal(8.0, Val(V_SIL(F.Label30.Text)))
            F.SimpleButton4.PerformClick()
            F.SimpleButton3.PerformClick()
            Assert.Equal(8.0, F.TPuan.D_Deger)
            F.TL_K1.PerformClick()
            F.Button1.PerformClick()
            ' Paying 8 TL by points spends all 16 points, recorded as a_tip 2.
            Assert.Equal(16.0, D("SELECT SUM(a_hpuan) AS d FROM tbl_001_puancari WHERE a_cid = 955 AND a_tip = 2"))
            Dim ads = Masa_Ac(615, 955, tek:=958)
            F = Tutar(615, ads, 955)
            Assert.Equal(0.0, Val(V_SIL(F.Label30.Text)))
            F.Close() ' an open Tutar_Kapat would take another test's dialog
            ' Parcali_Tahsilat returns the split screen without showing it. Show loads the balance
            ' into Label60.
            Dim T = ADISYON.Genel.Parcali_Tahsilat(615, ads, 955)
            T.Show()
            Assert.Equal(0.0, Val(T.Label60.Text))
            T.Dispose()
        Finally
            SQL_KOS("UPDATE tbl_001_psis SET a_puan = 1, a_ytl = 1")
        End Try
    End Sub

    <Fact>
    Public Sub Fatura_iptali_fislerini_geri_alir()
        Dim ads = Masa_Ac(605)
        Dim F = Tutar(605, ads)
        F.TL_K1.PerformClick()
        F.Button1.PerformClick()
        Dim fat As Long = Fatura(605)
        ' The payment row linked to the invoice is looked up now, because the cancel removes the
        ' link.
        Dim fis As Long = D("SELECT a_eid AS d FROM tbl_001_01_faturakapat WHERE a_ftur = 70 AND a_fid = " & fat)
        ' Köfte's stock outflow is read before the cancel. The cancel must take back the 2 the
        ' bill sold.
        Dim stok As Double = D("SELECT a_cikan AS d FROM tbl_001_stok WHERE a_id = 951")
        ADISYON.Genel.FaturaIptalEt(70, fat)
        Assert.Equal(0.0, D("SELECT COUNT(*) AS d FROM tbl_001_01_nakitgc WHERE a_tur = 29 AND a_id = " & fis))
        Assert.Equal(0.0, D("SELECT COUNT(*) AS d FROM tbl_001_01_faturakapat WHERE a_ftur = 70 AND a_fid = " & fat))
        Assert.Equal(0.0, D("SELECT COUNT(*) AS d FROM tbl_001_01_stkcmas WHERE a_tur = 70 AND a_id = " & fat))
        Assert.Equal(0.0, D("SELECT COUNT(*) AS d FROM tbl_001_01_stkhmas WHERE a_tur = 70 AND a_id = " & fat))
        Assert.Equal(stok - 2, D("SELECT a_cikan AS d FROM tbl_001_stok WHERE a_id = 951"))
    End Sub

    <Fact>
    Public Sub Musteri_tutar_ve_urun_kapatmada_secilir()
        Dim ads = Masa_Ac(607)
        Dim T = Tutar(607, ads)
        Musteri_Sec(T, "LCari_Hesap_Click")
        Assert.Equal(951.0, Val(T.LCari_Hesap.Tag))
        Assert.True(T.PUAN) ' the picked customer collects points
        Assert.Equal(951.0, D("SELECT a_cari_id AS d FROM tbl_001_men_adisyonmas WHERE a_id = " & ads))
        T.Close()
        Dim U As New ADISYON.Tahsilat2
        U.L_ANOSU.Text = ads
        U.SMASA.Tag = 607
        U.Show()
        Musteri_Sec(U, "LCari_Hesap_Click")
        Assert.Equal(951.0, Val(U.LCari_Hesap.Tag))
        U.Close()
    End Sub

    <Fact>
    Public Sub Fatura_KDV_icinde_fis_KDV_ustune_odenen_kadar()
        ' Tutarı Kapat, invoice: Pide 2 × 60 is 120 with its 20 % VAT (20) inside, closed by its payment.
        Dim F = Tutar(608, Masa_Ac(608, pide:=True))
        ' With R_Fat checked the close writes a type 10 document. For 2 × 60 with 20 % VAT inside,
        ' the total is 120, of which 20 is VAT and 100 is net.
        F.R_Fat.Checked = True
        F.TL_K1.PerformClick()
        F.Button1.PerformClick()
        Dim fat As Long = Fatura(608)
        Assert.Equal(120.0, D("SELECT a_tuttop AS d FROM tbl_001_01_stkcmas WHERE a_tur = 10 AND a_kdvtop = 20 AND a_id = " & fat))
        Assert.Equal(120.0, D("SELECT SUM(a_tutar) AS d FROM tbl_001_01_faturakapat WHERE a_ftur = 10 AND a_fid = " & fat))
        ' Tutarı Kapat, receipts with VAT on top: each line's total with VAT rounded from its unrounded
        ' net gives back the bill: 160 at 10 %, Lahmacun 60 at 10 % (not 60.01), Çay 16 at 8 % (not 15.99).
        For Each m In {(612, 0L, 160.0), (613, 958L, 60.0), (614, 959L, 16.0)}
            F = Tutar(m.Item1, Masa_Ac(m.Item1, kdv10:=True, tek:=m.Item2))
            F.TL_K1.PerformClick()
            F.Button1.PerformClick()
            Assert.Equal(m.Item3, D("SELECT a_tuttop AS d FROM tbl_001_01_stkhmas WHERE a_tur = 70 AND a_id = " & Fatura(m.Item1)))
        Next
        ' Ürünleri Kapat, receipt: 100 without VAT and 20 on top.
        Dim ads = Masa_Ac(609, pide:=True)
        Dim U As New ADISYON.Tahsilat2
        U.L_ANOSU.Text = ads
        U.SMASA.Tag = 609
        U.Show()
        ' The only button is the Pide line, 2 × 60. On a receipt its 100 net gets 20 VAT on top,
        ' giving 120.
        CType(U.ButMasaPan1.FLP.Controls(0), Button).PerformClick()
        U.TL_K1.PerformClick()
        U.Button1.PerformClick()
        Assert.Equal(120.0, D("SELECT a_tuttop AS d FROM tbl_001_01_stkcmas WHERE a_tur = 70 AND a_kdvtop = 20 AND a_id = " & Fatura(609)))
    End Sub

    ''' <summary>
    ''' Split payment from the table bill (Ayran, Ayran, Köfte) for a picked customer with 6 points
    ''' (2 points = 1 TL here): an Ayran by card with the bank's commission, the other by 3 TL of
    ''' points and 2 in cash, Köfte in cash on the user's register; the last group frees the table
    ''' and the table merged into it. The demo check counts stkhmas rows, so the rows of the other
    ''' tests are set aside for this test and put back after it.
    ''' </summary>
    <Fact>
    Public Sub Parcali_odeme_kart_puan_nakit_ve_demo_siniri()
        ' CREATE TABLE AS and generate_series are PostgreSQL. The Finally block empties stkhmas,
        ' refills it from this copy and drops the copy.
        SQL_KOS("CREATE TABLE odeme_yedek AS SELECT * FROM tbl_001_01_stkhmas")
        SQL_KOS("DELETE FROM tbl_001_01_stkhmas")
        ' 2 points = 1 TL, so Deniz's 6 points are worth 3 TL. That is why 4 TL is refused and 3
        ' accepted below.
        SQL_KOS("UPDATE tbl_001_psis SET a_puan = 2")
        Try
            Dim ads = Masa_Ac(606)
            ' A second Ayran makes the bill Köfte 20, Ayran 5 and Ayran 5, 30 in all. The three
            ' payments below add up to it: 5 + 5 + 20.
            ADISYON.Genel.AdsUrunEkle("", 606, 952, 1, 1, 5, "", "Masa", "", 0, 9, 0, 0, 0, 0, 0, ads)
            ' Table 610 is full and bound to the same bill number. After the merge row it must be
            ' freed together with 606.
            SQL_KOS("INSERT INTO tbl_001_men_masa (a_id, a_kod, a_adi, a_durum, a_sube, a_adsnosu) VALUES (610, 'M610', 'Masa', '" & XL_DOLU & "', 9, " & ads & ")")
            SQL_KOS("INSERT INTO tbl_001_men_masbir (a_amid, a_ymid) VALUES (606, 610)") ' table 610 merged into 606
            Dim S As New ADISYON.satis
            S.Show()
            ' The sales screen opens table 606. B_Parcali opens the split screen as a form owned
            ' by S, which the next line finds.
            S.Masa_Ac(606)
            S.B_Parcali.PerformClick()
            Dim F = S.OwnedForms.OfType(Of ADISYON.tahsilat).Single
            ' The last SQL error id is kept. If it is unchanged after the pick, no statement of
            ' the pick failed.
            Dim hata As String = X_SQL_HATASI.Hata_Id
            Musteri_Sec(F, "PictureBox3_Click", "Deniz")
            Assert.Equal(hata, X_SQL_HATASI.Hata_Id) ' the pick reads only columns the host has
            Assert.Equal(6.0, Val(F.Label60.Text))    ' the customer's balance
            Dim Son = Function() D("SELECT MAX(a_id) AS d FROM tbl_001_01_stkcmas WHERE a_tur = 10 AND a_cari_id = 954 AND a_ack LIKE '606 Nolu%'")
            F.DGV2.Item("a_sec", 1).Value = -1 ' Load put every line into the group: all but an Ayran back
            F.DGV2.Item("a_sec", 2).Value = -1
            F.Button2.PerformClick()
            Assert.Equal(0.0, D("SELECT COUNT(*) AS d FROM tbl_001_men_adisyong WHERE a_mid = 606 AND (a_durum = '" & XL_Kapanan & "' OR a_ktarih IS NOT NULL)")) ' back on the bill, not closed
            ' Eleven rows push stkhmas over the demo limit of ten records, so this payment must
            ' write no invoice. The next DELETE removes them again.
            SQL_KOS("INSERT INTO tbl_001_01_stkhmas (a_gc, a_tur, a_id) SELECT 'C', 99, g FROM generate_series(1, 11) g")
            F.Button4.PerformClick()           ' demo: "10 dan fazla kayıt eklenemez"
            Assert.Equal(0.0, Son())
            SQL_KOS("DELETE FROM tbl_001_01_stkhmas")
            F.ComboBox9.SelectedItem = "KREDİ KARTI TEK"
            F.ComboBox1.SelectedItem = "Kart Banka"
            ' Card payment of the one Ayran, 5. The bank's commission is written as a separate
            ' type 66 row.
            F.Button4.PerformClick()
            Assert.Equal(1.0, D("SELECT COUNT(*) AS d FROM tbl_001_01_stkcdet WHERE a_tur = 10 AND a_id = " & Son()))
            Assert.Equal(5.0, D("SELECT a_mebla AS d FROM tbl_001_01_nakitgc WHERE a_tur = 65 AND a_yertur = 10 AND a_banka_id = 9 AND a_yerid = " & Son()))
            Assert.Equal(0.2, D("SELECT a_mebla AS d FROM tbl_001_01_nakitgc WHERE a_tur = 66 AND a_banka_id = 9 AND a_yerid = " & Son())) ' (3 + 1) % of 5
            ' Marks the grid's first row, the Ayran, and Button1 moves it into the group.
            F.DGV1.Item("a_sec", 0).Value = -1 ' Ayran, not Köfte
            F.Button1.PerformClick()
            F.ComboBox9.SelectedItem = "PUAN İLE ÖDEME"
            F.ComboBox15.SelectedItem = "NAKİT"
            ' 4 TL in points would need 8 points, and Deniz has 6.
            F.TextBox23.Text = "4"
            F.Button11.PerformClick()
            Assert.True(F.GroupBox4.Visible)          ' 4 TL is more than the 6 points are worth
            F.TextBox23.Text = "3"
            F.Button11.PerformClick()
            Assert.False(F.GroupBox4.Visible)
            ' Pays the Ayran: 3 TL in points (all 6 points) and 2 in cash, the cash through the
            ' NAKİT choice on ComboBox15.
            F.Button4.PerformClick()
            Dim fat As Long = Son()
            Assert.Equal(5.0, D("SELECT a_tuttop AS d FROM tbl_001_01_stkcmas WHERE a_tur = 10 AND a_id = " & fat))
            Assert.Equal(3.0, D("SELECT a_mebla AS d FROM tbl_001_01_carihar WHERE a_tur = 23 AND a_islemno LIKE 'PÖ-%' AND a_yerid = " & fat))
            Assert.Equal(2.0, D("SELECT a_mebla AS d FROM tbl_001_01_nakitgc WHERE a_tur = 29 AND a_kasa_id = 1 AND a_yertur = 10 AND a_yerid = " & fat))
            Assert.Equal(6.0, D("SELECT a_hpuan AS d FROM tbl_001_puancari WHERE a_tip = 2 AND a_cid = 954 AND a_fatid = " & fat))
            ' She earns 1 point because Ayran paid with points earns 20 % (the tbl_001_puan row):
            ' 20 % of 5 = 1.
            Assert.Equal(1.0, D("SELECT a_kpuan AS d FROM tbl_001_puancari WHERE a_tip = 1 AND a_cid = 954 AND a_fatid = " & fat))
            Assert.Equal(1.0, Val(F.Label60.Text)) ' the balance left: 6 + 1 earned - 6 spent
            ' Köfte is still unpaid, so table 606 stays full.
            Assert.Equal(XL_DOLU, NULA(Ortam.Tablo("SELECT a_durum FROM tbl_001_men_masa WHERE a_id = 606"), 0, "a_durum"))
            ' The remaining Köfte goes into the group. Its 20 in cash closes the bill, frees 606
            ' and the merged 610, and sets the header to status 1.
            F.SEC()
            F.Button1.PerformClick()
            F.ComboBox9.SelectedItem = "NAKİT"
            F.Button4.PerformClick()
            Assert.Equal(20.0, D("SELECT a_mebla AS d FROM tbl_001_01_nakitgc WHERE a_tur = 29 AND a_kasa_id = 1 AND a_yertur = 10 AND a_yerid = " & Son()))
            Assert.Equal(2.0, D("SELECT COUNT(*) AS d FROM tbl_001_men_masa WHERE a_id IN (606, 610) AND a_durum = '" & XL_BOS & "'"))
            Assert.Equal(1.0, D("SELECT a_durum AS d FROM tbl_001_men_adisyonmas WHERE a_id = " & ads))
            ' After the last group the sales screen drops the bill number to "0".
            Assert.Equal("0", S.L_ANOSU.Text)
            S.Close()
            ' one Köfte of two paid: the other stays on the bill; Öde on the empty group does nothing;
            ' leaving the screen drops the group not paid
            Dim P = ADISYON.Genel.Parcali_Tahsilat(616, Masa_Ac(616, 1), 1)
            P.Show()
            P.Button10.PerformClick()
            P.Button2.PerformClick()
            ' The grid's DataTable is searched for the Köfte line (a_sid 951) so that the right
            ' row is marked, whatever its position.
            P.DGV1.Item("a_sec", CType(P.DGV1.DataSource, DataTable).Rows.IndexOf(CType(P.DGV1.DataSource, DataTable).Select("a_sid = 951")(0))).Value = -1
            ' Only 1 of the 2 Köfte is moved. After the cash payment the bill keeps a Köfte line
            ' of 1 × 10.
            P.TextBox1.Text = "1"
            P.Button1.PerformClick()
            P.ComboBox9.SelectedItem = "NAKİT"
            P.Button4.PerformClick()
            Assert.Equal({1.0, 10.0}, {"a_mik", "a_tut"}.Select(Function(k) D("SELECT " & k & " AS d FROM tbl_001_men_adisyon WHERE a_mid = 616 AND a_sid = 951")))
            ' The group is now empty, so this Öde does nothing.
            P.Button4.PerformClick()
            P.SEC()
            P.Button1.PerformClick()
            ' Button6 leaves the screen. The group not paid is put back: no close row stays
            ' without an invoice, and the bill again has two lines, Köfte and Ayran.
            P.Button6.PerformClick()
            Assert.Equal(0.0, D("SELECT COUNT(*) AS d FROM tbl_001_men_adskapat WHERE a_mid = 616 AND a_fatid IS NULL"))
            Assert.Equal(2.0, D("SELECT COUNT(*) AS d FROM tbl_001_men_adisyon WHERE a_mid = 616"))
            P.Dispose()
            ' A new bill for Deniz must show the 1 point left after the payment above.
            Dim T = ADISYON.Genel.Parcali_Tahsilat(611, Masa_Ac(611, 954), 954) ' the next bill of the customer
            T.Show()
            Assert.Equal(1.0, Val(T.Label60.Text))
            T.Dispose()
        Finally
            ' The point rate goes back to 1, and stkhmas regains the other tests' rows.
            SQL_KOS("UPDATE tbl_001_psis SET a_puan = 1")
            SQL_KOS("DELETE FROM tbl_001_01_stkhmas")
            SQL_KOS("INSERT INTO tbl_001_01_stkhmas SELECT * FROM odeme_yedek")
            SQL_KOS("DROP TABLE odeme_yedek")
        End Try
    End Sub

    <Fact>
    Public Sub Tahsilat_gider_ve_fire_kaydedilir()
        Dim C As New ADISYON.Cari_Tahsilat
        C.Show()
        Musteri_Sec(C, "LCari_Click")
        ' A 40 collection from Ali must produce a linked nakitgc row of 40.
        C.TTutar.TextBox1.Text = "40"
        C.Button1.PerformClick()
        Assert.Equal(40.0, D("SELECT N.a_mebla AS d FROM tbl_001_men_caritahsil T JOIN tbl_001_01_nakitgc N ON N.a_tur = T.a_tur AND N.a_id = T.a_id WHERE T.a_cid = 951"))
        Dim G As New ADISYON.Gider
        G.Show()
        ' T is given explicitly; see Musteri_Sec for why Cari_Tahsilat is named while G is a
        ' Gider.
        Musteri_Sec(Of ADISYON.Cari_Tahsilat)(G, "LCari_Click")
        G.TTutar.TextBox1.Text = "15"
        G.Button1.PerformClick()
        Assert.Equal(15.0, D("SELECT N.a_mebla AS d FROM tbl_001_men_gider G JOIN tbl_001_01_nakitgc N ON N.a_tur = G.a_ngc_tur AND N.a_id = G.a_ngc_id WHERE N.a_tur = 30 AND G.a_cid = 951"))
        Dim S As New ADISYON.STOK_ISLEM_C
        S.Show()
        S.CStok.SelectedValue = 952
        S.TMik.TextBox1.Text = "3"
        ' Depot 1's outflow for Ayran is read first. The waste of 3 must raise it by exactly 3 and
        ' write a type 52 line of 3.
        Dim once As Double = D("SELECT a_cikan AS d FROM tbl_001_stokdeg WHERE a_id = 952 AND a_ambid = 1")
        S.Button1.PerformClick()
        Assert.Equal(3.0, D("SELECT a_mik AS d FROM tbl_001_01_stkhdet WHERE a_tur = 52 AND a_stok_id = 952"))
        Assert.Equal(once + 3, D("SELECT a_cikan AS d FROM tbl_001_stokdeg WHERE a_id = 952 AND a_ambid = 1"))
    End Sub
End Class
