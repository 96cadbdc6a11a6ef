' Lists and opens transfer documents stored in the depistmas master and depistdet detail tables.
' Button2_Click builds a filtered query that only returns masters with a_kulonay = 1 and binds the
' result to DGV1. belge_duzelt then loads the row selected in DGV1 into the edit controls, locks
' it through Belge_Kilitle and calls stok_fisi to fill TGrid1 with the detail lines. tur_doldur
' fills a combo with 'DIST' type names from maxid. While FTUR is visible, FormClosing sends a
' close request to Button8 instead of closing the form.
Imports eyaz.eyazdll4

Partial Public Class DEPISTEK_ONAY
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the DGV1 row that has the current cell. If there is no current cell, the index access
    ''' throws and the catch shows a warning and leaves.
    ''' </summary>
    Public Sub belge_duzelt()

        Dim SQL As String = ""
        Dim TABLO As New DataTable
        Dim TUR As Int64 = 0
        Dim K_ID As Int64 = 0
        Dim kulonay As Int64 = 0
        Dim yononay As Int64 = 0
        Dim TABLO1 As New DataTable

        ' The fixed value 89 names the form title through maxid. It is also passed to the lock, to
        ' stok_fisi and, through FTUR.Tag, to the notes lookup.
        TUR = 89
        Me.FTUR.Text = VT_BILGI(KUL.tper & "maxid", "a_id", "a_adi", TUR)
        Me.FTUR.Tag = TUR
        Try
            ' Val turns empty or non-numeric cell text into 0, so an unusable cell gives K_ID = 0
            ' rather than an error.
            K_ID = Val(Trim(DGV1("a_id", Me.DGV1.CurrentCell.RowIndex).Value))
            kulonay = Val(Trim(DGV1("a_kulonay", Me.DGV1.CurrentCell.RowIndex).Value))
        Catch ex As Exception
            SORU("Uyarı", "Düzeltilmek istenilen kayıt seçilmemiş", "T")
            Exit Sub
        End Try

        'İlk önce seçilen kayıt gerçekten varmı ona bakıyoruz.

        SQL = ""
        SQL = "SELECT a_id, a_yononay"
        SQL &= " FROM " & KUL.tper & "depistmas"
        SQL &= " WHERE(a_id = " & K_ID & ")"
        TABLO1 = SQL_TABLO(SQL, "T")
        ' The record is read again because it may have been deleted after DGV1 was filled. No rows
        ' means it is gone.
        If TABLO1.Rows.Count = 0 Then
            SORU("Uyarı", "Düzeltilmek istenilen kayıt bulunamıyor. Başka bir kullanıcı silmiş olabilir.", "T")
            TbTarih1.Focus()
            Exit Sub
        End If

        ' The lock is taken before any control is filled, K_ID included. If it fails, the form is
        ' left as it was.
        If Belge_Kilitle("DEPISTEK_ONAY", TUR, K_ID) = False Then Exit Sub
        ' a_yononay sets the Button11 caption: 0 shows "&Onayla", and any other value shows "&Onay
        ' İptal".
        yononay = NULN(TABLO1, 0, "a_yononay")

        If yononay = 0 Then
            Button11.Text = "&Onayla"
        Else
            Button11.Text = "&Onay İptal"
        End If

        GG_Combo.Enabled = True
        CC_Combo.Enabled = True
        SS_Combo.Enabled = True
        TextBox9.Enabled = True
        TbTarih3.Enabled = True '3 - 11 - 2021  evrak tarihi
        TbTarih4.Enabled = True

        SQL = ""
        ' The full master row is read through the B_SQL connection overload. Every field below
        ' takes row 0 of this table.
        SQL = "SELECT     a_id, a_kod, a_bno, a_cdepo_id, a_gdepo_id, a_sube_id, a_tarih, a_starih, a_ack, a_kulonay, a_yononay, a_tutar, a_cuser, a_cdate, a_ctime, a_muser, a_mdate, a_mtime, a_statu"
        SQL &= " FROM " & KUL.tper & "depistmas"
        SQL &= " WHERE  a_id = " & K_ID & ""
        TABLO = SQL_TABLO(B_SQL, SQL, "T")

        Me.K_ID.Text = NULA(TABLO, 0, "a_id")
        ' The Tag keeps a copy of the loaded id beside the visible text.
        Me.K_ID.Tag = Me.K_ID.Text

        Me.TextBox7.Text = NULA(TABLO, 0, "a_kod")
        Me.TextBox8.Text = NULA(TABLO, 0, "a_bno")
        Me.TbTarih3.TextBox1.Text = NULA(TABLO, 0, "a_tarih")
        Me.TbTarih4.TextBox1.Text = NULA(TABLO, 0, "a_starih")

        ' Each combo text is the name padded by Yasla to a width of 200, followed by the id. For
        ' depot 12 that is a 200-wide name and then "12", the layout Button2 reads back with
        ' Mid(text, 200, 10).
        Me.CC_Combo.Text = Yasla(VT_BILGI(KUL.tfrm & "ambar", "a_id", "a_adi", NULN(TABLO, 0, "a_cdepo_id")), 200, "SOL") & NULN(TABLO, 0, "a_cdepo_id")
        Me.GG_Combo.Text = Yasla(VT_BILGI(KUL.tfrm & "ambar", "a_id", "a_adi", NULN(TABLO, 0, "a_gdepo_id")), 200, "SOL") & NULN(TABLO, 0, "a_gdepo_id")
        Me.SS_Combo.Text = Yasla(VT_BILGI(KUL.tfrm & "sube", "a_id", "a_adi", NULN(TABLO, 0, "a_sube_id")), 200, "SOL") & NULN(TABLO, 0, "a_sube_id")
        Me.TextBox9.Text = NULA(TABLO, 0, "a_ack")
        Me.ComboBox2.SelectedValue = NULN(TABLO, 0, "a_statu")
        '3 - 1 - 2022
        TGrid1.DGV.ReadOnly = False
        ' Item("bos", 0) throws when the grid has no rows. stok_fisi always leaves at least one
        ' row, so later calls are safe.
        H_Hucre = TGrid1.DGV.Item("bos", 0)
        TGrid1.DGV.CurrentCell = H_Hucre
        ' After clearing, one empty row is added so that the "bos" cell on row 0 exists again
        ' before stok_fisi runs.
        TGrid1.DGV.Rows.Clear()
        TGrid1.DGV.Rows.Add()
        TGrid1.Refresh()
        TGrid1.DGV.Refresh()
        TGrid1.Focus()
        H_Hucre = TGrid1.DGV.Item("bos", 0)
        TGrid1.DGV.CurrentCell = H_Hucre
        stok_fisi(TUR, K_ID)
        ' KKON is shown in red with X_ESKI_KAYIT to mark that an existing record is loaded.
        Me.KKON.Text = X_ESKI_KAYIT
        Me.KKON.ForeColor = Color.Red
        ' The Tag is "1" only while the tab switches to index 1, and it goes back to "0" right
        ' after.
        Me.TabControl1.Tag = "1"
        Me.TabControl1.SelectedIndex = 1
        Me.TabControl1.Tag = "0"
        Me.GroupBox1.Visible = True
        Me.GroupBox2.Visible = False
        ' Totals are recomputed after stok_fisi has filled the grid.
        T_TOPLAM_HESAPLA()

        ' This check must run after FTUR.Tag and K_ID.Text are set, because it reads both.
        ' Button20 turns red when the nots table has any row for this type and id, and steel blue
        ' otherwise.
        If KUL.PRM_Uyari = XL_Evet Then

            SQL = "SELECT a_tur, a_id, a_not"
            SQL &= " FROM " & KUL.tper & "nots"
            SQL &= " WHERE (a_tur = " & Val(Me.FTUR.Tag) & ") AND (a_id = " & Val(Me.K_ID.Text) & ")"
            TABLO1 = SQL_TABLO(SQL)
            If TABLO1.Rows.Count > 0 Then
                Button20.BackColor = Color.Red
            Else
                Button20.BackColor = Color.SteelBlue
            End If


        End If

        ' The grid is made editable again and the current cell goes back to the blank first cell
        ' after loading.
        TGrid1.DGV.ReadOnly = False
        TGrid1.Refresh()
        TGrid1.DGV.Refresh()
        TGrid1.Focus()
        H_Hucre = TGrid1.DGV.Item("bos", 0)
        TGrid1.DGV.CurrentCell = H_Hucre
    End Sub

    ''' <summary>
    ''' Loads the detail lines of document id into TGrid1, sorted by a_sira. Because of the INNER
    ''' JOIN, a line whose a_stok_id has no stok row is left out.
    ''' </summary>
    Public Sub stok_fisi(ByVal tur As Int64, ByVal id As Int64)

        Dim SQL As String = ""
        Dim TABLO As New DataTable
        Dim HTUR As Int64 = 0
        Dim FIRMA_ID As Int64 = 0

        SQL = "SELECT "
        ' bos, S, a_kalan and a_oneri are constant columns. They give the grid its blank and zero
        ' columns without stored data.
        SQL &= " '' AS bos, "


        SQL &= " DET.a_sira, "
        SQL &= " DET.a_stok_id, "
        SQL &= " STOK.a_kod, "
        SQL &= " STOK.a_adi, "


        SQL &= " DET.a_miktar, "
        SQL &= " DET.a_hesmik, "
        SQL &= " '' AS S, "
        SQL &= " STOK.a_birim, "
        SQL &= " DET.a_fiyat, "
        SQL &= " DET.a_tutar, "


        SQL &= " DET.a_kapamik, "
        SQL &= " 0 AS a_kalan, "
        '10 - 08 - 2020
        SQL &= " DET.a_sack, "
        SQL &= " 0 AS a_oneri, "
        SQL &= " DET.a_pdasevk "

        SQL &= " FROM "
        SQL &= " " & KUL.tper & "depistdet AS DET INNER JOIN"
        SQL &= " " & KUL.tfrm & "stok AS STOK ON DET.a_stok_id = STOK.a_id"
        SQL &= " WHERE(DET.a_id = " & id & ")"
        SQL &= " ORDER BY DET.a_sira"
        FARE(Me, 1)
        ' FARE(Me, 1) and FARE(Me, 0) wrap the query and the grid load.
        TABLO = SQL_TABLO(SQL, "T", True, True, True)
        TGrid1.Yukle(TABLO)
        FARE(Me, 0)
        ' When the document has no lines, one empty row is added so the grid is never left without
        ' rows.
        If TGrid1.DGV.Rows.Count = 0 Then TGrid1.DGV.Rows.Add()
    End Sub

    ''' <summary>
    ''' Fills cb from maxid rows whose a_tur is 'DIST', sorted by name, with a_id as the value and
    ''' a_adi as the text.
    ''' </summary>
    Public Sub tur_doldur(ByRef cb As ComboBox)

        Dim SQL As String = ""
        Dim TABLO As New DataTable

        SQL = "Select a_gc, a_id, a_kod, a_adi"
        SQL &= " From " & KUL.tper & "maxid"
        SQL &= " Where  a_tur = N'DIST'"
        SQL &= " Order By a_adi"
        TABLO = SQL_TABLO(SQL)
        LCD_doldur(TABLO, "a_id", "a_adi", cb)

    End Sub

    ''' <summary>
    ''' Builds the list query from the filter controls, shows its text in V_SQL and binds the result
    ''' to DGV1.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Dim SQL As String = ""
        Dim TABLO As New DataTable
        Dim ROWS As Long = 0
        Dim S1 As String = ""
        Dim S2 As String = ""


        ' With no document types loaded, nothing is queried.
        If Me.ComboBox1.Items.Count <= 0 Then
            SORU("Uyarı", "Belge türleri bulunamıyor", "T")
            TbTarih1.Focus()
            Exit Sub
        End If

        S1 = Trim(Me.ComboBox1.SelectedValue.ToString)

        SQL = ""
        SQL = "SELECT "
        SQL &= " DIMAS.a_id, "
        SQL &= " DIMAS.a_kod, "
        SQL &= " DIMAS.a_bno, "
        SQL &= " DIMAS.a_tarih, "
        SQL &= " DIMAS.a_starih, "
        SQL &= " DIMAS.a_cdepo_id, "
        SQL &= " DIMAS.a_gdepo_id, "
        SQL &= " GDEPO.a_adi AS GDADI, "
        SQL &= " CDEPO.a_adi AS CDADI, "
        SQL &= " DIMAS.a_sube_id, "
        SQL &= " SUBE.a_adi AS SADI, "
        SQL &= " DIMAS.a_ack, "
        SQL &= " DIMAS.a_kulonay, "
        SQL &= " DIMAS.a_yononay, "
        SQL &= " DIMAS.a_tutar, "
        SQL &= " tbl_sevk_statu.a_adi As Statuadi"
        SQL &= " FROM "
        ' The INNER JOINs leave out any master whose receiving depot, sending depot, branch or
        ' status has no matching row.
        SQL &= " " & KUL.tper & "depistmas AS DIMAS INNER JOIN"
        SQL &= " " & KUL.tfrm & "ambar AS GDEPO ON DIMAS.a_gdepo_id = GDEPO.a_id INNER JOIN"
        SQL &= " " & KUL.tfrm & "ambar AS CDEPO ON DIMAS.a_cdepo_id = CDEPO.a_id INNER JOIN"
        SQL &= " " & KUL.tfrm & "sube AS SUBE ON DIMAS.a_sube_id = SUBE.a_id INNER JOIN "
        SQL &= " tbl_sevk_statu ON DIMAS.a_statu = tbl_sevk_statu.a_id"

        SQL &= " WHERE "
        ' a_id <> 0 is always true for stored rows. It gives a WHERE clause that each optional
        ' filter can extend with AND.
        SQL &= " (DIMAS.a_id <> 0) "

        ' RadioButton2 filters on a_tarih and RadioButton1 on a_starih. Both use the TarihUk text
        ' of TbTarih1 and TbTarih2 as the range.
        If Me.RadioButton2.Checked = True Then
            SQL &= " AND (DIMAS.a_tarih Between  N'" & TbTarih1.TarihUk & "'  And  N'" & TbTarih2.TarihUk & "')"
        End If

        If Me.RadioButton1.Checked = True Then
            SQL &= " AND (DIMAS.a_starih Between  N'" & TbTarih1.TarihUk & "'  And  N'" & TbTarih2.TarihUk & "')"
        End If


        ' In the depot and branch combos, index 0 means no filter. Otherwise the id is read from
        ' position 200 of the combo text.
        If Me.DG_Combo.SelectedIndex <> 0 Then
            SQL &= "  AND (DIMAS.a_gdepo_id = " & Val(Trim(Mid(Me.DG_Combo.Text, 200, 10))) & ")"
        End If


        If Me.DC_Combo.SelectedIndex <> 0 Then
            SQL &= "  AND (DIMAS.a_cdepo_id = " & Val(Trim(Mid(Me.DC_Combo.Text, 200, 10))) & ")"
        End If

        If Trim(Me.TextBox4.Text) <> "" Then
            ' Single quotes are doubled so that the typed text stays inside the N'...' literal.
            SQL &= "   AND (DIMAS.a_kod = N'" & Replace(Me.TextBox4.Text, "'", "''") & "')"
        End If

        If Trim(Me.TextBox11.Text) <> "" Then
            SQL &= "  AND (DIMAS.a_bno = N'" & Replace(Me.TextBox11.Text, "'", "''") & "')"
        End If

        If Me.S_Combo.SelectedIndex <> 0 Then
            SQL &= "  AND (DIMAS.a_sube_id = " & Val(Trim(Mid(Me.S_Combo.Text, 200, 10))) & ")"
        End If


        ' Only masters with a_kulonay = 1 are ever listed.
        SQL &= "  AND (DIMAS.a_kulonay = 1)"


        ' ComboBox6 narrows to a_yononay 1 or 0. Any other text leaves both states in the list.
        If Me.ComboBox6.Text = XL_ONAYLI Then SQL &= "  AND (DIMAS.a_yononay = 1)"
        If Me.ComboBox6.Text = XL_ONAYSIZ Then SQL &= "  AND (DIMAS.a_yononay = 0)"
        If Me.ComboBox3.Text <> XL_Tumu Then SQL &= "  AND (DIMAS.a_statu = " & Val(Me.ComboBox3.SelectedValue) & ")"
        Me.V_SQL.Text = SQL

        FARE(Me, 1)
        TABLO = SQL_TABLO(SQL, "DISTMAS")
        Me.DGV1.DataSource = TABLO
        FARE(Me, 0)
        ' toplam_bul runs after the new table is bound, so it works on the rows just loaded.
        toplam_bul()
        Me.DGV1.Focus()

    End Sub

    ''' <summary>
    ''' While FTUR is visible, closing is cancelled and Button8 is clicked instead. Otherwise the
    ''' form closes normally.
    ''' </summary>
    Private Sub DEPISTEK_ONAY_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If Me.FTUR.Visible Then
            e.Cancel = True
            Me.Button8.PerformClick()
        Else
            Exit Sub
        End If

    End Sub


End Class
