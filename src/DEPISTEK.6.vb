' Runs the button, key and print handlers of a form that edits depot transfer request documents.
' Each document is a header row in depistmas with item lines in depistdet, plus notes in nots.
' Button11 clears the form for a new entry, Button5 deletes the row selected in DGV1, and
' BFis_Kaydet switches between approving and cancelling approval by passing 1 or 0 to
' belge_kaydet. Approval state lives in the controls themselves: Button7.Enabled False means
' approved, and BFis_Kaydet.Text shows XL_ONAYLA or XL_ONAYIPTAL, so several handlers branch on
' these. K_ID.Text holds the current record id and FTUR.Tag the document type, and both are always
' read through Val.
Imports eyaz.eyazdll4

Partial Public Class DEPISTEK
    Inherits System.Windows.Forms.Form

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        ' Setting KKON.Text to X_YENI_KAYIT marks the form as unsaved, and both BFis_Kaydet and
        ' Button20 compare against this value to refuse approval and notes.
        KKON.Text = X_YENI_KAYIT
        KKON.ForeColor = Color.Green
        ' Belge_Ac runs before K_ID is cleared below, so it receives the id of the document that
        ' was on screen, or 0 through Val when the box was already empty.
        Belge_Ac("DEPISTEK", Val(FTUR.Tag), Val(K_ID.Text), 0)

        TextBox7.Text = ""
        TextBox7.Tag = ""
        TextBox8.Text = ""
        TextBox9.Text = ""
        K_ID.Text = ""
        K_ID.Tag = ""
        BFis_Kaydet.Text = XL_ONAYLA

        GG_Combo.Enabled = True
        CC_Combo.Enabled = True
        SS_Combo.Enabled = True
        TextBox9.Enabled = True
        TbTarih3.Enabled = True
        TbTarih4.Enabled = True
        ' Setting SelectedIndex to 0 throws on a combo with no items. The empty Catch lets the
        ' reset go on, but any combo after the one that failed keeps its old selection.
        Try
            GG_Combo.SelectedIndex = 0
            CC_Combo.SelectedIndex = 0
            SS_Combo.SelectedIndex = 0
        Catch ex As Exception

        End Try

        ComboBox2.Enabled = True
        TextBox7.Enabled = True
        Button10.Enabled = True
        TextBox7.Enabled = True
        Button10.Enabled = True
        TbTarih3.TextBox1.Text = TTAR.TARIH()
        TbTarih4.TextBox1.Text = TTAR.TARIH()
        Label5.Text = ""
        BFis_Kaydet.Text = XL_ONAYLA
        Button7.Enabled = True

        ' Puts the line grid's focus on the a_kod column so entry starts from the item code.
        XGrid2.GridView1.FocusedColumn = XGrid2.GridView1.Columns("a_kod")

        ' Passes -1 for both the type and the id, where Button13 passes FTUR.Tag and K_ID, so the
        ' line grid is not tied to any saved document.
        stok_fisi(-1, -1)

        XGrid2.GridView1.OptionsBehavior.Editable = True
        TextBox7.Focus()
    End Sub
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim SORGUL As String = ""
        Dim TBL As New DataTable
        Dim ID As String = ""
        Dim TUR As String = ""
        Dim SUBE As Long = 0
        Dim KULONAY As Long = 0

        ' The type is fixed at 89 here and does not come from FTUR.Tag, so the lock check and the
        ' notes delete below always use that type.
        TUR = "89"
        Dim ESORMES As String

        If Kayit_Silebilirmi(Me) = False Then
            TbTarih1.Focus()
            Exit Sub
        End If

        ' If DGV1 has no current cell, CurrentCell is Nothing and reading RowIndex throws, which
        ' is reported as "no record selected". An empty a_id or a_kulonay becomes 0 through Val.
        Try
            ID = Val(Trim(DGV1.Item("a_id", DGV1.CurrentCell.RowIndex).Value))
            KULONAY = Val(Trim(DGV1.Item("a_kulonay", DGV1.CurrentCell.RowIndex).Value))
        Catch ex As Exception
            SORU("Uyarı", "Silinmek istenilen kayıt seçilmemiş", "T")
            Exit Sub
        End Try

        If Belge_Kilitli_mi("DEPISTEK", Val(TUR), Val(ID), 0) = True Then
            SORU("Uyarı", "Başkaları tarafından kullanılan bir belgeyi silemezsiniz.", "T")
            TbTarih1.Focus()
            Exit Sub
        End If

        ' A record with any nonzero a_kulonay counts as approved and must be un-approved through
        ' BFis_Kaydet before it can be deleted.
        If KULONAY <> 0 Then
            SORU("Uyarı", "Onaylanmış bir kayıt silinemez. Önce onayı kaldırmalısınız.", "T")
            TbTarih1.Focus()
            Exit Sub
        End If

        ' Checks the database again instead of trusting the grid, so a row already removed by
        ' another user is reported rather than deleted a second time.
        SORGUL = ""
        SORGUL = "SELECT a_id"
        SORGUL = SORGUL & " FROM " & KUL.tper & "depistmas"
        SORGUL = SORGUL & " WHERE(a_id = " & ID & ")"
        TBL = SQL_TABLO(SORGUL, "T", False, False, False)

        If TBL.Rows.Count = 0 Then
            SORU("Uyarı", "Silinmek istenilen kayıt bulunamıyor. Başka bir kullanıcı silmiş olabilir.", "T")
            TbTarih1.Focus()
            Exit Sub
        End If

        ' The confirmation is called with "HE". Only a "Hayır" answer cancels, so any other return
        ' value goes ahead with the delete.
        ESORMES = SORU("Dikkat", "Depo Transfer İstek Kaydını silmek istiyormusunuz ? ", "HE")
        If ESORMES = "Hayır" Then
            TbTarih1.Focus()
            Exit Sub
        End If

        ' The log text is taken from the grid row before the deletes run, because the database
        ' rows are gone afterwards.
        Dim SILIN_KAYIT As String = ""
        SILIN_KAYIT = ""
        SILIN_KAYIT &= "Tür Adı       : Depo Transfer İstek Fişi" & vbCrLf
        SILIN_KAYIT &= "Kayıt Id      : " & DGV1.X_NULA(DGV1.CurrentCell.RowIndex, "a_id") & vbCrLf
        SILIN_KAYIT &= "İşlem No      : " & DGV1.X_NULA(DGV1.CurrentCell.RowIndex, "a_kod") & vbCrLf
        SILIN_KAYIT &= "Belge Nosu    : " & DGV1.X_NULA(DGV1.CurrentCell.RowIndex, "a_bno") & vbCrLf
        SILIN_KAYIT &= "İşlem Tarihi  : " & DGV1.X_NULA(DGV1.CurrentCell.RowIndex, "a_tarih") & vbCrLf
        SILIN_KAYIT &= "Sevk Tarihi   : " & DGV1.X_NULA(DGV1.CurrentCell.RowIndex, "a_starih") & vbCrLf
        SILIN_KAYIT &= " * Gen Toplam : " & DGV1.X_NULA(DGV1.CurrentCell.RowIndex, "a_tutar") & vbCrLf

        Sil_Log("Depo İstek Fişleri", "Silindi", Val(TUR), Val(ID), DGV1.X_NULA(DGV1.CurrentCell.RowIndex, "a_kod"), DGV1.X_NULA(DGV1.CurrentCell.RowIndex, "a_bno"), "Sipariş Fişi", SILIN_KAYIT)

        ' The lines are removed first, then the header with the same a_id, then the notes stored
        ' under type TUR for that id.
        SORGUL = "DELETE FROM " & KUL.tper & "depistdet"
        SORGUL = SORGUL & " WHERE  a_id = " & Val(ID) & ""
        SQL_KOS(SORGUL)


        SORGUL = "DELETE FROM " & KUL.tper & "depistmas"
        SORGUL = SORGUL & " WHERE a_id = " & Val(ID) & ""
        SQL_KOS(SORGUL)

        SORGUL = "DELETE FROM " & KUL.tper & "nots"
        SORGUL = SORGUL & " WHERE a_tur = " & Val(TUR) & " AND a_id = " & Val(ID) & ""
        SQL_KOS(SORGUL)

        ' Once all three deletes have run, control passes to Button2's click handler with the same
        ' sender and arguments.
        Button2_Click(sender, e)

    End Sub
    ''' <summary>
    ''' Pressing Enter moves focus along a fixed path: TextBox7 to Button10, TextBox8 to TbTarih3,
    ''' and TextBox9 to the line grid. Setting Handled stops the key from being processed further.
    ''' </summary>
    Private Sub TextBox7_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox7.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(13) Then
            Button10.Focus()
            e.Handled = True
        End If
    End Sub
    Private Sub TextBox8_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox8.TextChanged
    End Sub
    Private Sub TextBox8_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox8.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(13) Then
            TbTarih3.Focus()
            e.Handled = True
        End If
    End Sub
    Private Sub TextBox9_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox9.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(13) Then
            XGrid2.Focus()
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' F5 in TextBox7 calls Button10's click handler directly, passing the KeyEventArgs as its
    ''' event argument.
    ''' </summary>
    Private Sub TextBox7_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox7.KeyDown
        If e.KeyCode = Keys.F5 Then
            Button10_Click(sender, e)
        End If
    End Sub
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' Mirrors ComboBox1 into ComboBox2 by position, so ComboBox2 needs at least as many items
        ' or the assignment throws.
        ComboBox2.SelectedIndex = ComboBox1.SelectedIndex
    End Sub
    ''' <summary>
    ''' Enter moves through the filter fields from ComboBox1 to TextBox4, then TextBox11, then
    ''' Button2, and Button2 passes on to DGV1.
    ''' </summary>
    Private Sub ComboBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboBox1.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(13) Then
            TextBox4.Focus()
            e.Handled = True
        End If
    End Sub
    Private Sub TextBox4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox4.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(13) Then
            TextBox11.Focus()
            e.Handled = True
        End If
    End Sub
    Private Sub TextBox11_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox11.TextChanged
    End Sub
    Private Sub TextBox11_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox11.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(13) Then
            Button2.Focus()
            e.Handled = True
        End If
    End Sub
    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        Dim SAYAC As Integer = 0
        ' A disabled Button7 means the document is approved, so lines cannot be removed.
        If Button7.Enabled = False Then
            SORU("Uyarı", "Kesinleşmiş belge düzeltilemez.", "T")
            TextBox9.Focus()
            Exit Sub
        End If

        ' Every selected grid row index is passed to T_kalem_sil. The lines are then reloaded for
        ' the current type and id, and the line totals are computed before belge_toplam runs.
        For SAYAC = 0 To XGrid2.RowCount - 1
            If XGrid2.Rows(SAYAC).Selected = True Then
                T_kalem_sil(SAYAC)
            End If
        Next
        stok_fisi(Val(FTUR.Tag), Val(K_ID.Text))

        XGrid2.Focus()
        T_TOPLAM_HESAPLA()
        belge_toplam()
    End Sub
    Private Sub SFATURA_SAT_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If Asc(e.KeyChar) = 13 Then '-------------------------------Enter tuşu
        End If
    End Sub
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BFis_Kaydet.Click
        Dim TBLL As New DataTable
        Dim SORGUL As String = ""

        ' An empty line grid blocks both approving and cancelling an approval.
        If XGrid2.RowCount = 0 Then
            SORU("Uyarı", "Boş belge kaydedilemez ve onaylanamaz.", "T")
            TextBox7.Focus()
            Exit Sub
        End If

        If KKON.Text = X_YENI_KAYIT Then
            SORU("Uyarı", "Kaydedilmemiş belge onaylanamaz.", "T")
            TextBox7.Focus()
            Exit Sub
        End If

        ' Button7 disabled means the document is currently approved, so this branch cancels the
        ' approval. The Else branch approves.
        If Button7.Enabled = False Then
            SORGUL = ""
            SORGUL = "SELECT a_id, a_kulonay, a_yononay"
            SORGUL = SORGUL & " FROM " & KUL.tper & "depistmas"
            SORGUL = SORGUL & " WHERE(a_id = " & Val(K_ID.Text) & ")"
            TBLL = SQL_TABLO(SORGUL, "T", False, False, False)

            ' When a_yononay is 1 (manager approval), the user's own approval cannot be withdrawn.
            If NULN(TBLL, 0, "a_yononay") = 1 Then
                SORU("Uyarı", "Yöneticinin onayladığı belgenin kullanıcı onayı iptal edilemez.", "T")
                TextBox7.Focus()
                Exit Sub
            End If
            If Onay_Silebilirmi(Me) = False Then
                TextBox9.Focus()
                Exit Sub
            End If

            ' If someone other than the creator in a_cuser cancels, that user's group must have
            ' a_tur 1. The LEFT OUTER JOIN still returns a row for a user with no group, with a
            ' null a_tur.
            SORGUL = ""
            SORGUL = "SELECT a_cuser"
            SORGUL = SORGUL & " FROM " & KUL.tper & "depistmas"
            SORGUL = SORGUL & " WHERE(a_id = " & Val(K_ID.Text) & ")"
            TBLL = SQL_TABLO(SORGUL, "T", False, False, False)
            If NULN(TBLL, 0, "a_cuser") <> KUL.KOD Then
                SORGUL = ""
                SORGUL = "SELECT tbl_user_grp.a_tur"
                SORGUL &= " FROM tbl_user"
                SORGUL &= " LEFT OUTER JOIN tbl_user_grp ON tbl_user.a_grpid = tbl_user_grp.a_id"
                SORGUL &= " WHERE tbl_user.a_id=" & KUL.KOD
                TBLL = SQL_TABLO(SORGUL, "T", False, False, False)
                If NULN(TBLL, 0, "a_tur") <> 1 Then
                    MKUTU("Onay İptal için Yönetici veya Belge Sahibi Olmalısınız. !!!", "T", "Uyarı")
                    Exit Sub
                End If
            End If

            ' The cancellation is logged with the header values as they stand on screen, before
            ' anything is saved.
            Dim LOG_KAYIT As String = ""
            LOG_KAYIT = ""
            LOG_KAYIT &= "Tür Id        : " & Val(FTUR.Tag) & vbCrLf
            LOG_KAYIT &= "Tür Adı       : " & FTUR.Text & vbCrLf
            LOG_KAYIT &= "Kayıt Id      : " & K_ID.Text & vbCrLf
            LOG_KAYIT &= "İşlem No      : " & TextBox7.Text & vbCrLf
            LOG_KAYIT &= "İşlem Tarihi  : " & TbTarih3.TextBox1.Text & vbCrLf
            LOG_KAYIT &= "Sevkiyat Tar. : " & TbTarih4.TextBox1.Text & vbCrLf
            LOG_KAYIT &= "Belge Nosu    : " & TextBox8.Text & vbCrLf
            LOG_KAYIT &= "Gir.Depo Adı  : " & GG_Combo.Text & vbCrLf
            LOG_KAYIT &= "Çık.Depo Adı  : " & CC_Combo.Text & vbCrLf
            LOG_KAYIT &= "şube     Adı  : " & SS_Combo.Text & vbCrLf
            LOG_KAYIT &= "Belge Açıklam : " & TextBox9.Text & vbCrLf
            LOG_KAYIT &= " * Gen Toplam : " & Label5.Text & vbCrLf
            Sil_Log("Depo İstek Fişleri", "&Onay İptal", Val(FTUR.Tag), Val(K_ID.Text), TextBox7.Text, TextBox8.Text, FTUR.Text, LOG_KAYIT)

            ' Unlocks the same controls that the approve branch locks, and re-enabling Button7
            ' returns the form to the unapproved state.
            TextBox7.Enabled = True
            Button10.Enabled = True
            GG_Combo.Enabled = True
            CC_Combo.Enabled = True
            SS_Combo.Enabled = True
            TextBox9.Enabled = True
            TbTarih3.Enabled = True
            TbTarih4.Enabled = True
            Button7.Enabled = True
            BFis_Kaydet.Text = XL_ONAYLA
            TextBox7.Focus()

            ' Saves with flag 0, the same call Button7 makes, while approval passes 1.
            belge_kaydet(0)
            TextBox7.Focus()
        Else


            SORGUL = ""
            SORGUL = "SELECT isdet.a_stok_id, COUNT(1) AS Adet, stok.a_kod, stok.a_adi"
            SORGUL = SORGUL & " FROM " & KUL.tper & "depistdet AS isdet INNER JOIN"
            SORGUL = SORGUL & " " & KUL.tfrm & "stok AS stok ON isdet.a_stok_id = stok.a_id"
            SORGUL = SORGUL & " WHERE(isdet.a_id = " & Val(K_ID.Text) & ")"
            SORGUL &= " GROUP BY isdet.a_stok_id, stok.a_kod, stok.a_adi"
            SORGUL &= " HAVING(COUNT(1) > 1)"
            TBLL = SQL_TABLO(SORGUL, "T", False, False, False)
            If TBLL.Rows.Count <> 0 Then
                DGV_Data_Yukle(DGV2, TBLL)
                Panel8.Visible = True
                DGV2.Focus()
                Exit Sub
            End If

            ' Saves with flag 1, then locks the header and Button7. The button caption changes to
            ' XL_ONAYIPTAL, which Button23 checks before allowing a print.
            belge_kaydet(1)
            TextBox7.Enabled = False
            Button10.Enabled = False
            GG_Combo.Enabled = False
            CC_Combo.Enabled = False
            SS_Combo.Enabled = False
            TextBox9.Enabled = False
            TbTarih3.Enabled = False
            TbTarih4.Enabled = False
            Button7.Enabled = False
            BFis_Kaydet.Text = XL_ONAYIPTAL
            SORU("Bilgi", "Belge onaylandı", "T")

            ' When sg1 is checked, a fresh document is started right after approval and its grid
            ' is made editable.
            If sg1.Checked = True Then
                yeni_belge()
                XGrid2.GridView1.OptionsBehavior.Editable = True
            End If
            TextBox7.Focus()
        End If

    End Sub
    Private Sub Button2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Button2.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(13) Then
            DGV1.Focus()
            e.Handled = True
        End If
    End Sub
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        ' Saves the document with flag 0, which leaves it unapproved.
        belge_kaydet(0)
    End Sub
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        ' After belge_duzelt, disabling Button7 makes Button13 refuse line deletion, and approval
        ' cannot be used while BFis_Kaydet stays disabled.
        belge_duzelt()
        Button7.Enabled = False
        BFis_Kaydet.Enabled = False
    End Sub
    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click
        If KKON.Text = X_YENI_KAYIT Then
            SORU("Uyarı", "Kaydedilmemiş belgeye Eknot girilemez. Önce belgeyi kaydedin.", "T")
            Exit Sub
        End If
        ' The notes form gets the document number, the record id through TextBox7.Tag, and the
        ' type. not_oku is called before the dialog opens, and the form is disposed once the modal
        ' dialog closes.
        Dim F As New EK_NOTLAR
        F.TextBox7.Text = TextBox7.Text
        F.TextBox7.Tag = K_ID.Text
        F.FTUR.Text = FTUR.Text
        F.FTUR.Tag = FTUR.Tag
        F.not_oku()
        F.ShowDialog()
        F.Dispose()
        TextBox9.Focus()
    End Sub
    Private Sub Button23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button23.Click
        Dim SORGUL As String = ""
        Dim TBL As New DataTable
        Dim TBL1 As New DataTable
        Dim A_GRPYAZDIR As A_GRPYAZDIR
        Dim FR As FR_Goster

        ' Printing is refused while the caption still offers approval, which means the document
        ' has not been approved.
        If BFis_Kaydet.Text = XL_ONAYLA Then
            SORU("Uyarı", "Onaylanmamış Depo İstek Fişi Yazdırılamaz.", "T")
            TextBox9.Focus()
            Exit Sub
        End If

        ' The choice is compared with Sozlukde_Bul's translation for L_LISAN, so the match works
        ' in whichever language is active.
        If ComboBox8.Text = Sozlukde_Bul("Grafik Özel", L_LISAN) Then
            A_GRPYAZDIR = New A_GRPYAZDIR
            A_GRPYAZDIR.TUR = FTUR.Tag
            A_GRPYAZDIR.IDD = K_ID.Text
            A_GRPYAZDIR.ShowDialog()
        End If

        If ComboBox8.Text = Sozlukde_Bul("Grafik", L_LISAN) Then

            SORGUL = ""
            ' Joins the header, its lines, the stock items, the ambar table twice (once for the
            ' entry depot and once for the exit depot) and the branch. Because every join is
            ' INNER, a document missing any one of these matches returns no rows.
            SORGUL = "SELECT Mas.a_id, Mas.a_kod, Mas.a_bno, Mas.a_cdepo_id, Mas.a_gdepo_id, Mas.a_sube_id, Mas.a_tarih, Mas.a_starih, Mas.a_ack, Mas.a_kulonay, Mas.a_yononay, "
            SORGUL &= " Mas.a_tutar, Mas.a_cuser, Mas.a_cdate, Mas.a_ctime, Mas.a_muser, Mas.a_mdate, Mas.a_mtime, Det.a_sira AS Det_a_sira, Det.a_stok_id AS Det_a_stok_id, "
            SORGUL &= " Det.a_miktar AS Det_a_miktar, Det.a_fiyat AS Det_a_fiyat, Det.a_tutar AS Det_a_tutar, Det.a_kapamik AS Det_a_kapamik, Det.a_hesmik AS Det_a_hesmik, "
            SORGUL &= " Det.a_sack AS Det_a_sack, Det.a_cuser AS Det_a_cuser, Det.a_cdate AS Det_a_cdate, Det.a_ctime AS Det_a_ctime, Det.a_muser AS Det_a_muser, "
            SORGUL &= " Det.a_mdate AS Det_a_mdate, Det.a_mtime AS Det_a_mtime, Stok.a_kod AS Stok_a_kod, Stok.a_adi AS Stok_a_adi, Stok.a_aadi, Stok.a_birim, Stok.a_tur, "
            SORGUL &= " Stok.a_ekod, Stok.a_eadi, Stok.a_okod, Stok.a_barkod, Stok.a_1birim, Stok.a_1brmcar, Stok.a_2birim, Stok.a_2brmcar, Stok.a_alkdvor, Stok.a_sakdvor, Stok.a_aisk, "
            SORGUL &= " Stok.a_sisk, Stok.a_acik, Stok.a_giren, Stok.a_cikan, Stok.a_kalan, Stok.a_afiyat, Stok.a_sfiyat, Stok.a_flkul, Stok.a_afliste, Stok.a_sfliste, Stok.a_bloke, Stok.a_grup1, "
            SORGUL &= " Stok.a_grup2, Stok.a_grup3, Stok.a_aon, Stok.a_son, Stok.a_afkurid, Stok.a_sfkurid, Stok.a_fcarp, Stok.a_yazar, Stok.a_yayinevi, Stok.a_malim, Stok.a_muretim_giris, "
            SORGUL &= " Stok.a_malim_iade, Stok.a_mdiger_giris, Stok.a_malim_indirim, Stok.a_msatis, Stok.a_msarf, Stok.a_mfire, Stok.a_msatis_iade, Stok.a_msatis_indirim, "
            SORGUL &= " Stok.a_mdiger_cikis, Stok.a_otvid, Stok.a_kresim, Stok.a_bresim, Stok.a_ofiyat1, Stok.a_ofiyat2, Stok.a_ofiyat3, Stok.a_ofiyat4, Stok.a_ofiyat5, Stok.a_ofiyat6, "
            SORGUL &= " Stok.a_ofkurid1, Stok.a_ofkurid2, Stok.a_ofkurid3, Stok.a_ofkurid4, Stok.a_ofkurid5, Stok.a_ofkurid6, Stok.a_puan, Stok.a_tplu, Stok.a_ykasa, Stok.a_bartip, "
            SORGUL &= " Stok.a_marka, Stok.a_model, Stok.a_raf, Stok.a_grup4, Stok.a_grup5, Stok.a_grup6, Stok.a_intpfiyat, Stok.a_intvfiyat, Stok.a_akpas, Stok.a_pesfkurid, "
            SORGUL &= " Stok.a_vadfkurid, Stok.a_mailkgilkc, Stok.a_mailkgilkctar, Stok.a_masongilkc, Stok.a_masongilkctar, Stok.a_mayuragort, Stok.a_mayuragorttar, Stok.a_1brmbar, "
            SORGUL &= " Stok.a_1brmfiy, Stok.a_1brmkurid, Stok.a_2brmbar, Stok.a_2brmfiy, Stok.a_2brmkurid, Stok.a_oivy, Stok.a_mauretim, Stok.a_mauretimtar, Stok.a_xen, Stok.a_xboy, "
            SORGUL &= " Stok.a_xyuk, Stok.a_xagir, Stok.a_xrenk, Stok.a_xursur, Stok.a_resim, Gir_Depo.a_kod AS Gir_Depo_a_kod, Gir_Depo.a_adi AS Gir_Depo_a_adi, "
            SORGUL &= " Cik_Depo.a_kod AS Cik_Depo_a_kod, Cik_Depo.a_adi AS Cik_Depo_a_adi, Sube.a_kod AS Sube_a_kod, Sube.a_adi AS Sube_a_adi"
            SORGUL &= " FROM "
            SORGUL &= " " & KUL.tper & "depistmas AS Mas INNER JOIN"
            SORGUL &= " " & KUL.tper & "depistdet AS Det ON Mas.a_id = Det.a_id INNER JOIN"
            SORGUL &= " " & KUL.tfrm & "stok AS Stok ON Det.a_stok_id = Stok.a_id INNER JOIN"
            SORGUL &= " " & KUL.tfrm & "ambar AS Gir_Depo ON Mas.a_gdepo_id = Gir_Depo.a_id INNER JOIN"
            SORGUL &= " " & KUL.tfrm & "ambar AS Cik_Depo ON Mas.a_cdepo_id = Cik_Depo.a_id INNER JOIN"
            SORGUL &= " " & KUL.tfrm & "sube AS Sube ON Mas.a_sube_id = Sube.a_id"
            SORGUL &= " WHERE(Mas.a_id = " & Val(K_ID.Text) & ")"

            ' The same query runs twice so that the report gets two separate tables, R_VERI and
            ' R_VERI1.
            TBL = SQL_TABLO(SORGUL, "VERI", True, True, True)
            TBL1 = SQL_TABLO(SORGUL, "VERI", True, True, True)

            ' The report viewer is shown without blocking, as a child of F_Ana, using the
            ' r_depo_istek.frx layout.
            FR = New FR_Goster
            FR.R_TUR = "DATA1"
            FR.R_DOSYA = "r_depo_istek.frx"
            FR.R_VERI = TBL
            FR.R_VERI1 = TBL1
            FR.R_SQL = ""
            FR.MdiParent = F_Ana
            FR.Show()
            FARE(Me, 0)
        End If
        TextBox9.Focus()
    End Sub
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        YARDIM_CAGIR("DISTFIS.html")
    End Sub
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Passes the header table name, "H2", the document type and the record id to INFO_GORSER.
        INFO_GORSER(KUL.tper & "depistmas", "H2", Val(FTUR.Tag), Val(K_ID.Text))
    End Sub
End Class
