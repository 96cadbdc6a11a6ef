' Queues kitchen print jobs and keeps per-line discounts on restaurant bills. The print routines
' find the kitchen for an item through MUTFAK_BUL and read that kitchen's printer path from
' men_mutfak. They then build a plain-text slip, pass it through TURK and insert it into
' men_pserver: the slip goes in a_veri, the path in a_komut, and the status is 'H'. Nothing is
' printed directly here. Mutfak_Yazdir prints the lines flagged with a_yildiz = '*', grouped by
' kitchen, and then clears the flags, so it must run after the order lines are saved. The discount
' functions write a_iskoran and a_isktutar, where the amount is quantity times unit price divided
' by 100 times the rate.
Imports System.Data
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Utils
Imports eyaz.eyazdll4

Partial Module Genel

    ''' <summary>
    ''' Queues a kitchen slip for a deleted item given by Sil_ID. The slip text comes from
    ''' sinifmatbu.MUTFAK_YAZDIR(KID, KDOS, Ads_ID, Sil_ID). The table, stock item and branch are
    ''' read from the men_silinen row rather than passed in.
    ''' </summary>
    Sub Mutfak_Yazdir_Iptal_Matbu(ByVal KID As Integer, ByVal KDOS As String, ByVal Masa_ID As Long, ByVal Sil_ID As Long, ByVal Ads_ID As Long)
        '************************************************************************
        '*MUTFAK YAZDIR
        '************************************************************************

        Dim cmatbu As New sinifmatbu
        Dim CMD$ = ""
        Dim TEMP_WRK$ = ""
        Dim SORGU$ = ""
        Dim TMUT As DataTable
        Dim Mutfak_Id As Long = 0

        SORGU$ = ""
        SORGU$ = "SELECT     a_mid, a_sid, a_subeid"
        SORGU$ = SORGU$ & " FROM  " & KUL.tfrm & "men_silinen"
        SORGU$ = SORGU$ & " WHERE a_id=" & CStr(Sil_ID)
        TMUT = SQL_TABLO(SORGU$, "T", False, False, False)

        ' MUTFAK_BUL takes its arguments in the order stock, branch, table, the same order
        ' Mutfak_Yazdir_Iptal uses; only row 0 of the men_silinen result is read.
        Mutfak_Id = MUTFAK_BUL(NULN(TMUT, 0, "a_sid"), NULN(TMUT, 0, "a_subeid"), NULN(TMUT, 0, "a_mid"))

        SORGU$ = ""
        SORGU$ = "SELECT     Adisyon.a_mutfakid, Mutfak.a_yazyol , Adisyon.a_subeid"
        SORGU$ = SORGU$ & " FROM  " & KUL.tfrm & "men_adisyon AS Adisyon INNER JOIN"
        SORGU$ = SORGU$ & " " & KUL.tfrm & "men_mutfak AS Mutfak ON Adisyon.a_mutfakid = Mutfak.a_id"
        SORGU$ = SORGU$ & " WHERE     (Adisyon.a_mutfakid = " & CStr(Mutfak_Id) & ") "
        SORGU$ = SORGU$ & " GROUP BY Adisyon.a_mutfakid, Mutfak.a_yazyol , Adisyon.a_subeid"
        ' The join returns rows only while at least one men_adisyon line still points at this
        ' kitchen. GROUP BY collapses those lines, and row 0 supplies the printer path and branch
        ' used in the insert.
        TMUT = SQL_TABLO(SORGU$, "T", False, False, False)

        ' With no matching row there is no printer path, so nothing is queued.
        If TMUT.Rows.Count = 0 Then Exit Sub

        TEMP_WRK = cmatbu.MUTFAK_YAZDIR(KID, KDOS, Ads_ID, Sil_ID)
        TEMP_WRK = TURK(TEMP_WRK)

        Dim TEMP_KOD$ = ""
        ' The job key joins the user code, the current date and time with unpadded parts (9
        ' o'clock gives "9", not "09") and the sifre_uret(8) result. That last part is the only
        ' one not taken from the clock or the user.
        TEMP_KOD = KUL.KOD & "-" & Now.Year & "-" & Now.Month & "-" & Now.Day & " " & Now.Hour & ":" & Now.Minute & ":" & Now.Second & ":" & sifre_uret(8)

        SORGU$ = ""
        ' Here a_pda is empty and a_user is 0. The status 'H' is the value every routine in this
        ' module queues with.
        SORGU$ = "INSERT INTO " & KUL.tfrm & "men_pserver (a_id, a_tur, a_pda, a_user, a_tarih, a_saat, a_komut, a_veri, a_durum, a_sube, a_masa)"
        SORGU$ = SORGU$ & " VALUES "
        SORGU$ = SORGU$ & " ( "
        SORGU$ = SORGU$ & " '" & Replace(TEMP_KOD, "'", "''") & "', "
        SORGU$ = SORGU$ & " 'SİPARİŞ', "
        SORGU$ = SORGU$ & " '', "
        SORGU$ = SORGU$ & " 0 , "
        SORGU$ = SORGU$ & " N'" & TTAR.TR2UK(TTAR.TARIH()) & "', "
        SORGU$ = SORGU$ & " N'" & TTAR.TR2UK(TTAR.TARIH()) & " " & TTAR.SAAT() & "', "
        ' Text values have their single quotes doubled because the statement is built by
        ' concatenation; a path or slip containing an apostrophe would otherwise end the literal
        ' early and break the SQL.
        SORGU$ = SORGU$ & " N'" & Replace(NULA(TMUT, 0, "a_yazyol"), "'", "''") & "', "
        SORGU$ = SORGU$ & " N'" & Replace(TEMP_WRK, "'", "''") & "', "
        SORGU$ = SORGU$ & " N'H', "
        ' The branch is written without quotes, as a number.
        SORGU$ = SORGU$ & "  " & NULA(TMUT, 0, "a_subeid") & " , "
        SORGU$ = SORGU$ & "  " & CStr(Masa_ID) & " "
        SORGU$ = SORGU$ & " ) "

        SQL_KOS(SORGU$, False)

    End Sub

    ''' <summary>
    ''' Builds its own cancellation slip for product SADI with quantity MIK on table Masa_Id,
    ''' instead of taking the text from sinifmatbu.
    ''' </summary>
    Sub Mutfak_Yazdir_Iptal(ByVal Masa_Id As Long, ByVal SID As Long, ByVal SADI As String, ByVal MIK As Double, ByVal ADS_Id As Long)
        '************************************************************************
        '*MUTFAK YAZDIR
        '************************************************************************

        Dim SORGU$ = ""
        Dim TMUT As New DataTable
        Dim TMAS As New DataTable
        Dim VERI As New DataTable
        Dim CNT1% = 0
        Dim CNT2% = 0
        Dim CNT3% = 0
        Dim TEMP_WRK$ = ""
        Dim Mutfak_Id As Long = 0
        Dim YAZICI_ADRES$ = ""
        Dim YAZICI_BUL$ = ""
        Dim SUBE_ID As Long = 0

        SORGU$ = "SELECT a_id, a_kod, a_adi, a_sube "
        SORGU$ = SORGU$ & " FROM " & KUL.tfrm & "men_masa"
        SORGU$ = SORGU$ & " WHERE(a_id = " & CStr(Masa_Id) & ")"
        VERI = SQL_TABLO(SORGU$, "VERI", False, False, False)
        ' The branch comes from the table record when it is non-zero. Otherwise it falls back to
        ' a_subeid of the bill line for this stock item and bill.
        If NULN(VERI, 0, "a_sube") <> 0 Then
            SUBE_ID = NULN(VERI, 0, "a_sube")
        Else
            SORGU$ = "SELECT a_yildiz, a_mid, a_sira, a_sid, a_mik, a_brf, a_tut, a_tarih, a_saat, a_userid, a_not, a_durum, a_yer, a_cid, a_subeid, a_mutfakid"
            SORGU$ = SORGU$ & " FROM " & KUL.tfrm & "men_adisyon"
            SORGU$ = SORGU$ & " WHERE(a_mid = " & CStr(Masa_Id) & ") AND (a_sid = " & CStr(SID) & ")"
            SORGU$ = SORGU$ & " AND (a_master_id = " & CStr(ADS_Id) & ")"
            TMAS = SQL_TABLO(SORGU$, "VERI", False, False, False)
            SUBE_ID = NULN(TMAS, 0, "a_subeid")
        End If

        ' Same kitchen lookup as the other print routines: stock, branch, table.
        Mutfak_Id = MUTFAK_BUL(SID, SUBE_ID, Masa_Id)

        SORGU$ = ""
        SORGU$ = "SELECT     Adisyon.a_mutfakid, Mutfak.a_yazyol , Adisyon.a_subeid, Mutfak.a_adi"
        SORGU$ = SORGU$ & " FROM  " & KUL.tfrm & "men_adisyon AS Adisyon INNER JOIN"
        SORGU$ = SORGU$ & " " & KUL.tfrm & "men_mutfak AS Mutfak ON Adisyon.a_mutfakid = Mutfak.a_id"
        SORGU$ = SORGU$ & " WHERE     (Adisyon.a_mutfakid = " & CStr(Mutfak_Id) & ") "
        SORGU$ = SORGU$ & " GROUP BY Adisyon.a_mutfakid, Mutfak.a_yazyol , Adisyon.a_subeid, Mutfak.a_adi"
        ' Unlike the Matbu variant, this routine does not exit when no row comes back; the insert
        ' still runs with whatever NULA returns for the printer path.
        TMUT = SQL_TABLO(SORGU$, "T", False, False, False)
        YAZICI_ADRES$ = NULA(TMUT, 0, "a_yazyol")

        TEMP_WRK = ""
        TEMP_WRK = TEMP_WRK & "!! ÜRÜN İPTAL FİŞİ !! " & vbCrLf
        TEMP_WRK = TEMP_WRK & "İPTAL Mutfak : " & NULA(TMUT, 0, "a_adi") & vbCrLf
        TEMP_WRK = TEMP_WRK & "İPTAL Masa No: " & NULA(VERI, 0, "a_kod") & vbCrLf
        TEMP_WRK = TEMP_WRK & "Tarih          : " & Now.ToShortDateString & vbCrLf
        TEMP_WRK = TEMP_WRK & "Saat           : " & Now.ToLongTimeString & vbCrLf
        TEMP_WRK = TEMP_WRK & "Garson         : " & KUL.ADI & vbCrLf
        TEMP_WRK = TEMP_WRK & "-------------------------- ---------- " & vbCrLf
        TEMP_WRK = TEMP_WRK & "İPTAL Edilen Ürün          İPTAL Adet " & vbCrLf
        TEMP_WRK = TEMP_WRK & "-------------------------- ---------- " & vbCrLf

        ' The name is left-aligned in 26 characters and the quantity right-aligned in 10, matching
        ' the dashed rule above. Str puts a leading space before a non-negative number, so 2
        ' becomes " 2".
        TEMP_WRK = TEMP_WRK & Yasla(SADI, 26, "SOL") & " "
        TEMP_WRK = TEMP_WRK & Yasla(Str(MIK), 10, "SAG") & vbCrLf


        TEMP_WRK = TEMP_WRK & "-------------------------- ---------- " & vbCrLf
        For CNT3% = 1 To 10
            TEMP_WRK = TEMP_WRK & vbCrLf
        Next

        ' The control sequence built from PRNcm0 and PRNcm1 is added only when PRNcm0 is non-zero;
        ' Chr turns that code into a single character.
        If PRNcm0 <> 0 Then TEMP_WRK = TEMP_WRK & Chr(PRNcm0) & PRNcm1 & vbCrLf

        ' TURK runs on the finished text, after the control sequence has been added, so it covers
        ' everything stored in a_veri.
        TEMP_WRK = TURK(TEMP_WRK)

        Dim TEMP_KOD$ = ""
        TEMP_KOD = KUL.KOD & "-" & Now.Year & "-" & Now.Month & "-" & Now.Day & " " & Now.Hour & ":" & Now.Minute & ":" & Now.Second & ":" & sifre_uret(8)

        SORGU$ = ""
        SORGU$ = "INSERT INTO " & KUL.tfrm & "men_pserver (a_id, a_tur, a_pda, a_user, a_tarih, a_saat, a_komut, a_veri, a_durum, a_sube, a_masa)"
        SORGU$ = SORGU$ & " VALUES "
        SORGU$ = SORGU$ & " ( "
        SORGU$ = SORGU$ & " '" & Replace(TEMP_KOD, "'", "''") & "', "
        SORGU$ = SORGU$ & " 'SİPARİŞ', "
        SORGU$ = SORGU$ & " '" & Replace(NULA(TMUT, 0, "a_pda"), "'", "''") & "', "
        SORGU$ = SORGU$ & "  " & NULN(TMUT, 0, "Garson_Id") & " , "
        SORGU$ = SORGU$ & " '" & TTAR.TR2UK(TTAR.TARIH()) & "', "
        SORGU$ = SORGU$ & " '" & TTAR.TR2UK(TTAR.TARIH()) & " " & TTAR.SAAT() & "', "
        SORGU$ = SORGU$ & " '" & Replace(YAZICI_ADRES$, "'", "''") & "', "
        SORGU$ = SORGU$ & " '" & Replace(TEMP_WRK, "'", "''") & "', "
        SORGU$ = SORGU$ & " 'H', "
        ' The branch written here is SUBE_ID resolved above, not a column of the kitchen query.
        SORGU$ = SORGU$ & "  " & CStr(SUBE_ID) & " , "
        SORGU$ = SORGU$ & "  " & CStr(Masa_Id) & " "
        SORGU$ = SORGU$ & " ) "

        SQL_KOS(SORGU$, False)

    End Sub

    ''' <summary>
    ''' Applies discount rate IskOran to every line of bill Adisyon_No on table MasaID. Lines are
    ''' read from men_adisyon when Yer is "Adisyon" and from men_adisyong when Yer is "Adisyong".
    ''' </summary>
    Public Function Iskonto_Olustur(ByVal MasaID As Long, ByVal IskOran As Double, ByVal Yer As String, ByVal Adisyon_No As Long) As Boolean
        Dim SORGU$
        Dim TB As New DataTable
        ' The function returns False when any line's update fails.
        Dim MIK#
        Dim CNT% = 0
        Dim MIK1# = 0
        Dim SFT1# = 0

        SORGU = ""
        SORGU = "SELECT     a_mid, a_sira, a_sid, a_mik, a_brf, a_tut,a_isktutar"
        If Yer = "Adisyon" Then
            SORGU = SORGU & " FROM " & KUL.tfrm & "men_adisyon"
        ElseIf Yer = "Adisyong" Then
            SORGU = SORGU & " FROM " & KUL.tfrm & "men_adisyong"
        End If
        SORGU = SORGU & " WHERE a_mid=" & CStr(MasaID) & " AND a_master_id = " & CStr(Adisyon_No) & ""
        TB = SQL_TABLO(SORGU$, "T", False, False, False)

        ' The result starts True and can only become False. The loop continues after a failed
        ' update, so the other lines are still written. An empty bill returns True without any
        ' update.
        Iskonto_Olustur = True
        For CNT = 0 To TB.Rows.Count - 1
            MIK1 = 0
            SFT1 = 0
            MIK = 0
            MIK1 = NULD(TB, CNT, "a_mik")
            SFT1 = NULD(TB, CNT, "a_brf")
            ' Worked example: quantity 2, unit price 50 and rate 10 give 2 * 50 / 100 * 10 = 10.
            MIK = (MIK1 * SFT1 / 100) * IskOran

            SORGU = ""
            If Yer = "Adisyon" Then
                SORGU = SORGU & "UPDATE " & KUL.tfrm & "men_adisyon"
            ElseIf Yer = "Adisyong" Then
                SORGU = SORGU & "UPDATE " & KUL.tfrm & "men_adisyong"
            End If
            SORGU = SORGU & " SET "
            ' InvariantCulture always writes the decimal point as "."; under a culture that uses a
            ' comma, the value would split across the SET list.
            SORGU = SORGU & " a_iskoran =" & IskOran.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
            SORGU = SORGU & " a_isktutar =" & MIK.ToString(System.Globalization.CultureInfo.InvariantCulture) & ""
            ' The update matches lines by table and a_sira taken from the row just read, without
            ' the bill number.
            SORGU = SORGU & " WHERE a_mid=" & CStr(NULN(TB, CNT, "a_mid")) & " AND a_sira =" & CStr(NULN(TB, CNT, "a_sira"))
            If SQL_KOS(SORGU, False) = False Then Iskonto_Olustur = False
        Next

    End Function

    ''' <summary>
    ''' Sets both rate and amount to zero on every line of one bill, in the table chosen by Yer.
    ''' </summary>
    Public Function Iskonto_Temizle(ByVal MasaID As Long, ByVal Yer As String, ByVal Adisyon_No As Long) As Boolean
        '************************************************************************
        '* Isk O TEMİZLE
        '************************************************************************
        Dim SORGU$ = ""
        If Yer = "Adisyon" Then
            SORGU = "UPDATE " & KUL.tfrm & "men_adisyon"
        ElseIf Yer = "Adisyong" Then
            SORGU = "UPDATE " & KUL.tfrm & "men_adisyong"
        End If
        SORGU = SORGU & " SET "
        SORGU = SORGU & " a_iskoran=0,"
        SORGU = SORGU & " a_isktutar=0"
        SORGU = SORGU & " WHERE a_mid=" & CStr(MasaID) & " AND a_master_id = " & CStr(Adisyon_No) & ""
        ' The result is exactly the SQL_KOS result for this single statement.
        If SQL_KOS(SORGU, False) = True Then Return True Else Return False
    End Function

    ''' <summary>
    ''' Recomputes a_isktutar for one line, identified by table, a_sira and bill, from the line's
    ''' stored a_mik, a_brf and a_iskoran, so the amount follows its current quantity and price.
    ''' Only men_adisyon is touched.
    ''' </summary>
    Public Function Iskonto_Duzelt(ByVal MasaID As Long, ByVal Sira As Long, ByVal Adisyon_No As Long) As Boolean
        Dim SORGU$
        Dim TB As New DataTable
        Dim IskTutar# = 0
        SORGU = ""
        SORGU = "SELECT a_mik, a_brf,a_iskoran"
        SORGU = SORGU & " FROM " & KUL.tfrm & "men_adisyon"
        SORGU = SORGU & " WHERE a_mid=" & CStr(MasaID) & " AND a_sira =" & CStr(Sira) & " AND a_master_id=" & CStr(Adisyon_No)
        TB = SQL_TABLO(SORGU$, "T", False, False, False)
        ' When no line matches, nothing is updated.
        If TB.Rows.Count <> 0 Then
            IskTutar = (NULD(TB, 0, "a_mik") * NULD(TB, 0, "a_brf") / 100) * NULD(TB, 0, "a_iskoran")
            SORGU = ""
            SORGU = SORGU & "UPDATE " & KUL.tfrm & "men_adisyon"
            SORGU = SORGU & " SET "
            SORGU = SORGU & " a_isktutar =" & IskTutar.ToString(System.Globalization.CultureInfo.InvariantCulture) & ""
            SORGU = SORGU & " WHERE a_mid=" & CStr(MasaID) & " AND a_sira =" & CStr(Sira) & " AND a_master_id=" & CStr(Adisyon_No)
            SQL_KOS(SORGU, False)
        End If
        ' Returns True in every case, including when no line matched or the update failed.
        Return True
    End Function

    ''' <summary>
    ''' Queues one order slip per kitchen for the lines of bill Ads_Id on table Masa_Id that are
    ''' still flagged a_yildiz = '*', with customer C_ID in the header, and then clears the flags.
    ''' </summary>
    Sub Mutfak_Yazdir(ByVal Masa_Id As Long, ByVal Masa_No As String, ByVal C_ID As Long, ByVal Ads_Id As Long)
        '************************************************************************
        '*MUTFAK YAZDIR
        '************************************************************************

        Dim SORGU$ = ""
        Dim TMUT As New DataTable
        Dim TABLE As New DataTable
        Dim ADS As New DataTable
        Dim CNT1% = 0
        Dim CNT2% = 0
        Dim CNT3% = 0
        Dim TEMP_WRK$ = ""
        Dim TEMP_WRK2$ = ""
        Dim YAZICI_ADRES$ = ""
        Dim YAZICI_BUL$ = ""
        Dim KISI_SAYISI As Long = 0

        SORGU$ = ""
        SORGU$ = "SELECT     a_id, a_subeid, a_kisi_sayisi"
        SORGU$ = SORGU$ & " FROM  " & KUL.tfrm & "men_adisyonmas"
        SORGU$ = SORGU$ & " WHERE a_id=" & CStr(Ads_Id)
        ADS = SQL_TABLO(SORGU$, "AD", False, False, False)
        ' The guest count comes from the bill header. ADS is reused below, first for the customer
        ' and then for the table record.
        KISI_SAYISI = NULN(ADS, 0, "a_kisi_sayisi")

        SORGU$ = ""
        SORGU$ = "SELECT a_mutfakid AS Mutfak "
        SORGU$ = SORGU$ & " FROM " & KUL.tfrm & "men_adisyon"
        SORGU$ = SORGU$ & " WHERE (a_mid = " & CStr(Masa_Id) & ") AND (a_yildiz = '*')"
        SORGU$ = SORGU$ & " AND (a_master_id = " & CStr(Ads_Id) & ")"
        SORGU$ = SORGU$ & " GROUP BY a_mutfakid"
        ' Returns one row per kitchen that has at least one flagged line. When it is empty,
        ' nothing is queued, but the flags are still cleared below.
        TMUT = SQL_TABLO(SORGU$, "T", False, False, False)


        For CNT2% = 0 To TMUT.Rows.Count - 1

            SORGU$ = ""
            SORGU$ = "SELECT "
            SORGU$ = SORGU$ & " " & KUL.tfrm & "men_adisyon.a_mid, "

            SORGU$ = SORGU$ & " " & KUL.tfrm & "men_adisyon.a_yildiz, "

            SORGU$ = SORGU$ & " " & KUL.tfrm & "men_adisyon.a_adet, "
            SORGU$ = SORGU$ & " " & KUL.tfrm & "men_adisyon.a_porsiyon, "

            SORGU$ = SORGU$ & " " & KUL.tfrm & "men_adisyon.a_mik, "
            SORGU$ = SORGU$ & " " & KUL.tfrm & "men_adisyon.a_brf, "
            SORGU$ = SORGU$ & " " & KUL.tfrm & "men_adisyon.a_tut, "
            SORGU$ = SORGU$ & " " & KUL.tfrm & "men_adisyon.a_not, "
            SORGU$ = SORGU$ & " " & KUL.tfrm & "men_adisyon.a_subeid, "
            SORGU$ = SORGU$ & " " & KUL.tfrm & "stok.a_kod, "
            SORGU$ = SORGU$ & " " & KUL.tfrm & "stok.a_adi, "
            SORGU$ = SORGU$ & " " & KUL.tfrm & "stok.a_birim, "
            SORGU$ = SORGU$ & " " & KUL.tfrm & "men_mutfak.a_kod AS Mutfak_Kod, "
            SORGU$ = SORGU$ & " " & KUL.tfrm & "men_mutfak.a_adi AS Mutfak_Adi, "
            SORGU$ = SORGU$ & " " & KUL.tfrm & "men_mutfak.a_yazyol "
            SORGU$ = SORGU$ & " FROM  " & KUL.tfrm & "men_adisyon INNER JOIN"
            SORGU$ = SORGU$ & " " & KUL.tfrm & "stok ON " & KUL.tfrm & "men_adisyon.a_sid = " & KUL.tfrm & "stok.a_id INNER JOIN"
            SORGU$ = SORGU$ & " " & KUL.tfrm & "men_mutfak ON " & KUL.tfrm & "men_adisyon.a_mutfakid = " & KUL.tfrm & "men_mutfak.a_id"
            SORGU$ = SORGU$ & " WHERE "
            SORGU$ = SORGU$ & " (" & KUL.tfrm & "men_adisyon.a_mid = " & CStr(Masa_Id) & ") AND "
            SORGU$ = SORGU$ & " (" & KUL.tfrm & "men_adisyon.a_master_id = " & CStr(Ads_Id) & ") AND "
            SORGU$ = SORGU$ & " (" & KUL.tfrm & "men_adisyon.a_yildiz = '*') AND "
            SORGU$ = SORGU$ & " (" & KUL.tfrm & "men_adisyon.a_mutfakid = " & NULN(TMUT, CNT2%, "Mutfak") & ")"
            ' Rows are sorted by note descending, then by a_sira descending, so within equal notes
            ' the highest a_sira is printed first.
            SORGU$ = SORGU$ & " ORDER BY " & KUL.tfrm & "men_adisyon.a_not DESC, " & KUL.tfrm & "men_adisyon.a_sira DESC"
            TABLE = SQL_TABLO(SORGU$, "T", False, False, False)

            ' Every row here belongs to the same kitchen, so row 0's printer path stands for all
            ' of them.
            YAZICI_ADRES$ = NULA(TABLE, 0, "a_yazyol")

            'CARI BILGI OKUNUYOR
            SORGU$ = ""
            SORGU$ = "SELECT a_id, a_ftel, a_fistel1, a_fistel2, a_fgsm, a_fgsm2, a_kod, a_adi, a_fadres1, a_fadres2, a_fadres3 "
            SORGU$ = SORGU$ & " FROM " & KUL.tfrm & "cari"
            SORGU$ = SORGU$ & " WHERE  a_id = " & CStr(C_ID) & ""
            ' The customer is read again on each pass, although C_ID does not change inside the
            ' loop.
            ADS = SQL_TABLO(SORGU$, "cari", False, False, False)

            TEMP_WRK = ""
            ' Header fields are padded to 40 characters, the width of the dashed rules.
            TEMP_WRK = TEMP_WRK & Yasla(NULA(ADS, 0, "a_ftel"), 40, "SOL") & vbCrLf
            TEMP_WRK = TEMP_WRK & Yasla(NULA(ADS, 0, "a_adi"), 40, "SOL") & vbCrLf
            TEMP_WRK = TEMP_WRK & Yasla(NULA(ADS, 0, "a_fadres1"), 40, "SOL") & vbCrLf
            TEMP_WRK = TEMP_WRK & Yasla(NULA(ADS, 0, "a_fadres2"), 40, "SOL") & vbCrLf
            TEMP_WRK = TEMP_WRK & Yasla(NULA(ADS, 0, "a_fadres3"), 40, "SOL") & vbCrLf
            TEMP_WRK = TEMP_WRK & "--------------------------------------- " & vbCrLf
            TEMP_WRK = TEMP_WRK & "Kişi Sayısı    : " & KISI_SAYISI & vbCrLf
            TEMP_WRK = TEMP_WRK & "Sipariş Mutfak : " & NULA(TABLE, 0, "Mutfak_Adi") & vbCrLf
            TEMP_WRK = TEMP_WRK & "Sipariş Masa No: " & Masa_No & vbCrLf
            TEMP_WRK = TEMP_WRK & "Tarih          : " & Now.ToShortDateString & vbCrLf
            TEMP_WRK = TEMP_WRK & "Saat           : " & Now.ToLongTimeString & vbCrLf
            TEMP_WRK = TEMP_WRK & "Personel       : " & KUL.ADI & vbCrLf
            TEMP_WRK = TEMP_WRK & "PDA            : " & vbCrLf
            TEMP_WRK = TEMP_WRK & "------------------------------ -------- " & vbCrLf
            TEMP_WRK = TEMP_WRK & "Ürün                           Mik X Por" & vbCrLf
            TEMP_WRK = TEMP_WRK & "------------------------------ -------- " & vbCrLf

            Dim TEMP_KOD$

            ' Each item line gets widths 29, 5 and 3 from Yasla, for name, count and portion,
            ' separated by a space and an "X". A line whose a_not is blank after Trim gets no note
            ' line.
            For CNT1% = 0 To TABLE.Rows.Count - 1
                TEMP_WRK = TEMP_WRK & Yasla(NULA(TABLE, CNT1%, "a_adi"), 29, "SOL") & " "
                TEMP_WRK = TEMP_WRK & Yasla(NULA(TABLE, CNT1%, "a_adet"), 5, "SOL")
                TEMP_WRK = TEMP_WRK & "X"
                TEMP_WRK = TEMP_WRK & Yasla(NULA(TABLE, CNT1%, "a_porsiyon"), 3, "SAG") & vbCrLf
                If Trim(NULA(TABLE, CNT1%, "a_not")) <> "" Then
                    TEMP_WRK2$ = ""
                    ' The note is padded to 35 characters inside "( " and " )", giving a
                    ' 39-character line like the item lines.
                    TEMP_WRK2$ = "( " & Yasla(NULA(TABLE, CNT1%, "a_not"), 35, "SOL") & " )"
                    TEMP_WRK = TEMP_WRK & TEMP_WRK2 & vbCrLf
                End If
            Next

            TEMP_WRK = TEMP_WRK & "------------------------------ -------- " & vbCrLf
            For CNT3% = 1 To 10
                TEMP_WRK = TEMP_WRK & vbCrLf
            Next

            If PRNcm0 <> 0 Then TEMP_WRK = TEMP_WRK & Chr(PRNcm0) & PRNcm1 & vbCrLf

            TEMP_WRK = TURK(TEMP_WRK)

            TEMP_KOD = ""
            TEMP_KOD = KUL.KOD & "-" & Now.Year & "-" & Now.Month & "-" & Now.Day & " " & Now.Hour & ":" & Now.Minute & ":" & Now.Second & ":" & sifre_uret(8)

            SORGU$ = "SELECT a_id, a_kod, a_adi, a_sube "
            SORGU$ = SORGU$ & " FROM " & KUL.tfrm & "men_masa"
            SORGU$ = SORGU$ & " WHERE(a_id = " & CStr(Masa_Id) & ")"
            ' ADS now holds the table record and overwrites the customer data, which is already in
            ' the slip.
            ADS = SQL_TABLO(SORGU$, "VERI", False, False, False)

            SORGU$ = ""
            SORGU$ = "INSERT INTO " & KUL.tfrm & "men_pserver (a_id, a_tur, a_pda, a_user, a_tarih, a_saat, a_komut, a_veri, a_durum, a_sube, a_masa)"
            SORGU$ = SORGU$ & " VALUES "
            SORGU$ = SORGU$ & " ( "
            SORGU$ = SORGU$ & " '" & Replace(TEMP_KOD, "'", "''") & "', "
            SORGU$ = SORGU$ & " 'SİPARİŞ', "
            SORGU$ = SORGU$ & " '" & Replace(NULA(TABLE, 0, "a_pda"), "'", "''") & "', "
            SORGU$ = SORGU$ & "  " & NULN(TABLE, 0, "Garson_Id") & " , "
            SORGU$ = SORGU$ & " '" & TTAR.TR2UK(TTAR.TARIH()) & "', "
            SORGU$ = SORGU$ & " '" & TTAR.TR2UK(TTAR.TARIH()) & " " & TTAR.SAAT() & "', "
            SORGU$ = SORGU$ & " '" & Replace(YAZICI_ADRES$, "'", "''") & "', "
            SORGU$ = SORGU$ & " '" & Replace(TEMP_WRK, "'", "''") & "', "
            SORGU$ = SORGU$ & " 'H', "
            ' The branch is the table's a_sube when that is non-zero, otherwise the first line's
            ' a_subeid.
            If NULN(ADS, 0, "a_sube") <> 0 Then SORGU$ = SORGU$ & "  " & NULN(ADS, 0, "a_sube") & " , " Else SORGU$ = SORGU$ & "  " & NULN(TABLE, 0, "a_subeid") & " , "
            SORGU$ = SORGU$ & "  " & CStr(Masa_Id) & " "
            SORGU$ = SORGU$ & " ) "

            SQL_KOS(SORGU$, False)

        Next

        ' Clears the flag on every line of this table and bill, flagged or not, so the next call
        ' prints only lines flagged after this one. It must come after the loop, because clearing
        ' first would leave nothing to print. It also runs when an insert failed, since the
        ' SQL_KOS results are not checked.
        SORGU$ = ""
        SORGU$ = "UPDATE " & KUL.tfrm & "men_adisyon"
        SORGU$ = SORGU$ & " SET "
        SORGU$ = SORGU$ & " a_yildiz = ''"
        SORGU$ = SORGU$ & " WHERE (a_mid = " & CStr(Masa_Id) & ")"
        SORGU$ = SORGU$ & " AND (a_master_id = " & CStr(Ads_Id) & ")"
        SQL_KOS(SORGU$, False)

    End Sub

End Module
