' A Windows form lists phone records from the men_telefon table over a chosen date range. On load,
' both date boxes default to TTAR.TARIH and both grids get their columns. The search button then
' runs two queries with the same date filter. One grid gets the individual rows and the other gets
' a count per number.
Imports eyaz.eyazdll4
Public Class Rapor_Telefon
    Private Sub B_BUL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B_BUL.Click
        Dim sql As String
        Dim tablo As New DataTable
        Dim tablo2 As New DataTable
        ' Both dates pass through TTAR.TR2UK and SqlMetin before being joined into the SQL text,
        ' and both queries reuse them, so the list and the counts cover the same range.
        Dim ilkTarih As String = SqlMetin(TTAR.TR2UK(TbTarih1.TextBox1.Text))
        Dim sonTarih As String = SqlMetin(TTAR.TR2UK(Tbtextbox2.TextBox1.Text))
        sql = "SELECT   a_hat, a_telefon, a_tarih,  a_saat, a_durum"
        sql += " FROM " & KUL.tfrm & "men_telefon"
        sql += " WHERE a_tarih BETWEEN '" & ilkTarih & "' AND '" & sonTarih & "'"
        ' Rows sort newest first; a_tarsa is used only for ordering and is not selected.
        sql += " ORDER BY a_tarsa DESC, a_saat DESC"
        tablo = SQL_TABLO(sql, "T", False, False, False)

        XGrid1.DataSource = tablo

        ' Grouping gives one row per distinct a_telefon, so three records from one number yield
        ' a_toplam 3.
        sql = "SELECT  a_telefon,Count(1) as a_toplam"
        sql += " FROM " & KUL.tfrm & "men_telefon"
        sql += " WHERE a_tarih BETWEEN '" & ilkTarih & "' AND '" & sonTarih & "'"
        sql += " GROUP BY a_telefon"
        tablo2 = SQL_TABLO(sql, "T", False, False, False)
        XGrid2.DataSource = tablo2
    End Sub
    Private Sub Rapor_Telefon_Load(sender As Object, e As EventArgs) Handles Me.Load
        TbTarih1.TextBox1.Text = TTAR.TARIH()
        Tbtextbox2.TextBox1.Text = TTAR.TARIH()
        Dim somfont = New Font("Arial", 8, FontStyle.Bold)
        XGrid1.X_Kolon_Ekle("T", 0, "Hat", "a_hat", 80, 10, "", "", 0, True, True, Color.White, Color.Black, DataGridViewColumnSortMode.Automatic, somfont)
        XGrid1.X_Kolon_Ekle("T", 1, "Telefon", "a_telefon", 100, 10, "", "_ ___ ___ __ __", 0, True, True, Color.White, Color.Black, DataGridViewColumnSortMode.Automatic, somfont)
        XGrid1.X_Kolon_Ekle("T", 2, "Tarih", "a_tarih", 100, 20, "", "dd.MM.yyyy", 0, True, True, Color.White, Color.Black, DataGridViewColumnSortMode.Automatic, somfont)
        XGrid1.X_Kolon_Ekle("T", 3, "Saat", "a_saat", 100, 50, "", "hh:mm:ss", 0, True, True, Color.White, Color.Black, DataGridViewColumnSortMode.Automatic, somfont)


        XGrid1.X_Kolon_Ekle("T", 4, "Durum", "a_durum", 100, 50, "", "", 0, True, True, Color.White, Color.Black, DataGridViewColumnSortMode.Automatic, somfont)

        XGrid1.X_Tasarim_Yukle()

        XGrid2.X_Kolon_Ekle("T", 1, "Telefon", "a_telefon", 100, 10, "", "_ ___ ___ __ __", 0, True, True, Color.White, Color.Black, DataGridViewColumnSortMode.Automatic, somfont)
        XGrid2.X_Kolon_Ekle("T", 2, "Arama Sayısı", "a_toplam", 100, 20, "", "0", 4, True, True, Color.White, Color.Black, DataGridViewColumnSortMode.Automatic, somfont)
        XGrid2.X_Tasarim_Yukle()

        Lisan_Yukle(B_PRJ, Me) ' LİSAN YÜKLER
    End Sub
    ''' <summary>
    ''' Doubling backslashes and single quotes keeps the value inside its quoted literal, so O'Neil
    ''' becomes O''Neil; Nothing becomes an empty string.
    ''' </summary>
    Private Shared Function SqlMetin(ByVal deger As String) As String
        If deger Is Nothing Then Return ""
        Return deger.Replace("\", "\\").Replace("'", "''")
    End Function
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Me.Dispose()
    End Sub
End Class
