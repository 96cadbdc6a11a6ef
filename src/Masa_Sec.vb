' Lists rows of the men_masa table in a grid so the caller can pick one. PRM must be set before
' the form loads because the load handler uses it to choose the query. After closing, SON tells
' the caller which button ended the form.
Imports eyaz.eyazdll4
Public Class Masa_Sec

    Public PRM As String = ""
    Public SON As String = ""
    Private Sub Masa_Sec_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim GRD As New IZGARA2
        Dim F8 As New Font("Arial", 8, FontStyle.Regular)

        ' The a_id column is added with zero sizes, unlike the three visible columns.
        DGV1.X_Kolon_Ekle("T", 0, "Masa Id", "a_id", 0, 0, "", "", 0, False, False, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, F8)
        DGV1.X_Kolon_Ekle("T", 1, "Masa Kodu", "a_kod", 100, 100, "", "", 0, False, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, F8)
        DGV1.X_Kolon_Ekle("T", 2, "Masa Adı", "a_adi", 400, 400, "", "", 0, False, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, F8)
        DGV1.X_Kolon_Ekle("T", 3, "Durum", "a_durum", 100, 100, "", "", 0, False, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, F8)
        DGV1.X_Tasarim_Yukle()

        Dim CMD As String = ""

        Dim DT_M As New DataTable

        ' PRM "1" keeps only men_masa rows with no men_masbir row pointing at them: the LEFT JOIN
        ' gives NULL a_ymid for unmatched rows. Any PRM other than "1" or "2" leaves the grid
        ' unbound.
        If PRM = "1" Then

            CMD = ""
            CMD = "SELECT " & KUL.tfrm & "men_masa.a_id, " & KUL.tfrm & "men_masa.a_kod, " & KUL.tfrm & "men_masa.a_adi, " & KUL.tfrm & "men_masa.a_durum"
            CMD = CMD & " FROM " & KUL.tfrm & "men_masa LEFT OUTER JOIN"
            CMD = CMD & " " & KUL.tfrm & "men_masbir ON " & KUL.tfrm & "men_masa.a_id = " & KUL.tfrm & "men_masbir.a_ymid"
            CMD = CMD & " WHERE(" & KUL.tfrm & "men_masbir.a_ymid Is NULL)"

            DT_M = SQL_TABLO(CMD, "T", False, False, False)

            DGV1.DataSource = DT_M

        End If

        ' PRM "2" shows only rows whose a_durum equals XL_BOS.
        If PRM = "2" Then

            CMD = "SELECT a_id, a_kod, a_adi, a_durum"
            CMD = CMD & " FROM " & KUL.tfrm & "men_masa"
            CMD = CMD & " WHERE (a_durum = N'" & XL_BOS & "')"

            DT_M = SQL_TABLO(CMD, "T", False, False, False)

            DGV1.DataSource = DT_M

        End If

        Lisan_Yukle(B_PRJ, Me)

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        SON = "SEÇ"
        ' Closing a dialog only hides it, so the caller can still read SON and the grid.
        Me.Close()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' "ÇIK" marks a cancel, while "SEÇ" marks a selection.
        SON = "ÇIK"
        Me.Close()
    End Sub
End Class
