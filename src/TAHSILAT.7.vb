' Settles a restaurant table's bill on the payment form and posts production stock movements. Two
' buttons settle the bill lines listed in DGV2, one as a closed payment and one as an open-account
' payment. Each runs its checks first: the demo record limit, the installment rate setup or the
' user's open-account permission, and a chosen account. It then writes in a fixed order: the
' optional printout, uretim_emri, the points correction, EVRAK_EKLE and finally ADISYON_BITIR,
' which reduces the bill and reloads the payable list. STOK_ISLE turns a recipe into a type-52
' material consumption document and a type-51 product entry document in one depot, with the
' consumed cost carried into the entry document.
Imports eyaz
Partial Public Class tahsilat
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes from the table's bill what each line listed in DGV2 paid, matched by a_sira, and
    ''' deletes the lines that have nothing left. Each result is ignored, so a failed delete leaves
    ''' that line on the bill. ADBOL then advances by one and the payable list is reloaded.
    ''' </summary>
    Sub ADISYON_BITIR()

        Dim SQ1 As String = "" : Dim YDT As System.Data.DataTable = New System.Data.DataTable
        ' Each DGV2 row is one bill line being paid, and a_sira picks that line within the table's
        ' bill MAID, so the update and the delete touch only that line.
        For Z As Integer = 0 To DGV2.RowCount - 1
            ' Both quantity and amount are reduced, so a partial payment leaves the rest on the
            ' bill. For example, a line at a_mik 3, a_tut 30 that is paid for 1 and 10 keeps 2 and
            ' 20. CDbl and CLng throw on a cell that is not numeric.
            SQL_KOS("UPDATE " & KUL.tfrm & "men_adisyon SET a_mik = a_mik - @mik, a_tut = a_tut - @tut WHERE a_mid = @m AND a_sira = @s", New Dictionary(Of String, Object) From {
                    {"@mik", CDbl(DGV2.Item("a_mik", Z).Value)}, {"@tut", CDbl(DGV2.Item("a_tut", Z).Value)}, {"@m", MAID}, {"@s", CLng(DGV2.Item("a_sira", Z).Value)}})
            ' The delete runs after the update so that it sees the reduced quantity. A line paid 3
            ' of 3 drops to 0 and is removed, while 1 of 3 stays.
            SQ1 = "" : SQ1 = "DELETE FROM " & KUL.tfrm & "men_adisyon"
            SQ1 = SQ1 & " WHERE(a_mid = " & Me.MAID & ") AND (a_sira = " & DGV2.Item("a_sira", Z).Value & ") AND (a_mik <= 0)"
            If SQL_KOS(SQ1) = True Then

            End If
        Next
        ADBOL += 1
        odenecek_yukle("-1")
    End Sub
    ''' <summary>
    ''' Settles the listed lines as a closed sale. Every check below exits before anything is
    ''' written, so a failed check leaves the bill as it was.
    ''' </summary>
    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        If DGV2.RowCount = 0 Then Exit Sub ' EVRAK_EKLE needs a line in the group
        Dim SQ1 As String = "" : Dim TAB_YETKI As System.Data.DataTable = New System.Data.DataTable
        Dim MSAB As System.Data.DataTable = New System.Data.DataTable
        ' The demo limit counts a_gc in stkhmas and blocks only when the count is above 10, so at
        ' exactly 10 one more settlement still passes.
        If demo_mod = True Then
            SQ1 = "" : SQ1 = "SELECT COUNT(a_gc) AS adet "
            SQ1 = SQ1 & " FROM " & KUL.tper & "stkhmas"
            TAB_YETKI = SQL_TABLO(SQ1)
            If NULN(TAB_YETKI, 0, "adet") > 10 Then
                MKUTU("Sistem Demo Modunda Çalışıyor 10 dan fazla kayıt eklenemez.", "T", "Demo") : Exit Sub
            End If
        End If

        ' An installment card payment needs a bankatakor row for the bank in ComboBox3 and the
        ' count in TextBox23. Val takes the leading number of each text, so an empty count is
        ' looked up as 0.
        If ComboBox9.Text = "KREDİ KARTI TAKSİT" Then
            SQ1 = "" : SQ1 = "Select a_oran"
            SQ1 = SQ1 & " FROM " & KUL.tfrm & "bankatakor"
            SQ1 = SQ1 & " WHERE (a_bankaid = " & Val(ComboBox3.Text) & ") AND (a_taksay = " & Val(TextBox23.Text) & ")"
            TAB_YETKI = SQL_TABLO(SQ1)
            ' There are two failure cases with their own messages: a row whose rate is empty, and
            ' no row at all. Here the count is kept on failure, while the LostFocus handler clears
            ' it.
            If TAB_YETKI.Rows.Count > 0 Then
                If NULA(TAB_YETKI, 0, "a_oran") = "" Then
                    MKUTU("Girdiğiniz Taksit Sayısının Oranı Tanıtılmamış!!!Lütfen Oranı Tanıtınız.", "T", "Dikkat!!!")
                    TextBox23.Focus()
                    Exit Sub
                End If
            Else
                MKUTU("Girdiğiniz Taksit Sayısınız Oranı Tanıtılmamış!!!Taksit Sayısı veya Oranları Kontrol Ediniz", "T", "Dikkat!!!")
                TextBox23.Focus()
                Exit Sub
            End If
        End If
        ' A CID of 0 means no account is chosen. This is checked after the demo and rate checks,
        ' so their messages come first.
        If CID = 0 Then
            MKUTU("Lütfen bir cari hesap seçiniz!!!", "T", "Dikkat") : PictureBox3.Focus() : Exit Sub
        End If

        ' When CheckBox1 is ticked, the bill is printed with the table's name and branch from
        ' men_masa before any line is removed. Then a_yildiz is blanked on every line of the
        ' table's bill, not only on the lines being paid.
        If CheckBox1.Checked = True Then
            SQ1 = "" : SQ1 = "SELECT a_id, a_kod, a_adi, a_sube "
            SQ1 = SQ1 & " FROM " & KUL.tfrm & "men_masa"
            SQ1 = SQ1 & " WHERE a_id = " & MAID & ""
            MSAB = SQL_TABLO(SQ1, "masa")
            Adisyon_Yazdir(Me.Label8.Text, CID, NULA(MSAB, 0, "a_adi"), MAID, FIS_NO, "P", NULN(MSAB, 0, "a_sube"), False, "", Val(L_ANOSU.Text), "")
            SQ1 = "" : SQ1 = "UPDATE " & KUL.tfrm & "men_adisyon"
            SQ1 = SQ1 & " SET "
            SQ1 = SQ1 & " a_yildiz = ''"
            SQ1 = SQ1 & " WHERE (a_mid = " & MAID & ")"
            SQL_KOS(SQ1)
        End If

        ' These steps run before ADISYON_BITIR because that call changes the table's bill rows and
        ' ends by reloading the payable list.
        uretim_emri()
        ' Points are corrected only when PUAN is set, and the status passed is "Kapalı", the same
        ' as for the document.
        If PUAN = True Then
            PUAN_DUZELT("Kapalı")
        End If
        EVRAK_EKLE(1, "Kapalı")
        ADISYON_BITIR()
        PUAN_GOSTER()
        ' SONUC becomes True only when DGV1 is empty after the reload, meaning nothing is left to
        ' pay. In that case the form is hidden rather than disposed.
        If DGV1.Rows.Count > 0 Then
            SONUC = False
        Else
            SONUC = True
        End If
        If DGV1.Rows.Count <= 0 Then
            Me.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' TextBox23 means different things depending on Label46's caption: an installment count or a
    ''' points amount to spend. An empty entry skips all checks.
    ''' </summary>
    Private Sub TextBox23_LostFocus(sender As System.Object, e As System.EventArgs) Handles TextBox23.LostFocus
        If TextBox23.Text = "" Then
            Exit Sub
        End If
        ' This is the same rate lookup as the closed settlement, but on failure the count is also
        ' cleared, so an undefined installment count is not kept in the box.
        If Label46.Text = "Taksit Sayısı" Then
            Dim SQ1 As String = ""
            SQ1 = "" : SQ1 = "Select a_oran"
            SQ1 = SQ1 & " FROM " & KUL.tfrm & "bankatakor"
            SQ1 = SQ1 & " WHERE (a_bankaid = " & Val(ComboBox3.Text) & ") AND (a_taksay = " & Val(TextBox23.Text) & ")"
            Dim TAB_YETKI As System.Data.DataTable = SQL_TABLO(SQ1)
            If TAB_YETKI.Rows.Count > 0 Then
                If NULA(TAB_YETKI, 0, "a_oran") = "" Then
                    MKUTU("Girdiğiniz Taksit Sayısınız Oranı Tanıtılmamış!!!Lütfen Oranı Tanıtınız.", "T", "Dikkat!!!")
                    TextBox23.Text = ""
                    TextBox23.Focus()
                    Exit Sub
                End If
            Else
                MKUTU("Girdiğiniz Taksit Sayısınız Oranı Tanıtılmamış!!!Taksit Sayısı veya Oranları Kontrol Ediniz", "T", "Dikkat!!!")
                TextBox23.Text = ""
                TextBox23.Focus()
                Exit Sub
            End If
        End If
        ' The points checks run in order: the amount may not exceed the available points in
        ' Label57, may not be zero, and may not exceed the purchase amount in Label8.Tag.
        If Label46.Text = "Harcanan Puan YTL" Then
            If Val(TextBox23.Text) > Val(Label57.Text) Then
                MKUTU("Harcanak Puan toplam puandan büyük olamaz.", "T", "Dikkat") : TextBox23.Focus() : Exit Sub
            End If
            If Val(TextBox23.Text) = 0 Then
                MKUTU("Harcanacak Puan YTL girilmemiş lütfen giriş yapınız.", "T", "Dikkat!!") : TextBox23.Focus() : Exit Sub
            End If

            If Val(TextBox23.Text) > Val(Label8.Tag) Then
                MKUTU("Harcanacak Puan YTL Alış veriş tutarından büyük olamaz.", "T", "Dikkat!!") : TextBox23.Focus() : Exit Sub
            End If
            ' The rest is left for the other payment method. For example, with Label57 at 50,
            ' Label8.Tag at 120 and an entry of 30, all checks pass and TextBox25 becomes 90.
            TextBox25.Text = Val(Label8.Tag) - Val(TextBox23.Text)
        End If
    End Sub
    ''' <summary>
    ''' Confirms the payment split panel. It checks the installment count for each payment combo and
    ''' the points rules, and it hides GroupBox4 only when all of them pass.
    ''' </summary>
    Private Sub Button11_Click(sender As System.Object, e As System.EventArgs) Handles Button11.Click
        If ComboBox9.Text = "KREDİ KARTI TAKSİT" Then
            If TextBox23.Text = "" Then
                MKUTU("Taksitli Seçim Yapılmış.Lütfen Taksit Sayısı Giriniz", "T", "Dikkat") : TextBox23.Focus() : Exit Sub
            End If
        End If
        If ComboBox15.Text = "KREDİ KARTI TAKSİT" Then
            If TextBox27.Text = "" Then
                MKUTU("Taksitli Seçim Yapılmış.Lütfen Taksit Sayısı Giriniz", "T", "Dikkat!") : TextBox27.Focus() : Exit Sub
            End If
        End If

        ' Points may pay at most one of the two parts, so choosing them for both is refused.
        If ComboBox9.Text = "PUAN İLE ÖDEME" And ComboBox15.Text = "PUAN İLE ÖDEME" Then
            MKUTU("Ödeme türü puan ile ödeme seçilmiş ise kalan tutar için puan ile ödeme seçilemez.", "T", "Dikkat") : ComboBox15.Focus() : Exit Sub
        End If

        ' The LostFocus handler can only warn, so the same points rules are repeated here, where
        ' failing keeps the panel open.
        If ComboBox9.Text = "PUAN İLE ÖDEME" Then
            If Val(TextBox23.Text) > Val(Label57.Text) Then
                MKUTU("Harcanak Puan toplam puandan büyük olamaz.", "T", "Dikkat") : TextBox23.Focus() : Exit Sub
            End If
            If Val(TextBox23.Text) = 0 Then
                MKUTU("Harcanacak Puan YTL girilmemiş lütfen giriş yapınız.", "T", "Dikkat") : TextBox23.Focus() : Exit Sub
            End If
            If Val(TextBox23.Text) > Val(Label8.Tag) Then
                MKUTU("Harcanacak Puan YTL Alış veriş tutarından büyük olamaz.", "T", "Dikkat") : TextBox23.Focus() : Exit Sub
            End If
        End If
        GroupBox4.Visible = False
    End Sub
    ''' <summary>
    ''' ComboBox15_1 follows ComboBox15 by index. Cash fills the cash register list and preselects
    ''' KUL.ID_KASA, and any other method fills the bank list with KUL.ID_BANKA. ComboBox16_1 is set
    ''' by text and its index is copied to ComboBox16, so the two lists stay aligned by position.
    ''' </summary>
    Private Sub ComboBox15_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox15.SelectedIndexChanged
        ComboBox15_1.SelectedIndex = ComboBox15.SelectedIndex
        If ComboBox15.Text = "NAKİT" Then
            Label69.Text = "Kasa" : kasa_doldur() : ComboBox16_1.Text = KUL.ID_KASA : ComboBox16.SelectedIndex = ComboBox16_1.SelectedIndex
        Else
            Label69.Text = "Banka" : banka_doldur() : ComboBox16_1.Text = KUL.ID_BANKA : ComboBox16.SelectedIndex = ComboBox16_1.SelectedIndex
        End If
        ' The installment count is shown only for installment payments. Hiding it also clears it,
        ' so Button11 never checks an old count.
        If ComboBox15.Text = "KREDİ KARTI TAKSİT" Then
            Label70.Visible = True : TextBox27.Visible = True
        Else
            Label70.Visible = False : TextBox27.Text = "" : TextBox27.Visible = False
        End If
        ' Points are not kept as the second payment method, and the selection falls back to NAKİT.
        If ComboBox15.Text = "PUAN İLE ÖDEME" Then ComboBox15.Text = "NAKİT"
    End Sub
    ''' <summary>
    ''' Keeps ComboBox16_1 on the same position as ComboBox16, as the payment method handler
    ''' expects.
    ''' </summary>
    Private Sub ComboBox16_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox16.SelectedIndexChanged
        ComboBox16_1.SelectedIndex = ComboBox16.SelectedIndex

    End Sub
    ''' <summary>
    ''' Settles the listed lines on open account. It follows the same flow as the closed settlement,
    ''' but it first requires the user's a_acikhesap permission to read "Evet", and it has no
    ''' installment rate check.
    ''' </summary>
    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles Button5.Click
        If DGV2.RowCount = 0 Then Exit Sub ' EVRAK_EKLE needs a line in the group
        Dim SQ1 As String = "" : Dim TAB_YETKI As System.Data.DataTable = New System.Data.DataTable
        Dim MSAB As System.Data.DataTable = New System.Data.DataTable
        SQ1 = "SELECT a_userid, a_acikhesap"
        SQ1 = SQ1 & " FROM " & KUL.tfrm & "men_yetki_user"
        SQ1 = SQ1 & " WHERE(a_userid = " & Val(KUL.KOD) & ")"
        TAB_YETKI = SQL_TABLO(SQ1, "T")
        If NULA(TAB_YETKI, 0, "a_acikhesap") = "Evet" Then
        Else
            MKUTU("Açık Hesap Kapatma Yetkiniz Yok.", "T", "Uyarı") : Exit Sub
        End If

        If demo_mod = True Then
            SQ1 = "" : SQ1 = "SELECT COUNT(a_gc) AS adet "
            SQ1 = SQ1 & " FROM " & KUL.tper & "stkhmas"
            TAB_YETKI = SQL_TABLO(SQ1)
            If NULN(TAB_YETKI, 0, "adet") > 10 Then
                MKUTU("Sistem Demo Modunda Çalışıyor 10 dan fazla kayıt eklenemez.", "T", "Demo") : Exit Sub
            End If
        End If
        If CID = 0 Then
            MKUTU("Lütfen bir cari hesap seçiniz!!!", "T", "Dikkat") : PictureBox3.Focus() : Exit Sub
        End If
        If CheckBox1.Checked = True Then
            SQ1 = "" : SQ1 = "SELECT a_id, a_kod, a_adi, a_sube "
            SQ1 = SQ1 & " FROM " & KUL.tfrm & "men_masa"
            SQ1 = SQ1 & " WHERE a_id = " & MAID & ""
            MSAB = SQL_TABLO(SQ1, "masa")
            Adisyon_Yazdir(Me.Label8.Text, CID, NULA(MSAB, 0, "a_adi"), MAID, FIS_NO, "P", NULN(MSAB, 0, "a_sube"), False, "", Val(L_ANOSU.Text), "")
            SQ1 = "" : SQ1 = "UPDATE " & KUL.tfrm & "men_adisyon"
            SQ1 = SQ1 & " SET "
            SQ1 = SQ1 & " a_yildiz = ''"
            SQ1 = SQ1 & " WHERE (a_mid = " & MAID & ")"
            SQL_KOS(SQ1)
        End If
        ' The order matches the closed settlement, with "Açık" passed to the points correction and
        ' to the document.
        uretim_emri()
        If PUAN = True Then
            PUAN_DUZELT("Açık")
        End If
        EVRAK_EKLE(1, "Açık")
        ADISYON_BITIR()
        PUAN_GOSTER()
        If DGV1.Rows.Count > 0 Then
            SONUC = False
        Else
            SONUC = True
        End If
        If DGV1.Rows.Count <= 0 Then
            Me.Visible = False
        End If
    End Sub
    Private Sub Button12_Click(sender As System.Object, e As System.EventArgs) Handles Button12.Click
        GroupBox5.Visible = False
    End Sub
    ''' <summary>
    ''' Opens GroupBox5 at a fixed size and position. Button12 hides it again.
    ''' </summary>
    Private Sub Button13_Click(sender As System.Object, e As System.EventArgs) Handles Button13.Click
        GroupBox5.Height = 132 : GroupBox5.Width = 274 : GroupBox5.Top = 0 : GroupBox5.Left = 447 : GroupBox5.Visible = True : Button13.Visible = True
    End Sub
    ''' <summary>
    ''' Posts a production run for recipe Akod scaled by UMik in depot DEPO. It returns the numbers
    ''' of the two documents it creates through UC_52 (consumption, type 52) and UG_51 (entry, type
    ''' 51).
    ''' </summary>
    Sub STOK_ISLE(ByRef UG_51 As Long, ByRef UC_52 As Long, ByVal DEPO As Long, ByVal Akod As String, ByVal UMik As Double)


        Dim SQ1 As String = "" : Dim TAB_REC As New DataTable
        Dim MIK_ID As Long = 0
        ' The consumption number is taken before the header insert. MIK_ID holds the current
        ' document number and is reused later for the entry document.
        UC_52 = TSAY.MAX_FIS_SC(52, 1)
        MIK_ID = UC_52
        Dim I As Integer = 0 : Dim HTOP As Double = 0
        ' BASTA HAM MADDE CIKIS FISI YAPILIR
        SQ1 = ""
        SQ1 = "INSERT INTO " & KUL.tper & "stkhmas"
        ' The header is written with a_tuttop 0, because the total is known only after the recipe
        ' lines are posted. The business date comes from TTAR.TARIH, while the creation and change
        ' stamps use the current clock.
        SQ1 = SQ1 + " (a_gc, a_tur, a_id, a_kod, a_bno, a_ack, a_tarih, a_cari_id, a_ambar_id, a_isktop, a_kdvtop, a_tuttop, a_cuser, a_cdate, a_ctime, a_muser, a_mdate, a_mtime, a_bloke, a_kesin) "
        SQ1 = SQ1 + " Select "
        SQ1 = SQ1 + " 'C' as a_gc,"
        SQ1 = SQ1 + " " & 52 & " as a_tur,"
        SQ1 = SQ1 + " " & MIK_ID & " as a_id,"
        SQ1 = SQ1 + " 'UCF-" & MIK_ID & "' as a_kod,"
        SQ1 = SQ1 + " 'UCF-" & MIK_ID & "' as a_bno,"
        SQ1 = SQ1 + " 'Üretim İçin Mal Sarfiyatı' as a_ack,"
        SQ1 = SQ1 + " '" & TTAR.TR2UK(TTAR.TARIH()) & "' as a_tarih,"
        SQ1 = SQ1 + " '' as a_cari_id,"
        SQ1 = SQ1 + " " & DEPO & " as a_ambar_id,"
        SQ1 = SQ1 + " 0 as a_isktop,"
        SQ1 = SQ1 + " 0 as a_kdvtop,"
        SQ1 = SQ1 + " 0 as a_tuttop,"
        SQ1 = SQ1 + " " & Val(KUL.KOD) & " as a_cuser,"
        SQ1 = SQ1 + " '" & TTAR.TR2UK(Date.Now.ToShortDateString()) & "' as a_cdate,"
        SQ1 = SQ1 + " '" & Date.Now.ToShortTimeString() & "' as a_ctime,"
        SQ1 = SQ1 + " " & Val(KUL.KOD) & " as a_muser,"
        SQ1 = SQ1 + " '" & TTAR.TR2UK(Date.Now.ToShortDateString()) & "' as a_mdate,"
        SQ1 = SQ1 + " '" & Date.Now.ToShortTimeString() & "' as a_mtime,"
        SQ1 = SQ1 + " 0 as a_bloke,"
        SQ1 = SQ1 + " 0 as a_kesin;"
        If SQL_KOS(SQ1) = True Then
            ' The recipe query joins master and detail on a_tur and a_id and filters by the recipe
            ' code with quotes doubled. Each row is one raw material with its quantity per unit,
            ' a_mik, and its unit price, a_brmfiy. The master columns repeat on every row.
            SQ1 = "" : SQ1 = "SELECT " & KUL.tper & "uagacmas.a_tur, " & KUL.tper & "uagacmas.a_id, " & KUL.tper & "uagacmas.a_kod, " & KUL.tper & "uagacmas.a_sipadi, " & KUL.tper & "uagacmas.a_adet, " & KUL.tper & "uagacmas.a_cari_id, "
            SQ1 = SQ1 + " " & KUL.tper & "uagacdet.a_stok_id , " & KUL.tper & "uagacdet.a_mik, " & KUL.tper & "uagacdet.a_brmfiy"
            SQ1 = SQ1 + " FROM " & KUL.tper & "uagacmas INNER JOIN"
            SQ1 = SQ1 + " " & KUL.tper & "uagacdet ON " & KUL.tper & "uagacmas.a_tur = " & KUL.tper & "uagacdet.a_tur AND "
            SQ1 = SQ1 + " " & KUL.tper & "uagacmas.a_id = " & KUL.tper & "uagacdet.a_id"
            SQ1 = SQ1 + " WHERE     (" & KUL.tper & "uagacmas.a_kod = '" & Replace(Akod, "'", "''") & "')"
            TAB_REC = SQL_TABLO(SQ1)
            HTOP = 0
            For I = 0 To TAB_REC.Rows.Count - 1
                ' HTOP sums the cost of each material as a_mik × UMik × a_brmfiy. For example,
                ' with UMik 4, rows (0.5, 10) and (2, 3) give 20 + 24 = 44.
                HTOP = HTOP + (NULD(TAB_REC, I, "a_mik") * UMik) * NULD(TAB_REC, I, "a_brmfiy")
                SQ1 = ""
                SQ1 = "INSERT INTO " & KUL.tper & "stkhdet"
                SQ1 = SQ1 + " (a_gc, a_tur, a_id, a_sira, a_tarih, a_cari_id, a_stok_id, a_ambar_id, a_mik, a_brmfiy, a_kdv, a_kdvtut, a_isk, a_isktut, a_tutar, a_ack, a_bloke, a_kesin) "
                SQ1 = SQ1 + " Select "
                SQ1 = SQ1 + " 'C' as a_gc,"
                SQ1 = SQ1 + " " & 52 & " as a_tur,"
                SQ1 = SQ1 + " " & MIK_ID & " as a_id,"
                ' Consumption lines are numbered from 0 by the loop index, while the single entry
                ' line below uses 1.
                SQ1 = SQ1 + " " & I & " as a_sira,"
                SQ1 = SQ1 + " '" & TTAR.TR2UK(TTAR.TARIH()) & "' as a_tarih,"
                SQ1 = SQ1 + " 0 as a_cari_id,"
                SQ1 = SQ1 + " " & NULN(TAB_REC, I, "a_stok_id") & " as a_stok_id,"
                SQ1 = SQ1 + " " & DEPO & " as a_ambar_id,"
                SQ1 = SQ1 + " " & NULD(TAB_REC, I, "a_mik") * UMik & " as a_mik,"
                SQ1 = SQ1 + " " & NULD(TAB_REC, I, "a_brmfiy") & " as a_brmfiy,"
                SQ1 = SQ1 + " 0 as a_kdv,"
                SQ1 = SQ1 + " 0 as a_kdvtut,"
                SQ1 = SQ1 + " 0 as a_isk,"
                SQ1 = SQ1 + " 0 as a_isktut,"
                SQ1 = SQ1 + " " & (NULD(TAB_REC, I, "a_mik") * UMik) * NULD(TAB_REC, I, "a_brmfiy") & " as a_tutar,"
                SQ1 = SQ1 + " '' as a_ack,"
                SQ1 = SQ1 + " 0 as a_bloke,"
                SQ1 = SQ1 + " 0 as a_kesin;"
                If SQL_KOS(SQ1) = True Then
                    ' The two BG calls for a material run only when its line insert succeeded,
                    ' with quantity a_mik × UMik and "C+".
                    BG.stok_miktar(NULN(TAB_REC, I, "a_stok_id"), NULD(TAB_REC, I, "a_mik") * UMik, "C+")
                    BG.depo_stok_miktar(DEPO, NULN(TAB_REC, I, "a_stok_id"), NULD(TAB_REC, I, "a_mik") * UMik, "C+")
                End If
            Next
            ' The header total is set to HTOP now that all material lines have been summed.
            SQ1 = "UPDATE " & KUL.tper & "stkhmas"
            SQ1 = SQ1 + " SET "
            SQ1 = SQ1 + " a_tuttop = " & HTOP & " "
            SQ1 = SQ1 + " WHERE "
            SQ1 = SQ1 + " a_tur = 52 AND "
            SQ1 = SQ1 + " a_id  = " & MIK_ID & " "
            If SQL_KOS(SQ1) = True Then
            End If
            ' The entry document's total is HTOP, so the product is valued at the cost of the
            ' consumed materials.
            UG_51 = TSAY.MAX_FIS_SG(51, 1)
            MIK_ID = UG_51
            SQ1 = ""
            SQ1 = "INSERT INTO " & KUL.tper & "stkhmas"
            SQ1 = SQ1 + " (a_gc, a_tur, a_id, a_kod, a_bno, a_ack, a_tarih, a_cari_id, a_ambar_id, a_isktop, a_kdvtop, a_tuttop, a_cuser, a_cdate, a_ctime, a_muser, a_mdate, a_mtime, a_bloke, a_kesin) "
            SQ1 = SQ1 + " Select "
            SQ1 = SQ1 + " 'G' as a_gc,"
            SQ1 = SQ1 + " " & 51 & " as a_tur,"
            SQ1 = SQ1 + " " & MIK_ID & " as a_id,"
            SQ1 = SQ1 + " 'UGF-" & MIK_ID & "' as a_kod,"
            SQ1 = SQ1 + " 'UGF-" & MIK_ID & "' as a_bno,"
            SQ1 = SQ1 + " 'Üretimden Giriş' as a_ack,"
            SQ1 = SQ1 + " '" & TTAR.TR2UK(TTAR.TARIH()) & "' as a_tarih,"
            SQ1 = SQ1 + " '' as a_cari_id,"
            SQ1 = SQ1 + " " & DEPO & " as a_ambar_id,"
            SQ1 = SQ1 + " 0 as a_isktop,"
            SQ1 = SQ1 + " 0 as a_kdvtop,"
            SQ1 = SQ1 + " " & HTOP & " as a_tuttop,"
            SQ1 = SQ1 + " " & Val(KUL.KOD) & " as a_cuser,"
            SQ1 = SQ1 + " '" & TTAR.TR2UK(Date.Now.ToShortDateString()) & "' as a_cdate,"
            SQ1 = SQ1 + " '" & Date.Now.ToShortTimeString() & "' as a_ctime,"
            SQ1 = SQ1 + " " & Val(KUL.KOD) & " as a_muser,"
            SQ1 = SQ1 + " '" & TTAR.TR2UK(Date.Now.ToShortDateString()) & "' as a_mdate,"
            SQ1 = SQ1 + " '" & Date.Now.ToShortTimeString() & "' as a_mtime,"
            SQ1 = SQ1 + " 0 as a_bloke,"
            SQ1 = SQ1 + " 0 as a_kesin;"
            If SQL_KOS(SQ1) = True Then
                SQ1 = ""
                SQ1 = "INSERT INTO " & KUL.tper & "stkhdet"
                SQ1 = SQ1 + " (a_gc, a_tur, a_id, a_sira, a_tarih, a_cari_id, a_stok_id, a_ambar_id, a_mik, a_brmfiy, a_kdv, a_kdvtut, a_isk, a_isktut, a_tutar, a_ack, a_bloke, a_kesin) "
                SQ1 = SQ1 + " Select "
                SQ1 = SQ1 + " 'G' as a_gc,"
                SQ1 = SQ1 + " " & 51 & " as a_tur,"
                SQ1 = SQ1 + " " & MIK_ID & " as a_id,"
                SQ1 = SQ1 + " " & 1 & " as a_sira,"
                SQ1 = SQ1 + " '" & TTAR.TR2UK(TTAR.TARIH()) & "' as a_tarih,"
                SQ1 = SQ1 + " 0 as a_cari_id,"
                ' The product values are taken from row 0, since the master columns are the same
                ' on every joined row. The master's a_cari_id goes in as the product's a_stok_id.
                SQ1 = SQ1 + " " & NULN(TAB_REC, 0, "a_cari_id") & " as a_stok_id,"
                SQ1 = SQ1 + " " & DEPO & " as a_ambar_id,"
                ' The produced quantity is a_adet × UMik, and the unit price is HTOP divided by
                ' that quantity. For example, HTOP 44, a_adet 2 and UMik 4 give a quantity of 8 at
                ' 5.5.
                SQ1 = SQ1 + " " & NULD(TAB_REC, 0, "a_adet") * UMik & " as a_mik,"
                SQ1 = SQ1 + " " & HTOP / (NULD(TAB_REC, 0, "a_adet") * UMik) & " as a_brmfiy,"
                SQ1 = SQ1 + " 0 as a_kdv,"
                SQ1 = SQ1 + " 0 as a_kdvtut,"
                SQ1 = SQ1 + " 0 as a_isk,"
                SQ1 = SQ1 + " 0 as a_isktut,"
                SQ1 = SQ1 + " " & HTOP & " as a_tutar,"
                ' The line note is TNsayi2's text with its quotes doubled.
                SQ1 = SQ1 + " '" & Replace(TNsayi2.TextBox1.Text, "'", "''") & "' as a_ack,"
                SQ1 = SQ1 + " 0 as a_bloke,"
                SQ1 = SQ1 + " 0 as a_kesin;"
                If SQL_KOS(SQ1) = True Then
                    ' These calls mirror the consumption side with "G+", and they run only when
                    ' the entry line insert succeeded.
                    BG.stok_miktar(NULN(TAB_REC, 0, "a_cari_id"), NULD(TAB_REC, 0, "a_adet") * UMik, "G+")
                    BG.depo_stok_miktar(DEPO, NULN(TAB_REC, 0, "a_cari_id"), NULD(TAB_REC, 0, "a_adet") * UMik, "G+")
                End If
            End If
        End If
    End Sub
End Class
