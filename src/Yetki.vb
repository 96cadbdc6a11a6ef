' Manages per-user permission flags in a grid that lists every user from tbl_user next to that
' user's row in the men_yetki_user table (name prefixed with KUL.tfrm), one column per permission.
' Every save path empties the permission table and then inserts one row per grid row, so the table
' afterwards holds exactly what the grid showed. That applies to the plain save button and to the
' grant-all and revoke-all buttons. Cell text is read through SQL_Metin, which doubles quotes so
' each value fits inside an N'...' literal.
Imports EYAZ.EYAZDLL4
Imports System.Data
Imports System.Data.SqlClient

Imports DevExpress
Imports DevExpress.XtraCharts
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting
Imports DevExpress.Utils.Drawing

Public Class Yetki
    ''' <summary>
    ''' Disposes the form without writing anything, so grid edits not yet saved are lost.
    ''' </summary>
    Private Sub B_Cik_Click(sender As Object, e As EventArgs) Handles B_Cik.Click
        Me.Dispose()
    End Sub

    Private Sub Yetki_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim strSQL As String = ""
        Dim TBL As New DataTable


        ' One bold font object is built once and passed to every column below.
        Dim ayarlar As New Drawing.Font("Arial", 8, FontStyle.Bold)
        Dim Izgara As New IZGARA2
        ' The user key column is added with a width of 0, but it is still read back per row by
        ' NULN at save time to fill a_userid.
        Call Izgara.Kolon_Ekle(DGV1, "TZ", 0, "User Id", "a_id", 0, 10, "", "", 0, False, False, Color.WhiteSmoke, Color.Blue, DataGridViewColumnSortMode.Automatic, ayarlar)
        ' Code and name columns are display data only; none of the save paths write them back.
        Call Izgara.Kolon_Ekle(DGV1, "TZ", 1, "Kullanıcı Kodu", "a_kod", 100, 20, "", "", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.Automatic, ayarlar)
        Call Izgara.Kolon_Ekle(DGV1, "TZ", 2, "Kullanıcı Adı", "a_adi", 250, 20, "", "", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.Automatic, ayarlar)

        ' The fifth argument of each permission column matches a Y column in the SELECT and a name
        ' in the INSERT column lists. Cells are looked up by that name in every save path, so
        ' renaming one means changing the column setup, all three SELECTs, all three INSERTs and
        ' both bulk loops.
        Call Izgara.Kolon_Ekle(DGV1, "CEH", 3, "Tutarı Kapat", "a_tutkap", 70, 20, "", "", 0, False, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.Automatic, ayarlar)
        Call Izgara.Kolon_Ekle(DGV1, "CEH", 4, "Ürünleri Kapat", "a_urukap", 70, 20, "", "", 0, False, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.Automatic, ayarlar)
        Call Izgara.Kolon_Ekle(DGV1, "CEH", 5, "Adisyon Yazdır", "a_adiyaz", 70, 20, "", "", 0, False, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.Automatic, ayarlar)
        Call Izgara.Kolon_Ekle(DGV1, "CEH", 6, "Mutfağa Yazdır", "a_mutyaz", 70, 20, "", "", 0, False, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.Automatic, ayarlar)
        Call Izgara.Kolon_Ekle(DGV1, "CEH", 7, "Bedelsiz", "a_bedelsiz", 70, 20, "", "", 0, False, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.Automatic, ayarlar)
        Call Izgara.Kolon_Ekle(DGV1, "CEH", 8, "İkram", "a_ikram", 70, 20, "", "", 0, False, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.Automatic, ayarlar)
        Call Izgara.Kolon_Ekle(DGV1, "CEH", 9, "İptal", "a_iptal", 70, 20, "", "", 0, False, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.Automatic, ayarlar)
        Call Izgara.Kolon_Ekle(DGV1, "CEH", 10, "Tel.Tanı", "a_caller", 70, 20, "", "", 0, False, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.Automatic, ayarlar)
        Call Izgara.Kolon_Ekle(DGV1, "CEH", 11, "Açık Hesap", "a_acikhesap", 70, 20, "", "", 0, False, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.Automatic, ayarlar)
        Call Izgara.Kolon_Ekle(DGV1, "CEH", 12, "İskonto", "a_iskonto", 70, 20, "", "", 0, False, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.Automatic, ayarlar)
        Call Izgara.Kolon_Ekle(DGV1, "CEH", 13, "Masa Birleştir & Taşı", "a_masabirles", 70, 20, "", "", 0, False, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.Automatic, ayarlar)
        Call Izgara.Kolon_Ekle(DGV1, "CEH", 14, "Mik.Değiştirir", "a_mikdegis", 70, 20, "", "", 0, False, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.Automatic, ayarlar)
        Call Izgara.Kolon_Ekle(DGV1, "CEH", 15, "Paket Adisyon", "a_paket", 70, 20, "", "", 0, False, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.Automatic, ayarlar)
        Call Izgara.Kolon_Ekle(DGV1, "CEH", 15, "Telefon Arama Yakalama", "a_dinleyici", 70, 20, "", "", 0, False, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.Automatic, ayarlar)
        ' The grid must be writable so permission cells can be changed before one of the save
        ' buttons is pressed.
        DGV1.ReadOnly = False

        strSQL = ""
        ' The RIGHT OUTER JOIN keeps every row of tbl_user even when the user has no permission
        ' row. For example, a user added after the last save comes back with a_id, a_kod and a_adi
        ' filled and all fourteen permission columns null.
        strSQL = "SELECT K.a_id, K.a_kod, K.a_adi, Y.a_tutkap, Y.a_urukap, Y.a_adiyaz, Y.a_mutyaz, Y.a_bedelsiz, Y.a_ikram, Y.a_iptal, Y.a_caller, Y.a_acikhesap,Y.a_iskonto, Y.a_masabirles, Y.a_mikdegis,Y.a_paket,Y.a_dinleyici"
        ' The permission table name is built from the KUL.tfrm prefix, while tbl_user is used
        ' without it.
        strSQL += " FROM " & KUL.tfrm & "men_yetki_user AS Y RIGHT OUTER JOIN"
        strSQL += " tbl_user AS K ON Y.a_userid = K.a_id"
        strSQL += " ORDER BY K.a_adi"

        ' The returned table becomes the grid's DataSource, so its column names are what the
        ' Cells("...") lookups elsewhere resolve against.
        TBL = SQL_TABLO(strSQL, "T", True, True, True)
        DGV1.DataSource = TBL

        ' Called only after the columns exist and the data is bound.
        Call Lisan_Yukle(B_PRJ, Me)
    End Sub

    Private Sub B_Sec_Click(sender As Object, e As EventArgs) Handles B_Sec.Click
        Dim strSQL As String = ""
        Dim t As Integer = 0

        strSQL = ""
        ' The DELETE has no WHERE clause, so every stored permission row is removed before the
        ' loop rewrites them from the grid.
        strSQL = "DELETE "
        strSQL += " FROM " & KUL.tfrm & "men_yetki_user"

        SQL_KOS(strSQL)

        ' One INSERT per grid row, including users who had no permission row when loaded. After a
        ' save, every user shown therefore has a row in the table.
        For t = 0 To DGV1.Rows.Count - 1
            strSQL = "INSERT INTO " & KUL.tfrm & "men_yetki_user (a_userid, a_tutkap, a_urukap, a_adiyaz, a_mutyaz, a_bedelsiz, a_ikram, a_iptal, a_caller, a_acikhesap, a_iskonto, a_masabirles, a_mikdegis,a_paket,a_dinleyici)"
            strSQL += " VALUES "
            strSQL += " ("
            ' The user id goes in unquoted, while every permission value is written as a Unicode
            ' string literal.
            strSQL += " " & NULN(DGV1, t, "a_id") & ", "
            strSQL += " N'" & SQL_Metin(t, "a_tutkap") & "' , "
            strSQL += " N'" & SQL_Metin(t, "a_urukap") & "' , "
            strSQL += " N'" & SQL_Metin(t, "a_adiyaz") & "' , "
            strSQL += " N'" & SQL_Metin(t, "a_mutyaz") & "' , "
            strSQL += " N'" & SQL_Metin(t, "a_bedelsiz") & "' , "
            strSQL += " N'" & SQL_Metin(t, "a_ikram") & "' , "
            strSQL += " N'" & SQL_Metin(t, "a_iptal") & "', "
            strSQL += " N'" & SQL_Metin(t, "a_caller") & "', "
            strSQL += " N'" & SQL_Metin(t, "a_acikhesap") & "' ,"
            strSQL += " N'" & SQL_Metin(t, "a_iskonto") & "' ,"
            strSQL += " N'" & SQL_Metin(t, "a_masabirles") & "', "
            strSQL += " N'" & SQL_Metin(t, "a_mikdegis") & "', "
            strSQL += " N'" & SQL_Metin(t, "a_paket") & "' ,"
            strSQL += " N'" & SQL_Metin(t, "a_dinleyici") & "' "
            strSQL += " )"

            SQL_KOS(strSQL, False)
        Next

        ' The confirmation appears only after the loop has run through all rows.
        Call MKUTU("Kayıt Tamamlandı.", "T", "Bilgi")
    End Sub

    ''' <summary>
    ''' Sets every permission on the selected rows to XL_Evet, saves the whole grid the same way
    ''' B_Sec does, then reloads it from the database.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim t As Integer = 0
        Dim sorgu As String = ""
        Dim tbl As New DataTable


        For t = 0 To DGV1.Rows.Count - 1
            ' Only selected rows are changed here. The save below still rewrites every row, so
            ' manual edits made in unselected rows are stored as well.
            If DGV1.Rows(t).Selected = True Then
                DGV1.Rows(t).Cells("a_tutkap").Value = XL_Evet
                DGV1.Rows(t).Cells("a_urukap").Value = XL_Evet
                DGV1.Rows(t).Cells("a_adiyaz").Value = XL_Evet
                DGV1.Rows(t).Cells("a_mutyaz").Value = XL_Evet
                DGV1.Rows(t).Cells("a_bedelsiz").Value = XL_Evet
                DGV1.Rows(t).Cells("a_ikram").Value = XL_Evet
                DGV1.Rows(t).Cells("a_iptal").Value = XL_Evet
                DGV1.Rows(t).Cells("a_caller").Value = XL_Evet
                DGV1.Rows(t).Cells("a_acikhesap").Value = XL_Evet
                DGV1.Rows(t).Cells("a_iskonto").Value = XL_Evet
                DGV1.Rows(t).Cells("a_masabirles").Value = XL_Evet
                DGV1.Rows(t).Cells("a_mikdegis").Value = XL_Evet
                DGV1.Rows(t).Cells("a_paket").Value = XL_Evet
                DGV1.Rows(t).Cells("a_dinleyici").Value = XL_Evet
            End If
        Next

        ' Same delete-then-insert sequence as B_Sec; the whole table is replaced, not just the
        ' selected users.
        sorgu = "" : sorgu = "DELETE " : sorgu += " FROM " & KUL.tfrm & "men_yetki_user"
        SQL_KOS(sorgu)

        For t = 0 To DGV1.Rows.Count - 1
            sorgu = "INSERT INTO " & KUL.tfrm & "men_yetki_user (a_userid, a_tutkap, a_urukap, a_adiyaz, a_mutyaz, a_bedelsiz, a_ikram, a_iptal, a_caller, a_acikhesap, a_iskonto, a_masabirles, a_mikdegis,a_paket,a_dinleyici)"
            sorgu += " VALUES "
            sorgu += " ("
            sorgu += " " & NULN(DGV1, t, "a_id") & ", "
            sorgu += " N'" & SQL_Metin(t, "a_tutkap") & "' , "
            sorgu += " N'" & SQL_Metin(t, "a_urukap") & "' , "
            sorgu += " N'" & SQL_Metin(t, "a_adiyaz") & "' , "
            sorgu += " N'" & SQL_Metin(t, "a_mutyaz") & "' , "
            sorgu += " N'" & SQL_Metin(t, "a_bedelsiz") & "' , "
            sorgu += " N'" & SQL_Metin(t, "a_ikram") & "' , "
            sorgu += " N'" & SQL_Metin(t, "a_iptal") & "', "
            sorgu += " N'" & SQL_Metin(t, "a_caller") & "', "
            sorgu += " N'" & SQL_Metin(t, "a_acikhesap") & "', "
            sorgu += " N'" & SQL_Metin(t, "a_iskonto") & "' ,"
            sorgu += " N'" & SQL_Metin(t, "a_masabirles") & "', "
            ' Column order in VALUES must follow the INSERT column list above one to one, since
            ' values are matched by position.
            sorgu += " N'" & SQL_Metin(t, "a_mikdegis") & "',"
            sorgu += " N'" & SQL_Metin(t, "a_paket") & "',"
            sorgu += " N'" & SQL_Metin(t, "a_dinleyici") & "'"
            sorgu += " )"
            SQL_KOS(sorgu, False)
        Next


        ' Requerying after the save rebinds the grid to what was actually stored, replacing the
        ' edited DataTable.
        sorgu = "" : sorgu = "SELECT K.a_id, K.a_kod, K.a_adi, Y.a_tutkap, Y.a_urukap, Y.a_adiyaz, Y.a_mutyaz, Y.a_bedelsiz, Y.a_ikram, Y.a_iptal, Y.a_caller, Y.a_acikhesap, Y.a_iskonto, Y.a_masabirles, Y.a_mikdegis,Y.a_paket,Y.a_dinleyici"
        sorgu += " FROM " & KUL.tfrm & "men_yetki_user AS Y RIGHT OUTER JOIN"
        sorgu += " tbl_user AS K ON Y.a_userid = K.a_id"
        sorgu += " ORDER BY K.a_adi"
        tbl = SQL_TABLO(sorgu, "T", True, True, True)
        DGV1.DataSource = tbl
    End Sub

    ''' <summary>
    ''' Mirror of Button1: sets every permission on the selected rows to XL_Hayir, saves all rows,
    ''' then reloads the grid.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim t As Integer = 0
        Dim sorgu As String = ""
        Dim tbl As New DataTable

        For t = 0 To DGV1.Rows.Count - 1
            ' As in Button1, only selected rows change, but unselected rows are still written back
            ' with their current cell values.
            If DGV1.Rows(t).Selected = True Then
                DGV1.Rows(t).Cells("a_tutkap").Value = XL_Hayir
                DGV1.Rows(t).Cells("a_urukap").Value = XL_Hayir
                DGV1.Rows(t).Cells("a_adiyaz").Value = XL_Hayir
                DGV1.Rows(t).Cells("a_mutyaz").Value = XL_Hayir
                DGV1.Rows(t).Cells("a_bedelsiz").Value = XL_Hayir
                DGV1.Rows(t).Cells("a_ikram").Value = XL_Hayir
                DGV1.Rows(t).Cells("a_iptal").Value = XL_Hayir
                DGV1.Rows(t).Cells("a_caller").Value = XL_Hayir
                DGV1.Rows(t).Cells("a_acikhesap").Value = XL_Hayir
                DGV1.Rows(t).Cells("a_iskonto").Value = XL_Hayir
                DGV1.Rows(t).Cells("a_masabirles").Value = XL_Hayir
                DGV1.Rows(t).Cells("a_mikdegis").Value = XL_Hayir
                DGV1.Rows(t).Cells("a_paket").Value = XL_Hayir
                DGV1.Rows(t).Cells("a_dinleyici").Value = XL_Hayir
            End If
        Next

        ' The table is emptied again before reinsertion, so this button also persists the state of
        ' every row, not only the revoked ones.
        sorgu = "" : sorgu = "DELETE " : sorgu += " FROM " & KUL.tfrm & "men_yetki_user"
        SQL_KOS(sorgu)

        For t = 0 To DGV1.Rows.Count - 1
            sorgu = "INSERT INTO " & KUL.tfrm & "men_yetki_user (a_userid, a_tutkap, a_urukap, a_adiyaz, a_mutyaz, a_bedelsiz, a_ikram, a_iptal, a_caller, a_acikhesap, a_iskonto, a_masabirles, a_mikdegis,a_paket,a_dinleyici)"
            sorgu += " VALUES "
            sorgu += " ("
            sorgu += " " & NULN(DGV1, t, "a_id") & ", "
            sorgu += " N'" & SQL_Metin(t, "a_tutkap") & "' , "
            sorgu += " N'" & SQL_Metin(t, "a_urukap") & "' , "
            sorgu += " N'" & SQL_Metin(t, "a_adiyaz") & "' , "
            sorgu += " N'" & SQL_Metin(t, "a_mutyaz") & "' , "
            sorgu += " N'" & SQL_Metin(t, "a_bedelsiz") & "' , "
            sorgu += " N'" & SQL_Metin(t, "a_ikram") & "' , "
            sorgu += " N'" & SQL_Metin(t, "a_iptal") & "' , "
            sorgu += " N'" & SQL_Metin(t, "a_caller") & "',  "
            sorgu += " N'" & SQL_Metin(t, "a_acikhesap") & "' , "
            sorgu += " N'" & SQL_Metin(t, "a_iskonto") & "' ,"
            sorgu += " N'" & SQL_Metin(t, "a_masabirles") & "', "
            sorgu += " N'" & SQL_Metin(t, "a_mikdegis") & "', "
            sorgu += " N'" & SQL_Metin(t, "a_paket") & "', "
            sorgu += " N'" & SQL_Metin(t, "a_dinleyici") & "' "
            sorgu += " )"
            SQL_KOS(sorgu, False)
        Next

        ' This reload query must stay in step with the ones in Yetki_Load and Button1 so the
        ' columns bind under the same names.
        sorgu = "" : sorgu = "SELECT K.a_id, K.a_kod, K.a_adi, Y.a_tutkap, Y.a_urukap, Y.a_adiyaz, Y.a_mutyaz, Y.a_bedelsiz, Y.a_ikram, Y.a_iptal, Y.a_caller, Y.a_acikhesap, Y.a_iskonto, Y.a_masabirles, Y.a_mikdegis,Y.a_paket,Y.a_dinleyici"
        sorgu += " FROM " & KUL.tfrm & "men_yetki_user AS Y RIGHT OUTER JOIN"
        sorgu += " tbl_user AS K ON Y.a_userid = K.a_id"
        sorgu += " ORDER BY K.a_adi"
        tbl = SQL_TABLO(sorgu, "T", True, True, True)
        DGV1.DataSource = tbl
    End Sub

    ''' <summary>
    ''' Reads a cell as text through NULA and doubles each single quote so the value cannot end the
    ''' N'...' literal early. For example, the text O'K becomes O''K, which SQL stores as O'K.
    ''' </summary>
    Private Function SQL_Metin(ByVal t As Integer, ByVal kolon As String) As String
        Return CStr(NULA(DGV1, t, kolon)).Replace("'", "''")
    End Function
End Class
