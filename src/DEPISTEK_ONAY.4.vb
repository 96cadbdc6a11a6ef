' Sets up a form that lists stock transfer documents, opens one for editing and shows the stock
' movement records linked to it. On load it defines the columns of three grids and fills the
' filter combos; Button4 or a double-click on DGV1 opens the selected row, and Button8 returns to
' the list and refreshes it. The open document is identified by its id in K_ID.Text and its type
' in FTUR.Tag, and KKON.Text equal to X_YENI_KAYIT marks an unsaved new document. Enter-key
' handlers pass focus from field to field.
Imports eyaz
Imports eyaz.eyazdll4

Partial Public Class DEPISTEK_ONAY
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Dates, grid columns, combos and focus are set in this order, and the language texts are
    ''' applied only after every control and column exists.
    ''' </summary>
    Private Sub STOK_ISLEM_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim sql As String = ""
        Dim T As New Data.DataTable
        Dim Tum As New Data.DataTable
        Me.Location = New System.Drawing.Point(0, 0)
        TbTarih1.TextBox1.Text = Date.Now.ToShortDateString
        TbTarih2.TextBox1.Text = Date.Now.ToShortDateString
        ' The two filter dates start at today, while TbTarih7 takes its value from TTAR.TARIH.
        TbTarih7.TextBox1.Text = eyazdll4.TTAR.TARIH
        Grid1_Yukle()
        Dim fnt As New Font("Arial", 8, FontStyle.Bold)
        With New eyazdll4.IZGARA2
            ' Later code looks up columns by the fifth argument (a_id, a_kulonay and a_yononay in
            ' Button4_Click), so changing these names breaks those lookups. A width of 0 with both
            ' flags False is used for the id columns.
            .Kolon_Ekle(DGV1, "T", 0, "Evrak Id", "a_id", 0, 10, "", "", 0, False, False, Color.WhiteSmoke, Color.Blue, DataGridViewColumnSortMode.Automatic, fnt)
            .Kolon_Ekle(DGV1, "T", 1, "İşlem No", "a_kod", 100, 20, "", "", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.Automatic, fnt)
            .Kolon_Ekle(DGV1, "T", 2, "Belge No", "a_bno", 100, 20, "", "", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.Automatic, fnt)
            .Kolon_Ekle(DGV1, "T", 3, "Kayıt Tarihi", "a_tarih", 100, 20, "", "dd.MM.yyyy", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.Automatic, fnt)
            .Kolon_Ekle(DGV1, "T", 4, "Sevk Tarihi", "a_starih", 100, 20, "", "dd.MM.yyyy", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.Automatic, fnt)
            .Kolon_Ekle(DGV1, "T", 5, "Çıkış Depo Id", "a_cdepo_id", 0, 10, "", "", 0, False, False, Color.WhiteSmoke, Color.Blue, DataGridViewColumnSortMode.Automatic, fnt)
            .Kolon_Ekle(DGV1, "T", 6, "Giriş Depo Id", "a_gdepo_id", 0, 10, "", "", 0, False, False, Color.WhiteSmoke, Color.Blue, DataGridViewColumnSortMode.Automatic, fnt)
            .Kolon_Ekle(DGV1, "T", 7, "Giriş Depo Adı", "GDADI", 100, 200, "", "", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.Automatic, fnt)
            .Kolon_Ekle(DGV1, "T", 8, "Çıkış Depo Adı", "CDADI", 100, 200, "", "", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.Automatic, fnt)
            .Kolon_Ekle(DGV1, "T", 9, "Şube Id", "a_sube_id", 0, 10, "", "", 0, False, False, Color.WhiteSmoke, Color.Blue, DataGridViewColumnSortMode.Automatic, fnt)
            .Kolon_Ekle(DGV1, "T", 10, "Şube Adı", "SADI", 100, 200, "", "", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.Automatic, fnt)
            .Kolon_Ekle(DGV1, "T", 11, "Fiş Açıklaması", "a_ack", 100, 200, "", "", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.Automatic, fnt)
            ' The two flag columns use type "CH" where the others use "T".
            .Kolon_Ekle(DGV1, "CH", 12, "K.Onay", "a_kulonay", 60, 20, "", "", 32, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.Automatic, fnt)
            .Kolon_Ekle(DGV1, "CH", 13, "Y.Onay", "a_yononay", 60, 20, "", "", 32, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.Automatic, fnt)
            .Kolon_Ekle(DGV1, "T", 14, "Tutar", "a_tutar", 100, 20, "0", "##,##0.#0######", 4, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.Automatic, fnt)
            .Kolon_Ekle(DGV1, "T", 15, "Statü", "Statuadi", 100, 100, "", "", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.Automatic, fnt)
            ' Only DGV1 reapplies a saved column layout. Button35_Click stores that layout under
            ' the same "DGV1" key.
            eyazdll4.KOLON_OKU("DGV1", DGV1, Me)
        End With
        Dim fnt1 As New Font("Arial", 8, FontStyle.Bold)
        With New eyazdll4.IZGARA2
            .Kolon_Ekle(DGV2, "T", 0, "Evrak Türü", "a_tur", 0, 10, "", "", 0, False, False, Color.WhiteSmoke, Color.Blue, DataGridViewColumnSortMode.Automatic, fnt1)
            .Kolon_Ekle(DGV2, "T", 1, "Evrak Id", "a_id", 0, 10, "", "", 0, False, False, Color.WhiteSmoke, Color.Blue, DataGridViewColumnSortMode.Automatic, fnt1)
            .Kolon_Ekle(DGV2, "T", 2, "Tarih", "a_tarih", 100, 20, "", "dd.MM.yyyy", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.Automatic, fnt1)
            .Kolon_Ekle(DGV2, "T", 3, "İşlem No", "a_kod", 100, 20, "", "", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.Automatic, fnt1)
            .Kolon_Ekle(DGV2, "T", 4, "Belge No", "a_bno", 100, 20, "", "", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.Automatic, fnt1)
            .Kolon_Ekle(DGV2, "T", 5, "Fiş Açıklaması", "a_ack", 100, 200, "", "", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.Automatic, fnt1)
            .Kolon_Ekle(DGV2, "T", 6, "Tutar", "a_tuttop", 100, 20, "0", "##,##0.#0######", 4, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.Automatic, fnt1)
            .Kolon_Ekle(DGV2, "T", 7, "Çıkış Deposu", "C_DEPO", 100, 200, "", "", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.Automatic, fnt1)
            .Kolon_Ekle(DGV2, "T", 8, "Giriş Deposu", "G_DEPO", 100, 200, "", "", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.Automatic, fnt1)
        End With
        Dim fnt2 As New Font("Arial", 8, FontStyle.Bold)
        With New eyazdll4.IZGARA2
            .Kolon_Ekle(DGV3, "T", 0, "bos", "bos", 0, 10, "", "", 0, False, False, Color.WhiteSmoke, Color.Blue, DataGridViewColumnSortMode.Automatic, fnt2)
            .Kolon_Ekle(DGV3, "T", 1, "Seç", "sec", 40, 20, "", "", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.Automatic, fnt2)
            .Kolon_Ekle(DGV3, "T", 2, "sira", "sira", 0, 10, "", "", 0, False, False, Color.WhiteSmoke, Color.Blue, DataGridViewColumnSortMode.Automatic, fnt2)
            .Kolon_Ekle(DGV3, "T", 3, "sid", "sid", 0, 10, "", "", 0, False, False, Color.WhiteSmoke, Color.Blue, DataGridViewColumnSortMode.Automatic, fnt2)
            .Kolon_Ekle(DGV3, "T", 4, "Stk.Kodu", "skod", 90, 20, "", "", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.Automatic, fnt2)
            .Kolon_Ekle(DGV3, "T", 5, "Stk.Adi", "sadi", 200, 20, "", "", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.Automatic, fnt2)
            .Kolon_Ekle(DGV3, "T", 6, "Miktar", "smik", 80, 20, "", "", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.Automatic, fnt2)
            .Kolon_Ekle(DGV3, "T", 7, "Açıklaması", "sack", 100, 200, "", "", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.Automatic, fnt2)
            .Kolon_Ekle(DGV3, "T", 8, "Fiyat", "sfiy", 100, 20, "0", "##,##0.#0######", 4, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.Automatic, fnt2)
            .Kolon_Ekle(DGV3, "T", 9, "İsk%", "sisko", 80, 20, "", "", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.Automatic, fnt2)
            .Kolon_Ekle(DGV3, "T", 10, "Tutar", "stut", 100, 20, "0", "##,##0.#0######", 4, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.Automatic, fnt2)
            .Kolon_Ekle(DGV3, "T", 11, "İsk Tut", "sist", 100, 20, "0", "##,##0.#0######", 4, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.Automatic, fnt2)
        End With
        ComboBox6.Items.Clear()
        ComboBox6.Items.Add(XL_Tumu)
        ComboBox6.Items.Add(XL_ONAYLI)
        ComboBox6.Items.Add(XL_ONAYSIZ)
        ' Index 0 selects XL_Tumu, the first of the three entries.
        ComboBox6.SelectedIndex = 0
        tur_doldur(ComboBox1)
        depo_doldur()
        SUBE_doldur()
        ' Button4_Click also handles DGV1.DoubleClick, so disabling the button when S_Combo is
        ' empty does not stop a double-click from opening a row.
        If S_Combo.Items.Count = 0 Then Button4.Enabled = False
        ' ENT_GIT sets where Enter moves focus: TbTarih3, then TbTarih4, then GG_Combo.
        TbTarih3.ENT_GIT = TbTarih4
        TbTarih4.ENT_GIT = GG_Combo
        sql = ""
        sql = "SELECT a_id, a_adi FROM tbl_sevk_statu Order By a_id"
        T = eyazdll4.SQL_TABLO(sql, "T", False, False, False)
        ComboBox2.ValueMember = "a_id"
        ComboBox2.DisplayMember = "a_adi"
        ComboBox2.DataSource = T
        ' Any exception from the preselection is ignored, and the combo keeps whatever selection
        ' binding gave it.
        Try
            ComboBox2.SelectedValue = 0
        Catch ex As Exception

        End Try
        sql = ""
        sql = "SELECT a_id, a_adi FROM tbl_sevk_statu Order By a_id"
        ' The same query is loaded a second time into a separate table, so the extra "all" row
        ' added below appears only in ComboBox3 and not in ComboBox2.
        Tum = eyazdll4.SQL_TABLO(sql, "T", True, True, True)
        ' Row values go in SELECT column order, a_id then a_adi, so this row has value -1 and the
        ' XL_Tumu text. The -1 is then preselected below.
        Tum.Rows.Add(-1, XL_Tumu)
        ComboBox3.ValueMember = "a_id"
        ComboBox3.DisplayMember = "a_adi"
        ComboBox3.DataSource = Tum
        Try
            ComboBox3.SelectedValue = -1
        Catch ex As Exception

        End Try
        TGrid1.Focus()
        ' This needs TGrid1's grid to have a row 0 and a column named bos. Without them Item
        ' throws and the rest of the load does not run.
        H_Hucre = TGrid1.DGV.Item("bos", 0)
        TGrid1.DGV.CurrentCell = H_Hucre

        ' Button8_Click sets this to "1" only while it switches to the first tab, then restores
        ' "0".
        TabControl1.Tag = "0"
        Lisan_Yukle(B_PRJ, Me)
    End Sub

    ''' <summary>
    ''' Asks before leaving in two cases: an existing document while Button7 is still enabled, or a
    ''' new document that already has a nonzero id. A "Hayır" answer keeps the user in the document.
    ''' Otherwise the form clears tablo2, shows the list group, re-enables Button7 and reloads
    ''' through Button2_Click before recomputing totals.
    ''' </summary>
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        If KKON.Text <> X_YENI_KAYIT And Button7.Enabled Then
            If SORU("Dikkat", "Belgeyi onaylamadınız. Çıkmak istiyormusunuz?", "HE") = "Hayır" Then Exit Sub
        End If
        If KKON.Text = X_YENI_KAYIT And Val(K_ID.Text) <> 0 Then
            If SORU("Dikkat", "Yeni belgeyi kaydetmeden çıkmak istiyormusunuz?", "HE") = "Hayır" Then Exit Sub
        End If
        ' Val turns a blank type or id into 0 rather than throwing.
        Genel.Belge_Ac("DEPISTEK_ONAY", CLng(Val(FTUR.Tag)), CLng(Val(K_ID.Text)), 0)

        tablo2.Clear()
        TabControl1.Tag = "1"
        TabControl1.SelectedIndex = 0
        TabControl1.Tag = "0"
        GroupBox1.Visible = False
        GroupBox2.Visible = True
        Button7.Enabled = True
        Button2_Click(sender, e)
        Try
        Catch ex As Exception
        End Try
        toplam_bul()
        DGV1.Focus()
    End Sub

    ''' <summary>
    ''' All three values are read from the current row of DGV1. If no cell is current, or a cell
    ''' value cannot be converted, the exception lands in the Catch, which warns the user and stops.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click, DGV1.DoubleClick
        Dim Yetk As New Int64
        Dim Yony As New Int64
        Dim Bid As New Int64
        Yetk = 0
        Yony = 0
        Try
            Bid = Val(Trim(DGV1.Item("a_id", DGV1.CurrentCell.RowIndex).Value))
            Yetk = Val(Trim(DGV1.Item("a_kulonay", DGV1.CurrentCell.RowIndex).Value))
            Yony = Val(Trim(DGV1.Item("a_yononay", DGV1.CurrentCell.RowIndex).Value))
        Catch ex As Exception
            SORU("Uyarı", "Düzeltilmek istenilen kayıt seçilmemiş", "T")
            TbTarih1.Focus()
            Exit Sub
        End Try
        ' The caption depends only on a_yononay. For example, a cell holding "1" gives Yony = 1,
        ' so the button shows XL_ONAYIPTAL, while "0" or blank gives XL_ONAYLA.
        If Yony = 0 Then
            Button11.Text = eyazdll4.XL_ONAYLA
        Else
            Button11.Text = eyazdll4.XL_ONAYIPTAL
        End If
        belge_duzelt()

        ' After belge_duzelt runs, saving is enabled and Panel6 is locked.
        BFis_Kaydet.Enabled = True
        Panel6.Enabled = False
    End Sub

    Private Sub Button6_Click_3(sender As Object, e As EventArgs) Handles Button6.Click

        ' The Tag is set before Dispose, so it already reads "1" while the form is being torn
        ' down.
        Button6.Tag = "1"
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' When TextBox7 is blank, the next number comes from TSAY.MAX_FIS_DIST for the current type.
    ''' The raw number goes into K_ID's Text and Tag, and the display is left-padded with zeros to
    ''' 10 characters, so 57 becomes "0000000057". Longer values are left as they are. When TextBox7
    ''' already has text, the only effect is moving focus to TextBox8.
    ''' </summary>
    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        Dim Ttur As Int64 = Val(FTUR.Tag)
        If Trim(TextBox7.Text) = "" Then
            TextBox7.Text = TSAY.MAX_FIS_DIST(Ttur, 0)
            K_ID.Text = TextBox7.Text
            K_ID.Tag = K_ID.Text
            If TextBox7.Text.Length < 10 Then
                TextBox7.Text = New String("0"c, 10 - TextBox7.Text.Length) & TextBox7.Text
            End If
        Else
            TextBox8.Focus()
        End If
    End Sub

    Private Sub TextBox7_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox7.KeyPress
        ' Handled stops the Enter character from reaching the text box once focus has moved on.
        If e.KeyChar = ChrW(Keys.Enter) Then
            Button10.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub TextBox8_TextChanged(sender As Object, e As EventArgs) Handles TextBox8.TextChanged

    End Sub

    Private Sub TextBox8_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox8.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            TbTarih3.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Unlike the load handler, this sets H_Hucre without making it the grid's CurrentCell.
    ''' </summary>
    Private Sub TextBox9_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox9.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            TGrid1.Focus()
            H_Hucre = TGrid1.DGV.Item("bos", 0)
            e.Handled = True
        End If
    End Sub

    Private Sub TextBox7_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox7.KeyDown
        ' F5 assigns a number the same way as clicking Button10.
        If e.KeyCode = Keys.F5 Then
            Button10_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves focus along ComboBox1, then TextBox4, then TextBox11, then Button2 (from there
    ''' the chain continues to DGV1).
    ''' </summary>
    Private Sub ComboBox1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ComboBox1.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            TextBox4.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub TextBox4_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox4.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            TextBox11.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub TextBox11_TextChanged(sender As Object, e As EventArgs) Handles TextBox11.TextChanged

    End Sub

    Private Sub TextBox11_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox11.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            Button2.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Finds stock movement headers tied to the open document through depistbag rows with a_dif_tur
    ''' 89 and a_dif_id equal to K_ID. Table names get the KUL.tper or KUL.tfrm prefix. The depot
    ''' table is joined twice: a_ambar_id gives C_DEPO and a_oplan_id gives G_DEPO. Because the
    ''' joins are inner, a movement whose depot row is missing is left out. The aliases match the
    ''' data names of DGV2's columns.
    ''' </summary>
    Private Sub BFis_Kaydet_Click(sender As Object, e As EventArgs) Handles BFis_Kaydet.Click
        GroupBox4.Visible = True
        Dim sql As String = ""
        Dim T As New Data.DataTable
        sql = "SELECT " & KUL.tper & "stkhmas.a_tur, " & KUL.tper & "stkhmas.a_id, " & KUL.tper & "stkhmas.a_tarih, " & KUL.tper & "stkhmas.a_kod, " & KUL.tper & "stkhmas.a_bno, "
        sql &= " " & KUL.tper & "stkhmas.a_ack, " & KUL.tper & "stkhmas.a_tuttop, " & KUL.tper & "stkhmas.a_ambar_id, " & KUL.tper & "stkhmas.a_oplan_id, " & KUL.tfrm & "ambar.a_adi AS C_DEPO, "
        sql &= " " & KUL.tfrm & "ambar_1.a_adi AS G_DEPO"
        sql &= " FROM " & KUL.tper & "stkhmas INNER JOIN"
        sql &= " " & KUL.tfrm & "ambar ON " & KUL.tper & "stkhmas.a_ambar_id = " & KUL.tfrm & "ambar.a_id INNER JOIN"
        sql &= " " & KUL.tfrm & "ambar AS " & KUL.tfrm & "ambar_1 ON " & KUL.tper & "stkhmas.a_oplan_id = " & KUL.tfrm & "ambar_1.a_id"
        sql &= " INNER JOIN " & KUL.tper & "depistbag ON " & KUL.tper & "stkhmas.a_tur = " & KUL.tper & "depistbag.a_dtf_tur AND " & KUL.tper & "stkhmas.a_id = " & KUL.tper & "depistbag.a_dtf_id"
        sql &= " WHERE "
        sql &= " (" & KUL.tper & "depistbag.a_dif_tur = 89) AND "
        ' A blank K_ID gives 0 here, so the query then matches only links stored with id 0.
        sql &= " (" & KUL.tper & "depistbag.a_dif_id = " & Val(K_ID.Text) & ")"
        T = eyazdll4.SQL_TABLO(sql, "T", False, False, False)
        DGV_Data_Yukle(DGV2, T)
    End Sub

    Private Sub Button2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Button2.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            DGV1.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        ' The save is always called with 0 from this button.
        belge_kaydet(0)
    End Sub

    Private Sub Button20_Click(sender As Object, e As EventArgs) Handles Button20.Click
        ' Notes need a stored document id, so a document still in new-record mode is refused.
        If KKON.Text = X_YENI_KAYIT Then
            eyazdll4.SORU("Uyarı", "Kaydedilmemiş belgeye Eknot girilemez. Önce belgeyi kaydedin.", "T")
            Exit Sub
        End If
        Dim SO As New EK_NOTLAR
        ' The notes form gets the padded number in TextBox7.Text, the raw id in TextBox7.Tag and
        ' the type in FTUR. not_oku runs before the dialog opens, and the form is disposed once
        ' the dialog closes.
        SO.TextBox7.Text = TextBox7.Text
        SO.TextBox7.Tag = K_ID.Text
        SO.FTUR.Text = FTUR.Text
        SO.FTUR.Tag = FTUR.Tag
        SO.not_oku()
        SO.ShowDialog()
        SO.Dispose()
        TextBox9.Focus()
    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        eyazdll4.YARDIM_CAGIR("DISTFIS.html")
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' The table name is built with the KUL.tper prefix, and the type and id go through Val, so
        ' blank text becomes 0.
        eyazdll4.INFO_GORSER(eyazdll4.KUL.tper & "depistmas", "H2", CLng(Val(FTUR.Tag)), CLng(Val(K_ID.Text)))
    End Sub

    Private Sub Button35_Click(sender As Object, e As EventArgs) Handles Button35.Click
        ' This saves DGV1's current column layout under the key "DGV1", which the load handler
        ' reads back through KOLON_OKU.
        Tablo_Kolon_Kaydet("DGV1", DGV1, Me)
        SORU("Bilgi", "Tablo Kolon Ayarları Kaydedildi", "T")
        DGV1.Focus()
    End Sub
End Class
