Imports Xunit
Imports eyaz.eyazdll4

''' <summary>The definition screens of branches, areas, kitchens, tables, floor plan, settings, PDAs and customers.</summary>
Public Class TanimTestleri1
    ''' <summary>
    ''' Runs for every test, and there is no shared seed, so each test inserts the rows it needs.
    ''' </summary>
    Public Sub New()
        Ortam.Baslat()
    End Sub

    ''' <summary>
    ''' The New constraint lets the screen be built here. DoEvents lets its load messages run before
    ''' the test reads its grids.
    ''' </summary>
    Private Shared Function Ac(Of T As {Form, New})() As T
        Dim F As New T
        F.Show()
        Application.DoEvents()
        Return F
    End Function

    ''' <summary>A new grid row with the given field values.</summary>
    Private Shared Sub Satir(DGV As DataGridView, ParamArray Alanlar() As Object)
        Dim DT As DataTable = DGV.DataSource
        Dim R As DataRow = DT.NewRow
        For I As Integer = 0 To Alanlar.Length - 1 Step 2
            R(Alanlar(I)) = Alanlar(I + 1)
        Next
        DT.Rows.Add(R)
    End Sub

    ''' <summary>
    ''' Every query aliases its single value as n, and only the first row is read.
    ''' </summary>
    Private Shared Function Deger(sql As String) As Long
        Return NULN(Ortam.Tablo(sql), 0, "n")
    End Function

    <Fact>
    Public Sub Masa_kaydedilen_masa_bos_masalar_listesinde()
        Dim F = Ac(Of ADISYON.Masa)()
        ' The branch is given by name in the "a_sube adı" column.
        Satir(F.DGV1, "a_kod", "T1", "a_adi", "Teras 1", "a_sube adı", "Merkez")
        F.Button2.PerformClick()
        F.Close()
        Dim S As New ADISYON.Masa_Sec With {.PRM = "2"}
        S.Show()
        Assert.Contains(CType(S.DGV1.DataSource, DataTable).Rows.Cast(Of DataRow), Function(r) r("a_adi").ToString = "Teras 1")
        S.Close()
    End Sub

    <Fact>
    Public Sub Masayer_adi_bos_satir_hicbir_seyi_kaydetmez_secilen_mutfak_hemen_kaydedilir()
        SQL_KOS("INSERT INTO tbl_001_men_mutfak (a_id, a_kod, a_adi) VALUES (9120, 'OC', 'Ocakbaşı')")
        Dim F = Ac(Of ADISYON.Masayer)()
        Satir(F.DGV1, "a_kod", "B", "a_adi", "Bahçe")
        ' A row with an empty name blocks the whole save, so Bahçe is not written either.
        Satir(F.DGV1, "a_kod", "X", "a_adi", "")
        F.Button2.PerformClick()
        Assert.Equal(0L, Deger("SELECT COUNT(*) AS n FROM tbl_001_men_masayer WHERE a_adi = 'Bahçe'"))
        ' Once the empty-name row is deleted, the same save goes through.
        CType(F.DGV1.DataSource, DataTable).Select("a_kod = 'X'")(0).Delete()
        F.Button2.PerformClick()
        Assert.Equal(1L, Deger("SELECT COUNT(*) AS n FROM tbl_001_men_masayer WHERE a_adi = 'Bahçe'"))
        Dim DT As DataTable = F.DGV1.DataSource
        F.DGV1.CurrentCell = F.DGV1.Rows(DT.Rows.IndexOf(DT.Select("a_adi = 'Bahçe'")(0))).Cells("a_gec_mut")
        F.DGV1.BeginEdit(False)
        ' The kitchen is picked in the a_gec_mut combo and saved at once, which should store its
        ' id 9120.
        CType(F.DGV1.EditingControl, ComboBox).SelectedItem = "Ocakbaşı" ' picked, and Kaydet at once
        F.Button2.PerformClick()
        F.Close()
        Assert.Equal(9120L, Deger("SELECT a_gec_mut AS n FROM tbl_001_men_masayer WHERE a_adi = 'Bahçe'"))
    End Sub

    <Fact>
    Public Sub Mutfak_urun_baglantisi_MUTFAK_BUL_cevabini_verir()
        SQL_KOS("INSERT INTO tbl_001_stok (a_id, a_kod, a_adi) VALUES (901, 'K901', 'Köfte')")
        ' MUTFAK_BUL gives 0 while the product is linked to no kitchen.
        Assert.Equal(0, ADISYON.Genel.MUTFAK_BUL(901, 1, 0))
        Dim F = Ac(Of ADISYON.Mutfak)()
        Satir(F.DGV1, "a_kod", "IZ", "a_adi", "Izgara", "a_sube adı", "Merkez", "a_yazyol", "YAZ.BAT")
        F.Button2.PerformClick()
        Dim Id As Long = Deger("SELECT a_id AS n FROM tbl_001_men_mutfak WHERE a_adi = 'Izgara'")
        Dim Sira = CType(F.DGV1.DataSource, DataTable).Rows.IndexOf(CType(F.DGV1.DataSource, DataTable).Select("a_id = " & Id)(0))
        ' Selecting the new kitchen's row is what DGV2's Sec box applies to when Button2 saves.
        F.DGV1.CurrentCell = F.DGV1.Rows(Sira).Cells(0)
        CType(F.DGV2.DataSource, DataTable).Select("a_id = 901")(0)("Sec") = True
        F.Button2.PerformClick()
        ' After the save, the lookup returns the new kitchen's id as an Integer.
        Assert.Equal(CInt(Id), ADISYON.Genel.MUTFAK_BUL(901, 1, 0))
        F.Close()
    End Sub

    <Fact>
    Public Sub Sube_kullanici_ve_depo_baglantilarini_yazar()
        Dim F = Ac(Of ADISYON.Sube)()
        Satir(F.DGV1, "a_kod", "2", "a_adi", "Kadıköy", "a_yazyol", "YAZ.BAT")
        F.Button2.PerformClick()
        Dim Id As Long = Deger("SELECT a_id AS n FROM tbl_001_sube WHERE a_adi = 'Kadıköy'")
        ' The new branch is expected as the last grid row once it is saved.
        F.DGV1.CurrentCell = F.DGV1.Rows(CType(F.DGV1.DataSource, DataTable).Rows.Count - 1).Cells(0)
        ' User 1 and depot 1 are ticked for the selected branch, and each should get one link row.
        CType(F.DGV2.DataSource, DataTable).Select("a_id = 1")(0)("Sec") = True
        CType(F.DGV3.DataSource, DataTable).Select("a_id = 1")(0)("Sec") = True
        F.Button2.PerformClick()
        Assert.Equal(1L, Deger("SELECT COUNT(*) AS n FROM tbl_001_men_sube_user WHERE a_sid = " & Id & " AND a_uid = 1"))
        Assert.Equal(1L, Deger("SELECT COUNT(*) AS n FROM tbl_001_men_sube_depo WHERE a_sid = " & Id & " AND a_did = 1"))
        F.Close()
    End Sub

    <Fact>
    Public Sub Harita_tasinan_masa_konumunu_kaydeder()
        SQL_KOS("INSERT INTO tbl_001_men_masayer (a_id, a_kod, a_adi) VALUES (801, 'S', 'Salon')")
        SQL_KOS("INSERT INTO tbl_001_men_masa (a_id, a_kod, a_adi, a_yerid) VALUES (801, 'S1', 'Salon 1', 801)")
        Dim F = Ac(Of ADISYON.harita)()
        F.ComboBox1.SelectedValue = 801
        Dim M As ADISYON.xpmasa = F.Panel2.Controls(0)
        Dim X0 As Integer = M.Left, Y0 As Integer = M.Top
        ' The table is pressed at (5,5) and released at (55,35), so the expected move is 50 across
        ' and 30 down.
        F.Masa_MouseDown(M.LABEL_masa, New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
        F.Masa_MouseMove(M.LABEL_masa, New MouseEventArgs(MouseButtons.Left, 0, 55, 35, 0))
        F.Masa_MouseUp(M.LABEL_masa, New MouseEventArgs(MouseButtons.Left, 0, 55, 35, 0))
        Dim T = Ortam.Tablo("SELECT a_x, a_y, a_w FROM tbl_001_men_masa WHERE a_id = 801")
        Assert.Equal(X0 + 50L, NULN(T, 0, "a_x"))
        Assert.Equal(Y0 + 30L, NULN(T, 0, "a_y"))
        ' The width is saved along with the position.
        Assert.Equal(CLng(M.Width), NULN(T, 0, "a_w"))
        F.Close()
    End Sub

    <Fact>
    Public Sub Tanim_ayar_satirini_olusturur_ve_yazar()
        Dim F = Ac(Of ADISYON.Tanim)()
        ' Settings rows are found by field name in Alan, and the value goes in Deger.
        CType(F.DGV1.DataSource, DataTable).Select("Alan = 'a_vardiya'")(0)("Deger") = "1"
        CType(F.DGV1.DataSource, DataTable).Select("Alan = 'a_adsbas'")(0)("Deger") = "LOKANTA"
        F.Button2.PerformClick()
        ' Settings are kept in the row with a_id 1.
        Dim T = Ortam.Tablo("SELECT a_vardiya, a_adsbas FROM tbl_001_men_tanim WHERE a_id = 1")
        Assert.Equal(1L, NULN(T, 0, "a_vardiya"))
        Assert.Equal("LOKANTA", NULA(T, 0, "a_adsbas"))
        F.Close()
    End Sub

    <Fact>
    Public Sub Tanim_Pda_adiyla_anahtarli_satiri_degistirir()
        Dim F = Ac(Of ADISYON.Tanim_Pda)()
        Satir(F.DGV1, "a_adi", "PDA1", "a_port", "9100", "a_sube adı", "Merkez")
        F.Button2.PerformClick()
        ' The port is changed and saved again, and the row named PDA1 should be updated rather
        ' than added again.
        CType(F.DGV1.DataSource, DataTable).Rows(0)("a_port") = "9200"
        F.Button2.PerformClick()
        Assert.Equal("9200", NULA(Ortam.Tablo("SELECT a_port FROM tbl_001_pda_tanim WHERE a_adi = 'PDA1'"), 0, "a_port"))
        F.Close()
    End Sub

    <Fact>
    Public Sub Info_1_telefonla_yeni_musteri_acar_ve_bulur()
        Dim F = Ac(Of ADISYON.Info_1)()
        F.TELEFON.Text = "05321234567"
        F.Button1.PerformClick()
        ' An unknown phone number leaves Cari_Id at 0.
        Assert.Equal(0L, F.Cari_Id)
        F.TextBox1.Text = "Ayşe Yılmaz"
        ' Button2 saves a new customer with the typed phone and name.
        F.Button2.PerformClick()
        Dim Id As Long = F.Cari_Id
        Assert.NotEqual(0L, Id)
        F.Close()
        Dim G = Ac(Of ADISYON.Info_1)()
        ' Only the last seven digits of the saved number are given, and the same customer should
        ' still be found.
        G.TELEFON.Text = "1234567"
        G.Button1.PerformClick()
        Assert.Equal(Id, G.Cari_Id)
        Assert.Equal("Ayşe Yılmaz", G.TextBox1.Text)
        G.Close()
    End Sub
End Class
