' Handles a click on a row of the order grid: it reads that row's values, decides which actions
' the user may take, opens the Islem dialog and then applies the chosen action to the men_adisyon
' row through SQL built as strings. Rows with a nonzero a_menuid go to SecmeliMenu_Sil instead,
' and only from the row whose a_sira equals a_menuid. Deleting follows a fixed order: a Miktar
' dialog for the amount, an Urun_Iptal dialog for authorization, an insert into men_silinen, a
' kitchen cancellation print, and then the row is deleted or reduced. SMASA.Tag and L_ANOSU.Text
' supply the table id and master id for most queries, and most branches end with
' Masa_Adisyon(a_mid, master id).
Imports eyaz

Partial Public Class satis
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Its text goes through V_SIL and Val and is compared with the paid total to decide whether
    ''' edits are blocked.
    ''' </summary>
    Friend WithEvents Label15 As System.Windows.Forms.Label
    ''' <summary>
    ''' Its Tag holds the table id, used as a_masid, as a_id in men_masa, as a_mid in the
    ''' men_silinen insert, and as the Miktar dialog's ADS_MASA_ID.
    ''' </summary>
    Friend WithEvents SMASA As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    ''' <summary>
    ''' Its Tag is written into men_silinen.a_cid by both delete inserts.
    ''' </summary>
    Friend WithEvents Label2 As System.Windows.Forms.Label
    ''' <summary>
    ''' Its SelectedValue is written into men_silinen.a_subeid.
    ''' </summary>
    Friend WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    ''' <summary>
    ''' Its text, passed through Val, is the a_master_id that limits the queries to the current
    ''' order.
    ''' </summary>
    Friend WithEvents L_ANOSU As System.Windows.Forms.Label
    ''' <summary>
    ''' Row values are read by column name through NULN, NULA and NULD with the clicked row index.
    ''' </summary>
    Friend WithEvents XGrid1 As eyaz.XGrid
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Does all of its work for one row: it resolves permissions, shows the action dialog and runs
    ''' the selected action before it disposes of the dialog.
    ''' </summary>
    Private Sub XGrid1_XGrid_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles XGrid1.XGrid_RowCellClick

        Dim TMPTBL As New DataTable

        Dim SQLSTR As String = ""

        Dim SATIR As Integer = 0

        ' These locals hold a copy of the clicked row. The database statements below use them,
        ' except where the row is read again through XGrid1.
        Dim a_sid As Long = 0
        Dim a_adi As String = ""
        Dim a_mik As Double = 0
        Dim a_mikdeg As Double = 0
        Dim a_adet As Double = 0
        Dim a_porsiyon As Double = 0
        Dim a_brf As Double = 0
        Dim a_mid As Long = 0
        Dim a_sira As Long = 0
        Dim a_not As String = ""

        Dim a_menuid As Long = 0

        Dim IptID As Boolean = False

        Dim IptUserID As Integer = 0
        Dim IptNedeniID As Integer = 0

        Dim IslemNo As Long = 0

        Dim ADSNO As Integer = 0
        Dim ADSBAS As Integer = 0

        Try
            ' If there is no current cell, the handler returns without doing anything.
            SATIR = XGrid1.CurrentCell.RowIndex
        Catch ex As Exception
            Exit Sub
        End Try

        Try
            a_sid = NULN(XGrid1, SATIR, "a_sid")
            a_adi = NULA(XGrid1, SATIR, "a_adi")
            a_mik = NULD(XGrid1, SATIR, "a_mik")
            ' a_mikdeg starts equal to a_mik. The delete path replaces it with the amount the user
            ' enters, and comparing it with a_mik chooses between a full and a partial delete.
            a_mikdeg = NULD(XGrid1, SATIR, "a_mik")
            a_adet = NULD(XGrid1, SATIR, "a_adet")
            a_porsiyon = NULD(XGrid1, SATIR, "a_porsiyon")
            a_brf = NULD(XGrid1, SATIR, "a_brf")
            a_mid = NULN(XGrid1, SATIR, "a_mid")
            a_sira = NULN(XGrid1, SATIR, "a_sira")
            a_not = NULA(XGrid1, SATIR, "a_not")

            a_menuid = NULN(XGrid1, SATIR, "a_menuid")
        Catch ex As Exception
            ' If any column cannot be read, the click is ignored.
            Exit Sub
        End Try

        ' A zero or negative portion becomes 1, so dividing the remaining quantity by it in the
        ' partial delete cannot divide by zero.
        If a_porsiyon <= 0.0 Then a_porsiyon = 1.0

        If a_menuid <> 0 Then
            ' Only the row whose a_sira equals its a_menuid can be removed, and removing it goes
            ' through SecmeliMenu_Sil. Any other item of the same menu shows a warning.
            If a_menuid <> a_sira Then
                MKUTU("Seçmeli Menü Ürünleri Değiştirilemez / Silinemez", "T", "Uyarı")
                Exit Sub
            End If
            SecmeliMenu_Sil(a_mid, a_sid, a_adi, a_mik, a_menuid)
            Exit Sub
        End If

        Dim frm As Islem = New Islem

        ' SON is cleared so that closing the dialog without a choice matches no Case and nothing
        ' is changed.
        frm.SON = ""

        frm.Label5.Text = a_adi
        frm.Label6.Text = a_mik & " / " & a_brf
        frm.Label7.Text = a_not

        ' Rows marked "*" get every button with no payment or permission check. All other rows go
        ' through the checks below.
        If NULA(XGrid1, SATIR, "a_yildiz") = "*" Then

            frm.BTN_SIL.Enabled = True
            frm.BTN_MIK_DEG.Enabled = True
            frm.BTN_OZ_DEG.Enabled = True
            frm.BTN_CIKIS.Enabled = True

        Else
            SQLSTR = ""
            ' Adds up the payments recorded for this table and order. If the sum is zero, the
            ' check is skipped.
            SQLSTR = "SELECT SUM(a_tutar) AS toplam"
            SQLSTR = SQLSTR & " FROM " & KUL.tfrm & "men_masa_tahsil"
            SQLSTR = SQLSTR & " WHERE(a_masid = " & Val(SMASA.Tag) & ") AND (a_master_id=" & Val(L_ANOSU.Text) & ")"
            TMPTBL = SQL_TABLO(SQLSTR, "T", False, False, False)
            If NULD(TMPTBL, 0, "toplam") <> 0 Then
                ' Edits are blocked once payments reach the displayed total. For example, payments
                ' of 50 against a total of 50 block, while 30 against 50 allow.
                If NULD(TMPTBL, 0, "toplam") >= Val(V_SIL(Label15.Text)) Then
                    MKUTU("Ödeme İşlemleri Silinmeden Ürünler Silinemez / Düzeltilemez", "T", "Uyarı")
                    XGrid1.Focus()
                    Exit Sub
                End If
            End If

            ' Reads the current user's rights. "Hayır" in a_iptal disables delete and "Hayır" in
            ' a_mikdegis disables quantity change. Any other value enables them.
            SQLSTR = "SELECT a_userid, a_iptal, a_mikdegis"
            SQLSTR = SQLSTR & " FROM " & KUL.tfrm & "men_yetki_user"
            SQLSTR = SQLSTR & " WHERE(a_userid = " & Val(KUL.KOD) & ")"

            TMPTBL = SQL_TABLO(SQLSTR, "T", False, False, False)

            If NULA(TMPTBL, 0, "a_iptal") = "Hayır" Then
                frm.BTN_SIL.Enabled = False
            Else
                frm.BTN_SIL.Enabled = True
            End If

            If NULA(TMPTBL, 0, "a_mikdegis") = "Hayır" Then
                frm.BTN_MIK_DEG.Enabled = False
            Else
                frm.BTN_MIK_DEG.Enabled = True
            End If

            ' The feature button is enabled only for rows marked "*".
            frm.BTN_OZ_DEG.Enabled = False
            frm.BTN_CIKIS.Enabled = True

        End If

        ' Shows the dialog modally. The dialog reports the chosen action through frm.SON.
        frm.ShowDialog()

        Select Case frm.SON

            Case "SİL"

                ' When the row's stock id equals ServisID, the row is deleted at once and the
                ' order is redrawn. No amount is asked and nothing is logged to men_silinen.
                If ServisID = NULN(XGrid1, SATIR, "a_sid") Then
                    SQLSTR = ""
                    SQLSTR = "DELETE FROM " & KUL.tfrm & "men_adisyon"
                    SQLSTR = SQLSTR & " WHERE (a_mid = " & a_mid & ") AND (a_sira = " & a_sira & ") AND a_master_id=" & Val(L_ANOSU.Text)
                    SQL_KOS(SQLSTR, False)
                    Masa_Adisyon(a_mid, Val(L_ANOSU.Text))
                    frm.Dispose()
                    Exit Sub
                End If

                ' Rows that are not marked "*" need an amount, an authorization and a log entry
                ' before they are removed. Rows marked "*" are deleted directly in the Else
                ' branch.
                If NULA(XGrid1, SATIR, "a_yildiz") <> "*" Then

                    Dim frm2 As Miktar = New Miktar

                    frm2.GForm = "SIL"

                    frm2.T_Miktar.Text = a_mik

                    frm2.Text = "Ürün Miktarını Sil."

                    frm2.ShowDialog()

                    ' Read before SON is checked. The value is used only when the dialog was
                    ' confirmed.
                    a_mikdeg = Val(frm2.T_Miktar.Text)

                    If frm2.SON = "ONAY" Then

                        ' An amount larger than the row's quantity is refused. For example,
                        ' deleting 4 when the row holds 3 stops here.
                        If a_mikdeg > a_mik Then
                            MKUTU("Silinmek istenilen miktar varolandan büyük olamaz.", "T", "Uyarı")
                            frm2.Dispose()
                            frm.Dispose()
                            Exit Sub
                        End If

                        Dim tmpfrm As Urun_Iptal

                        tmpfrm = New Urun_Iptal
                        ' Urun_Iptal returns whether the cancellation was approved, who approved
                        ' it and the reason id. These are stored in the log row.
                        tmpfrm.ShowDialog()
                        IptID = tmpfrm.DURUM
                        IptUserID = tmpfrm.USER_ID
                        IptNedeniID = tmpfrm.IPTAL_ID
                        tmpfrm.Dispose()

                        If IptID = True Then
                            ' IslemNo becomes the men_silinen a_id and is also passed to the
                            ' template print so that it can find this record.
                            IslemNo = Max_Bul(2)
                            SQLSTR = ""
                            SQLSTR = "SELECT a_id, a_durum, a_adsnosu, a_adsbas"
                            SQLSTR = SQLSTR & " FROM " & KUL.tfrm & "men_masa"
                            SQLSTR = SQLSTR & " WHERE(a_id = " & Val(SMASA.Tag) & ")"
                            TMPTBL = SQL_TABLO(SQLSTR, "VERI", False, False, False)
                            ' The table's a_adsnosu and a_adsbas are copied into the log as a_adno
                            ' and a_adsyaz.
                            ADSNO = NULN(TMPTBL, 0, "a_adsnosu")
                            ADSBAS = NULN(TMPTBL, 0, "a_adsbas")
                        Else
                            frm2.Dispose()
                            frm.Dispose()
                            Exit Sub
                        End If

                        Dim TBLFD As DataTable
                        Dim SQLFD As String
                        Dim MUTFAK As Long

                        TBLFD = New DataTable
                        SQLFD = ""
                        MUTFAK = 0

                        SQLSTR = ""

                        ' Looks for a print template of type 92 described as 'IPTAL'. If none is
                        ' found, the plain kitchen cancellation print is used.
                        SQLSTR = "SELECT a_kid, a_tur, a_sql, a_aciklama, a_ondeger, a_yazdosya"
                        SQLSTR = SQLSTR & " FROM " & KUL.tfrm & "fisdizmas"
                        SQLSTR = SQLSTR & " WHERE(a_tur =92) AND a_aciklama=N'IPTAL'"

                        TBLFD = SQL_TABLO(SQLSTR, "T", False, False, False)


                        ' A full delete logs the row's own quantity, price and amount, and then
                        ' removes the row.
                        If a_mikdeg = a_mik Then

                            SQLSTR = "INSERT INTO " & KUL.tfrm & "men_silinen (a_id, a_sirax, a_adno, a_cid, a_mid, a_sira, a_sid, a_mik, a_brf, a_tut, "
                            SQLSTR = SQLSTR & " a_not, a_tarih, a_saat, a_userid, a_sebepid, a_subeid, a_adsyaz, a_master_id)"
                            SQLSTR = SQLSTR & " VALUES "
                            SQLSTR = SQLSTR & " ( "
                            SQLSTR = SQLSTR & " " & IslemNo & ", "
                            ' The grid row index is stored as a_sirax.
                            SQLSTR = SQLSTR & " " & SATIR & ", "
                            ' ADSNO is written as a quoted literal, unlike the other numeric
                            ' values.
                            SQLSTR = SQLSTR & " '" & ADSNO & "', "
                            SQLSTR = SQLSTR & " " & Val(Label2.Tag) & ", "
                            SQLSTR = SQLSTR & " " & Val(SMASA.Tag) & ", "
                            SQLSTR = SQLSTR & " " & NULN(XGrid1, SATIR, "a_sira") & ", "
                            SQLSTR = SQLSTR & " " & NULN(XGrid1, SATIR, "a_sid") & ", "
                            SQLSTR = SQLSTR & " " & NULD(XGrid1, SATIR, "a_mik") & ", "
                            SQLSTR = SQLSTR & " " & NULD(XGrid1, SATIR, "a_brf") & ", "
                            SQLSTR = SQLSTR & " " & NULD(XGrid1, SATIR, "a_tut") & ", "
                            ' Single quotes in the note are doubled so the string literal stays
                            ' intact.
                            SQLSTR = SQLSTR & " '" & Replace(NULA(XGrid1, SATIR, "a_not"), "'", "''") & "', "
                            SQLSTR = SQLSTR & " '" & TTAR.TR2UK(TTAR.TARIH()) & "', "
                            ' a_saat stores the date followed by the short time, while a_tarih
                            ' stores only the date.
                            SQLSTR = SQLSTR & " '" & TTAR.TR2UK(TTAR.TARIH()) & " " & Now.ToShortTimeString & "', "
                            SQLSTR = SQLSTR & " " & IptUserID & ", "
                            SQLSTR = SQLSTR & " " & IptNedeniID & " ,"
                            SQLSTR = SQLSTR & " " & Val(ComboBox4.SelectedValue) & " ,"
                            SQLSTR = SQLSTR & " " & ADSBAS & " ,"
                            SQLSTR = SQLSTR & " " & Val(L_ANOSU.Text) & " "
                            SQLSTR = SQLSTR & " ) "


                            ' The print and the delete run only when the log insert succeeds, so
                            ' if the insert fails the row is left in place.
                            If SQL_KOS(SQLSTR, False) Then
                                If TBLFD.Rows.Count = 0 Then
                                    Mutfak_Yazdir_Iptal(a_mid, a_sid, a_adi, a_mikdeg, Val(L_ANOSU.Text))

                                Else
                                    Mutfak_Yazdir_Iptal_Matbu(NULN(TBLFD, 0, "a_kid"), NULA(TBLFD, 0, "a_sql"), a_mid, IslemNo, Val(L_ANOSU.Text))

                                End If

                                SQLSTR = ""
                                SQLSTR = "DELETE FROM " & KUL.tfrm & "men_adisyon"
                                SQLSTR = SQLSTR & " WHERE (a_mid = " & a_mid & ") AND (a_sira = " & a_sira & ") AND a_master_id=" & Val(L_ANOSU.Text)
                                SQL_KOS(SQLSTR, False)
                            End If

                        End If

                        ' A partial delete logs only the removed part. For example, removing 1 of
                        ' 3 at a price of 10 logs a_mik 1 and a_tut 10.
                        If a_mikdeg < a_mik Then

                            SQLSTR = "INSERT INTO " & KUL.tfrm & "men_silinen "
                            SQLSTR = SQLSTR & " (a_id, a_sirax, a_adno, a_cid, a_mid, a_sira, a_sid, a_mik, a_brf, a_tut,"
                            SQLSTR = SQLSTR & "  a_not, a_tarih, a_saat, a_userid, a_sebepid,a_subeid,a_adsyaz, a_master_id)"
                            SQLSTR = SQLSTR & " VALUES "
                            SQLSTR = SQLSTR & " ( "
                            SQLSTR = SQLSTR & " " & IslemNo & ", "
                            SQLSTR = SQLSTR & " " & SATIR & ", "
                            SQLSTR = SQLSTR & " '" & ADSNO & "', "
                            SQLSTR = SQLSTR & " " & Val(Label2.Tag) & ", "
                            SQLSTR = SQLSTR & " " & Val(SMASA.Tag) & ", "
                            SQLSTR = SQLSTR & " " & NULN(XGrid1, SATIR, "a_sira") & ", "
                            SQLSTR = SQLSTR & " " & NULN(XGrid1, SATIR, "a_sid") & ", "
                            SQLSTR = SQLSTR & " " & a_mikdeg & ", "
                            SQLSTR = SQLSTR & " " & a_brf & ", "
                            ' The logged amount is the removed quantity times the unit price, not
                            ' the row's stored a_tut.
                            SQLSTR = SQLSTR & " " & a_mikdeg * a_brf & ", "
                            SQLSTR = SQLSTR & " '" & Replace(NULA(XGrid1, SATIR, "a_not"), "'", "''") & "', "
                            SQLSTR = SQLSTR & " '" & TTAR.TR2UK(TTAR.TARIH()) & "', "
                            SQLSTR = SQLSTR & " '" & TTAR.TR2UK(TTAR.TARIH()) & " " & Now.ToShortTimeString & "', "
                            SQLSTR = SQLSTR & " " & IptUserID & ", "
                            SQLSTR = SQLSTR & " " & IptNedeniID & " ,"
                            SQLSTR = SQLSTR & " " & Val(ComboBox4.SelectedValue) & " ,"
                            SQLSTR = SQLSTR & " " & ADSBAS & " ,"
                            SQLSTR = SQLSTR & " " & Val(L_ANOSU.Text) & " "
                            SQLSTR = SQLSTR & " ) "


                            If SQL_KOS(SQLSTR, False) Then
                                If TBLFD.Rows.Count = 0 Then
                                    Mutfak_Yazdir_Iptal(a_mid, a_sid, a_adi, a_mikdeg, Val(L_ANOSU.Text))
                                Else
                                    Mutfak_Yazdir_Iptal_Matbu(NULN(TBLFD, 0, "a_kid"), NULA(TBLFD, 0, "a_sql"), a_mid, IslemNo, Val(L_ANOSU.Text))
                                End If

                                ' Reduces the row to what remains. For example, with 3, 1 removed,
                                ' price 10 and portion 1.5, the row gets a_mik 2, a_adet about
                                ' 1.333 and a_tut 20.
                                SQLSTR = "UPDATE " & KUL.tfrm & "men_adisyon "
                                SQLSTR = SQLSTR & " SET "
                                SQLSTR = SQLSTR & " a_mik = " & a_mik - a_mikdeg & ", "
                                SQLSTR = SQLSTR & " a_adet = " & (a_mik - a_mikdeg) / a_porsiyon & ", "
                                SQLSTR = SQLSTR & " a_tut = " & (a_mik - a_mikdeg) * a_brf & " "
                                SQLSTR = SQLSTR & " WHERE "
                                SQLSTR = SQLSTR & " a_mid  = " & a_mid & " AND "
                                SQLSTR = SQLSTR & " a_sira = " & a_sira & " AND "
                                SQLSTR = SQLSTR & " a_master_id=" & Val(L_ANOSU.Text)
                                SQL_KOS(SQLSTR, False)
                            End If

                        End If

                        ' Runs after a confirmed delete of either kind, followed by Masa_Adisyon.
                        ' Choosing exit in the amount dialog does neither.
                        Iskonto_Duzelt(a_mid, a_sira, Val(L_ANOSU.Text))
                        Masa_Adisyon(a_mid, Val(L_ANOSU.Text))

                    End If

                    If frm2.SON = "ÇIKIŞ" Then
                    End If

                    frm2.Dispose()

                Else

                    ' Rows marked "*" are removed without a log entry or a print.
                    SQLSTR = ""
                    SQLSTR = "DELETE FROM " & KUL.tfrm & "men_adisyon"
                    SQLSTR = SQLSTR & " WHERE (a_mid = " & a_mid & ") AND (a_sira = " & a_sira & ") AND a_master_id=" & Val(L_ANOSU.Text)
                    SQL_KOS(SQLSTR, False)
                    Masa_Adisyon(a_mid, Val(L_ANOSU.Text))

                End If


            Case "MİKTAR"


                Dim frm2 As Miktar = New Miktar
                Dim a_mikdeg_1 As Double
                Dim DT_MIK As DataTable

                ' Gives the dialog the order, stock, table and row ids so that it can work with
                ' this exact row.
                frm2.GForm = "MIKTAR"

                frm2.ADS_ID = Val(L_ANOSU.Text)
                frm2.ADS_STOK_ID = a_sid
                frm2.ADS_MASA_ID = Val(SMASA.Tag)
                frm2.ADS_MASA_SIRA = a_sira

                ' The current unit count is kept so that the portion size can be derived again
                ' from the new quantity.
                a_mikdeg_1 = a_adet

                frm2.T_Miktar.Text = a_mik
                frm2.T_Fiyat.Text = a_brf

                frm2.Text = "Ürün Miktarını Değiştir."

                frm2.ShowDialog()

                ' These conversions run only when the dialog was confirmed.
                If frm2.SON = "ONAY" Then
                    a_mik = Convert.ToDouble(frm2.T_Miktar.Text)
                    a_brf = Convert.ToDouble(frm2.T_Fiyat.Text)
                End If

                ' Runs on every outcome, but only the confirmed branch writes the result. Because
                ' Double is used, an a_adet of 0 gives Infinity or NaN here instead of an
                ' exception.
                a_porsiyon = a_mik / a_mikdeg_1

                If frm2.SON = "ONAY" Then


                    ' The stored quantity is read before the update so that the log can keep both
                    ' the old value (a_emik) and the new value (a_ymik).
                    DT_MIK = New DataTable
                    SQLSTR = "SELECT a_mik "
                    SQLSTR = SQLSTR & " FROM  " & KUL.tfrm & "men_adisyon "
                    SQLSTR = SQLSTR & " WHERE "
                    SQLSTR = SQLSTR & " a_mid  = " & a_mid & " AND "
                    SQLSTR = SQLSTR & " a_sira = " & a_sira & " "
                    DT_MIK = SQL_TABLO(SQLSTR, "T", False, False, False)

                    SQLSTR = ""
                    SQLSTR = "INSERT INTO " & KUL.tfrm & "men_mikdeg (a_tarih, a_saat, a_userid, a_adsm_id, a_mid, a_sira, a_sid, a_emik, a_ymik)"
                    SQLSTR = SQLSTR & " VALUES "
                    SQLSTR = SQLSTR & " ( "
                    SQLSTR = SQLSTR & " N'" & TTAR.TR2UK(TTAR.TARIH()) & "' ,"
                    SQLSTR = SQLSTR & " N'" & Now.ToShortTimeString & "' ,"
                    SQLSTR = SQLSTR & " " & Val(KUL.KOD) & " ,"
                    SQLSTR = SQLSTR & " " & Val(L_ANOSU.Text) & " ,"
                    SQLSTR = SQLSTR & " " & a_mid & " ,"
                    SQLSTR = SQLSTR & " " & a_sira & " ,"
                    SQLSTR = SQLSTR & " " & a_sid & " ,"
                    SQLSTR = SQLSTR & " " & NULD(DT_MIK, 0, "a_mik") & " ,"
                    SQLSTR = SQLSTR & " " & a_mik & " "
                    SQLSTR = SQLSTR & " ) "
                    ' This log insert uses SQL_KOS_2005 with B_SQL, while the other statements use
                    ' SQL_KOS.
                    SQL_KOS_2005(B_SQL, SQLSTR, False)

                    SQLSTR = "UPDATE " & KUL.tfrm & "men_adisyon "
                    SQLSTR = SQLSTR & " SET "
                    SQLSTR = SQLSTR & " a_mik = " & a_mik & ", "
                    ' a_mik / a_porsiyon gives back the old unit count, so the count stays the
                    ' same and the portion size changes. For example, going from 3 with a count of
                    ' 2 to 4.5 gives a portion of 2.25 and a count of 2.
                    SQLSTR = SQLSTR & " a_adet = " & a_mik / a_porsiyon & ", "
                    SQLSTR = SQLSTR & " a_porsiyon = " & a_porsiyon & ", "
                    SQLSTR = SQLSTR & " a_brf = " & a_brf & ", "
                    SQLSTR = SQLSTR & " a_tut = " & a_mik * a_brf & " ,"
                    ' A confirmed quantity or price change sets a_satdurum back to 0, which clears
                    ' an earlier 1 or 2.
                    SQLSTR = SQLSTR & " a_satdurum = 0  "
                    SQLSTR = SQLSTR & " WHERE "
                    SQLSTR = SQLSTR & " a_mid  = " & a_mid & " AND "
                    SQLSTR = SQLSTR & " a_sira = " & a_sira & " "
                    SQL_KOS(SQLSTR, False)
                End If

                ' IKRAM and BEDELSIZ both set the price and amount to zero. They differ only in
                ' a_satdurum, which is 2 for IKRAM and 1 for BEDELSIZ.
                If frm2.SON = "IKRAM" Then

                    SQLSTR = "UPDATE " & KUL.tfrm & "men_adisyon "
                    SQLSTR = SQLSTR & " SET "
                    SQLSTR = SQLSTR & " a_brf      = 0, "
                    SQLSTR = SQLSTR & " a_tut      = 0, "
                    SQLSTR = SQLSTR & " a_satdurum = 2  "
                    SQLSTR = SQLSTR & " WHERE "
                    SQLSTR = SQLSTR & " a_mid  = " & a_mid & " AND "
                    SQLSTR = SQLSTR & " a_sira = " & a_sira & " "
                    SQL_KOS(SQLSTR, False)

                End If

                If frm2.SON = "BEDELSIZ" Then

                    SQLSTR = "UPDATE " & KUL.tfrm & "men_adisyon "
                    SQLSTR = SQLSTR & " SET "
                    SQLSTR = SQLSTR & " a_brf      = 0, "
                    SQLSTR = SQLSTR & " a_tut      = 0, "
                    SQLSTR = SQLSTR & " a_satdurum = 1  "
                    SQLSTR = SQLSTR & " WHERE "
                    SQLSTR = SQLSTR & " a_mid  = " & a_mid & " AND "
                    SQLSTR = SQLSTR & " a_sira = " & a_sira & " "
                    SQL_KOS(SQLSTR, False)

                End If

                If frm2.SON = "ÇIKIŞ" Then
                End If

                ' Runs for every outcome of the quantity dialog, exit included.
                Iskonto_Duzelt(a_mid, a_sira, Val(L_ANOSU.Text))
                Masa_Adisyon(a_mid, Val(L_ANOSU.Text))

                frm2.Dispose()


            Case "ÖZELLİK"

                SQLSTR = ""
                ' If the product has no detail rows, the dialog's keyboard button is shown so that
                ' a note can be typed freely.
                SQLSTR = "SELECT a_sid, a_not"
                SQLSTR = SQLSTR & " FROM " & KUL.tfrm & "men_urundetay"
                SQLSTR = SQLSTR & " WHERE(a_sid = " & a_sid & ")"
                TMPTBL = SQL_TABLO(SQLSTR, "DET", False, False, False)

                Dim frm2 As New Ozellik

                If TMPTBL.Rows.Count = 0 Then
                    frm2.ButList1.Btn_Klavye21.Visible = True
                End If
                frm2.Label1.Text = a_adi
                frm2.Label1.Tag = a_sid
                frm2.ButList1.TextBox1.Text = a_not
                frm2.ShowDialog()
                ' The edited note is read back after the dialog closes and is always written to
                ' the row, even if it did not change.
                a_not = frm2.ButList1.TextBox1.Text

                frm2.Dispose()

                SQLSTR = "UPDATE " & KUL.tfrm & "men_adisyon "
                SQLSTR = SQLSTR & " SET "
                SQLSTR = SQLSTR & " a_not = '" & Replace(a_not, "'", "''") & "'"
                SQLSTR = SQLSTR & " WHERE "
                SQLSTR = SQLSTR & " a_mid  = " & a_mid & " AND "
                SQLSTR = SQLSTR & " a_sira = " & a_sira & " "
                SQL_KOS(SQLSTR, False)
                Masa_Adisyon(a_mid, Val(L_ANOSU.Text))

            Case "ÇIK"

        End Select

        ' Every path that reaches the end of the handler disposes of the action dialog here. The
        ' early exits dispose of it themselves.
        frm.Dispose()

    End Sub
End Class
