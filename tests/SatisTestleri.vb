Imports Xunit
Imports eyaz.eyazdll4

''' <summary>The sale screens: table bill (satis) and quick/package bill (satisH), with their dialogs.</summary>
Public Class SatisTestleri
    ''' <summary>
    ''' xUnit builds a new instance for each test, so this shared flag lets the seed rows with fixed
    ''' ids be inserted only once per test run, while the constructor body above the check still
    ''' runs every time.
    ''' </summary>
    Private Shared Tanimli As Boolean

    Public Sub New()
        ' Runs before the flag check, so every test instance gets it, including those after the
        ' first.
        Ortam.Baslat()
        If Tanimli Then Return
        Tanimli = True
        ' area 95 with tables 9501-9507, kitchen 95 for the products, a panel of three products
        ' (9503 is a choice menu of one group with dish 9504), a cancel reason
        For Each S In {"INSERT INTO tbl_001_men_masayer (a_id, a_kod, a_adi, a_sira) VALUES (95, 'S', 'Salon', 1)",
                       "INSERT INTO tbl_001_men_masa (a_id, a_kod, a_adi, a_yerid, a_sira, a_durum, a_sube) VALUES (9501, 'M1', 'Masa 1', 95, 1, 'BOŞ', 1), (9502, 'M2', 'Masa 2', 95, 2, 'BOŞ', 1), (9503, 'M3', 'Masa 3', 95, 3, 'BOŞ', 1), (9504, 'M4', 'Masa 4', 95, 4, 'BOŞ', 1), (9505, 'M5', 'Masa 5', 95, 5, 'BOŞ', 1), (9506, 'M6', 'Masa 6', 95, 6, 'BOŞ', 1), (9507, 'M7', 'Masa 7', 95, 7, 'BOŞ', 1)",
                       "INSERT INTO tbl_001_stok (a_id, a_kod, a_adi, a_sfiyat) VALUES (9501, '00951', 'Çay', 10), (9502, '00952', 'Tost', 20), (9503, '00953', 'Menü', 50), (9504, '00954', 'Köfte', 0)",
                       "INSERT INTO tbl_001_men_mutfak (a_id, a_kod, a_adi, a_yazyol, a_sube) VALUES (95, 'MT', 'Mutfak', 'YAZ.BAT', 1)",
                       "INSERT INTO tbl_001_men_urunmutfak (a_mid, a_sid, a_noprn) VALUES (95, 9501, 0), (95, 9502, 0), (95, 9503, 0), (95, 9504, 0)",
                       "INSERT INTO tbl_001_men_panmas (a_pid, a_adi) VALUES (95, 'İçecek')",
                       "INSERT INTO tbl_001_men_pandet (a_pid, a_sat, a_sut, a_sid) VALUES (95, 1, 1, 9501), (95, 1, 2, 9502), (95, 1, 3, 9503)",
                       "INSERT INTO tbl_001_men_smenu (a_id) VALUES (9503)",
                       "INSERT INTO tbl_001_men_smenugrp (a_id, a_gadi, a_mik) VALUES (9503, 'Ana', 1)",
                       "INSERT INTO tbl_001_men_smenugstok (a_id, a_gadi, a_sid, a_mik) VALUES (9503, 'Ana', 9504, 1)",
                       "INSERT INTO tbl_001_men_iptal_neden (a_id, a_kod, a_adi) VALUES (95, 'B', 'Bozuk')"}
            ' Each seed statement must succeed, and the statement itself is the assertion message,
            ' so a failure names the insert that broke.
            Assert.True(SQL_KOS(S, False), S)
        Next
    End Sub

    ''' <summary>The table screen with table Masa picked on the map of area 95.</summary>
    Private Shared Function Masa(No As Long) As ADISYON.satis
        Dim F As New ADISYON.satis
        F.Show()
        ' Area 95 and panel 95 are the seeded ones, so the map shows tables 9501-9507 and the
        ' product panel shows Çay, Tost and Menü.
        F.CB_Yer.SelectedValue = 95
        F.CB_Panel.SelectedValue = 95
        ' SAHAXY and SAHA are read as parallel arrays: the index of the entry whose Id is No picks
        ' the map control passed as sender to Masa_Click. Empty entries are skipped, and an
        ' unknown table gives -1, so the indexing throws.
        Cagir(F, "Masa_Click", F.SAHA(Array.FindIndex(F.SAHAXY, Function(v) v IsNot Nothing AndAlso v.Id = No)), EventArgs.Empty)
        ' Lets pending window messages run so the screen settles on the opened table before the
        ' caller clicks anything.
        Application.DoEvents()
        Return F
    End Function

    Private Shared Sub Urun(F As ADISYON.satis, Adi As String)
        ' First throws if no button in FLP_Urun has exactly this text, so a missing product fails
        ' the test here.
        F.FLP_Urun.Controls.Cast(Of Button).First(Function(b) b.Text = Adi).PerformClick()
    End Sub

    ''' <summary>A click on bill line Satir, answering the Islem dialog with its button.</summary>
    Private Shared Sub Satira_Tikla(F As ADISYON.satis, Satir As Integer, Dugme As Func(Of ADISYON.Islem, Button))
        ' The answer to the Islem dialog is registered before the row click that brings the dialog
        ' up.
        Dialogda(Of ADISYON.Islem)(Sub(d) Dugme(d).PerformClick())
        F.XGrid1.X_Secili_Satir = Satir
        ' The row is chosen through X_Secili_Satir, then the click handler runs with no event
        ' args, so the handler has to go by the selected row alone.
        Cagir(F, "XGrid1_XGrid_RowCellClick", F.XGrid1, Nothing)
    End Sub

    <Fact>
    Public Sub Masa_acilir_iki_urun_eklenir_ve_mutfaga_gider()
        Dim F = Masa(9501)
        Urun(F, "Çay")
        Urun(F, "Tost")
        ' A nonzero bill number in L_ANOSU shows that the first product opened a bill.
        Dim ADS = Val(F.L_ANOSU.Text)
        Assert.NotEqual(0.0, ADS)
        ' Lines still marked with a_yildiz '*' are the ones not yet sent to the kitchen, as the
        ' check after B_Masalar shows.
        Assert.Equal(2.0, Deger("SELECT COUNT(*) AS n FROM tbl_001_men_adisyon WHERE a_mid = 9501 AND a_master_id = " & ADS & " AND a_yildiz = '*'"))
        ' 10 for Çay plus 20 for Tost gives 30, shown in the screen's own number format.
        Assert.Equal(Format(30, "##,##0.00"), F.Label15.Text)
        Assert.Equal(ADS, Deger("SELECT a_adsnosu AS n FROM tbl_001_men_masa WHERE a_id = 9501 AND a_durum = 'DOLU'"))
        ' Going back to the tables sends the starred lines to the kitchen.
        F.B_Masalar.PerformClick()
        ' Both lines go out as one print row whose command is the kitchen's a_yazyol 'YAZ.BAT'.
        Assert.Equal(1.0, Deger("SELECT COUNT(*) AS n FROM tbl_001_men_pserver WHERE a_masa = 9501 AND a_komut = 'YAZ.BAT'"))
        Assert.Equal(0.0, Deger("SELECT COUNT(*) AS n FROM tbl_001_men_adisyon WHERE a_mid = 9501 AND a_yildiz = '*'"))
        ' A table with an open bill is drawn IndianRed on the map.
        Assert.Equal(Color.IndianRed, F.SAHA(Array.FindIndex(F.SAHAXY, Function(v) v IsNot Nothing AndAlso v.Id = 9501)).BackColor)
        F.Close()
    End Sub

    <Fact>
    Public Sub Satir_nedenle_silinir_nedensiz_silinmez()
        Dim F = Masa(9502)
        Urun(F, "Tost")
        ' The line is sent to the kitchen and the table opened again, so the line is no longer
        ' starred when it is deleted.
        F.B_Masalar.PerformClick()
        F.Masa_Ac(9502)
        Dim Bos As Boolean
        ' The quantity dialog is confirmed with its default value, so the whole line is deleted.
        Dialogda(Of ADISYON.Miktar)(Sub(d) d.B_Onay.PerformClick())
        Dialogda(Of ADISYON.Urun_Iptal)(Sub(d)
                                            d.T_Kullanici.Text = "1"
                                            d.B_Onay.PerformClick() ' no reason chosen: the dialog stays
                                            ' Bos records that the dialog stayed open after a
                                            ' confirm with no reason picked; only the second
                                            ' confirm, with reason 95, closes it.
                                            Bos = d.Visible
                                            d.ListBox1.SelectedValue = 95
                                            d.B_Onay.PerformClick()
                                        End Sub)
        Satira_Tikla(F, 0, Function(d) d.BTN_SIL)
        Assert.True(Bos)
        Assert.Equal(0.0, Deger("SELECT COUNT(*) AS n FROM tbl_001_men_adisyon WHERE a_mid = 9502"))
        ' The deletion log keeps the reason, the product and the user typed into T_Kullanici.
        Assert.Equal(95.0, Deger("SELECT a_sebepid AS n FROM tbl_001_men_silinen WHERE a_mid = 9502 AND a_sid = 9502 AND a_userid = 1"))
        ' The kitchen also gets a print row whose data contains 'PTAL'.
        Assert.Equal(1.0, Deger("SELECT COUNT(*) AS n FROM tbl_001_men_pserver WHERE a_masa = 9502 AND a_veri LIKE '%PTAL%'"))
        F.Close()
    End Sub

    <Fact>
    Public Sub Miktar_bos_harf_ve_sifir_reddedilir_gecerli_miktar_degisir()
        Dim F = Masa(9503)
        Urun(F, "Çay")
        ' Kaldi holds the dialog's visibility after each bad entry; True means the entry was
        ' refused.
        Dim Kaldi As New List(Of Boolean)
        Dialogda(Of ADISYON.Miktar)(Sub(d)
                                        ' Empty, non-numeric and zero quantities are each tried in
                                        ' turn, and each one should keep the dialog open.
                                        For Each M In {"", "abc", "0"}
                                            d.T_Miktar.Text = M
                                            d.B_Onay.PerformClick()
                                            Kaldi.Add(d.Visible)
                                        Next
                                        d.T_Miktar.Text = "3"
                                        d.B_Onay.PerformClick()
                                    End Sub)
        ' The line has not been sent to the kitchen, so this quantity change goes through Miktar
        ' alone, with no reason dialog.
        Satira_Tikla(F, 0, Function(d) d.BTN_MIK_DEG)
        Assert.Equal({True, True, True}, Kaldi)
        Assert.True(F.Enabled) ' the dialogs, once closed, leave the screen usable
        ' 3 × the unit price of 10 gives the line total of 30.
        Assert.Equal(30.0, Deger("SELECT a_tut AS n FROM tbl_001_men_adisyon WHERE a_mid = 9503 AND a_sid = 9501"))
        ' The change log keeps the old quantity 1 and the new quantity 3.
        Assert.Equal(3.0, Deger("SELECT a_ymik AS n FROM tbl_001_men_mikdeg WHERE a_mid = 9503 AND a_emik = 1"))
        Assert.Equal(Format(30, "##,##0.00"), F.Label15.Text)
        ' left without confirming, with an empty box: the line stays as it was
        Dialogda(Of ADISYON.Miktar)(Sub(d)
                                        d.T_Miktar.Text = ""
                                        ' B_Cikis leaves without confirming, so the empty box is
                                        ' never read.
                                        d.B_Cikis.PerformClick()
                                    End Sub)
        Satira_Tikla(F, 0, Function(d) d.BTN_MIK_DEG)
        Assert.Equal(30.0, Deger("SELECT a_tut AS n FROM tbl_001_men_adisyon WHERE a_mid = 9503 AND a_sid = 9501"))
        ' Still one log row, so leaving the dialog wrote no change.
        Assert.Equal(1.0, Deger("SELECT COUNT(*) AS n FROM tbl_001_men_mikdeg WHERE a_mid = 9503"))
        ' sent to the kitchen, two of the three are deleted: the log holds the unit price and what was removed
        F.B_Masalar.PerformClick()
        F.Masa_Ac(9503)
        Dialogda(Of ADISYON.Miktar)(Sub(d)
                                        ' Deletes 2 of the 3 units on the line.
                                        d.T_Miktar.Text = "2"
                                        d.B_Onay.PerformClick()
                                    End Sub)
        Dialogda(Of ADISYON.Urun_Iptal)(Sub(d)
                                            d.T_Kullanici.Text = "1"
                                            d.ListBox1.SelectedValue = 95
                                            d.B_Onay.PerformClick()
                                        End Sub)
        Satira_Tikla(F, 0, Function(d) d.BTN_SIL)
        ' The log holds quantity 2, unit price 10 and total 2 × 10 = 20.
        Assert.Equal({2.0, 10.0, 20.0}, {"a_mik", "a_brf", "a_tut"}.Select(Function(k) Deger("SELECT " & k & " AS n FROM tbl_001_men_silinen WHERE a_mid = 9503")))
        ' One unit is left, so the line total is 1 × 10 = 10.
        Assert.Equal(10.0, Deger("SELECT a_tut AS n FROM tbl_001_men_adisyon WHERE a_mid = 9503 AND a_sid = 9501"))
        F.Close()
    End Sub

    <Fact>
    Public Sub Secmeli_menu_eklenir_ve_silinir()
        Dim F = Masa(9504)
        ' The row count before the menu is added is where the menu's first row is expected, and it
        ' is used again below to click that row.
        Dim Once = F.XGrid1.RowCount
        ' The choice menu dialog is answered by picking Köfte on its first tab and adding it.
        Dialogda(Of ADISYON.SecmeliMenu)(Sub(d)
                                             d.XtraTabControl3.TabPages(0).Controls.Cast(Of Button).First(Function(b) b.Text = "Köfte").PerformClick()
                                             d.B_Ekle.PerformClick()
                                         End Sub)
        ' With a_noprn set to 1 on product 9503, the menu row itself is not marked for printing.
        Assert.True(SQL_KOS("UPDATE tbl_001_men_urunmutfak SET a_noprn = 1 WHERE a_sid = 9503", False)) ' the menu itself is not printed
        Urun(F, "Menü")
        ' The seed value is put back so later tests see the kitchen link as it was.
        SQL_KOS("UPDATE tbl_001_men_urunmutfak SET a_noprn = 0 WHERE a_sid = 9503", False)
        Dim T = Ortam.Tablo("SELECT a_sid, a_sira, a_menuid, a_tut, a_yildiz FROM tbl_001_men_adisyon WHERE a_mid = 9504 AND a_menuid > 0 ORDER BY a_sira")
        Assert.Equal(2, T.Rows.Count)
        Assert.Equal(9503L, NULN(T, 0, "a_sid"))
        ' The dish is tied to its menu because the dish's a_menuid is the menu row's a_sira.
        Assert.Equal(NULN(T, 0, "a_sira"), NULN(T, 1, "a_menuid"))
        Assert.Equal(50.0, NULD(T, 0, "a_tut"))
        ' The menu row has no star because of a_noprn, while the dish stays starred for the
        ' kitchen.
        Assert.Equal({"", "*"}, {NULA(T, 0, "a_yildiz"), NULA(T, 1, "a_yildiz")})
        ' This answer is given when the menu row is clicked below, and it should remove the menu
        ' together with its dish.
        Dialogda(Of ADISYON.SecmeliMenu)(Sub(d) d.SimpleButton2.PerformClick())
        F.XGrid1.X_Secili_Satir = Once
        Cagir(F, "XGrid1_XGrid_RowCellClick", F.XGrid1, Nothing)
        Assert.Equal(0.0, Deger("SELECT COUNT(*) AS n FROM tbl_001_men_adisyon WHERE a_mid = 9504 AND a_menuid > 0"))
        F.Close()
    End Sub

    <Fact>
    Public Sub Terazi_barkodu_agirligi_verir()
        ' Scale barcodes start with 27. Read 1-based, "2700952012505" gives the product code from
        ' position 3, length 5: "00952", which is Tost. The weight comes from position 8, length
        ' 5: "01250", which is 1250 GR, or 1.25.
        ADISYON.Genel.TERAZI_27 = "27" : ADISYON.Genel.TERAZI_27_BBAS = 3 : ADISYON.Genel.TERAZI_27_BMIK = 5
        ADISYON.Genel.TERAZI_27_MBAS = 8 : ADISYON.Genel.TERAZI_27_MMIK = 5 : ADISYON.Genel.TERAZI_27_GRAD = "GR"
        ' The screen is given this title, and the quick sale screen may read it.
        Dim F As New ADISYON.satisH With {.Text = "T-Set Hızlı Adisyon Modülü"}
        F.Show()
        F.T_BARKOD.Text = "2700952012505"
        Cagir(F, "T_BARKOD_KeyPress", F.T_BARKOD, New KeyPressEventArgs(Chr(13)))
        ' These scale settings are shared, so they are cleared right after the key press to keep
        ' them out of later tests.
        ADISYON.Genel.TERAZI_27 = ""
        Assert.Equal(1.25, Deger("SELECT a_mik AS n FROM tbl_001_men_adisyon WHERE a_mid = " & Val(F.SMASA.Tag) & " AND a_sid = 9502 AND a_master_id = " & Val(F.L_ANOSU.Text)))
        ' 1.25 × Tost's price of 20 gives 25.
        Assert.Equal(Format(25, "##,##0.00"), F.Label6.Text)
        F.Close()
        ' an Avery Berkel label on a screen with no sale open starts one, and its line joins that sale
        Dim Klasor = IO.Path.Combine(IO.Path.GetTempPath(), "avery_" & Process.GetCurrentProcess().Id) & IO.Path.DirectorySeparatorChar
        IO.Directory.CreateDirectory(Klasor)
        ' The label file is named after the scanned code plus ".001". The test expects its row to
        ' give 1.25 of product 9502.
        IO.File.WriteAllText(Klasor & "AB00000001.001", """61"",""T"",0,0,0,0000000952,0,0,0,0,0,1250")
        ADISYON.Genel.Avery_berkel_Tur = "Tek" : ADISYON.Genel.Avery_berkel_Dosya = Klasor
        Dim G As New ADISYON.satisH With {.Text = "T-Set Hızlı Adisyon Modülü"}
        G.Show()
        G.T_BARKOD.Text = "AB00000001"
        Cagir(G, "T_BARKOD_KeyPress", G.T_BARKOD, New KeyPressEventArgs(Chr(13)))
        ADISYON.Genel.Avery_berkel_Tur = ""
        ' No sale was open on G, so reading the label must have started one.
        Assert.NotEqual(0.0, Val(G.L_ANOSU.Text))
        Assert.Equal(1.25, Deger("SELECT a_mik AS n FROM tbl_001_men_adisyon WHERE a_mid = " & Val(G.SMASA.Tag) & " AND a_sid = 9502 AND a_master_id = " & Val(G.L_ANOSU.Text)))
        ' The barcode box is emptied once the label has been read.
        Assert.Equal("", G.T_BARKOD.Text)
        G.Close()
        ' The temp folder is deleted recursively, together with the label file.
        IO.Directory.Delete(Klasor, True)
    End Sub

    <Fact>
    Public Sub Adisyon_bos_masaya_tasinir()
        Dim F = Masa(9505)
        Urun(F, "Çay")
        Dim ADS = Val(F.L_ANOSU.Text)
        Dim Satir As Integer = -1
        Dialogda(Of ADISYON.Masa_Sec)(Sub(d)
                                          ' The row of table 9506 is found in the dialog's
                                          ' DataTable, so the selection does not depend on row
                                          ' order.
                                          Satir = CType(d.DGV1.DataSource, DataTable).Rows.IndexOf(CType(d.DGV1.DataSource, DataTable).Select("a_id = 9506")(0))
                                          d.DGV1.X_Secili_Satir = Satir
                                          d.Button3.PerformClick()
                                      End Sub)
        ' B_Tasi opens the Masa_Sec dialog, which is answered above, and moves the bill.
        F.B_Tasi.PerformClick()
        ' After the move, the screen's current table is the target table.
        Assert.Equal(9506L, CLng(F.SMASA.Tag))
        Assert.Equal(0.0, Deger("SELECT COUNT(*) AS n FROM tbl_001_men_adisyon WHERE a_mid = 9505"))
        Assert.Equal(ADS, Deger("SELECT a_adsnosu AS n FROM tbl_001_men_masa WHERE a_id = 9506 AND a_durum = 'DOLU'"))
        ' The source table is set back to BOŞ once its lines have moved.
        Assert.Equal("BOŞ", NULA(Ortam.Tablo("SELECT a_durum FROM tbl_001_men_masa WHERE a_id = 9505"), 0, "a_durum"))
        F.Close()
    End Sub

    <Fact>
    Public Sub Adisyon_her_yazici_turunde_satirlari_ve_tutari_yazdirir()
        Dim F = Masa(9507)
        Urun(F, "Tost")
        For Each Tur In {"Termal Yazıcı", "Barkod Yazıcı"}
            ' Tanımlar → Yazıcı offers the kind; the start reads it
            ADISYON.Genel.F_Ana.A04_09.PerformClick()
            Dim T = ADISYON.Genel.F_Ana.MdiChildren.OfType(Of ADISYON.Tanim).Last
            T.DGV1.CurrentCell = T.DGV1.Rows(0).Cells("Deger")
            ' The cell is put into edit mode so that EditingControl is the combo box that offers
            ' the printer kinds.
            T.DGV1.BeginEdit(False)
            CType(T.DGV1.EditingControl, ComboBox).SelectedItem = Tur
            T.Button2.PerformClick()
            T.Close()
            ' The saved kind only takes effect once the settings are read again into PRNADI.
            ADISYON.Genel.Yazici_Ayarlari_Oku()
            Assert.Equal(Tur, ADISYON.Genel.PRNADI)
            F.B_Yazdir.PerformClick()
        Next
        Dim Q = Ortam.Tablo("SELECT a_veri FROM tbl_001_men_pserver WHERE a_masa = 9507 AND a_tur = 'ADİSYON'")
        ' One bill row is expected for each printer kind.
        Assert.Equal(2, Q.Rows.Count)
        For Each R As DataRow In Q.Rows
            ' The line "Tost 1 20 20" must be followed by one more line and then "Tutar : 20",
            ' whatever the spacing, with either line ending.
            Assert.Matches("Tost +1 +20 +20\r?\n[^\n]*\n *Tutar : +20", R("a_veri").ToString)
        Next
        F.Close()
    End Sub
End Class
