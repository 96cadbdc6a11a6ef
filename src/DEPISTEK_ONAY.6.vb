' Handlers for a form that shows a master record with its detail lines. The record's id is read
' from K_ID.Text, and the same id drives both the report query and the status update. KUL.tper and
' KUL.tfrm are prefixed to the table names to build the full table names. The report button joins
' master, detail, stock, two warehouse rows and branch, then gives the viewer two result tables.
' Another handler changes grid cells only, copying a_pdasevk into a_hesmik for every row.
Imports eyaz.eyazdll4

Partial Public Class DEPISTEK_ONAY
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' All joins are inner joins, so a detail line whose stock, entry warehouse, exit warehouse or
    ''' branch row is missing drops out of the report. The ambar table is joined twice under two
    ''' aliases: once through a_gdepo_id and once through a_cdepo_id.
    ''' </summary>
    Private Sub Button23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button23.Click

        Dim SQL2 As String = ""
        Dim TAB_ARA As New DataTable
        Dim TABLO As New DataTable

        SQL2 = ""

        ' Columns from the detail, stock, warehouse and branch tables that share names with master
        ' columns (a_kod, a_adi, a_cuser and so on) get prefixed aliases, so every column name in
        ' the result DataTable is distinct.
        SQL2 = "SELECT Mas.a_id, Mas.a_kod, Mas.a_bno, Mas.a_cdepo_id, Mas.a_gdepo_id, Mas.a_sube_id, Mas.a_tarih, Mas.a_starih, Mas.a_ack, Mas.a_kulonay, Mas.a_yononay, " & _
               " Mas.a_tutar, Mas.a_cuser, Mas.a_cdate, Mas.a_ctime, Mas.a_muser, Mas.a_mdate, Mas.a_mtime, Det.a_sira AS Det_a_sira, Det.a_stok_id AS Det_a_stok_id, " & _
               " Det.a_miktar AS Det_a_miktar, Det.a_fiyat AS Det_a_fiyat, Det.a_tutar AS Det_a_tutar, Det.a_kapamik AS Det_a_kapamik, Det.a_hesmik AS Det_a_hesmik, " & _
               " Det.a_sack AS Det_a_sack, Det.a_cuser AS Det_a_cuser, Det.a_cdate AS Det_a_cdate, Det.a_ctime AS Det_a_ctime, Det.a_muser AS Det_a_muser, " & _
               " Det.a_mdate AS Det_a_mdate, Det.a_mtime AS Det_a_mtime, Stok.a_kod AS Stok_a_kod, Stok.a_adi AS Stok_a_adi, Stok.a_aadi, Stok.a_birim, Stok.a_tur, " & _
               " Stok.a_ekod, Stok.a_eadi, Stok.a_okod, Stok.a_barkod, Stok.a_1birim, Stok.a_1brmcar, Stok.a_2birim, Stok.a_2brmcar, Stok.a_alkdvor, Stok.a_sakdvor, Stok.a_aisk, " & _
               " Stok.a_sisk, Stok.a_acik, Stok.a_giren, Stok.a_cikan, Stok.a_kalan, Stok.a_afiyat, Stok.a_sfiyat, Stok.a_flkul, Stok.a_afliste, Stok.a_sfliste, Stok.a_bloke, Stok.a_grup1, " & _
               " Stok.a_grup2, Stok.a_grup3, Stok.a_aon, Stok.a_son, Stok.a_afkurid, Stok.a_sfkurid, Stok.a_fcarp, Stok.a_yazar, Stok.a_yayinevi, Stok.a_malim, Stok.a_muretim_giris, " & _
               " Stok.a_malim_iade, Stok.a_mdiger_giris, Stok.a_malim_indirim, Stok.a_msatis, Stok.a_msarf, Stok.a_mfire, Stok.a_msatis_iade, Stok.a_msatis_indirim, " & _
               " Stok.a_mdiger_cikis, Stok.a_otvid, Stok.a_kresim, Stok.a_bresim, Stok.a_ofiyat1, Stok.a_ofiyat2, Stok.a_ofiyat3, Stok.a_ofiyat4, Stok.a_ofiyat5, Stok.a_ofiyat6, " & _
               " Stok.a_ofkurid1, Stok.a_ofkurid2, Stok.a_ofkurid3, Stok.a_ofkurid4, Stok.a_ofkurid5, Stok.a_ofkurid6, Stok.a_puan, Stok.a_tplu, Stok.a_ykasa, Stok.a_bartip, " & _
               " Stok.a_marka, Stok.a_model, Stok.a_raf, Stok.a_grup4, Stok.a_grup5, Stok.a_grup6, Stok.a_intpfiyat, Stok.a_intvfiyat, Stok.a_akpas, Stok.a_pesfkurid, " & _
               " Stok.a_vadfkurid, Stok.a_mailkgilkc, Stok.a_mailkgilkctar, Stok.a_masongilkc, Stok.a_masongilkctar, Stok.a_mayuragort, Stok.a_mayuragorttar, Stok.a_1brmbar, " & _
               " Stok.a_1brmfiy, Stok.a_1brmkurid, Stok.a_2brmbar, Stok.a_2brmfiy, Stok.a_2brmkurid, Stok.a_oivy, Stok.a_mauretim, Stok.a_mauretimtar, Stok.a_xen, Stok.a_xboy, " & _
               " Stok.a_xyuk, Stok.a_xagir, Stok.a_xrenk, Stok.a_xursur, Stok.a_resim, Gir_Depo.a_kod AS Gir_Depo_a_kod, Gir_Depo.a_adi AS Gir_Depo_a_adi, " & _
               " Cik_Depo.a_kod AS Cik_Depo_a_kod, Cik_Depo.a_adi AS Cik_Depo_a_adi, Sube.a_kod AS Sube_a_kod, Sube.a_adi AS Sube_a_adi"

        SQL2 = SQL2 & " FROM "
        ' Master and detail tables take the KUL.tper prefix, while stock, ambar and sube take
        ' KUL.tfrm, so the two groups can resolve to different table sets.
        SQL2 = SQL2 & " " & KUL.tper & "depistmas AS Mas INNER JOIN"
        SQL2 = SQL2 & " " & KUL.tper & "depistdet AS Det ON Mas.a_id = Det.a_id INNER JOIN"
        SQL2 = SQL2 & " " & KUL.tfrm & "stok AS Stok ON Det.a_stok_id = Stok.a_id INNER JOIN"
        SQL2 = SQL2 & " " & KUL.tfrm & "ambar AS Gir_Depo ON Mas.a_gdepo_id = Gir_Depo.a_id INNER JOIN"
        SQL2 = SQL2 & " " & KUL.tfrm & "ambar AS Cik_Depo ON Mas.a_cdepo_id = Cik_Depo.a_id INNER JOIN"
        SQL2 = SQL2 & " " & KUL.tfrm & "sube AS Sube ON Mas.a_sube_id = Sube.a_id"
        ' Val reads the leading number of K_ID.Text. An empty or non-numeric text becomes 0, and
        ' "12abc" becomes 12.
        SQL2 = SQL2 & " WHERE(Mas.a_id = " & Val(Me.K_ID.Text) & ")"

        ' The identical query runs twice, giving one result for each of the viewer's two data
        ' slots, R_VERI and R_VERI1.
        TAB_ARA = SQL_TABLO(SQL2, "VERI", True, True, True)
        TABLO = SQL_TABLO(SQL2, "VERI", True, True, True)

        Dim RF As New FR_Goster

        RF.R_TUR = "DATA1"
        RF.R_DOSYA = "r_depo_istek2.frx"
        RF.R_VERI = TAB_ARA
        RF.R_VERI1 = TABLO
        ' R_SQL is left empty, so the report's data arrives only through the two tables set above.
        RF.R_SQL = ""

        ' The viewer opens as a non-modal MDI child of the main form, so this handler returns as
        ' soon as it is shown.
        RF.MdiParent = Genel.F_Ana
        RF.Show()

        FARE(Me, 0)

    End Sub

    ''' <summary>
    ''' Writes the combo box's selected value into a_statu of the master row in K_ID. For example, a
    ''' value of 3 with K_ID "15" gives "SET a_statu = 3 WHERE a_id = 15". The message appears only
    ''' when SQL_KOS reports success; a failure shows nothing.
    ''' </summary>
    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click

        Dim tsql As String = ""

        tsql = ""
        tsql = "Update " & KUL.tper & "depistmas"
        tsql = tsql & " SET "
        tsql = tsql & " a_statu    = " & Val(Me.ComboBox2.SelectedValue) & " "
        tsql = tsql & " WHERE  a_id = " & Val(Me.K_ID.Text) & "" & ""
        If SQL_KOS(tsql) Then MKUTU("Statü Güncellendi", "T", "Bilgi")

    End Sub

    Private Sub PDASevkleriAktarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PDASevkleriAktarToolStripMenuItem.Click

        Dim SAY As Integer = 0

        ' With an empty grid, RowCount - 1 is -1 and the loop does not run. Only the grid cells
        ' change here; nothing is written to the database.
        For SAY = 0 To Me.TGrid1.DGV.RowCount - 1
            Me.TGrid1.DGV.Item("a_hesmik", SAY).Value = NULD(Me.TGrid1.DGV, SAY, "a_pdasevk")
        Next

    End Sub

End Class
