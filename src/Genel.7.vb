' These routines move invoice and puan data between the database and two outputs: a report viewer
' and a device on a serial port. Every query is built by concatenating parameters into SQL text,
' with table names prefixed by KUL.tfrm or KUL.tper. Reads go through SQL_TABLO and the
' NULD/NULN/NULA accessors, and writes go through SQL_KOS. Puan_Ile_Odeme writes the a_tip = 2
' puancari rows whose a_hpuan sum Puan_Bas later reports as Kullanilan_Puan. The three serial
' routines share SERI_PORT, SERI_HIZ and SERI_SURE and send amounts scaled by 100.
Imports System.IO.Ports
Imports System.Threading
Imports eyaz
Imports eyaz.eyazdll4

Partial Module Genel

    ''' <summary>
    ''' Runs four independent queries and passes the resulting tables to an FR_Goster viewer with
    ''' the r_fat_puan.frx report. The caller supplies the puan figures, which are echoed back as
    ''' constant columns; only the used amount is read from the database.
    ''' </summary>
    Public Sub Puan_Bas(FTUR As Integer, FID As Long, GecmisPuan As Double, SimdiKazanilan As Double, ToplamPuan As Double, PuanTL As Double, YazDurum As Boolean, CariIDD As Long)
        Dim SQL As String = ""
        Dim PUANT As DataTable = New DataTable

        Dim CARIP As DataTable = New DataTable
        Dim CARIP1 As DataTable = New DataTable
        Dim CARIT As DataTable = New DataTable
        Dim CARID As DataTable = New DataTable

        SQL = ""
        SQL = "SELECT     SUM(a_hpuan) AS a_hpuan"
        SQL += " FROM " & KUL.tfrm & "puancari"
        SQL += " WHERE     (a_fattur = " & FTUR & ") AND (a_fatid = " & FID & ") "
        SQL += " AND (a_tip = 2) AND (a_cid=" & CariIDD & ")"
        ' SUM with no GROUP BY always returns exactly one row, even when no a_tip = 2 rows match,
        ' so row 0 exists for the NULD reads below; in the no-match case its value is NULL.
        PUANT = SQL_TABLO(SQL, "T", False, False, False)

        SQL = ""
        SQL = "SELECT   a_id, a_kod, a_adi, a_aadi, a_ilgili, a_unvan1, a_unvan2, a_fadres1, a_fadres2, a_fadres3, a_ftel, a_ffax, a_fgsm, a_fsehir, a_femail, a_fweb, a_sadres1, a_sadres2, "
        SQL += " a_sadres3, a_stel, a_sfax, a_sgsm, a_ssehir, a_semail, a_sweb, a_vn, a_vd, a_htur, a_hgrp, a_risklim, a_risk, a_iskmeb, a_iskoran, a_ack, a_barkod, a_cuser, "
        SQL += " a_cdate, a_ctime, a_muser, a_mdate, a_mtime, a_abakiye, a_bbakiye, a_bakiye, a_bakiyetur, a_bloke, a_ack2, a_grup1, a_grup2, a_grup3, a_issicno, a_issicaltar, "
        SQL += " a_hpid, a_hpidsat, a_vguna, a_vguns, a_puan, a_fistel1, a_fistel2, a_fgsm2, a_perid, a_dborc, a_dalacak, a_seviye, a_sevnot, a_dborcvadetar, a_dalacakvadetar, "
        SQL += " a_ayvadeor, a_akpas, a_kef1_tck, a_kef1_adi, a_kef1_tlf, a_kef1_gsm, a_kef1_adr1, a_kef1_adr2, a_kef1_adr3, a_kef1_baba, a_kef1_ana, a_kef1_dyer, a_kef1_dtar, "
        SQL += " a_kef2_tck, a_kef2_adi, a_kef2_tlf, a_kef2_gsm, a_kef2_adr1, a_kef2_adr2, a_kef2_adr3, a_kef2_baba, a_kef2_ana, a_kef2_dyer, a_kef2_dtar, a_aonk, a_aon, a_son, "
        SQL += " a_sonk, a_ogrup1, a_ogrup2, a_ogrup3, a_ogrup4, a_fpkod, a_fulke, a_spkod, a_sulke, a_resim, "
        ' The caller's figures become literal constant columns, so the report receives them on the
        ' same row as the cari fields.
        SQL += " " & GecmisPuan & " As Gecmis_Puan,  "
        SQL += " " & SimdiKazanilan & " As Simdi_Kazan_Puan,  "
        SQL += " " & ToplamPuan & " As Toplam_Puan,  "
        SQL += " " & NULD(PUANT, 0, "a_hpuan") & " As Kullanilan_Puan,  "
        ' The & operator binds more loosely than -, so the subtraction runs in VB before
        ' concatenation; for example ToplamPuan 150 with a used sum of 40 embeds 110 as
        ' Kalan_Puani.
        SQL += " " & ToplamPuan - NULD(PUANT, 0, "a_hpuan") & " As Kalan_Puani,  "
        SQL += " " & PuanTL & " As Puan_TL  "
        SQL += " FROM " & KUL.tfrm & "cari"
        SQL += " WHERE(a_id = " & CariIDD & ")"
        ' The result is filtered to CariIDD only, so it carries that account's fields plus the six
        ' computed columns.
        CARIP = SQL_TABLO(SQL, "VERI", True, True, True)


        SQL = ""
        ' This SELECT has no FROM clause, so it always yields exactly one row of constants,
        ' whether or not the cari row exists; Kalan_Puani is not repeated here.
        SQL = "SELECT "
        SQL += " " & GecmisPuan & " As Gecmis_Puan,  "
        SQL += " " & SimdiKazanilan & " As Simdi_Kazan_Puan,  "
        SQL += " " & ToplamPuan & " As Toplam_Puan,  "
        SQL += " " & NULD(PUANT, 0, "a_hpuan") & " As Kullanilan_Puan,  "
        SQL += " " & PuanTL & " As Puan_TL  "
        CARIP1 = SQL_TABLO(SQL, "VERI", True, True, True)

        SQL = ""
        ' Invoice header for type FTUR and id FID. The inner join to ambar means a header whose
        ' a_ambar_id has no matching warehouse returns no row.
        SQL = "SELECT    SCM.a_tur, SCM.a_id, SCM.a_kod, SCM.a_bno, SCM.a_ack, SCM.a_tarih, SCM.a_irsaliye, SCM.a_irsaliyetar, SCM.a_vadetarihi, SCM.a_cari_id, SCM.a_ambar_id, "
        SQL += " SCM.a_oplan_id, SCM.a_giskonto, SCM.a_isktop, SCM.a_kdvtop, SCM.a_otvtop, SCM.a_tuttop, SCM.a_cuser, SCM.a_cdate, SCM.a_ctime, SCM.a_muser, "
        SQL += " SCM.a_mdate, SCM.a_mtime, SCM.a_bloke, SCM.a_kesin, SCM.a_ciktur, SCM.a_fcari, SCM.a_fadres1, SCM.a_fadres2, SCM.a_fvno, SCM.a_fvda, SCM.a_ka, "
        SQL += " SCM.a_personel, SCM.a_fattur, SCM.a_katur, SCM.a_kayer, SCM.a_taksay, SCM.a_komtut, SCM.a_dkatur, SCM.a_dkayer, SCM.a_dtaksay, SCM.a_harpuan, "
        SQL += " SCM.a_kdvtevora, SCM.a_kdvtevtut, SCM.a_indirtop, SCM.a_masraftop, SCM.a_kdvyuv, SCM.a_yer, SCM.a_yerid, SCM.a_yertur, SCM.a_oivt, SCM.a_adresid, "
        SQL += " SCM.a_sipno, SCM.a_did, SCM.a_dtut, SCM.a_dkur, SCM.a_kalisktop, DEP.a_kod AS Depo_kodu, DEP.a_adi AS Depo_Adi"
        SQL += " FROM "
        SQL += " " & KUL.tper & "stkcmas AS SCM INNER JOIN"
        SQL += " " & KUL.tfrm & "ambar AS DEP ON SCM.a_ambar_id = DEP.a_id"
        SQL += " WHERE (SCM.a_tur = " & FTUR & ") AND (SCM.a_id = " & FID & ")"
        CARID = SQL_TABLO(SQL, "VERI", True, True, True)

        SQL = ""
        ' Detail lines for the same invoice. The inner join drops lines whose stock record is
        ' missing, while the left joins keep lines without a publisher or author, leaving the
        ' Yayin_* and Yazar_* columns NULL. Expr1 to Expr3 rename the stok columns that share
        ' names with stkcdet columns.
        SQL = "SELECT     SCD.a_tur, SCD.a_id, SCD.a_sira, SCD.a_tarih, SCD.a_cari_id, SCD.a_stok_id, SCD.a_ambar_id, SCD.a_mik, SCD.a_brmfiy, SCD.a_kdv, SCD.a_kdvtut, SCD.a_isk, "
        SQL += " SCD.a_isk1, SCD.a_isk2, SCD.a_isktut, SCD.a_otv, SCD.a_otvtut, SCD.a_tutar, SCD.a_ack, SCD.a_durum, SCD.a_perid, SCD.a_atar, SCD.a_bloke, SCD.a_kesin, "
        SQL += " SCD.a_did, SCD.a_dtut, SCD.a_dkur, SCD.a_indirim, SCD.a_masraf, SCD.a_isk3, SCD.a_isk4, SCD.a_isk5, SCD.a_masmer, SCD.a_masyer, SCD.a_fatfiyat, "
        SQL += " SCD.a_fateh, SCD.a_fattur, SCD.a_fatid, SCD.a_sbrm, SCD.a_sbrmcrp, SCD.a_sbrmmik, SCD.a_sbrmfiy, SCD.a_oivy, SCD.a_oivt, SCD.a_gsisko, SCD.a_gsiskt, "
        SQL += " STK.a_kod, STK.a_adi, STK.a_aadi, STK.a_birim, STK.a_tur AS Expr1, STK.a_ekod, STK.a_eadi, STK.a_okod, STK.a_barkod, STK.a_1birim, STK.a_1brmcar, "
        SQL += " STK.a_2birim, STK.a_2brmcar, STK.a_alkdvor, STK.a_sakdvor, STK.a_aisk, STK.a_sisk, STK.a_acik, STK.a_giren, STK.a_cikan, STK.a_kalan, STK.a_afiyat, "
        SQL += " STK.a_sfiyat, STK.a_flkul, STK.a_afliste, STK.a_sfliste, STK.a_cuser, STK.a_cdate, STK.a_ctime, STK.a_muser, STK.a_mdate, STK.a_mtime, STK.a_bloke AS Expr2, "
        SQL += " STK.a_grup1, STK.a_grup2, STK.a_grup3, STK.a_aon, STK.a_son, STK.a_afkurid, STK.a_sfkurid, STK.a_fcarp, STK.a_yazar, STK.a_yayinevi, STK.a_malim, "
        SQL += " STK.a_muretim_giris, STK.a_malim_iade, STK.a_mdiger_giris, STK.a_malim_indirim, STK.a_msatis, STK.a_msarf, STK.a_mfire, STK.a_msatis_iade, "
        SQL += " STK.a_msatis_indirim, STK.a_mdiger_cikis, STK.a_otvid, STK.a_kresim, STK.a_bresim, STK.a_ofiyat1, STK.a_ofiyat2, STK.a_ofiyat3, STK.a_ofiyat4, STK.a_ofiyat5, "
        SQL += " STK.a_ofiyat6, STK.a_ofkurid1, STK.a_ofkurid2, STK.a_ofkurid3, STK.a_ofkurid4, STK.a_ofkurid5, STK.a_ofkurid6, STK.a_puan, STK.a_tplu, STK.a_ykasa, STK.a_bartip, "
        SQL += " STK.a_marka, STK.a_model, STK.a_raf, STK.a_grup4, STK.a_grup5, STK.a_grup6, STK.a_intpfiyat, STK.a_intvfiyat, STK.a_akpas, STK.a_pesfkurid, STK.a_vadfkurid, "
        SQL += " STK.a_mailkgilkc, STK.a_mailkgilkctar, STK.a_masongilkc, STK.a_masongilkctar, STK.a_mayuragort, STK.a_mayuragorttar, STK.a_1brmbar, STK.a_1brmfiy, "
        SQL += " STK.a_1brmkurid, STK.a_2brmbar, STK.a_2brmfiy, STK.a_2brmkurid, STK.a_oivy AS Expr3, STK.a_mauretim, STK.a_mauretimtar, STK.a_xen, STK.a_xboy, "
        SQL += " STK.a_xyuk, STK.a_xagir, STK.a_xrenk, STK.a_xursur, STK.a_resim, STK.a_selo, STK.a_kdvdh, YAZ.a_id AS Yazar_Id, YAZ.a_kod AS Yazar_Kod, YAZ.a_adi AS Yazar_Adi, "
        SQL += " YAY.a_id AS Yayin_Id, YAY.a_kod AS Yayin_Kod, YAY.a_adi AS Yayin_Adi"
        SQL += " FROM "
        SQL += " " & KUL.tper & "stkcdet AS SCD INNER JOIN"
        SQL += " " & KUL.tfrm & "stok AS STK ON SCD.a_stok_id = STK.a_id LEFT OUTER JOIN"
        SQL += " " & KUL.tfrm & "yayinevi AS YAY ON STK.a_yayinevi = YAY.a_id LEFT OUTER JOIN"
        SQL += " " & KUL.tfrm & "yazar AS YAZ ON STK.a_yazar = YAZ.a_id"
        SQL += " WHERE (SCD.a_tur = " & FTUR & ") AND (SCD.a_id = " & FID & ")"
        CARIT = SQL_TABLO(SQL, "VERI", True, True, True)

        Dim efrm As New FR_Goster
        efrm.R_TUR = "DATA4"
        efrm.R_DOSYA = "r_fat_puan.frx"
        efrm.R_VERI = CARIP
        efrm.R_VERI1 = CARIP1
        efrm.R_VERI2 = CARID
        efrm.R_VERI3 = CARIT
        ' The flag is inverted on the way through: YazDurum True sets R_YAZDIR False, and False
        ' sets it True.
        If YazDurum = True Then
            efrm.R_YAZDIR = False
        Else
            efrm.R_YAZDIR = True
        End If
        efrm.R_SQL = ""
        efrm.Show()

    End Sub
    ''' <summary>
    ''' Performs three writes in order: a ledger voucher through Dekont_Ekle, an invoice-closing row
    ''' that references the voucher id, and a puancari row recording the spent amount. Each write is
    ''' a separate call with nothing shown grouping them.
    ''' </summary>
    Public Sub Puan_Ile_Odeme(CariIDD As Long, OdemeTut As Double, TUR As Integer, ID As Long, FatTutar As Double, PPUAN As Double, OdemeTarih As String)
        Dim FOSIRA As Long = 0
        Dim DID As Long = 0

        Dim SQLKOMUT As String = ""
        Dim TAHSID As DataTable
        Dim CARIPID As DataTable = New DataTable
        Dim PCSIRA As Long = 0

        Dim TRS As TERS_ISLEM = New TERS_ISLEM
        Dim Efis As XCari.XCari_Hesap_Dekontlari = New XCari.XCari_Hesap_Dekontlari

        ' Currency id 0 with rate 1 makes V13_Dovtut equal to the payment amount, and the due date
        ' is set to the payment date.
        Efis.V01_Cari_Id = CariIDD
        Efis.V02_IslemNosu = ""
        Efis.V03_BelgeNosu = ""
        Efis.V04_RefId = 0
        Efis.V05_Tarihi = OdemeTarih
        Efis.V06_Aciklama = "Puan İle Ödeme"
        Efis.V07_Tutar = OdemeTut
        Efis.V08_IslemYeri = "CARI"
        Efis.V09_YerTur = 0
        Efis.V10_YerId = 0
        Efis.V11_Dovid = 0
        Efis.V12_Dovkur = 1
        Efis.V13_Dovtut = OdemeTut
        Efis.V14_MasMer = 0
        Efis.V14_MasYer = 0
        Efis.V15_SubeId = 0
        Efis.V16_VadeTarihi = OdemeTarih

        ' DID is the id returned for the new voucher. The same 23 is written below as a_etur, so
        ' the pair a_etur and a_eid on the closing row points back to this voucher.
        DID = Efis.Dekont_Ekle(23)

        SQLKOMUT = ""
        SQLKOMUT = "SELECT MAX(a_sira) AS EB"
        SQLKOMUT += " FROM " & KUL.tper & "faturakapat"
        SQLKOMUT += " WHERE(a_ftur = " & TUR & ") AND (a_fid = " & ID & ")"
        TAHSID = SQL_TABLO(SQLKOMUT, "T", False, False, False)
        ' The next sequence number is counted per invoice (a_ftur, a_fid). For example, existing
        ' rows 1 to 3 give FOSIRA 4.
        FOSIRA = NULN(TAHSID, 0, "EB") + 1

        SQLKOMUT = "INSERT INTO " & KUL.tper & "faturakapat (a_ftur, a_fid, a_sira, a_evrak, a_refid, a_etur, a_eid, a_cstur, a_masterid, a_cihazid, a_tarih, a_ack, a_tutar)"
        SQLKOMUT += " VALUES "
        SQLKOMUT += " ( "
        SQLKOMUT += " " & TUR & ", "
        SQLKOMUT += " " & ID & ", "
        SQLKOMUT += " " & FOSIRA & ", "
        SQLKOMUT += " N'Puan Tahsilat', "
        ' a_refid takes KUL.ID_KASA rather than any value passed in by the caller.
        SQLKOMUT += " " & KUL.ID_KASA & ", "
        SQLKOMUT += " " & 23 & ", "
        SQLKOMUT += " " & DID & ", "
        SQLKOMUT += " '" & "" & "', "
        SQLKOMUT += " " & 0 & ", "
        SQLKOMUT += " " & 0 & ", "
        ' The date is converted with TTAR.TR2UK and has its single quotes doubled before being
        ' embedded in the SQL literal.
        SQLKOMUT += " '" & Replace(TTAR.TR2UK(OdemeTarih), "'", "''") & "' , "
        SQLKOMUT += " N'Puan Tahsilat Fatura İçin', "
        SQLKOMUT += " " & OdemeTut & " "
        SQLKOMUT += " ) "
        SQL_KOS(SQLKOMUT, False)

        SQLKOMUT = ""
        SQLKOMUT = "SELECT MAX(a_sira) AS sira"
        SQLKOMUT += " FROM " & KUL.tfrm & "puancari"
        ' This sequence is counted per account across all invoices, because the filter uses only
        ' a_cid and a_tip, unlike the per-invoice faturakapat sequence above.
        SQLKOMUT += " WHERE (a_cid = " & CariIDD & " ) AND (a_tip = 2)"
        CARIPID = SQL_TABLO(SQLKOMUT, "T", False, False, False)
        If CARIPID.Rows.Count > 0 Then
            PCSIRA = NULN(CARIPID, 0, "sira")
        End If
        ' An empty result or a zero maximum starts the sequence at 1; otherwise it continues, so a
        ' maximum of 5 gives 6.
        If PCSIRA = 0 Then
            PCSIRA = 1
        Else
            PCSIRA = PCSIRA + 1
        End If

        SQLKOMUT = ""
        SQLKOMUT = "INSERT INTO " & KUL.tfrm & "puancari"
        SQLKOMUT += " (a_cid, a_tip, a_sira, a_fattur, a_fatid, a_fattar, a_fattutar, a_fatodtur, a_kpuan, a_hpuan, a_kytl, a_hytl) "
        SQLKOMUT += " Select "
        SQLKOMUT += " " & CariIDD & " as a_cid,"
        SQLKOMUT += " 2 as a_tip,"
        SQLKOMUT += " " & PCSIRA & " as a_sira,"
        SQLKOMUT += " " & TUR & " as a_fattur,"
        SQLKOMUT += " " & ID & " as a_fatid,"
        SQLKOMUT += " N'" & Replace(TTAR.TR2UK(OdemeTarih), "'", "''") & "' as a_fattar,"
        SQLKOMUT += " " & FatTutar & " as a_fattutar,"
        SQLKOMUT += " 0 as a_fatodtur,"
        SQLKOMUT += " 0 as a_kpuan,"
        ' a_hpuan stores the payment scaled by PPUAN, and a_hytl keeps the unscaled amount. For
        ' example, 20 paid with PPUAN 5 records 100, which Puan_Bas later sums for this invoice
        ' and account.
        SQLKOMUT += " " & OdemeTut * PPUAN & " as a_hpuan,"
        SQLKOMUT += " 0 as a_kytl,"
        SQLKOMUT += " " & OdemeTut & " as a_hytl;"
        SQL_KOS(SQLKOMUT, False)

    End Sub
    ''' <summary>
    ''' Reads the per-barcode quantity and amount totals of a type-10 document and returns early
    ''' when there are no lines or the total is 700 or more. Otherwise, for each barcode it repeats,
    ''' once per unit: send the barcode, wait, log it, send the unit price in hundredths, wait, log
    ''' it.
    ''' </summary>
    Public Sub Hugine_Yolla(IDD As Double, FIS_NO As Long)
        Dim SK, I As Integer
        Dim FIY As Double = 0
        Dim STRSK As String
        Dim BK As Integer = 0
        Dim SQL As String = ""
        Dim BCKT As DataTable = New DataTable
        Dim TTL As Double = 0
        Dim BARKOD As String

        SQL = ""
        ' Grouping by barcode merges separate lines that share a barcode into a single quantity
        ' and amount.
        SQL = "SELECT   STKHDET.a_id,  STOK.a_barkod, SUM(STKHDET.a_mik) As a_mik , SUM(STKHDET.a_tutar) As a_tutar "
        SQL += " FROM   "
        SQL += " " & KUL.tper & "stkhdet AS STKHDET INNER JOIN"
        SQL += " " & KUL.tfrm & "stok AS STOK ON STKHDET.a_stok_id = STOK.a_id"
        SQL += " WHERE  (STKHDET.a_tur = 10 ) AND (STKHDET.a_id = " & IDD & ")"
        SQL += " GROUP BY STKHDET.a_id,STOK.a_barkod  "
        BCKT = SQL_TABLO(SQL, "T", False, False, False)

        If BCKT.Rows.Count = 0 Then
            Exit Sub
        End If

        For I = 0 To BCKT.Rows.Count - 1
            TTL = TTL + NULD(BCKT, I, "a_tutar")
        Next

        ' The check runs before the port is touched, so a total of 699.99 is sent while 700 exits
        ' without opening anything.
        If TTL >= 700 Then
            Exit Sub
        End If

        Dim port As New SerialPort

        port.PortName = SERI_PORT
        port.BaudRate = SERI_HIZ
        ' The port is set to 8 data bits, no parity, one stop bit and no handshake, with DTR and
        ' RTS off. The infinite timeouts mean a stalled write blocks indefinitely.
        port.DataBits = 8
        ' DiscardNull, ParityReplace and ReceivedBytesThreshold stay at their defaults (False, 63
        ' "?", 1): Mono's SerialPort does not implement setting them.
        port.DtrEnable = False
        port.Handshake = Handshake.None
        port.Parity = Parity.None
        port.ReadBufferSize = 4096
        port.ReadTimeout = System.IO.Ports.SerialPort.InfiniteTimeout
        port.RtsEnable = False
        port.StopBits = StopBits.One
        port.WriteBufferSize = 2048
        port.WriteTimeout = System.IO.Ports.SerialPort.InfiniteTimeout
        ' Open sits outside the Try, so an open failure propagates without reaching Close; after
        ' opening, the Finally closes the port even if a write or log insert throws.
        port.Open()
        Try


        For I = 0 To BCKT.Rows.Count - 1
            BARKOD = NULA(BCKT, I, "a_barkod")
            If Trim(BARKOD) = "" Then Continue For
            If NULD(BCKT, I, "a_tutar") > 0 Then
                ' CInt rounds half to even, so a quantity of 2.5 repeats twice, 3.5 four times,
                ' and 0.4 not at all.
                For BK = 1 To CInt(NULD(BCKT, I, "a_mik"))
                    If NULD(BCKT, I, "a_mik") = 0 Then Exit For
                    port.WriteLine(BARKOD)
                    ' Waits SERI_SURE milliseconds after each write; the same value is stored in
                    ' the log's a_sure column.
                    System.Threading.Thread.Sleep(SERI_SURE)
                    'BARGLOG ekleme kod
                    SQL = ""
                    SQL = "INSERT INTO " + KUL.tfrm + "men_HgnLog"
                    SQL += " (a_veri"
                    SQL += " ,a_date"
                    SQL += " ,a_tip"
                    SQL += " ,a_sure "
                    SQL += " ,a_fid  "
                    SQL += " ,a_adsno)"
                    SQL += " VALUES("
                    ' Quotes in the barcode are doubled so the N'' literal stays intact.
                    SQL += " N'" & Replace(BARKOD, "'", "''") & "',"
                    SQL += " GetDate() ,"
                    SQL += " N'B' ,"
                    SQL += " " & SERI_SURE & " ,"
                    ' a_fid receives the document's a_id, which is IDD, and a_adsno receives
                    ' FIS_NO.
                    SQL += " " & NULD(BCKT, I, "a_id") & ","
                    SQL += " " & FIS_NO & ")"
                    SQL_KOS(SQL, False)

                    ' Inside the loop CInt(a_mik) is at least 1, so the divisor is never zero. For
                    ' example, 25.50 over a quantity of 3 gives 8.5, then 850.
                    FIY = NULD(BCKT, I, "a_tutar") / (CInt(NULD(BCKT, I, "a_mik")))
                    FIY = FIY * 100
                    SK = CInt(FIY)
                    ' Str prefixes a space to non-negative numbers, so " 850" is both sent and
                    ' logged. WriteLine appends the port's NewLine after each value.
                    STRSK = Str(SK)

                    port.WriteLine(STRSK)
                    System.Threading.Thread.Sleep(SERI_SURE)

                    'BARGLOG ekleme kod
                    SQL = ""
                    SQL = "INSERT INTO " + KUL.tfrm + "men_HgnLog"
                    SQL += " (a_veri"
                    SQL += " ,a_date"
                    SQL += " ,a_tip"
                    SQL += " ,a_sure "
                    SQL += " ,a_fid  "
                    SQL += " ,a_adsno)"
                    SQL += " VALUES("
                    SQL += " N'" & STRSK & "',"
                    SQL += " GetDate() ,"
                    SQL += " N'T' ,"
                    SQL += " " & SERI_SURE & " ,"
                    SQL += " " & NULD(BCKT, I, "a_id") & ","
                    SQL += " " & FIS_NO & ")"
                    SQL_KOS(SQL, False)

                Next
            End If

        Next

        Finally
            port.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Sends, for each distinct a_ykasa code of a document, the code followed by its summed amount
    ''' in hundredths. HAVING keeps only groups with a positive sum, and blank codes are skipped.
    ''' </summary>
    Public Sub SeriKasaYazdir(TUR As Long, ID As Long)
        Dim I, SK As Integer
        Dim FIY As Double = 0
        Dim STRFIY As String


        Dim SQL As String
        Dim BILGI As DataTable = New DataTable
        Dim BRM As String = ""

        Dim port As New SerialPort

        port.PortName = SERI_PORT
        port.BaudRate = SERI_HIZ
        port.DataBits = 8
        ' DiscardNull, ParityReplace and ReceivedBytesThreshold stay at their defaults (False, 63
        ' "?", 1): Mono's SerialPort does not implement setting them.
        port.DtrEnable = False
        port.Handshake = Handshake.None
        port.Parity = Parity.None
        port.ReadBufferSize = 4096
        port.ReadTimeout = SerialPort.InfiniteTimeout
        port.RtsEnable = False
        port.StopBits = StopBits.One
        port.WriteBufferSize = 2048
        port.WriteTimeout = SerialPort.InfiniteTimeout
        ' Unlike Hugine_Yolla, the port is opened before the query runs, so it opens even when no
        ' group qualifies.
        port.Open()
        Try

        SQL = ""
        SQL = "SELECT Stok.a_ykasa, SUM(DET.a_tutar) AS a_tutar"
        SQL += " FROM   "
        SQL += " " & KUL.tper & "stkhdet AS DET INNER JOIN"
        SQL += " " & KUL.tfrm & "stok AS Stok ON DET.a_stok_id = Stok.a_id"
        SQL += " WHERE  (DET.a_tur = " & TUR & ") AND (DET.a_id = " & ID & ")"
        SQL += " GROUP BY Stok.a_ykasa"
        SQL += " HAVING (SUM(DET.a_tutar) > 0)"
        BILGI = SQL_TABLO(SQL, "T", False, False, False)

        For I = 0 To BILGI.Rows.Count - 1
            BRM = NULA(BILGI, I, "a_ykasa")
            If Trim(BRM) = "" Then Continue For
            If NULD(BILGI, I, "a_tutar") > 0 Then
                port.WriteLine(BRM)
                System.Threading.Thread.Sleep(SERI_SURE)

                FIY = NULD(BILGI, I, "a_tutar")
                ' Scaling then CInt rounds half to even: a sum of 12.345 becomes 1234.5, then
                ' 1234; Str then adds a leading space.
                FIY = FIY * 100

                SK = CInt(FIY)
                STRFIY = Str(SK)

                port.WriteLine(STRFIY)
                System.Threading.Thread.Sleep(SERI_SURE)

            End If

        Next

        Finally
            port.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Builds a single comma-separated line from the same per-a_ykasa totals and writes it in one
    ''' call. Each item is "32", a five-character code, a five-character amount and a trailing "0".
    ''' </summary>
    Public Function Speedy_Yolla(Tur As Long, ID As Long) As Boolean
        Dim I As Integer

        Dim SQL As String
        Dim BILGI As DataTable = New DataTable

        Dim port As New SerialPort

        port.PortName = SERI_PORT
        port.BaudRate = SERI_HIZ
        port.DataBits = 8
        ' DiscardNull, ParityReplace and ReceivedBytesThreshold stay at their defaults (False, 63
        ' "?", 1): Mono's SerialPort does not implement setting them.
        port.DtrEnable = False
        port.Handshake = Handshake.None
        port.Parity = Parity.None
        port.ReadBufferSize = 4096
        port.ReadTimeout = SerialPort.InfiniteTimeout
        port.RtsEnable = False
        port.StopBits = StopBits.One
        port.WriteBufferSize = 2048
        ' The port is configured here but opened only inside the Try below, after the line has
        ' been built.
        port.WriteTimeout = SerialPort.InfiniteTimeout

        SQL = ""
        SQL = "SELECT Stok.a_ykasa, SUM(DET.a_tutar) AS a_tutar"
        SQL += " FROM   "
        SQL += " " & KUL.tper & "stkhdet AS DET INNER JOIN"
        SQL += " " & KUL.tfrm & "stok AS Stok ON DET.a_stok_id = Stok.a_id"
        SQL += " WHERE  (DET.a_tur = " & Tur & ") AND (DET.a_id = " & ID & ")"
        SQL += " GROUP BY Stok.a_ykasa"
        SQL += " HAVING (SUM(DET.a_tutar) > 0)"
        BILGI = SQL_TABLO(SQL, "T", False, False, False)

        Dim islem As String = ""
        Dim islem2 As String = ""
        Dim islemk As String = ""

        For I = 0 To BILGI.Rows.Count - 1
            If Trim(NULA(BILGI, I, "a_ykasa")) = "" Then Continue For
            If NULD(BILGI, I, "a_tutar") > 0 Then
                islemk = Trim(NULA(BILGI, I, "a_ykasa"))
                ' The kurus result is scaled by 100 and formatted with Str; Trim removes the space
                ' Str adds.
                islem2 = Trim(Str(kurus(NULD(BILGI, I, "a_tutar"), 2) * 100))
                ' Values shorter than five characters are left-padded with zeros, and longer ones
                ' are kept whole, so an item can exceed its usual width. For example, code "7"
                ' with amount "1250" yields the item "3200007012500".
                If Len(islemk) < 5 Then islemk = New String("0"c, 5 - Len(islemk)) + islemk
                If Len(islem2) < 5 Then islem2 = New String("0"c, 5 - Len(islem2)) + islem2
                ' Only the first item goes in without a leading comma, so items are separated, not
                ' terminated.
                If islem = "" Then
                    islem = "32" + islemk + islem2 + "0"
                Else
                    islem += ",32" + islemk + islem2 + "0"
                End If

            End If

        Next
        ' An exception from Open or WriteLine is shown through MKUTU and not rethrown. With no
        ' qualifying rows, islem is empty and only the newline is written.
        Try
            port.Open()
            port.WriteLine(islem)
            port.Close()
        Catch ex As Exception
            MKUTU("Hata : " & ex.Message, "T", "Hata")
        End Try
        ' The function returns True on every path, including after a caught error.
        Return True

    End Function


End Module
