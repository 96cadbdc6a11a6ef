' Shows the document locks stored in the men_kilit table, joined to tbl_user for each lock owner's
' code and name, and lets the current user release their own locks. Load builds the grid columns,
' restores the saved layout and language, then calls Button0_Click to fill the grid. Button1
' deletes the selected locks that belong to KUL.KOD and then calls Button0_Click again to refresh
' the view. Button37 saves the column layout that KOLON_OKU restores on load.
Imports eyaz.eyazdll4
Public Class BELGE_KILIT

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Button2.Tag = "1"
        Me.Dispose()
    End Sub

    Private Sub Button0_Click(sender As System.Object, e As System.EventArgs) Handles Button0.Click
        Me.Text = "Kullanımda olan (kilitlenmiş) belgeler "
        Dim TABLO As DataTable = New DataTable
        Dim SAY As Integer = 0
        Dim SQL_CUM As String = ""

        SQL_CUM = ""
        SQL_CUM = "SELECT kilit.a_id, kilit.a_user, kilit.a_tarih, kilit.a_saat, tbl_user.a_kod, tbl_user.a_adi"
        ' KUL.tfrm is prepended only to the lock table name; tbl_user is referenced without it.
        SQL_CUM = SQL_CUM + " FROM " & KUL.tfrm & "men_kilit AS kilit INNER JOIN"
        SQL_CUM = SQL_CUM + " tbl_user ON kilit.a_user = tbl_user.a_id"

        FARE(Me, 1)
        TABLO = SQL_TABLO(SQL_CUM, "tablo", False, False, False)

        ' Binding a new DataTable rebuilds the rows, so the per-cell colouring below must run
        ' after this line or it would be lost.
        DGV1.DataSource = TABLO
        FARE(Me, 0)

        For SAY = 0 To DGV1.Rows.Count - 1
            ' The row's a_user is compared with Val(KUL.KOD); for example, a code of "12"
            ' highlights every row whose a_user is 12, while a non-numeric code gives 0.
            If NULN(DGV1, SAY, "a_user") = Val(KUL.KOD) Then
                DGV1.Item("a_id", SAY).Style.BackColor = Color.Yellow
                DGV1.Item("a_id", SAY).Style.ForeColor = Color.Black
                DGV1.Item("a_user", SAY).Style.BackColor = Color.Yellow
                DGV1.Item("a_user", SAY).Style.ForeColor = Color.Black
                DGV1.Item("a_tarih", SAY).Style.BackColor = Color.Yellow
                DGV1.Item("a_tarih", SAY).Style.ForeColor = Color.Black
                DGV1.Item("a_saat", SAY).Style.BackColor = Color.Yellow
                DGV1.Item("a_saat", SAY).Style.ForeColor = Color.Black
                DGV1.Item("a_kod", SAY).Style.BackColor = Color.Yellow
                DGV1.Item("a_kod", SAY).Style.ForeColor = Color.Black
                DGV1.Item("a_adi", SAY).Style.BackColor = Color.Yellow
                DGV1.Item("a_adi", SAY).Style.ForeColor = Color.Black
            End If
        Next
    End Sub
    Private Sub BELGE_KILIT_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Location = New Point(0, 0)
        Dim FNT As New Font("Arial", 8, FontStyle.Bold)
        Dim iz2 As New IZGARA2
        iz2.Kolon_Ekle(DGV1, "T", 1, "Ads No", "a_id", 50, 10, "", "", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.Automatic, FNT)
        iz2.Kolon_Ekle(DGV1, "T", 2, "Kullanıcı Kodu", "a_kod", 50, 20, "", "", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.Automatic, FNT)
        iz2.Kolon_Ekle(DGV1, "T", 3, "Kullanıcı Adı", "a_adi", 120, 100, "0", "", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.Automatic, FNT)
        iz2.Kolon_Ekle(DGV1, "T", 4, "Tarih", "a_tarih", 80, 10, "", "", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.Automatic, FNT)
        iz2.Kolon_Ekle(DGV1, "T", 5, "Saat", "a_saat", 70, 10, "", "HH:mm:ss", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.Automatic, FNT)
        ' The narrow a_user column still has to exist, because both the highlighting and the
        ' delete ownership check read it by name through NULN.
        iz2.Kolon_Ekle(DGV1, "T", 6, "User_Id", "a_user", 5, 10, "0", "", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.Automatic, FNT)

        KOLON_OKU("DGV1", DGV1, Me)
        Lisan_Yukle(B_PRJ, Me)
        ' The grid is filled as soon as the form loads, so no button press is needed.
        Button0_Click(sender, e)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim Sonuc As String
        Sonuc = SORU("Uyarı", "Size ait seçilen belgeleri serbest bırakmak istiyormusunuz.", "HE")
        ' Any answer other than XL_Hayir goes ahead with the release.
        If Sonuc = XL_Hayir Then
            DGV1.Focus()
        Else
            Try
                Dim SAY As Integer = 0
                Dim SQL_CUM As String = ""
                For SAY = 0 To DGV1.Rows.Count - 1
                    If DGV1.Rows(SAY).Selected = True Then
                        ' Selected rows owned by other users are skipped without a message, so
                        ' only the current user's locks are deleted.
                        If NULN(DGV1, SAY, "a_user") = Val(KUL.KOD) Then
                            SQL_CUM = ""
                            SQL_CUM = "DELETE FROM " & KUL.tfrm & "men_kilit"
                            SQL_CUM = SQL_CUM + " WHERE "
                            ' The grid's a_id value goes straight into the statement, and one
                            ' DELETE is sent per qualifying row.
                            SQL_CUM = SQL_CUM + " (a_id = " & NULN(DGV1, SAY, "a_id") & ")  "
                            SQL_KOS(SQL_CUM, False)
                        End If
                    End If
                Next

                ' If any DELETE throws, the loop stops and the refresh is skipped, but rows
                ' already deleted stay deleted.
                Button0_Click(sender, e)
            Catch ex As Exception
                SORU("Uyarı", ex.Message, "T")
            End Try
        End If
    End Sub

    Private Sub Button37_Click(sender As Object, e As EventArgs) Handles Button37.Click
        ' The layout is saved under the key "DGV1", the same key KOLON_OKU reads on load.
        Tablo_Kolon_Kaydet("DGV1", DGV1, Me)
        SORU("Bilgi", "Tablo Kolon Ayarları Kaydedildi", "T")
        DGV1.Focus()
    End Sub
End Class
