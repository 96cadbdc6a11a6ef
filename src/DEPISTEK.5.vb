' Maintains warehouse-transfer documents: a header table (depistmas) holds each document, and a
' detail table (depistdet) holds its stock lines. On the list tab, Button2_Click builds a filtered
' query over the headers and binds the result to DGV1. Button3_Click starts a new document,
' Button4_Click edits the selected one, and Button8_Click returns to the list and re-runs the
' search. On the document tab, Button10_Click proposes a document number and EVRAK_EKLE writes the
' header row. The form shares state between these steps through control properties: FTUR.Tag holds
' the document type id, K_ID holds the header id, and KKON.Text marks whether the record is new or
' existing.
Imports System.Data.SqlClient
Imports VB = Microsoft.VisualBasic
Imports DevExpress.XtraGrid.Views.Grid
Imports eyaz.eyazdll4

Partial Public Class DEPISTEK
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only after every check passes and the header INSERT has been issued; each
    ''' failed check warns the user, moves focus to the offending control and returns False without
    ''' touching the database.
    ''' </summary>
    Function EVRAK_EKLE() As Boolean
        Dim sorgu$ = "", TBL2 As New DataTable
        Dim f_id As Int64 = 0

        EVRAK_EKLE = False

        If Trim(TextBox7.Text) = "" Then
            SORU("Uyarı", "Belge numarası boş olamaz.", "T")
            TextBox7.Focus()
            EVRAK_EKLE = False
            Exit Function
        End If

        sorgu = ""
        sorgu = "SELECT     a_id, a_kod, a_bno"
        sorgu += " FROM " & KUL.tper & "depistmas"
        ' Single quotes in the number are doubled so it can sit inside an N'...' literal; an exact
        ' match on a_kod means any existing header, of any type, blocks the number.
        sorgu += " WHERE a_kod=N'" & Replace(TextBox7.Text, "'", "''") & "'"

        TBL2 = SQL_TABLO(sorgu, "t", False, False, False)
        If TBL2.Rows.Count <> 0 Then
            SORU("Uyarı", "Bu İşlem nosu başka bir evrakta kullanılmış", "T")
            TextBox7.Focus()
            EVRAK_EKLE = False
            Exit Function
        End If

        ' Warehouse ids are read from characters 200 to 209 of the combo text and parsed with Val.
        ' If the text is shorter than 200 characters, Mid returns "" and Val gives 0. So two
        ' combos with no id both yield 0 and are rejected as the same warehouse.
        If Val(Trim(Mid(GG_Combo.Text, 200, 10))) = Val(Trim(Mid(CC_Combo.Text, 200, 10))) Then
            SORU("Uyarı", "Giriş ve çıkış deposu aynı olamaz.", "T")
            GG_Combo.Focus()
            EVRAK_EKLE = False
            Exit Function
        End If

        ' The new header id comes from TSAY.Max_Fis_Dist for the type stored in FTUR.Tag by
        ' Button3_Click. It overwrites any id Button10_Click put into K_ID earlier.
        f_id = Val(FTUR.Tag)
        K_ID.Text = TSAY.Max_Fis_Dist(f_id, 1)
        K_ID.Tag = K_ID.Text

        sorgu = "" 'Evraklar tablosuna ilk kayıt

        ' The header starts with both approval flags, the amount and the status at 0. The creating
        ' and modifying user and timestamps are both set to the current user and time, so a fresh
        ' row looks unmodified.
        sorgu = "INSERT INTO " & KUL.tper & "depistmas"
        sorgu += " (a_id, a_kod, a_bno, a_cdepo_id, a_gdepo_id, a_sube_id, a_tarih, a_starih, a_ack, a_kulonay, a_yononay, a_tutar, a_cuser, a_cdate, a_ctime, a_muser, a_mdate, a_mtime, a_statu) "
        sorgu += " Select "
        sorgu += " " & K_ID.Text & " as a_id,"
        sorgu += " N'" & Replace(TextBox7.Text, "'", "''") & "' as a_kod,"
        sorgu += " N'" & Replace(TextBox8.Text, "'", "''") & "' as a_bno,"
        sorgu += " " & Val(Trim(Mid(CC_Combo.Text, 200, 10))) & " as a_cdepo_id,"
        sorgu += " " & Val(Trim(Mid(GG_Combo.Text, 200, 10))) & " as a_gdepo_id,"
        sorgu += " " & Val(Trim(Mid(SS_Combo.Text, 200, 10))) & " as a_sube_id,"
        sorgu += " N'" & TbTarih3.TarihUk & "' as a_tarih,"
        sorgu += " N'" & TbTarih4.TarihUk & "' as a_starih,"
        sorgu += " N'" & Replace(TextBox9.Text, "'", "''") & "' as a_ack,"
        sorgu += " " & 0 & " as a_kulonay,"
        sorgu += " " & 0 & " as a_yononay,"
        sorgu += " " & 0 & " as a_tutar,"
        sorgu += " " & Val(KUL.KOD) & " as a_cuser,"
        sorgu += " N'" & TTAR.TR2UK(Date.Now.ToShortDateString) & "' as a_cdate,"
        sorgu += " N'" & Date.Now.ToShortTimeString & "' as a_ctime,"
        sorgu += " " & Val(KUL.KOD) & " as a_muser,"
        sorgu += " N'" & TTAR.TR2UK(Date.Now.ToShortDateString) & "' as a_mdate,"
        sorgu += " N'" & Date.Now.ToShortTimeString & "' as a_mtime, "
        sorgu += " " & 0 & " as a_statu"
        SQL_KOS(sorgu, False)

        ' Once the row exists, KKON switches from the new-record marker to the existing-record
        ' marker. Button8_Click reads this marker to choose which exit warning to show.
        KKON.Text = X_ESKI_KAYIT
        KKON.ForeColor = Color.Red

        EVRAK_EKLE = True
    End Function
    ''' <summary>
    ''' Loads the detail lines of header id into XGrid2, joined to the stock table for code, name
    ''' and unit. Rows follow a_sira order.
    ''' </summary>
    Sub stok_fisi(ByVal tur As Int64, ByVal id As Int64)

        Dim SORGUM$ = "", TBLL As New DataTable
        Dim S_ID As Int64 = 0, say As Int64 = 0


        SORGUM = "SELECT "
        SORGUM += " '' AS bos, "
        SORGUM += " DET.a_sira, "
        SORGUM += " DET.a_stok_id, "
        SORGUM += " STOK.a_kod, "
        SORGUM += " STOK.a_adi, "
        SORGUM += " DET.a_miktar, "
        SORGUM += " STOK.a_birim, "
        SORGUM += " DET.a_fiyat, "
        SORGUM += " DET.a_tutar, "
        SORGUM += " DET.a_kapamik, "
        SORGUM += " DET.a_sbrmmik AS sbrmmik, "
        SORGUM += " DET.a_sbrmfiy AS sbrmfiy, "
        SORGUM += " DET.a_sbrmcrp AS sbrmcarp, "
        SORGUM += " DET.a_sbrm AS sabirim, "
        ' The remaining quantity is the secondary-unit quantity minus the closed quantity; for
        ' example, 10 minus 4 gives 6.
        SORGUM += " DET.a_sbrmmik - DET.a_kapamik AS a_kalan, "
        SORGUM += " DET.a_sack, "
        SORGUM += " '' AS S, "
        SORGUM += " 0 AS a_oneri "
        SORGUM += " FROM "
        SORGUM += " " & KUL.tper & "depistdet AS DET INNER JOIN"
        SORGUM += " " & KUL.tfrm & "stok AS STOK ON DET.a_stok_id = STOK.a_id"
        SORGUM += " WHERE(DET.a_id = " & id & ")"
        SORGUM += " ORDER BY DET.a_sira"
        FARE(Me, 1)
        TBLL = SQL_TABLO(SORGUM, "T", True, True, True)

        XGrid2.DataSource = TBLL

        FARE(Me, 0)

        ' When the header has no lines, as in a new document opened with id -1, a new row is
        ' started and focus goes to the stock-code column so entry can begin at once.
        If TBLL.Rows.Count = 0 Then
            XGrid2.GridView1.AddNewRow()
            XGrid2.GridView1.FocusedRowHandle = DevExpress.XtraGrid.GridControl.NewItemRowHandle
            XGrid2.GridView1.FocusedColumn = XGrid2.GridView1.Columns("a_kod")
        End If

    End Sub
    ''' <summary>
    ''' Fills cb with the document types that the maxid table lists under a_tur 'DIST', sorted by
    ''' name. The value member is a_id, which later becomes FTUR.Tag and drives number generation.
    ''' </summary>
    Sub tur_doldur(ByRef cb As ComboBox)

        Dim sorgum$ = "", TBL As New DataTable
        sorgum = "Select a_gc, a_id, a_kod, a_adi"
        sorgum += " From " & KUL.tper & "maxid"
        sorgum += " Where  a_tur = N'DIST'"
        sorgum += " Order By a_adi"
        TBL = SQL_TABLO(sorgum, "T", False, False, False)


        LCD_doldur(TBL, "a_id", "a_adi", cb)

    End Sub

    ''' <summary>
    ''' Runs the list search: it joins each header to its exit warehouse, entry warehouse and
    ''' branch, then adds one AND clause per active filter. Because the joins are inner joins, a
    ''' header whose warehouse or branch row is absent never appears.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        Dim sorgum$ = "", TBL As New DataTable, B_ID As Int64 = 0
        Dim bno$ = "", tur$ = ""

        If ComboBox1.Items.Count <= 0 Then
            SORU("Uyarı", "Belge türleri bulunamıyor", "T")
            TbTarih1.Focus()
            Exit Sub
        End If

        tur$ = Trim(ComboBox1.SelectedValue.ToString)

        sorgum = ""
        sorgum = "SELECT "
        sorgum += " DIMAS.a_id, "
        sorgum += " DIMAS.a_kod, "
        sorgum += " DIMAS.a_bno, "
        sorgum += " DIMAS.a_tarih, "
        sorgum += " DIMAS.a_starih, "
        sorgum += " DIMAS.a_cdepo_id, "
        sorgum += " DIMAS.a_gdepo_id, "
        sorgum += " GDEPO.a_adi AS GDADI, "
        sorgum += " CDEPO.a_adi AS CDADI, "
        sorgum += " DIMAS.a_sube_id, "
        sorgum += " SUBE.a_adi AS SADI, "
        sorgum += " DIMAS.a_ack, "
        sorgum += " DIMAS.a_kulonay, "
        sorgum += " DIMAS.a_yononay, "
        sorgum += " DIMAS.a_tutar "
        sorgum += " FROM "
        sorgum += " " & KUL.tper & "depistmas AS DIMAS INNER JOIN"
        sorgum += " " & KUL.tfrm & "ambar AS GDEPO ON DIMAS.a_gdepo_id = GDEPO.a_id INNER JOIN"
        sorgum += " " & KUL.tfrm & "ambar AS CDEPO ON DIMAS.a_cdepo_id = CDEPO.a_id INNER JOIN"
        sorgum += " " & KUL.tfrm & "sube AS SUBE ON DIMAS.a_sube_id = SUBE.a_id"
        sorgum += " WHERE "
        ' This always-true base condition lets every optional filter below start with AND,
        ' whichever filters are active.
        sorgum += " (DIMAS.a_id <> 0) "


        ' The radio buttons choose which date the TbTarih1 to TbTarih2 range applies to:
        ' RadioButton2 uses the record date and RadioButton1 the shipment date. If neither is
        ' checked, no date filter is added.
        If RadioButton2.Checked = True Then sorgum += " AND (DIMAS.a_tarih Between  N'" & TbTarih1.TarihUk & "'  And  N'" & TbTarih2.TarihUk & "')"
        If RadioButton1.Checked = True Then sorgum += " AND (DIMAS.a_starih Between  N'" & TbTarih1.TarihUk & "'  And  N'" & TbTarih2.TarihUk & "')"
        ' Index 0 in the warehouse and branch combos means no filter; any other entry filters on
        ' the id parsed from characters 200 to 209 of its text.
        If DG_Combo.SelectedIndex <> 0 Then sorgum += "  AND (DIMAS.a_gdepo_id = " & Val(Trim(Mid(DG_Combo.Text, 200, 10))) & ")"
        If DC_Combo.SelectedIndex <> 0 Then sorgum += "  AND (DIMAS.a_cdepo_id = " & Val(Trim(Mid(DC_Combo.Text, 200, 10))) & ")"
        If Trim(TextBox4.Text) <> "" Then sorgum += "   AND (DIMAS.a_kod = N'" & Replace(TextBox4.Text, "'", "''") & "')"
        If Trim(TextBox11.Text) <> "" Then sorgum += "  AND (DIMAS.a_bno = N'" & Replace(TextBox11.Text, "'", "''") & "')"
        If S_Combo.SelectedIndex <> 0 Then sorgum += "  AND (DIMAS.a_sube_id = " & Val(Trim(Mid(S_Combo.Text, 200, 10))) & ")"

        ' The approval combos match the localized "approved" and "unapproved" words. The first
        ' entry (XL_Tumu) matches neither, so it leaves approval unfiltered.
        If ComboBox3.Text = Sozlukde_Bul("Onaylı", L_LISAN) Then sorgum += "  AND (DIMAS.a_kulonay = 1)"
        If ComboBox3.Text = Sozlukde_Bul("Onaysız", L_LISAN) Then sorgum += "  AND (DIMAS.a_kulonay = 0)"
        If ComboBox6.Text = Sozlukde_Bul("Onaylı", L_LISAN) Then sorgum += "  AND (DIMAS.a_yononay = 1)"
        If ComboBox6.Text = Sozlukde_Bul("Onaysız", L_LISAN) Then sorgum += "  AND (DIMAS.a_yononay = 0)"

        ' The final SQL text is also shown in V_SQL.
        V_SQL.Text = sorgum

        FARE(Me, 1)

        TBL = SQL_TABLO(sorgum, "DISTMAS", False, False, False)

        DGV1.DataSource = TBL

        FARE(Me, 0)

        ' Totals are recomputed only after DGV1 holds the new result.
        toplam_bul()

        DGV1.Focus()

    End Sub
    ''' <summary>
    ''' While the document panel (FTUR) is visible, closing the form is cancelled and routed through
    ''' Button8_Click. That way the unsaved and unapproved warnings run, and the first close only
    ''' returns to the list.
    ''' </summary>
    Private Sub DEPISTEK_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If FTUR.Visible = True Then
            e.Cancel = True : Button8.PerformClick()
        Else
        End If
    End Sub
    ''' <summary>
    ''' Sets the list's date range to today, defines the DGV1 columns and the DGV2 grid, fills the
    ''' filter and type combos, and loads the warehouse and branch lists.
    ''' </summary>
    Private Sub STOK_ISLEM_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Location = New Point(0, 0)

        TbTarih1.TextBox1.Text = Date.Now.ToShortDateString
        TbTarih2.TextBox1.Text = Date.Now.ToShortDateString

        Grid2_Yukle()


        Dim bas = New Font("Arial", 8, FontStyle.Bold), IZG As New IZGARA2

        ' Id columns are added with width 0 and hidden. Their values stay in the rows so that
        ' Button4_Click and other code can read them by field name.
        DGV1.X_Kolon_Ekle("T", 0, "Evrak Id", "a_id", 0, 10, "", "", 0, False, False, Color.WhiteSmoke, Color.Blue, DataGridViewColumnSortMode.Automatic, bas)
        DGV1.X_Kolon_Ekle("T", 1, "İşlem No", "a_kod", 100, 20, "", "", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.Automatic, bas)
        DGV1.X_Kolon_Ekle("T", 2, "Belge No", "a_bno", 100, 20, "", "", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.Automatic, bas)
        DGV1.X_Kolon_Ekle("T", 3, "Kayıt Tarihi", "a_tarih", 100, 20, "", "dd.MM.yyyy", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.Automatic, bas)
        DGV1.X_Kolon_Ekle("T", 4, "Sevk Tarihi", "a_starih", 100, 20, "", "dd.MM.yyyy", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.Automatic, bas)

        DGV1.X_Kolon_Ekle("T", 5, "Çıkış Depo Id", "a_cdepo_id", 0, 10, "", "", 0, False, False, Color.WhiteSmoke, Color.Blue, DataGridViewColumnSortMode.Automatic, bas)
        DGV1.X_Kolon_Ekle("T", 6, "Giriş Depo Id", "a_gdepo_id", 0, 10, "", "", 0, False, False, Color.WhiteSmoke, Color.Blue, DataGridViewColumnSortMode.Automatic, bas)

        DGV1.X_Kolon_Ekle("T", 7, "Giriş Depo Adı", "GDADI", 100, 200, "", "", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.Automatic, bas)
        DGV1.X_Kolon_Ekle("T", 8, "Çıkış Depo Adı", "CDADI", 100, 200, "", "", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.Automatic, bas)

        DGV1.X_Kolon_Ekle("T", 9, "Şube Id", "a_sube_id", 0, 10, "", "", 0, False, False, Color.WhiteSmoke, Color.Blue, DataGridViewColumnSortMode.Automatic, bas)
        DGV1.X_Kolon_Ekle("T", 10, "Şube Adı", "SADI", 100, 200, "", "", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.Automatic, bas)

        DGV1.X_Kolon_Ekle("T", 11, "Fiş Açıklaması", "a_ack", 100, 200, "", "", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.Automatic, bas)
        DGV1.X_Kolon_Ekle("CH", 12, "K.Onay", "a_kulonay", 60, 20, "", "", DataGridViewContentAlignment.MiddleCenter, True, False, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.Automatic, bas)
        DGV1.X_Kolon_Ekle("CH", 13, "Y.Onay", "a_yononay", 60, 20, "", "", DataGridViewContentAlignment.MiddleCenter, True, False, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.Automatic, bas)

        DGV1.X_Kolon_Ekle("T", 14, "Tutar", "a_tutar", 100, 20, "0", "##,##0.#0######", 4, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.Automatic, bas)

        DGV1.X_Kolon_Ekle("CH", 15, "K.Onay", "a_onay", 60, 20, "", "", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.Automatic, bas)
        DGV1.X_Kolon_Ekle("CH", 16, "Y.Onay", "a_onay2", 60, 20, "", "", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.Automatic, bas)

        ' The two unbound check columns display the stored approval flags as booleans: a value of
        ' 1 shows checked, and anything else shows unchecked.
        DGV1.GridView1.Columns("a_onay").UnboundExpression = "Iif([a_kulonay]==1, True , False)"
        DGV1.GridView1.Columns("a_onay2").UnboundExpression = "Iif([a_yononay]==1, True , False)"

        DGV1.X_Tasarim_Yukle()

        bas = New Font("Arial", 8, FontStyle.Bold)
        IZG = New IZGARA2

        IZG.Kolon_Ekle(DGV2, "T", 0, "Stok Id", "a_stok_id", 0, 10, "", "", 0, False, False, Color.WhiteSmoke, Color.Blue, DataGridViewColumnSortMode.Automatic, bas)
        IZG.Kolon_Ekle(DGV2, "T", 1, "Tekrar Adet", "Adet", 100, 20, "", "", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.Automatic, bas)
        IZG.Kolon_Ekle(DGV2, "T", 2, "Stok Kodu", "a_kod", 100, 50, "", "", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.Automatic, bas)
        IZG.Kolon_Ekle(DGV2, "T", 3, "Stok Adı", "a_adi", 200, 200, "", "", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.Automatic, bas)


        ' Both approval filters share the same three entries, in the order Button2_Click's text
        ' comparisons rely on, and start on the all entry.
        ComboBox3.Items.Clear()

        ComboBox3.Items.Add(XL_Tumu)
        ComboBox3.Items.Add(XL_ONAYLI)
        ComboBox3.Items.Add(XL_ONAYSIZ)

        ComboBox3.SelectedIndex = 0

        ComboBox6.Items.Clear()

        ComboBox6.Items.Add(XL_Tumu)
        ComboBox6.Items.Add(XL_ONAYLI)
        ComboBox6.Items.Add(XL_ONAYSIZ)

        ComboBox6.SelectedIndex = 0

        ComboBox8.Items.Clear()

        ComboBox8.Items.Add(Sozlukde_Bul("Grafik Özel", L_LISAN))
        ComboBox8.Items.Add(Sozlukde_Bul("Grafik", L_LISAN))

        ComboBox8.SelectedIndex = 0

        tur_doldur(ComboBox2)
        tur_doldur(ComboBox1)

        depo_doldur()

        SUBE_doldur()

        ' With no branches loaded, Button3, Button9 and Button4 are disabled, which prevents
        ' creating or editing documents.
        If S_Combo.Items.Count = 0 Then
            Button3.Enabled = False
            Button9.Enabled = False
            Button4.Enabled = False
        End If

        ' ENT_GIT links Enter-key navigation from the record date to the shipment date and then to
        ' the entry-warehouse combo.
        TbTarih3.ENT_GIT = TbTarih4
        TbTarih4.ENT_GIT = GG_Combo
        ' TabControl1.Tag is "0" except during the short spans where the code itself changes the
        ' selected tab.
        TabControl1.Tag = "0"
        Lisan_Yukle(B_PRJ, Me)
    End Sub

    ''' <summary>
    ''' Opens an empty document of the type chosen in ComboBox2. It marks the record as new, swaps
    ''' the group boxes to the document view, and stores the type name and id in FTUR for the later
    ''' numbering and save steps.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click

        If ComboBox2.Items.Count <= 0 Then
            SORU("Uyarı", "Belge türleri bulunamıyor", "T")
            TbTarih1.Focus()
            Exit Sub
        End If

        KKON.Text = X_YENI_KAYIT
        KKON.ForeColor = Color.Green

        Button7.Enabled = True

        GroupBox1.Visible = True
        GroupBox2.Visible = False

        Button11_Click(sender, e)

        ' FTUR.Tag must be set before Button10_Click or EVRAK_EKLE run, because both read the type
        ' id from it.
        FTUR.Text = ComboBox2.Text
        FTUR.Tag = Trim(ComboBox2.SelectedValue.ToString)


        ' Passing -1 loads the line grid for a document that has no stored lines yet.
        stok_fisi(-1, -1)

        BFis_Kaydet.Text = XL_ONAYLA

        Button7.Enabled = True

        BFis_Kaydet.Enabled = True

        ' The tab switch is wrapped in Tag "1"/"0", as in Button8_Click, and focus lands on the
        ' document-number box.
        TabControl1.Tag = "1"
        TabControl1.SelectedIndex = 1
        TabControl1.Tag = "0"
        TextBox7.Focus()
    End Sub
    ''' <summary>
    ''' Leaves the document view. Each warning's "Hayır" answer keeps the user on the document;
    ''' otherwise the list is restored and re-queried.
    ''' </summary>
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click

        ' An existing record with Button7 still enabled is treated as not yet approved.
        If KKON.Text <> X_YENI_KAYIT And Button7.Enabled = True Then
            If SORU("Dikkat", "Belgeyi onaylamadınız. Çıkmak istiyormusunuz?", "HE") = "Hayır" Then Exit Sub
        End If

        ' A new record with a nonzero K_ID already has a generated number, from Button10_Click or
        ' EVRAK_EKLE, so leaving it unsaved is confirmed first.
        If KKON.Text = X_YENI_KAYIT And Val(K_ID.Text) <> 0 Then
            If SORU("Dikkat", "Yeni belgeyi kaydetmeden çıkmak istiyormusunuz?", "HE") = "Hayır" Then Exit Sub
        End If

        Belge_Ac("DEPISTEK", Val(FTUR.Tag), Val(K_ID.Text), 0)

        ' Clearing tablo2 drops the document's working data before the list tab is shown again.
        tablo2.Clear()
        TabControl1.Tag = "1"
        TabControl1.SelectedIndex = 0
        TabControl1.Tag = "0"

        GroupBox1.Visible = False
        GroupBox2.Visible = True

        Button7.Enabled = True

        ' Re-running the search refreshes DGV1 so that changes made in the document appear in the
        ' list.
        Button2_Click(sender, e)

        Try
        Catch ex As Exception

        End Try

        toplam_bul()

        DGV1.Focus()

    End Sub
    ''' <summary>
    ''' Opens the selected list row for editing. If no current cell exists, reading it throws, and
    ''' the catch warns that nothing is selected.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click

        Dim kulosay As Int64 = 0, yonosay As Int64 = 0, sql_f_id As Int64 = 0

        kulosay = 0
        yonosay = 0

        Try
            sql_f_id = Val(Trim(DGV1.Item("a_id", DGV1.CurrentCell.RowIndex).Value))
            kulosay = Val(Trim(DGV1.Item("a_kulonay", DGV1.CurrentCell.RowIndex).Value))
            yonosay = Val(Trim(DGV1.Item("a_yononay", DGV1.CurrentCell.RowIndex).Value))
        Catch ex As Exception
            SORU("Uyarı", "Düzeltilmek istenilen kayıt seçilmemiş", "T")
            TbTarih1.Focus() : Exit Sub
        End Try

        ' A nonzero user-approval flag makes the line grid read-only; an unapproved document's
        ' lines stay editable.
        If kulosay <> 0 Then
            XGrid2.GridView1.OptionsBehavior.Editable = False
        Else

            XGrid2.GridView1.OptionsBehavior.Editable = True
        End If

        If yonosay <> 0 Then

        End If

        belge_duzelt()

        BFis_Kaydet.Enabled = True

    End Sub
    ''' <summary>
    ''' Sets Button6.Tag to "1" before disposing the form.
    ''' </summary>
    Private Sub Button6_Click_3(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Button6.Tag = "1"
        Dispose()
    End Sub
    ''' <summary>
    ''' Proposes a document number when the number box is empty; otherwise Enter-style navigation
    ''' moves on to the document-number field TextBox8.
    ''' </summary>
    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click

        Dim f_id As Int64 = Val(FTUR.Tag)

        If Trim(TextBox7.Text) = "" Then
            TextBox7.Text = TSAY.Max_Fis_Dist(f_id, 0)
            K_ID.Text = TextBox7.Text
            K_ID.Tag = K_ID.Text
            ' Only the displayed number is zero-padded to 10 characters, so "57" becomes
            ' "0000000057", while K_ID keeps the unpadded value.
            If TextBox7.Text.Length < 10 Then
                TextBox7.Text = New String("0"c, 10 - TextBox7.Text.Length) + TextBox7.Text
            End If
        Else
            TextBox8.Focus()
        End If

    End Sub
End Class
