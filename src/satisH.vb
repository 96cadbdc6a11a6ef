' Handles a click on a row of the order grid: it reads that row's item fields, opens the Islem
' detail dialog, and acts on the choice that dialog leaves in its SON field. Depending on that
' choice, it removes all or part of the line, changes its quantity, unit price or pricing status,
' or rewrites its note. Each branch writes to men_adisyon, then calls Masa_Adisyon with the line's
' a_mid and the number in L_ANOSU to reload the grid. Partial and full removals also insert a
' men_silinen record and trigger a kitchen print. SMASA.Tag, Label2.Tag, ComboBox3's selected
' value and L_ANOSU's text are read as form state, so they must be filled before rows are clicked.
' The remaining handlers record which of Tb_Adet or Tb_Porsiyon has focus and show or hide ButKlv1
' around them.
Imports eyaz.eyazdll4

Partial Public Class satisH
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set by the GotFocus handlers of Tb_Adet and Tb_Porsiyon to whichever box last received
    ''' focus; nothing else in the shown code assigns or reads it.
    ''' </summary>
    Dim TX As TextBox
    ''' <summary>
    ''' Compared with the clicked row's a_sid in the "SİL" branch; a matching row is deleted at
    ''' once, with no quantity dialog, no men_silinen record and no kitchen print.
    ''' </summary>
    Public ServisId As Long

    Friend WithEvents Tb_Porsiyon As System.Windows.Forms.TextBox
    Friend WithEvents SMASA As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Tb_Adet As System.Windows.Forms.TextBox
    Friend WithEvents L_ANOSU As System.Windows.Forms.Label
    Friend WithEvents XGrid1 As eyaz.XGrid
    Friend WithEvents ButKlv1 As ADISYON.ButKlv
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label

