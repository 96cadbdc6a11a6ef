Imports Xunit
Imports eyaz.eyazdll4

''' <summary>Depot transfer requests (DEPISTEK), their management (DEPISTEK_ONAY), locks and notes.</summary>
Public Class DepoTestleri
    ''' <summary>
    ''' This shared flag makes the depot and stock rows be inserted only once per process, even
    ''' though every test builds a new instance.
    ''' </summary>
    Private Shared Hazir As Boolean

    Public Sub New()
        Ortam.Baslat()
        If Hazir Then Return
        Hazir = True
        SQL_KOS("INSERT INTO tbl_001_ambar (a_id, a_kod, a_adi, a_subeid) VALUES (88, 88, 'Yan Depo', 1)")
        ' The unit prices are 10 for DP1 and 5 for DP2, which the totals below depend on.
        SQL_KOS("INSERT INTO tbl_001_stok (a_id, a_kod, a_adi, a_birim, a_sfiyat) VALUES (8801, 'DP1', 'Un', 'KG', 10), (8802, 'DP2', 'Şeker', 'KG', 5)")
    End Sub

    ''' <summary>A request from Merkez Depo to Yan Depo: DP1 × 1 and DP2 × 3, typed and saved.</summary>
    Private Function Istek_Gir(no As String) As ADISYON.DEPISTEK
        Dim F As New ADISYON.DEPISTEK
        F.Show()
        F.Button3.PerformClick()
        F.TextBox7.Text = no
        F.CC_Combo.SelectedIndex = Depo(F.CC_Combo, 1)
        F.GG_Combo.SelectedIndex = Depo(F.GG_Combo, 88)
        F.XGrid2.GridView1.SetRowCellValue(0, "a_kod", "DP1")
        F.XGrid2.GridView1.SetRowCellValue(1, "a_kod", "DP2")
        ' Only row 1 gets a quantity, so row 0 keeps its default quantity.
        F.XGrid2.GridView1.SetRowCellValue(1, "sbrmmik", 3)
        F.Button7.PerformClick()
        Return F
    End Function

    Private Function Depo(C As ComboBox, id As Long) As Integer
        ' Val reads the 10 characters at position 200 of each item. FindIndex returns -1 if no
        ' item has that id.
        Return C.Items.Cast(Of String).ToList().FindIndex(Function(x) Val(Mid(x, 200, 10)) = id)
    End Function

    Private Function Deger(sql As String) As Double
        ' Every query in these tests names its result column d and reads row 0.
        Return NULD(Ortam.Tablo(sql), 0, "d")
    End Function

    <Fact>
    Public Sub Iki_satirli_istek_kaydedilir_ve_yeniden_acilir()
        Dim F = Istek_Gir("T-1")
        F.Button8.PerformClick()
        F.TextBox4.Text = "T-1"
        F.Button2.PerformClick()
        F.Button4.PerformClick()
        ' X_ESKI_KAYIT shows that the saved request was found and opened again, not started as
        ' new.
        Assert.Equal(X_ESKI_KAYIT, F.KKON.Text)
        Assert.Equal(2, F.XGrid2.RowCount)
        Assert.Equal("DP2", F.XGrid2.X_NULA(1, "a_kod"))
        Assert.Equal(3.0, F.XGrid2.X_NULD(1, "a_miktar"))
        ' 25 = 1 × 10 for DP1 + 3 × 5 for DP2.
        Assert.Equal(25.0, Deger("SELECT a_tutar AS d FROM tbl_001_01_depistmas WHERE a_kod = 'T-1'"))
        F.Button8.PerformClick()
        F.Dispose()
    End Sub

    <Fact>
    Public Sub Transfer_fisi_stogu_tasir_ve_silinince_geri_alinir()
        Dim F = Istek_Gir("T-2")
        F.BFis_Kaydet.PerformClick()
        F.Button8.PerformClick()
        F.Dispose()
        Dim O As New ADISYON.DEPISTEK_ONAY
        O.Show()
        O.TextBox4.Text = "T-2"
        O.Button2.PerformClick()
        O.Button4.PerformClick()
        O.Button11.PerformClick()
        O.TGrid1.DGV("a_hesmik", 0).Value = 1
        ' The amounts 1 and 2 add up to the 3 that a_kapamik must total.
        O.TGrid1.DGV("a_hesmik", 1).Value = 2
        O.Button3.PerformClick()
        Dim id As String = O.K_ID.Text
        ' The 2 DP2 leave depot 1 and arrive in depot 88. With no earlier stock, that gives -2 and
        ' 2.
        Assert.Equal(-2.0, Deger("SELECT a_kalan AS d FROM tbl_001_stokdeg WHERE a_ambid = 1 AND a_id = 8802"))
        Assert.Equal(2.0, Deger("SELECT a_kalan AS d FROM tbl_001_stokdeg WHERE a_ambid = 88 AND a_id = 8802"))
        Assert.Equal(3.0, Deger("SELECT SUM(a_kapamik) AS d FROM tbl_001_01_depistdet WHERE a_id = " & id))
        Assert.Equal(4.0, Deger("SELECT COUNT(*) AS d FROM tbl_001_01_stkhdet h JOIN tbl_001_01_depistbag b ON h.a_tur = b.a_dtf_tur AND h.a_id = b.a_dtf_id WHERE b.a_dif_tur = 89 AND b.a_dif_id = " & id))
        Assert.Equal(1, O.DGV2.Rows.Count)

        ' Button5 must undo the whole transfer: the stock in depot 88, the closed amounts, the
        ' links and the stock slips that point to this request.
        O.Button5.PerformClick()
        Assert.Equal(0.0, Deger("SELECT a_kalan AS d FROM tbl_001_stokdeg WHERE a_ambid = 88 AND a_id = 8802"))
        Assert.Equal(0.0, Deger("SELECT SUM(a_kapamik) AS d FROM tbl_001_01_depistdet WHERE a_id = " & id))
        Assert.Equal(0.0, Deger("SELECT COUNT(*) AS d FROM tbl_001_01_depistbag WHERE a_dif_id = " & id))
        Assert.Equal(0.0, Deger("SELECT COUNT(*) AS d FROM tbl_001_01_stkhmas WHERE a_yer = 'DEPIST' AND a_yerid = " & id))
        O.Dispose()
    End Sub

    <Fact>
    Public Sub Kilitli_belge_ikinci_kez_acilmaz_ve_BELGE_KILIT_serbest_birakir()
        Dim F = Istek_Gir("T-3")
        ' The id is read right after the save, before the form is searched and reopened.
        Dim id As String = F.K_ID.Text
        F.Button8.PerformClick()
        F.TextBox4.Text = "T-3"
        F.Button2.PerformClick()
        F.Button4.PerformClick()
        Dim G As New ADISYON.DEPISTEK
        G.Show()
        G.TextBox4.Text = "T-3"
        G.Button2.PerformClick()
        Try
            ' Acting as user 2 while user 1 holds the request open, the form opens as new and K_ID
            ' stays as it was.
            KUL.KOD = "2"
            Dim Onceki = G.K_ID.Text
            G.Button4.PerformClick()
            Assert.Equal(X_YENI_KAYIT, G.KKON.Text)
            Assert.Equal(Onceki, G.K_ID.Text) ' a later save stays off the locked request
            KUL.KOD = "1"
            Dim B As New ADISYON.BELGE_KILIT
            B.Show()
            B.DGV1.ClearSelection()
            ' Only the row of this request is selected, so Button1 releases just its lock.
            For i = 0 To B.DGV1.Rows.Count - 1
                B.DGV1.Rows(i).Selected = (NULA(B.DGV1, i, "a_id") = id)
            Next
            B.Button1.PerformClick()
            Assert.Equal(0.0, Deger("SELECT COUNT(*) AS d FROM tbl_001_men_kilit WHERE a_id = " & id))
            B.Dispose()
            KUL.KOD = "2"
            G.Button4.PerformClick()
            Assert.Equal(X_ESKI_KAYIT, G.KKON.Text)
        Finally
            ' The user is put back in Finally so a failed assertion does not leave later tests
            ' running as user 2.
            KUL.KOD = "1"
        End Try
        F.Dispose()
        G.Dispose()
    End Sub

    <Fact>
    Public Sub Ek_not_kaydedilir()
        Dim F = Istek_Gir("T-4")
        Dim T As New Timer With {.Interval = 100}
        ' The timer runs on the message loop, so it can fill in and save the note window while the
        ' Button20 click is still running. T.Stop keeps it from acting twice.
        AddHandler T.Tick, Sub()
                               For Each N In Application.OpenForms.OfType(Of ADISYON.EK_NOTLAR).ToList()
                                   T.Stop()
                                   N.TextBox1.Text = "Acele"
                                   N.Button3.PerformClick()
                               Next
                           End Sub
        T.Start()
        F.Button20.PerformClick()
        ' The note must be stored with type 89 under this request's id.
        Assert.Equal(1.0, Deger("SELECT COUNT(*) AS d FROM tbl_001_01_nots WHERE a_tur = 89 AND a_not = 'Acele' AND a_id = " & F.K_ID.Text))
        F.Dispose()
    End Sub
End Class
