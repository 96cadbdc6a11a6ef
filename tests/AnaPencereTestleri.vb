Imports Xunit
Imports eyaz.eyazdll4

''' <summary>The main window ANA: exit, about, version check, menu rights, maintenance, language, keyboard.</summary>
Public Class AnaPencereTestleri
    ''' <summary>
    ''' A is the main window from ADISYON.Genel.F_Ana. Every test in this class acts on that same
    ''' window, so each test puts back the rights and the automatic answer it changes. Otherwise the
    ''' next test would start from a different menu state.
    ''' </summary>
    Private ReadOnly A As ADISYON.ANA = ADISYON.Genel.F_Ana

    Public Sub New()
        ' xUnit builds a new instance of the class for every Fact, so Ortam.Baslat runs before
        ' each test.
        Ortam.Baslat()
    End Sub

    ''' <summary>The user's menu rights as at load: no maximised window's buttons in the menu bar.</summary>
    Private Sub Yetkiler(kullanici As Long)
        ' Mono can leave a closed maximised window's buttons behind, so they are taken out here
        For Each I In A.MenuStrip1.Items.Cast(Of ToolStripItem).Where(Function(T) T.GetType.FullName.Contains("MdiControlStrip")).ToArray
            ' The matches are copied with ToArray before the loop starts. Removing them from
            ' MenuStrip1.Items therefore does not change the collection being looped over.
            A.MenuStrip1.Items.Remove(I)
        Next
        ' Rights are reset first and only then loaded for kullanici. The rights test expects A02
        ' to be Available again after Yetkiler(1), and that depends on this reset of what user 77
        ' had hidden.
        A.yetki_sifirla()
        A.yetki_getir(kullanici)
    End Sub

    <Fact>
    Public Sub Cikis_sorar_hayir_denince_pencere_kapanmaz()
        ' The exit question is answered No automatically. The Finally block puts XL_Evet back so
        ' later tests in the same process see the usual answer.
        OTOMATIK_CEVAP = XL_Hayir
        Try
            ' Three ways out are tried in turn: the menu item, the close button and Form.Close.
            ' Each is answered No. SON_MESAJ then holds the last question shown, and Tag must not
            ' have become "ÇIK".
            A.A05_02.PerformClick()
            A.B_Kapat.PerformClick()
            A.Close()
            Assert.Equal("Programdan Çıkmak İstiyor musunuz ?", SON_MESAJ)
            Assert.NotEqual("ÇIK", A.Tag)
            Assert.True(A.Visible)
        Finally
            OTOMATIK_CEVAP = XL_Evet
        End Try
    End Sub

    <Fact>
    Public Sub Hakkinda_surumu_gosterir_lisans_yokken_bos()
        Using F As New ADISYON.A_HAK
            F.Show()
            ' The label must show DB_VER in the "(DB n)" form. With no licence the firm name is
            ' empty, so "Firma : " is followed directly by a line break.
            Assert.Contains("(DB " & ADISYON.Genel.DB_VER & ")", F.Label1.Text)
            Assert.Contains("Firma : " & vbCrLf, F.Label1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub VerKon_eski_semayi_gunceller()
        ' Setting the stored version to 24, below DB_VER, makes A_VerKon treat the schema as old
        ' and run its update.
        SQL_KOS("UPDATE tbl_dbver SET a_nosu = 24 WHERE a_modul = 'ADISYON'")
        ' a user's rights row from before a_dinleyici: the update adds it as Hayır and keeps a_paket
        SQL_KOS("ALTER TABLE tbl_001_men_yetki_user DROP COLUMN a_dinleyici")
        ' The column was dropped just above, so this row has a_paket only, like a row saved before
        ' a_dinleyici existed.
        SQL_KOS("INSERT INTO tbl_001_men_yetki_user (a_userid, a_paket) VALUES (79, 'Evet')")
        Call New ADISYON.A_VerKon().Form_Init()
        Assert.Equal(CDbl(ADISYON.Genel.DB_VER), Deger("SELECT a_nosu AS n FROM tbl_dbver WHERE a_modul = 'ADISYON'"))
        ' Both columns are joined with '|' so one value checks both: a_paket keeps Evet and the
        ' update fills a_dinleyici with Hayır.
        Assert.Equal("Evet|Hayır", NULA(Ortam.Tablo("SELECT a_paket || '|' || a_dinleyici AS d FROM tbl_001_men_yetki_user WHERE a_userid = 79"), 0, "d"))
        SQL_KOS("DELETE FROM tbl_001_men_yetki_user WHERE a_userid = 79")
    End Sub

    <Fact>
    Public Sub Yetki_satirlari_olan_kullanici_yalniz_izinli_menuleri_gorur()
        ' User 77 gets 'E' rows for A01 and A01_06 and an 'H' row for A02. A01_04 and A05 have no
        ' row at all and must still be hidden. So once a user has rights rows, a menu without an
        ' 'E' row is not shown.
        SQL_KOS("INSERT INTO tbl_001_men_yetki_resto (a_userid, a_name, a_menukod, a_yetki) VALUES (77, 'A01', 'A01', 'E'), (77, 'A01_06', 'A01_06', 'E'), (77, 'A02', 'A02', 'H')")
        Try
            Yetkiler(77)
            Assert.True(A.A01.Available And A.A01_06.Available)
            Assert.False(A.A01_04.Available Or A.A02.Available Or A.A05.Available)
        Finally
            SQL_KOS("DELETE FROM tbl_001_men_yetki_resto WHERE a_userid = 77")
            Yetkiler(1)
        End Try
        ' User 1 has no rights rows, so after the reload in Finally every menu is Available again.
        Assert.True(A.A02.Available And A.A05_02.Available)
    End Sub

    <Fact>
    Public Sub A_YETKI_kaydi_Menu_Yetkisi_Varmi_sonucunu_degistirir()
        SQL_KOS("INSERT INTO tbl_user (a_id, a_kod, a_adi) VALUES (77, '77', 'Garson 77')")
        Try
            A.A04_12.PerformClick()
            ' The rights window opens as an MDI child. Last takes the one just opened if earlier
            ' ones are still there.
            Dim F As ADISYON.A_YETKI = A.MdiChildren.OfType(Of ADISYON.A_YETKI).Last
            ' Val reads the number that starts at character 111 of each combo item. The item whose
            ' number is 77 is selected.
            F.K_Combo.SelectedItem = F.K_Combo.Items.Cast(Of String).First(Function(s) Val(Mid(s, 111)) = 77)
            ' After these three clicks in this order, user 77 must hold the A02_04 right.
            F.Button1.PerformClick()
            F.Button4.PerformClick()
            F.Button3.PerformClick()
            Assert.True(A.Menu_Yetkisi_Varmi(77, "A02_04"))
            ' the two reports joined later are granted and shown like the others
            Yetkiler(77)
            Assert.True(A.AdisyonListesiToolStripMenuItem.Available And A.TelefonAramaKayıtlarıToolStripMenuItem.Available)
            A.AdisyonListesiToolStripMenuItem.PerformClick()
            A.TelefonAramaKayıtlarıToolStripMenuItem.PerformClick()
            ' The two report windows are closed here. Another test compares Application.OpenForms
            ' before and after a click, and forms left open would remain in that list.
            Application.OpenForms.OfType(Of ADISYON.Rapor_AdisyonMali).Last.Close()
            Application.OpenForms.OfType(Of ADISYON.Rapor_Telefon).Last.Close()
            ' the save goes to the user whose tree was loaded, not to the one the combo shows now
            F.K_Combo.SelectedItem = F.K_Combo.Items.Cast(Of String).First(Function(s) Val(Mid(s, 111)) = 1)
            F.Button5.PerformClick()
            F.Button3.PerformClick()
            Assert.False(A.Menu_Yetkisi_Varmi(77, "A02_04"))
            Assert.True(A.Menu_Yetkisi_Varmi(1, "A02_04"))
            F.Close()
        Finally
            ' Rows of both users are removed, because the save may have written for either one.
            SQL_KOS("DELETE FROM tbl_001_men_yetki_resto WHERE a_userid IN (1, 77)")
            SQL_KOS("DELETE FROM tbl_user WHERE a_id = 77")
            Yetkiler(1)
        End Try
    End Sub

    <Fact>
    Public Sub Kullanici_yetkisi_tek_tek_verilir_ve_geri_alinir()
        SQL_KOS("INSERT INTO tbl_user (a_id, a_kod, a_adi) VALUES (78, '78', 'Garson 78')")
        Try
            ' Sonra is the a_iptal value this pass should save, and the box starts as the last
            ' pass left it. On the first pass the box is unticked and the pass saves Evet. On the
            ' second pass it is ticked and the pass saves Hayır. The third pass only checks that
            ' the box is unticked again and closes.
            For Each Sonra In {"Evet", "Hayır", ""}
                A.A01_18.PerformClick()
                Dim F As ADISYON.Yetki = A.MdiChildren.OfType(Of ADISYON.Yetki).Last
                Dim S = F.DGV1.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("a_id").Value = 78)
                ' reopened, the box shows what was saved
                Assert.Equal(Sonra = "Hayır", Equals(S.Cells("a_iptal").FormattedValue, True))
                If Sonra = "" Then F.Close() : Exit For
                ' Clicking another cell after the box moves the current cell away from it. That
                ' ends the box's edit, so the toggled value is in the row before B_Sec saves.
                For Each Hucre In {S.Cells("a_iptal"), S.Cells("a_kod")} ' a click on the box, then on another cell
                    Dim K = F.DGV1.GetCellDisplayRectangle(Hucre.ColumnIndex, S.Index, False)
                    ' The click goes to the centre of the cell, using integer halves. For example,
                    ' X 100 and Width 50 give x 125.
                    Dim E As New MouseEventArgs(MouseButtons.Left, 1, K.X + K.Width \ 2, K.Y + K.Height \ 2, 0)
                    ' The three mouse events are raised in the order a real click produces them.
                    For Each Olay In {"OnMouseDown", "OnMouseUp", "OnMouseClick"}
                        Cagir(F.DGV1, Olay, E)
                    Next
                Next
                F.B_Sec.PerformClick()
                F.Close()
                Assert.Equal(Sonra, NULA(Ortam.Tablo("SELECT a_iptal FROM tbl_001_men_yetki_user WHERE a_userid = 78"), 0, "a_iptal"))
            Next
        Finally
            SQL_KOS("DELETE FROM tbl_001_men_yetki_user WHERE a_userid = 78")
            SQL_KOS("DELETE FROM tbl_user WHERE a_id = 78")
        End Try
    End Sub

    <Fact>
    Public Sub Tablo_olustur_eksik_tabloyu_yaratir()
        SQL_KOS("DROP TABLE tbl_001_men_mail")
        A.A04_01.PerformClick()
        ' A count of 1 in information_schema.tables means A04_01 created the dropped table again.
        Assert.Equal(1.0, Deger("SELECT COUNT(*) AS n FROM information_schema.tables WHERE table_name = 'tbl_001_men_mail'"))
    End Sub

    <Fact>
    Public Sub Stok_ve_fatura_bakimi()
        SQL_KOS("INSERT INTO tbl_001_men_adisyon (a_mid, a_sira, a_sid) VALUES (9901, 1, 999999)")
        SQL_KOS("INSERT INTO tbl_001_01_stkhmas (a_gc, a_tur, a_id) VALUES ('C', 10, 9901)")
        ' The expected 36 fits a price that already includes VAT. 2 × 118 = 236, and 236 × 18 /
        ' 118 = 36 of that is VAT. Both the line's a_kdvtut and the header's a_kdvtop must hold
        ' 36.
        SQL_KOS("INSERT INTO tbl_001_01_stkhdet (a_gc, a_tur, a_id, a_sira, a_mik, a_brmfiy, a_kdv) VALUES ('C', 10, 9901, 1, 2, 118, 18)")
        A.A04_07.PerformClick()
        A.A04_08.PerformClick()
        ' After the two maintenance menus, the a_mid 9901 row must be gone.
        Assert.Equal(0.0, Deger("SELECT COUNT(*) AS n FROM tbl_001_men_adisyon WHERE a_mid = 9901"))
        Assert.Equal(36.0, Deger("SELECT a_kdvtut AS n FROM tbl_001_01_stkhdet WHERE a_id = 9901"))
        Assert.Equal(36.0, Deger("SELECT a_kdvtop AS n FROM tbl_001_01_stkhmas WHERE a_id = 9901"))
    End Sub

    <Fact>
    Public Sub Menuler_sozluk_dosyasiyla_cevrilir_dosya_yoksa_kalir()
        Dim Dosya As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Lisan.txt")
        ' Any existing Lisan.txt is kept here so the Finally block can write it back.
        Dim Eski As String = If(IO.File.Exists(Dosya), IO.File.ReadAllText(Dosya), Nothing)
        IO.File.WriteAllText(Dosya, "Çıkış=Exit" & vbLf)
        Try
            Lisan_FYukle("Lisan")
            Using Y As New ADISYON.ANA
                ' The window is built after the dictionary is loaded. A05_02 has an entry and
                ' becomes Exit, while A01 has none and keeps its text.
                Y.Menu_Lisan(Y.MenuStrip1.Items)
                Assert.Equal("Exit", Y.A05_02.Text)
                Assert.Equal("Tanımlar", Y.A01.Text)
            End Using
            IO.File.Delete(Dosya)
            Lisan_FYukle("Lisan")
            ' With the file deleted, reloading leaves no entry, so Sozlukde_Bul returns the word
            ' unchanged.
            Assert.Equal("Çıkış", Sozlukde_Bul("Çıkış", L_LISAN))
        Finally
            If Eski IsNot Nothing Then IO.File.WriteAllText(Dosya, Eski)
            ' Reloading after the restore leaves later tests with the same dictionary they started
            ' with.
            Lisan_FYukle("Lisan")
        End Try
    End Sub

    <Fact>
    Public Sub Klavye_gizlenir_gosterilir_ve_odaktaki_kutuya_yazar()
        ' A04_05 shows the keyboard and A04_04 hides it again.
        A.A04_05.PerformClick()
        Assert.True(A.Btn_Klavye1.Visible)
        A.A04_04.PerformClick()
        Assert.False(A.Btn_Klavye1.Visible)
        Using F As New ADISYON.musteri
            F.Show()
            ' TextBox1 gets the focus so the keys below write into it.
            F.TextBox1.Focus()
            ' A, then 5, then Sil removing the last character, then Ş. The text goes A, A5, A, AŞ.
            For Each K As String In {"A", "5", "Sil", "Ş"}
                Dim B As Control = F.Btn_Klavye1.Controls.Cast(Of Control).First(Function(c) c.Text = K)
                Cagir(B, "OnClick", EventArgs.Empty)
            Next
            Assert.Equal("AŞ", F.TextBox1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Menuler_pencerelerini_acar()
        A.A04_15.PerformClick()
        A.A04_17.PerformClick()
        A.MasaSatışOrtalamasıToolStripMenuItem.PerformClick()
        Dim Acilan = {A.MdiChildren.OfType(Of ADISYON.SQL_HATA).Last, A.MdiChildren.OfType(Of ADISYON.BELGE_KILIT).Last, A.MdiChildren.OfType(Of ADISYON.Rapor_Tah_Sat).Last}
        Assert.Equal(3, CType(Acilan(2), ADISYON.Rapor_Tah_Sat).ComboBox1.SelectedIndex)
        ' Every window opened here is closed, so later tests that count open forms are not
        ' affected.
        For Each F As Form In Acilan
            F.Close()
        Next
    End Sub

    <Fact>
    Public Sub Kisayol_dugmeleri_menuleriyle_gorunur_ve_acar_H_satiri_acmaz()
        Dim Dugmeler = {A.B_Paket, A.B_Hizli, A.B_Masa, A.B_Yerles, A.B_Siptakip}
        ' The buttons are hidden first, so their Visible state afterwards can only come from
        ' Yetkiler.
        For Each B In Dugmeler : B.Visible = False : Next
        Yetkiler(1) ' user 1 has no rights rows: everything allowed
        For Each B In Dugmeler
            Assert.True(B.Visible, B.Name)
            Dim Once As Form() = Application.OpenForms.Cast(Of Form).ToArray
            B.PerformClick()
            ' Except leaves only the forms this click opened. They are disposed so the next button
            ' starts from the same set.
            Dim Yeni As Form() = Application.OpenForms.Cast(Of Form).Except(Once).ToArray
            Assert.True(Yeni.Length > 0, B.Name)
            For Each F In Yeni : F.Dispose() : Next
        Next
        ' An 'H' row for A02_04 is added, but rights are not reloaded. B_Paket must still open
        ' nothing, so the right is checked at click time.
        SQL_KOS("INSERT INTO tbl_001_men_yetki_resto (a_userid, a_name, a_menukod, a_yetki) VALUES (1, 'A02_04', 'A02_04', 'H')")
        Try
            Dim Sayi As Integer = Application.OpenForms.Count
            A.B_Paket.PerformClick()
            Assert.Equal(Sayi, Application.OpenForms.Count)
        Finally
            SQL_KOS("DELETE FROM tbl_001_men_yetki_resto WHERE a_userid = 1")
        End Try
    End Sub

    ''' <summary>
    ''' End stops the whole process, so a second run of this test runner does the exit (with a
    ''' definition window open) and this test watches how that process ends.
    ''' </summary>
    <Fact>
    Public Sub Menu_cikisi_tanim_penceresi_acikken_programi_bitirir()
        ' In the child process the variable is set. There it opens a definition window and then
        ' exits from the menu. Reaching Environment.Exit(3) means the menu did not end the
        ' process.
        If Environment.GetEnvironmentVariable("ADISYON_CIKIS") = "1" Then
            A.A01_06.PerformClick()
            A.A05_02.PerformClick()
            Environment.Exit(3) ' not ended by the menu
        End If
        ' The child is started under mono with this runner (the first command-line argument) and
        ' tests.dll, running only this method.
        Dim Bilgi As New ProcessStartInfo("mono", String.Format("""{0}"" ""{1}"" -method ADISYON.Tests.AnaPencereTestleri.Menu_cikisi_tanim_penceresi_acikken_programi_bitirir",
                                                              Environment.GetCommandLineArgs()(0), IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "tests.dll"))) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
        Bilgi.EnvironmentVariables("ADISYON_CIKIS") = "1"
        Using P As Process = Process.Start(Bilgi)
            ' Standard error is read asynchronously while standard output is read to the end, so
            ' neither pipe can fill up and block the child.
            Dim Hata = P.StandardError.ReadToEndAsync()
            Dim Cikti As String = P.StandardOutput.ReadToEnd() & Hata.Result
            ' The wait is 120000 ms, two minutes.
            Assert.True(P.WaitForExit(120000))
            Assert.DoesNotContain("Stack overflow", Cikti)
            ' Exit code 0 means the menu ended the process. 3 would mean control came back to
            ' Environment.Exit.
            Assert.Equal(0, P.ExitCode)
        End Using
    End Sub
End Class