#Region "GİRİŞ"

    Private Sub XGrid1_XGrid_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles XGrid1.XGrid_RowCellClick
        Dim TBLC As New DataTable, SQL As String = "", I As Integer = 0
        Dim S_ID As Long = 0, S_ADI As String = ""
        Dim MIK As Double = 0, E_MIK As Double = 0, ADET As Double = 0, PORSYN As Double = 0, BRF As Double = 0
        Dim A_MID As Long = 0, A_SIRA As Long = 0, A_NOT As String = ""
        Dim DURUM As Boolean = False, USER_ID As Integer = 0, IPTAL_ID As Integer = 0
        Dim MSNO As Long = 0, MASID As Integer = 0
        Dim A_MUTFAK As Integer = 0

        Try
            ' With no current cell, CurrentCell is Nothing and reading RowIndex throws, so the
            ' click is ignored.
            I = XGrid1.CurrentCell.RowIndex
        Catch ex As Exception
            Exit Sub
        End Try

        Try
            S_ID = NULN(XGrid1, I, "a_sid")
            S_ADI = NULA(XGrid1, I, "a_adi")
            MIK = NULD(XGrid1, I, "a_mik")
            ' E_MIK starts equal to MIK. In the removal branch it is replaced by the amount typed
            ' into the Miktar dialog and then compared with MIK to choose a full or partial
            ' removal.
            E_MIK = NULD(XGrid1, I, "a_mik")
            ADET = NULD(XGrid1, I, "a_adet")
            PORSYN = NULD(XGrid1, I, "a_porsiyon")
            BRF = NULD(XGrid1, I, "a_brf")
            A_MID = NULN(XGrid1, I, "a_mid")
            A_SIRA = NULN(XGrid1, I, "a_sira")
            A_NOT = NULA(XGrid1, I, "a_not")
        Catch ex As Exception
            Exit Sub
        End Try

        Dim FR_Detay As New Islem
        ' SON is cleared first so that closing the dialog without a choice lands in Case Else and
        ' changes nothing.
        FR_Detay.SON = ""
        FR_Detay.Label5.Text = S_ADI
        FR_Detay.Label6.Text = MIK & " / " & BRF
        FR_Detay.Label7.Text = A_NOT

        ' Rows with a_yildiz "*" get every button enabled. Other rows check the men_yetki_user row
        ' for KUL.KOD: BTN_SIL is disabled when a_iptal is "Hayır", and BTN_OZ_DEG is always
        ' disabled.
        If NULA(XGrid1, I, "a_yildiz") = "*" Then
            FR_Detay.BTN_SIL.Enabled = True
            FR_Detay.BTN_MIK_DEG.Enabled = True
            FR_Detay.BTN_OZ_DEG.Enabled = True
            FR_Detay.BTN_CIKIS.Enabled = True
        Else
            SQL = "SELECT a_userid, a_iptal"
            SQL += " FROM " & KUL.tfrm & "men_yetki_user"
            SQL += " WHERE(a_userid = " & Val(KUL.KOD) & ")"
            TBLC = SQL_TABLO(SQL, "T", False, False, False)

            If NULA(TBLC, 0, "a_iptal") = "Hayır" Then FR_Detay.BTN_SIL.Enabled = False Else FR_Detay.BTN_SIL.Enabled = True
            FR_Detay.BTN_MIK_DEG.Enabled = True
            FR_Detay.BTN_OZ_DEG.Enabled = False
            FR_Detay.BTN_CIKIS.Enabled = True
        End If


        FR_Detay.ShowDialog()
        Select Case FR_Detay.SON
            Case "SİL"
                ' This check runs before the starred/unstarred split, so a row for ServisId is
                ' deleted outright whatever its a_yildiz value.
                If ServisId = NULN(XGrid1, I, "a_sid") Then
                    SQL = ""
                    SQL = "DELETE FROM " & KUL.tfrm & "men_adisyon"
                    SQL += " WHERE (a_mid = " & A_MID & ") AND (a_sira = " & A_SIRA & ") "
                    SQL_KOS(SQL, False)

                    Masa_Adisyon(A_MID, Val(L_ANOSU.Text))
                    Exit Sub
                End If

                ' Unstarred rows go through the amount and reason dialogs and are logged to
                ' men_silinen; starred rows take the Else branch and are simply deleted.
                If NULA(XGrid1, I, "a_yildiz") <> "*" Then
                    Dim FRMM As New Miktar : FRMM.GForm = "SIL" : FRMM.T_Miktar.Text = MIK : FRMM.Text = "Ürün Miktarını Sil."
                    FRMM.ShowDialog()
                    E_MIK = Val(FRMM.T_Miktar.Text)
                    If FRMM.SON = "ONAY" Then
                        ' Example: with MIK 3, entering 5 shows the warning and stops. Entering 3
                        ' takes the full-removal branch, and entering 1 takes the partial one.
                        If E_MIK > MIK Then
                            MKUTU("Silinmek istenilen miktar varolandan büyük olamaz.", "T", "Uyarı")
                            FRMM.Dispose() : FR_Detay.Dispose()
                            Exit Sub
                        End If

                        ' Urun_Iptal supplies DURUM, USER_ID and IPTAL_ID. When DURUM is False,
                        ' nothing is written and both dialogs are disposed.
                        Dim FRM2 As New Urun_Iptal : FRM2.ShowDialog() : DURUM = FRM2.DURUM : USER_ID = FRM2.USER_ID : IPTAL_ID = FRM2.IPTAL_ID : FRM2.Dispose()

                        If DURUM = True Then
                            ' MSNO becomes the a_id of the new men_silinen row and is also passed
                            ' to the matrix print routine, so both refer to the same record.
                            MSNO = Genel.Max_Bul(2)

                            SQL = ""
                            SQL = "SELECT a_id, a_durum, a_adsnosu, a_adsbas"
                            SQL += " FROM " & KUL.tfrm & "men_masa"
                            SQL += " WHERE(a_id = " & Val(SMASA.Tag) & ")"
                            TBLC = SQL_TABLO(SQL, "VERI", False, False, False)

                            ' MASID and A_MUTFAK come from the men_masa row whose a_id is
                            ' SMASA.Tag; they fill a_adno and a_adsyaz in the men_silinen insert.
                            MASID = NULN(TBLC, 0, "a_adsnosu")
                            A_MUTFAK = NULN(TBLC, 0, "a_adsbas")
                        Else
                            FRMM.Dispose() : FR_Detay.Dispose()
                            Exit Sub
                        End If

                        Dim DTMX As New DataTable
                        Dim NTT As String = ""
                        Dim NT As Long = 0
                        SQL = ""
                        SQL = "SELECT a_kid, a_tur, a_sql, a_aciklama, a_ondeger, a_yazdosya"
                        SQL += " FROM " & KUL.tfrm & "fisdizmas"
                        ' Whether a fisdizmas row with a_tur 92 and a_aciklama 'IPTAL' exists
                        ' decides the print call below. With none, Mutfak_Yazdir_Iptal gets the
                        ' item details; otherwise Mutfak_Yazdir_Iptal_Matbu gets that row's a_kid
                        ' and a_sql.
                        SQL += " WHERE(a_tur =92) AND a_aciklama=N'IPTAL'"
                        DTMX = SQL_TABLO(SQL, "T", False, False, False)

                        'MIKTAR TAMS
                        If E_MIK = MIK Then
                            ' Full removal copies the row's own a_mik, a_brf and a_tut into the
                            ' log. a_sirax receives the grid row index I, a_adno receives MASID as
                            ' quoted text, and a_saat joins the date with the current short time.
                            SQL = "INSERT INTO " & KUL.tfrm & "men_silinen (a_id, a_sirax, a_adno, a_cid, a_mid, a_sira, a_sid, a_mik, a_brf, a_tut, "
                            SQL += " a_not, a_tarih, a_saat, a_userid, a_sebepid, a_subeid, a_adsyaz, a_master_id )"
                            SQL += " VALUES "
                            SQL += " ( "
                            SQL += " " & MSNO & ", "
                            SQL += " " & I & ", "
                            SQL += " '" & MASID & "', "
                            SQL += " " & Val(Label2.Tag) & ", "
                            SQL += " " & Val(SMASA.Tag) & ", "
                            SQL += " " & NULN(XGrid1, I, "a_sira") & ", "
                            SQL += " " & NULN(XGrid1, I, "a_sid") & ", "
                            SQL += " " & NULD(XGrid1, I, "a_mik") & ", "
                            SQL += " " & NULD(XGrid1, I, "a_brf") & ", "
                            SQL += " " & NULD(XGrid1, I, "a_tut") & ", "
                            SQL += " '" & Replace(NULA(XGrid1, I, "a_not"), "'", "''") & "', "
                            SQL += " '" & TTAR.TR2UK(TTAR.TARIH) & "', "
                            SQL += " '" & TTAR.TR2UK(TTAR.TARIH) & " " & Now.ToShortTimeString & "', "
                            SQL += " " & USER_ID & ", "
                            SQL += " " & IPTAL_ID & " ,"
                            SQL += " " & Val(ComboBox3.SelectedValue) & " ,"
                            SQL += " " & A_MUTFAK & " ,"
                            SQL += "  " & Val(L_ANOSU.Text) & ""
                            SQL += " ) "


                            ' The print and the delete of the order line run only when the log
                            ' insert reports success, so a failed insert leaves the line in place.
                            If SQL_KOS(SQL, False) = True Then
                                'REPORT MUTFAK YAZDIR KOM 92 İPTAL KONTROL
                                If DTMX.Rows.Count = 0 Then
                                    Genel.Mutfak_Yazdir_Iptal(A_MID, S_ID, S_ADI, E_MIK, Val(L_ANOSU.Text))
                                Else
                                    '1 REPORT MATRİS
                                    Genel.Mutfak_Yazdir_Iptal_Matbu(NULN(DTMX, 0, "a_kid"), NULA(DTMX, 0, "a_sql"), A_MID, MSNO, Val(L_ANOSU.Text))
                                End If
                                SQL = ""
                                SQL = "DELETE FROM " & KUL.tfrm & "men_adisyon"
                                SQL += " WHERE (a_mid = " & A_MID & ") AND (a_sira = " & A_SIRA & ")"
                                SQL_KOS(SQL, False)
                            End If
                        End If


                        ' Partial removal logs only the removed amount, with total E_MIK * BRF.
                        ' Example: MIK 4, BRF 25, PORSYN 2, E_MIK 1 logs 1 and 25.
                        If E_MIK < MIK Then
                            SQL = "INSERT INTO " & KUL.tfrm & "men_silinen (a_id, a_sirax, a_adno, a_cid, a_mid, a_sira, a_sid, a_mik, a_brf, a_tut,"
                            SQL += " a_not, a_tarih, a_saat, a_userid, a_sebepid, a_subeid, a_adsyaz, a_master_id)"
                            SQL += " VALUES "
                            SQL += " ( "
                            SQL += " " & MSNO & ", "
                            SQL += " " & I & ", "
                            SQL += " '" & MASID & "', "
                            SQL += " " & Val(Label2.Tag) & ", "
                            SQL += " " & Val(SMASA.Tag) & ", "
                            SQL += " " & NULN(XGrid1, I, "a_sira") & ", "
                            SQL += " " & NULN(XGrid1, I, "a_sid") & ", "
                            SQL += " " & E_MIK & ", "
                            SQL += " " & BRF & ", "
                            SQL += " " & E_MIK * BRF & ", "
                            SQL += " '" & Replace(NULA(XGrid1, I, "a_not"), "'", "''") & "', "
                            SQL += " '" & TTAR.TR2UK(TTAR.TARIH) & "', "
                            SQL += " '" & TTAR.TR2UK(TTAR.TARIH) & " " & Now.ToShortTimeString & "', "
                            SQL += " " & USER_ID & ", "
                            SQL += " " & IPTAL_ID & " ,"
                            SQL += " " & Val(ComboBox3.SelectedValue) & " ,"
                            SQL += " " & A_MUTFAK & " ,"
                            SQL += "  " & Val(L_ANOSU.Text) & ""
                            SQL += " ) "


                            If SQL_KOS(SQL, False) = True Then
                                'REPORT MUTFAK YAZDIR KOM 92 İPTAL KONTROL
                                If DTMX.Rows.Count = 0 Then
                                    Genel.Mutfak_Yazdir_Iptal(A_MID, S_ID, S_ADI, E_MIK, Val(L_ANOSU.Text))
                                Else
                                    '1 REPORT MATRİS
                                    Genel.Mutfak_Yazdir_Iptal_Matbu(NULN(DTMX, 0, "a_kid"), NULA(DTMX, 0, "a_sql"), A_MID, MSNO, Val(L_ANOSU.Text))
                                End If

                                ' The line keeps the remainder. In the example above it becomes
                                ' a_mik 3, a_adet 3 / 2 = 1.5 and a_tut 3 * 25 = 75.
                                SQL = "UPDATE " & KUL.tfrm & "men_adisyon "
                                SQL += " SET "
                                SQL += " a_mik = " & MIK - E_MIK & ", "
                                SQL += " a_adet = " & (MIK - E_MIK) / PORSYN & ", "
                                SQL += " a_tut = " & (MIK - E_MIK) * BRF & " "
                                SQL += " WHERE "
                                SQL += " a_mid  = " & A_MID & " AND "
                                SQL += " a_sira = " & A_SIRA & " "
                                SQL_KOS(SQL, False)
                            End If
                        End If

                        ' The grid is reloaded after a confirmed removal whichever of the branches
                        ' above ran.
                        Masa_Adisyon(A_MID, Val(L_ANOSU.Text))
                    End If

                    If FRMM.SON = "ÇIKIŞ" Then
                    End If
                    FRMM.Dispose()
                Else
                    ' Starred rows are deleted without an amount prompt, a men_silinen record or a
                    ' kitchen print.
                    SQL = ""
                    SQL = "DELETE FROM " & KUL.tfrm & "men_adisyon"
                    SQL += " WHERE (a_mid = " & A_MID & ") AND (a_sira = " & A_SIRA & ") "
                    SQL_KOS(SQL, False)

                    Masa_Adisyon(A_MID, Val(L_ANOSU.Text))
                End If
            Case "MİKTAR"

                Dim FRM2 As New Miktar
                FRM2.GForm = "MIKTAR"

                ' The Miktar dialog receives the order number, item, table and line sequence for
                ' the row being edited.
                FRM2.ADS_ID = Val(L_ANOSU.Text)
                FRM2.ADS_STOK_ID = S_ID
                FRM2.ADS_MASA_ID = Val(SMASA.Tag)
                FRM2.ADS_MASA_SIRA = A_SIRA


                ' orjportion holds the row's original a_adet, so the count survives the
                ' recalculation below.
                Dim orjportion As Double = ADET

                FRM2.T_Miktar.Text = MIK
                FRM2.T_Fiyat.Text = BRF
                FRM2.Text = "Ürün Miktarını Değiştir."
                FRM2.ShowDialog()

                If FRM2.SON = "ONAY" Then
                    MIK = Convert.ToDouble(FRM2.T_Miktar.Text)
                    BRF = Convert.ToDouble(FRM2.T_Fiyat.Text)

                    ' The portion size is recomputed from the new quantity so that a_adet stays at
                    ' the original count. Example: new MIK 6 with ADET 3 gives PORSYN 2, and
                    ' a_adet = 6 / 2 = 3.
                    PORSYN = MIK / orjportion

                    SQL = "UPDATE " & KUL.tfrm & "men_adisyon "
                    SQL += " SET "
                    SQL += " a_mik = " & MIK & ", "
                    SQL += " a_adet = " & MIK / PORSYN & ", "
                    SQL += " a_porsiyon = " & PORSYN & ", "
                    SQL += " a_brf = " & BRF & ", "
                    SQL += " a_tut = " & MIK * BRF & " ,"
                    ' A confirmed quantity or price change resets a_satdurum to 0. "IKRAM" sets it
                    ' to 2 and "BEDELSIZ" sets it to 1; both of those zero a_brf and a_tut while
                    ' leaving a_mik unchanged.
                    SQL += " a_satdurum = 0  "
                    SQL += " WHERE "
                    SQL += " a_mid  = " & A_MID & " AND "
                    SQL += " a_sira = " & A_SIRA & " "
                    SQL_KOS(SQL, False)


                    Masa_Adisyon(A_MID, Val(L_ANOSU.Text))
                End If

                ' Each of these results is tested independently, but SON holds one value, so at
                ' most one update runs.
                If FRM2.SON = "IKRAM" Then
                    SQL = "UPDATE " & KUL.tfrm & "men_adisyon "
                    SQL += " SET "
                    SQL += " a_brf      = 0, "
                    SQL += " a_tut      = 0, "
                    SQL += " a_satdurum = 2  "
                    SQL += " WHERE "
                    SQL += " a_mid  = " & A_MID & " AND "
                    SQL += " a_sira = " & A_SIRA & " "
                    SQL_KOS(SQL, False)
                    Masa_Adisyon(A_MID, Val(L_ANOSU.Text))
                End If

                If FRM2.SON = "BEDELSIZ" Then
                    SQL = "UPDATE " & KUL.tfrm & "men_adisyon "
                    SQL += " SET "
                    SQL += " a_brf      = 0, "
                    SQL += " a_tut      = 0, "
                    SQL += " a_satdurum = 1  "
                    SQL += " WHERE "
                    SQL += " a_mid  = " & A_MID & " AND "
                    SQL += " a_sira = " & A_SIRA & " "
                    SQL_KOS(SQL, False)
                    Masa_Adisyon(A_MID, Val(L_ANOSU.Text))
                End If

                If FRM2.SON = "ÇIKIŞ" Then
                End If
                FRM2.Dispose()
            ' Looks up the item's men_urundetay rows only to decide whether Ozellik shows its
            ' Btn_Klavye21 button; the rows themselves are not passed to the dialog.
            Case "ÖZELLİK"
                SQL = ""
                SQL = "SELECT a_sid, a_not"
                SQL += " FROM " & KUL.tfrm & "men_urundetay"
                SQL += " WHERE(a_sid = " & S_ID & ")"
                TBLC = SQL_TABLO(SQL, "DET", False, False, False)


                Dim DF As New Ozellik

                'ürün ayrıntısı eklenmediyse yenı ayrıntı ekleme butonu görünür olsun
                If TBLC.Rows.Count = 0 Then
                    DF.ButList1.Btn_Klavye21.Visible = True
                End If

                DF.Label1.Text = S_ADI
                DF.Label1.Tag = S_ID
                DF.ButList1.TextBox1.Text = A_NOT


                DF.ShowDialog()

                ' The note is read back from the dialog and written to the line however the dialog
                ' was closed, so an unchanged note is rewritten as is.
                A_NOT = DF.ButList1.TextBox1.Text

                DF.Dispose()

                SQL = "UPDATE " & KUL.tfrm & "men_adisyon "
                SQL += " SET "
                ' Single quotes in the note are doubled so they survive inside the SQL string
                ' literal.
                SQL += " a_not = '" & Replace(A_NOT, "'", "''") & "'"
                SQL += " WHERE "
                SQL += " a_mid  = " & A_MID & " AND "
                SQL += " a_sira = " & A_SIRA & ""
                SQL_KOS(SQL, False)
                Masa_Adisyon(A_MID, Val(L_ANOSU.Text))
            ' "ÇIK" and any other value fall through to disposing the detail dialog without
            ' touching the database.
            Case "ÇIK"
            Case Else
        End Select
        FR_Detay.Dispose()

    End Sub

    ''' <summary>
    ''' Records Tb_Adet as the current entry box when it takes focus.
    ''' </summary>
    Private Sub Tb_Adet_GotFocus(sender As Object, e As EventArgs) Handles Tb_Adet.GotFocus
        TX = Tb_Adet
    End Sub

    ''' <summary>
    ''' Hides the on-screen keypad whenever the quantity box loses focus.
    ''' </summary>
    Private Sub Tb_Adet_LostFocus(sender As Object, e As EventArgs) Handles Tb_Adet.LostFocus
        ButKlv1.Visible = False
    End Sub

    ''' <summary>
    ''' MouseDown and MouseUp both select the whole text and show ButKlv1, so the text stays fully
    ''' selected after the click ends and a new value replaces it.
    ''' </summary>
    Private Sub Tb_Adet_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Tb_Adet.MouseDown
        Tb_Adet.SelectAll()
        ButKlv1.Visible = True
    End Sub

    Private Sub Tb_Adet_MouseUp(sender As Object, e As MouseEventArgs) Handles Tb_Adet.MouseUp
        Tb_Adet.SelectAll()
        ButKlv1.Visible = True
    End Sub

    ''' <summary>
    ''' Records Tb_Porsiyon as the current entry box, mirroring the Tb_Adet handlers.
    ''' </summary>
    Private Sub Tb_Porsiyon_GotFocus(sender As Object, e As EventArgs) Handles Tb_Porsiyon.GotFocus
        TX = Tb_Porsiyon
    End Sub

    ''' <summary>
    ''' Hides the keypad when the portion box loses focus.
    ''' </summary>
    Private Sub Tb_Porsiyon_LostFocus(sender As Object, e As EventArgs) Handles Tb_Porsiyon.LostFocus
        ButKlv1.Visible = False
    End Sub

    ''' <summary>
    ''' Selects the whole portion text and shows the keypad on both mouse events, as for Tb_Adet.
    ''' </summary>
    Private Sub Tb_Porsiyon_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Tb_Porsiyon.MouseDown
        Tb_Porsiyon.SelectAll()
        ButKlv1.Visible = True
    End Sub

    Private Sub Tb_Porsiyon_MouseUp(sender As Object, e As MouseEventArgs) Handles Tb_Porsiyon.MouseUp
        Tb_Porsiyon.SelectAll()
        ButKlv1.Visible = True
    End Sub

#End Region

End Class
