' Builds the text of a restaurant bill and queues it as a print job. Adisyon_Yazdir reads the bill
' header, sums the bill's totals and lines from one of three detail tables chosen by Yer, and lays
' out a 40-column text. It fills that text from the lines, the customer record and the header and
' footer texts of men_tanim row 1, passes it through TURK and returns it through AdisyonText.
' Unless Yer is "SIPARIS", it then inserts a men_pserver row whose a_komut holds a printer path
' and clears a_yildiz on the bill's lines. PRNADI, PRNcm0 and PRNcm1 are module fields that
' Yazici_Ayarlari_Oku fills; until it runs they keep whatever they held before.
Imports DevExpress.XtraCharts
Imports System.Security.Cryptography
Imports eyaz.eyazdll4

Partial Module Genel

#Region "ADISYONLAR"
    ''' <summary>
    ''' The printer settings of Tanımlar (men_tanim row 1) that shape the printed bills and the day
    ''' end: a_yazici the printer kind (Yazici_Turleri), a_esc1 the code of a closing command
    ''' character, a_esc2 the text after it, a_bekle the wait. The start (Ana_Load) reads them.
    ''' </summary>
    Public Sub Yazici_Ayarlari_Oku()
        ' Only the a_id = 1 row is read, and row 0 of the result feeds all four module fields used
        ' when a bill is laid out.
        Dim T As DataTable = SQL_TABLO("SELECT a_yazici, a_esc1, a_esc2, a_bekle FROM " & KUL.tfrm & "men_tanim WHERE a_id = 1", "T", False, False, False)
        PRNADI = NULA(T, 0, "a_yazici")
        PRNcm0 = NULN(T, 0, "a_esc1")
        PRNcm1 = NULA(T, 0, "a_esc2")
        PRNbek = NULN(T, 0, "a_bekle")
    End Sub

    ''' <summary>
    ''' xTutar is printed as the final total as given and is not computed here. Tur "M" flags the
    ''' table and Tur "P" overrides the bill number and branch. TUTDRM drops non-positive lines from
    ''' the printed list. Yer picks the detail table and, with "SIPARIS", stops before queuing. The
    ''' finished text comes back through AdisyonText.
    ''' </summary>
    Public Sub Adisyon_Yazdir(xTutar As String, C_ID As Int64, Masa As String, Masa_Id As Int64, ADS_NO As Int64, Tur As String, Sbe As Int64, TUTDRM As Boolean, ByRef AdisyonText As String, Ads_Id As Int64, Yer As String)
        Dim ST1 As String = ""
        Dim Ysay As Integer = 0
        Dim ESC0 As Int64 = 30
        Dim komut As String = ""
        Dim ct As New DataTable
        Dim At As New DataTable
        Dim At2 As New DataTable
        Dim TUTAR As Double = 0
        Dim ISKTUTAR As Double = 0
        Dim A_Yaz As String = ""
        Dim Say As New DataTable
        Dim MSBE As Int64 = 0
        Dim ADSNO As Int64 = 0
        Dim KisiSayi As Int64 = 0

        komut = ""
        komut = "SELECT     a_id, a_subeid, a_kisi_sayisi"
        komut += " FROM  " & KUL.tfrm & "men_adisyonmas"
        komut += " WHERE " & "a_id" & "=" & Ads_Id
        ct = SQL_TABLO(komut, "AD", False, False, False)

        ' The header row supplies the printed bill number, the guest count and the branch that
        ' later picks the print path and fills a_sube.
        ADSNO = NULN(ct, 0, "a_id")
        KisiSayi = NULN(ct, 0, "a_kisi_sayisi")
        MSBE = NULN(ct, 0, "a_subeid")

        komut = ""

        ' TAHSILAT reads men_adisyong, GUNSONU reads men_adskapat and anything else reads
        ' men_adisyon. The same choice is repeated for the line query, so totals and lines come
        ' from one table.
        komut = "SELECT SUM(a_isktutar) AS a_isktop, SUM(a_tut) AS a_tuttop"
        If Yer = "TAHSILAT" Then
            komut += " FROM " & KUL.tfrm & "men_adisyong"
        ElseIf Yer = "GUNSONU" Then
            komut += " FROM " & KUL.tfrm & "men_adskapat"
        Else
            komut += " FROM " & KUL.tfrm & "men_adisyon"
        End If
        komut += " WHERE a_master_id=" & Ads_Id

        Say = SQL_TABLO(komut, "AD", False, False, False)

        TUTAR = NULD(Say, 0, "a_tuttop")
        ISKTUTAR = NULD(Say, 0, "a_isktop")

        ' For table bills the men_masa row gets a_adsbas = 1 before any text is built, whatever
        ' printer kind is set.
        If Tur = "M" Then
            komut = ""
            komut = "UPDATE " & KUL.tfrm & "men_masa"
            komut += " SET "
            komut += " a_adsbas = 1"
            komut += " WHERE(a_id = " & Masa_Id & ")"

            SQL_KOS(komut, False)
        End If
        ' For "P" the caller's number and branch replace the header values, so the printed number
        ' and the queued a_sube follow the caller.
        If Tur = "P" Then
            ADSNO = ADS_NO
            MSBE = Sbe
        End If

        ' The bill has one layout, built for every printer kind the code knows (an empty PRNADI
        ' is the barcode printer, as in the day end). For any other name the text stays empty,
        ' yet a job is still queued below unless Yer is "SIPARIS".
        If PRNADI = "" Or Yazici_Turleri.Contains(PRNADI) Then

            komut = ""
            komut = "SELECT A.a_mid, A.a_sid, A.a_not, S.a_adi, A.a_master_id, SUM(A.a_mik) AS a_mik, A.a_brf, SUM(A.a_tut) AS a_tut, A.a_satdurum"
            If Yer = "TAHSILAT" Then
                komut += " FROM " & KUL.tfrm & "men_adisyong AS A INNER JOIN"
            ElseIf Yer = "GUNSONU" Then
                komut += " FROM " & KUL.tfrm & "men_adskapat AS A INNER JOIN"
            Else
                komut += " FROM " & KUL.tfrm & "men_adisyon AS A INNER JOIN"
            End If
            komut += " " & KUL.tfrm & "stok AS S ON A.a_sid = S.a_id "
            komut += " WHERE (A.a_master_id = " & Ads_Id & ")"
            ' Lines with a_tut of zero or less are left off the list, but the totals read earlier
            ' still include them.
            If TUTDRM = True Then
                komut += " AND A.a_tut > 0"
            End If
            ' Rows of the same product, note, unit price and sale state are merged. For example,
            ' quantities 1 and 2 at price 10 print as one row of 3 and 30.
            komut += " GROUP BY A.a_mid, A.a_sid, A.a_not, S.a_adi, A.a_master_id, A.a_brf, A.a_satdurum"
            At = SQL_TABLO(komut, "VERI", False, False, False)

            ' Supplies the header text a_adsbas and the five footer texts a_adsson1 to a_adsson5.
            komut = "SELECT a_id, a_veri1, a_veri2, a_veri3, a_veri4, a_yazici, a_esc1, a_esc2, a_zaman, a_bekle, a_adsbas, a_adsson1, a_adsson2, a_adsson3, a_adsson4, a_adsson5"
            komut += " FROM " & KUL.tfrm & "men_tanim "
            komut += " WHERE a_id = 1"
            At2 = SQL_TABLO(komut, "T", False, False, False)

            A_Yaz = ""

            komut = ""
            komut = "SELECT a_id, a_ftel, a_fistel1, a_fistel2, a_fgsm, a_fgsm2, a_kod, a_adi, a_fadres1, a_fadres2, a_fadres3 "
            komut += " FROM " & KUL.tfrm & "cari"
            komut += " WHERE  a_id = " & C_ID
            ct = SQL_TABLO(komut, "cari", False, False, False)

            A_Yaz = A_Yaz & Yasla(NULA(At2, 0, "a_adsbas"), 40, "ORT") & vbCrLf
            A_Yaz = A_Yaz & Yasla(NULA(ct, 0, "a_ftel"), 40, "SOL") & vbCrLf
            A_Yaz = A_Yaz & Yasla(NULA(ct, 0, "a_adi"), 40, "SOL") & vbCrLf
            A_Yaz = A_Yaz & Yasla(NULA(ct, 0, "a_fadres1"), 40, "SOL") & vbCrLf
            A_Yaz = A_Yaz & Yasla(NULA(ct, 0, "a_fadres2"), 40, "SOL") & vbCrLf
            A_Yaz = A_Yaz & Yasla(NULA(ct, 0, "a_fadres3"), 40, "SOL") & vbCrLf
            A_Yaz = A_Yaz & "Kişi Sayısı         : " & KisiSayi & vbCrLf
            A_Yaz = A_Yaz & "Personel Adı        : " & KUL.ADI & vbCrLf

            A_Yaz = A_Yaz & "Adisyon Fisi   Nosu : " & ADSNO & vbCrLf

            A_Yaz = A_Yaz & Yasla("Masa Nosu: " & Masa, 40, "SOL") & vbCrLf
            A_Yaz = A_Yaz & "Tarih :" & TTAR.TARIH() & "     Saat : " & TTAR.SAAT() & vbCrLf

            ST1 = ""
            ' The columns are 17, 5, 6 and 8 wide with single spaces between, 39 characters in
            ' all, inside the 40-column layout.
            ST1 = Yasla("Urun Adi", 17, "SOL")
            ST1 = ST1 & " " & Yasla("Mik.", 5, "SAG")
            ST1 = ST1 & " " & Yasla("Br.Fiyat", 6, "SAG")
            ST1 = ST1 & " " & Yasla("Tutar", 8, "SAG")
            A_Yaz = A_Yaz & ST1 & vbCrLf

            ST1 = ""
            ST1 = Yasla("--------------------", 17, "SOL")
            ST1 = ST1 & " " & Yasla("-----", 5, "SAG")
            ST1 = ST1 & " " & Yasla("--------", 6, "SAG")
            ST1 = ST1 & " " & Yasla("----------", 8, "SAG")
            A_Yaz = A_Yaz & ST1 & vbCrLf
            For Ysay = 0 To At.Rows.Count - 1
                ST1 = ""
                ' Two leading spaces plus a 15-wide name keep the name column at 17, in line with
                ' the heading.
                ST1 = ST1 & " "
                ST1 = ST1 & " " & Yasla(NULA(At, Ysay, "a_adi"), 15, "SOL")
                ST1 = ST1 & " " & Yasla(NULA(At, Ysay, "a_mik"), 5, "SAG")

                ' A sale state of 0 prints the price and amount, and 1 and 2 print the words
                ' shown. Any other state adds no product row, though its note below is still
                ' printed.
                If NULN(At, Ysay, "a_satdurum") = 0 Then
                    ST1 = ST1 & " " & Yasla(NULA(At, Ysay, "a_brf"), 6, "SAG")
                    ST1 = ST1 & " " & Yasla(NULA(At, Ysay, "a_tut"), 8, "SAG")
                    A_Yaz = A_Yaz & ST1 & vbCrLf
                ElseIf NULN(At, Ysay, "a_satdurum") = 1 Then
                    ST1 = ST1 & " " & Yasla("BDLSIZ", 6, "SAG")
                    ST1 = ST1 & " " & Yasla("BDLSIZ", 8, "SAG")
                    A_Yaz = A_Yaz & ST1 & vbCrLf
                ElseIf NULN(At, Ysay, "a_satdurum") = 2 Then
                    ST1 = ST1 & " " & Yasla("IKRAM", 6, "SAG")
                    ST1 = ST1 & " " & Yasla("IKRAM", 8, "SAG")
                    A_Yaz = A_Yaz & ST1 & vbCrLf
                End If
                If NULA(At, Ysay, "a_not") <> "" Then
                    ST1 = ""
                    ' A 35-wide note inside "( " and " )" makes 39 characters.
                    ST1 = "( " & Yasla(NULA(At, Ysay, "a_not"), 35, "SOL") & " )"
                    A_Yaz = A_Yaz & ST1 & vbCrLf
                End If
            Next
            A_Yaz = A_Yaz & "--------------------------- ---------- " & vbCrLf

            ' The subtotal and discount rows appear only when there is a discount; otherwise only
            ' the caller's total is printed. Str always writes a period as the decimal mark and a
            ' leading space for positive numbers, which Trim removes. For example, 125.5 becomes
            ' "125.5" and is right-aligned to "   125.5".
            If ISKTUTAR <> 0 Then
                A_Yaz = A_Yaz & "                   AraTop : " & Yasla(Trim(Str(TUTAR)), 8, "SAG") & vbCrLf
                A_Yaz = A_Yaz & "                   IskTop : " & Yasla(Trim(Str(ISKTUTAR)), 8, "SAG") & vbCrLf
                A_Yaz = A_Yaz & "                    Tutar : " & Yasla(Trim(Str(xTutar)), 8, "SAG") & vbCrLf
            Else
                A_Yaz = A_Yaz & "                    Tutar : " & Yasla(Trim(Str(xTutar)), 8, "SAG") & vbCrLf
            End If

            A_Yaz = A_Yaz & "Bilgilendirme Icindir Mali Degeri Yok." & vbCrLf
            A_Yaz = A_Yaz & "--------------------------- ---------- " & vbCrLf
            A_Yaz = A_Yaz & vbCrLf
            A_Yaz = A_Yaz & Yasla(NULA(At2, 0, "a_adsson1"), 40, "SOL") & vbCrLf
            A_Yaz = A_Yaz & Yasla(NULA(At2, 0, "a_adsson2"), 40, "SOL") & vbCrLf
            A_Yaz = A_Yaz & Yasla(NULA(At2, 0, "a_adsson3"), 40, "SOL") & vbCrLf
            A_Yaz = A_Yaz & Yasla(NULA(At2, 0, "a_adsson4"), 40, "SOL") & vbCrLf
            A_Yaz = A_Yaz & Yasla(NULA(At2, 0, "a_adsson5"), 40, "SOL") & vbCrLf
            For Ysay = 1 To 4
                A_Yaz = A_Yaz & vbCrLf
            Next
            ' A zero code means no closing command. Otherwise the character with that code is
            ' followed by the text from a_esc2.
            If PRNcm0 <> 0 Then
                A_Yaz = A_Yaz & Chr(PRNcm0) & PRNcm1 & vbCrLf
            End If
        End If
        ' The converted text is both returned and stored as the job's a_veri below.
        A_Yaz = TURK(A_Yaz, 0)
        AdisyonText = A_Yaz
        ' Order screens only get the text back: no job is queued and a_yildiz is left as it was.
        If Yer = "SIPARIS" Then
            Exit Sub
        End If

        Dim kid As String = ""
        ' The job id joins the user code, the date and time parts with no zero padding (9 seconds
        ' gives "9") and the result of sifre_uret(8).
        kid = KUL.KOD & "-" & Now.Year & "-" & Now.Month & "-" & Now.Day & " " & Now.Hour & ":" & Now.Minute & ":" & Now.Second & ":" & sifre_uret(8)

        ' With Merkez set, the branch's a_yazyol is tried first. Without it, or when it is empty,
        ' the path comes from the table's area and then falls back to "YAZ.BAT". From this point
        ' A_Yaz holds the path, not the bill text.
        If Merkez = True Then
            komut = ""
            Dim dct As New DataTable
            komut = ""
            komut = "SELECT a_yazyol "
            komut += " FROM " & KUL.tfrm & "sube"
            komut += " WHERE(a_id = " & MSBE & ")"
            dct = SQL_TABLO(komut, "Tablo", False, False, False)
            If NULA(dct, 0, "a_yazyol") <> "" Then
                A_Yaz = NULA(dct, 0, "a_yazyol")
                komut = ""
                ' a_komut holds the path, a_veri the bill text and a_durum 'H'. a_user is Val of
                ' the user code, so a non-numeric code gives 0.
                komut = "INSERT INTO " & KUL.tfrm & "men_pserver (a_id, a_tur, a_pda, a_user, a_tarih, a_saat, a_komut, a_veri, a_durum, a_sube, a_masa)"
                komut += " VALUES "
                komut += " ( "
                ' Doubling apostrophes keeps quotes in the id, path or bill text inside their SQL
                ' string literals.
                komut += " '" & Replace(kid, "'", "''") & "', "
                komut += " 'ADİSYON', "
                komut += " '" & "" & "', "
                komut += "  " & Val(KUL.KOD) & " , "
                komut += " '" & TTAR.TR2UK(TTAR.TARIH()) & "', "
                komut += " '" & TTAR.TR2UK(TTAR.TARIH()) & " " & TTAR.SAAT() & "', "
                komut += " '" & Replace(A_Yaz, "'", "''") & "', "
                komut += " '" & Replace(AdisyonText, "'", "''") & "', "
                komut += " '" & "H" & "', "
                komut += "  " & MSBE & " , "
                komut += "  " & Masa_Id & "  "
                komut += " ) "
                SQL_KOS(komut, False)
            Else
                komut = ""
                komut = "SELECT     Men_MasaYer.a_yazyol"
                komut += " FROM  " & KUL.tfrm & "men_masa AS Men_Masa INNER JOIN"
                komut += " " & KUL.tfrm & "men_masayer AS Men_MasaYer ON Men_Masa.a_yerid = Men_MasaYer.a_id"
                komut += " WHERE     " & "(Men_Masa.a_id" & " = " & Masa_Id & ") "

                ' At2 is reused here because the men_tanim values are no longer needed once the
                ' text is built.
                At2 = SQL_TABLO(komut, "d", False, False, False)
                If NULA(At2, 0, "a_yazyol") <> "" Then
                    A_Yaz = NULA(At2, 0, "a_yazyol")
                Else
                    A_Yaz = "YAZ.BAT"
                End If

                komut = ""
                komut = "INSERT INTO " & KUL.tfrm & "men_pserver (a_id, a_tur, a_pda, a_user, a_tarih, a_saat, a_komut, a_veri, a_durum, a_sube, a_masa)"
                komut += " VALUES "
                komut += " ( "
                komut += " '" & Replace(kid, "'", "''") & "', "
                komut += " 'ADİSYON', "
                komut += " '" & "" & "', "
                komut += "  " & Val(KUL.KOD) & " , "
                komut += " '" & TTAR.TR2UK(TTAR.TARIH()) & "', "
                komut += " '" & TTAR.TR2UK(TTAR.TARIH()) & " " & TTAR.SAAT() & "', "
                komut += " '" & Replace(A_Yaz, "'", "''") & "', "
                komut += " '" & Replace(AdisyonText, "'", "''") & "', "
                komut += " '" & "H" & "', "
                komut += "  " & MSBE & " , "
                komut += "  " & Masa_Id & "  "
                komut += " ) "
                SQL_KOS(komut, False)

            End If
        Else
            komut = ""
            komut = "SELECT     Men_MasaYer.a_yazyol"
            komut += " FROM  " & KUL.tfrm & "men_masa AS Men_Masa INNER JOIN"
            komut += " " & KUL.tfrm & "men_masayer AS Men_MasaYer ON Men_Masa.a_yerid = Men_MasaYer.a_id"
            komut += " WHERE     " & "(Men_Masa.a_id" & " = " & Masa_Id & ") "

            At2 = SQL_TABLO(komut, "d", False, False, False)
            If NULA(At2, 0, "a_yazyol") <> "" Then
                A_Yaz = NULA(At2, 0, "a_yazyol")
            Else
                A_Yaz = "YAZ.BAT"
            End If

            komut = ""
            komut = "INSERT INTO " & KUL.tfrm & "men_pserver (a_id, a_tur, a_pda, a_user, a_tarih, a_saat, a_komut, a_veri, a_durum, a_sube, a_masa)"
            komut += " VALUES "
            komut += " ( "
            komut += " '" & Replace(kid, "'", "''") & "', "
            komut += " 'ADİSYON', "
            komut += " '" & "" & "', "
            komut += "  " & Val(KUL.KOD) & " , "
            komut += " '" & TTAR.TR2UK(TTAR.TARIH()) & "', "
            komut += " '" & TTAR.TR2UK(TTAR.TARIH()) & " " & TTAR.SAAT() & "', "
            komut += " '" & Replace(A_Yaz, "'", "''") & "', "
            komut += " '" & Replace(AdisyonText, "'", "''") & "', "
            komut += " '" & "H" & "', "
            komut += "  " & MSBE & " , "
            komut += "  " & Masa_Id & "  "
            komut += " ) "
            SQL_KOS(komut, False)

        End If


        ' After the job is queued, a_yildiz is cleared on this bill's lines for this table, always
        ' in men_adisyon, whichever table Yer chose for printing.
        komut = ""
        komut = "UPDATE " & KUL.tfrm & "men_adisyon"
        komut += " SET "
        komut += " a_yildiz = ''"
        komut += " WHERE (a_mid = " & Masa_Id & ")"
        komut += " AND (a_master_id = " & Ads_Id & ")"
        SQL_KOS(komut, False)


    End Sub


#End Region


End Module
