' Handles the manager approval of a stock transfer request, the transfer slips linked to it, and
' the printing of those slips. Button11 switches the request's a_yononay flag in depistmas. It
' refuses to revoke the approval while a slip is linked in depistbag, or when the user is neither
' the record's creator nor in a user group with a_tur 1. Selecting a slip in DGV2 loads its
' outgoing (a_gc 'C') stkhdet lines into DGV3, and Button5, Button13 and Button15 act on that same
' selected DGV2 row. Deleting a slip reverses warehouse quantities, lowers the request's closed
' quantities in depistdet and in TGrid1 through T_Satir_Guncelle, and then reloads DGV2.
Imports eyaz.eyazdll4
Partial Public Class DEPISTEK_ONAY
    Inherits System.Windows.Forms.Form

#Region " Metodlar"
    ''' <summary>
    ''' Branches on the button's current caption, which both shows and decides whether the click
    ''' approves or revokes. The caption changes only when SQL_KOS reports success, so a failed
    ''' update leaves the button ready to retry the same action. If the caption matches neither
    ''' XL_ONAYLA nor XL_ONAYIPTAL, the click does nothing.
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        Dim C_SQL As String = "" : Dim R_Tablo As New DataTable
        If Button11.Text = XL_ONAYLA Then
            C_SQL = ""
            C_SQL = "Update " + KUL.tper + "depistmas"
            C_SQL = C_SQL + " SET "
            C_SQL = C_SQL + " a_yononay = 1 "
            ' Val turns K_ID's text into a number, so an empty or non-numeric box yields 0 and the
            ' update targets a_id = 0.
            C_SQL = C_SQL + " WHERE  a_id = " & Val(K_ID.Text) & ""
            If SQL_KOS(C_SQL) Then
                Button11.Text = "&Onay İptal"
            End If
        ElseIf Button11.Text = XL_ONAYIPTAL Then
            ' A depistbag row with a_dif_tur 89 and a_dif_id equal to this request means a
            ' transfer slip is linked to it, and revocation is blocked when at least one such row
            ' exists.
            C_SQL = "SELECT a_dif_tur, a_dif_id"
            C_SQL += " FROM " + KUL.tper + "depistbag"
            C_SQL += " WHERE (a_dif_tur = 89) AND (a_dif_id = " & Val(K_ID.Text) & ")"
            R_Tablo = SQL_TABLO(C_SQL, "T", False, False, False)
            If R_Tablo.Rows.Count <> 0 Then
                SORU("Uyarı", "Depo Transfer Fişi Bağlı Olan İstek Kaydının Yönetici Onayı iptal Edilemez.", "T")
                Exit Sub
            End If

            'BURADA KUL.KOD belge sahbinmi değilmi onunla ilgili bir parole silebilir.
            C_SQL = ""
            C_SQL = "SELECT a_cuser"
            C_SQL += " FROM " + KUL.tper + "depistmas"
            C_SQL += " WHERE(a_id = " & Val(K_ID.Text) & ")"
            R_Tablo = SQL_TABLO(C_SQL, "T", False, False, False)
            ' Owner check: if the creator stored in a_cuser equals KUL.KOD, the group query is
            ' skipped and revocation goes ahead.
            If NULN(R_Tablo, 0, "a_cuser") <> KUL.KOD Then
                'yönetici mi onu da kontrol edilecek.
                C_SQL = ""
                ' The LEFT OUTER JOIN keeps the user row even when the user has no group. Whatever
                ' NULN then returns for a_tur, any value other than 1 is refused.
                C_SQL = "SELECT tbl_user_grp.a_tur"
                C_SQL += " FROM tbl_user"
                C_SQL += " LEFT OUTER JOIN tbl_user_grp ON tbl_user.a_grpid = tbl_user_grp.a_id"
                C_SQL += " WHERE tbl_user.a_id=" & KUL.KOD
                R_Tablo = SQL_TABLO(C_SQL, "T", False, False, False)
                If NULN(R_Tablo, 0, "a_tur") <> 1 Then
                    MKUTU("Onay İptal için Yönetici veya Belge Sahibi Olmalısınız. !!!", "T", "Uyarı")
                    Exit Sub
                End If
            End If

            C_SQL = ""
            C_SQL = "Update " + KUL.tper + "depistmas"
            C_SQL = C_SQL + " SET "
            C_SQL = C_SQL + " a_yononay = 0 "
            C_SQL = C_SQL + " WHERE  a_id = " & Val(K_ID.Text) & ""
            If SQL_KOS(C_SQL) Then
                Button11.Text = "&Onayla"
            End If
        Else

        End If
    End Sub

    Private Sub DGV2_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV2.CellContentClick

    End Sub
    Private Sub DGV2_ControlRemoved(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles DGV2.ControlRemoved

    End Sub
    ''' <summary>
    ''' Reads the slip's type and id from DGV2's current row. When there is no current cell, the
    ''' Catch falls back to 0 and 0, the query still runs with those values, and DGV3 is reloaded
    ''' with whatever matches them.
    ''' </summary>
    Private Sub DGV2_CurrentCellChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DGV2.CurrentCellChanged
        Dim C_SQL As String = "" : Dim R_Tablo As New DataTable
        Dim T_TUR As Long = 0 : Dim T_ID As Long = 0
        Try
            T_TUR = NULN(DGV2, DGV2.CurrentCell.RowIndex, "a_tur")
            T_ID = NULN(DGV2, DGV2.CurrentCell.RowIndex, "a_id")
        Catch ex As Exception
            T_TUR = 0 : T_ID = 0
        End Try

        C_SQL = ""
        C_SQL = "SELECT "
        C_SQL = C_SQL + " " & KUL.tper & "stkhdet.a_tur, "
        C_SQL = C_SQL + " " & KUL.tper & "stkhdet.a_id, "
        C_SQL = C_SQL + " " & KUL.tper & "stkhdet.a_sira, "
        ' DGV3's columns bos, sec and sira are all read by DGV_Data_Yukle.
        C_SQL = C_SQL + " '' AS bos, '' AS sec, " & KUL.tper & "stkhdet.a_sira AS sira, "
        C_SQL = C_SQL + " " & KUL.tper & "stkhdet.a_stok_id as sid, "
        C_SQL = C_SQL + " " & KUL.tper & "stkhdet.a_mik as smik, "
        C_SQL = C_SQL + " " & KUL.tper & "stkhdet.a_ack as sack, "
        C_SQL = C_SQL + " " & KUL.tper & "stkhdet.a_brmfiy as sfiy, "
        C_SQL = C_SQL + " " & KUL.tper & "stkhdet.a_isk as sisko, "
        C_SQL = C_SQL + " " & KUL.tper & "stkhdet.a_tutar as stut, "
        C_SQL = C_SQL + " " & KUL.tper & "stkhdet.a_isktut as sist, "
        C_SQL = C_SQL + " " & KUL.tfrm & "stok.a_kod as skod, "
        C_SQL = C_SQL + " " & KUL.tfrm & "stok.a_adi as sadi "
        C_SQL = C_SQL + " FROM " & KUL.tper & "stkhdet, " & KUL.tfrm & "stok"
        C_SQL += " WHERE "
        ' Only the outgoing side (a_gc 'C') of the slip is listed here.
        C_SQL = C_SQL + " " & KUL.tper & "stkhdet.a_gc = N'C' AND "
        C_SQL = C_SQL + " " & KUL.tper & "stkhdet.a_tur = " & T_TUR & " AND "
        C_SQL = C_SQL + " " & KUL.tper & "stkhdet.a_id = " & T_ID & " AND "
        ' This condition is what pairs each line with its stok row in the comma join, so a line
        ' whose stock id has no stok row is left out.
        C_SQL = C_SQL + " " & KUL.tper & "stkhdet.a_stok_id = " & KUL.tfrm & "stok.a_id"
        R_Tablo = SQL_TABLO(C_SQL, "T", False, False, False)
        DGV_Data_Yukle(DGV3, R_Tablo)
    End Sub

    ''' <summary>
    ''' Updates the first TGrid1 row for stock S_Id after S_Mik has been taken off its closed
    ''' quantity. a_kapamik is written before a_kalan is computed, so a_kalan uses the new value:
    ''' with a_miktar 10, a_kapamik 6 and S_Mik 4, a_kapamik becomes 2 and a_kalan becomes 8.
    ''' a_hesmik is overwritten with S_Mik rather than added to. If no row matches, nothing changes.
    ''' </summary>
    Public Sub T_Satir_Guncelle(ByVal S_Id As Long, ByVal S_Mik As Double)
        Dim i As Integer = 0
        For i = 0 To TGrid1.DGV.Rows.Count - 1
            If NULN(TGrid1.DGV, i, "a_stok_id") = S_Id Then

                TGrid1.DGV("a_hesmik", i).Value = S_Mik
                TGrid1.DGV("a_kapamik", i).Value = NULD(TGrid1.DGV, i, "a_kapamik") - S_Mik
                TGrid1.DGV("a_kalan", i).Value = NULD(TGrid1.DGV, i, "a_miktar") - NULD(TGrid1.DGV, i, "a_kapamik")

                ' Only the first matching row is changed; a second row for the same stock is left
                ' as it is.
                Exit For
            End If
        Next
    End Sub
    ''' <summary>
    ''' Deletes the slip selected in DGV2 and undoes its effects, in this order: check that the
    ''' header exists, ask for confirmation, reset and reload TGrid1, reverse quantities and closed
    ''' amounts line by line, delete the detail and header rows, delete the link, then reload DGV2.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim C_SQL As String = "" : Dim D_Tablo As New DataTable : Dim R_Tablo As New DataTable
        Dim i As Integer = 0
        Dim T_GID As Long = 0 : Dim C_DepID As Long = 0
        Dim T_TUR As Long = 0 : Dim T_ID As Long = 0
        Dim T_TRH As String = ""
        Dim B_SIL As Boolean = False

        Try
            T_TUR = NULN(DGV2, DGV2.CurrentCell.RowIndex, "a_tur")
            T_ID = NULN(DGV2, DGV2.CurrentCell.RowIndex, "a_id")
            ' The slip's date is kept so it can be written into TbTarih7 after the delete; if
            ' reading the row fails, TTAR.TARIH is used instead.
            T_TRH = NULA(DGV2, DGV2.CurrentCell.RowIndex, "a_tarih")
        Catch ex As Exception
            T_TUR = 0 : T_ID = 0
            T_TRH = TTAR.TARIH
        End Try

        If T_TUR = 0 Or T_ID = 0 Then Exit Sub

        C_SQL = "SELECT a_tur, a_id, a_ambar_id, a_oplan_id, a_yer, a_yertur, a_yerid "
        C_SQL = C_SQL + " FROM " + KUL.tper + "stkhmas"
        C_SQL = C_SQL + " WHERE a_gc = N'C' and a_tur = " & T_TUR & " AND a_id = " & T_ID & ""
        ' The header lookup also catches a slip already removed by another user. Only a_ambar_id
        ' and a_oplan_id are used afterwards.
        R_Tablo = SQL_TABLO(B_SQL, C_SQL, "T", False, False, False)
        If R_Tablo.Rows.Count = 0 Then
            SORU("Uyarı", "Silinmek istenilen kayıt bulunamıyor. Başka bir kullanıcı silmiş olabilir.", "T")
            Exit Sub
        End If

        ' a_oplan_id feeds the "G-" calls and a_ambar_id the "C-" calls in the loop below.
        C_DepID = NULN(R_Tablo, 0, "a_oplan_id")
        T_GID = NULN(R_Tablo, 0, "a_ambar_id")
        If SORU("Dikkat", "Stok işlemini silmek istiyormusunuz ? ", "HE") = "Hayır" Then Exit Sub

        TGrid1.DGV.ReadOnly = False
        ' Item("bos", 0) needs a row 0 to exist, so this line throws if TGrid1 has no rows. After
        ' Clear and Add, the same cell is taken again from the new empty row.
        H_Hucre = TGrid1.DGV.Item("bos", 0) : TGrid1.DGV.CurrentCell = H_Hucre
        TGrid1.DGV.Rows.Clear()
        TGrid1.DGV.Rows.Add()
        TGrid1.Refresh()
        TGrid1.DGV.Refresh()
        TGrid1.Focus()
        H_Hucre = TGrid1.DGV.Item("bos", 0) : TGrid1.DGV.CurrentCell = H_Hucre

        ' stok_fisi is given type 89, the same type that depistbag uses for requests, together
        ' with the request id. T_TOPLAM_HESAPLA runs here and again at the end, after the loop has
        ' corrected the rows.
        stok_fisi(89, Val(K_ID.Text))
        T_TOPLAM_HESAPLA()

        TGrid1.DGV.ReadOnly = False
        TGrid1.Refresh()
        TGrid1.DGV.Refresh()
        TGrid1.Focus()
        H_Hucre = TGrid1.DGV.Item("bos", 0) : TGrid1.DGV.CurrentCell = H_Hucre

        'stok harekesini iptal yani tekrar düzeltme yap.
        C_SQL = ""
        C_SQL = "SELECT a_tur, a_id, a_stok_id, a_mik, a_sira, a_ambar_id"
        C_SQL += " FROM " + KUL.tper + "stkhdet "
        C_SQL += " WHERE a_gc = N'C' and a_tur = " & T_TUR & " AND a_id = " & T_ID & ""
        D_Tablo = SQL_TABLO(C_SQL, "T", False, False, False)
        ' For each outgoing line, following the comment above, the sending warehouse T_GID gets
        ' the line's a_mik back and the receiving warehouse C_DepID loses it. For a 5-unit line,
        ' T_GID gains 5 and C_DepID loses 5.
        For i = 0 To D_Tablo.Rows.Count - 1
            'çıkış deposundan miktar arttırılır. giriş deposundan miktar düşürülür.
            BG.depo_stok_miktar(T_GID, NULN(D_Tablo, i, "a_stok_id"), NULD(D_Tablo, i, "a_mik"), "C-")
            BG.depo_stok_miktar(C_DepID, NULN(D_Tablo, i, "a_stok_id"), NULD(D_Tablo, i, "a_mik"), "G-")

            ' Lowers the request's closed quantity for this stock by the same amount, so a_kapamik
            ' 8 with a 5-unit line becomes 3. The grid row is updated only if this database update
            ' succeeded, which keeps TGrid1 in step with depistdet.
            C_SQL = "UPDATE " & KUL.tper & "depistdet"
            C_SQL += " SET a_kapamik = a_kapamik - " & NULD(D_Tablo, i, "a_mik") & ""
            C_SQL += " WHERE (a_id = " & Val(K_ID.Text) & ") AND (a_stok_id = " & NULN(D_Tablo, i, "a_stok_id") & ")"
            If SQL_KOS(C_SQL, False) Then
                T_Satir_Guncelle(NULN(D_Tablo, i, "a_stok_id"), NULD(D_Tablo, i, "a_mik"))
            End If

        Next

        ' The deletes are chained: incoming lines are removed only after the outgoing lines
        ' succeed, and the header only after both. B_SIL becomes True only when all three succeed.
        C_SQL = "DELETE FROM " & KUL.tper & "stkhdet"
        C_SQL += " WHERE a_gc = N'C' and a_tur = " & T_TUR & " AND a_id = " & T_ID & ""
        If SQL_KOS(C_SQL, False) Then
            C_SQL = "DELETE FROM " & KUL.tper & "stkhdet"
            ' The receiving side of the transfer is stored under a_tur 50 with the same a_id,
            ' whatever T_TUR is.
            C_SQL += " WHERE a_gc = N'G' and a_tur = 50  AND a_id = " & T_ID & ""
            If SQL_KOS(C_SQL, False) Then

                C_SQL = "DELETE FROM " + KUL.tper + "stkhmas"
                C_SQL = C_SQL + " WHERE a_gc = N'C' and  a_tur = " & T_TUR & " AND a_id = " & T_ID & ""
                If SQL_KOS(C_SQL, False) Then
                    B_SIL = True
                    SORU("Bilgi", "Stok Fişi Silindi", "T")
                End If
            Else

            End If

        End If
        TbTarih7.TextBox1.Text = T_TRH
        C_SQL = "DELETE "
        C_SQL += " FROM " & KUL.tper & "depistbag"
        C_SQL += " WHERE (a_dtf_tur = " & T_TUR & ") AND (a_dtf_id = " & T_ID & ")"
        ' AndAlso means the depistbag link is deleted only when the slip was fully deleted;
        ' otherwise the DELETE is never executed.
        If B_SIL AndAlso SQL_KOS(C_SQL, False) Then

        End If
        ' Rebuilds DGV2's list of slips still linked to this request. ambar is joined twice, the
        ' second time as ambar_1, to name the sending (C_DEPO) and receiving (G_DEPO) warehouses.
        ' The INNER JOINs drop any slip whose warehouse row is missing.
        C_SQL = "SELECT " & KUL.tper & "stkhmas.a_tur, " & KUL.tper & "stkhmas.a_id, " & KUL.tper & "stkhmas.a_tarih, " & KUL.tper & "stkhmas.a_kod, " & KUL.tper & "stkhmas.a_bno, "
        C_SQL += " " & KUL.tper & "stkhmas.a_ack, " & KUL.tper & "stkhmas.a_tuttop, " & KUL.tper & "stkhmas.a_ambar_id, " & KUL.tper & "stkhmas.a_oplan_id, " & KUL.tfrm & "ambar.a_adi AS C_DEPO, "
        C_SQL += " " & KUL.tfrm & "ambar_1.a_adi AS G_DEPO"
        C_SQL += " FROM " & KUL.tper & "stkhmas INNER JOIN"
        C_SQL += " " & KUL.tfrm & "ambar ON " & KUL.tper & "stkhmas.a_ambar_id = " & KUL.tfrm & "ambar.a_id INNER JOIN"
        C_SQL += " " & KUL.tfrm & "ambar AS " & KUL.tfrm & "ambar_1 ON " & KUL.tper & "stkhmas.a_oplan_id = " & KUL.tfrm & "ambar_1.a_id"
        C_SQL += " INNER JOIN " & KUL.tper & "depistbag ON " & KUL.tper & "stkhmas.a_tur = " & KUL.tper & "depistbag.a_dtf_tur AND " & KUL.tper & "stkhmas.a_id = " & KUL.tper & "depistbag.a_dtf_id"
        C_SQL += " WHERE "
        C_SQL += " (" & KUL.tper & "depistbag.a_dif_tur = 89) AND "
        C_SQL += " (" & KUL.tper & "depistbag.a_dif_id = " & Val(K_ID.Text) & ")"
        R_Tablo = SQL_TABLO(C_SQL, "T", False, False, False)
        DGV_Data_Yukle(DGV2, R_Tablo)

        Call T_TOPLAM_HESAPLA()
    End Sub

    ''' <summary>
    ''' Prints the selected slip by handing a CREATE VIEW statement for depo_trans to
    ''' RAPOR_YARAT.OLUSTUR, then opening A_GRPYAZDIR modally with the slip's type and id.
    ''' </summary>
    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        Dim A_gec As New RAPOR_YARAT : Dim C_SQL As String = ""
        Dim T_GID As Long = 0 : Dim C_DepID As Long = 0
        Dim T_TUR As Long = 0 : Dim T_ID As Long = 0
        Try
            T_TUR = NULN(DGV2, DGV2.CurrentCell.RowIndex, "a_tur")
            T_ID = NULN(DGV2, DGV2.CurrentCell.RowIndex, "a_id")
        Catch ex As Exception
            T_TUR = 0 : T_ID = 0
        End Try

        If T_TUR = 0 Or T_ID = 0 Then Exit Sub

        C_SQL = ""
        C_SQL = "CREATE VIEW dbo.depo_trans"
        C_SQL += " AS"
        C_SQL += " SELECT TOP 100000000 "
        C_SQL = C_SQL + " " & KUL.tper & "stkhdet.a_tur, "
        C_SQL = C_SQL + " " & KUL.tper & "stkhdet.a_id, "
        C_SQL = C_SQL + " " & KUL.tper & "stkhdet.a_sira, "
        C_SQL = C_SQL + " " & KUL.tper & "stkhdet.a_stok_id as sid, "
        C_SQL = C_SQL + " " & KUL.tper & "stkhdet.a_mik as smik, "
        C_SQL = C_SQL + " " & KUL.tper & "stkhdet.a_ack as sack, "
        C_SQL = C_SQL + " " & KUL.tper & "stkhdet.a_brmfiy as sfiy, "
        C_SQL = C_SQL + " " & KUL.tper & "stkhdet.a_isk as sisko, "
        C_SQL = C_SQL + " " & KUL.tper & "stkhdet.a_tutar as stut, "
        C_SQL = C_SQL + " " & KUL.tper & "stkhdet.a_isktut as sist, "
        C_SQL = C_SQL + " " & KUL.tfrm & "stok.a_kod as skod, "
        C_SQL = C_SQL + " " & KUL.tfrm & "stok.a_adi as sadi, "
        C_SQL = C_SQL + " " & KUL.tfrm & "stok.a_birim as sbirim, "
        C_SQL = C_SQL + " " & KUL.tfrm & "stok.a_grup1 as grup, "
        C_SQL = C_SQL + " " & KUL.tfrm & "stok.a_grup2 as grup2, "
        C_SQL = C_SQL + " " & KUL.tfrm & "stok.a_grup3 as grup3, "
        C_SQL = C_SQL + " " & KUL.tfrm & "stok.a_grup4 as grup4, "
        C_SQL = C_SQL + " " & KUL.tfrm & "stok.a_grup5 as grup5, "
        C_SQL = C_SQL + " " & KUL.tfrm & "stok.a_grup6 as grup6, "

        ' Header values from the form are embedded as N'' literals, and each single quote is
        ' doubled, so text a'b becomes 'a''b' and stays inside the literal. Every row of the
        ' result carries the same header values.
        C_SQL = C_SQL + " N'" & Replace(TextBox7.Text, "'", "''") & "' as Islem_No, "
        C_SQL = C_SQL + " N'" & Replace(TextBox8.Text, "'", "''") & "' as Belge_No, "
        C_SQL = C_SQL + " N'" & Replace(TbTarih3.TextBox1.Text, "'", "''") & "' as Islem_Tarihi, "
        C_SQL = C_SQL + " N'" & Replace(TbTarih4.TextBox1.Text, "'", "''") & "' as Sevk_Tarihi, "
        C_SQL = C_SQL + " N'" & Replace(CC_Combo.Text, "'", "''") & "' as CD_Adi, "
        C_SQL = C_SQL + " N'" & Replace(GG_Combo.Text, "'", "''") & "' as GD_Adi, "
        C_SQL = C_SQL + " N'" & Replace(TextBox9.Text, "'", "''") & "' as Aciklama, "
        C_SQL = C_SQL + " N'" & Replace(KUL.FIRAD, "'", "''") & "' as Firma_Adi "
        C_SQL = C_SQL + " FROM " & KUL.tper & "stkhdet, " & KUL.tfrm & "stok"
        C_SQL += " WHERE "
        C_SQL = C_SQL + " " & KUL.tper & "stkhdet.a_gc = N'C' AND "
        C_SQL = C_SQL + " " & KUL.tper & "stkhdet.a_tur = " & T_TUR & " AND "
        C_SQL = C_SQL + " " & KUL.tper & "stkhdet.a_id = " & T_ID & " AND "
        C_SQL = C_SQL + " " & KUL.tper & "stkhdet.a_stok_id = " & KUL.tfrm & "stok.a_id"
        A_gec.OLUSTUR(C_SQL, "depo_trans")
        '---- EKRANDAN VERİ GÖNDER----
        Dim rpr1 As New A_GRPYAZDIR
        rpr1.TUR = T_TUR
        rpr1.IDD = T_ID

        rpr1.ShowDialog()

        TextBox9.Focus()
    End Sub

    ''' <summary>
    ''' Requires DGV1 to have rows, then opens DEPISTEK_ANALIZ as an MDI child of F_Ana with the
    ''' current filters copied into its labels. Veri_Yukle is called only after Show.
    ''' </summary>
    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        If DGV1.Rows.Count = 0 Then
            SORU("Bilgi", "Analiz Edilmek İstenilen Fişler Seçilmemiş.", "T")
            Exit Sub
        End If

        Dim NEW_FORM As New DEPISTEK_ANALIZ
        NEW_FORM.MdiParent = F_Ana
        ' The label tells which date field the date range applies to: Kayıt Tarihi when
        ' RadioButton2 is checked, otherwise Sevk Tarihi, translated by Sozlukde_Bul for L_LISAN.
        If RadioButton2.Checked = True Then
            NEW_FORM.Label1.Text = Sozlukde_Bul("Kayıt Tarihi", L_LISAN)
        Else
            NEW_FORM.Label1.Text = Sozlukde_Bul("Sevk Tarihi", L_LISAN)
        End If
        NEW_FORM.Label4.Text = TbTarih1.TextBox1.Text
        NEW_FORM.Label5.Text = TbTarih2.TextBox1.Text

        NEW_FORM.Label7.Text = DG_Combo.Text
        ' The id is read from a fixed slice of the combo text: up to 10 characters starting at
        ' position 200, trimmed and passed to Val. If the text is shorter than 200 characters, Mid
        ' returns an empty string and Val yields 0.
        NEW_FORM.Label7.Tag = Val(Trim(Mid(DG_Combo.Text, 200, 10)))
        NEW_FORM.Label8.Text = DC_Combo.Text
        NEW_FORM.Label8.Tag = Val(Trim(Mid(DC_Combo.Text, 200, 10)))
        NEW_FORM.Label9.Text = TextBox4.Text
        NEW_FORM.Label10.Text = TextBox11.Text
        NEW_FORM.Label14.Text = S_Combo.Text
        NEW_FORM.Label14.Tag = Val(Trim(Mid(S_Combo.Text, 200, 10)))
        NEW_FORM.Label16.Text = ComboBox6.Text
        NEW_FORM.Show()


        NEW_FORM.Veri_Yukle()
    End Sub
    ''' <summary>
    ''' Previews the selected slip in FR_Goster with the r_depo_trsist.frx report file. It uses the
    ''' same columns and header literals as Button13, but runs the SELECT directly instead of
    ''' through a view.
    ''' </summary>
    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click
        Dim C_SQL As String = "" : Dim D_Tablo As New DataTable : Dim R_Tablo As New DataTable
        Dim i As Integer = 0 : Dim j As Integer = 0
        Dim T_GID As Long = 0 : Dim C_DepID As Long = 0
        Dim T_TUR As Long = 0 : Dim T_ID As Long = 0
        Try
            T_TUR = NULN(DGV2, DGV2.CurrentCell.RowIndex, "a_tur")
            T_ID = NULN(DGV2, DGV2.CurrentCell.RowIndex, "a_id")
        Catch ex As Exception
            T_TUR = 0 : T_ID = 0
        End Try

        If T_TUR = 0 Or T_ID = 0 Then Exit Sub

        C_SQL = ""
        C_SQL += "SELECT "
        C_SQL = C_SQL + " " & KUL.tper & "stkhdet.a_tur, "
        C_SQL = C_SQL + " " & KUL.tper & "stkhdet.a_id, "
        C_SQL = C_SQL + " " & KUL.tper & "stkhdet.a_sira, "
        C_SQL = C_SQL + " " & KUL.tper & "stkhdet.a_stok_id as sid, "
        C_SQL = C_SQL + " " & KUL.tper & "stkhdet.a_mik as smik, "
        C_SQL = C_SQL + " " & KUL.tper & "stkhdet.a_ack as sack, "
        C_SQL = C_SQL + " " & KUL.tper & "stkhdet.a_brmfiy as sfiy, "
        C_SQL = C_SQL + " " & KUL.tper & "stkhdet.a_isk as sisko, "
        C_SQL = C_SQL + " " & KUL.tper & "stkhdet.a_tutar as stut, "
        C_SQL = C_SQL + " " & KUL.tper & "stkhdet.a_isktut as sist, "
        C_SQL = C_SQL + " " & KUL.tfrm & "stok.a_kod as skod, "
        C_SQL = C_SQL + " " & KUL.tfrm & "stok.a_adi as sadi, "
        C_SQL = C_SQL + " " & KUL.tfrm & "stok.a_birim as sbirim, "
        C_SQL = C_SQL + " " & KUL.tfrm & "stok.a_grup1 as grup, "
        C_SQL = C_SQL + " " & KUL.tfrm & "stok.a_grup2 as grup2, "
        C_SQL = C_SQL + " " & KUL.tfrm & "stok.a_grup3 as grup3, "
        C_SQL = C_SQL + " " & KUL.tfrm & "stok.a_grup4 as grup4, "
        C_SQL = C_SQL + " " & KUL.tfrm & "stok.a_grup5 as grup5, "
        C_SQL = C_SQL + " " & KUL.tfrm & "stok.a_grup6 as grup6, "

        C_SQL = C_SQL + " N'" & Replace(TextBox7.Text, "'", "''") & "' as Islem_No, "
        C_SQL = C_SQL + " N'" & Replace(TextBox8.Text, "'", "''") & "' as Belge_No, "
        C_SQL = C_SQL + " N'" & Replace(TbTarih3.TextBox1.Text, "'", "''") & "' as Islem_Tarihi, "
        C_SQL = C_SQL + " N'" & Replace(TbTarih4.TextBox1.Text, "'", "''") & "' as Sevk_Tarihi, "
        C_SQL = C_SQL + " N'" & Replace(CC_Combo.Text, "'", "''") & "' as CD_Adi, "
        C_SQL = C_SQL + " N'" & Replace(GG_Combo.Text, "'", "''") & "' as GD_Adi, "
        C_SQL = C_SQL + " N'" & Replace(TextBox9.Text, "'", "''") & "' as Aciklama, "
        C_SQL = C_SQL + " N'" & Replace(KUL.FIRAD, "'", "''") & "' as Firma_Adi "
        C_SQL = C_SQL + " FROM " & KUL.tper & "stkhdet, " & KUL.tfrm & "stok"
        C_SQL += " WHERE "
        C_SQL = C_SQL + " " & KUL.tper & "stkhdet.a_gc = N'C' AND "
        C_SQL = C_SQL + " " & KUL.tper & "stkhdet.a_tur = " & T_TUR & " AND "
        C_SQL = C_SQL + " " & KUL.tper & "stkhdet.a_id = " & T_ID & " AND "
        C_SQL = C_SQL + " " & KUL.tper & "stkhdet.a_stok_id = " & KUL.tfrm & "stok.a_id"
        ' The same query runs twice into two separate DataTables; one is passed as R_VERI and the
        ' other as R_VERI1.
        Dim DS1 As DataTable = SQL_TABLO(C_SQL, "VERI", True, True, True)
        Dim ds2 As DataTable = SQL_TABLO(C_SQL, "VERI", True, True, True)
        Dim RAPOR_FORM As New FR_Goster
        RAPOR_FORM.R_TUR = "DATA1"
        RAPOR_FORM.R_DOSYA = "r_depo_trsist.frx"
        RAPOR_FORM.R_VERI = DS1
        RAPOR_FORM.R_VERI1 = ds2
        RAPOR_FORM.R_SQL = ""
        RAPOR_FORM.MdiParent = F_Ana
        RAPOR_FORM.Show()
        FARE(Me, 0)
    End Sub


#End Region
End Class
