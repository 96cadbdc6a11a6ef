' Shared application state and database helpers for an order and table service program. The public
' fields hold the settings that other code reads: printer, serial cash drawer, scale export,
' package mode, screen sizes and the expected schema version. The routines build SQL text against
' tables named with the eyaz.eyazdll4.KUL.tfrm or KUL.tper prefix and run it through the
' eyaz.eyazdll4 helpers. They cover branch and shift lookups, bank due dates, stock checks, moving
' a table's order lines into closed records, and writing production exit stock vouchers.
' SQL_Hatalarini_Yakala never returns, so it has to run on a thread of its own.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Web.Services.Protocols
Imports System.Threading
Imports DevExpress.XtraEditors.Filtering.Templates
Imports System.Text
Imports System.Reflection

Partial Module Genel
    Public yemekSepetiTanimlari As YemekSepetiTanim
    Public yemekSepetiRestorani As YemekSepetiRestoran
    Public SQL_TH As Thread
    Public demo_mod As Boolean
    ''' <summary>
    ''' Initialized once, when the module is first touched, from the connection string that the eyaz
    ''' library returns.
    ''' </summary>
    Public WBSQL As String = eyaz.eyazdll4.WebConStr()
    Public YMS As Integer = 0

    ''' <summary>
    ''' Evaluated once, at module initialization, so any later license change is not seen until the
    ''' program restarts.
    ''' </summary>
    Public FirmaLisansBil As LisansBilgisi = LisansGetir()
    Public KOMUT As OleDbCommand
    Public Dokun_Sat As Boolean = False
    Public MusteriBarkod As String = ""

    ''' <summary>
    ''' ANSI Win32 call; the volume serial number comes back through the ByRef lpVolumeSerialNumber
    ''' argument, and the string buffers must be sized through the matching nSize arguments.
    ''' </summary>
    Declare Function GetVolumeInformation Lib "kernel32" Alias "GetVolumeInformationA" (ByVal lpRootPathName As String, ByVal lpVolumeNameBuffer As Text.StringBuilder, ByVal nVolumeNameSize As Integer, ByRef lpVolumeSerialNumber As Integer, ByVal lpMaximumComponentLength As Integer, ByVal lpFileSystemFlags As Integer, ByVal lpFileSystemNameBuffer As Text.StringBuilder, ByVal nFileSystemNameSize As Integer) As Integer

    ''' <summary>
    ''' The flags argument takes the SND_ constants below, combined with Or, such as SND_FILENAME Or
    ''' SND_ASYNC to play a file without waiting.
    ''' </summary>
    Declare Auto Function PlaySound Lib "winmm.dll" (ByVal name As String, ByVal hmod As Int32, ByVal flags As Int32) As Int32


    ''' <summary>
    ''' With SND_SYNC, PlaySound returns only after the sound has finished; with SND_ASYNC it
    ''' returns at once.
    ''' </summary>
    Public Const SND_SYNC = &H0
    Public Const SND_ASYNC = &H1
    Public Const SND_FILENAME = &H20000
    Public Const SND_RESOURCE = &H40004

    Public Avery_berkel_Barek As String = ""
    Public Avery_berkel_Dosya As String = ""
    Public Avery_berkel_Tur As String = ""
    Public Digi_RM60_Barek As String = ""
    Public Digi_RM60_Dosya As String = ""
    Public Digi_RM60_Tur As String = ""
    Public Vardiya_Kullanim As Boolean = False
    Public Merkez As Boolean = False

    Public UR As New ADISYON.urunler
    Public F_URUNLER As New ADISYON.urunler

    ''' <summary>
    ''' Schema version this build expects; Versiyon_Kontrol compares it with the ADISYON row in
    ''' tbl_dbver to decide between running the update and warning the user.
    ''' </summary>
    Public DB_VER As Long = 25
    ''' <summary>
    ''' Filled by SQL_Hatalarini_Yakala, which clears it once it holds more than 4096 entries.
    ''' </summary>
    Public SQL_RC As New List(Of eyaz.eyazdll4.SQL_Hatalari)

    Public PRNADI As String = ""
    ' The printer kinds (PRNADI) that the bill and the day end print for; Tanımlar offers them.
    Public ReadOnly Yazici_Turleri() As String = {"Termal Yazıcı", "Barkod Yazıcı"}
    Public PRNcm0 As Integer = 0
    Public PRNcm1 As String = ""
    Public PRNbek As Integer = 0
    Public SERI_KASA As Boolean = False
    Public SERI_KASA_TUR As String = "Yok"

    Public SERI_PORT As String = "Com1"
    Public SERI_HIZ As Integer = 9600
    Public SERI_SURE As Integer = 500
    Public paket_mod As String = "3"
    Public YUK As Integer = 80
    Public GEN As Integer = 135
    Public HIZ As Integer = 32
    Public F2 As New Font("Century Gothic", 12, FontStyle.Bold)
    Public F_Ana As New ANA
    Public nesne As New Object


    ''' <summary>
    ''' Returns the branch of table MasaIDD from men_masa, falling back to the logged-in user's
    ''' branch (KUL.ID_SUBE) when the table row is missing or its a_sube is 0.
    ''' </summary>
    Public Function Sube_Bul_Getir(ByVal MasaIDD As Long) As Long
        Dim SSUB As String
        Dim TB_SUB As New DataTable
        Dim SBET As Long = 0
        SSUB = ""
        SSUB = "SELECT a_sube"
        SSUB += " FROM  " & eyaz.eyazdll4.KUL.tfrm & "men_masa"
        SSUB += " WHERE a_id=" & MasaIDD
        TB_SUB = eyaz.eyazdll4.SQL_TABLO(SSUB, "T", False, False, False)

        If TB_SUB.Rows.Count = 0 Or eyaz.eyazdll4.NULN(TB_SUB, 0, "a_sube") = 0 Then
            SBET = eyaz.eyazdll4.KUL.ID_SUBE
        Else
            SBET = eyaz.eyazdll4.NULN(TB_SUB, 0, "a_sube")
        End If
        Return SBET
    End Function
    ''' <summary>
    ''' Returns the date a bank collection is due: the transaction date plus the bank's a_hesgun day
    ''' count, moved off a weekend onto the following Monday.
    ''' </summary>
    Public Function Vade_Tahsil_TarihiBul(ByVal Bnk As Long, ByVal ISLTar As String) As String
        Dim BKOT_TAR As Long = 0
        Dim IND_TAR As Date

        IND_TAR = Nothing
        ' Val turns the looked-up value into a number; if it has no leading digits, the result is
        ' 0 and no days are added.
        BKOT_TAR = Val(eyaz.eyazdll4.VT_BILGI(eyaz.eyazdll4.KUL.tfrm & "banka", "a_id", "a_hesgun", Bnk))

        Try
            ' The implicit String-to-Date conversion follows the current culture; if it throws,
            ' the due date is computed from today instead.
            IND_TAR = ISLTar
        Catch ex As Exception
            IND_TAR = Date.Today
        End Try
        IND_TAR = DateAdd(DateInterval.Day, BKOT_TAR, IND_TAR)
        ' Example: a Thursday transaction with a_hesgun 2 lands on Saturday, and the extra 2 days
        ' give Monday; a Sunday result gets 1 day and also becomes Monday.
        Select Case IND_TAR.DayOfWeek
            Case DayOfWeek.Saturday
                IND_TAR = DateAdd(DateInterval.Day, 2, IND_TAR)
            Case DayOfWeek.Sunday
                IND_TAR = DateAdd(DateInterval.Day, 1, IND_TAR)
            Case Else
                IND_TAR = IND_TAR
        End Select
        ' The result is a short date string in the current culture, not a Date, so callers must
        ' parse it back with the same culture.
        Return IND_TAR.ToShortDateString
    End Function

    ''' <summary>
    ''' Compares DB_VER with the stored ADISYON version. A higher code version runs the schema
    ''' update. A lower one warns and opens A_HAK modally with Button2 disabled. Equal versions do
    ''' nothing.
    ''' </summary>
    Public Sub Versiyon_Kontrol()
        Dim SSTR As String
        Dim TB_VR As New DataTable
        SSTR = ""
        SSTR = "SELECT     a_modul, a_nosu"
        ' tbl_dbver is queried without the KUL.tfrm prefix, so a single shared version table is
        ' read.
        SSTR += " FROM tbl_dbver"
        SSTR += " WHERE a_modul=N'ADISYON'"
        TB_VR = eyaz.eyazdll4.SQL_TABLO(SSTR, "T", False, False, False)

        If DB_VER > eyaz.eyazdll4.NULN(TB_VR, 0, "a_nosu") Then
            dbmodul.ADISYON_DBUPDATE()
        ElseIf DB_VER < eyaz.eyazdll4.NULN(TB_VR, 0, "a_nosu") Then
            eyaz.eyazdll4.MKUTU("Güncelleme Yapmanız Gerekmektedir", "T", "Uyarı")

            Dim A_HAK_FRM As New A_HAK
            A_HAK_FRM.Button2.Enabled = False
            A_HAK_FRM.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' True when the current user (KUL.KOD) has at least one shift whose a_durum is 'A'; the query
    ''' runs on the B_SQL connection.
    ''' </summary>
    Public Function Vardiya_Kontrol() As Boolean
        Dim ssql As String
        Dim TB_VRD As New DataTable
        Dim AKTIF_ID As Long = 0
        ssql = ""
        ssql = "SELECT     Vardiya.a_id, Userlar.a_adi, Vardiya.a_atarih, Vardiya.a_ktarih, Vardiya.a_durum"
        ssql += " FROM  " & eyaz.eyazdll4.KUL.tfrm & "vardiya AS Vardiya INNER JOIN"
        ssql += " tbl_user AS Userlar ON Vardiya.a_uid = Userlar.a_id "
        ssql += " WHERE a_durum=N'A'"
        ssql += " AND a_uid=" & eyaz.eyazdll4.KUL.KOD

        TB_VRD = eyaz.eyazdll4.SQL_TABLO(eyaz.eyazdll4.B_SQL, ssql, "T", False, False, False)
        If TB_VRD.Rows.Count = 0 Then Return False

        Return True
    End Function

    ''' <summary>
    ''' Checks whether Miktar units of a stock item can still be sold. It takes the remaining depot
    ''' quantity for the kitchen that serves this item, branch and table, then subtracts what is
    ''' already on orders for that kitchen.
    ''' </summary>
    Public Function UrunMiktarKontrol(ByVal StokID As Long, ByVal StokAdi As String, ByVal SubeID As Long, ByVal MasaID As Long, ByVal Miktar As Long) As Boolean
        Dim TB1 As New DataTable
        Dim TB2 As New DataTable
        Dim AMBAR_ID As Long = 0
        Dim KALAN As Double = 0
        Dim TUKETIM As Long = 0

        TUKETIM = MUTFAK_BUL(StokID, SubeID, MasaID)
        ' The depot is the a_depo of the kitchen row that MUTFAK_BUL chose, so the stock figure
        ' comes from that kitchen's depot rather than from a fixed one.
        AMBAR_ID = Val(eyaz.eyazdll4.VT_BILGI(eyaz.eyazdll4.KUL.tfrm & "men_mutfak", "a_id", "a_depo", TUKETIM))

        Dim SSQL As String = ""
        SSQL = "SELECT a_ambid, a_id, a_minstok, a_maxstok, a_onem, a_giren, a_cikan, a_kalan"
        SSQL += " FROM " & eyaz.eyazdll4.KUL.tfrm & "stokdeg"
        SSQL += " WHERE a_ambid=" & AMBAR_ID & " AND a_id=" & StokID
        TB1 = eyaz.eyazdll4.SQL_TABLO(SSQL, "T", False, False, False)

        SSQL = ""
        SSQL = "SELECT sum(a_mik) as a_tuketilen"
        SSQL += " FROM " & eyaz.eyazdll4.KUL.tfrm & "men_adisyon"
        ' men_adisyon holds the lines still on tables, so this sum counts the quantity already
        ' served but not yet deducted from the depot.
        SSQL += " WHERE a_mutfakid=" & TUKETIM & " AND a_sid=" & StokID
        TB2 = eyaz.eyazdll4.SQL_TABLO(SSQL, "T", False, False, False)

        KALAN = eyaz.eyazdll4.NULD(TB1, 0, "a_kalan")
        ' Example: a_kalan 10 and 7 units on tables leave 3 sellable; asking for 4 shows the
        ' warning and returns False, while asking for 3 passes.
        KALAN -= eyaz.eyazdll4.NULD(TB2, 0, "a_tuketilen")

        If KALAN < Miktar Then
            eyaz.eyazdll4.MKUTU(StokAdi & vbCrLf & "Depo Miktar :" & eyaz.eyazdll4.NULD(TB1, 0, "a_kalan") & vbCrLf & "Servisteki Miktar :" & eyaz.eyazdll4.NULD(TB2, 0, "a_tuketilen") & vbCrLf & "Satılabilir Miktar :" & KALAN & vbCrLf & "Ürün Miktarını Değiştiriniz", "T", "Uyarı")
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Returns a_id of the first active ('A') shift found for the current user; the query has no
    ''' ORDER BY, so if several shifts are active, which one is returned is not fixed.
    ''' </summary>
    Public Function Vardiya_Bul() As Long
        Dim ssql As String
        Dim TB_VRD As New DataTable
        ssql = ""
        ssql = "SELECT     Vardiya.a_id, Userlar.a_adi, Vardiya.a_atarih, Vardiya.a_ktarih, Vardiya.a_durum"
        ssql += " FROM  " & eyaz.eyazdll4.KUL.tfrm & "vardiya AS Vardiya INNER JOIN"
        ssql += " tbl_user AS Userlar ON Vardiya.a_uid = Userlar.a_id "
        ssql += " WHERE Vardiya.a_durum=N'A'"
        ssql += " AND a_uid=" & eyaz.eyazdll4.KUL.KOD

        TB_VRD = eyaz.eyazdll4.SQL_TABLO(eyaz.eyazdll4.B_SQL, ssql, "T", False, False, False)
        Return eyaz.eyazdll4.NULN(TB_VRD, 0, "a_id")
    End Function
    ''' <summary>
    ''' Runs forever, so it must be started on a thread of its own. Every 100 ms it copies the
    ''' shared eyaz error record (X_SQL_HATASI) into a new SQL_Hatalari entry and may append that
    ''' entry to SQL_RC.
    ''' </summary>
    Public Sub SQL_Hatalarini_Yakala()

