Imports eyaz.eyazdll4
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class DEPISTEK
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A code typed on a new line (no a_sira yet) is saved by T_kalem_ekle with quantity 1, and an
    ''' empty line follows for the next code. On a saved line, a changed code, quantity, price or
    ''' note is saved by T_kalem_duzelt, which also recalculates the line. SW stays True while the
    ''' line's own cells are written, so those writes come back here without effect.
    ''' </summary>
    Private Sub XGrid2_XGrid_CellValueChanged(sender As Object, e As CellValueChangedEventArgs) Handles XGrid2.XGrid_CellValueChanged
        If SW Then Exit Sub
        Dim SATIR As Integer = e.RowHandle
        Select Case e.Column.FieldName
            Case "a_kod"
                SW = True
                If XGrid2.X_NULN(SATIR, "a_sira") = 0 Then
                    T_kalem_ekle(SATIR, XGrid2.X_NULA(SATIR, "a_kod"), 1)
                    If XGrid2.X_NULN(XGrid2.RowCount - 1, "a_sira") <> 0 Then XGrid2.GridView1.AddNewRow()
                Else
                    T_kalem_duzelt(SATIR, XGrid2.X_NULA(SATIR, "a_kod"))
                End If
                SW = False
            Case "sbrmmik", "sbrmfiy", "a_sack"
                If XGrid2.X_NULN(SATIR, "a_sira") = 0 Then Exit Sub
                SW = True
                T_kalem_duzelt(SATIR, XGrid2.X_NULA(SATIR, "a_kod"))
                SW = False
        End Select
    End Sub

    ''' <summary>
    ''' The button of the stock code column: the stocks picked in STOK_Y become lines
    ''' (Secilenleri_Ekle). A new request is saved first, as for a typed code.
    ''' </summary>
    Private Sub XGrid2_XGrid_But_Click(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles XGrid2.XGrid_But_Click
        If Button7.Enabled = False Then
            SORU("Uyarı", "Kesinleşmiş belge düzeltilemez.", "T")
            Exit Sub
        End If
        If KKON.Text = X_YENI_KAYIT Then
            If EVRAK_EKLE() = False Then Exit Sub
        End If
        Dim F As New STOK_Y
        F.ShowDialog()
        If F.Tag <> "CIK" Then Secilenleri_Ekle(F.DGV1)
        F.Dispose()
    End Sub

    ''' <summary>
    ''' A click on the unit cell offers the card's base, first and second unit in BIRIMLER.
    ''' </summary>
    Private Sub XGrid2_XGrid_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles XGrid2.XGrid_RowCellClick
        If e.Column.FieldName <> "sabirim" Or Button7.Enabled = False Then Exit Sub
        If ST_KART.BUL(XGrid2.X_NULN(e.RowHandle, "a_stok_id")) = False Then Exit Sub
        BIRIMLER.Items.Clear()
        BIRIMLER.Items.AddRange({ST_KART.SKART.S03_birim, ST_KART.SKART.S24_a_1birim, ST_KART.SKART.S29_a_2birim})
        BIRIMLER.Visible = True
        BIRIMLER.BringToFront()
        BIRIMLER.Focus()
    End Sub

    ''' <summary>
    ''' Puts the focused line in the chosen unit of its card (0 base, 1 first, 2 second unit: name,
    ''' factor and price), then T_kalem_duzelt recalculates and saves it.
    ''' </summary>
    Private Sub BIRIMLER_SelectedIndexChanged(sender As Object, e As EventArgs) Handles BIRIMLER.SelectedIndexChanged
        Dim SATIR As Integer = XGrid2.GridView1.FocusedRowHandle
        If BIRIMLER.SelectedIndex < 0 Then Exit Sub
        If ST_KART.BUL(XGrid2.X_NULN(SATIR, "a_stok_id")) = False Then Exit Sub
        SW = True
        With ST_KART.SKART
            Select Case BIRIMLER.SelectedIndex
                Case 1 : XGrid2.GridView1.SetRowCellValue(SATIR, "sabirim", .S24_a_1birim) : XGrid2.GridView1.SetRowCellValue(SATIR, "sbrmcarp", .S25_a_1brmcar) : XGrid2.GridView1.SetRowCellValue(SATIR, "sbrmfiy", .S27_a_1brmfiy)
                Case 2 : XGrid2.GridView1.SetRowCellValue(SATIR, "sabirim", .S29_a_2birim) : XGrid2.GridView1.SetRowCellValue(SATIR, "sbrmcarp", .S30_a_2brmcar) : XGrid2.GridView1.SetRowCellValue(SATIR, "sbrmfiy", .S32_a_2brmfiy)
                Case Else : XGrid2.GridView1.SetRowCellValue(SATIR, "sabirim", .S03_birim) : XGrid2.GridView1.SetRowCellValue(SATIR, "sbrmcarp", 1) : XGrid2.GridView1.SetRowCellValue(SATIR, "sbrmfiy", XGrid2.X_NULD(SATIR, "a_fiyat"))
            End Select
        End With
        BIRIMLER.Visible = False
        T_kalem_duzelt(SATIR, XGrid2.X_NULA(SATIR, "a_kod"))
        SW = False
    End Sub

    ''' <summary>
    ''' Only code changes the tab, with TabControl1.Tag "1" around the change.
    ''' </summary>
    Private Sub TabControl1_Selecting(sender As Object, e As TabControlCancelEventArgs) Handles TabControl1.Selecting
        If TabControl1.Tag <> "1" Then e.Cancel = True
    End Sub

    Private Sub GG_Combo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles GG_Combo.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(13) Then
            CC_Combo.Focus()
            e.Handled = True
        End If
    End Sub
    Private Sub CC_Combo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CC_Combo.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(13) Then
            SS_Combo.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click
        GroupBox3.Visible = False
    End Sub
    Private Sub Button14_Click(sender As Object, e As EventArgs) Handles Button14.Click
        Panel8.Visible = False
    End Sub

    ''' <summary>
    ''' Suggestions from what the entry depot sold ("S") or what left it ("C") between the dates of
    ''' GroupBox3; Button1 computes them.
    ''' </summary>
    Private Sub SatışToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SatışToolStripMenuItem.Click, ÇıkışMiktarlarınaGöreÖneriOluşturToolStripMenuItem.Click
        GroupBox3.Tag = If(sender Is SatışToolStripMenuItem, "S", "C")
        Label17.Text = Sozlukde_Bul(If(sender Is SatışToolStripMenuItem, "Satışlar", "Çıkışlar"), L_LISAN)
        If TbTarih5.TextBox1.Text = "" Then TbTarih5.TextBox1.Text = TTAR.TARIH
        If TbTarih6.TextBox1.Text = "" Then TbTarih6.TextBox1.Text = TTAR.TARIH
        GroupBox3.Visible = True
        GroupBox3.BringToFront()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim a As Integer
        For a = 0 To XGrid2.RowCount - 1
            XGrid2.GridView1.SetRowCellValue(a, "a_oneri", Oneri_Miktari(GroupBox3.Tag, Val(Trim(Mid(GG_Combo.Text, 200, 10))), XGrid2.X_NULN(a, "a_stok_id"), CDate(TbTarih5.TarihUk), CDate(TbTarih6.TarihUk)))
        Next
        GroupBox3.Visible = False
    End Sub

    Private Sub MinimumStokSeviyesineGöreÖneriOluşturToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MinimumStokSeviyesineGöreÖneriOluşturToolStripMenuItem.Click
        Dim a As Integer
        For a = 0 To XGrid2.RowCount - 1
            XGrid2.GridView1.SetRowCellValue(a, "a_oneri", Oneri_Miktari("M", Val(Trim(Mid(GG_Combo.Text, 200, 10))), XGrid2.X_NULN(a, "a_stok_id"), Date.Today, Date.Today))
        Next
    End Sub

    Private Sub StokMiktarListesiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StokMiktarListesiToolStripMenuItem.Click
        SORU("Stok Miktar Listesi", Stok_Miktar_Listesi(Val(K_ID.Text)), "T")
    End Sub

    ''' <summary>
    ''' Suggested quantity of stock StokId for depot Depo: "S" what the depot sold (invoice and
    ''' receipt lines) between Bas and Bit, "C" what left it on stock slips then, otherwise ("M")
    ''' what it lacks up to its minimum stock. Never below 0.
    ''' </summary>
    Public Shared Function Oneri_Miktari(Tur As String, Depo As Long, StokId As Long, Bas As Date, Bit As Date) As Double
        Dim SQL As String
        Select Case Tur
            Case "S" : SQL = "SELECT SUM(a_mik) AS mik FROM " & KUL.tper & "stkcdet WHERE a_ambar_id = @depo AND a_stok_id = @stok AND a_tarih BETWEEN @bas AND @bit"
            Case "C" : SQL = "SELECT SUM(a_mik) AS mik FROM " & KUL.tper & "stkhdet WHERE a_gc = N'C' AND a_ambar_id = @depo AND a_stok_id = @stok AND a_tarih BETWEEN @bas AND @bit"
            Case Else : SQL = "SELECT a_minstok - a_kalan AS mik FROM " & KUL.tfrm & "stokdeg WHERE a_ambid = @depo AND a_id = @stok"
        End Select
        Return Math.Max(0, NULD(SQL_TABLO(SQL, New Dictionary(Of String, Object) From {{"@depo", Depo}, {"@stok", StokId}, {"@bas", Bas}, {"@bit", Bit}}), 0, "mik"))
    End Function

    ''' <summary>
    ''' The quantity in each depot (stokdeg) of the stocks on request IstekId, one line per stock
    ''' and depot.
    ''' </summary>
    Public Shared Function Stok_Miktar_Listesi(IstekId As Long) As String
        Dim SQL As String, T As DataTable, i As Integer, METIN As String = ""
        SQL = "SELECT STK.a_kod, STK.a_adi, AMB.a_adi AS depo, DEG.a_kalan"
        SQL &= " FROM " & KUL.tfrm & "stokdeg AS DEG INNER JOIN " & KUL.tfrm & "stok AS STK ON DEG.a_id = STK.a_id"
        SQL &= " INNER JOIN " & KUL.tfrm & "ambar AS AMB ON DEG.a_ambid = AMB.a_id"
        SQL &= " WHERE DEG.a_id IN (SELECT a_stok_id FROM " & KUL.tper & "depistdet WHERE a_id = @istek)"
        SQL &= " ORDER BY STK.a_kod, AMB.a_adi"
        T = SQL_TABLO(SQL, New Dictionary(Of String, Object) From {{"@istek", IstekId}})
        For i = 0 To T.Rows.Count - 1
            METIN &= NULA(T, i, "a_kod") & " " & NULA(T, i, "a_adi") & " / " & NULA(T, i, "depo") & " : " & NULD(T, i, "a_kalan") & vbCrLf
        Next
        Return METIN
    End Function
End Class
