' Turns restaurant table orders into kitchen print jobs by inserting rows into men_pserver rather
' than printing directly. OTL_Mutfak_Yazdir builds one ticket per kitchen from the starred lines
' of a table and order, then clears those stars. OTL_Mutfak_Iptal_Yazdir builds a single
' cancellation ticket for one product, routed to the kitchen mapped to that product in the table's
' branch. Both read through SQL_TABLO, write through SQL_KOS, prefix every table name with tfrm,
' and share the same steps: ticket layout, printer tail, TURK conversion and ticket id format.
Imports eyaz.eyazdll4.KUL
Imports eyaz.eyazdll4

Partial Module Genel

    ''' <summary>
    ''' Queues one kitchen ticket per kitchen for the starred lines of this table and order into
    ''' men_pserver, then clears the star on this order's lines of the table.
    ''' </summary>
    Sub OTL_Mutfak_Yazdir(ByVal Ads_ID As Int64, ByVal Masa_Id As Int64, ByVal Masa_No As String, ByVal C_ID As Int64)
        Dim SQL As String = ""
        ' DS holds one row per kitchen, DSS holds the lines for the kitchen being processed, and
        ' DK is reused for the table, customer and branch lookups.
        Dim DS As New DataTable, DSS As New DataTable, DK As New DataTable
        Dim i As Integer = 0, j As Integer = 0, t As Integer = 0
        Dim YAZ1 As String = "", YAZ2 As String = "", YAZ3 As String = ""
        Dim SIPNO As String = "", YaziciYolu As String = ""
        Dim KisiSayisi As Int64 = 0
        SQL = "SELECT a_id, a_kod, a_adi, a_kisisay"
        SQL += " FROM " & tfrm & "men_masa"
        SQL += " WHERE(a_id = " & Masa_Id & ")"
        DK = SQL_TABLO(SQL, "T", False, False, False)
        ' The guest count is read once, before the loop, and printed on every kitchen's ticket.
        KisiSayisi = NULN(DK, 0, "a_kisisay")
        SQL = ""
        ' Grouping the starred lines by kitchen gives exactly one ticket per kitchen; with no
        ' starred lines the loop never runs, but the UPDATE below still executes.
        SQL = "SELECT a_mutfakid AS Mutfak "
        SQL += " FROM " & tfrm & "men_adisyon"
        SQL += " WHERE (a_mid = " & Masa_Id & ") AND (a_yildiz = '*') AND  (a_master_id=" & Ads_ID & ")"
        SQL += " GROUP BY a_mutfakid"
        DS = SQL_TABLO(SQL, "T", False, False, False)
        For j = 0 To DS.Rows.Count - 1
            SQL = ""
            SQL = "SELECT "
            SQL += " " & tfrm & "men_adisyon.a_mid, "
            SQL += " " & tfrm & "men_adisyon.a_yildiz, "
            SQL += " " & tfrm & "men_adisyon.a_mik, "
            SQL += " " & tfrm & "men_adisyon.a_brf, "
            SQL += " " & tfrm & "men_adisyon.a_tut, "
            SQL += " " & tfrm & "men_adisyon.a_not, "
            SQL += " " & tfrm & "men_adisyon.a_subeid, "
            SQL += " " & tfrm & "stok.a_kod, "
            SQL += " " & tfrm & "stok.a_adi, "
            SQL += " " & tfrm & "stok.a_birim, "
            SQL += " " & tfrm & "men_mutfak.a_kod AS Mutfak_Kod, "
            SQL += " " & tfrm & "men_mutfak.a_adi AS Mutfak_Adi, "
            SQL += " " & tfrm & "men_mutfak.a_yazyol "
            SQL += " FROM  " & tfrm & "men_adisyon INNER JOIN"
            SQL += " " & tfrm & "stok ON " & tfrm & "men_adisyon.a_sid = " & tfrm & "stok.a_id INNER JOIN"
            SQL += " " & tfrm & "men_mutfak ON " & tfrm & "men_adisyon.a_mutfakid = " & tfrm & "men_mutfak.a_id"
            SQL += " WHERE "
            SQL += " (" & tfrm & "men_adisyon.a_mid = " & Masa_Id & ") AND "
            SQL += " (" & tfrm & "men_adisyon.a_master_id = " & Ads_ID & ") AND "
            SQL += " (" & tfrm & "men_adisyon.a_yildiz = '*') AND "
            ' This takes the kitchen id from grouped row j, so DSS holds only that kitchen's
            ' starred lines.
            SQL += " (" & tfrm & "men_adisyon.a_mutfakid = " & NULN(DS, j, "Mutfak") & ")"
            ' Lines with the highest a_sira are listed first on the ticket.
            SQL += " ORDER BY " & tfrm & "men_adisyon.a_sira DESC"
            DSS = SQL_TABLO(SQL, "T", False, False, False)
            ' Every DSS row joins the same men_mutfak row, so the printer path from row 0 applies
            ' to the whole ticket.
            YaziciYolu = NULA(DSS, 0, "a_yazyol")
            SQL = ""
            SQL = "SELECT a_tckimlik, a_adi +' ' + a_soyadi as a_adi"
            SQL += " FROM " & tfrm & "OTL_Musteri"
            SQL += " WHERE  a_id = " & C_ID & ""
            DK = SQL_TABLO(SQL, "cari", False, False, False)
            YAZ1 = ""
            ' The customer's id number and full name head the ticket; the name is built in SQL as
            ' a_adi and a_soyadi joined by a space.
            YAZ1 &= Yasla(NULA(DK, 0, "a_tckimlik"), 40, "SOL") & Chr(13) + Chr(10)
            YAZ1 &= Yasla(NULA(DK, 0, "a_adi"), 40, "SOL") & Chr(13) + Chr(10)
            YAZ1 &= "----------------------------------------- " + Chr(13) + Chr(10)
            YAZ1 &= "Kişi Sayısı    : " & CStr(KisiSayisi) & Chr(13) + Chr(10)
            YAZ1 &= "Sipariş Mutfak : " & NULA(DSS, 0, "Mutfak_Adi") & Chr(13) + Chr(10)
            YAZ1 &= "Sipariş Oda No: " & Masa_No & Chr(13) + Chr(10)
            YAZ1 &= "Tarih          : " & Now.ToShortDateString & Chr(13) + Chr(10)
            YAZ1 &= "Saat           : " & Now.ToLongTimeString & Chr(13) + Chr(10)
            YAZ1 &= "Personel       : " & ADI & Chr(13) + Chr(10)
            YAZ1 &= "------------------------------ -------- " + Chr(13) + Chr(10)
            YAZ1 &= "Ürün                               Adet " + Chr(13) + Chr(10)
            YAZ1 &= "------------------------------ -------- " + Chr(13) + Chr(10)
            For i = 0 To DSS.Rows.Count - 1
                ' The item columns are 5, 24 and 8 wide; with two separating spaces they total 39
                ' characters, matching the 30+1+8 rule line above.
                YAZ1 &= Yasla(NULA(DSS, i, "a_kod"), 5, "SOL") & " "
                YAZ1 &= Yasla(NULA(DSS, i, "a_adi"), 24, "SOL") & " "
                YAZ1 &= Yasla(NULA(DSS, i, "a_mik"), 8, "SAG") & (Chr(13)) + Chr(10)
                ' A note is printed only when it is non-blank after trimming, on its own line and
                ' wrapped in parentheses with a width of 35.
                If Trim$(NULA(DSS, i, "a_not")) <> "" Then
                    YAZ2 = ""
                    YAZ2 = "( " & Yasla(NULA(DSS, i, "a_not"), 35, "SOL") & " )"
                    YAZ1 &= YAZ2 & (Chr(13)) + Chr(10)
                End If
            Next
            YAZ1 &= "------------------------------ -------- " + Chr(13) + Chr(10)
            ' Ten empty lines are appended after the closing rule, before the optional printer
            ' command.
            For t = 1 To 10
                YAZ1 &= Chr(13) & Chr(10)
            Next t
            ' When PRNcm0 is nonzero, the character with that code followed by PRNcm1 is added as
            ' the last line.
            If PRNcm0 <> 0 Then YAZ1 &= Chr(PRNcm0) & PRNcm1 & Chr(13) + Chr(10)
            ' TURK runs on the finished text, so the header, items and printer command all pass
            ' through it.
            YAZ1 = TURK(YAZ1, 0)
            SIPNO = ""
            ' The ticket id is KOD, then the date without zero padding (month 3, day 7 gives
            ' "-3-7"), then h:m:s, then the sifre_uret(8) result, separated by dashes, a space and
            ' colons.
            SIPNO = KOD & "-" & Now.Year & "-" & Now.Month & "-" & Now.Day & " " & Now.Hour & ":" & Now.Minute & ":" & Now.Second & ":" & sifre_uret(8)
            SQL = "SELECT a_id, a_kod, a_adi, a_sube "
            SQL += " FROM " & tfrm & "men_masa"
            SQL += " WHERE(a_id = " & Masa_Id & ")"
            DK = SQL_TABLO(SQL, "VERI", False, False, False)
            SQL = ""
            SQL = "INSERT INTO " & tfrm & "men_pserver (a_id, a_tur, a_pda, a_user, a_tarih, a_saat, a_komut, a_veri, a_durum, a_sube, a_masa)"
            SQL += " VALUES "
            SQL += " ( "
            ' Doubling single quotes keeps an apostrophe in any value inside its SQL string
            ' literal.
            SQL += " '" & Replace(SIPNO, "'", "''") & "', "
            SQL += " 'SİPARİŞ', "
            SQL += " '" & Replace(NULA(DSS, 0, "a_pda"), "'", "''") & "', "
            SQL += "  " & NULN(DSS, 0, "Garson_Id") & " , "
            SQL += " '" & TTAR.TR2UK(TTAR.TARIH) & "', "
            ' a_tarih and a_saat come from TTAR, while the printed date and time come from Now.
            SQL += " '" & TTAR.TR2UK(TTAR.TARIH) & " " & TTAR.SAAT & "', "
            SQL += " '" & Replace(YaziciYolu, "'", "''") & "', "
            SQL += " '" & Replace(YAZ1, "'", "''") & "', "
            SQL += " 'H', "
            ' The branch is the table's a_sube when it is nonzero; otherwise it is the a_subeid of
            ' the kitchen's first line.
            If NULN(DK, 0, "a_sube") <> 0 Then
                SQL += "  " & NULN(DK, 0, "a_sube") & " , "
            Else
                SQL += "  " & NULN(DSS, 0, "a_subeid") & " , "
            End If
            SQL += "  " & Masa_Id & " "
            SQL += " ) "
            SQL_KOS(SQL, False)
        Next
        ' The star is cleared only after the loop, because every query in the loop selects on
        ' a_yildiz = '*'. Clearing it first would queue nothing. This clears every line of the
        ' table and order, not only those just queued.
        SQL = ""
        SQL = "UPDATE " & tfrm & "men_adisyon"
        SQL += " SET "
        SQL += " a_yildiz = ''"
        SQL += " WHERE (a_mid = " & Masa_Id & ") AND (a_master_id = " & Ads_ID & ")"
        SQL_KOS(SQL, False)
    End Sub

    ''' <summary>
    ''' Queues one cancellation ticket for product SID with quantity MIK, sent to the kitchen that
    ''' men_urunmutfak assigns that product in the table's branch.
    ''' </summary>
    Sub OTL_Mutfak_Iptal_Yazdir(ByVal Masa_Id As Int64, ByVal SID As Int64, ByVal SADI As String, ByVal MIK As Double, ByVal ADS_Id As Int64, ByVal Masa_No As String, ByVal C_ID As Int64)
        Dim SQL As String = ""
        Dim DSS As New DataTable, DS As New DataTable, DK As New DataTable
        Dim i As Integer = 0, j As Integer = 0, t As Integer = 0
        Dim YAZ1 As String = "", YAZ2 As String = "", YAZ3 As String = ""
        Dim YaziciYolu As String = ""
        Dim Sube As Int64 = 0
        SQL = "SELECT a_id, a_kod, a_adi, a_sube "
        SQL += " FROM " & tfrm & "men_masa"
        SQL += " WHERE(a_id = " & Masa_Id & ")"
        DK = SQL_TABLO(SQL, "VERI", False, False, False)
        ' The branch comes from the table when it is nonzero; otherwise it is the a_subeid of the
        ' first order line for this product on this table and order.
        If NULN(DK, 0, "a_sube") <> 0 Then
            Sube = NULN(DK, 0, "a_sube")
        Else
            SQL = "SELECT a_yildiz, a_mid, a_sira, a_sid, a_mik, a_brf, a_tut, a_tarih, a_saat, a_userid, a_not, a_durum, a_yer, a_cid, a_subeid, a_mutfakid"
            SQL += " FROM " & tfrm & "men_adisyon"
            SQL += " WHERE(a_mid = " & Masa_Id & ") AND (a_sid = " & SID & ")"
            SQL += " AND (a_master_id = " & ADS_Id & ")"
            DK = SQL_TABLO(SQL, "VERI", False, False, False)
            Sube = NULN(DK, 0, "a_subeid")
        End If
        ' The product's kitchen is found per branch; if several kitchens match, the first row
        ' supplies the printer path and the kitchen name.
        SQL = "SELECT M.a_id, M.a_sube, M.a_yazyol, U.a_sid, M.a_adi"
        SQL += " FROM " & tfrm & "men_mutfak AS M INNER JOIN"
        SQL += " " & tfrm & "men_urunmutfak AS U ON M.a_id = U.a_mid"
        SQL += " WHERE (M.a_sube = " & Sube & ") AND (U.a_sid = " & SID & ")"
        DS = SQL_TABLO(SQL, "T", False, False, False)
        YaziciYolu = NULA(DS, 0, "a_yazyol")
        SQL = ""
        SQL = "SELECT a_tckimlik, a_adi +' ' + a_soyadi as a_adi"
        SQL += " FROM " & tfrm & "OTL_Musteri"
        SQL += " WHERE  a_id = " & C_ID & ""
        DK = SQL_TABLO(SQL, "cari", False, False, False)
        YAZ1 = ""
        YAZ1 &= "!! ÜRÜN İPTAL FİŞİ !! " + Chr(13) + Chr(10)
        YAZ1 &= "İPTAL Mutfak   : " & NULA(DS, 0, "a_adi") & Chr(13) + Chr(10)
        YAZ1 &= "Oda No         : " & Masa_No & Chr(13) + Chr(10)
        YAZ1 &= "Müşteri Adı    : " & NULA(DK, 0, "a_adi") & Chr(13) + Chr(10)
        YAZ1 &= "Tarih          : " & Now.ToShortDateString & Chr(13) + Chr(10)
        YAZ1 &= "Saat           : " & Now.ToLongTimeString & Chr(13) + Chr(10)
        YAZ1 &= "Garson         : " & ADI & Chr(13) + Chr(10)
        YAZ1 &= "-------------------------- ---------- " + Chr(13) + Chr(10)
        YAZ1 &= "İPTAL Edilen Ürün          İPTAL Adet " + Chr(13) + Chr(10)
        YAZ1 &= "-------------------------- ---------- " + Chr(13) + Chr(10)
        YAZ1 &= Yasla(SADI, 26, "SOL") & " "
        ' Str puts a leading space before a non-negative number; the 26 and 10 widths plus one
        ' space give 37 characters, matching the rule lines.
        YAZ1 &= Yasla(Str(MIK), 10, "SAG") & (Chr(13)) + Chr(10)
        YAZ1 &= "-------------------------- ---------- " + Chr(13) + Chr(10)
        For t = 1 To 10
            YAZ1 &= Chr(13) & Chr(10)
        Next t
        If PRNcm0 <> 0 Then YAZ1 &= Chr(PRNcm0) & PRNcm1 & Chr(13) + Chr(10)
        YAZ1 = TURK(YAZ1, 0)
        Dim SIPNO As String = ""
        SIPNO = KOD & "-" & Now.Year & "-" & Now.Month & "-" & Now.Day & " " & Now.Hour & ":" & Now.Minute & ":" & Now.Second & ":" & sifre_uret(8)
        SQL = ""
        SQL = "INSERT INTO " & tfrm & "men_pserver (a_id, a_tur, a_pda, a_user, a_tarih, a_saat, a_komut, a_veri, a_durum, a_sube, a_masa)"
        SQL += " VALUES "
        SQL += " ( "
        SQL += " '" & Replace(SIPNO, "'", "''") & "', "
        ' The a_tur value is the same as on order tickets, so only the ticket text marks this row
        ' as a cancellation.
        SQL += " 'SİPARİŞ', "
        SQL += " '" & Replace(NULA(DS, 0, "a_pda"), "'", "''") & "', "
        SQL += "  " & NULN(DS, 0, "Garson_Id") & " , "
        SQL += " '" & TTAR.TR2UK(TTAR.TARIH) & "', "
        SQL += " '" & TTAR.TR2UK(TTAR.TARIH) & " " & TTAR.SAAT & "', "
        SQL += " '" & Replace(YaziciYolu, "'", "''") & "', "
        SQL += " '" & Replace(YAZ1, "'", "''") & "', "
        SQL += " 'H', "
        ' This uses the branch resolved at the start, not a per-line value.
        SQL += "  " & Sube & " , "
        SQL += "  " & Masa_Id & " "
        SQL += " ) "
        SQL_KOS(SQL, False)
    End Sub

End Module
