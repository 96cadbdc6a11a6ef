Imports Xunit
Imports eyaz.eyazdll4

''' <summary>
''' Panels, menus, choice menus, product notes, cancel reasons, printed forms and the dictionary:
''' each screen opened from its menu item, rows entered on its grids and saved with its Kaydet
''' button, then read where the program reads them. Products 9201-9203 are this file's own.
''' </summary>
Public Class TanimTestleri2
    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, so this seeding runs before every
    ''' test. Each product is inserted only when its a_id is absent, so repeated runs do not collide
    ''' on existing keys.
    ''' </summary>
    Public Sub New()
        Ortam.Baslat()
        ' Each entry is an "id, 'name'" fragment that drops straight into the SELECT list.
        ' Splitting on the comma recovers the id for the NOT EXISTS check; for example "9201,
        ' 'Mercimek'" gives "9201".
        For Each U In {"9201, 'Mercimek'", "9202, 'Ezogelin'", "9203, 'Çorba Menüsü'"}
            SQL_KOS("INSERT INTO tbl_001_stok (a_id, a_adi) SELECT " & U & " WHERE NOT EXISTS (SELECT 1 FROM tbl_001_stok WHERE a_id = " & U.Split(","c)(0) & ")")
        Next
    End Sub

    ''' <summary>
    ''' Returns the newest MDI child of type T after the menu item is clicked, so a screen opened
    ''' earlier in the same session is not picked up. Last throws if the click opened no such child.
    ''' </summary>
    Private Shared Function Ac(Of T As Form)(Oge As ToolStripMenuItem) As T
        Oge.PerformClick()
        ' Pumps pending window messages so the form opened by the click has finished loading
        ' before the MDI children are searched.
        Application.DoEvents()
        Return ADISYON.Genel.F_Ana.MdiChildren.OfType(Of T).Last
    End Function

    ''' <summary>A row added with the screen's Ekle button on grid DGV (under the row chosen above), filled with the values.</summary>
    Private Shared Function Satir(DGV As DataGridView, ParamArray Degerler() As Object) As DataRowView
        ' Focus is set on DGV before the form-wide Button1 is clicked, because the new row is then
        ' taken from DGV.CurrentRow.
        DGV.Focus()
        ' With searchAllChildren set to True, every control named Button1 is found; the first is
        ' used, and the call throws if the form has none.
        CType(DGV.FindForm.Controls.Find("Button1", True)(0), Button).PerformClick()
        Dim R As DataRowView = DGV.CurrentRow.DataBoundItem
        ' Degerler holds column/value pairs. For example, "a_sat", 1, "a_sut", 2, "a_sid", 9201
        ' sets three columns. An odd count fails on the I + 1 index.
        For I As Integer = 0 To Degerler.Length - 1 Step 2
            R(Degerler(I)) = Degerler(I + 1)
        Next
        ' Commits the pending edit so the values are in the DataRow when Kaydet saves the table.
        R.EndEdit()
        Return R
    End Function

    <Fact>
    Public Sub Panel_satis_ekraninin_panel_listesine_duser()
        ' Grid DGV1 holds the panel header, DGV2 a product at row 1, column 2, and DGV3 the user
        ' allowed to see the panel; all three are saved with one Kaydet press.
        Dim F = Ac(Of ADISYON.PANEL)(ADISYON.Genel.F_Ana.A01_09)
        Dim P = Satir(F.DGV1, "a_adi", "Çorbalar T2")
        Satir(F.DGV2, "a_sat", 1, "a_sut", 2, "a_sid", 9201)
        Satir(F.DGV3, "a_userid", 1)
        F.Button3.PerformClick()
        F.Close()
        Dim Oda As New ADISYON.Satis_Oda
        Oda.Listele4()
        ' The panel list entry must start with the panel name and end with the panel's a_pid,
        ' which ties the list text to the saved header row.
        Assert.Contains(Oda.ListBox4.Items.Cast(Of String), Function(S) S.StartsWith("Çorbalar T2 ") AndAlso S.EndsWith(" " & P("a_pid")))
        Assert.Equal(9201L, NULN(Ortam.Tablo("SELECT a_sid FROM tbl_001_men_pandet WHERE a_pid = " & P("a_pid") & " AND a_sat = 1 AND a_sut = 2"), 0, "a_sid"))
        Assert.Equal(1, Ortam.Tablo("SELECT a_userid FROM tbl_001_men_panuser WHERE a_panid = " & P("a_pid")).Rows.Count)
    End Sub

    <Fact>
    Public Sub Menu_ve_serbest_menu_icerikleriyle_kaydedilir()
        Dim F = Ac(Of ADISYON.Menu)(ADISYON.Genel.F_Ana.A01_10)
        Dim M = Satir(F.DGV1, "a_kod", "M1", "a_adi", "Çorba İkilisi")
        Satir(F.DGV2, "a_sid", 9201, "a_mik", 1)
        Satir(F.DGV2, "a_sid", 9202, "a_mik", 2)
        F.Button3.PerformClick()
        F.Close()
        ' the parts of a menu as an online order reads them
        Assert.Equal(3.0, NULD(Ortam.Tablo("SELECT SUM(MDET.a_mik) AS n FROM tbl_001_men_menumas AS MMAS INNER JOIN tbl_001_men_menudet AS MDET ON MMAS.a_id = MDET.a_id WHERE MDET.a_id = " & M("a_id")), 0, "n"))
        Dim F2 = Ac(Of ADISYON.Menu2)(ADISYON.Genel.F_Ana.A01_11)
        ' On this screen the header row carries its own product (9203), and DGV2 lists what goes
        ' into it.
        Dim M2 = Satir(F2.DGV1, "a_adi", "Serbest", "a_sid", 9203)
        Satir(F2.DGV2, "a_sid", 9201, "a_mik", 1)
        F2.Button3.PerformClick()
        F2.Close()
        Assert.Equal(9201L, NULN(Ortam.Tablo("SELECT a_sid FROM tbl_001_men_menu2det WHERE a_id = " & M2("a_id")), 0, "a_sid"))
    End Sub

    <Fact>
    Public Sub Secmeli_menu_SecmeliMenu_ekraninda_gruplariyla_cikar()
        Dim F = Ac(Of ADISYON.Smenu)(ADISYON.Genel.F_Ana.A01_16)
        ' DGV1 takes the choice-menu product, DGV2 its choice groups, and DGV3 the dishes under
        ' the selected group.
        Satir(F.DGV1, "a_id", 9203)
        Dim G = Satir(F.DGV2, "a_gadi", "Çorba", "a_mik", 1)
        Satir(F.DGV3, "a_sid", 9201, "a_mik", 1)
        Satir(F.DGV3, "a_sid", 9202, "a_mik", 1)
        ' renaming the group takes its dishes along
        G.Row("a_gadi") = "Çorbalar"
        F.Button3.PerformClick()
        F.Close()
        ' SecID is set before Show so that loading reads the groups of product 9203.
        Dim S As New ADISYON.SecmeliMenu With {.SecID = 9203}
        S.Show()
        Dim Sayfa = S.XtraTabControl3.TabPages(0)
        Assert.Equal("Çorbalar", Sayfa.Text)
        ' The expected order is by name, Ezogelin before Mercimek, even though Mercimek was added
        ' first, so this also fixes the button order.
        Assert.Equal({"Ezogelin", "Mercimek"}, Sayfa.Controls.Cast(Of Control).Select(Function(B) B.Text).ToArray)
        S.Close()
    End Sub

    <Fact>
    Public Sub Urun_detaylari_Ozellik_ekraninda_listelenir()
        Dim F = Ac(Of ADISYON.urundetay)(ADISYON.Genel.F_Ana.A01_13)
        Satir(F.DGV1, "a_sid", 9202, "a_not", "Limonlu")
        Satir(F.DGV1, "a_sid", 9202, "a_not", "Acılı")
        F.Button3.PerformClick()
        F.Close()
        Dim O As New ADISYON.Ozellik
        ' The product id is placed in Label1.Tag before Show, since loading reads it from there.
        O.Label1.Tag = 9202
        O.Show()
        ' As with the choice menu, the expected order is alphabetical, not entry order (Limonlu
        ' was entered first).
        Assert.Equal({"Acılı", "Limonlu"}, O.ButList1.DTX.Rows.Cast(Of DataRow).Select(Function(R) R("a_adi").ToString).ToArray)
        O.Close()
    End Sub

    <Fact>
    Public Sub Urun_detayi_urunsuz_satirla_kaydedilmez()
        Dim F = Ac(Of ADISYON.urundetay)(ADISYON.Genel.F_Ana.A01_13)
        ' This row gets a note but no product yet; its product is picked in the combo below.
        Satir(F.DGV1, "a_not", "Bol Soğanlı")
        F.DGV1.BeginEdit(False) ' its product chosen from the list
        Dim L As ComboBox = F.DGV1.EditingControl
        L.SelectedValue = 9201
        ' Setting SelectedValue from code does not raise SelectionChangeCommitted in WinForms, so
        ' the event is raised here by its method name.
        Cagir(L, "OnSelectionChangeCommitted", EventArgs.Empty)
        Satir(F.DGV1, "a_not", "Sade")
        F.DGV1.BeginEdit(False)
        ' The second row's combo must start empty rather than carry over 9201 from the row above.
        Assert.Equal("", F.DGV1.EditingControl.Text) ' no product shown where none was chosen
        F.Button3.PerformClick()
        Assert.Equal("Ürün boş olan satır kaydedilemez.", SON_MESAJ)
        ' The valid 9201 row is not stored either, so one bad row blocks the whole save.
        Assert.Equal(0, Ortam.Tablo("SELECT a_not FROM tbl_001_men_urundetay WHERE a_sid = 9201").Rows.Count)
        F.Close()
    End Sub

    <Fact>
    Public Sub Iptal_nedeni_adi_bos_satirla_kaydedilmez()
        Dim F = Ac(Of ADISYON.Iptal_Neden)(ADISYON.Genel.F_Ana.A01_15)
        Satir(F.DGV1, "a_kod", "T21", "a_adi", "Müşteri vazgeçti")
        ' This row is left without a_adi; it is returned so its name can be filled in after the
        ' refused save.
        Dim Bos = Satir(F.DGV1, "a_kod", "T22")
        F.Button3.PerformClick()
        Assert.Contains("boş", SON_MESAJ)
        ' As with product notes, the complete T21 row is not written while T22 is blank.
        Assert.Equal(0, Ortam.Tablo("SELECT a_id FROM tbl_001_men_iptal_neden WHERE a_kod = 'T21'").Rows.Count)
        Bos.Row("a_adi") = "Yanlış sipariş"
        ' After the blank name is filled, a second Kaydet press saves both rows.
        F.Button3.PerformClick()
        F.Close()
        Assert.Equal({"Müşteri vazgeçti", "Yanlış sipariş"}, Ortam.Tablo("SELECT a_adi FROM tbl_001_men_iptal_neden WHERE a_kod IN ('T21', 'T22') ORDER BY a_kod").Rows.Cast(Of DataRow).Select(Function(R) R(0).ToString).ToArray)
    End Sub

    <Fact>
    Public Sub Iptal_fisi_tasarimi_mutfak_yazicisina_fis_metni_yollar()
        Dim F = Ac(Of ADISYON.FIS_DIZ)(ADISYON.Genel.F_Ana.A04_13)
        ' a_tur 92 and a_aciklama IPTAL are the keys the design is read back by below. The [a_mik]
        ' and [a_adi] placeholders in a_ondeger match the column names of a_sql.
        Satir(F.DGV1, "a_tur", 92, "a_aciklama", "IPTAL",
              "a_sql", "SELECT S.a_adi, SIL.a_mik FROM tbl_001_men_silinen AS SIL INNER JOIN tbl_001_stok AS S ON SIL.a_sid = S.a_id WHERE SIL.a_id = @Sil_ID",
              "a_ondeger", "*** IPTAL *** [a_mik] x [a_adi]")
        F.Button3.PerformClick()
        F.Close()
        ' a cancelled line of product 9201, whose kitchen 9201 prints at YAZICI-T2
        SQL_KOS("INSERT INTO tbl_001_men_mutfak (a_id, a_adi, a_yazyol, a_sube) VALUES (9201, 'Mutfak T2', 'YAZICI-T2', 92)")
        SQL_KOS("INSERT INTO tbl_001_men_urunmutfak (a_mid, a_sid) VALUES (9201, 9201)")
        SQL_KOS("INSERT INTO tbl_001_men_adisyon (a_mid, a_sira, a_sid, a_mutfakid, a_subeid) VALUES (9201, 1, 9202, 9201, 92)")
        ' a_id 92019 is the value handed to the print call below. The expected "2 x Mercimek" is
        ' this row's a_mik joined to product 9201's name.
        SQL_KOS("INSERT INTO tbl_001_men_silinen (a_id, a_sirax, a_mid, a_sid, a_mik, a_subeid) VALUES (92019, 0, 9201, 9201, 2, 92)")
        ' the design the sale screens pick for a cancel slip, queued as they queue it
        Dim D = Ortam.Tablo("SELECT a_kid, a_sql FROM tbl_001_fisdizmas WHERE (a_tur = 92) AND a_aciklama = N'IPTAL'")
        ' The design's a_kid and a_sql are passed as stored; the queue row is then found by a_masa
        ' = 9201, the value given third.
        ADISYON.Genel.Mutfak_Yazdir_Iptal_Matbu(NULN(D, 0, "a_kid"), NULA(D, 0, "a_sql"), 9201, 92019, 1)
        Dim Q = Ortam.Tablo("SELECT a_komut, a_veri FROM tbl_001_men_pserver WHERE a_masa = 9201")
        Assert.Equal("YAZICI-T2", NULA(Q, 0, "a_komut"))
        ' The filled template is queued with a trailing CRLF, and the printer path goes into
        ' a_komut.
        Assert.Equal("*** IPTAL *** 2 x Mercimek" & vbCrLf, NULA(Q, 0, "a_veri"))
    End Sub

    <Fact>
    Public Sub Sozluge_kaydedilen_kelime_cevrilir()
        Dim F = Ac(Of ADISYON.A_SOZLUK)(ADISYON.Genel.F_Ana.A04_14)
        Satir(F.DGV1, "a_kelime", "Mercimek Çorbası", "a_karsilik", "Lentil Soup")
        F.Button3.PerformClick()
        F.Close()
        ' The Finally block deletes Lisan.txt from the base directory and loads Lisan again,
        ' whether or not the assertion passes, so the saved word does not reach other tests.
        Try
            Assert.Equal("Lentil Soup", Sozlukde_Bul("Mercimek Çorbası", L_LISAN))
        Finally
            IO.File.Delete(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Lisan.txt"))
            Lisan_FYukle("Lisan")
        End Try
    End Sub
End Class
