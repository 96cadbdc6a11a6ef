' Builds four sales and payment reports from the dates, optional times and branch chosen on this
' form, and opens each in an FR_Goster window inside F_Ana. On load, both dates are set to
' TTAR.TARIH, and the report list and a branch list headed by an all-branches entry are filled.
' Button1 dispatches by the number at the front of the chosen report's text. Reports 01 and 02
' first call Is_Tablolarini_Doldur, which rebuilds the current user's rows in men_gtblsonfat and
' men_gtblson, and then query those work tables. Reports 03 and 04 query men_adisyon and
' men_adskapat directly.
Imports eyaz.eyazdll4

Public Class Rapor_Tah_Sat

    Private Sub Button6_Click(sender As System.Object, e As System.EventArgs) Handles Button6.Click
        ' Dispose closes the form and frees its controls, and nothing entered here is kept.
        Me.Dispose()
    End Sub

    Private Sub Rapor_Tah_Sat_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Both date boxes start on TTAR.TARIH, so a fresh form covers a single day, and the two
        ' time boxes affect only report 04.
        TbTarih1.TextBox1.Text = TTAR.TARIH
        TbTarih2.TextBox1.Text = TTAR.TARIH
        TbSaat1.TextBox1.Text = "05:00:00"
        TbSaat2.TextBox1.Text = "23:59:59"

        Dim sql As String = ""
        Dim dt As New DataTable
        Dim sql1 As String = ""
        Dim dx_cari As New DataTable
        Dim sayac As Integer = 0


        ComboBox1.Items.Clear()
        ' The two-digit prefix is what Button1_Click reads with Val, so "01 - ..." gives 1. A new
        ' report needs an item here and a matching Case there, because the selected index itself
        ' is never used.
        ComboBox1.Items.Add("01 - Faaliyet Raporu")
        ComboBox1.Items.Add("02 - Gün Bazlı Toplamlar Raporu")
        ComboBox1.Items.Add("03 - Açık Masaların Adisyon Toplamları")
        ComboBox1.Items.Add("04 - Masa Satış Ortalamaları")
        ComboBox1.SelectedIndex = 0

        sql = ""
        sql = "SELECT a_id, a_adi" & _
                " FROM  " & KUL.tfrm & "sube"
        dt = SQL_TABLO(sql, "T", True, True, True)

        ComboBox2.Items.Clear()
        ' Entry 0 means every branch: each filter below runs Val on ComboBox2.Text and adds a
        ' branch condition only when the result is non-zero, e.g. "3 Merkez" gives 3.
        ComboBox2.Items.Add("0 " & XL_Tumu)
        sayac = 0
        Do While sayac <= dt.Rows.Count - 1
            ' Each item is the id, a space and the name, so Val recovers the id from the leading
            ' digits.
            ComboBox2.Items.Add(NULN(dt, sayac, "a_id") & " " & NULA(dt, sayac, "a_adi"))
            sayac += 1
        Loop
        ComboBox2.SelectedIndex = 0

        Lisan_Yukle(B_PRJ, Me)

    End Sub

    Private Function SQL_Tirnak(ByVal deger As String) As String
        ' Doubles each single quote so a text value can sit inside a quoted SQL literal: a'b
        ' becomes a''b. Numbers are concatenated unquoted and don't pass through here.
        Return Replace(deger, "'", "''")
    End Function

    ''' <summary>
    ''' Fills both work tables for the chosen dates and branch: the bills, then their payments.
    ''' Reports 01 and 02 read them, and Gün Sonu Özeti runs it for its day.
    ''' </summary>
    Sub Is_Tablolarini_Doldur()
        Dim sql As String = ""
        Dim dt_Fatura As New DataTable
        Dim sayac As Integer = 0
        Dim Fatid As Long = 0
        Dim Evrak As String = ""
        Dim dt_tamgrup As New DataTable

        ' Work rows are keyed by Val(KUL.KOD), so this clears only the current user's previous run
        ' before refilling. Without it, a second run would add the same bills again.
        sql = "DELETE FROM " & KUL.tfrm & "men_gtblsonfat WHERE a_user = " & Val(KUL.KOD) & ""
        SQL_KOS(sql, False)

        sql = ""
        ' Receipts (70) and invoices (10) are numbered apart, so a bill is told by its type too; the
        ' split payment leaves the type of its invoices empty.
        sql = "Select a_subeid, a_fatid, ISNULL(a_fattur, 10) AS a_fattur, a_ktarih, a_mid, a_yer"
        sql = sql & " FROM " & KUL.tfrm & "men_adskapat"
        sql = sql & " WHERE (a_ktarih between '" & SQL_Tirnak(TbTarih1.TarihUk) & "' and '" & SQL_Tirnak(TbTarih2.TarihUk) & "')"
        If Val(ComboBox2.Text) <> 0 Then
            sql = sql & " AND (a_subeid = " & Val(ComboBox2.Text) & ")"
        End If
        ' Grouping on every selected column collapses repeated men_adskapat rows of one bill into
        ' one row per bill, type, branch, close date, table and place.
        sql = sql & " GROUP BY a_fatid, a_fattur, a_subeid, a_ktarih, a_mid, a_yer"
        dt_Fatura = SQL_TABLO(sql, "T", False, False, False)
        sayac = 0
        Do While sayac <= dt_Fatura.Rows.Count - 1
            sql = ""
            sql = "INSERT INTO " & KUL.tfrm & "men_gtblsonfat (a_user, a_sira, a_sube, a_ftur, a_fid, a_ktarih, a_mid, a_yer) "
            sql = sql & " VALUES "
            sql = sql & " ( "
            sql = sql & " " & Val(KUL.KOD) & ", "
            ' a_sira is a 1-based running number in query order, so the third bill gets 3.
            sql = sql & " " & sayac + 1 & ", "
            sql = sql & " " & NULN(dt_Fatura, sayac, "a_subeid") & ", "
            ' The payment query and the report's stkhmas join match the bill by this type.
            sql = sql & " " & NULN(dt_Fatura, sayac, "a_fattur") & ", "
            sql = sql & " " & NULN(dt_Fatura, sayac, "a_fatid") & ", "
            ' The close date passes through TTAR.TR2UK before quoting, as a_tarih does in
            ' men_gtblson below.
            sql = sql & " '" & SQL_Tirnak(TTAR.TR2UK(NULA(dt_Fatura, sayac, "a_ktarih"))) & "', "
            sql = sql & " " & NULN(dt_Fatura, sayac, "a_mid") & ", "
            sql = sql & " '" & SQL_Tirnak(NULA(dt_Fatura, sayac, "a_yer")) & "' "
            sql = sql & " ) "
            SQL_KOS(sql, False)
            sayac += 1
        Loop

        ' Cleared per user for the same reason as men_gtblsonfat.
        sql = "DELETE FROM " & KUL.tfrm & "men_gtblson WHERE a_user = " & Val(KUL.KOD) & ""
        SQL_KOS(sql, False)

        ' Gives one row per payment. The derived table repeats the bill query above, and the INNER
        ' JOIN on both id and type keeps only payments of those bills. A bill with no faturakapat
        ' row adds nothing here but keeps its men_gtblsonfat row.
        sql = "SELECT Fatura.a_subeid, Fatura.a_mid, Fatura.a_ktarih, Fatura.a_yer, Kapat.a_ftur, Kapat.a_fid, Kapat.a_evrak, Kapat.a_refid, Kapat.a_etur, Kapat.a_eid, Kapat.a_tutar"
        sql = sql & " FROM " & KUL.tper & "faturakapat AS Kapat INNER JOIN"
        sql = sql & " ("

        sql = sql & " SELECT a_subeid, a_fatid, ISNULL(a_fattur, 10) AS a_fattur, a_mid, a_ktarih, a_yer"
        sql = sql & " FROM " & KUL.tfrm & "men_adskapat"
        ' This date and branch filter has to stay identical to the bill query above, or
        ' men_gtblson would hold payments of bills missing from men_gtblsonfat.
        sql = sql & " WHERE (a_ktarih Between '" & SQL_Tirnak(TbTarih1.TarihUk) & "' and '" & SQL_Tirnak(TbTarih2.TarihUk) & "')"
        If Val(ComboBox2.Text) <> 0 Then
            sql = sql & " AND (a_subeid = " & Val(ComboBox2.Text) & ")"
        End If
        sql = sql & " GROUP BY a_subeid, a_fatid, a_fattur, a_mid, a_ktarih, a_yer "

        sql = sql & " )"
        sql = sql & " AS Fatura ON Kapat.a_fid = Fatura.a_fatid"
        sql = sql & " AND Kapat.a_ftur = Fatura.a_fattur"

        dt_Fatura = SQL_TABLO(sql, "TAHSIL", True, True, True)

        sayac = 0
        Do While sayac <= dt_Fatura.Rows.Count - 1

            ' Payment type 29 takes its code and name from kasa, and type 65 takes them from
            ' banka, by a_refid. Any other type has neither.
            dt_tamgrup = New DataTable
            ' dt_tamgrup was just replaced, so a payment of any other type can't carry over the
            ' previous row's kasa or banka code and name.
            If NULN(dt_Fatura, sayac, "a_etur") = 29 Then
                sql = ""
                sql = "SELECT a_id, a_kod, a_adi "
                sql = sql & " FROM " & KUL.tfrm & "kasa "
                sql = sql & " WHERE a_id = " & NULN(dt_Fatura, sayac, "a_refid") & " "
                dt_tamgrup = SQL_TABLO(sql, "kasabanka", True, True, True)
            End If

            If NULN(dt_Fatura, sayac, "a_etur") = 65 Then
                sql = ""
                sql = "SELECT a_id, a_kod, a_adi "
                sql = sql & " FROM " & KUL.tfrm & "banka "
                sql = sql & " WHERE a_id = " & NULN(dt_Fatura, sayac, "a_refid") & " "
                dt_tamgrup = SQL_TABLO(sql, "kasabanka", True, True, True)
            End If


            sql = ""
            sql = "INSERT INTO " & KUL.tfrm & "men_gtblson (a_user, a_sira, a_sube, a_subead, a_ftur, a_fid, a_evrak, a_refid, a_etur, a_eid, a_tutar, a_refkod, a_refadi, a_masaadi, a_tarih, a_islemyer)"
            sql = sql & " VALUES "
            sql = sql & " ( "
            sql = sql & " " & Val(KUL.KOD) & ", "
            sql = sql & " " & sayac + 1 & ", "
            sql = sql & " " & NULN(dt_Fatura, sayac, "a_subeid") & ", "
            ' The branch name and table name are copied in by id through VT_BILGI, so report 02
            ' can group on them from this table alone.
            sql = sql & " '" & SQL_Tirnak(VT_BILGI(KUL.tfrm & "sube", "a_id", "a_adi", NULN(dt_Fatura, sayac, "a_subeid"))) & "', "
            sql = sql & " " & NULN(dt_Fatura, sayac, "a_ftur") & ", "
            sql = sql & " " & NULN(dt_Fatura, sayac, "a_fid") & ", "
            sql = sql & " '" & SQL_Tirnak(NULA(dt_Fatura, sayac, "a_evrak")) & "', "
            sql = sql & " " & NULN(dt_Fatura, sayac, "a_refid") & ", "
            sql = sql & " " & NULN(dt_Fatura, sayac, "a_etur") & ", "
            sql = sql & " " & NULN(dt_Fatura, sayac, "a_eid") & ", "
            sql = sql & " " & NULD(dt_Fatura, sayac, "a_tutar") & ", "
            ' Code and name come from row 0 of the kasa or banka lookup, and for other types that
            ' table is the fresh empty one.
            sql = sql & " '" & SQL_Tirnak(NULA(dt_tamgrup, 0, "a_kod")) & "', "
            sql = sql & " '" & SQL_Tirnak(NULA(dt_tamgrup, 0, "a_adi")) & "', "
            sql = sql & " '" & SQL_Tirnak(VT_BILGI(KUL.tfrm & "men_masa", "a_id", "a_adi", NULN(dt_Fatura, sayac, "a_mid"))) & "', "
            sql = sql & " '" & SQL_Tirnak(TTAR.TR2UK(NULA(dt_Fatura, sayac, "a_ktarih"))) & "', "
            sql = sql & " '" & SQL_Tirnak(NULA(dt_Fatura, sayac, "a_yer")) & "' "
            sql = sql & " ) "
            SQL_KOS(sql, False)

            sayac += 1
        Loop
    End Sub

    ''' <summary>Fills both work tables, then lists each bill with its payments.</summary>
    Sub Rapor_Faaliyet()
        Is_Tablolarini_Doldur()
        Dim sql As String = ""
        Dim dt_vt As New DataTable

        sql = ""
        ' Work-table columns carry the KUL.tfrm prefix, while the bill header comes from the
        ' KUL.tper stkhmas table aliased shm.
        sql = "SELECT     " & KUL.tfrm & "men_gtblsonfat.a_user, " & KUL.tfrm & "men_gtblsonfat.a_sira, " & KUL.tfrm & "men_gtblsonfat.a_sube, " & KUL.tfrm & "men_gtblsonfat.a_ftur, " & KUL.tfrm & "men_gtblsonfat.a_fid, " & KUL.tfrm & "men_gtblsonfat.a_ktarih, " & KUL.tfrm & "men_gtblsonfat.a_mid, "
        sql = sql & " " & KUL.tfrm & "men_masa.a_adi AS masa_adi, " & KUL.tfrm & "men_gtblsonfat.a_yer, cari.a_adi AS cari_adi, shm.a_tuttop, " & KUL.tfrm & "sube.a_adi AS sube_adi, " & KUL.tfrm & "men_gtblson.a_evrak, "
        sql = sql & " " & KUL.tfrm & "men_gtblson.a_refkod, " & KUL.tfrm & "men_gtblson.a_refadi, " & KUL.tfrm & "men_gtblson.a_tutar, "

        ' The entered dates and branch text are repeated on every row as constant columns, the
        ' same three that report 02 adds.
        sql = sql & " '" & SQL_Tirnak(TbTarih1.TextBox1.Text) & "' As KR_Btar,"
        sql = sql & " '" & SQL_Tirnak(TbTarih2.TextBox1.Text) & "' As KR_Star,"
        sql = sql & " '" & SQL_Tirnak(ComboBox2.Text) & "' As KR_Sube"

        sql = sql & " FROM"
        sql = sql & " " & KUL.tfrm & "men_gtblsonfat INNER JOIN"
        ' The INNER JOINs to stkhmas, cari and sube drop any bill without a matching header,
        ' account or branch, and the header is matched on type as well as id.
        sql = sql & " " & KUL.tper & "stkhmas AS shm ON " & KUL.tfrm & "men_gtblsonfat.a_ftur = shm.a_tur AND " & KUL.tfrm & "men_gtblsonfat.a_fid = shm.a_id INNER JOIN"
        sql = sql & " " & KUL.tfrm & "cari AS cari ON shm.a_cari_id = cari.a_id INNER JOIN"
        sql = sql & " " & KUL.tfrm & "sube ON " & KUL.tfrm & "men_gtblsonfat.a_sube = " & KUL.tfrm & "sube.a_id LEFT OUTER JOIN"
        ' The LEFT JOIN keeps bills that have no payment row and repeats a bill once per payment,
        ' so a bill paid in three parts gives three rows with the same a_tuttop.
        sql = sql & " " & KUL.tfrm & "men_gtblson ON " & KUL.tfrm & "men_gtblsonfat.a_user = " & KUL.tfrm & "men_gtblson.a_user AND " & KUL.tfrm & "men_gtblsonfat.a_fid = " & KUL.tfrm & "men_gtblson.a_fid AND " & KUL.tfrm & "men_gtblsonfat.a_ftur = " & KUL.tfrm & "men_gtblson.a_ftur LEFT OUTER JOIN"
        sql = sql & " " & KUL.tfrm & "men_masa ON " & KUL.tfrm & "men_gtblsonfat.a_mid = " & KUL.tfrm & "men_masa.a_id"
        ' Sorting by type and then id keeps each bill's payment rows together.
        sql = sql & " ORDER BY " & KUL.tfrm & "men_gtblsonfat.a_ftur, " & KUL.tfrm & "men_gtblsonfat.a_fid"

        dt_vt = SQL_TABLO(sql, "VERI1", True, True, True)
        Dim dt_Rapor As New DataTable
        ' The same query runs a second time for R_VERI1, so the viewer gets two separate tables
        ' with identical rows.
        dt_Rapor = SQL_TABLO(sql, "VERI1", True, True, True)
        Dim H_Goster As New FR_Goster
        H_Goster.R_TUR = "DATA1"
        H_Goster.R_DOSYA = "res_faaliyet.frx"
        H_Goster.R_VERI = dt_vt
        H_Goster.R_VERI1 = dt_Rapor
        H_Goster.R_SQL = ""
        H_Goster.AutoSize = True
        H_Goster.MdiParent = F_Ana
        H_Goster.Show()
        FARE(Me, 0)
    End Sub

    ''' <summary>Fills both work tables, then totals the payments instead of listing bills.</summary>
    Sub Rapor_GunTop()
        Is_Tablolarini_Doldur()
        Dim sql As String = ""
        Dim dt_vt As New DataTable

        sql = ""
        ' Sums payments per day, branch, place and payment source code and name, instead of
        ' listing bills.
        sql = "SELECT a_user, a_sube, a_subead, a_tarih, a_islemyer, a_refkod, a_refadi, SUM(a_tutar) AS Tut_Top, "
        sql = sql & " '" & SQL_Tirnak(TbTarih1.TextBox1.Text) & "' As KR_Btar,"
        sql = sql & " '" & SQL_Tirnak(TbTarih2.TextBox1.Text) & "' As KR_Star,"
        sql = sql & " '" & SQL_Tirnak(ComboBox2.Text) & "' As KR_Sube"

        sql = sql & " FROM " & KUL.tfrm & "men_gtblson"

        sql = sql & " GROUP BY a_user, a_sube, a_tarih, a_subead, a_islemyer, a_refkod, a_refadi"

        ' The user filter works in HAVING because a_user and a_sube are grouping columns. The
        ' branch condition repeats the one used when the tables were filled.
        sql = sql & " HAVING (a_user =" & KUL.KOD & " ) "
        If Val(ComboBox2.Text) <> 0 Then
            sql = sql & " AND (a_sube = " & Val(ComboBox2.Text) & ")"
        End If
        ' Ordering is by a_tarih only, so rows within one day come in whatever order the server
        ' returns.
        sql = sql & " ORDER BY a_tarih"

        dt_vt = SQL_TABLO(sql, "VERI1", True, True, True)
        Dim dt_Rapor As New DataTable
        dt_Rapor = SQL_TABLO(sql, "VERI1", True, True, True)
        Dim H_Goster As New FR_Goster
        H_Goster.R_TUR = "DATA1"
        H_Goster.R_DOSYA = "res_guntahsil.frx"
        H_Goster.R_VERI = dt_vt
        H_Goster.R_VERI1 = dt_Rapor
        H_Goster.R_SQL = ""
        H_Goster.AutoSize = True
        H_Goster.MdiParent = F_Ana
        H_Goster.Show()
        FARE(Me, 0)
    End Sub

    Sub Rapor_Acik_Masa_Top()
        Dim sql As String = ""
        Dim dt As New DataTable
        Dim dt_masa As New DataTable
        ' Totals a_tut per table and branch over all of men_adisyon. No date or time filter
        ' applies, only the branch choice.
        sql = "SELECT " & KUL.tfrm & "sube.a_adi AS Sube_Adi, " & KUL.tfrm & "men_masa.a_kod, " & KUL.tfrm & "men_masa.a_adi, SUM(" & KUL.tfrm & "men_adisyon.a_tut) AS Tut_Top"
        sql = sql & " FROM " & KUL.tfrm & "men_adisyon INNER JOIN"
        ' The INNER JOINs leave out adisyon rows whose table or branch is not found.
        sql = sql & " " & KUL.tfrm & "men_masa ON " & KUL.tfrm & "men_adisyon.a_mid = " & KUL.tfrm & "men_masa.a_id INNER JOIN"
        sql = sql & " " & KUL.tfrm & "sube ON " & KUL.tfrm & "men_adisyon.a_subeid = " & KUL.tfrm & "sube.a_id"
        If Val(ComboBox2.Text) <> 0 Then
            sql = sql & " WHERE (" & KUL.tfrm & "men_adisyon.a_subeid = " & Val(ComboBox2.Text) & ")"
        End If
        ' The branch name is among the grouping columns, so tables with the same code and name in
        ' two branches stay apart under the all-branches entry.
        sql = sql & " GROUP BY " & KUL.tfrm & "men_masa.a_kod, " & KUL.tfrm & "men_masa.a_adi, " & KUL.tfrm & "sube.a_adi"
        sql = sql & " ORDER BY " & KUL.tfrm & "men_masa.a_adi"
        dt = SQL_TABLO(sql, "VERI1", True, True, True)
        dt_masa = SQL_TABLO(sql, "VERI1", True, True, True)
        Dim H_Goster As New FR_Goster
        H_Goster.R_TUR = "DATA1"
        H_Goster.R_DOSYA = "res_acikmasa.frx"
        H_Goster.R_VERI = dt
        H_Goster.R_VERI1 = dt_masa
        H_Goster.R_SQL = ""
        H_Goster.AutoSize = True
        H_Goster.MdiParent = F_Ana
        H_Goster.Show()
        FARE(Me, 0)
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' Val reads the leading number of the selected text, so "03 - ..." runs case 3, and text
        ' that doesn't start with 1 to 4 does nothing.
        Select Case Val(ComboBox1.Text)
            Case 1
                Rapor_Faaliyet()
            Case 2
                Rapor_GunTop()
            Case 3
                Rapor_Acik_Masa_Top()
            Case 4
                Masa_Ortalamasi()
        End Select
    End Sub

    Private Sub Masa_Ortalamasi()
        Dim sql As String
        Dim dt As New DataTable
        Dim dt_masa As New DataTable

        sql = ""
        ' Each row is the net amount, a_tut minus a_isktutar, summed per table name and close
        ' date. For example, rows of 100/10 and 50/0 give 140.
        sql = "SELECT     Masa.a_adi, SUM(Ads.a_tut - Ads.a_isktutar) AS a_tutar, Ads.a_ktarih"
        sql = sql & " FROM " & KUL.tfrm & "men_adskapat AS Ads INNER JOIN"
        sql = sql & " " & KUL.tfrm & "men_masa AS Masa ON Ads.a_mid = Masa.a_id"
        ' The only filter that uses the times. Each bound is the date text, a space and the time
        ' text, compared against a_ksaat. The end bound defaults to 23:59:59, the end day's
        ' last second.
        sql = sql & " WHERE (a_ksaat Between '" & SQL_Tirnak(TbTarih1.TarihUk) & " " & SQL_Tirnak(TbSaat1.TextBox1.Text) & "' and '" & SQL_Tirnak(TbTarih2.TarihUk) & " " & SQL_Tirnak(TbSaat2.TextBox1.Text) & "')"
        If Val(ComboBox2.Text) <> 0 Then
            sql = sql & " AND (Ads.a_subeid = " & Val(ComboBox2.Text) & ")"
        End If
        ' Grouping is by table name, not id, so tables that share a name across branches merge
        ' into one row per day.
        sql = sql & " GROUP BY Masa.a_adi, Ads.a_ktarih"

        ' Both tables come from the same query, as in the other reports.
        dt = SQL_TABLO(sql, "T", False, False, False)
        dt_masa = SQL_TABLO(sql, "T", False, False, False)
        Dim H_Goster As New FR_Goster
        H_Goster.R_TUR = "DATA1"
        H_Goster.R_DOSYA = "res_masaort.frx"
        H_Goster.R_VERI = dt
        H_Goster.R_VERI1 = dt_masa
        H_Goster.R_SQL = ""
        H_Goster.AutoSize = True
        H_Goster.MdiParent = F_Ana
        H_Goster.Show()
        FARE(Me, 0)
    End Sub

End Class
