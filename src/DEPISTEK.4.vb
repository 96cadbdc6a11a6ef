' Maintains one document kept as a header row in the depistmas table and numbered line rows in the
' depistdet table, both named from KUL.tper, with K_ID.Text holding the open document's id.
' KKON.Text carries the X_YENI_KAYIT or X_ESKI_KAYIT marker, and belge_kaydet uses it to choose
' between inserting and updating. yeni_belge and belge_duzelt set the form up, and
' Secilenleri_Ekle adds lines before calling stok_fisi, T_TOPLAM_HESAPLA and belge_toplam so the
' header follows the lines. Warehouse and branch combos hold the name padded by Yasla to width 200
' followed by the id, and the save methods read the id back from that position.
Imports eyaz.eyazdll4

Partial Public Class DEPISTEK
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds one line per selected grid row, priced from the stock card, with zero quantity and
    ''' total, and then refreshes the lines and the header.
    ''' </summary>
    Sub Secilenleri_Ekle(ByRef DGV As DataGridView)

        Dim SK_AY As String = ""
        Dim I As Integer
        Dim DT_SIRA As New DataTable
        Dim FIYAT As Double
        Dim MIKTAR As Double
        Dim TUTAR As Double
        Dim BF As Double
        Dim DOVIZ As Double
        Dim SIRA As Integer
        Dim KDV_M As Double
        Dim KDV_T As Double

        SK_AY = ""
        SK_AY = "SELECT MAX(a_sira) AS EB_ID"
        SK_AY = SK_AY & " FROM " & KUL.tper & "depistdet"
        SK_AY = SK_AY & " WHERE (a_id = " & Val(K_ID.Text) & ")"
        DT_SIRA = SQL_TABLO(SK_AY, "T", False, False, False)
        SIRA = NULN(DT_SIRA, 0, "EB_ID") + 1

        ' Every grid row is checked, and only selected rows are processed, in grid order rather
        ' than selection order.
        For I = 0 To DGV.Rows.Count - 1
            If DGV.Rows(I).Selected = True Then
                FIYAT = 0
                ' A row whose a_kod is not found by ST_KART.BUL is skipped without using up a line
                ' number.
                If ST_KART.BUL(NULA(DGV, I, "a_kod")) Then
                    ' When S16_fliste is "E", the price comes from the list in S18_sfliste for
                    ' card S00_id. Otherwise FIYAT_BUL prices it from S12_son and the card code at
                    ' the date in TbTarih3.
                    If ST_KART.SKART.S16_fliste = "E" Then
                        FIYAT = FIYAT_BUL_Liste(Val(ST_KART.SKART.S18_sfliste), Val(ST_KART.SKART.S00_id), "S")
                    Else
                        FIYAT = FIYAT_BUL(ST_KART.SKART.S12_son.ToString, ST_KART.SKART.S01_kod, "0", TbTarih3.TextBox1.Text, True)
                    End If
                    KDV_M = Val(ST_KART.SKART.S08_sakdvor)
                    BF = (FIYAT)
                    BF = (BF)
                    KDV_T = 1 * BF
                    KDV_T = kurus(KDV_T, 2)

                    ' Quantity, total, a_kapamik, a_hesmik and a_sbrmmik start at 0. The price
                    ' goes into both a_fiyat and a_sbrmfiy with a_sbrmcrp set to 1, and the
                    ' created and modified stamps are identical.
                    SK_AY = ""
                    SK_AY = "INSERT INTO " & KUL.tper & "depistdet"
                    SK_AY = SK_AY & " (a_id, a_sira, a_stok_id, a_miktar, a_fiyat, a_tutar, a_kapamik, a_hesmik, a_sack, a_cuser, a_cdate, a_ctime, a_muser, a_mdate, a_mtime, a_sbrm, a_sbrmcrp, a_sbrmmik, a_sbrmfiy) "
                    SK_AY = SK_AY & " Select "
                    SK_AY = SK_AY & " " & Val(K_ID.Text) & " as a_id,"
                    SK_AY = SK_AY & " " & SIRA & " as a_sira,"
                    SK_AY = SK_AY & " " & NULN(DGV, I, "a_id") & " as a_stok_id,"
                    SK_AY = SK_AY & " " & 0 & " as a_miktar,"
                    SK_AY = SK_AY & " " & FIYAT & " as a_fiyat,"
                    SK_AY = SK_AY & " " & 0 & " as a_tutar,"
                    SK_AY = SK_AY & " " & 0 & " as a_kapamik,"
                    SK_AY = SK_AY & " " & 0 & " as a_hesmik,"
                    SK_AY = SK_AY & " " & "N'" & "" & "' as a_sack,"
                    SK_AY = SK_AY & " " & Val(KUL.KOD) & " as a_cuser,"
                    SK_AY = SK_AY & " " & "N'" & TTAR.TR2UK(TTAR.TARIH) & "' as a_cdate,"
                    SK_AY = SK_AY & " " & "N'" & TTAR.TR2UK(TTAR.TARIH) & " " & Now.ToShortTimeString & "' as a_ctime,"
                    SK_AY = SK_AY & " " & Val(KUL.KOD) & " as a_muser,"
                    SK_AY = SK_AY & " " & "N'" & TTAR.TR2UK(TTAR.TARIH) & "' as a_mdate,"
                    SK_AY = SK_AY & " " & "N'" & TTAR.TR2UK(TTAR.TARIH) & " " & Now.ToShortTimeString & "' as a_mtime, "
                    ' The unit name has its quotes doubled because it sits inside an N'...'
                    ' literal.
                    SK_AY = SK_AY & " " & "N'" & Replace(ST_KART.SKART.S03_birim, "'", "''") & "' as a_sbrm,"
                    SK_AY = SK_AY & " " & 1 & " as a_sbrmcrp,"
                    SK_AY = SK_AY & " " & 0 & " as a_sbrmmik,"
                    SK_AY = SK_AY & " " & FIYAT & " as a_sbrmfiy"

                    ' A failed insert only warns and the loop goes on, so the remaining selected
                    ' rows are still tried.
                    If SQL_KOS(SK_AY) = False Then
                        SORU("Uyarı", "Satır eklenemedi: " & NULA(DGV, I, "a_kod"), "T")

                    End If
                    ' The counter advances even after a failed insert, so a failure leaves a gap
                    ' in a_sira.
                    SIRA = SIRA + 1
                End If
            End If
        Next
        ' The reload uses the type in FTUR.Tag and the current id. belge_toplam runs last so the
        ' header it writes comes after the recalculation.
        stok_fisi(Val(FTUR.Tag), Val(K_ID.Text))
        T_TOPLAM_HESAPLA()
        belge_toplam()
    End Sub
    ''' <summary>
    ''' Fills four warehouse combos from the ambar table named from KUL.tfrm, sorted by name.
    ''' </summary>
    Public Sub depo_doldur()
        Dim sk_ay As String = ""
        Dim DDT As New DataTable
        Dim K As Long = 0
        sk_ay = ""
        sk_ay = "SELECT a_id, a_adi"
        sk_ay = sk_ay & " FROM " & KUL.tfrm & "ambar"
        sk_ay = sk_ay & " ORDER BY a_adi"

        DDT = SQL_TABLO(B_SQL, sk_ay, "T", False, False, False)

        DC_Combo.Items.Clear()
        ' DC_Combo and DG_Combo get a leading "Tüm Depolarda" entry, so their indexes are one
        ' ahead of the DDT rows, while GG_Combo and CC_Combo hold warehouses only.
        DC_Combo.Items.Add("Tüm Depolarda")

        DG_Combo.Items.Clear()
        DG_Combo.Items.Add("Tüm Depolarda")

        GG_Combo.Items.Clear()
        CC_Combo.Items.Clear()

        For K = 0 To DDT.Rows.Count - 1
            ' Each item is the Yasla-padded name followed directly by the id, and belge_toplam and
            ' belge_kaydet rely on this layout to read the id back.
            DG_Combo.Items.Add(Yasla(NULA(DDT, K, "a_adi"), 200, "SOL") & NULN(DDT, K, "a_id"))
            DC_Combo.Items.Add(Yasla(NULA(DDT, K, "a_adi"), 200, "SOL") & NULN(DDT, K, "a_id"))
            GG_Combo.Items.Add(Yasla(NULA(DDT, K, "a_adi"), 200, "SOL") & NULN(DDT, K, "a_id"))
            CC_Combo.Items.Add(Yasla(NULA(DDT, K, "a_adi"), 200, "SOL") & NULN(DDT, K, "a_id"))
        Next
        ' Index 0 always exists in these two combos because the leading entry was added. GG_Combo
        ' and CC_Combo are left without a selection.
        DG_Combo.SelectedIndex = 0
        DC_Combo.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Fills S_Combo and SS_Combo with only the branches linked to the current user through
    ''' sube_kul.
    ''' </summary>
    Public Sub SUBE_doldur()
        Dim sk_ay As String = ""
        Dim DDT As New DataTable
        Dim K As Long = 0
        Dim KULL As New DataTable
        sk_ay = ""
        sk_ay = "SELECT     Sube.a_id, Sube.a_adi"
        sk_ay = sk_ay & " FROM " & KUL.tfrm & "sube AS Sube INNER JOIN"
        sk_ay = sk_ay & " " & KUL.tfrm & "sube_kul AS Sube_Kul ON Sube.a_id = Sube_Kul.a_subeid"
        sk_ay = sk_ay & " WHERE (Sube_Kul.a_userid =" & KUL.KOD & ")"
        sk_ay = sk_ay & " ORDER BY a_adi"
        DDT = SQL_TABLO(B_SQL, sk_ay, "T", False, False, False)

        S_Combo.Items.Clear()

        ' Looks up the current user's group type, which decides whether an all-branches entry is
        ' offered.
        sk_ay = "SELECT tbl_user.a_id, tbl_user.a_kod, tbl_user.a_adi, tbl_user_grp.a_tur "
        sk_ay = sk_ay & " FROM "
        sk_ay = sk_ay & " tbl_user LEFT OUTER JOIN"
        sk_ay = sk_ay & " tbl_user_grp ON tbl_user.a_grpid = tbl_user_grp.a_id"
        sk_ay = sk_ay & " WHERE(tbl_user.a_id = " & Val(KUL.KOD) & ")"
        KULL = SQL_TABLO(B_SQL, sk_ay, "T", False, False, False)
        ' The all-branches entry is added before the loop, so when present it is index 0. SS_Combo
        ' never receives it.
        If NULN(KULL, 0, "a_tur") = 1 Then S_Combo.Items.Add(Sozlukde_Bul("Tüm Şubeler", L_LISAN))
        SS_Combo.Items.Clear()
        For K = 0 To DDT.Rows.Count - 1
            S_Combo.Items.Add(Yasla(NULA(DDT, K, "a_adi"), 200, "SOL") & NULN(DDT, K, "a_id"))
            SS_Combo.Items.Add(Yasla(NULA(DDT, K, "a_adi"), 200, "SOL") & NULN(DDT, K, "a_id"))
        Next
        ' S_Combo can be empty when the user has no linked branch and the group type is not 1.
        ' Setting index 0 then throws, and the exception is swallowed, leaving nothing selected.
        Try
            S_Combo.SelectedIndex = 0
        Catch ex As Exception
            Dim exs As Exception = ex
        End Try

    End Sub
    ''' <summary>
    ''' Sums a_tutar over every DGV1 row, selected or not, and shows it with two decimals and group
    ''' separators. For example, 1234.5 shows as 1,234.50 under a culture using those separators.
    ''' </summary>
    Sub toplam_bul()
        Dim I As Integer
        Dim TOP As Double = 0
        For I = 0 To DGV1.Rows.Count - 1
            TOP = TOP + DGV1.X_NULD(I, "a_tutar")
        Next

        Label32.Text = Format(TOP, "##,###.#0")
    End Sub
    ''' <summary>
    ''' Resets the form for a new document, and the X_YENI_KAYIT marker makes the next belge_kaydet
    ''' go through EVRAK_EKLE.
    ''' </summary>
    Public Sub yeni_belge()
        KKON.Text = X_YENI_KAYIT
        KKON.ForeColor = Color.Green
        ' Belge_Ac receives K_ID before K_ID is cleared below, so it gets the id that was open
        ' until now.
        Belge_Ac("DEPISTEK", Val(FTUR.Tag), Val(K_ID.Text), 0)
        TbTarih3.TextBox1.Text = Date.Now.ToShortDateString
        TextBox7.Text = ""
        TextBox7.Tag = ""
        TextBox8.Text = ""
        Label21.Text = ""
        TextBox9.Text = ""
        K_ID.Text = ""
        K_ID.Tag = ""
        ComboBox2.Enabled = True
        TextBox7.Enabled = True
        Button10.Enabled = True
        TextBox7.Enabled = True
        Button10.Enabled = True
        Label5.Text = ""
        BFis_Kaydet.Text = XL_ONAYLA
        Button7.Enabled = True
        ' The line grid is reloaded with -1 for both type and id instead of a real document.
        stok_fisi(-1, -1)
        TextBox7.Focus()
    End Sub
    ''' <summary>
    ''' Rewrites the header of document K_ID from the form fields and the total shown in Label5,
    ''' leaving a_kulonay untouched. An empty K_ID becomes 0 through Val.
    ''' </summary>
    Sub belge_toplam()
        Dim yy As String = ""
        yy = ""
        yy = "Update " & KUL.tper & "depistmas"
        yy = yy & " SET "
        yy = yy & " a_kod      =  N'" & Replace(TextBox7.Text, "'", "''") & "', "
        yy = yy & " a_bno      =  N'" & Replace(TextBox8.Text, "'", "''") & "', "
        ' The id is taken as ten characters from position 200 of the combo text and trimmed,
        ' matching the padded name-plus-id items.
        yy = yy & " a_cdepo_id = " & Val(Trim(Mid(CC_Combo.Text, 200, 10))) & " ,"
        yy = yy & " a_gdepo_id = " & Val(Trim(Mid(GG_Combo.Text, 200, 10))) & " ,"
        yy = yy & " a_sube_id  = " & Val(Trim(Mid(SS_Combo.Text, 200, 10))) & " ,"
        yy = yy & " a_tarih    = N'" & TbTarih3.TarihUk & "' ,"
        yy = yy & " a_starih   = N'" & TbTarih4.TarihUk & "' ,"
        yy = yy & " a_ack      = N'" & Replace(TextBox9.Text, "'", "''") & "' ,"
        yy = yy & " a_tutar    =  " & Val(V_SIL(Label5.Text)) & " ,"

        yy = yy & " a_muser    = " & Val(KUL.KOD) & ", "
        yy = yy & " a_mdate    = N'" & TTAR.TR2UK(Date.Now.ToShortDateString) & "', "
        yy = yy & " a_mtime    = N'" & Date.Now.ToShortTimeString & "'"
        yy = yy & " WHERE  a_id = " & Val(K_ID.Text) & ""
        If SQL_KOS(yy) = False Then
            SORU("Uyarı", "Belge toplamı kaydedilemedi tekrar deneyiniz", "T")
        End If
    End Sub
    ''' <summary>
    ''' Saves the header. A kesin of 1 marks it approved and 0 clears approval, while any other
    ''' value leaves a_kulonay as stored.
    ''' </summary>
    Public Sub belge_kaydet(kesin As Long)
        Dim DDT As New DataTable
        Dim yy As String = ""
        Dim AMB_DT As New DataTable
        Dim CRI_DT As New DataTable
        Dim DT As New DataTable
        Dim AMBAR, AMBARR, AMBARRR As Long
        Dim DAMB, DAMBB As Long
        Dim BOLKOD, BOLKODD As Long
        Dim bakiye, bakiyee As Double
        ' An empty line grid is refused only for an approving save, so a kesin 0 save of an empty
        ' document continues.
        If XGrid2.RowCount = 0 Then
            If kesin = 1 Then
                SORU("Uyarı", "Boş belge kaydedilemez ve onaylanamaz.", "T")
                TextBox7.Focus()
                Exit Sub
            End If
        End If
        ' A disabled Button7 is the form's sign of an approved document, as set by belge_duzelt,
        ' and such a document cannot be saved.
        If Button7.Enabled = False Then
            SORU("Uyarı", "Kesinleşmiş belge düzeltilemez.", "T")
            TextBox9.Focus()
            Exit Sub
        End If
        T_TOPLAM_HESAPLA()
        ' For a new record EVRAK_EKLE does the insert, and a False result stops the save.
        If KKON.Text = X_YENI_KAYIT Then
            If EVRAK_EKLE() = False Then
                Exit Sub
            End If
        Else

            ' a_kod must be unique among headers. The current document is excluded so that it can
            ' keep its own code.
            yy = "SELECT a_id, a_kod"
            yy = yy & " FROM " & KUL.tper & "depistmas"
            yy = yy & " WHERE a_kod=N'" & Replace(TextBox7.Text, "'", "''") & "' AND a_id <> " & Val(K_ID.Text) & ";"
            DDT = SQL_TABLO(B_SQL, yy, "T", False, False, False)

            If DDT.Rows.Count <> 0 Then
                SORU("Uyarı", "Bu İşlem nosu başka bir evrakta kullanılmış", "T")
                TextBox7.Focus()
                Exit Sub
            Else

                yy = ""
                yy = "Update " & KUL.tper & "depistmas"
                yy = yy & " SET "
                yy = yy & " a_kod      =  N'" & Replace(TextBox7.Text, "'", "''") & "', "
                yy = yy & " a_bno      =  N'" & Replace(TextBox8.Text, "'", "''") & "', "
                yy = yy & " a_cdepo_id = " & Val(Trim(Mid(CC_Combo.Text, 200, 10))) & " ,"
                yy = yy & " a_gdepo_id = " & Val(Trim(Mid(GG_Combo.Text, 200, 10))) & " ,"
                yy = yy & " a_sube_id  = " & Val(Trim(Mid(SS_Combo.Text, 200, 10))) & " ,"
                yy = yy & " a_tarih    = N'" & TbTarih3.TarihUk & "' ,"
                yy = yy & " a_starih   = N'" & TbTarih4.TarihUk & "' ,"
                yy = yy & " a_ack      = N'" & Replace(TextBox9.Text, "'", "''") & "' ,"
                If kesin = 1 Then
                    yy = yy & " a_kulonay = 1 ,"
                End If
                If kesin = 0 Then
                    yy = yy & " a_kulonay = 0 ,"
                End If
                yy = yy & " a_muser    = " & Val(KUL.KOD) & ", "
                yy = yy & " a_mdate    = N'" & TTAR.TR2UK(Date.Now.ToShortDateString) & "', "
                yy = yy & " a_mtime    = N'" & Date.Now.ToShortTimeString & "'"
                yy = yy & " WHERE  a_id = " & Val(K_ID.Text) & ""
                If SQL_KOS(yy) = False Then
                    SORU("Uyarı", "Belge kaydedilemedi tekrar deneyiniz", "T")
                    TextBox9.Focus()
                    Exit Sub
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Opens the document selected in DGV1 for editing. It checks that the header still exists,
    ''' locks it, loads the fields and lines, and sets which controls may change by its approval
    ''' state.
    ''' </summary>
    Public Sub belge_duzelt()
        Dim DDT As New DataTable
        Dim FLT As String = ""
        Dim BIR As Long
        Dim F_ID As Long
        Dim F_KULONAY As Long
        Dim F_YONONAY As Long
        Dim DDT_MAS As New DataTable
        ' The fixed type value goes into FTUR.Tag, which stok_fisi, Secilenleri_Ekle and the notes
        ' query read later.
        BIR = 89
        FTUR.Text = VT_BILGI(KUL.tper & "maxid", "a_id", "a_adi", BIR)
        FTUR.Tag = BIR
        ' With no current cell, CurrentCell is Nothing and the read throws. This is reported as no
        ' record selected.
        Try
            F_ID = Val(Trim(DGV1.Item("a_id", DGV1.CurrentCell.RowIndex).Value))
            F_YONONAY = Val(Trim(DGV1.Item("a_yononay", DGV1.CurrentCell.RowIndex).Value))
        Catch ex As Exception
            SORU("Uyarı", "Düzeltilmek istenilen kayıt seçilmemiş", "T")
            Exit Sub
        End Try

        FLT = ""
        FLT = "SELECT a_id, a_kulonay"
        FLT = FLT & " FROM " & KUL.tper & "depistmas"
        FLT = FLT & " WHERE(a_id = " & F_ID & ")"
        DDT_MAS = SQL_TABLO(FLT, "T", False, False, False)

        If DDT_MAS.Rows.Count = 0 Then
            SORU("Uyarı", "Düzeltilmek istenilen kayıt bulunamıyor. Başka bir kullanıcı silmiş olabilir.", "T")
            TbTarih1.Focus()
            Exit Sub
        End If
        ' Nothing is loaded into the form, K_ID included, unless the document lock is obtained.
        If Belge_Kilitle("DEPISTEK", BIR, F_ID, 0) = False Then
            Exit Sub
        End If
        ' The approval state is taken from the header re-read above, not from the list row.
        F_KULONAY = NULN(DDT_MAS, 0, "a_kulonay")
        ' An approved header switches the save button to XL_ONAYIPTAL and disables Button7, and
        ' belge_kaydet then refuses to save.
        If F_KULONAY <> 0 Then
            BFis_Kaydet.Text = XL_ONAYIPTAL
            Button7.Enabled = False
            TextBox7.Enabled = False
            Button10.Enabled = False
        Else
            BFis_Kaydet.Text = XL_ONAYLA
            Button7.Enabled = True
            TextBox7.Enabled = True
            Button10.Enabled = True
        End If
        ' These controls are enabled for now and set again further down according to the approval
        ' state once the values are loaded.
        GG_Combo.Enabled = True
        CC_Combo.Enabled = True
        SS_Combo.Enabled = True
        TextBox9.Enabled = True
        TbTarih3.Enabled = True
        TbTarih4.Enabled = True
        FLT = ""
        FLT = "SELECT     a_id, a_kod, a_bno, a_cdepo_id, a_gdepo_id, a_sube_id, a_tarih, a_starih, a_ack, a_kulonay, a_yononay, a_tutar, a_cuser, a_cdate, a_ctime, a_muser, a_mdate, a_mtime"
        FLT = FLT & " FROM " & KUL.tper & "depistmas"
        FLT = FLT & " WHERE  a_id = " & F_ID & ""
        DDT = SQL_TABLO(B_SQL, FLT, "T", False, False, False)
        K_ID.Text = NULA(DDT, 0, "a_id")
        K_ID.Tag = K_ID.Text
        TextBox7.Text = NULA(DDT, 0, "a_kod")
        TextBox8.Text = NULA(DDT, 0, "a_bno")
        TbTarih3.TextBox1.Text = NULA(DDT, 0, "a_tarih")
        TbTarih4.TextBox1.Text = NULA(DDT, 0, "a_starih")
        ' The combo text is rebuilt in the same padded name-plus-id form that the save methods
        ' parse with Mid.
        CC_Combo.Text = Yasla(VT_BILGI(KUL.tfrm & "ambar", "a_id", "a_adi", NULN(DDT, 0, "a_cdepo_id")), 200, "SOL") & NULN(DDT, 0, "a_cdepo_id")
        GG_Combo.Text = Yasla(VT_BILGI(KUL.tfrm & "ambar", "a_id", "a_adi", NULN(DDT, 0, "a_gdepo_id")), 200, "SOL") & NULN(DDT, 0, "a_gdepo_id")
        SS_Combo.Text = Yasla(VT_BILGI(KUL.tfrm & "sube", "a_id", "a_adi", NULN(DDT, 0, "a_sube_id")), 200, "SOL") & NULN(DDT, 0, "a_sube_id")
        TextBox9.Text = NULA(DDT, 0, "a_ack")
        stok_fisi(BIR, F_ID)

        KKON.Text = X_ESKI_KAYIT
        KKON.ForeColor = Color.Red
        ' TabControl1.Tag is "1" only while the tab switches to index 1 and is set back to "0"
        ' right after.
        TabControl1.Tag = "1"
        TabControl1.SelectedIndex = 1
        TabControl1.Tag = "0"
        GroupBox1.Visible = True
        GroupBox2.Visible = False
        T_TOPLAM_HESAPLA()
        ' The notes check runs only when KUL.PRM_Uyari equals XL_Evet. Button20 turns red if any
        ' note exists for this type and id.
        If KUL.PRM_Uyari = XL_Evet Then
            FLT = "SELECT a_tur, a_id, a_not"
            FLT = FLT & " FROM " & KUL.tper & "nots"
            FLT = FLT & " WHERE (a_tur = " & Val(FTUR.Tag) & ") AND (a_id = " & Val(K_ID.Text) & ")"
            DDT_MAS = SQL_TABLO(FLT)
            If DDT_MAS.Rows.Count > 0 Then
                Button20.BackColor = Color.Red
            Else
                Button20.BackColor = Color.SteelBlue
            End If
        End If

        If F_KULONAY <> 0 Then
            GG_Combo.Enabled = False
            CC_Combo.Enabled = False
            SS_Combo.Enabled = False
            TextBox9.Enabled = False
            TbTarih3.Enabled = False
            TbTarih4.Enabled = False
        Else
            GG_Combo.Enabled = True
            CC_Combo.Enabled = True
            SS_Combo.Enabled = True
            TextBox9.Enabled = True
            TbTarih3.Enabled = True
            TbTarih4.Enabled = True
        End If
        ' Lines can be edited in XGrid2 only while the document is not approved.
        If F_KULONAY <> 0 Then
            XGrid2.GridView1.OptionsBehavior.Editable = False
        Else
            XGrid2.GridView1.OptionsBehavior.Editable = True
        End If
        TextBox7.Focus()
    End Sub
End Class
