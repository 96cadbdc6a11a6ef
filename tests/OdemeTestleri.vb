Imports Xunit
Imports eyaz.eyazdll4

''' <summary>Payments: closing a bill by amount, by products and split; points; invoice cancel; collections, expenses, waste.</summary>
Public Class OdemeTestleri
    Private Shared Hazir As Boolean

    Public Sub New()
        Ortam.Baslat()
        If Hazir Then Return
        Hazir = True
        SQL_KOS("INSERT INTO tbl_001_stok (a_id, a_kod, a_adi, a_birim, a_sfiyat, a_sakdvor, a_puan) VALUES (951, 'O01', 'Köfte', 'AD', 10, 0, 10), (952, 'O02', 'Ayran', 'AD', 5, 0, 10)")
        SQL_KOS("INSERT INTO tbl_001_cari (a_id, a_kod, a_adi) VALUES (951, 'C951', 'Ali')")
        SQL_KOS("INSERT INTO tbl_001_cari (a_id, a_kod, a_adi) SELECT 1, '1', 'Perakende' WHERE NOT EXISTS (SELECT 1 FROM tbl_001_cari WHERE a_id = 1)")
        SQL_KOS("INSERT INTO tbl_001_sube (a_id, a_kod, a_adi) VALUES (9, '9', 'Teras')")
        SQL_KOS("INSERT INTO tbl_001_ambar (a_id, a_kod, a_adi, a_subeid) VALUES (9, 9, 'Zeytin Depo', 9)")
        SQL_KOS("INSERT INTO tbl_001_psis (a_durum, a_puan, a_ytl) VALUES ('5478520', 1, 1)")
    End Sub

    Private Shared Function D(sql As String) As Double
        Return NULD(Ortam.Tablo(sql), 0, "d")
    End Function

    ''' <summary>The invoice that closed the lines of a table.</summary>
    Private Shared Function Fatura(masa As Long) As Long
        Return D("SELECT MAX(a_fatid) AS d FROM tbl_001_men_adskapat WHERE a_mid = " & masa)
    End Function

    ''' <summary>Table Masa with an open bill: Köfte 2 × 10 and Ayran 1 × 5 (25). Returns the bill id.</summary>
    Private Shared Function Masa_Ac(masa As Long, Optional cari As Long = 0) As Long
        Dim A As New ADISYON.Genel.Adisyon_Fisleri With {.Kayit_Masa_Id = masa, .Kayit_Sube_Id = 9, .Kayit_Kullanici_Bilgisi = 1, .Kayit_Cari_Id = cari, .Kayit_Tarihi = TTAR.TARIH, .Kayit_Saati = TTAR.SAAT}
        Dim ads As Long = A.Ekle()
        SQL_KOS("DELETE FROM tbl_001_men_masa WHERE a_id = " & masa)
        SQL_KOS("INSERT INTO tbl_001_men_masa (a_id, a_kod, a_adi, a_durum, a_sube, a_adsnosu, a_cariid) VALUES (" & masa & ", 'M" & masa & "', 'Masa', '" & XL_DOLU & "', 9, " & ads & ", " & cari & ")")
        ADISYON.Genel.AdsUrunEkle("", masa, 951, 2, 1, 10, "", "Masa", "", cari, 9, 0, 0, 0, 0, 0, ads)
        ADISYON.Genel.AdsUrunEkle("", masa, 952, 1, 1, 5, "", "Masa", "", cari, 9, 0, 0, 0, 0, 0, ads)
        Return ads
    End Function

    ''' <summary>Tutar_Kapat as the bill screen opens it.</summary>
    Private Shared Function Tutar(masa As Long, ads As Long, Optional cari As Long = 0) As ADISYON.Tutar_Kapat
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
        F.TL_K1.PerformClick()
        F.Button1.PerformClick()
        Dim fat As Long = Fatura(601)
        Assert.NotEqual(0L, fat)
        Assert.Equal(25.0, D("SELECT a_tuttop AS d FROM tbl_001_01_stkhmas WHERE a_tur = 70 AND a_id = " & fat))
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
        F.Button1.PerformClick()   ' nothing paid: "25 TL Daha Tahsilat Yapılmalı."
        Assert.Equal(0L, Fatura(602))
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
        Assert.Equal(2, F.ButMasaPan1.FLP.Controls.Count)
        CType(F.ButMasaPan1.FLP.Controls(0), Button).PerformClick()   ' Köfte 2 × 10
        Assert.Equal(20.0, Val(V_SIL(F.Label25.Text)))
        F.TL_K1.PerformClick()
        F.Button1.PerformClick()
        Assert.Equal(20.0, D("SELECT SUM(a_tut) AS d FROM tbl_001_men_adskapat WHERE a_mid = 603"))
        Assert.Equal(1.0, D("SELECT COUNT(*) AS d FROM tbl_001_men_adisyon WHERE a_mid = 603 AND a_sid = 952"))
        Assert.Equal(0.0, D("SELECT COUNT(*) AS d FROM tbl_001_men_adisyong WHERE a_mid = 603"))
        Assert.Equal(XL_DOLU, NULA(Ortam.Tablo("SELECT a_durum FROM tbl_001_men_masa WHERE a_id = 603"), 0, "a_durum"))
        ' the rest by amount
        Dim T = Tutar(603, ads)
        Assert.Equal(5.0, Val(V_SIL(T.Label25.Text)))
        T.TL_K1.PerformClick()
        T.Button1.PerformClick()
        Assert.Equal(XL_BOS, NULA(Ortam.Tablo("SELECT a_durum FROM tbl_001_men_masa WHERE a_id = 603"), 0, "a_durum"))
    End Sub

    <Fact>
    Public Sub Puan_kazanilir_ve_harcanir()
        Dim ads = Masa_Ac(604, 951)
        Dim F = Tutar(604, ads, 951)
        F.TL_K1.PerformClick()
        F.Button1.PerformClick()
        Dim kazanilan As Double = ADISYON.Genel.PUAN_BUL(951)
        Assert.Equal(2.5, kazanilan)   ' 10 % of 25
        ads = Masa_Ac(604, 951)
        F = Tutar(604, ads, 951)
        F.SimpleButton4.PerformClick()
        F.SimpleButton3.PerformClick()   ' the points (2.5) into TPuan
        F.TL_K1.PerformClick()
        F.Button1.PerformClick()
        Assert.Equal(2.5, D("SELECT SUM(a_hpuan) AS d FROM tbl_001_puancari WHERE a_cid = 951 AND a_tip = 2"))
        Assert.Equal(22.5, D("SELECT SUM(a_mebla) AS d FROM tbl_001_01_nakitgc WHERE a_tur = 29 AND a_cari_id = 951 AND a_mebla = 22.5"))
    End Sub

    <Fact>
    Public Sub Fatura_iptali_fislerini_geri_alir()
        Dim ads = Masa_Ac(605)
        Dim F = Tutar(605, ads)
        F.TL_K1.PerformClick()
        F.Button1.PerformClick()
        Dim fat As Long = Fatura(605)
        Dim fis As Long = D("SELECT a_eid AS d FROM tbl_001_01_faturakapat WHERE a_ftur = 70 AND a_fid = " & fat)
        Dim stok As Double = D("SELECT a_cikan AS d FROM tbl_001_stok WHERE a_id = 951")
        ADISYON.Genel.FaturaIptalEt(70, fat)
        Assert.Equal(0.0, D("SELECT COUNT(*) AS d FROM tbl_001_01_nakitgc WHERE a_tur = 29 AND a_id = " & fis))
        Assert.Equal(0.0, D("SELECT COUNT(*) AS d FROM tbl_001_01_faturakapat WHERE a_ftur = 70 AND a_fid = " & fat))
        Assert.Equal(0.0, D("SELECT COUNT(*) AS d FROM tbl_001_01_stkcmas WHERE a_tur = 70 AND a_id = " & fat))
        Assert.Equal(0.0, D("SELECT COUNT(*) AS d FROM tbl_001_01_stkhmas WHERE a_tur = 70 AND a_id = " & fat))
        Assert.Equal(stok - 2, D("SELECT a_cikan AS d FROM tbl_001_stok WHERE a_id = 951"))
    End Sub

    ''' <summary>
    ''' Split payment: Ayran alone, then the rest. The demo check counts stkhmas rows, so the rows of
    ''' the other tests are set aside for this test and put back after it.
    ''' </summary>
    <Fact>
    Public Sub Parcali_odeme_ve_demo_siniri()
        SQL_KOS("CREATE TABLE odeme_yedek AS SELECT * FROM tbl_001_01_stkhmas")
        SQL_KOS("DELETE FROM tbl_001_01_stkhmas")
        Try
            Dim ads = Masa_Ac(606)
            Dim F = ADISYON.Genel.Parcali_Tahsilat(606, ads, 1)
            F.Show()
            F.DGV2.Item("a_sec", 1).Value = -1 ' Load put every line into the group: Köfte back
            F.Button2.PerformClick()
            F.Button4.PerformClick()
            Assert.Equal(5.0, D("SELECT a_tuttop AS d FROM tbl_001_01_stkcmas WHERE a_tur = 10 AND a_cari_id = 1 AND a_ack LIKE '606 Nolu%'"))
            Assert.Equal(1.0, D("SELECT COUNT(*) AS d FROM tbl_001_men_adisyon WHERE a_mid = 606"))
            SQL_KOS("INSERT INTO tbl_001_01_stkhmas (a_gc, a_tur, a_id) SELECT 'C', 99, g FROM generate_series(1, 11) g")
            F.SEC()
            F.Button1.PerformClick()
            F.Button4.PerformClick()           ' demo: "10 dan fazla kayıt eklenemez"
            Assert.Equal(1.0, D("SELECT COUNT(*) AS d FROM tbl_001_01_stkcmas WHERE a_ack LIKE '606 Nolu%'"))
            Assert.Equal(1.0, D("SELECT COUNT(*) AS d FROM tbl_001_men_adisyon WHERE a_mid = 606"))
        Finally
            SQL_KOS("DELETE FROM tbl_001_01_stkhmas")
            SQL_KOS("INSERT INTO tbl_001_01_stkhmas SELECT * FROM odeme_yedek")
            SQL_KOS("DROP TABLE odeme_yedek")
        End Try
    End Sub

    <Fact>
    Public Sub Tahsilat_gider_ve_fire_kaydedilir()
        Dim C As New ADISYON.Cari_Tahsilat
        C.Show()
        C.LCari.Tag = 951
        C.TTutar.TextBox1.Text = "40"
        C.Button1.PerformClick()
        Assert.Equal(40.0, D("SELECT N.a_mebla AS d FROM tbl_001_men_caritahsil T JOIN tbl_001_01_nakitgc N ON N.a_tur = T.a_tur AND N.a_id = T.a_id WHERE T.a_cid = 951"))
        Dim G As New ADISYON.Gider
        G.Show()
        G.LCari.Tag = 951
        G.TTutar.TextBox1.Text = "15"
        G.Button1.PerformClick()
        Assert.Equal(15.0, D("SELECT N.a_mebla AS d FROM tbl_001_men_gider G JOIN tbl_001_01_nakitgc N ON N.a_tur = G.a_ngc_tur AND N.a_id = G.a_ngc_id WHERE N.a_tur = 30 AND G.a_cid = 951"))
        Dim S As New ADISYON.STOK_ISLEM_C
        S.Show()
        S.CStok.SelectedValue = 952
        S.TMik.TextBox1.Text = "3"
        Dim once As Double = D("SELECT a_cikan AS d FROM tbl_001_stokdeg WHERE a_id = 952 AND a_ambid = 1")
        S.Button1.PerformClick()
        Assert.Equal(3.0, D("SELECT a_mik AS d FROM tbl_001_01_stkhdet WHERE a_tur = 52 AND a_stok_id = 952"))
        Assert.Equal(once + 3, D("SELECT a_cikan AS d FROM tbl_001_stokdeg WHERE a_id = 952 AND a_ambid = 1"))
    End Sub
End Class
