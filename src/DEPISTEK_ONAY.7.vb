Imports eyaz.eyazdll4

Partial Public Class DEPISTEK_ONAY
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Makes the transfer slip of the open request from the "Gönderilen" quantities (a_hesmik),
    ''' dated TbTarih7: one stkhmas header of type 50 (exit depot in a_ambar_id, entry depot in
    ''' a_oplan_id), an exit line (C) and an entry line (G) per stock under the same id, the depot
    ''' quantities moved, the sent quantity added to the request line's a_kapamik, and the slip
    ''' linked to the request in depistbag. Button5_Click undoes exactly this. Only a request the
    ''' manager approved gets slips.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim PRM As New Dictionary(Of String, Object)
        Dim i As Integer = 0, SIRA As Integer = 0
        Dim C_DepID As Long = Val(Trim(Mid(CC_Combo.Text, 200, 10)))
        Dim G_DepID As Long = Val(Trim(Mid(GG_Combo.Text, 200, 10)))
        Dim STOK As Long = 0, MIK As Double = 0, TOPLAM As Double = 0

        PRM("@istek") = CLng(Val(K_ID.Text))
        If NULN(SQL_TABLO("SELECT a_yononay FROM " & KUL.tper & "depistmas WHERE a_id = @istek", PRM), 0, "a_yononay") <> 1 Then
            SORU("Uyarı", "Yönetici onayı olmayan istek kaydından transfer fişi oluşturulamaz.", "T")
            Exit Sub
        End If

        PRM("@tur") = 50
        PRM("@tarih") = CDate(TbTarih7.TarihUk)
        PRM("@sube") = CLng(Val(Trim(Mid(SS_Combo.Text, 200, 10))))
        For i = 0 To TGrid1.DGV.Rows.Count - 1
            STOK = NULN(TGrid1.DGV, i, "a_stok_id")
            MIK = NULD(TGrid1.DGV, i, "a_hesmik")
            If STOK = 0 Or MIK <= 0 Then Continue For
            SIRA += 1
            ' The slip number is taken with the first line, so a request with nothing to send
            ' uses none.
            If SIRA = 1 Then PRM("@fisno") = TSAY.MAX_FIS_SC(50, 1)
            PRM("@sira") = SIRA : PRM("@stok") = STOK : PRM("@mik") = MIK
            PRM("@fiy") = NULD(TGrid1.DGV, i, "a_fiyat") : PRM("@tut") = MIK * NULD(TGrid1.DGV, i, "a_fiyat")
            PRM("@satir") = NULN(TGrid1.DGV, i, "a_sira")
            For Each GC As String In {"C", "G"}
                PRM("@gc") = GC
                PRM("@depo") = If(GC = "C", C_DepID, G_DepID)
                SQL_KOS("INSERT INTO " & KUL.tper & "stkhdet (a_tur, a_id, a_sira, a_gc, a_stok_id, a_mik, a_brmfiy, a_tutar, a_ambar_id, a_tarih, a_sube_id, a_kesin, a_bloke, a_sbrm, a_sbrmcrp, a_sbrmmik, a_sbrmfiy)" &
                        " VALUES (@tur, @fisno, @sira, @gc, @stok, @mik, @fiy, @tut, @depo, @tarih, @sube, 1, 0, (SELECT a_birim FROM " & KUL.tfrm & "stok WHERE a_id = @stok), 1, @mik, @fiy)", PRM)
            Next
            BG.depo_stok_miktar(C_DepID, STOK, MIK, "C+")
            BG.depo_stok_miktar(G_DepID, STOK, MIK, "G+")
            SQL_KOS("UPDATE " & KUL.tper & "depistdet SET a_kapamik = COALESCE(a_kapamik, 0) + @mik WHERE a_id = @istek AND a_sira = @satir", PRM)
            TOPLAM += PRM("@tut")
        Next
        If SIRA = 0 Then
            SORU("Uyarı", "Gönderilen miktar girilmemiş.", "T")
            Exit Sub
        End If

        PRM("@kod") = CStr(PRM("@fisno")) : PRM("@bno") = TextBox7.Text : PRM("@ack") = TextBox9.Text
        PRM("@depo") = C_DepID : PRM("@gdepo") = G_DepID : PRM("@tut") = TOPLAM
        PRM("@user") = CLng(Val(KUL.KOD)) : PRM("@simdi") = Now
        SQL_KOS("INSERT INTO " & KUL.tper & "stkhmas (a_tur, a_id, a_gc, a_kod, a_bno, a_tarih, a_ack, a_ambar_id, a_oplan_id, a_tuttop, a_sube_id, a_kesin, a_bloke, a_yer, a_yertur, a_yerid, a_cuser, a_cdate, a_ctime, a_muser, a_mdate, a_mtime)" &
                " VALUES (@tur, @fisno, N'C', @kod, @bno, @tarih, @ack, @depo, @gdepo, @tut, @sube, 1, 0, N'DEPIST', 89, @istek, @user, @simdi, @simdi, @user, @simdi, @simdi)", PRM)
        SQL_KOS("INSERT INTO " & KUL.tper & "depistbag (a_dif_tur, a_dif_id, a_dtf_tur, a_dtf_id) VALUES (89, @istek, @tur, @fisno)", PRM)

        ' The lines are read again, so the sent quantities show as closed.
        H_ARA = True
        stok_fisi(89, Val(K_ID.Text))
        H_ARA = False
        T_TOPLAM_HESAPLA()
        BFis_Kaydet_Click(sender, e)
        SORU("Bilgi", "Depo Transfer Fişi Oluşturuldu", "T")
    End Sub

    ''' <summary>
    ''' Saves TGrid1's layout under the key Grid1_Yukle reads back.
    ''' </summary>
    Private Sub Button36_Click(sender As Object, e As EventArgs) Handles Button36.Click
        Tablo_Kolon_Kaydet("TGrid1", TGrid1.DGV, Me)
        SORU("Bilgi", "Tablo Kolon Ayarları Kaydedildi", "T")
        TGrid1.Focus()
    End Sub

    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        GroupBox4.Visible = False
    End Sub

    ''' <summary>
    ''' Enter on the list opens the selected request, as a double click or Button4 does.
    ''' </summary>
    Private Sub DGV1_KeyDown(sender As Object, e As KeyEventArgs) Handles DGV1.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            Button4_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Only code changes the tab, with TabControl1.Tag "1" around the change.
    ''' </summary>
    Private Sub TabControl1_Selecting(sender As Object, e As TabControlCancelEventArgs) Handles TabControl1.Selecting
        If TabControl1.Tag <> "1" Then e.Cancel = True
    End Sub

    Private Sub GG_Combo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles GG_Combo.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            CC_Combo.Focus()
            e.Handled = True
        End If
    End Sub
    Private Sub CC_Combo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles CC_Combo.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            SS_Combo.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click
        GroupBox3.Visible = False
    End Sub

    ''' <summary>
    ''' Suggestions from what the entry depot sold ("S") or what left it ("C") between the dates of
    ''' GroupBox3 (DEPISTEK.Oneri_Miktari); Button1 computes them.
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
        Dim i As Integer
        For i = 0 To TGrid1.DGV.Rows.Count - 1
            TGrid1.DGV("a_oneri", i).Value = DEPISTEK.Oneri_Miktari(GroupBox3.Tag, Val(Trim(Mid(GG_Combo.Text, 200, 10))), NULN(TGrid1.DGV, i, "a_stok_id"), CDate(TbTarih5.TarihUk), CDate(TbTarih6.TarihUk))
        Next
        GroupBox3.Visible = False
    End Sub

    Private Sub MinimumStokSeviyesineGöreÖneriOluşturToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MinimumStokSeviyesineGöreÖneriOluşturToolStripMenuItem.Click
        Dim i As Integer
        For i = 0 To TGrid1.DGV.Rows.Count - 1
            TGrid1.DGV("a_oneri", i).Value = DEPISTEK.Oneri_Miktari("M", Val(Trim(Mid(GG_Combo.Text, 200, 10))), NULN(TGrid1.DGV, i, "a_stok_id"), Date.Today, Date.Today)
        Next
    End Sub

    Private Sub StokMiktarListesiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StokMiktarListesiToolStripMenuItem.Click
        SORU("Stok Miktar Listesi", DEPISTEK.Stok_Miktar_Listesi(Val(K_ID.Text)), "T")
    End Sub
End Class
