' Builds an end-of-day restaurant report for a date range and an optional branch. On load, the
' branch combo box gets an "all" entry with id 0 followed by each branch, and the current
' selection is kept in aa. Button1 runs a series of SQL queries over men_adskapat, deleted lines,
' payments, expenses and stock, and fills eleven DataTables. Two scratch tables, men_gtblsonfat
' and men_gtblson, are rebuilt for the current user on each run and read back within the same
' click. The tables and a report file name are then passed to an FR_Goster form shown inside
' Genel.F_Ana.
Imports eyaz.eyazdll4

Public Class Rapor_restorant2

    ''' <summary>
    ''' aa holds the CBLBidad item currently selected in ComboBox1, and Button1 reads its Idd as the
    ''' branch filter. It must be set before Button1 is clicked, which the Load handler ensures by
    ''' selecting index 0.
    ''' </summary>
    Public aa As CBLBidad

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' The steps run in a fixed order because later queries read scratch rows written by earlier
    ''' ones. men_gtblsonfat is refilled before fully paid invoices are removed from it and before
    ''' ACKTBL reads it. men_gtblson is refilled before ODMTBL reads it.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim SORGU As String = ""
        Dim TBLR As New DataTable
        Dim BNKTBL As New DataTable
        Dim KASTBL As New DataTable
        Dim BDTTBL As New DataTable
        Dim ADSTBL As New DataTable
        Dim GNLTBL As New DataTable
        Dim IPTTBL As New DataTable
        Dim TVZTBL As New DataTable
        Dim ACKTBL As New DataTable
        Dim PRSTBL As New DataTable
        Dim GDRTBL As New DataTable
        Dim ODMTBL As New DataTable
        Dim SATTBL As New DataTable
        Dim MIKTBL As New DataTable
        Dim MLYSTK As Boolean = False 'Mali Satış miktarları kullanılsın
        Dim i As Integer = 0
        Dim KGDIDD As Integer = 0
        Dim TARIH1 As String = ""
        Dim TARIH2 As String = ""
        Dim TARIH3 As String = ""
        Dim TARIH4 As String = ""
        Dim TIP As String = ""

        ' Dates are taken in the TarihUk form of the date boxes, with single quotes doubled
        ' because they are pasted inside quoted SQL literals. BETWEEN includes both end dates.
        TARIH1 = Replace(TbTarih1.TarihUk, "'", "''")
        TARIH2 = Replace(TbTarih2.TarihUk, "'", "''")
        ' Val turns the selected id string into a number. The "all" entry has id "0", and 0 turns
        ' off every branch condition below.
        KGDIDD = Microsoft.VisualBasic.Val(aa.Idd)

        'included or matches sale --- start
        SORGU = "DELETE FROM " & KUL.tfrm & "men_gtblsonfat" & " WHERE a_user = " & Val(KUL.KOD) & ""
        ' Scratch rows are keyed by the current user's code, so only this user's earlier rows are
        ' cleared. Without this step, the next loop would add a second copy of every invoice.
        SQL_KOS(SORGU, False)

        SORGU = ""
        ' Gives one row per distinct branch and invoice id among men_adskapat rows whose a_ktarih
        ' falls in the range. No branch filter is applied here; it is applied when the scratch
        ' table is read later.
        SORGU = "Select a_subeid, a_fatid"
        SORGU = SORGU & " FROM " & KUL.tfrm & "men_adskapat"
        SORGU = SORGU & " WHERE (a_ktarih BETWEEN '" & TARIH1 & "' AND '" & TARIH2 & "')"
        SORGU = SORGU & " GROUP BY a_fatid, a_subeid"
        TBLR = SQL_TABLO(SORGU, "T", False, False, False)

        ' Each pair becomes a scratch row with invoice type fixed at 10 and a_sira = i + 1. For
        ' example, the third pair gets a_sira 3, which is the key later used to delete single
        ' rows.
        For i = 0 To TBLR.Rows.Count - 1

            SORGU = ""
            SORGU = "INSERT INTO " & KUL.tfrm & "men_gtblsonfat (a_user, a_sira, a_sube, a_ftur, a_fid) "
            SORGU = SORGU & " VALUES "
            SORGU = SORGU & " ( "
            SORGU = SORGU & " " & Val(KUL.KOD) & ", "
            SORGU = SORGU & " " & i + 1 & ", "
            SORGU = SORGU & " " & NULN(TBLR, i, "a_subeid") & ", "
            SORGU = SORGU & " " & 10 & ", "
            SORGU = SORGU & " " & NULN(TBLR, i, "a_fatid") & " "
            SORGU = SORGU & " ) "
            SQL_KOS(SORGU, False)

        Next

        ' The inner query groups by invoice together with its SHM totals. An invoice with three
        ' lines and an a_tuttop of 150 therefore yields one row of 150, not three. The outer query
        ' then sums those per-invoice totals by branch into TVZTBL.
        SORGU = "SELECT     a_subeid, a_adi, SUM(a_isktop) AS isk_top, SUM(a_tuttop) AS tut_top"
        SORGU = SORGU & " FROM (SELECT " & KUL.tfrm & "men_adskapat.a_subeid, " & KUL.tfrm & "sube.a_adi, " & KUL.tfrm & "men_adskapat.a_fatid, SHM.a_isktop, SHM.a_tuttop"
        SORGU = SORGU & " FROM " & KUL.tfrm & "men_adskapat INNER JOIN"
        SORGU = SORGU & "  " & KUL.tper & "stkhmas AS SHM ON " & KUL.tfrm & "men_adskapat.a_fatid = SHM.a_id LEFT OUTER JOIN"
        SORGU = SORGU & " " & KUL.tfrm & "sube ON " & KUL.tfrm & "men_adskapat.a_subeid = " & KUL.tfrm & "sube.a_id"
        SORGU = SORGU & " WHERE (" & KUL.tfrm & "men_adskapat.a_ktarih BETWEEN '" & TARIH1 & "' AND '" & TARIH2 & "') AND (SHM.a_tur = 10)"
        If KGDIDD <> 0 Then
            SORGU = SORGU & " AND (" & KUL.tfrm & "men_adskapat.a_subeid = " & KGDIDD & ")"
        End If
        SORGU = SORGU & " GROUP BY " & KUL.tfrm & "men_adskapat.a_fatid, " & KUL.tfrm & "men_adskapat.a_subeid, " & KUL.tfrm & "sube.a_adi, SHM.a_isktop, SHM.a_tuttop) AS tablo"
        SORGU = SORGU & " GROUP BY a_subeid, a_adi"
        TVZTBL = SQL_TABLO(SORGU, "SATIS", True, True, True)

        'included or matches sale --- end

        'excluded or cross not includes sale --- start
        SORGU = ""
        ' Sums men_adskapat lines directly per branch and a_yer value. tut_top is each line's
        ' a_tut less its a_isktutar, so a line of 50 with a discount of 5 adds 45 to tut_top and 5
        ' to isk_top.
        SORGU = "SELECT AdsKapat.a_subeid, Sube.a_adi, AdsKapat.a_yer, SUM(AdsKapat.a_tut - AdsKapat.a_isktutar) AS tut_top, SUM(AdsKapat.a_isktutar) AS isk_top"
        SORGU = SORGU & " FROM " & KUL.tfrm & "men_adskapat AS AdsKapat LEFT OUTER JOIN"
        SORGU = SORGU & " " & KUL.tfrm & "sube AS Sube ON AdsKapat.a_subeid = Sube.a_id"
        SORGU = SORGU & " WHERE     (AdsKapat.a_ktarih BETWEEN '" & TARIH1 & "' AND '" & TARIH2 & "')"
        If KGDIDD <> 0 Then
            SORGU = SORGU & " AND (AdsKapat.a_subeid = " & KGDIDD & ")"
        End If
        SORGU = SORGU & " GROUP BY  AdsKapat.a_subeid, Sube.a_adi, AdsKapat.a_yer"
        ADSTBL = SQL_TABLO(SORGU, "SATIS", True, True, True)

        'excluded or cross not includes sale --- end

        'talep sorgulama ---- start
        SORGU = ""
        ' Totals a_mik per stock item for lines with a_satdurum 0, largest quantity first. The
        ' INNER join drops lines whose a_sid has no stok row.
        SORGU = "SELECT " & KUL.tfrm & "men_adskapat.a_sid, stok.a_kod, stok.a_adi, SUM(" & KUL.tfrm & "men_adskapat.a_mik) AS top_mik"
        SORGU = SORGU & " FROM " & KUL.tfrm & "men_adskapat INNER JOIN"
        SORGU = SORGU & " " & KUL.tfrm & "stok AS stok ON " & KUL.tfrm & "men_adskapat.a_sid = stok.a_id"
        SORGU = SORGU & " WHERE (" & KUL.tfrm & "men_adskapat.a_ksaat BETWEEN '" & TARIH1 & "' AND '" & TARIH2 & "')"
        If KGDIDD <> 0 Then
            SORGU = SORGU & " AND (" & KUL.tfrm & "men_adskapat.a_subeid = " & KGDIDD & ")"
        End If
        If MLYSTK = True Then
            SORGU = SORGU & " AND (" & KUL.tfrm & "men_adskapat.a_mali=1)"
        End If
        SORGU = SORGU & " AND  (" & KUL.tfrm & "men_adskapat.a_satdurum=0)"
        SORGU = SORGU & " GROUP BY " & KUL.tfrm & "men_adskapat.a_sid, stok.a_kod, stok.a_adi"
        SORGU = SORGU & " ORDER BY SUM(" & KUL.tfrm & "men_adskapat.a_mik) DESC"
        SATTBL = SQL_TABLO(SORGU, "SATIS", True, True, True)
        'talep sorgulama ---- end

        SORGU = "SELECT SIL.a_id, SIL.a_sirax, SIL.a_adno, SIL.a_cid, SIL.a_mid, SIL.a_sira, SIL.a_sid, SIL.a_mik, SIL.a_brf, SIL.a_tut, SIL.a_not, SIL.a_tarih, SIL.a_saat, "
        SORGU = SORGU & "  SIL.a_userid, SIL.a_sebepid, STK.a_adi AS STOK, STK.a_kod, USR.a_adi AS kullanici, SEBEP.a_adi AS NEDENACK,Sube.a_adi as a_subeadi ,"
        SORGU = SORGU & "  CASE SIL.a_adsyaz WHEN 0 THEN 'YAZDIRILMADI' WHEN 1 THEN 'YAZDIRILDI' END AS a_durum"
        SORGU = SORGU & " FROM " & KUL.tfrm & "men_silinen AS SIL LEFT OUTER JOIN"
        SORGU = SORGU & " " & KUL.tfrm & "men_iptal_neden AS SEBEP ON SIL.a_sebepid = SEBEP.a_id LEFT OUTER JOIN"

        SORGU = SORGU & " tbl_user AS USR ON SIL.a_userid = USR.a_id LEFT OUTER JOIN"

        SORGU = SORGU & " " & KUL.tfrm & "stok AS STK ON SIL.a_sid = STK.a_id LEFT OUTER JOIN"
        SORGU = SORGU & " " & KUL.tfrm & "sube AS Sube ON SIL.a_subeid = Sube.a_id"
        SORGU = SORGU & " WHERE (SIL.a_tarih BETWEEN '" & TARIH1 & "' AND '" & TARIH2 & "')"
        If KGDIDD <> 0 Then
            SORGU = SORGU & " AND (SIL.a_subeid = " & KGDIDD & ")"
        End If
        IPTTBL = SQL_TABLO(SORGU, "IPTAL", True, True, True)


        ' Clears this user's men_gtblson rows before they are refilled from faturakapat, so
        ' earlier runs leave no duplicates.
        SORGU = "DELETE FROM " & KUL.tfrm & "men_gtblson" & " WHERE a_user = " & Val(KUL.KOD) & ""
        SQL_KOS(SORGU, False)

        ' Takes every faturakapat row of type 10 whose invoice appears among the invoices closed
        ' in the range. An invoice paid in two parts gives two rows, and no branch filter applies
        ' yet.
        SORGU = "SELECT Fatura.a_subeid, Kapat.a_ftur, Kapat.a_fid, Kapat.a_evrak, Kapat.a_refid, Kapat.a_etur, Kapat.a_eid, Kapat.a_tutar"
        SORGU = SORGU & " FROM " & KUL.tper & "faturakapat AS Kapat INNER JOIN"
        SORGU = SORGU & " ("
        SORGU = SORGU & " SELECT a_subeid, a_fatid"
        SORGU = SORGU & " FROM " & KUL.tfrm & "men_adskapat"
        SORGU = SORGU & " WHERE (a_ktarih BETWEEN '" & TARIH1 & "' AND '" & TARIH2 & "')"
        SORGU = SORGU & " GROUP BY a_subeid, a_fatid "
        SORGU = SORGU & " )"
        SORGU = SORGU & " AS Fatura ON Kapat.a_fid = Fatura.a_fatid"
        SORGU = SORGU & " WHERE(Kapat.a_ftur = 10)"
        TBLR = SQL_TABLO(SORGU, "TAHSIL", True, True, True)

        For i = 0 To TBLR.Rows.Count - 1

            ' BNKTBL is reset for each row, so a row whose a_etur is neither 29 nor 65 does not
            ' carry the previous row's code and name.
            BNKTBL = New DataTable
            ' For a_etur 29, the a_refid is looked up in the kasa table; for 65, it is looked up
            ' in the banka table. Both results feed the same a_refkod and a_refadi columns.
            If NULN(TBLR, i, "a_etur") = 29 Then

                SORGU = ""
                SORGU = "SELECT a_id, a_kod, a_adi "
                SORGU = SORGU & " FROM " & KUL.tfrm & "kasa "
                SORGU = SORGU & " WHERE a_id = " & NULN(TBLR, i, "a_refid") & " "
                BNKTBL = SQL_TABLO(SORGU, "kasabanka", True, True, True)

            End If

            If NULN(TBLR, i, "a_etur") = 65 Then

                SORGU = ""
                SORGU = "SELECT a_id, a_kod, a_adi "
                SORGU = SORGU & " FROM " & KUL.tfrm & "banka "
                SORGU = SORGU & " WHERE a_id = " & NULN(TBLR, i, "a_refid") & " "
                BNKTBL = SQL_TABLO(SORGU, "kasabanka", True, True, True)

            End If

            SORGU = ""
            SORGU = "INSERT INTO " & KUL.tfrm & "men_gtblson (a_user, a_sira, a_sube, a_subead, a_ftur, a_fid, a_evrak, a_refid, a_etur, a_eid, a_tutar, a_refkod, a_refadi)"
            SORGU = SORGU & " VALUES "
            SORGU = SORGU & " ( "
            SORGU = SORGU & " " & Val(KUL.KOD) & ", "
            SORGU = SORGU & " " & i + 1 & ", "
            SORGU = SORGU & " " & NULN(TBLR, i, "a_subeid") & ", "
            ' The branch name is fetched per row with VT_BILGI, and its quotes are doubled before
            ' it is written as a literal.
            SORGU = SORGU & " '" & Replace(VT_BILGI(KUL.tfrm & "sube", "a_id", "a_adi", NULN(TBLR, i, "a_subeid")), "'", "''") & "', "
            SORGU = SORGU & " " & NULN(TBLR, i, "a_ftur") & ", "
            SORGU = SORGU & " " & NULN(TBLR, i, "a_fid") & ", "
            SORGU = SORGU & " '" & Replace(NULA(TBLR, i, "a_evrak"), "'", "''") & "', "
            SORGU = SORGU & " " & NULN(TBLR, i, "a_refid") & ", "
            SORGU = SORGU & " " & NULN(TBLR, i, "a_etur") & ", "
            SORGU = SORGU & " " & NULN(TBLR, i, "a_eid") & ", "
            SORGU = SORGU & " " & NULD(TBLR, i, "a_tutar") & ", "
            ' The code and name come from the first row of BNKTBL, which is the kasa or banka row
            ' found above.
            SORGU = SORGU & " '" & Replace(NULA(BNKTBL, 0, "a_kod"), "'", "''") & "', "
            SORGU = SORGU & " '" & Replace(NULA(BNKTBL, 0, "a_adi"), "'", "''") & "' "
            SORGU = SORGU & " ) "
            SQL_KOS(SORGU, False)

        Next

        'ödeme özeti alınacak
        SORGU = ""
        ' Reads back the payment rows just written. The branch filter is applied only here, so
        ' men_gtblson itself still holds every branch.
        SORGU = "SELECT a_user, a_sira, a_sube, a_subead, a_ftur, a_fid, a_evrak, a_refid, a_etur, a_eid, a_tutar, a_refkod, a_refadi"
        SORGU = SORGU & " FROM " & KUL.tfrm & "men_gtblson"
        SORGU = SORGU & " WHERE a_user = " & Val(KUL.KOD) & ""
        If KGDIDD <> 0 Then
            SORGU = SORGU & " AND (a_sube = " & KGDIDD & ")"
        End If
        ODMTBL = SQL_TABLO(SORGU, "ODEME", True, True, True)


        ' Totals per group of branch, a_master_id, table, a_yer, invoice and account. The LEFT
        ' joins keep lines with no matching account, table or branch, leaving those names NULL.
        ' Net and discount totals follow the same rule as ADSTBL.
        SORGU = "SELECT AdsKapat.a_subeid, Sube.a_adi AS sube, AdsKapat.a_master_id as a_adsnosu, Masa.a_adi AS masa, AdsKapat.a_yer, AdsKapat.a_fatid, cari.a_kod, cari.a_adi, cari.a_id, "
        SORGU = SORGU & " SUM(AdsKapat.a_tut - AdsKapat.a_isktutar) AS a_tuttop, SUM(AdsKapat.a_isktutar) AS a_isktop"
        SORGU = SORGU & " FROM " & KUL.tfrm & "men_adskapat AS AdsKapat LEFT OUTER JOIN"
        SORGU = SORGU & " " & KUL.tfrm & "cari AS cari ON AdsKapat.a_cid = cari.a_id LEFT OUTER JOIN"
        SORGU = SORGU & " " & KUL.tfrm & "men_masa AS Masa ON AdsKapat.a_mid = Masa.a_id LEFT OUTER JOIN"
        SORGU = SORGU & " " & KUL.tfrm & "sube AS Sube ON AdsKapat.a_subeid = Sube.a_id"
        SORGU = SORGU & " WHERE  (AdsKapat.a_ktarih BETWEEN '" & TARIH1 & "' AND '" & TARIH2 & "')"
        If KGDIDD <> 0 Then
            SORGU = SORGU & " AND (AdsKapat.a_subeid = " & KGDIDD & ")"
        End If
        SORGU = SORGU & "GROUP BY AdsKapat.a_subeid, Sube.a_adi, AdsKapat.a_master_id, Masa.a_adi, AdsKapat.a_yer, AdsKapat.a_fatid, cari.a_kod, cari.a_adi, cari.a_id"
        BDTTBL = SQL_TABLO(SORGU, "ACIK", True, True, True)


        SORGU = ""
        ' Finds scratch invoices whose summed payments equal the invoice total a_tuttop. A total
        ' of 100 paid as 60 and 40 sums to 100 and matches; with only 60 paid, it does not.
        ' Invoices with no faturakapat rows drop out of the INNER join and so never match.
        SORGU = "SELECT " & KUL.tfrm & "men_gtblsonfat.a_user, " & KUL.tfrm & "men_gtblsonfat.a_sira, " & KUL.tfrm & "men_gtblsonfat.a_ftur, " & KUL.tfrm & "men_gtblsonfat.a_fid, SHM.a_tuttop, SUM(FATKAP.a_tutar) AS Tahsil"
        SORGU = SORGU & " FROM "
        SORGU = SORGU & " " & KUL.tfrm & "men_gtblsonfat INNER JOIN"
        SORGU = SORGU & " " & KUL.tper & "faturakapat AS FATKAP ON " & KUL.tfrm & "men_gtblsonfat.a_ftur = FATKAP.a_ftur AND " & KUL.tfrm & "men_gtblsonfat.a_fid = FATKAP.a_fid INNER JOIN"
        SORGU = SORGU & " " & KUL.tper & "stkhmas AS SHM ON " & KUL.tfrm & "men_gtblsonfat.a_ftur = SHM.a_tur AND " & KUL.tfrm & "men_gtblsonfat.a_fid = SHM.a_id"
        SORGU = SORGU & " GROUP BY " & KUL.tfrm & "men_gtblsonfat.a_user, " & KUL.tfrm & "men_gtblsonfat.a_sira, " & KUL.tfrm & "men_gtblsonfat.a_ftur, " & KUL.tfrm & "men_gtblsonfat.a_fid, SHM.a_tuttop"
        SORGU = SORGU & " HAVING (" & KUL.tfrm & "men_gtblsonfat.a_user = " & Val(KUL.KOD) & ") AND (SUM(FATKAP.a_tutar) = SHM.a_tuttop)"
        TBLR = SQL_TABLO(SORGU, "T", False, False, False)

        ' Each matched invoice is deleted by its a_sira, so men_gtblsonfat keeps only invoices
        ' whose payments do not add up to their total.
        For i = 0 To TBLR.Rows.Count - 1

            SORGU = "DELETE FROM " & KUL.tfrm & "men_gtblsonfat" & " WHERE a_user = " & Val(KUL.KOD) & " and a_sira = " & NULN(TBLR, i, "a_sira") & ""
            SQL_KOS(SORGU, False)

        Next

        ' Lists the remaining invoices with account and branch names. faturakapat is LEFT joined
        ' here, so an invoice with no payment still appears with a NULL tahsilat. The INNER joins
        ' drop invoices without a matching cari or sube row.
        SORGU = "SELECT " & KUL.tfrm & "men_gtblsonfat.a_sube, " & KUL.tfrm & "men_gtblsonfat.a_ftur, " & KUL.tfrm & "men_gtblsonfat.a_fid, SHM.a_kod, SHM.a_bno, SHM.a_tarih, SHM.a_ack, SHM.a_isktop, SHM.a_tuttop, "
        SORGU = SORGU & " CARI.a_kod AS cari_kod, CARI.a_adi AS cari_adi, SUM(FATKAP.a_tutar) AS tahsilat, " & KUL.tfrm & "sube.a_adi AS Sube_Adi"
        SORGU = SORGU & " FROM "
        SORGU = SORGU & " " & KUL.tfrm & "men_gtblsonfat INNER JOIN"
        SORGU = SORGU & " " & KUL.tper & "stkhmas AS SHM ON " & KUL.tfrm & "men_gtblsonfat.a_ftur = SHM.a_tur AND " & KUL.tfrm & "men_gtblsonfat.a_fid = SHM.a_id INNER JOIN"
        SORGU = SORGU & " " & KUL.tfrm & "cari AS CARI ON SHM.a_cari_id = CARI.a_id INNER JOIN"
        SORGU = SORGU & " " & KUL.tfrm & "sube ON " & KUL.tfrm & "men_gtblsonfat.a_sube = " & KUL.tfrm & "sube.a_id LEFT OUTER JOIN"
        SORGU = SORGU & " " & KUL.tper & "faturakapat AS FATKAP ON " & KUL.tfrm & "men_gtblsonfat.a_ftur = FATKAP.a_ftur AND " & KUL.tfrm & "men_gtblsonfat.a_fid = FATKAP.a_fid"
        SORGU = SORGU & " WHERE(" & KUL.tfrm & "men_gtblsonfat.a_user = " & Val(KUL.KOD) & ")"
        If KGDIDD <> 0 Then
            SORGU = SORGU & " AND (" & KUL.tfrm & "men_gtblsonfat.a_sube = " & KGDIDD & ")"
        End If
        SORGU = SORGU & " GROUP BY " & KUL.tfrm & "men_gtblsonfat.a_sube, " & KUL.tfrm & "men_gtblsonfat.a_ftur, " & KUL.tfrm & "men_gtblsonfat.a_fid, SHM.a_kod, SHM.a_bno, SHM.a_tarih, SHM.a_ack, SHM.a_isktop, SHM.a_tuttop, CARI.a_kod, CARI.a_adi, " & KUL.tfrm & "sube.a_adi"
        ACKTBL = SQL_TABLO(SORGU, "ACIK", True, True, True)


        'personel alımları --- start
        SORGU = "SELECT " & KUL.tfrm & "men_adskapat.a_userid, tbl_user.a_adi, SUM(" & KUL.tfrm & "men_adskapat.a_tut) AS Toplam"
        ' Totals a_tut before discount per user over the range, for all branches, highest first.
        ' The LEFT join keeps lines whose user id has no tbl_user row.
        SORGU = SORGU & " FROM " & KUL.tfrm & "men_adskapat LEFT OUTER JOIN"
        SORGU = SORGU & " tbl_user ON " & KUL.tfrm & "men_adskapat.a_userid = tbl_user.a_id"
        SORGU = SORGU & " WHERE (" & KUL.tfrm & "men_adskapat.a_ktarih BETWEEN '" & TARIH1 & "' AND '" & TARIH2 & "')"
        SORGU = SORGU & " GROUP BY tbl_user.a_adi, " & KUL.tfrm & "men_adskapat.a_userid"
        SORGU = SORGU & " ORDER BY SUM(" & KUL.tfrm & "men_adskapat.a_tut) DESC"
        PRSTBL = SQL_TABLO(SORGU, "PERSONEL", True, True, True)
        'personel alımları --- end
        'Cari giderler--start
        SORGU = "SELECT     Men_Gider.a_tarih, Cari.a_adi, Kasa.a_adi AS a_kasa, Men_Gider.a_tutar, Men_Gider.a_aciklama"
        ' Only expenses dated within the selected date range are read. The
        ' INNER joins leave out any expense with no matching account or cash desk.
        SORGU = SORGU & " FROM " & KUL.tfrm & "men_gider AS Men_Gider INNER JOIN"
        SORGU = SORGU & " " & KUL.tfrm & "cari AS Cari ON Men_Gider.a_cid = Cari.a_id INNER JOIN"
        SORGU = SORGU & " " & KUL.tfrm & "kasa AS Kasa ON Men_Gider.a_kasa_id = Kasa.a_id"
        SORGU = SORGU & " WHERE (Men_Gider.a_tarih BETWEEN '" & TARIH1 & "' AND '" & TARIH2 & "')"
        ' No branch filter is applied to expenses, so the selected branch does not change this
        ' table.
        GDRTBL = SQL_TABLO(SORGU, "GIDER", True, True, True)
        'Cari giderler--end
        'yer gruba göre --- satış
        SORGU = ""
        ' Sums quantity per combination of the six stock group fields and a_yer over the range,
        ' across all branches.
        SORGU = "SELECT     stok.a_grup1, stok.a_grup2, stok.a_grup3, stok.a_grup4, stok.a_grup5, stok.a_grup6, SUM(men_adskapat.a_mik) AS a_topmik, men_adskapat.a_yer"
        SORGU = SORGU & " FROM " & KUL.tfrm & "men_adskapat AS men_adskapat INNER JOIN"
        SORGU = SORGU & " " & KUL.tfrm & "stok AS stok ON men_adskapat.a_sid = stok.a_id"
        SORGU = SORGU & " WHERE (men_adskapat.a_ktarih BETWEEN '" & TARIH1 & "' AND '" & TARIH2 & "')"
        SORGU = SORGU & " GROUP BY stok.a_grup1, stok.a_grup2, stok.a_grup3, stok.a_grup4, stok.a_grup5, stok.a_grup6, men_adskapat.a_yer"
        GNLTBL = SQL_TABLO(SORGU, "GIDER", True, True, True)


        'ürünlerin adisyondaki miktarları-start 
        SORGU = ""
        ' Gives the same per-item quantity totals as SATTBL, but for a_satdurum 1 and 2. Because
        ' a_satdurum is grouped on, an item sold under both statuses yields two rows.
        SORGU = "SELECT " & KUL.tfrm & "men_adskapat.a_satdurum," & KUL.tfrm & "men_adskapat.a_sid, stok.a_kod, stok.a_adi, SUM(" & KUL.tfrm & "men_adskapat.a_mik) AS top_mik"
        SORGU = SORGU & " FROM " & KUL.tfrm & "men_adskapat INNER JOIN"
        SORGU = SORGU & " " & KUL.tfrm & "stok AS stok ON " & KUL.tfrm & "men_adskapat.a_sid = stok.a_id"
        SORGU = SORGU & " WHERE (" & KUL.tfrm & "men_adskapat.a_ksaat BETWEEN '" & TARIH1 & "' AND '" & TARIH2 & "')"
        If KGDIDD <> 0 Then
            SORGU = SORGU & " AND (" & KUL.tfrm & "men_adskapat.a_subeid = " & KGDIDD & ")"
        End If
        If MLYSTK = True Then
            SORGU = SORGU & " AND (" & KUL.tfrm & "men_adskapat.a_mali=1)"
        End If
        SORGU = SORGU & " AND  (" & KUL.tfrm & "men_adskapat.a_satdurum IN(1,2))"
        SORGU = SORGU & " GROUP BY " & KUL.tfrm & "men_adskapat.a_sid, stok.a_kod, stok.a_adi, " & KUL.tfrm & "men_adskapat.a_satdurum"
        SORGU = SORGU & " ORDER BY SUM(" & KUL.tfrm & "men_adskapat.a_mik) DESC"
        MIKTBL = SQL_TABLO(SORGU, "SATIS", True, True, True)
        'ürünlerin adisyondaki miktarları-end


        Dim FR As New FR_Goster
        ' Each table goes into its own R_VERI slot, together with the res_resgunsonu.frx file name
        ' and an empty R_SQL.
        FR.R_TUR = "DATA10"
        FR.R_DOSYA = "res_resgunsonu.frx"
        FR.R_VERI = TVZTBL
        FR.R_VERI1 = ADSTBL
        FR.R_VERI2 = SATTBL
        FR.R_VERI3 = IPTTBL
        FR.R_VERI4 = ODMTBL
        FR.R_VERI5 = ACKTBL
        FR.R_VERI6 = BDTTBL
        FR.R_VERI7 = PRSTBL 'PERSONEL
        FR.R_VERI8 = GDRTBL
        FR.R_VERI9 = GNLTBL
        FR.R_VERI10 = MIKTBL
        FR.R_SQL = ""
        FR.AutoSize = True
        FR.MdiParent = Genel.F_Ana
        FR.Show()

        FARE(Me, 0)
    End Sub

    ''' <summary>
    ''' Sets both date boxes to TTAR.TARIH() and fills ComboBox1 before Lisan_Yukle is applied to
    ''' the form.
    ''' </summary>
    Private Sub Rapor_restorant2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim SORGU As String = ""
        Dim i As Integer = 0
        Dim TBLL As New DataTable
        TbTarih1.TextBox1.Text = TTAR.TARIH()
        TbTarih2.TextBox1.Text = TTAR.TARIH()

        SORGU = "SELECT a_id, a_adi from " & KUL.tfrm & "sube"
        TBLL = SQL_TABLO(SORGU, "sube", True, True, True)

        ' Index 0 is the "all" entry with id "0", which Button1 reads as no branch filter. Its
        ' label is passed through Sozlukde_Bul with L_LISAN.
        ComboBox1.Items.Add(New CBLBidad("0", Sozlukde_Bul("Tümü...", L_LISAN)))
        ' The loop counts from 1 and reads row i - 1. With no branches, only the "all" entry is
        ' added.
        For i = 1 To TBLL.Rows.Count
            ComboBox1.Items.Add(New CBLBidad(NULN(TBLL, i - 1, "a_id"), NULA(TBLL, i - 1, "a_adi")))
        Next

        ' Selecting index 0 raises SelectedIndexChanged, which sets aa. Without this, aa would
        ' stay Nothing until the user picks an entry.
        ComboBox1.SelectedIndex = 0

        Lisan_Yukle(B_PRJ, Me)

    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' Every item added in Load is a CBLBidad, so the Object returned by Items converts to aa's
        ' type.
        aa = ComboBox1.Items(ComboBox1.SelectedIndex)
    End Sub

    ''' <summary>
    ''' Pairs an id string with a display name for ComboBox1. ToString returns the name, which the
    ''' combo box shows, while Idd carries the id that Button1 reads.
    ''' </summary>
    Public Class CBLBidad
        Private id As String
        Private ad As String

        Public Sub New(ByVal idd As String, ByVal Add As String)
            id = idd
            ad = Add
        End Sub

        Public ReadOnly Property Idd() As String
            Get
                Return id
            End Get
        End Property

        Public ReadOnly Property Add() As String
            Get
                Return ad
            End Get
        End Property

        Public Overrides Function ToString() As String
            Return ad
        End Function

    End Class


End Class
