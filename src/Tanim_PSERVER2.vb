' The form lists records from the men_pserver table for one branch and date range, lets the user
' mark selected rows with status E or H or move them to men_pserver_arsiv, and can send a test
' page to a network printer. Load fills the action and filter lists, binds the branch list to
' branches linked to the user in KUL.KOD, sets both dates to TTAR.TARIH and defines the grid
' columns. Button4 builds the query from those controls and binds the result to DGV1. Button5 acts
' on DGV1's selected rows and then clicks Button4 so the grid shows the new state.
Imports eyaz.eyazdll4
Public Class Tanim_PSERVER2
    Private Sub Tanim_PSERVER2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim SqlStr As String = ""
        Dim dA As New DataTable
        ComboBox1.Items.Clear()
        ' Each action entry starts with its number, which Button5 reads back with Val, so these
        ' leading digits must match the cases there.
        ComboBox1.Items.Add("0  İşlem Seçiniz")
        ComboBox1.Items.Add("1  Yazdırıldı Olarak İşaretle")
        ComboBox1.Items.Add("2  Yazdırılmadı Olarak İşaretle")
        ComboBox1.Items.Add("3  Arşive Taşı")
        ComboBox1.SelectedIndex = 0
        ComboBox2.Items.Clear()
        ' Button4 reads only the first letter of the chosen entry and maps it to an a_durum
        ' condition.
        ComboBox2.Items.Add("T - Tümü")
        ComboBox2.Items.Add("E - Yazdırılanlar")
        ComboBox2.Items.Add("H - Yazdırılmayanlar")
        ComboBox2.SelectedIndex = 0
        SqlStr = ""
        ' Only branches joined to the user through men_sube_user are offered. Val turns KUL.KOD
        ' into a number, so a non-numeric code becomes 0.
        SqlStr = "SELECT " & KUL.tfrm & "sube.a_id, " & KUL.tfrm & "sube.a_adi"
        SqlStr = SqlStr & " FROM  " & KUL.tfrm & "sube INNER JOIN"
        SqlStr = SqlStr & " " & KUL.tfrm & "men_sube_user ON " & KUL.tfrm & "sube.a_id = " & KUL.tfrm & "men_sube_user.a_sid"
        SqlStr = SqlStr & " WHERE(" & KUL.tfrm & "men_sube_user.a_uid = " & Val(KUL.KOD) & ")"
        dA = eyaz.eyazdll4.SQL_TABLO(SqlStr, "T", False, False, False)
        ' With these members set, SelectedValue is the branch a_id that Button4 filters on.
        ComboBox3.ValueMember = "a_id"
        ComboBox3.DisplayMember = "a_adi"
        ComboBox3.DataSource = dA
        ' Both dates start on the same day, so a first search covers just that day.
        TbTarih1.TextBox1.Text = TTAR.TARIH
        TbTarih2.TextBox1.Text = TTAR.TARIH
        Dim IZ2 As New IZGARA2
        Dim Font1022 As New Font("Arial", 8, FontStyle.Regular)
        Dim Font1262 As New Font("Courier New", 8, FontStyle.Regular)
        ' The a_id column gets width 0, unlike the others. Button5 still reads a_id from each row
        ' through NULA.
        IZ2.Kolon_Ekle(DGV1, "T", 0, "İs_Id", "a_id", 0, "", "", 0, False, False, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, Font1022)
        IZ2.Kolon_Ekle(DGV1, "T", 1, "Türü", "a_tur", 100, "", "", 0, False, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, Font1022)
        IZ2.Kolon_Ekle(DGV1, "T", 2, "PDA", "a_pda", 90, "", "", 0, False, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, Font1022)
        IZ2.Kolon_Ekle(DGV1, "T", 3, "Kullanıcı", "a_user", 90, "", "", 0, False, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, Font1022)
        IZ2.Kolon_Ekle(DGV1, "T", 4, "Tarih", "a_tarih", 90, "", "", 0, False, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, Font1022)
        IZ2.Kolon_Ekle(DGV1, "T", 5, "Saat", "a_saat", 90, "", "", 0, False, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, Font1022)
        IZ2.Kolon_Ekle(DGV1, "T", 6, "Komut", "a_komut", 90, "", "", 0, False, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, Font1022)
        ' a_veri is shown in fixed-width Courier New, while the other columns use Arial.
        IZ2.Kolon_Ekle(DGV1, "T", 7, "Veri", "a_veri", 90, "", "", 0, False, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, Font1262)
        IZ2.Kolon_Ekle(DGV1, "T", 8, "Yazıldı", "a_durum", 90, "", "", 0, False, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, Font1022)
        Lisan_Yukle(B_PRJ, Me)
    End Sub

    Private Sub Panel1_Paint(sender As Object, e As PaintEventArgs) Handles Panel1.Paint

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Dispose()
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim SqlStr As String = ""
        Dim dA As New DataTable
        ' The search is refused while either date box still shows its unfilled pattern.
        If TbTarih1.TextBox1.Text = "__.__.____" Then
            MKUTU("Lütfen geçerli bir başlangıç tarihi belirtiniz.", "T", "Uyarı")
            TbTarih1.Focus()
            Exit Sub
        End If
        If TbTarih2.TextBox1.Text = "__.__.____" Then
            MKUTU("Lütfen geçerli bir bitiş tarihi belirtiniz.", "T", "Uyarı")
            TbTarih2.Focus()
            Exit Sub
        End If
        SqlStr = "SELECT a_id, a_tur, a_pda, a_user, a_tarih, a_saat, a_komut, a_veri, a_durum "
        SqlStr = SqlStr & " FROM " & KUL.tfrm & "men_pserver "
        ' Val gives 0 when no branch is selected.
        SqlStr = SqlStr & " WHERE a_sube = " & Val(ComboBox3.SelectedValue) & ""
        ' BETWEEN includes both end dates, which are taken from each box's TarihUk value.
        SqlStr = SqlStr & " AND a_tarih between '" & TbTarih1.TarihUk & "' and '" & TbTarih2.TarihUk & "' "
        ' "T" adds no condition, so rows of both statuses appear. An entry starting with any other
        ' letter also adds none.
        Select Case Mid(ComboBox2.Text, 1, 1)
            Case "T"
                SqlStr = SqlStr & ""
            Case "E"
                SqlStr = SqlStr & " AND a_durum = 'E'"
            Case "H"
                SqlStr = SqlStr & " AND a_durum = 'H'"
        End Select
        ' Sorting is by a_saat alone, so over several days rows mix by time of day. For example, a
        ' 23:00 row from the first day comes before a 09:00 row from the second.
        SqlStr = SqlStr & " ORDER BY a_saat DESC"
        dA = eyaz.eyazdll4.SQL_TABLO(SqlStr, "T", False, False, False)
        DGV1.DataSource = dA
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim i As Integer = 0
        ' Rows are selected one at a time. An empty grid leaves the loop unrun.
        For i = 0 To DGV1.Rows.Count - 1
            DGV1.Rows(i).Selected = True
        Next
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim i As Integer = 0
        For i = 0 To DGV1.Rows.Count - 1
            DGV1.Rows(i).Selected = False
        Next
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Dim SqlStr As String = ""
        Dim i As Integer = 0
        ' Action 0 leaves at once, without changing anything or refreshing the grid.
        Select Case Val(ComboBox1.Text)
            Case 0

                Exit Sub
            Case 1
                ' Each selected row gets its own UPDATE, sent as a separate SQL_KOS call.
                For i = 0 To DGV1.Rows.Count - 1
                    If DGV1.Rows(i).Selected = True Then
                        SqlStr = "UPDATE " & KUL.tfrm & "men_pserver "
                        SqlStr = SqlStr & " SET "
                        SqlStr = SqlStr & " a_durum = 'E'"
                        SqlStr = SqlStr & " WHERE a_id = '" & NULA(DGV1, i, "a_id") & "'"
                        SQL_KOS(SqlStr, False)
                    End If
                Next
            Case 2
                For i = 0 To DGV1.Rows.Count - 1
                    If DGV1.Rows(i).Selected = True Then
                        SqlStr = "UPDATE " & KUL.tfrm & "men_pserver "
                        SqlStr = SqlStr & " SET "
                        SqlStr = SqlStr & " a_durum = 'H'"
                        SqlStr = SqlStr & " WHERE a_id = '" & NULA(DGV1, i, "a_id") & "'"
                        SQL_KOS(SqlStr, False)
                    End If
                Next
            Case 3
                For i = 0 To DGV1.Rows.Count - 1
                    If DGV1.Rows(i).Selected = True Then
                        SqlStr = ""
                        ' The row is copied to the archive before the delete. In the other order
                        ' there would be nothing left to copy.
                        SqlStr = "INSERT INTO " & KUL.tfrm & "men_pserver_arsiv (a_id, a_tur, a_pda, a_user, a_tarih, a_saat, a_komut, a_veri, a_durum, a_sube, a_masa)"
                        SqlStr = SqlStr & " SELECT a_id, a_tur, a_pda, a_user, a_tarih, a_saat, a_komut, a_veri, a_durum, a_sube, a_masa"
                        SqlStr = SqlStr & " FROM " & KUL.tfrm & "men_pserver"
                        SqlStr = SqlStr & " WHERE a_id = '" & NULA(DGV1, i, "a_id") & "'"
                        SQL_KOS(SqlStr, False)

                        SqlStr = "DELETE "
                        SqlStr = SqlStr & " FROM " & KUL.tfrm & "men_pserver"
                        SqlStr = SqlStr & " WHERE a_id = '" & NULA(DGV1, i, "a_id") & "'"
                        SQL_KOS(SqlStr, False)
                    End If
                Next
        End Select
        ' Re-running the search reloads DGV1, so marked rows show their new a_durum and archived
        ' rows disappear.
        Button4.PerformClick()
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        ' Connects straight to the printer. No grid data is used, only a fixed sample text.
        Dim aTcpClient As System.Net.Sockets.TcpClient
        ' Port 9100 is the usual raw print port. The text is sent as it is, with no print driver
        ' in between. The printer's address is the setting PSERVER_Yazici_Adresi.
        aTcpClient = New System.Net.Sockets.TcpClient(My.Settings.PSERVER_Yazici_Adresi, 9100)
        Dim networkStream As System.Net.Sockets.NetworkStream = aTcpClient.GetStream()
        Dim AsnMesaj As String = ""
        Dim bSend() As Byte
        Dim GNL As String = ""
        Dim i As Integer = 0
        GNL = "DenemeTest ğüşiöçıı ĞÜŞİÖÇ"
        AsnMesaj = ""
        For i = 1 To 100
            AsnMesaj = AsnMesaj & Str(i) & ".Satır " & GNL & vbCrLf
        Next
        ' The text passes through TURK before Encoding.Default turns it into the bytes that are
        ' written.
        AsnMesaj = TURK(AsnMesaj, 1)
        bSend = System.Text.Encoding.Default.GetBytes(AsnMesaj)
        networkStream.Write(bSend, 0, bSend.Length)
        ' The connection is closed right after the single write.
        aTcpClient.Close()
    End Sub
End Class
