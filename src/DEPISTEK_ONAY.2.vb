' Runs a stock-document approval form. Grid1_Yukle lays out the line-item grid TGrid1, and the
' EYAZ_ handlers respond to grid events. The fill routines load depot and branch choices into
' combo boxes. T_KALEM_HESAPLA and T_TOPLAM_HESAPLA recompute line amounts and the document total,
' which is shown in Label5, whenever EYAZ_GridHucreYeri runs. yeni_belge resets the form to a new
' record, and belge_kaydet and belge_toplam write the header fields back to the depistmas row
' whose a_id is K_ID. Shared state includes H_Hucre, the previously current cell, and
' Button7.Enabled, which both grid navigation and saving check before acting.
Imports eyaz

Partial Public Class DEPISTEK_ONAY
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Defines the sixteen TGrid1 columns by index; the second string of each call is the column
    ''' name that the rest of this class looks up (a_kod, a_adi, a_miktar, a_fiyat, a_tutar,
    ''' a_kapamik, a_kalan, S, a_stok_id). Renaming one of those breaks the lookups in
    ''' EYAZ_GridEnter, T_TOPLAM_HESAPLA and belge_kaydet.
    ''' </summary>
    Sub Grid1_Yukle()
        TGrid1.eyaz_Yukle(Me, False, False, False, True, True, "TGrid1")
        ' Column 0 is named "bos"; yeni_belge parks H_Hucre and the current cell on this column of
        ' row 0.
        TGrid1.eyaz_Kolon_Ekle2("T0", 0, " ", "bos", 005, 0005, "0", "", 4, False, True, False, Color.Turquoise, Color.Blue)
        TGrid1.eyaz_Kolon_Ekle2("T0", 1, "Sira", "a_sira", 005, 0015, "0", "", 4, False, False, False, Color.Turquoise, Color.Blue)
        TGrid1.eyaz_Kolon_Ekle2("T0", 2, "Stok_Id", "a_stok_id", 020, 0005, "0", "", 4, False, False, False, Color.Turquoise, Color.Blue)
        TGrid1.eyaz_Kolon_Ekle2("T0", 3, "Stok Kodu", "a_kod", 070, 0020, "", "", 0, False, True, False, Color.Turquoise, Color.Blue)
        TGrid1.eyaz_Kolon_Ekle2("T0", 4, "Stok Adı", "a_adi", 150, 0200, "", "", 0, True, True, False, Color.Turquoise, Color.Blue)
        TGrid1.eyaz_Kolon_Ekle2("T0", 5, "Miktar", "a_miktar", 050, 0010, "0", "", 4, False, True, False, Color.Turquoise, Color.Blue)
        TGrid1.eyaz_Kolon_Ekle2("R", 6, "Gönderilen", "a_hesmik", 080, 0010, "0", "", 4, False, True, False, Color.WhiteSmoke, Color.Blue)

        ' EYAZ_GridEnter uses the column named "S" as the end-of-row marker, so Enter on column 6
        ' or 7 wraps to the next row.
        TGrid1.eyaz_Kolon_Ekle2("T0", 7, "S", "S", 050, 0010, "", "", 0, True, True, False, Color.Red, Color.Blue)

        TGrid1.eyaz_Kolon_Ekle2("T0", 8, "Birim", "a_birim", 070, 0050, "", "", 00, False, True, False, Color.Turquoise, Color.Blue)
        TGrid1.eyaz_Kolon_Ekle2("T0", 9, "Br.Fiyat", "a_fiyat", 100, 00010, "0", "##,##0.#0######", 4, False, True, False, Color.Turquoise, Color.Blue)
        TGrid1.eyaz_Kolon_Ekle2("T0", 10, "Tutar", "a_tutar", 150, 00010, "0", "##,###.#0", 4, False, True, False, Color.Turquoise, Color.Blue)
        TGrid1.eyaz_Kolon_Ekle2("T0", 11, "Kapanan", "a_kapamik", 050, 0010, "0", "", 4, False, True, False, Color.Turquoise, Color.Blue)
        TGrid1.eyaz_Kolon_Ekle2("T0", 12, "Kalan", "a_kalan", 050, 0010, "0", "", 4, False, True, False, Color.Turquoise, Color.Blue)
        TGrid1.eyaz_Kolon_Ekle2("T0", 13, "Açıklama", "a_sack", 100, 0050, "", "", 0, False, True, False, Color.Turquoise, Color.Blue)
        TGrid1.eyaz_Kolon_Ekle2("T0", 14, "Önerilen Miktar", "a_oneri", 150, 00010, "0", "##,###.#0", 4, False, True, False, Color.Yellow, Color.Blue)
        TGrid1.eyaz_Kolon_Ekle2("T0", 15, "PDA Sevk", "a_pdasevk", 050, 0010, "0", "", 4, False, True, False, Color.Turquoise, Color.Blue)

        ' Starts with exactly one row; belge_kaydet treats a single row with a zero a_stok_id as
        ' an empty document.
        TGrid1.DGV.RowCount = 1
        eyazdll4.KOLON_OKU("TGrid1", TGrid1.DGV, Me)
    End Sub

    Public Sub EYAZ_KeyPress(ByVal Ad As String, ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
    End Sub

    Public Sub EYAZ_KeyDown(ByVal Ad As String, ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
    End Sub
    Public Sub EYAZ_GotFocus(ByVal Ad As String, ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub
    Public Sub EYAZ_LostFocus(ByVal Ad As String, ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Public Sub EYAZ_GridTusBas(ByVal e As System.Windows.Forms.KeyEventArgs, ByVal H As DataGridViewCell)
    End Sub

    Public Sub EYAZ_GridKirilim(ByVal H As DataGridViewCell)
    End Sub


    Public Sub EYAZ_GridHucreClick(ByVal H As DataGridViewCell)

    End Sub

    ''' <summary>
    ''' Handles Enter in TGrid1 by moving the caret itself. A key on a_kod sends TAB past it. When
    ''' the current column is "S", or the next column is "S", the caret wraps to column 0 of the
    ''' following row. On the last row, a new row is added only if a_adi is filled; otherwise the
    ''' caret returns to column 0 of the same row. Example: Enter on column 6 of row 2 in a 5-row
    ''' grid sees that column 7 is "S" and lands on row 3, column 0.
    ''' </summary>
    Public Sub EYAZ_GridEnter(ByVal H As DataGridViewCell)
        Dim LSTR_SQL As String = ""
        Dim TBL As DataTable = New DataTable
        Dim LA_SAYI As Double = 0
        Dim LA_IND As String = ""
        Dim LSTR_SUB_ID As String = ""
        Dim LSTR_MNO As String = ""
        Dim LSTR_FFIY As String = ""
        Dim LA_FIYAT As Double = 0.0
        Dim LA_MIKTAR As Double = 0.0
        Dim LA_TUTAR As Double = 0.0
        Dim LSTR_SKOD As String = ""
        Dim LA_KALAN As Double = 0.0

        Dim LA_ACTION As String = ""

        Dim LB_MIKTAR As Boolean = False
        Dim LS_IND As String = ""

        Dim LK_VERGI As Double = 0.0

        Dim L_Act As String = ""

        Dim L_COUNT As Int32 = 0
        Dim L_SINDEX As Int32 = 0

        Dim COLUMNINDEX As Integer = 0
        Dim ROWINDEX As Integer = 0
        Dim GTAB As Boolean = False
        Dim L_STOK_ID As Double = 0.0
        Dim L_KOD As String = ""

        COLUMNINDEX = H.ColumnIndex
        ROWINDEX = H.RowIndex

        If H.DataGridView.Parent.Name = "TGrid1" Then
            ' While Button7 is disabled, the same state in which belge_kaydet refuses to save,
            ' Enter does no navigation.
            If Button7.Enabled = False Then
                Exit Sub
            End If

            L_KOD = TGrid1.DGV.Columns(COLUMNINDEX).Name

            If L_KOD = "a_kod" Then
                SendKeys.Send("{TAB}")

            End If

            ' Looks one column ahead so Enter on the column just before "S" already wraps. On the
            ' last column, index+1 is out of range, and the empty Catch keeps L_KOD as the current
            ' name.
            If L_KOD <> "S" Then
                Try
                    L_KOD = TGrid1.DGV.Columns(COLUMNINDEX + 1).Name
                Catch ex As Exception

                End Try
            End If

            If L_KOD = "S" Then
                If ROWINDEX < TGrid1.DGV.RowCount - 1 Then
                    ' EndEdit commits the edited value before the current cell moves, so the typed
                    ' value is kept.
                    TGrid1.DGV.EndEdit()
                    Dim cell As DataGridViewCell = TGrid1.DGV.Item(0, ROWINDEX + 1)
                    TGrid1.DGV.CurrentCell = cell
                    TGrid1.DGV.BeginEdit(True)
                Else
                    If TGrid1.DGV.Item("a_adi", ROWINDEX).Value <> "" Then
                        TGrid1.DGV.EndEdit()
                        TGrid1.DGV.Rows.Add()

                        Dim cell As DataGridViewCell = TGrid1.DGV.Item(0, TGrid1.DGV.Rows.Count - 1)
                        TGrid1.DGV.CurrentCell = cell
                        TGrid1.DGV.BeginEdit(True)

                    Else
                        TGrid1.DGV.EndEdit()

                        Dim cell As DataGridViewCell = TGrid1.DGV.Item(0, ROWINDEX)
                        TGrid1.DGV.CurrentCell = cell
                        TGrid1.DGV.BeginEdit(True)

                    End If

                End If
            End If
        End If
    End Sub

    Public Sub EYAZ_Click(ByVal Ad As String, ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Public Sub EYAZ_GridTus(ByVal e As System.Windows.Forms.Keys, ByVal H As DataGridViewCell)
        Dim COL_INDEX As Integer = 0
        Dim ROW_INDEX As Integer = 0
        Dim STR_SQL As String = ""
        Dim A_ID As Int64 = 0
        Dim A_FIYAT As Double = 0.0
        Dim A_UFIID As Int64 = 0
        Dim A_KDV As Double = 0.0
        Dim STR_VTIP As String = ""

        Dim TBL As DataTable = New DataTable
        Dim STR_KOD As String = ""
        Dim NUM_FIYAT As Double = 0.0


        COL_INDEX = H.ColumnIndex
        ROW_INDEX = H.RowIndex

        If H.DataGridView.Parent.Name = "TGrid1" Then
            If TGrid1.DGV.Columns(COL_INDEX).Name = "a_kod" Then


            End If
        End If
    End Sub

    ''' <summary>
    ''' Recomputes amounts for the row that was left and stores H as the new previous cell. Because
    ''' the work is done on H_Hucre and not H, the row just edited is the one that gets
    ''' recalculated.
    ''' </summary>
    Public Sub EYAZ_GridHucreYeri(ByVal H As DataGridViewCell)
        'H olan satırın özelliklerini heseplayıp gridi yenile
        Dim LSTR_SQL As String = ""
        Dim TBL As DataTable = New DataTable
        Dim LSTR_GIDET As String = ""

        Dim LSTR_SUB_ID As String = ""
        Dim LSTR_MNO As String = ""
        Dim LSTR_FFIY As String = ""
        Dim LA_FIYAT As Double = 0.0

        Dim LA_MIKTAR As Double = 0.0
        Dim LA_TUTAR As Double = 0.0
        Dim LA_KALAN As Double = 0.0
        Dim L_KRM As Double = 0.0
        Dim LA_KRM_TUTAR As Double = 0.0

        Dim COLUMNINDEX As Integer = 0
        Dim ROWINDEX As Integer = 0

        Dim LA_ISKTUT As Double = 0.0
        Dim LA_ISKYUZ As Integer = 0

        Dim LA_KDV_TUTAR As Double = 0.0
        Dim LA_ILAVE_ALAN As Double = 0.0
        Dim LA_OH_TUTAR As Double = 0.0

        Dim LA_BAKIYE As Double = 0.0
        Dim LA_SS_MIK As Double = 0.0


        ' H_Hucre holds the cell that was current before H. On the first call there is no earlier
        ' cell, and after the rows were cleared its row is gone, so H itself is used.
        If H_Hucre Is Nothing OrElse H_Hucre.DataGridView Is Nothing Then
            H_Hucre = H
        End If

        COLUMNINDEX = H_Hucre.ColumnIndex
        ROWINDEX = H_Hucre.RowIndex


        'TOPLAM FISH hesapla 
        If H_ARA = True Then Exit Sub

        If H.DataGridView.Parent.Name = "TGrid1" Then
            LSTR_GIDET = Me.TGrid1.DGV.Columns.Item(COLUMNINDEX).Name

            ' Leaving the a_hesmik column commits the pending edit first, so the recalculation
            ' below reads the typed value.
            If LSTR_GIDET = "a_hesmik" Then
                Me.TGrid1.DGV.EndEdit()
                LSTR_SUB_ID = CStr(TGrid1.DGV.Item("a_kod", ROWINDEX).Value)
            End If

            'SATIR Hesapla
            T_KALEM_HESAPLA(ROWINDEX, "H")

            'TOPLAM Hesapla
            Me.T_TOPLAM_HESAPLA()
            Me.H_Hucre = H
        End If
    End Sub

    ''' <summary>
    ''' Ignores both arguments and recomputes all rows and the total.
    ''' </summary>
    Public Sub SATIR_HESAPLA(ByVal SATIR As Integer, ByVal KDV_DH As String)

        Me.T_TOPLAM_HESAPLA()

    End Sub

    ''' <summary>
    ''' Sets a_tutar to a_miktar times a_fiyat for one row, using Val, which reads only a period as
    ''' the decimal point. Example: "3" and "2.5" give 7.5, but "2,5" is read as 2, giving 6. A
    ''' negative row index, such as a cell with no row, returns without changes. KDV_DH is not used.
    ''' </summary>
    Public Sub T_KALEM_HESAPLA(ByVal SATIR As Integer, ByVal KDV_DH As String)
        Dim A_MIKTAR As Double = 0
        Dim A_FIYAT As Double = 0

        Dim LA_TUTAR As Double = 0
        Dim LA_ISKTUT As Double = 0.0

        Dim LA_ARA_TUTAR As Double = 0.0
        Dim LA_KDV_TUTAR As Double = 0.0
        Dim LA_DOV_TUTAR As Double = 0.0
        Dim LA_DOV_KUR As Double = 0.0

        If SATIR < 0 Then Exit Sub


        A_MIKTAR = Val(TGrid1.DGV.Item("a_miktar", SATIR).Value)
        A_FIYAT = Val(TGrid1.DGV.Item("a_fiyat", SATIR).Value)

        LA_TUTAR = A_MIKTAR * A_FIYAT

        TGrid1.DGV.Item("a_tutar", SATIR).Value = LA_TUTAR

    End Sub

    ''' <summary>
    ''' Recomputes every row amount, then sums a_tutar and sets a_kalan to a_miktar minus a_kapamik
    ''' on each row. The sum is passed to kurus with 2 and formatted into Label5. Example: rows of
    ''' 7.5 and 12.25 give 19.75. belge_toplam later reads the total back from Label5's text, so
    ''' this label is the only place the total is kept.
    ''' </summary>
    Public Sub T_TOPLAM_HESAPLA()
        Dim SAYAC As Integer = 0
        Dim LA_TOPLAM As Double = 0.0
        'KALEMLER HESAPLANIYOR
        For SAYAC = 0 To TGrid1.DGV.Rows.Count - 1
            T_KALEM_HESAPLA(SAYAC, "H")
        Next

        'kalemler toplanıyor

        For SAYAC = 0 To TGrid1.DGV.Rows.Count - 1

            LA_TOPLAM = LA_TOPLAM + Val(TGrid1.DGV.Item("a_tutar", SAYAC).Value)
            TGrid1.DGV.Item("a_kalan", SAYAC).Value = eyazdll4.NULD(TGrid1.DGV, SAYAC, "a_miktar") - eyazdll4.NULD(TGrid1.DGV, SAYAC, "a_kapamik")
        Next

        LA_TOPLAM = eyazdll4.kurus(LA_TOPLAM, 2)


        Me.Label5.Text = Format(LA_TOPLAM, "##,##0.#0######")

    End Sub
    ''' <summary>
    ''' Loads the ambar table, ordered by name, into four depot combo boxes. Each item is the name
    ''' passed through Yasla with width 200, followed by the id. belge_kaydet and belge_toplam
    ''' recover the id with Mid from position 200, so the two layouts must stay in step.
    ''' </summary>
    Sub depo_doldur()
        Dim sorgu = ""
        Dim tablo As DataTable = New DataTable
        Dim index As Int64 = 0

        sorgu = ""
        sorgu = "SELECT a_id, a_adi"
        sorgu = sorgu & " FROM " & eyazdll4.KUL.tfrm & "ambar"
        sorgu = sorgu & " ORDER BY a_adi"
        tablo = eyazdll4.SQL_TABLO(eyazdll4.B_SQL, sorgu, "T", False, False, False)

        DC_Combo.Items.Clear()
        ' Only DC_Combo and DG_Combo get a leading all-depots entry, which is selected at index 0
        ' below. CC_Combo and GG_Combo, which are saved into a_cdepo_id and a_gdepo_id, contain
        ' real depots only and are left unselected here.
        DC_Combo.Items.Add(eyazdll4.Sozlukde_Bul("Tüm Depolarda", eyazdll4.L_LISAN))

        DG_Combo.Items.Clear()
        DG_Combo.Items.Add(eyazdll4.Sozlukde_Bul("Tüm Depolarda", eyazdll4.L_LISAN))

        GG_Combo.Items.Clear()

        CC_Combo.Items.Clear()

        For index = 0 To tablo.Rows.Count - 1
            DG_Combo.Items.Add(eyazdll4.Yasla(eyazdll4.NULA(tablo, index, "a_adi"), 200, "SOL") & eyazdll4.NULN(tablo, index, "a_id"))
            DC_Combo.Items.Add(eyazdll4.Yasla(eyazdll4.NULA(tablo, index, "a_adi"), 200, "SOL") & eyazdll4.NULN(tablo, index, "a_id"))
            GG_Combo.Items.Add(eyazdll4.Yasla(eyazdll4.NULA(tablo, index, "a_adi"), 200, "SOL") & eyazdll4.NULN(tablo, index, "a_id"))
            CC_Combo.Items.Add(eyazdll4.Yasla(eyazdll4.NULA(tablo, index, "a_adi"), 200, "SOL") & eyazdll4.NULN(tablo, index, "a_id"))

        Next

        DG_Combo.SelectedIndex = 0
        DC_Combo.SelectedIndex = 0


    End Sub

    ''' <summary>
    ''' Fills the branch combo boxes with branches linked to the current user through the sube_kul
    ''' join. The same padded name-plus-id layout as depo_doldur is used.
    ''' </summary>
    Sub SUBE_doldur()
        Dim sorgu = ""
        Dim tablo As DataTable = New DataTable
        Dim index As Int64 = 0

        Dim tablo2 As DataTable = New DataTable

        sorgu = ""
        sorgu = "SELECT     Sube.a_id, Sube.a_adi"
        sorgu = sorgu & " FROM " & eyazdll4.KUL.tfrm & "sube AS Sube INNER JOIN"
        sorgu = sorgu & " " & eyazdll4.KUL.tfrm & "sube_kul AS Sube_Kul ON Sube.a_id = Sube_Kul.a_subeid"
        sorgu = sorgu & " WHERE (Sube_Kul.a_userid =" & eyazdll4.KUL.KOD & ")"
        sorgu = sorgu & " ORDER BY a_adi"

        tablo = eyazdll4.SQL_TABLO(eyazdll4.B_SQL, sorgu, "T", False, False, False)

        S_Combo.Items.Clear()

        sorgu = "SELECT tbl_user.a_id, tbl_user.a_kod, tbl_user.a_adi, tbl_user_grp.a_tur "
        sorgu = sorgu & " FROM "
        sorgu = sorgu & " tbl_user LEFT OUTER JOIN"
        sorgu = sorgu & " tbl_user_grp ON tbl_user.a_grpid = tbl_user_grp.a_id"
        sorgu = sorgu & " WHERE(tbl_user.a_id = " & Val(eyazdll4.KUL.KOD) & ")"

        tablo2 = eyazdll4.SQL_TABLO(eyazdll4.B_SQL, sorgu, "T", False, False, False)

        ' A user whose group a_tur is 1 also gets a leading all-branches entry in S_Combo.
        ' SS_Combo, which belge_kaydet saves into a_sube_id, never gets it.
        If eyazdll4.NULN(tablo2, 0, "a_tur") = 1 Then S_Combo.Items.Add(eyazdll4.Sozlukde_Bul("Tüm Şubeler", eyazdll4.L_LISAN))


        SS_Combo.Items.Clear()
        For index = 0 To tablo.Rows.Count - 1
            S_Combo.Items.Add(eyazdll4.Yasla(eyazdll4.NULA(tablo, index, "a_adi"), 200, "SOL") & eyazdll4.NULN(tablo, index, "a_id"))

            SS_Combo.Items.Add(eyazdll4.Yasla(eyazdll4.NULA(tablo, index, "a_adi"), 200, "SOL") & eyazdll4.NULN(tablo, index, "a_id"))
        Next

        ' S_Combo can be empty when the user has no linked branches and no all-branches entry.
        ' Setting index 0 would then throw, hence the empty Catch.
        Try
            S_Combo.SelectedIndex = 0
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Sums a_tutar over DGV1, a different grid from TGrid1, into Label32.
    ''' </summary>
    Sub toplam_bul()
        Dim sayac As Int32 = 0
        Dim toplam As Double = 0.0

        For sayac = 0 To DGV1.Rows.Count - 1
            toplam = toplam + eyazdll4.NULD(DGV1, sayac, "a_tutar")
        Next

        Label32.Text = Format(toplam, "##,###.#0")
    End Sub
    ''' <summary>
    ''' Resets the form to a new, unsaved document. KKON is set to X_YENI_KAYIT, which belge_kaydet
    ''' compares against to decide whether to update the existing row.
    ''' </summary>
    Sub yeni_belge()

        Me.KKON.Text = eyazdll4.X_YENI_KAYIT
        Me.KKON.ForeColor = Color.Green
        ' Genel.Belge_Ac runs before K_ID is cleared a few lines below, so it still receives the
        ' id of the document being left.
        Genel.Belge_Ac("DEPISTEK_ONAY", Val(FTUR.Tag), Val(K_ID.Text), 0)

        TbTarih3.TextBox1.Text = Date.Now.ToShortDateString
        TextBox7.Text = ""
        TextBox7.Tag = ""
        TextBox8.Text = ""
        Label21.Text = ""
        TextBox9.Text = ""
        K_ID.Text = ""
        K_ID.Tag = ""
        TextBox7.Enabled = True
        Button10.Enabled = True

        TextBox7.Enabled = True
        Button10.Enabled = True
        Label5.Text = ""
        BFis_Kaydet.Text = eyazdll4.XL_ONAYLA
        ' Re-enabling Button7 reopens grid navigation in EYAZ_GridEnter and saving in
        ' belge_kaydet.
        Button7.Enabled = True
        tablo2.Clear()
        TGrid1.DGV.ReadOnly = False

        ' Clearing the rows below removes this cell from the grid. H_Hucre is therefore set again
        ' afterwards on the fresh row, and EYAZ_GridHucreYeri checks for a detached cell in case
        ' this second step is skipped.
        Me.H_Hucre = Me.TGrid1.DGV.Item("bos", 0)
        Me.TGrid1.DGV.CurrentCell = Me.H_Hucre


        TGrid1.DGV.Rows.Clear()
        TGrid1.DGV.Rows.Add()
        TGrid1.Refresh()

        TGrid1.DGV.Refresh()
        TGrid1.Focus()

        Me.H_Hucre = Me.TGrid1.DGV.Item("bos", 0)
        Me.TGrid1.DGV.CurrentCell = Me.H_Hucre

        TextBox7.Focus()


    End Sub
    ''' <summary>
    ''' Writes the header fields and the Label5 total to the depistmas row with a_id equal to K_ID.
    ''' Unlike belge_kaydet, it does not check for a duplicate a_kod and does not set a_statu or
    ''' a_kulonay. It uses whatever Label5 shows, so totals should be computed first.
    ''' </summary>
    Sub belge_toplam()
        Dim str_sql As String = ""


        str_sql = ""
        str_sql = "Update " & eyazdll4.KUL.tper & "depistmas"
        str_sql = str_sql & " SET "
        str_sql = str_sql & " a_kod      =  N'" & Replace(TextBox7.Text, "'", "''") & "', "
        str_sql = str_sql & " a_bno      =  N'" & Replace(TextBox8.Text, "'", "''") & "', "
        ' Takes ten characters from position 200 of the combo text, which is where depo_doldur
        ' placed the id after the padded name. Val turns a missing id into 0.
        str_sql = str_sql & " a_cdepo_id = " & Val(Trim(Mid(CC_Combo.Text, 200, 10))) & " ,"

        str_sql = str_sql & " a_gdepo_id = " & Val(Trim(Mid(GG_Combo.Text, 200, 10))) & " ,"

        str_sql = str_sql & " a_sube_id  = " & Val(Trim(Mid(SS_Combo.Text, 200, 10))) & " ,"
        str_sql = str_sql & " a_tarih    = N'" & TbTarih3.TarihUk & "' ,"
        str_sql = str_sql & " a_starih   = N'" & TbTarih4.TarihUk & "' ,"
        str_sql = str_sql & " a_ack      = N'" & Replace(TextBox9.Text, "'", "''") & "' ,"
        ' V_SIL is applied to the formatted total before Val, because Val stops at the first
        ' character it cannot read as part of a number.
        str_sql = str_sql & " a_tutar    =  " & Val(eyazdll4.V_SIL(Me.Label5.Text)) & " ,"
        str_sql = str_sql & " a_muser    = " & Val(eyazdll4.KUL.KOD) & ", "
        str_sql = str_sql & " a_mdate    = N'" & eyazdll4.TTAR.TR2UK(Date.Now.ToShortDateString) & "', "
        str_sql = str_sql & " a_mtime    = N'" & Date.Now.ToShortTimeString & "'"
        str_sql = str_sql & " WHERE  a_id = " & Val(Me.K_ID.Text) & ""

        If eyazdll4.SQL_KOS(str_sql) Then


        End If


    End Sub


    ''' <summary>
    ''' Saves the header of an existing document. kesin 1 approves it and kesin 0 keeps it
    ''' unapproved; any other value leaves a_kulonay unchanged. Checks run in order: empty document,
    ''' locked document, then duplicate number. The first failure shows a warning, moves focus and
    ''' exits without writing.
    ''' </summary>
    Sub belge_kaydet(ByVal kesin As Int64)
        Dim tbl_sqlk As New DataTable
        Dim str_sql As String = ""
        Dim tbl_sql As DataTable = New DataTable
        Dim tbl_sqlv As DataTable = New DataTable
        Dim tbl_sql7 As DataTable = New DataTable

        Dim ind As Int64 = 0
        Dim stok_adres As Int64 = 0

        Dim ind2 As Int64 = 0
        Dim A_USERID As Int64 = 0

        Dim donusum As Int64 = 0
        Dim hesap_senet As Int64 = 0
        Dim L_BAS As Double = 0.0
        Dim L_KDV As Double = 0.0

        ' An empty document, one row whose a_stok_id is 0, is rejected only when kesin is 1. With
        ' kesin 0 it falls through and can be saved.
        If TGrid1.DGV.Rows.Count = 1 Then
            If eyazdll4.NULN(TGrid1.DGV, 0, "a_stok_id") = 0 Then
                If kesin = 1 Then
                    eyazdll4.SORU("Uyarı", "Boş belge kaydedilemez ve onaylanamaz.", "T")
                    TextBox7.Focus()
                    Exit Sub

                End If
            End If
        End If

        If Button7.Enabled = False Then
            eyazdll4.SORU("Uyarı", "Kesinleşmiş belge düzeltilemez.", "T")
            TextBox9.Focus()
            Exit Sub
        End If

        ' TOPLAM HESAPLA
        Me.T_TOPLAM_HESAPLA()

        ' The update runs only for a document that is no longer marked with X_YENI_KAYIT.
        If KKON.Text <> eyazdll4.X_YENI_KAYIT Then

            'NUMARA vARMI?
            str_sql = "SELECT a_id, a_kod"
            str_sql = str_sql & " FROM " & eyazdll4.KUL.tper & "depistmas"
            ' Looks for the same a_kod on any other depistmas row. Excluding the current a_id lets
            ' a document be saved again under its own number.
            str_sql = str_sql & " WHERE a_kod=N'" & Replace(TextBox7.Text, "'", "''") & "' AND a_id <> " & Val(K_ID.Text) & ";"

            tbl_sqlk = eyazdll4.SQL_TABLO(eyazdll4.B_SQL, str_sql, "T", False, False, False)

            If tbl_sqlk.Rows.Count <> 0 Then
                eyazdll4.SORU("Uyarı", "Bu İşlem nosu başka bir evrakta kullanılmış", "T")
                TextBox7.Focus()
                Exit Sub
            End If

            str_sql = ""
            str_sql = "Update " & eyazdll4.KUL.tper & "depistmas"
            str_sql = str_sql & " SET "
            str_sql = str_sql & " a_kod      =  N'" & Replace(TextBox7.Text, "'", "''") & "', "
            str_sql = str_sql & " a_bno      =  N'" & Replace(TextBox8.Text, "'", "''") & "', "
            ' a_statu is taken from ComboBox2.SelectedValue; Val gives 0 when nothing is selected.
            str_sql = str_sql & " a_statu    = " & Val(ComboBox2.SelectedValue) & " ,"

            str_sql = str_sql & " a_cdepo_id = " & Val(Trim(Mid(CC_Combo.Text, 200, 10))) & " ,"

            str_sql = str_sql & " a_gdepo_id = " & Val(Trim(Mid(GG_Combo.Text, 200, 10))) & " ,"

            str_sql = str_sql & " a_sube_id  = " & Val(Trim(Mid(SS_Combo.Text, 200, 10))) & " ,"
            str_sql = str_sql & " a_tarih    = N'" & TbTarih3.TarihUk & "' ,"
            str_sql = str_sql & " a_starih   = N'" & TbTarih4.TarihUk & "' ,"
            str_sql = str_sql & " a_ack      = N'" & Replace(TextBox9.Text, "'", "''") & "' ,"
            If kesin = 1 Then
                str_sql = str_sql & " a_kulonay = 1 ,"
            End If

            If kesin = 0 Then
                str_sql = str_sql & " a_kulonay = 0 ,"
            End If


            str_sql = str_sql & " a_muser    = " & Val(eyazdll4.KUL.KOD) & ", "
            str_sql = str_sql & " a_mdate    = N'" & eyazdll4.TTAR.TR2UK(Date.Now.ToShortDateString) & "', "
            str_sql = str_sql & " a_mtime    = N'" & Date.Now.ToShortTimeString & "'"
            str_sql = str_sql & " WHERE  a_id = " & Val(Me.K_ID.Text) & ""

            ' SQL_KOS returning False shows a warning and keeps focus on the form, so the user can
            ' retry.
            If eyazdll4.SQL_KOS(str_sql) Then

            Else
                eyazdll4.SORU("Uyarı", "Belge kaydedilemedi tekrar deneyiniz", "T")
                TextBox9.Focus()
                Exit Sub
            End If

        Else

        End If
    End Sub
End Class
