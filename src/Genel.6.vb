' Adds order lines to a table's ticket in men_adisyon and keeps a customer's loyalty points in
' puancari. AdsUrunEkle and AdsMenuEkle both load the master ticket through
' Adisyon_Fisleri.Bul_Id, check its status and take the next line number as MAX(a_sira)+1 for the
' table before inserting through SQL_KOS. The point helpers form a chain: Puan_Hesapla or
' PUAN_DUZELT turn line totals into points, PUAN_KAYIT writes or removes a puancari row, and
' PUAN_BUL reads the balance back. The module-level Dokun_Sat flag is read and cleared by
' AdsUrunEkle, and every query uses the KUL.tfrm table prefix except the stkhdet read, which uses
' KUL.tper.
Imports System.Data.Common
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports eyaz.eyazdll4
Imports System.Runtime.InteropServices
Imports ADISYON.Helper
Imports DevExpress.CodeParser
Imports System.Net.Mail
Imports System.Data.SqlClient
Imports System.Windows
Imports DevExpress.XtraBars.Docking2010
Imports DevExpress.XtraCharts
Imports DevExpress.Data.Filtering.Helpers
Imports AxCIDV5CALLERIDLib


Partial Module Genel

    ''' <summary>
    ''' Inserts one product line into the ticket given by MasterID for table MasaId, deriving
    ''' quantity, line total, line number and the Yildiz marker before building a single INSERT
    ''' statement.
    ''' </summary>
    Sub AdsUrunEkle(Yildiz As String, MasaId As Long, StokID As Long, Adet As Integer, Porsiyon As Double _
                    , BrmFiy As Double, UrunNot As String, Modul As String, UrunDurum As String, CariID As Long _
                    , Subeid As Long, MutfakID As Long, SatDurum As Integer, IskOran As Double, IskTutar As Double, RezervasyonID As Long, MasterID As Long)


        Dim SIRA As Long
        Dim SQL As String
        Dim DT As New DataTable
        Dim DT2 As New DataTable
        Dim MIKTAR As Double = 0

        ' A zero Adet or Porsiyon is read as 1, so MIKTAR cannot become zero by omission; for
        ' example Adet 0 and Porsiyon 0.5 give Adet 1 and MIKTAR 0.5.
        If (Adet = 0) Then
            Adet = 1
        End If

        If (Porsiyon = 0) Then
            Porsiyon = 1
        End If

        ' MIKTAR is also the multiplier for the stored line total; for example 3 × 0.5 gives 1.5.
        MIKTAR = Adet * Porsiyon

        ' When Dokun_Sat is set, the stock card is loaded and, if its bar type equals the
        ' dictionary lookup of "TERAZİ" in the current language, the line is stored with quantity
        ' 0, portion 0 and count 1, so its total is also 0.
        If Dokun_Sat = True Then
            eyaz.eyazdll4.ST_KART.BUL(StokID)

            If eyaz.eyazdll4.ST_KART.SKART.S103_a_bartip = eyaz.eyazdll4.Sozlukde_Bul("TERAZİ", eyaz.eyazdll4.L_LISAN) Then
                MIKTAR = 0
                Adet = 1
                Porsiyon = 0
            End If
        End If

        ' Cleared before the ticket checks below, so the flag affects only this one call even when
        ' the call exits without inserting.
        Dokun_Sat = False


        ' A "*" marker is dropped when the men_urunmutfak row for this kitchen and stock has a
        ' nonzero a_noprn; any other Yildiz value is stored unchanged.
        If (Yildiz = "*") Then
            SQL = "SELECT a_mid, a_sid, a_noprn"
            SQL = SQL & " FROM " & eyaz.eyazdll4.KUL.tfrm & "men_urunmutfak"
            SQL = SQL & " WHERE (a_mid = " & MutfakID & ") AND (a_sid = " & StokID & ")"
            DT2 = eyaz.eyazdll4.SQL_TABLO(SQL, "T", False, False, False)
            If eyaz.eyazdll4.NULN(DT2, 0, "a_noprn") <> 0 Then
                Yildiz = ""
            End If
        End If
        Dim CL_Adisyon As New Genel.Adisyon_Fisleri
        ' Nothing is inserted unless the master ticket exists and its Kayit_Durum_Bilgisi is at
        ' most 1; otherwise a message box is shown and the sub returns.
        If CL_Adisyon.Bul_Id(MasterID) = False Then
            Call eyaz.eyazdll4.MKUTU("Adisyon fişi bulunamıyor.", "T", "Hata")
            Exit Sub
        End If
        If CL_Adisyon.Kayit_Durum_Bilgisi > 1 Then
            Call eyaz.eyazdll4.MKUTU("Adisyon fişinin durumu kapalı.", "T", "Hata")
            Exit Sub
        End If

        SQL = ""
        SQL = "SELECT MAX(a_sira) as EB"
        SQL = SQL & " FROM " & eyaz.eyazdll4.KUL.tfrm & "men_adisyon"
        SQL = SQL & " WHERE a_mid=" & MasaId
        DT = eyaz.eyazdll4.SQL_TABLO(SQL, "DT2", False, False, False)

        SIRA = eyaz.eyazdll4.NULD(DT, 0, "EB") + 1

        SQL = ""
        SQL = "INSERT INTO " & eyaz.eyazdll4.KUL.tfrm & "men_adisyon"
        SQL = SQL & " (a_yildiz, a_mid, a_sira, a_sid, a_adet, a_porsiyon, a_mik, a_brf, a_tut, a_tarih, a_saat, a_userid, a_not, a_durum, "
        SQL = SQL & " a_yer, a_cid, a_subeid, a_mutfakid, a_rezervasyonid, a_satdurum, a_iskoran, a_isktutar, a_master_id, a_mali )"
        SQL = SQL & " VALUES ("
        SQL = SQL & " '" & Replace(Yildiz, "'", "''") & "', "
        SQL = SQL & " " & MasaId & ", "
        SQL = SQL & " " & SIRA & ", "
        SQL = SQL & " " & StokID & ", "
        SQL = SQL & " " & Adet & ", "
        SQL = SQL & " " & Porsiyon & ", "
        SQL = SQL & " " & MIKTAR & ", "
        SQL = SQL & " " & BrmFiy & ", "
        ' a_tut is MIKTAR × BrmFiy with no discount applied; for example 1.5 × 40 = 60, while
        ' IskOran and IskTutar are stored in their own columns.
        SQL = SQL & " " & MIKTAR * BrmFiy & ", "
        ' The date comes from TTAR.TARIH through TTAR.TR2UK, the time from the clock, and the user
        ' ID from Val(KUL.KOD), so a non-numeric code is stored as 0.
        SQL = SQL & " '" & TTAR.TR2UK(TTAR.TARIH) & "', "
        SQL = SQL & " '" & Now.ToLongTimeString & "', "
        SQL = SQL & " " & Val(KUL.KOD) & ","
        SQL = SQL & " '" & Replace(UrunNot, "'", "''") & "',"
        SQL = SQL & " '" & Replace(UrunDurum, "'", "''") & "',"
        SQL = SQL & " '" & Replace(Modul, "'", "''") & "',"
        SQL = SQL & " " & CariID & ", "
        SQL = SQL & " " & Subeid & ", "
        SQL = SQL & " " & MutfakID & " ,"
        SQL = SQL & " " & RezervasyonID & " ,"
        SQL = SQL & " " & SatDurum & " ,"
        SQL = SQL & " " & IskOran & " ,"
        SQL = SQL & " " & IskTutar & ", "
        SQL = SQL & " " & MasterID & " ,"
        SQL = SQL & "    0   "
        SQL = SQL & " )"
        eyaz.eyazdll4.SQL_KOS(SQL, False)
    End Sub

    ''' <summary>
    ''' Balance = earned points (tip 1, a_kpuan) minus spent points (tip 2, a_hpuan) minus cancelled
    ''' points (tip 3, read from a_kpuan); for example 500 − (120 + 30) = 350.
    ''' </summary>
    Public Function PUAN_BUL(CID As Long) As Double
        Dim SQL As String = ""
        Dim DT As New DataTable
        Dim KPuan As Double = 0
        Dim HPuan As Double = 0
        Dim IptalPuan As Double = 0

        SQL = ""
        SQL = SQL & " SELECT SUM(a_kpuan) AS kpuan"
        SQL = SQL & " FROM " & eyaz.eyazdll4.KUL.tfrm & "puancari"
        SQL = SQL & " WHERE (a_cid = " & CID & ") AND (a_tip = 1)"
        DT = eyaz.eyazdll4.SQL_TABLO(SQL, "T", False, False, False)
        ' The Else branch gives 0 only when the query returns no rows at all.
        If DT.Rows.Count > 0 Then
            KPuan = eyaz.eyazdll4.NULD(DT, 0, "kpuan")
        Else
            KPuan = 0
        End If


        SQL = ""
        SQL = SQL & " SELECT SUM(a_hpuan) AS hpuan"
        SQL = SQL & " FROM " & eyaz.eyazdll4.KUL.tfrm & "puancari"
        SQL = SQL & " WHERE (a_cid = " & CID & ") AND (a_tip = 2)"
        DT = eyaz.eyazdll4.SQL_TABLO(SQL, "T", False, False, False)
        If DT.Rows.Count > 0 Then
            HPuan = eyaz.eyazdll4.NULD(DT, 0, "hpuan")
        Else
            HPuan = 0
        End If

        SQL = ""
        SQL = SQL & " SELECT SUM(a_kpuan) AS kpuan"
        SQL = SQL & " FROM " & eyaz.eyazdll4.KUL.tfrm & "puancari"
        SQL = SQL & " WHERE (a_cid = " & CID & ") AND (a_tip = 3)"
        DT = eyaz.eyazdll4.SQL_TABLO(SQL, "T", False, False, False)
        If DT.Rows.Count > 0 Then
            IptalPuan = eyaz.eyazdll4.NULD(DT, 0, "kpuan")
        Else
            IptalPuan = 0
        End If

        Return KPuan - (HPuan + IptalPuan)

    End Function

    ''' <summary>
    ''' Same balance as the single-argument overload, except that the earned total leaves out the
    ''' tip-1 points already recorded for invoice type FATTUR and ID FATID; for example 500 earned
    ''' with 80 from that invoice, and 150 spent or cancelled, gives 270.
    ''' </summary>
    Public Function PUAN_BUL(CID As Long, FATTUR As Integer, FATID As Long) As Double
        Dim SQL As String = ""
        Dim DT As New DataTable
        Dim KPuan As Double = 0
        Dim HPuan As Double = 0
        Dim IptalPuan As Double = 0


        SQL = ""
        SQL = SQL & " SELECT SUM(a_kpuan) AS kpuan"
        SQL = SQL & " FROM " & eyaz.eyazdll4.KUL.tfrm & "puancari"
        SQL = SQL & " WHERE (a_cid = " & CID & ") AND (a_tip = 1)"
        DT = eyaz.eyazdll4.SQL_TABLO(SQL, "T", False, False, False)
        If DT.Rows.Count > 0 Then
            KPuan = eyaz.eyazdll4.NULD(DT, 0, "kpuan")
        Else
            KPuan = 0
        End If

        SQL = ""
        SQL = SQL & " SELECT SUM(a_kpuan) AS kpuan"
        SQL = SQL & " FROM " & eyaz.eyazdll4.KUL.tfrm & "puancari"
        SQL = SQL & " WHERE (a_cid = " & CID & ") AND (a_tip = 1)"
        ' This second sum covers only the given invoice and is subtracted from the full earned
        ' total read just above.
        SQL = SQL & " AND ( a_fatid = " & FATID & "AND a_fattur =" & FATTUR & ") "
        DT = eyaz.eyazdll4.SQL_TABLO(SQL, "T", False, False, False)
        If DT.Rows.Count > 0 Then
            KPuan -= eyaz.eyazdll4.NULD(DT, 0, "kpuan")
        End If


        SQL = ""
        SQL = SQL & " SELECT SUM(a_hpuan) AS hpuan"
        SQL = SQL & " FROM " & eyaz.eyazdll4.KUL.tfrm & "puancari"
        SQL = SQL & " WHERE (a_cid = " & CID & ") AND (a_tip = 2)"
        DT = eyaz.eyazdll4.SQL_TABLO(SQL, "T", False, False, False)
        If DT.Rows.Count > 0 Then
            HPuan = eyaz.eyazdll4.NULD(DT, 0, "hpuan")
        Else
            HPuan = 0
        End If

        SQL = ""
        SQL = SQL & " SELECT SUM(a_kpuan) AS kpuan"
        SQL = SQL & " FROM " & eyaz.eyazdll4.KUL.tfrm & "puancari"
        SQL = SQL & " WHERE (a_cid = " & CID & ") AND (a_tip = 3)"
        DT = eyaz.eyazdll4.SQL_TABLO(SQL, "T", False, False, False)
        If DT.Rows.Count > 0 Then
            IptalPuan = eyaz.eyazdll4.NULD(DT, 0, "kpuan")
        Else
            IptalPuan = 0
        End If

        Return KPuan - (HPuan + IptalPuan)

    End Function

    ''' <summary>
    ''' Groups the stkhdet lines of document type TUR and ID by stock, summing a_tutar, then reads
    ''' each stock's a_puan as a percentage of that total, so 250 at 4 gives 10 points.
    ''' </summary>
    Public Function Puan_Hesapla(ByVal TUR As Integer, ByVal ID As Long) As Double
        Dim SQL As String = ""
        Dim DT As New DataTable
        Dim DTS As New DataTable
        Dim PorsiyonUcreti As Double = 0
        Dim TopPorsiyon As Double = 0
        Dim TIP As Double = 0
        Dim ToplamUcret As Double = 0
        Dim sid As Long = 0

        SQL = ""
        SQL = "SELECT     a_stok_id AS sid , SUM(a_tutar) as tut_top"
        SQL = SQL & " FROM " & eyaz.eyazdll4.KUL.tper & "stkhdet"
        SQL = SQL & " WHERE     (a_tur = " & TUR & ") AND (a_id = " & ID & ")"
        SQL = SQL & " GROUP BY a_stok_id"
        DTS = eyaz.eyazdll4.SQL_TABLO(SQL, "DT2", False, False, False)


        ' sid is a row index into the grouped result, not a stock ID.
        For sid = 0 To DTS.Rows.Count - 1
            SQL = "SELECT a_id, a_puan"
            SQL = SQL & " FROM " & KUL.tfrm & "stok"
            SQL = SQL & " WHERE (a_id = " & eyaz.eyazdll4.NULN(DTS, sid, "sid") & ")"
            DT = eyaz.eyazdll4.SQL_TABLO(SQL, "T", False, False, False)

            ' A stock missing from the stok table adds nothing to the total.
            If DT.Rows.Count > 0 Then
                PorsiyonUcreti = eyaz.eyazdll4.NULD(DT, 0, "a_puan")
            Else
                Continue For
            End If

            ' A failure while computing this product adds 0 for this stock instead of stopping the
            ' loop.
            Try
                TopPorsiyon = eyaz.eyazdll4.NULN(DTS, sid, "tut_top") * PorsiyonUcreti / 100
            Catch ex As Exception
                TopPorsiyon = 0
            End Try

            ToplamUcret += TopPorsiyon

        Next

        Return ToplamUcret

    End Function

    ''' <summary>
    ''' Inserts every row of DTSM as a line of the ticket, reading a_id, a_miktar, a_fiyat,
    ''' a_iskoran and a_isktutar from each row, and ties the lines together through a_menuid.
    ''' </summary>
    Sub AdsMenuEkle(MasaId As Long, DTSM As DataTable, Modul As String, CariID As Long, Subeid As Long, RezervasyonID As Long, MasterID As Long)


        Dim SIRA As Long
        Dim SQL As String
        Dim DT As New DataTable
        Dim DT2 As New DataTable
        Dim MutfakID As Long = 0
        Dim MasaOzelSira As Long = 0
        Dim i As Integer = 0
        Dim YILDIZ As String = "*"

        Dim CL_Adisyon As New Genel.Adisyon_Fisleri
        If CL_Adisyon.Bul_Id(MasterID) = False Then
            Call eyaz.eyazdll4.MKUTU("Adisyon fişi bulunamıyor.", "T", "Hata")
            Exit Sub
        End If
        ' Unlike AdsUrunEkle, this requires Kayit_Durum_Bilgisi to be exactly 0 before any line is
        ' added.
        If CL_Adisyon.Kayit_Durum_Bilgisi <> 0 Then
            Call eyaz.eyazdll4.MKUTU("Adisyon fişinin durumu kapalı.", "T", "Hata")
            Exit Sub
        End If

        For i = DTSM.Rows.Count - 1 To 0 Step -1

            ' Each item gets its own kitchen from MUTFAK_BUL, so one menu can be split across
            ' kitchens.
            MutfakID = MUTFAK_BUL(eyaz.eyazdll4.NULN(DTSM, i, "a_id"), Subeid, MasaId)

            ' YILDIZ is reset to "*" after every insert, so the a_noprn check is repeated for each
            ' item.
            If (YILDIZ = "*") Then
                SQL = "SELECT a_mid, a_sid, a_noprn"
                SQL = SQL & " FROM " & eyaz.eyazdll4.KUL.tfrm & "men_urunmutfak"
                SQL = SQL & " WHERE (a_mid = " & MutfakID & ") AND (a_sid = " & eyaz.eyazdll4.NULN(DTSM, i, "a_id") & ")"
                DT2 = eyaz.eyazdll4.SQL_TABLO(SQL, "T", False, False, False)
                If eyaz.eyazdll4.NULN(DT2, 0, "a_noprn") <> 0 Then
                    YILDIZ = ""
                End If
            End If


            SQL = ""
            SQL = "SELECT MAX(a_sira) as EB"
            SQL = SQL & " FROM " & eyaz.eyazdll4.KUL.tfrm & "men_adisyon"
            SQL = SQL & " WHERE a_mid=" & MasaId
            DT = eyaz.eyazdll4.SQL_TABLO(SQL, "DT2", False, False, False)

            ' Line numbers are re-read before every insert, so each item sees the line written
            ' just before it.
            SIRA = eyaz.eyazdll4.NULD(DT, 0, "EB") + 1

            If (DTSM.Rows.Count - 1) = i Then
                MasaOzelSira = SIRA
            End If

            SQL = ""
            SQL = "INSERT INTO " & eyaz.eyazdll4.KUL.tfrm & "men_adisyon"
            SQL = SQL & " (a_yildiz, a_mid, a_sira, a_sid, a_adet, a_porsiyon, a_mik, a_brf, a_tut, a_tarih, a_saat, a_userid, a_not, a_durum, "
            SQL = SQL & " a_yer, a_cid, a_subeid, a_mutfakid, a_rezervasyonid, a_satdurum, a_iskoran, a_isktutar, a_master_id, a_mali , a_menuid)"
            SQL = SQL & " VALUES ("
            SQL = SQL & " '" & YILDIZ & "', "
            SQL = SQL & " " & MasaId & ", "
            SQL = SQL & " " & SIRA & ", "
            SQL = SQL & " " & eyaz.eyazdll4.NULN(DTSM, i, "a_id") & ", "
            ' a_adet and a_mik both take a_miktar, a_porsiyon is fixed at 1, and a_tut is a_miktar
            ' × a_fiyat; for example 2 × 15 = 30.
            SQL = SQL & " " & eyaz.eyazdll4.NULD(DTSM, i, "a_miktar") & ", "
            SQL = SQL & " " & 1 & ", "
            SQL = SQL & " " & eyaz.eyazdll4.NULD(DTSM, i, "a_miktar") & ", "
            SQL = SQL & " " & eyaz.eyazdll4.NULD(DTSM, i, "a_fiyat") & ", "
            SQL = SQL & " " & eyaz.eyazdll4.NULD(DTSM, i, "a_miktar") * eyaz.eyazdll4.NULD(DTSM, i, "a_fiyat") & ", "
            SQL = SQL & " '" & TTAR.TR2UK(TTAR.TARIH) & "', "
            SQL = SQL & " '" & Now.ToLongTimeString & "', "
            SQL = SQL & " " & Val(KUL.KOD) & ","
            SQL = SQL & " '',"
            ' Every menu line starts with status XL_Bekleyen, an empty note and a_satdurum 0.
            SQL = SQL & " '" & eyaz.eyazdll4.XL_Bekleyen & "',"
            SQL = SQL & " '" & Replace(Modul, "'", "''") & "',"
            SQL = SQL & " " & CariID & ", "
            SQL = SQL & " " & Subeid & ", "
            SQL = SQL & " " & MutfakID & " ,"
            SQL = SQL & " " & RezervasyonID & " ,"
            SQL = SQL & " " & 0 & " ,"
            SQL = SQL & " " & eyaz.eyazdll4.NULD(DTSM, i, "a_iskoran") & " ,"
            SQL = SQL & " " & eyaz.eyazdll4.NULD(DTSM, i, "a_isktutar") & ", "
            SQL = SQL & " " & MasterID & " ,"
            SQL = SQL & "    0   ,"
            SQL = SQL & "    " & MasaOzelSira & "   "
            SQL = SQL & " )"
            eyaz.eyazdll4.SQL_KOS(SQL, False)
            YILDIZ = "*"

        Next

    End Sub

    ''' <summary>
    ''' Uses the same percentage rule as Puan_Hesapla, but on a caller-supplied table that must have
    ''' the columns sid and tut_top, as built by the grouped query there.
    ''' </summary>
    Public Function PUAN_DUZELT(tablo As DataTable) As Double
        Dim SQL As String = ""
        Dim DT As New DataTable
        Dim PorsiyonUcreti As Double = 0
        Dim TopPorsiyon As Double = 0
        Dim ToplamPUAN As Double = 0
        Dim sid As Long = 0
        Dim ToplamUcret As Double = 0


        ' Rows whose stock is not found are skipped, and a failed product adds 0, so the result is
        ' a sum over the rows that could be priced.
        For sid = 0 To tablo.Rows.Count - 1
            SQL = "SELECT a_id, a_puan"
            SQL = SQL & " FROM " & KUL.tfrm & "stok"
            SQL = SQL & " WHERE (a_id = " & eyaz.eyazdll4.NULN(tablo, sid, "sid") & ")"
            DT = eyaz.eyazdll4.SQL_TABLO(SQL, "T", False, False, False)

            If DT.Rows.Count > 0 Then
                PorsiyonUcreti = eyaz.eyazdll4.NULD(DT, 0, "a_puan")
            Else
                Continue For
            End If

            Try
                TopPorsiyon = eyaz.eyazdll4.NULN(tablo, sid, "tut_top") * PorsiyonUcreti / 100
            Catch ex As Exception
                TopPorsiyon = 0
            End Try

            ToplamUcret += TopPorsiyon
        Next

        Return ToplamUcret
    End Function

    ''' <summary>
    ''' With KESIN 1 a point row is inserted for the customer and type, and with KESIN 0 the rows
    ''' for the invoice and type are deleted. Any other value changes nothing.
    ''' </summary>
    Public Sub PUAN_KAYIT(KESIN As Long, PTip As Integer, FTUR As Integer, FID As Long, CariIDD As Long _
                          , FatTar As String, FatTutar As Double, KazanilanPuan As Double, PPUAN As Double)
        Dim SQL As String = ""
        Dim DT As New DataTable
        Dim PUAN As Double = 0
        Dim TUTAR As Double = PUAN
        Dim RSAY As Long = 0

        ' a_sira counts per customer and point type, so the first row gets 1 and later rows get
        ' the current maximum plus 1.
        If KESIN = 1 Then
            SQL = ""
            SQL = "SELECT MAX(a_sira) AS sira"
            SQL = SQL & " FROM " & KUL.tfrm & "puancari"
            SQL = SQL & " WHERE (a_cid = " & CariIDD & " ) AND (a_tip = " & PTip & ")"
            DT = eyaz.eyazdll4.SQL_TABLO(SQL, "T", False, False, False)
            If DT.Rows.Count > 0 Then
                RSAY = eyaz.eyazdll4.NULN(DT, 0, "sira")
            End If

            If RSAY = 0 Then
                RSAY = 1
            Else
                RSAY = RSAY + 1
            End If

            SQL = ""
            SQL = "INSERT INTO " & KUL.tfrm & "puancari"
            SQL &= " (a_cid, a_tip, a_sira, a_fattur, a_fatid, a_fattar, a_fattutar, a_fatodtur, a_kpuan, a_hpuan, a_kytl, a_hytl) "
            SQL &= " Select "
            SQL &= " " & CariIDD & " as a_cid,"
            SQL &= " " & PTip & " as a_tip,"
            SQL &= " " & RSAY & " as a_sira,"
            SQL &= " " & FTUR & " as a_fattur,"
            SQL &= " " & FID & " asa_fatid,"
            SQL &= " N'" & TTAR.TR2UK(FatTar) & "' as a_fattar,"
            SQL &= " " & FatTutar & " as a_fattutar,"
            SQL &= " '' as a_fatodtur,"
            SQL &= " " & KazanilanPuan & " as a_kpuan,"
            SQL &= " 0 as a_hpuan,"
            ' a_kytl is points × PPUAN; for example 10 × 0.5 = 5. The points go into a_kpuan and
            ' the h columns are written as 0 whatever PTip is.
            SQL &= " " & KazanilanPuan * PPUAN & " as a_kytl,"
            SQL &= " 0 as a_hytl;"
            eyaz.eyazdll4.SQL_KOS(SQL, False)
        End If

        ' The delete matches on invoice type, invoice ID and PTip only, so it removes every
        ' matching row, whichever customer it belongs to.
        If KESIN = 0 Then
            SQL = ""
            SQL = "DELETE FROM " & KUL.tfrm & "puancari"
            SQL = SQL & " WHERE (a_fattur = " & FTUR & ") AND (a_fatid = " & FID & ") AND (a_tip=" & PTip & ")"
            eyaz.eyazdll4.SQL_KOS(SQL, False)
        End If
    End Sub


End Module