NEW_SQL_CON_FAIL:

        ' Clearing everything once more than 4096 entries are held keeps the list bounded; the
        ' history is lost at that point.
        If SQL_RC.Count > 4096 Then SQL_RC.Clear()

        Dim SQL_RC1 As New eyaz.eyazdll4.SQL_Hatalari

        ' A fresh record is reset before the fields of the shared error are copied in, so no value
        ' from an earlier error carries over.
        SQL_RC1.Temizle()
        SQL_RC1.Hata_Id = eyaz.eyazdll4.X_SQL_HATASI.Hata_Id
        SQL_RC1.Hata_Kodu = eyaz.eyazdll4.X_SQL_HATASI.Hata_Kodu
        SQL_RC1.Hata_Metni = eyaz.eyazdll4.X_SQL_HATASI.Hata_Metni
        SQL_RC1.Hata_SQL_Baglantisi = eyaz.eyazdll4.X_SQL_HATASI.Hata_SQL_Baglantisi
        SQL_RC1.Hata_SQL_Cumlesi = eyaz.eyazdll4.X_SQL_HATASI.Hata_SQL_Cumlesi
        SQL_RC1.Hata_SQL_Hata_SYNC = eyaz.eyazdll4.X_SQL_HATASI.Hata_SQL_Hata_SYNC


        ' Only errors with both sync text and a connection are kept. An error is skipped when its
        ' sync text equals the last entry's, so only repeats in a row are dropped, and the shared
        ' record is cleared only when an entry is added.
        If SQL_RC1.Hata_SQL_Hata_SYNC <> "" And SQL_RC1.Hata_SQL_Baglantisi <> "" Then
            If SQL_RC.Count = 0 Then
                SQL_RC.Add(SQL_RC1)
                eyaz.eyazdll4.X_SQL_HATASI.Temizle()
            ElseIf SQL_RC1.Hata_SQL_Hata_SYNC <> SQL_RC(SQL_RC.Count - 1).Hata_SQL_Hata_SYNC Then
                SQL_RC.Add(SQL_RC1)
                eyaz.eyazdll4.X_SQL_HATASI.Temizle()
            End If
        End If

        System.Threading.Thread.Sleep(100)
        GoTo NEW_SQL_CON_FAIL

    End Sub


    ''' <summary>
    ''' Closes table M_ID's lines that belong to master ADS_ID. Each line is copied into
    ''' men_adskapat under a new closing id, then removed from men_adisyon. Afterwards every copied
    ''' row is stamped with URTCID and ADS_ID. The function has no return type and returns True.
    ''' </summary>
    Public Function ODA_MASA_KAPAT(ByVal TUR As String, ByVal CID As Long, ByVal M_ID As Long, ByVal URTCID As Long, ByVal RezID As Long, ByVal ADS_ID As Long)
        Dim ssql As String
        Dim TBS As New DataTable
        Dim AdsId As Long = 0
        Dim AdsSira As Long = 0
        Dim TBscm As New DataTable
        Dim L As Long = 0
        Dim ADSNO As Long = 0
        '#######################################################################################################################
        '#######################################################################################################################
        ssql = "SELECT a_mid, a_sira, a_sid, a_mik, a_brf, a_tut, a_not, a_userid"
        ssql += " FROM " & eyaz.eyazdll4.KUL.tfrm & "men_adisyon"
        ssql += " WHERE(a_mid = " & M_ID & ") AND a_master_id=" & ADS_ID
        ssql += " ORDER BY a_mid, a_sira"
        TBscm = eyaz.eyazdll4.SQL_TABLO(ssql, "T", False, False, False)

        ssql = ""
        ssql = "SELECT MAX(a_adid) AS ads"
        ssql += " FROM " & eyaz.eyazdll4.KUL.tfrm & "men_adskapat"
        TBS = eyaz.eyazdll4.SQL_TABLO(eyaz.eyazdll4.B_SQL, ssql, "T", False, False, False)
        ' The new closing id is the largest existing a_adid plus one; for example, 41 gives 42,
        ' and then every line of this closing shares a_adid 42 and gets a_adno "42 - 1".
        AdsId = eyaz.eyazdll4.NULN(TBS, 0, "ads") + 1
        '#######################################################################################################################
        '#######################################################################################################################
        ssql = ""
        ssql = "Select MAX(a_adsira) AS sira"
        ssql += " FROM " & eyaz.eyazdll4.KUL.tfrm & "men_adskapat"
        ssql += " WHERE(a_adid = " & AdsId & ")"
        TBS = eyaz.eyazdll4.SQL_TABLO(eyaz.eyazdll4.B_SQL, ssql, "T", False, False, False)
        ' Line numbering within the new closing starts after the highest a_adsira already stored
        ' under that id, and it then goes up by one for each copied line.
        AdsSira = eyaz.eyazdll4.NULN(TBS, 0, "sira") + 1
        '#######################################################################################################################
        '#######################################################################################################################
        ssql = "SELECT a_id, a_kod, a_adsnosu, a_cariid"
        ssql += " FROM " & eyaz.eyazdll4.KUL.tfrm & "men_masa"
        ssql += " WHERE(a_id = " & M_ID & ")"
        TBS = eyaz.eyazdll4.SQL_TABLO(ssql, "T", False, False, False)
        ADSNO = eyaz.eyazdll4.NULN(TBS, 0, "a_adsnosu")
        '#######################################################################################################################
        For L = 0 To TBscm.Rows.Count - 1
            ssql = ""
            ssql = "INSERT INTO " & eyaz.eyazdll4.KUL.tfrm & "men_adskapat"
            ssql += " (a_adid, a_adsira, a_adno, a_cid, a_mid, a_sira, a_sid, a_mik, a_brf, a_tut, a_tarih, a_saat, a_userid, a_not, "
            ssql += " a_subeid, a_mutfakid, a_satdurum, "
            ssql += " a_mtarih, a_msaat, a_muserid,"
            ssql += " a_ttarih, a_tsaat, a_tuserid,"
            ssql += " a_starih, a_ssaat, a_suserid,"
            ssql += " a_ktarih, a_ksaat, a_kuserid,"
            ssql += " a_durum, a_yer, a_svkperid,a_rezervasyonid, a_master_id"
            ssql += " )"

            ' INSERT ... SELECT copies the line's own columns and sets the closing date, time,
            ' user, status XL_Kapanan and RezID, so no row values pass through this code.
            ssql += " SELECT " & AdsId & " AS adid, " & AdsSira & " AS adsira, '" & AdsId & " - " & 1 & "' AS adno, " & CID & " AS cid, a_mid, a_sira AS sira, a_sid, a_mik, a_brf, a_tut, a_tarih, a_saat, a_userid, a_not, "
            ssql += " a_subeid, a_mutfakid, a_satdurum, "
            ssql += " a_mtarih, a_msaat, a_muserid,"
            ssql += " a_ttarih, a_tsaat, a_tuserid,"
            ssql += " a_starih, a_ssaat, a_suserid,"
            ssql += " '" & eyaz.eyazdll4.TTAR.TR2UK(eyaz.eyazdll4.TTAR.TARIH) & "' As a_ktarih, '" & eyaz.eyazdll4.TTAR.TR2UK(eyaz.eyazdll4.TTAR.TARIH) & " " & eyaz.eyazdll4.TTAR.SAAT & "' As a_ksaat, " & Val(eyaz.eyazdll4.KUL.KOD) & " As a_kuserid,"
            ssql += " '" & eyaz.eyazdll4.XL_Kapanan & "' As a_durum, a_yer, a_svkperid," & RezID & " as a_rezervasyonid, a_master_id"
            ssql += " FROM " & eyaz.eyazdll4.KUL.tfrm & "men_adisyon"
            ssql += " WHERE(a_mid = " & M_ID & ") AND (a_sira = " & eyaz.eyazdll4.NULN(TBscm, L, "a_sira") & ") AND a_master_id=" & ADS_ID
            ' A line is deleted from men_adisyon only after its copy was inserted, so a failed
            ' insert leaves the line open on the table.
            If eyaz.eyazdll4.SQL_KOS(ssql) Then
                ssql = ""
                ssql = "DELETE FROM " & eyaz.eyazdll4.KUL.tfrm & "men_adisyon"
                ssql += " WHERE(a_mid = " & M_ID & ") AND (a_sira = " & eyaz.eyazdll4.NULN(TBscm, L, "a_sira") & ") AND a_master_id=" & ADS_ID
                eyaz.eyazdll4.SQL_KOS(ssql)
            End If
            AdsSira += 1
        Next
        '#######################################################################################################################
        '#######################################################################################################################

        ssql = ""
        ' This single update covers every row written under AdsId, tying the closed lines to the
        ' production voucher id and the original master id.
        ssql = "Update " & eyaz.eyazdll4.KUL.tfrm & "men_adskapat"
        ssql += " SET "
        ssql += " a_fatid = " & URTCID & ", "
        ssql += " a_adsnosu = " & ADS_ID & " "
        ssql += " WHERE (a_adid = " & AdsId & ")"
        eyaz.eyazdll4.SQL_KOS(ssql, False)

        Return True
    End Function
    ''' <summary>
    ''' Fills both branch pickers with the branches assigned to user UID. CbM_Sube always gets an
    ''' extra "Hiçbiri" row with id 0. CB_IS_SUBE gets that row only when parameter 078 is not 1.
    ''' </summary>
    Public Sub CbM_Sube_Doldur(ByRef CbM_Sube As eyaz.CbMs, ByVal UID As Long, ByVal Sec As Boolean, ByRef CB_IS_SUBE As ComboBox)
        Dim ssql As String = ""
        Dim TBS As New DataTable
        Dim TBS1 As New DataTable

        ssql = "SELECT SB.a_id, SB.a_adi"
        ssql += " FROM "
        ssql += " " & eyaz.eyazdll4.KUL.tfrm & "sube_kul AS SBKUL INNER JOIN"
        ssql += " " & eyaz.eyazdll4.KUL.tfrm & "sube AS SB ON SBKUL.a_subeid = SB.a_id"
        ssql += " WHERE(SBKUL.a_userid = " & UID & ")"
        TBS = eyaz.eyazdll4.SQL_TABLO_2005(eyaz.eyazdll4.B_SQL, ssql, "T", True, True, True, True)
        ' The row is added by position, which works because the query returns exactly a_id then
        ' a_adi.
        TBS.Rows.Add(0, "Hiçbiri")
        CbM_Sube.Ekle_Data(TBS, "a_id", "a_adi", Sec)

        ' The same query is run again, so the second picker gets its own table, and adding its
        ' "Hiçbiri" row cannot change the first picker's data.
        TBS1 = eyaz.eyazdll4.SQL_TABLO_2005(eyaz.eyazdll4.B_SQL, ssql, "T", True, True, True, False)
        If Val(eyaz.eyazdll4.Parametre(-1, "078")) = 1 Then

        Else
            TBS1.Rows.Add(0, "Hiçbiri")
        End If
        ' DisplayMember and ValueMember are set before DataSource, so the binding uses the right
        ' columns as soon as the data is attached.
        CB_IS_SUBE.DisplayMember = "a_adi"
        CB_IS_SUBE.ValueMember = "a_id"
        CB_IS_SUBE.DataSource = TBS1
    End Sub

    ''' <summary>
    ''' Writes a production exit ('C') stock voucher for reservation REZID. It inserts the header,
    ''' then one detail line per SDT row, updating stock and depot quantities for each line
    ''' inserted. Finally it sets the header total from the stored details. The result is the
    ''' voucher id, or 0 if the header insert failed.
    ''' </summary>
    Public Function STOK_URCIKIS_FISI(ByVal TUR As Integer, ByVal Op_Id As Integer, ByVal Tarih As String, ByVal Depo_Id As Long, ByVal SDT As DataTable, ByVal REZID As Long, ByVal Ads_No As Long) As Long
        Dim ssql As String = ""
        Dim L As Integer = 0
        Dim CKSID As Long = 0
        Dim BR As String = ""
        Dim SKID As Long = 0
        Dim MK As Double = 0
        Dim FT As Double = 0
        Dim TBB As New DataTable
        Dim FTL As Double = 0
        Dim STR As String = ""

        ssql = ""
        ssql = "SELECT Musteri.a_adi + ' ' + Musteri.a_soyadi as a_adsoyad, Odalar.a_kod"
        ssql += " FROM " & eyaz.eyazdll4.KUL.tfrm & "OTL_Rezervasyon as Rezervasyon"
        ssql += " LEFT OUTER JOIN " & eyaz.eyazdll4.KUL.tfrm & "OTL_Musteri as Musteri ON Rezervasyon.a_musid=Musteri.a_id  "
        ssql += " LEFT OUTER JOIN " & eyaz.eyazdll4.KUL.tfrm & "OTL_Odalar AS Odalar ON Rezervasyon.a_odaid = Odalar.a_id"
        ssql += " WHERE Rezervasyon.a_id=" & REZID
        TBB = eyaz.eyazdll4.SQL_TABLO(ssql, "T", False, False, False)


        ' The voucher id comes from the eyaz counter for voucher type TUR; the same value is used
        ' for a_id and a_kod and inside a_bno.
        CKSID = eyaz.eyazdll4.TSAY.MAX_FIS_SC(TUR, 1)


        ssql = ""
        ssql = "INSERT INTO " & eyaz.eyazdll4.KUL.tper & "stkhmas"
        ssql += " (a_gc, a_tur, a_id, a_kod, a_bno, a_ack, a_tarih, a_cari_id, a_ambar_id, a_isktop, a_kdvtop, a_tuttop, a_cuser, a_cdate, a_ctime, a_muser, a_mdate, a_mtime, a_bloke, a_kesin) "
        ssql += " Select "
        ssql += " 'C' as a_gc,"
        ssql += " " & TUR & " as a_tur,"
        ssql += " " & CKSID & " as a_id,"
        ssql += " N'" & CKSID & "' as a_kod,"
        ssql += " N'UC " & Op_Id & " - " & CKSID & "' as a_bno,"
        ' Single quotes in the room code and customer name are doubled, so they stay inside the
        ' N'...' literal.
        ssql += " N'" & REZID & " Rezervasyon Nolu  " & eyaz.eyazdll4.NULA(TBB, 0, "a_kod").Replace("'", "''") & " Oda Nolu " & eyaz.eyazdll4.NULA(TBB, 0, "a_adsoyad").Replace("'", "''") & " İsimli Müşterinin  " & Ads_No & " Nolu Adisyon Üretim Çıkış Emri' as a_ack,"
        ssql += " N'" & eyaz.eyazdll4.TTAR.TR2UK(Tarih) & "' as a_tarih,"
        ssql += " 0 as a_cari_id,"
        ssql += " " & Depo_Id & " as a_ambar_id,"
        ssql += " 0 as a_isktop,"
        ssql += " 0 as a_kdvtop,"
        ' MK and FT are still 0 at this point, so the header starts with a zero total; the UPDATE
        ' after the detail loop writes the real total.
        ssql += " " & eyaz.eyazdll4.kurus(MK * FT, 2) & " as a_tuttop,"
        ssql += " " & Val(eyaz.eyazdll4.KUL.KOD) & " as a_cuser,"
        ssql += " N'" & eyaz.eyazdll4.TTAR.TR2UK(DateTime.Now.ToShortDateString) & "' as a_cdate,"
        ssql += " N'" & DateTime.Now.ToShortTimeString & "' as a_ctime,"
        ssql += " " & Val(eyaz.eyazdll4.KUL.KOD) & " as a_muser,"
        ssql += " N'" & eyaz.eyazdll4.TTAR.TR2UK(DateTime.Now.ToShortDateString) & "' as a_mdate,"
        ssql += " N'" & DateTime.Now.ToShortTimeString & "' as a_mtime,"
        ssql += " 0 as a_bloke,"
        ssql += " 1 as a_kesin;"


        If eyaz.eyazdll4.SQL_KOS(ssql, False) Then
            For L = 0 To SDT.Rows.Count - 1

                SKID = eyaz.eyazdll4.NULD(SDT, L, "a_sid")
                MK = eyaz.eyazdll4.NULD(SDT, L, "a_mik")
                FT = eyaz.eyazdll4.NULD(SDT, L, "a_brf")
                FTL = eyaz.eyazdll4.NULD(SDT, L, "a_tut")
                BR = eyaz.eyazdll4.VT_BILGI_D(eyaz.eyazdll4.KUL.tfrm & "stok", "a_id", "a_birim", SKID)

                ssql = ""
                ssql = "INSERT INTO " & eyaz.eyazdll4.KUL.tper & "stkhdet"
                ssql += " (a_gc, a_tur, a_id, a_sira, a_tarih, a_cari_id, a_stok_id, a_ambar_id, a_mik, a_brmfiy, "
                ssql += " a_sbrmmik, a_sbrm, a_sbrmcrp, a_sbrmfiy,a_kdv, a_kdvtut, a_isk, a_isktut, a_tutar, a_ack, a_bloke, a_kesin) "
                ssql += " Select "
                ssql += " 'C' as a_gc,"
                ssql += " " & TUR & " as a_tur,"
                ssql += " " & CKSID & " as a_id,"
                ' Line numbers are 1-based, following SDT row order.
                ssql += " " & L + 1 & " as a_sira,"
                ssql += " N'" & eyaz.eyazdll4.TTAR.TR2UK(Tarih) & "' as a_tarih,"
                ssql += " 0 as a_cari_id,"
                ssql += " " & SKID & " as a_stok_id,"
                ssql += " " & Depo_Id & " as a_ambar_id,"
                ' Invariant culture keeps '.' as the decimal separator in the SQL text; for
                ' example, 1,5 under a comma culture is written as 1.5.
                ssql += " " & MK.ToString(System.Globalization.CultureInfo.InvariantCulture) & " as a_mik,"
                ssql += " " & eyaz.eyazdll4.kurus(FT, 2) & " as a_brmfiy,"
                ssql += " " & MK.ToString(System.Globalization.CultureInfo.InvariantCulture) & " as a_sbrmmik,"
                ssql += " '" & BR & "' as a_sbrm,"
                ssql += " " & 1 & " as a_sbrmcrp,"
                ssql += " " & eyaz.eyazdll4.kurus(FT, 2) & " as a_sbrmfiy,"
                ssql += " 0 as a_kdv,"
                ssql += " 0 as a_kdvtut,"
                ssql += " 0 as a_isk,"
                ssql += " 0 as a_isktut,"
                ssql += " " & eyaz.eyazdll4.kurus(FTL, 2) & "  as a_tutar,"
                ssql += " N'" & STR & "' as a_ack,"
                ssql += " 0 as a_bloke,"
                ssql += " 1 as a_kesin;"
                ' Stock and depot quantities are reduced only for details that were inserted, so a
                ' failed line changes neither the voucher total nor the stock.
                If eyaz.eyazdll4.SQL_KOS(ssql) Then
                    eyaz.eyazdll4.BG.stok_miktar(SKID, MK, "C+")
                    eyaz.eyazdll4.BG.depo_stok_miktar(Depo_Id, SKID, MK, "C+")
                End If
            Next

            ssql = ""
            ' The total is summed from the stored details, so lines that failed to insert are left
            ' out of a_tuttop.
            ssql = "SELECT     SUM(a_tutar) AS TUT"
            ssql += " FROM " & eyaz.eyazdll4.KUL.tper & "stkhdet"
            ssql += " WHERE      (a_tur = " & TUR & ") AND (a_id = " & CKSID & ")"
            TBB = eyaz.eyazdll4.SQL_TABLO(ssql, "F", False, False, False)

            ssql = ""
            ssql = "UPDATE " & eyaz.eyazdll4.KUL.tper & "stkhmas"
            ssql += " SET "
            ssql += " a_tuttop = " & eyaz.eyazdll4.NULD(TBB, 0, "TUT")
            ssql += " WHERE      (a_tur = " & TUR & ") AND (a_id = " & CKSID & ")"
            eyaz.eyazdll4.SQL_KOS(ssql, False)
            Return CKSID
        Else

            Return 0
        End If

    End Function
    ''' <summary>
    ''' Returns False at the first SDT row whose stock id has no linked OTL_Hizmet row (through
    ''' a_tsetid). Otherwise it returns True, which includes an empty SDT, where the loop never
    ''' runs.
    ''' </summary>
    Public Function OTL_Hizmet_Kontrol(SDT As DataTable) As Boolean
        Dim ssql As String
        Dim TB_KNT As New DataTable
        Dim i As Integer = 0
        Dim OA_ID As Long = 0

        'Rezervasyona Otel Yemek Hizmeti var mı diye kontrol ediyor

        For i = 0 To SDT.Rows.Count - 1
            ssql = ""
            ssql = "SELECT     Hizmet.a_id, Hizmet.a_ggid"
            ssql += " FROM     " & eyaz.eyazdll4.KUL.tfrm & "OTL_Hizmet AS Hizmet INNER JOIN"
            ssql += " " & eyaz.eyazdll4.KUL.tfrm & "stok AS Stok ON Hizmet.a_tsetid = Stok.a_id"
            ssql += "  WHERE (Stok.a_id = " & eyaz.eyazdll4.NULD(SDT, i, "a_sid") & ")"
            TB_KNT = eyaz.eyazdll4.SQL_TABLO(ssql, "DT", False, False, False)
            OA_ID = eyaz.eyazdll4.NULN(TB_KNT, 0, "a_id")
            If OA_ID = 0 Then Return False
        Next
        Return True
    End Function

End Module
