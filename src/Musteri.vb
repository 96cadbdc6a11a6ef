' Lets the user search customers and pick one, returning the choice through Label1 and the shared
' MusteriBarkod value. Loading sets up the grid and fills the type and group filter lists from the
' database, then preselects defaults stored in the men_tanim row with a_id 1. Enter in the text
' box or Button1 runs the search. A lone barcode hit, a grid double-click or Button2 confirms the
' selected row and closes, while Button3 closes with an empty result. G_Grup must be set before
' the form loads to lock the group filter to that one group.
Imports eyaz.eyazdll4

Public Class musteri
    ''' <summary>
    ''' When non-empty, the group list holds only this group with no XL_Tumu entry, and the stored
    ''' default group is not applied; it is read in Load, so set it before showing the form.
    ''' </summary>
    Public G_Grup As String = ""
    Private Sub musteri_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ComboBox1.Items.Clear()

        ComboBox1.Items.Add(Sozlukde_Bul("Müşteri Adı", L_LISAN))
        ComboBox1.Items.Add(Sozlukde_Bul("Üye Numarası", L_LISAN))

        ComboBox1.SelectedIndex = 0

        Dim IZG As New eyaz.eyazdll4.IZGARA2
        Dim Font_DGV As New Font("Arial", 12, FontStyle.Bold)

        ' The a_id column has zero width but stays in the grid so Button2 can read the id of the
        ' selected row.
        DGV1.X_Kolon_Ekle("T", 0, "Cari Id", "a_id", 0, 0, "", "", 0, False, False, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, Font_DGV)
        DGV1.X_Kolon_Ekle("T", 1, "Üye Kodu", "a_kod", 200, 200, "", "", 0, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, Font_DGV)
        DGV1.X_Kolon_Ekle("T", 2, "Üye Adı", "a_adi", 600, 600, "", "", 0, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, Font_DGV)
        DGV1.X_Tasarim_Yukle()

        Dim ss As String = ""

        Dim sTbl As New DataTable
        Dim sy, sz As Integer
        ss = ""
        ss = "Select a_adi"
        ss = ss & " FROM " & KUL.tfrm & "cariht"
        ss = ss & " ORDER BY a_adi"
        sTbl = SQL_TABLO(ss, "T", False, False, False)

        ComboBox2.Items.Clear()
        ' XL_Tumu heads the list, and while it is selected Button1 leaves the type out of the
        ' filter.
        ComboBox2.Items.Add(XL_Tumu)

        For sy = 0 To sTbl.Rows.Count - 1
            ComboBox2.Items.Add(NULA(sTbl, sy, "a_adi"))
        Next

        ComboBox2.SelectedIndex = 0


        ss = ""
        ss = "Select a_adi"
        ss = ss & " FROM " & KUL.tfrm & "carihg"
        ' With a preset group the list is neither cleared nor given XL_Tumu, so the group filter
        ' cannot be widened.
        If G_Grup <> "" Then
            ss = ss & " WHERE a_adi=N'" & G_Grup.Replace("'", "''") & "'"
        Else
            ComboBox3.Items.Clear()
            ComboBox3.Items.Add(XL_Tumu)
        End If
        ss = ss & " ORDER BY a_adi"

        sTbl = SQL_TABLO(ss, "T", False, False, False)
        For sz = 0 To sTbl.Rows.Count - 1
            ComboBox3.Items.Add(NULA(sTbl, sz, "a_adi"))
        Next
        ComboBox3.SelectedIndex = 0

        ss = "SELECT a_id, a_veri1, a_veri2, a_veri3, a_veri4, a_yazici, a_esc1, a_esc2, a_zaman, a_bekle, a_adsbas, a_adsson1, a_adsson2, a_adsson3, a_adsson4, a_adsson5, a_mamsttik, a_mausttik, a_maugttik, a_hausttik, a_haugttik, a_chtur, a_chgrp"
        ss = ss & " FROM " & KUL.tfrm & "men_tanim "
        ss = ss & " WHERE a_id = 1"

        sTbl = SQL_TABLO(ss, "T", False, False, False)

        ' Defaults come from the settings row with a_id 1; if reading it fails, the first entry of
        ' the list stays selected.
        Try
            ComboBox2.Text = NULA(sTbl, 0, "a_chtur")
        Catch ex As Exception
            ComboBox2.SelectedIndex = 0
        End Try
        Try
            If G_Grup = "" Then ComboBox3.Text = NULA(sTbl, 0, "a_chgrp")
        Catch ex As Exception
            ComboBox3.SelectedIndex = 0
        End Try

        Lisan_Yukle(B_PRJ, Me)
    End Sub
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Label1.Text = ""
        ' Clearing both Text and Tag before closing tells the caller that no customer was picked.
        Label1.Tag = ""
        Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        Dim ss As String = ""
        Dim Tbl As New DataTable

        ss = ""
        ' The first pass treats the text as a barcode: the condition on BAR.a_barkod drops the
        ' rows the LEFT JOIN leaves without a barcode, so only customers with a matching barcode
        ' row remain.
        ss = "SELECT CAR.a_id, CAR.a_kod, CAR.a_adi"
        ss = ss & " FROM " & KUL.tfrm & "cari AS CAR "
        ss = ss & " LEFT JOIN " & KUL.tfrm & "cariBarkod AS BAR ON BAR.a_id = CAR.a_id "

        ss = ss & " WHERE (CAR.a_id <> 0)"
        ss = ss & " AND (BAR.a_barkod LIKE N'%" & TextBox1.Text.Replace("'", "''") & "%') "

        Tbl = SQL_TABLO(ss, "C", False, False, False)
        ' Exactly one hit is shown and confirmed at once through Button2; zero or several hits
        ' fall through to the name or code search.
        If Tbl.Rows.Count = 1 Then
            DGV1.DataSource = Tbl

            Button2.PerformClick()
            Exit Sub
        End If

        ss = ""
        ss = "SELECT CAR.a_id, CAR.a_kod, CAR.a_adi"
        ss = ss & " FROM " & KUL.tfrm & "cari AS CAR "

        ss = ss & " WHERE (CAR.a_id <> 0)"
        If ComboBox2.Text <> XL_Tumu Then
            ss = ss & " AND (CAR.a_htur = '" & ComboBox2.Text.Replace("'", "''") & "')"
        End If

        If ComboBox3.Text <> XL_Tumu Then
            ss = ss & " AND (CAR.a_hgrp = '" & ComboBox3.Text.Replace("'", "''") & "')"
        End If
        ' Parameter 021 picks the match style: with "1", typing ab gives LIKE '%ab%' (anywhere in
        ' the value), otherwise 'ab%' (prefix). ORDER BY is added only inside these two mode
        ' branches.
        If ComboBox1.Text = Sozlukde_Bul("Müşteri Adı", L_LISAN) Then
            If Parametre(-1, "021") = "1" Then
                ss = ss & " AND (CAR.a_adi LIKE N'%" & TextBox1.Text.Replace("'", "''") & "%')"
            Else
                ss = ss & " AND (CAR.a_adi LIKE N'" & TextBox1.Text.Replace("'", "''") & "%')"
            End If
            ss = ss & " ORDER BY CAR.a_adi"
        End If

        If ComboBox1.Text = Sozlukde_Bul("Üye Numarası", L_LISAN) Then
            If Parametre(-1, "021") = "1" Then
                ss = ss & " AND (a_kod LIKE N'%" & TextBox1.Text.Replace("'", "''") & "%')"
            Else
                ss = ss & " AND (a_kod LIKE N'" & TextBox1.Text.Replace("'", "''") & "%')"
            End If
            ss = ss & " ORDER BY a_kod"
        End If


        Tbl = SQL_TABLO(ss, "C", False, False, False)

        DGV1.DataSource = Tbl
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        ' Only an exact barcode match counts here, so a partial barcode found by the search leaves
        ' MusteriBarkod empty.
        Dim Tbl As DataTable = SQL_TABLO("SELECT a_barkod , a_ack FROM " & KUL.tfrm & "cariBarkod WHERE a_barkod=N'" & TextBox1.Text.Replace("'", "''") & "'", "B", False, False, False)

        If Tbl.Rows.Count > 0 Then
            ' A non-empty a_ack is stored in place of the typed barcode.
            If NULA(Tbl, 0, "a_ack") <> "" Then
                MusteriBarkod = NULA(Tbl, 0, "a_ack")
            Else
                MusteriBarkod = TextBox1.Text
            End If
        Else
            MusteriBarkod = ""
        End If

        Try
            ' Any failure reading the selected row clears both labels.
            Label1.Text = DGV1.X_NULA(DGV1.X_Secili_Satir, "a_adi")
            Label1.Tag = DGV1.X_NULA(DGV1.X_Secili_Satir, "a_id")
        Catch ex As Exception
            Label1.Text = ""
            Label1.Tag = ""
        End Try

        ' The dialog closes (under Mono a hidden one would leave the other windows disabled). The
        ' caller reads Label1.Text and Label1.Tag, and an empty Text means nothing was chosen.
        Close()
    End Sub

    Private Sub DGV1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs)

    End Sub

    Private Sub DGV1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs)
        Button2.PerformClick()
    End Sub


    Private Sub PictureBox6_Click(sender As Object, e As EventArgs) Handles PictureBox6.Click
        ' Each click flips the visibility of Btn_Klavye1.
        If (Btn_Klavye1.Visible = True) Then
            Btn_Klavye1.Visible = False
            Exit Sub
        End If
        If (Btn_Klavye1.Visible = False) Then
            Btn_Klavye1.Visible = True
            Exit Sub
        End If

    End Sub

    Private Sub DGV1_XGrid_DoubleClick(sender As Object, e As EventArgs) Handles DGV1.XGrid_DoubleClick
        Button2.PerformClick()
    End Sub

    Private Sub TextBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox1.KeyDown
        ' Enter starts the same search as Button1.
        If e.KeyCode = Keys.Enter Then
            Button1.PerformClick()
        End If
    End Sub
End Class
