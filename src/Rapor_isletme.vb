' Runs a set of summary queries over a date and time window chosen on the form and hands the
' resulting tables to a report window. On load, both date boxes get the value of TTAR.TARIH() and
' the time boxes get a 05:00:00 to 23:59:59 window. Button1 builds nine SQL strings by
' concatenation, passing user text through SqlMetin. It runs the queries one after another through
' SQL_TABLO and passes all nine DataTables to a new FR_Goster window. Every range query reads the
' same four boxes, so all of them cover the same window.
Imports System.Data.SqlClient
Imports eyaz
Public Class Rapor_isletme

    ''' <summary>
    ''' Disposing the form closes it without running any query.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Me.Dispose()
    End Sub

    Private Sub Rapor_isletme_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        ' Both boxes get the same value, so the default range starts and ends on one day and only
        ' the times widen it.
        TbTarih1.TextBox1.Text = TTAR.TARIH()
        TbTarih2.TextBox1.Text = TTAR.TARIH()

        ' These defaults feed the BETWEEN filters below, so a changed default moves every total in
        ' the report at once.
        TbSaat1.TextBox1.Text = "05:00:00"
        TbSaat2.TextBox1.Text = "23:59:59"

        Lisan_Yukle(B_PRJ, Me)

    End Sub

    ''' <summary>
    ''' Doubles each single quote so the value stays inside the quoted literal it is pasted into;
    ''' for example O'Brien becomes O''Brien. It does nothing else to the text.
    ''' </summary>
    Private Function SqlMetin(ByVal Deger As String) As String
        Return Replace(Deger, "'", "''")
    End Function

    ''' <summary>
    ''' All nine queries run synchronously, in order, before the report window is created. The
    ''' window gets nothing until every SQL_TABLO call has returned.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        Dim V As String = ""
        Dim T1 As New DataTable
        Dim T2 As New DataTable
        Dim T3 As New DataTable
        Dim T4 As New DataTable
        Dim T5 As New DataTable
        Dim T6 As New DataTable
        Dim T7 As New DataTable
        Dim T8 As New DataTable
        Dim T9 As New DataTable

        '0
        '------------------------------------------------------------------------------------------------------------------------
        V = ""
        ' Query 0 has no FROM, so it returns one row of six literal columns for the report header.
        ' It shows the typed date text, while the filters below use TarihUk.
        V = "SELECT "
        V = V & "   N'" & SqlMetin(TbTarih1.TextBox1.Text) & "' As BTarih "

        V = V & " , N'" & SqlMetin(TbTarih2.TextBox1.Text) & "' As STarih "

        V = V & " , N'" & SqlMetin(TbSaat1.TextBox1.Text) & "' As BSaat "
        V = V & " , N'" & SqlMetin(TbSaat2.TextBox1.Text) & "' As SSaat "

        ' The N prefix makes these Unicode literals, so non-ASCII user and company names come back
        ' unchanged.
        V = V & " , N'" & SqlMetin(KUL.ADI) & "' As Kullanici "
        V = V & " , N'" & SqlMetin(KUL.FIRAD) & "' As Firma "

        T9 = SQL_TABLO(V, "t", False, False, False)

        '1
        '------------------------------------------------------------------------------------------------------------------------
        V = ""
        V = "SELECT "
        ' KUL.tper is glued straight onto the stkhmas, maxid and nakitgc table names, and KUL.tfrm
        ' onto kasa, banka and stok. Each prefix must therefore form a valid table name with no
        ' separator added.
        V = V & " " & KUL.tper & "stkhmas.a_tur, "
        V = V & " " & KUL.tper & "maxid.a_adi, "
        V = V & " SUM(" & KUL.tper & "stkhmas.a_isktop) AS TOP_ISK, "
        V = V & " SUM(" & KUL.tper & "stkhmas.a_tuttop) AS TOP_SAT, "
        ' SUM(1) counts the rows in each group. For example, three type-10 rows with a_tuttop 100,
        ' 50 and 25 give one row with TOP_SAT 175 and ADET 3.
        V = V & " SUM(1) AS ADET "
        V = V & " FROM "
        V = V & " " & KUL.tper & "stkhmas INNER JOIN"
        ' Because this is an inner join, a row whose a_tur has no matching maxid.a_id is left out
        ' of the totals.
        V = V & " " & KUL.tper & "maxid ON " & KUL.tper & "stkhmas.a_tur = " & KUL.tper & "maxid.a_id"
        V = V & " WHERE "
        ' This type list must match the one in query 7, or the top-25 list and these totals will
        ' cover different documents.
        V = V & " (" & KUL.tper & "stkhmas.a_tur IN (10, 11, 14, 15, 16, 70, 75, 20)) "
        ' The date and time columns are joined into one value and compared with BETWEEN, which
        ' includes both ends. With the default times, only rows from 05:00:00 on the start date up
        ' to 23:59:59 on the end date count. Rows stamped before 05:00 on the start date fall
        ' outside. The filters use TarihUk, not the typed date
        ' text.
        V = V & " AND (" & KUL.tper & "stkhmas.a_tarih + " & KUL.tper & "stkhmas.a_ctime BETWEEN '" & SqlMetin(TbTarih1.TarihUk) & " " & SqlMetin(TbSaat1.TextBox1.Text) & "'  AND '" & SqlMetin(TbTarih2.TarihUk) & " " & SqlMetin(TbSaat2.TextBox1.Text) & "') "
        V = V & " GROUP BY " & KUL.tper & "stkhmas.a_tur, " & KUL.tper & "maxid.a_adi"

        T1 = SQL_TABLO(V, "t", False, False, False)

        '2
        '------------------------------------------------------------------------------------------------------------------------
        V = ""
        V = "SELECT "
        V = V & " " & KUL.tper & "stkhmas.a_tur, "
        V = V & " " & KUL.tper & "maxid.a_adi, "
        V = V & " SUM(" & KUL.tper & "stkhmas.a_isktop) AS TOP_ISK, "
        V = V & " SUM(" & KUL.tper & "stkhmas.a_tuttop) AS TOP_SAT, "
        V = V & " SUM(1) AS ADET "
        V = V & " FROM "
        V = V & " " & KUL.tper & "stkhmas INNER JOIN"
        V = V & " " & KUL.tper & "maxid ON " & KUL.tper & "stkhmas.a_tur = " & KUL.tper & "maxid.a_id"
        V = V & " WHERE "
        ' Query 2 has the same shape as query 1 and differs only in this type list, which must
        ' match query 8.
        V = V & " (" & KUL.tper & "stkhmas.a_tur IN (17, 18, 19, 21, 22, 54, 71, 87, 88, 12, 13)) "
        V = V & " AND (" & KUL.tper & "stkhmas.a_tarih + " & KUL.tper & "stkhmas.a_ctime BETWEEN '" & SqlMetin(TbTarih1.TarihUk) & " " & SqlMetin(TbSaat1.TextBox1.Text) & "'  AND '" & SqlMetin(TbTarih2.TarihUk) & " " & SqlMetin(TbSaat2.TextBox1.Text) & "') "
        V = V & " GROUP BY " & KUL.tper & "stkhmas.a_tur, " & KUL.tper & "maxid.a_adi"

        T2 = SQL_TABLO(V, "t", False, False, False)

        '3 KASA GİRİŞ
        '------------------------------------------------------------------------------------------------------------------------
        V = ""
        V = "SELECT "
        V = V & " " & KUL.tper & "maxid.a_adi AS Tur_Adi, "
        ' Grouping by type name and cash register code and name gives one row per register per
        ' type.
        V = V & " " & KUL.tfrm & "kasa.a_kod, "
        V = V & " " & KUL.tfrm & "kasa.a_adi, "
        V = V & " SUM(" & KUL.tper & "nakitgc.a_mebla) AS Toplam_Tutar, "
        V = V & " SUM(1) AS Adet"
        V = V & " FROM " & KUL.tper & "nakitgc INNER JOIN"
        ' Rows whose a_kasa_id has no kasa row drop out of the sum through the inner join.
        V = V & " " & KUL.tfrm & "kasa ON " & KUL.tper & "nakitgc.a_kasa_id = " & KUL.tfrm & "kasa.a_id INNER JOIN"
        V = V & " " & KUL.tper & "maxid ON " & KUL.tper & "nakitgc.a_tur = " & KUL.tper & "maxid.a_id"
        V = V & " WHERE"
        ' The filter value (29 here, 30 in query 4) is the only thing that separates the two cash
        ' tables.
        V = V & " (" & KUL.tper & "nakitgc.a_tur = 29) "
        V = V & " AND (" & KUL.tper & "nakitgc.a_tarih + " & KUL.tper & "nakitgc.a_ctime BETWEEN '" & SqlMetin(TbTarih1.TarihUk) & " " & SqlMetin(TbSaat1.TextBox1.Text) & "'  AND '" & SqlMetin(TbTarih2.TarihUk) & " " & SqlMetin(TbSaat2.TextBox1.Text) & "') "
        V = V & " GROUP BY " & KUL.tper & "maxid.a_adi, " & KUL.tfrm & "kasa.a_kod, " & KUL.tfrm & "kasa.a_adi"

        T3 = SQL_TABLO(V, "Tablo", False, False, False)

        '4 KASA CIKIS
        '------------------------------------------------------------------------------------------------------------------------
        V = ""
        V = "SELECT "
        V = V & " " & KUL.tper & "maxid.a_adi AS Tur_Adi, "
        V = V & " " & KUL.tfrm & "kasa.a_kod, "
        V = V & " " & KUL.tfrm & "kasa.a_adi, "
        V = V & " SUM(" & KUL.tper & "nakitgc.a_mebla) AS Toplam_Tutar, "
        V = V & " SUM(1) AS Adet"
        V = V & " FROM " & KUL.tper & "nakitgc INNER JOIN"
        V = V & " " & KUL.tfrm & "kasa ON " & KUL.tper & "nakitgc.a_kasa_id = " & KUL.tfrm & "kasa.a_id INNER JOIN"
        V = V & " " & KUL.tper & "maxid ON " & KUL.tper & "nakitgc.a_tur = " & KUL.tper & "maxid.a_id"
        V = V & " WHERE"
        V = V & " (" & KUL.tper & "nakitgc.a_tur = 30) "
        V = V & " AND (" & KUL.tper & "nakitgc.a_tarih + " & KUL.tper & "nakitgc.a_ctime BETWEEN '" & SqlMetin(TbTarih1.TarihUk) & " " & SqlMetin(TbSaat1.TextBox1.Text) & "'  AND '" & SqlMetin(TbTarih2.TarihUk) & " " & SqlMetin(TbSaat2.TextBox1.Text) & "') "
        V = V & " GROUP BY " & KUL.tper & "maxid.a_adi, " & KUL.tfrm & "kasa.a_kod, " & KUL.tfrm & "kasa.a_adi"

        T4 = SQL_TABLO(V, "Tablo", False, False, False)


        '5 BANKA GİRİŞ
        '------------------------------------------------------------------------------------------------------------------------
        V = ""
        V = "SELECT     "
        V = V & " " & KUL.tper & "maxid.a_adi AS Tur_Adi, "
        V = V & " " & KUL.tfrm & "banka.a_kod, "
        V = V & " " & KUL.tfrm & "banka.a_adi, "
        V = V & " SUM(" & KUL.tper & "nakitgc.a_mebla) AS Toplam_Tutar, "
        V = V & " SUM(1) AS Adet"
        V = V & " FROM  "
        V = V & " " & KUL.tper & "nakitgc INNER JOIN"
        V = V & " " & KUL.tper & "maxid ON " & KUL.tper & "nakitgc.a_tur = " & KUL.tper & "maxid.a_id INNER JOIN"
        ' Bank rows are matched through a_banka_id. Rows whose a_banka_id has no banka row drop
        ' out of the sum.
        V = V & " " & KUL.tfrm & "banka ON " & KUL.tper & "nakitgc.a_banka_id = " & KUL.tfrm & "banka.a_id"
        V = V & " WHERE   "
        ' A type code that appears in neither this list nor query 6's list is left out of both
        ' bank tables.
        V = V & " (" & KUL.tper & "nakitgc.a_tur IN (26, 27, 65, 85)) "
        V = V & " AND (" & KUL.tper & "nakitgc.a_tarih + " & KUL.tper & "nakitgc.a_ctime BETWEEN '" & SqlMetin(TbTarih1.TarihUk) & " " & SqlMetin(TbSaat1.TextBox1.Text) & "'  AND '" & SqlMetin(TbTarih2.TarihUk) & " " & SqlMetin(TbSaat2.TextBox1.Text) & "') "
        V = V & " GROUP BY " & KUL.tper & "maxid.a_adi, " & KUL.tfrm & "banka.a_kod, " & KUL.tfrm & "banka.a_adi"

        T5 = SQL_TABLO(V, "Tablo", False, False, False)

        '6 BANKA ÇıKıŞ
        '------------------------------------------------------------------------------------------------------------------------
        V = ""
        V = "SELECT     "
        V = V & " " & KUL.tper & "maxid.a_adi AS Tur_Adi, "
        V = V & " " & KUL.tfrm & "banka.a_kod, "
        V = V & " " & KUL.tfrm & "banka.a_adi, "
        V = V & " SUM(" & KUL.tper & "nakitgc.a_mebla) AS Toplam_Tutar, "
        V = V & " SUM(1) AS Adet"
        V = V & " FROM  "
        V = V & " " & KUL.tper & "nakitgc INNER JOIN"
        V = V & " " & KUL.tper & "maxid ON " & KUL.tper & "nakitgc.a_tur = " & KUL.tper & "maxid.a_id INNER JOIN"
        V = V & " " & KUL.tfrm & "banka ON " & KUL.tper & "nakitgc.a_banka_id = " & KUL.tfrm & "banka.a_id"
        V = V & " WHERE   "
        V = V & " (" & KUL.tper & "nakitgc.a_tur IN (25, 28, 66, 67, 74, 86)) "
        V = V & " AND (" & KUL.tper & "nakitgc.a_tarih + " & KUL.tper & "nakitgc.a_ctime BETWEEN '" & SqlMetin(TbTarih1.TarihUk) & " " & SqlMetin(TbSaat1.TextBox1.Text) & "'  AND '" & SqlMetin(TbTarih2.TarihUk) & " " & SqlMetin(TbSaat2.TextBox1.Text) & "') "
        V = V & " GROUP BY " & KUL.tper & "maxid.a_adi, " & KUL.tfrm & "banka.a_kod, " & KUL.tfrm & "banka.a_adi"

        T6 = SQL_TABLO(V, "Tablo", False, False, False)


        '7 EN ÇOK SATAN 25 ADET
        '------------------------------------------------------------------------------------------------------------------------
        V = "SELECT TOP 25 "
        ' Query 7 totals quantity and amount per stock item over the same types and window as
        ' query 1.
        V = V & " " & KUL.tfrm & "stok.a_kod, "
        V = V & " " & KUL.tfrm & "stok.a_adi, "
        V = V & "  SUM(" & KUL.tper & "stkhdet.a_mik) AS top_mik, "
        V = V & "  SUM(" & KUL.tper & "stkhdet.a_tutar) AS top_tutar"
        V = V & " FROM " & KUL.tper & "stkhmas INNER JOIN"
        ' The detail join uses both a_tur and a_id. Joining on a_id alone would attach lines from
        ' other document types that share the same id.
        V = V & " " & KUL.tper & "stkhdet ON " & KUL.tper & "stkhmas.a_tur = " & KUL.tper & "stkhdet.a_tur AND " & KUL.tper & "stkhmas.a_id = " & KUL.tper & "stkhdet.a_id INNER JOIN"
        V = V & " " & KUL.tfrm & "stok ON " & KUL.tper & "stkhdet.a_stok_id = " & KUL.tfrm & "stok.a_id"
        V = V & " WHERE     "
        V = V & " (" & KUL.tper & "stkhmas.a_tur IN (10, 11, 14, 15, 16, 70, 75, 20)) "
        V = V & " AND (" & KUL.tper & "stkhmas.a_tarih + " & KUL.tper & "stkhmas.a_ctime BETWEEN '" & SqlMetin(TbTarih1.TarihUk) & " " & SqlMetin(TbSaat1.TextBox1.Text) & "'  AND '" & SqlMetin(TbTarih2.TarihUk) & " " & SqlMetin(TbSaat2.TextBox1.Text) & "') "
        V = V & " GROUP BY " & KUL.tfrm & "stok.a_kod, " & KUL.tfrm & "stok.a_adi"
        ' Items are ranked by summed quantity, not amount, and TOP 25 is applied after sorting.
        ' With 30 items sold, only the 25 largest quantities are returned, and ties at the cut-off
        ' are kept or dropped in no fixed order.
        V = V & " ORDER BY SUM(" & KUL.tper & "stkhdet.a_mik) DESC"

        T7 = SQL_TABLO(V, "Tablo", False, False, False)

        '8 EN ÇOK SATAN 25 ADET İADE
        '------------------------------------------------------------------------------------------------------------------------
        V = "SELECT TOP 25 "
        V = V & " " & KUL.tfrm & "stok.a_kod, "
        V = V & " " & KUL.tfrm & "stok.a_adi, "
        V = V & "  SUM(" & KUL.tper & "stkhdet.a_mik) AS top_mik, "
        V = V & "  SUM(" & KUL.tper & "stkhdet.a_tutar) AS top_tutar"
        V = V & " FROM " & KUL.tper & "stkhmas INNER JOIN"
        V = V & " " & KUL.tper & "stkhdet ON " & KUL.tper & "stkhmas.a_tur = " & KUL.tper & "stkhdet.a_tur AND " & KUL.tper & "stkhmas.a_id = " & KUL.tper & "stkhdet.a_id INNER JOIN"
        V = V & " " & KUL.tfrm & "stok ON " & KUL.tper & "stkhdet.a_stok_id = " & KUL.tfrm & "stok.a_id"
        V = V & " WHERE     "
        ' Query 8 ranks the return-side types from query 2 in the same way.
        V = V & " (" & KUL.tper & "stkhmas.a_tur IN (17, 18, 19, 21, 22, 54, 71, 87, 88, 12, 13)) "
        V = V & " AND (" & KUL.tper & "stkhmas.a_tarih + " & KUL.tper & "stkhmas.a_ctime BETWEEN '" & SqlMetin(TbTarih1.TarihUk) & " " & SqlMetin(TbSaat1.TextBox1.Text) & "'  AND '" & SqlMetin(TbTarih2.TarihUk) & " " & SqlMetin(TbSaat2.TextBox1.Text) & "') "
        V = V & " GROUP BY " & KUL.tfrm & "stok.a_kod, " & KUL.tfrm & "stok.a_adi"
        V = V & " ORDER BY SUM(" & KUL.tper & "stkhdet.a_mik) DESC"

        T8 = SQL_TABLO(V, "Tablo", False, False, False)


        ' T1 to T8 go to R_VERI through R_VERI7 in query order, and the header row T9 goes last to
        ' R_VERI8. The report file binds by these slots, so reordering them changes what each band
        ' shows.
        Dim RAP As New FR_Goster
        RAP.R_TUR = "DATA8"
        RAP.R_DOSYA = "res_isgunsonu.frx"
        RAP.R_VERI = T1
        RAP.R_VERI1 = T2
        RAP.R_VERI2 = T3
        RAP.R_VERI3 = T4
        RAP.R_VERI4 = T5
        RAP.R_VERI5 = T6
        RAP.R_VERI6 = T7
        RAP.R_VERI7 = T8
        RAP.R_VERI8 = T9
        ' R_SQL is left empty because the data is passed in as ready-made tables.
        RAP.R_SQL = ""
        ' Setting F_Ana as MDI parent opens the report inside the main window, while this form
        ' stays open for another run.
        RAP.MdiParent = F_Ana
        RAP.Show()

        FARE(Me, 0)

    End Sub


End Class
