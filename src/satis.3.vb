Imports eyaz.eyazdll4

Partial Public Class satis

    ''' <summary>
    ''' Branches (ComboBox4, the user's branch first), areas (CB_Yer: its change draws the table
    ''' map) and product panels (CB_Panel: its change lays out the panel's product buttons).
    ''' </summary>
    Private Sub satis_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LCD_doldur(SQL_TABLO("SELECT a_id, a_adi FROM " & KUL.tfrm & "sube ORDER BY a_id", "T", False, False, False), "a_id", "a_adi", ComboBox4)
        ComboBox4.SelectedValue = CInt(Val(KUL.ID_SUBE))
        Dim F8 As New Font("Tahoma", 10, FontStyle.Regular)
        XGrid1.X_Kolon_Ekle("T", 0, "", "a_yildiz", 20, 0, "", "", 0, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.NotSortable, F8)
        XGrid1.X_Kolon_Ekle("T", 1, "Ürün", "a_adi", 220, 0, "", "", 0, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.NotSortable, F8)
        XGrid1.X_Kolon_Ekle("T", 2, "Miktar", "a_mik", 60, 0, "", "N2", 0, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.NotSortable, F8)
        XGrid1.X_Kolon_Ekle("T", 3, "Fiyat", "a_brf", 70, 0, "", "N2", 0, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.NotSortable, F8)
        XGrid1.X_Kolon_Ekle("T", 4, "Tutar", "a_tut", 80, 0, "", "N2", 0, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.NotSortable, F8)
        XGrid1.X_Kolon_Ekle("T", 5, "Not", "a_not", 150, 0, "", "", 0, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.NotSortable, F8)
        XGrid1.X_Tasarim_Yukle()
        LCD_doldur(SQL_TABLO("SELECT a_pid, a_adi FROM " & KUL.tfrm & "men_panmas ORDER BY a_adi", "T", False, False, False), "a_pid", "a_adi", CB_Panel)
        LCD_doldur(SQL_TABLO("SELECT a_id, a_adi FROM " & KUL.tfrm & "men_masayer ORDER BY a_sira, a_adi", "T", False, False, False), "a_id", "a_adi", CB_Yer)
        Lisan_Yukle(B_PRJ, Me)
    End Sub

    Private Sub CB_Yer_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_Yer.SelectedIndexChanged
        Harita_Yukle()
    End Sub

    ''' <summary>
    ''' The tables of the chosen area as xpmasa tiles where the floor plan put them (SAHA, with their
    ''' data in SAHAXY): green when empty, red when a bill is open, with the bill total.
    ''' </summary>
    Public Sub Harita_Yukle()
        PanelMasa.Controls.Clear()
        If CB_Yer.SelectedValue Is Nothing OrElse Not IsNumeric(CB_Yer.SelectedValue) Then Exit Sub
        Dim SQL As String = "SELECT M.a_id, M.a_kod, M.a_adi, M.a_durum, M.a_adsnosu, M.a_x, M.a_y, M.a_w, M.a_h,"
        SQL &= " (SELECT SUM(A.a_tut) FROM " & KUL.tfrm & "men_adisyon AS A WHERE A.a_mid = M.a_id) AS a_tutar"
        SQL &= " FROM " & KUL.tfrm & "men_masa AS M WHERE M.a_yerid = @y ORDER BY M.a_sira, M.a_id"
        Dim T As DataTable = SQL_TABLO(SQL, New Dictionary(Of String, Object) From {{"@y", CInt(CB_Yer.SelectedValue)}})
        For I As Integer = 0 To Math.Min(T.Rows.Count, SAHA.Length) - 1
            SAHAXY(I) = New Veriler With {.Id = NULN(T, I, "a_id"), .Kod = NULA(T, I, "a_kod"), .Adi = NULA(T, I, "a_adi"),
                                          .Durum = NULA(T, I, "a_durum"), .AdisyonNo = NULN(T, I, "a_adsnosu"), .Tutar = NULD(T, I, "a_tutar")}
            SAHA(I) = New xpmasa
            SAHA(I).Tag = SAHAXY(I).Id
            SAHA(I).Label_ustsol.Text = SAHAXY(I).Kod
            SAHA(I).LABEL_masa.Text = SAHAXY(I).Adi
            SAHA(I).Label_ustsag.Text = ""
            SAHA(I).Label_altsol.Text = ""
            SAHA(I).Label_altsag.Text = ""
            If SAHAXY(I).Durum = XL_DOLU Then
                SAHA(I).BackColor = Color.IndianRed
                SAHA(I).xp_bilgi.Text = Format(SAHAXY(I).Tutar, "##,##0.00")
            Else
                SAHA(I).BackColor = Color.LightGreen
                SAHA(I).xp_bilgi.Text = SAHAXY(I).Durum
            End If
            If NULN(T, I, "a_w") > 0 Then
                SAHA(I).SetBounds(NULN(T, I, "a_x"), NULN(T, I, "a_y"), NULN(T, I, "a_w"), NULN(T, I, "a_h"))
            Else
                SAHA(I).Location = New Point(10 + (I Mod 5) * (SAHA(I).Width + 10), 10 + (I \ 5) * (SAHA(I).Height + 10))
            End If
            Tikla_Bagla(SAHA(I))
            PanelMasa.Controls.Add(SAHA(I))
        Next
    End Sub

    ''' <summary>The tile and every control on it open the table.</summary>
    Private Sub Tikla_Bagla(C As Control)
        AddHandler C.Click, AddressOf Masa_Click
        For Each A As Control In C.Controls
            Tikla_Bagla(A)
        Next
    End Sub

    Private Sub Masa_Click(sender As Object, e As EventArgs)
        Dim C As Control = sender
        Do Until TypeOf C Is xpmasa
            C = C.Parent
        Loop
        Masa_Ac(Val(C.Tag))
    End Sub

    ''' <summary>
    ''' Opens the bill of table MasaId (a table merged into another opens the main table's bill):
    ''' its open bill number in L_ANOSU (0 while the table is empty), customer in Label2, the lines
    ''' in XGrid1, and the buttons the user's rights allow.
    ''' </summary>
    Public Sub Masa_Ac(ByVal MasaId As Long)
        Dim PRM As New Dictionary(Of String, Object) From {{"@m", CInt(MasaId)}}
        Dim T As DataTable = SQL_TABLO("SELECT a_amid FROM " & KUL.tfrm & "men_masbir WHERE a_ymid = @m", PRM)
        If T.Rows.Count <> 0 Then PRM("@m") = CInt(NULN(T, 0, "a_amid"))
        T = SQL_TABLO("SELECT a_id, a_adi, a_durum, a_adsnosu, a_cariid, a_kisisay FROM " & KUL.tfrm & "men_masa WHERE a_id = @m", PRM)
        SMASA.Tag = NULN(T, 0, "a_id")
        SMASA.Text = NULA(T, 0, "a_adi")
        L_ANOSU.Text = If(NULA(T, 0, "a_durum") = XL_DOLU, NULN(T, 0, "a_adsnosu"), 0)
        Label2.Tag = NULN(T, 0, "a_cariid")
        Label2.Text = VT_BILGI(KUL.tfrm & "cari", "a_id", "a_adi", NULN(T, 0, "a_cariid"))
        TextBox1.Text = Math.Max(1, NULN(T, 0, "a_kisisay"))

        T = SQL_TABLO("SELECT a_tutkap, a_urukap, a_adiyaz, a_masabirles FROM " & KUL.tfrm & "men_yetki_user WHERE a_userid = @u",
                      New Dictionary(Of String, Object) From {{"@u", CInt(Val(KUL.KOD))}})
        B_TutarKapat.Enabled = NULA(T, 0, "a_tutkap") <> XL_Hayir
        B_UrunKapat.Enabled = NULA(T, 0, "a_urukap") <> XL_Hayir
        B_Yazdir.Enabled = NULA(T, 0, "a_adiyaz") <> XL_Hayir
        B_Tasi.Enabled = NULA(T, 0, "a_masabirles") <> XL_Hayir

        Masa_Adisyon(Val(SMASA.Tag), Val(L_ANOSU.Text))
        If CB_Panel.SelectedValue IsNot Nothing AndAlso FLP_Urun.Controls.Count = 0 Then Panel_Yukle()
        PanelHarita.Visible = False
        PanelAdisyon.Visible = True
    End Sub

    ''' <summary>
    ''' Reloads the lines of bill AdisyonNo on table MasaId into XGrid1 and its total (lines less
    ''' their discounts) into Label15.
    ''' </summary>
    Public Sub Masa_Adisyon(ByVal MasaId As Long, ByVal AdisyonNo As Long)
        Label15.Text = Format(Genel.Adisyon_Satirlari(MasaId, AdisyonNo, XGrid1), "##,##0.00")
    End Sub

    Private Sub CB_Panel_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_Panel.SelectedIndexChanged
        Panel_Yukle()
    End Sub

    ''' <summary>One button per product of the chosen panel (men_pandet, row by row).</summary>
    Private Sub Panel_Yukle()
        FLP_Urun.Controls.Clear()
        If CB_Panel.SelectedValue Is Nothing OrElse Not IsNumeric(CB_Panel.SelectedValue) Then Exit Sub
        Dim T As DataTable = SQL_TABLO("SELECT D.a_sid, S.a_adi FROM " & KUL.tfrm & "men_pandet AS D INNER JOIN " & KUL.tfrm & "stok AS S ON S.a_id = D.a_sid WHERE D.a_pid = @p ORDER BY D.a_sat, D.a_sut",
                                       New Dictionary(Of String, Object) From {{"@p", CInt(CB_Panel.SelectedValue)}})
        For I As Integer = 0 To T.Rows.Count - 1
            Dim B As New Button
            B.Size = New Size(120, 70)
            B.Font = New Font("Tahoma", 10, FontStyle.Bold)
            B.Text = NULA(T, I, "a_adi")
            B.Tag = NULN(T, I, "a_sid")
            AddHandler B.Click, AddressOf Urun_Click
            FLP_Urun.Controls.Add(B)
        Next
    End Sub

    Private Sub Urun_Click(sender As Object, e As EventArgs)
        Urun_Ekle(Val(sender.Tag))
    End Sub

    ''' <summary>
    ''' Adds product SID to the bill of the open table, opening the bill first when the table is
    ''' empty. A choice menu (a row in men_smenu) asks its dishes through SecmeliMenu.
    ''' </summary>
    Public Sub Urun_Ekle(ByVal SID As Long)
        If Val(SMASA.Tag) = 0 Then
            MKUTU("Masa Seçmeden Kayıt Eklenemez.", "T", "Uyarı")
            Exit Sub
        End If
        If ST_KART.BUL(SID) = False Then Exit Sub
        Dim FiyatBil As New eyaz.X_Fiyat_Bilgi
        FiyatBil.Fil_AL_SAT = "SAT"
        FiyatBil.Fil_Tur = 10
        FiyatBil.Fil_Cari_Id = Val(Label2.Tag)
        FiyatBil.Fil_Sube_Id = Val(ComboBox4.SelectedValue)
        FiyatBil.Fil_Isl_Tarih = TTAR.TARIH()
        FiyatBil.Fil_STB = ST_KART
        FiyatBil.X_Fiyat_Getir()

        Dim PRM As New Dictionary(Of String, Object) From {{"@s", CInt(SID)}}
        If SQL_TABLO("SELECT a_id FROM " & KUL.tfrm & "men_smenu WHERE a_id = @s", PRM).Rows.Count <> 0 Then
            Dim SM As New SecmeliMenu With {.SecID = SID}
            SM.TMiktar.TextBox1.Text = "1"
            SM.ShowDialog()
            If SM.Tag = "1" Then
                Adisyon_Ac()
                ' The menu's own line goes last: AdsMenuEkle writes it first and its a_sira becomes
                ' the a_menuid of every line of the menu.
                SM.DTSec.Rows.Add(SID, ST_KART.SKART.S02_adi, "", Math.Max(1, SM.TMiktar.L_Deger), FiyatBil.RET_Fiyat, 0, 0)
                AdsMenuEkle(Val(SMASA.Tag), SM.DTSec, XL_MasaAdisyon, Val(Label2.Tag), Val(ComboBox4.SelectedValue), 0, Val(L_ANOSU.Text))
            End If
            SM.Dispose()
        Else
            Adisyon_Ac()
            AdsUrunEkle("*", Val(SMASA.Tag), SID, 1, 1, FiyatBil.RET_Fiyat, "", XL_MasaAdisyon, XL_Bekleyen, Val(Label2.Tag),
                        Val(ComboBox4.SelectedValue), MUTFAK_BUL(SID, Val(ComboBox4.SelectedValue), Val(SMASA.Tag)), 0, GenelIskOran, GenelIskTutar, 0, Val(L_ANOSU.Text))
        End If
        Masa_Adisyon(Val(SMASA.Tag), Val(L_ANOSU.Text))
    End Sub

    ''' <summary>On an empty table: a new bill (men_adisyonmas), and the table becomes full.</summary>
    Private Sub Adisyon_Ac()
        If Val(L_ANOSU.Text) <> 0 Then Exit Sub
        Dim A As New Genel.Adisyon_Fisleri
        A.Kayit_Tarihi = TTAR.TARIH
        A.Kayit_Saati = TTAR.SAAT
        A.Kayit_Masa_Id = Val(SMASA.Tag)
        A.Kayit_Sube_Id = Val(ComboBox4.SelectedValue)
        A.Kayit_Cari_Id = Val(Label2.Tag)
        A.Kayit_Kisi_Sayisi = Val(TextBox1.Text)
        A.Kayit_Durum_Bilgisi = 0
        A.Kayit_Kullanici_Bilgisi = Val(KUL.KOD)
        L_ANOSU.Text = A.Ekle()
        SQL_KOS("UPDATE " & KUL.tfrm & "men_masa SET a_durum = @d, a_adsnosu = @a, a_acsaat = @s, a_kisisay = @k WHERE a_id = @m",
                New Dictionary(Of String, Object) From {{"@d", XL_DOLU}, {"@a", CInt(Val(L_ANOSU.Text))}, {"@s", Now}, {"@k", CInt(Val(TextBox1.Text))}, {"@m", CInt(Val(SMASA.Tag))}})
    End Sub

    ''' <summary>
    ''' The line of a choice menu was clicked: SecmeliMenu shows its dishes again. "Tümünü Sil"
    ''' deletes every line of the menu (a cancel slip for the menu when it was already sent to the
    ''' kitchen), a new choice replaces the dishes.
    ''' </summary>
    Public Sub SecmeliMenu_Sil(ByVal a_mid As Long, ByVal a_sid As Long, ByVal a_adi As String, ByVal a_mik As Double, ByVal a_menuid As Long)
        Dim SM As New SecmeliMenu With {.SecID = a_sid, .MasaId = a_mid, .MenuId = a_menuid}
        SM.TMiktar.TextBox1.Text = a_mik
        SM.ShowDialog()
        If SM.Tag = "1" Or SM.Tag = "2" Then
            Dim PRM As New Dictionary(Of String, Object) From {{"@m", CInt(a_mid)}, {"@n", CInt(a_menuid)}, {"@a", CInt(Val(L_ANOSU.Text))}}
            Dim T As DataTable = SQL_TABLO("SELECT a_yildiz, a_brf FROM " & KUL.tfrm & "men_adisyon WHERE a_mid = @m AND a_sira = @n AND a_master_id = @a", PRM)
            If SM.Tag = "2" And NULA(T, 0, "a_yildiz") <> "*" Then Mutfak_Yazdir_Iptal(a_mid, a_sid, a_adi, a_mik, Val(L_ANOSU.Text))
            SQL_KOS("DELETE FROM " & KUL.tfrm & "men_adisyon WHERE a_mid = @m AND a_menuid = @n AND a_master_id = @a", PRM)
            If SM.Tag = "1" Then
                SM.DTSec.Rows.Add(a_sid, a_adi, "", a_mik, NULD(T, 0, "a_brf"), 0, 0)
                AdsMenuEkle(a_mid, SM.DTSec, XL_MasaAdisyon, Val(Label2.Tag), Val(ComboBox4.SelectedValue), 0, Val(L_ANOSU.Text))
            End If
        End If
        SM.Dispose()
        Masa_Adisyon(a_mid, Val(L_ANOSU.Text))
    End Sub

    ''' <summary>The new lines of the open bill go to their kitchens (Mutfak_Yazdir).</summary>
    Private Sub Siparis_Gonder()
        If Val(L_ANOSU.Text) = 0 Then Exit Sub
        Mutfak_Yazdir(Val(SMASA.Tag), SMASA.Text, Val(Label2.Tag), Val(L_ANOSU.Text))
    End Sub

    ''' <summary>Leaves the bill: new lines go to the kitchen, the table map is shown again.</summary>
    Private Sub B_Masalar_Click(sender As Object, e As EventArgs) Handles B_Masalar.Click
        Siparis_Gonder()
        SMASA.Tag = 0
        SMASA.Text = ""
        L_ANOSU.Text = "0"
        PanelAdisyon.Visible = False
        PanelHarita.Visible = True
        Harita_Yukle()
    End Sub

    Private Sub satis_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Siparis_Gonder()
    End Sub

    Private Sub B_Yazdir_Click(sender As Object, e As EventArgs) Handles B_Yazdir.Click
        Siparis_Gonder()
        Adisyon_Yazdir(Label15.Text, Val(Label2.Tag), SMASA.Text, Val(SMASA.Tag), Val(L_ANOSU.Text), "M", Val(ComboBox4.SelectedValue), True, "", Val(L_ANOSU.Text), "")
    End Sub

    Private Sub B_TutarKapat_Click(sender As Object, e As EventArgs) Handles B_TutarKapat.Click
        If Val(L_ANOSU.Text) = 0 Then Exit Sub
        Siparis_Gonder()
        Dim F As New Tutar_Kapat
        F.L_ANOSU.Text = L_ANOSU.Text
        F.SMASA.Text = SMASA.Text
        F.SMASA.Tag = SMASA.Tag
        F.Label1.Text = Label15.Text
        F.LCari_Hesap.Text = Label2.Text
        F.LCari_Hesap.Tag = Label2.Tag
        F.ShowDialog()
        F.Dispose()
        Masa_Ac(Val(SMASA.Tag))
    End Sub

    Private Sub B_UrunKapat_Click(sender As Object, e As EventArgs) Handles B_UrunKapat.Click
        If Val(L_ANOSU.Text) = 0 Then Exit Sub
        Siparis_Gonder()
        Dim F As New Tahsilat2
        F.L_ANOSU.Text = L_ANOSU.Text
        F.SMASA.Text = SMASA.Text
        F.SMASA.Tag = SMASA.Tag
        F.Label1.Text = Label15.Text
        F.LCari_Hesap.Text = Label2.Text
        F.LCari_Hesap.Tag = Label2.Tag
        F.ShowDialog()
        F.Dispose()
        Masa_Ac(Val(SMASA.Tag))
    End Sub

    ''' <summary>The split payment (tahsilat) of the bill.</summary>
    Private Sub B_Parcali_Click(sender As Object, e As EventArgs) Handles B_Parcali.Click
        If Val(L_ANOSU.Text) = 0 Then Exit Sub
        Siparis_Gonder()
        Dim F As tahsilat = Genel.Parcali_Tahsilat(Val(SMASA.Tag), Val(L_ANOSU.Text), Val(Label2.Tag))
        ' tahsilat never closes: it hides itself (SONUC True once every line is paid: the table is
        ' freed and the bill closed here), then the table shows again.
        AddHandler F.VisibleChanged, Sub()
                                         If F.Visible Then Exit Sub
                                         If F.SONUC Then Masa_Bosalt(F.MAID, F.FIS_NO)
                                         Masa_Ac(Val(SMASA.Tag))
                                     End Sub
        F.Show(Me)
    End Sub

    ''' <summary>
    ''' The bill AdisyonNo of table MasaId is paid: the table and the tables merged into it become
    ''' empty and the bill header is closed, as Tutar_Kapat and Tahsilat2 do after their last line.
    ''' </summary>
    Private Sub Masa_Bosalt(ByVal MasaId As Long, ByVal AdisyonNo As Long)
        Dim PRM As New Dictionary(Of String, Object) From {{"@m", CInt(MasaId)}, {"@a", CInt(AdisyonNo)}, {"@b", XL_BOS}}
        SQL_KOS("UPDATE " & KUL.tfrm & "men_masa SET a_durum = @b, a_adsbas = 0, a_kisisay = 1, a_cariid = 0 WHERE a_id = @m", PRM)
        SQL_KOS("UPDATE " & KUL.tfrm & "men_masa SET a_durum = @b, a_adsbas = 0, a_adsnosu = 0 WHERE a_id IN (SELECT a_ymid FROM " & KUL.tfrm & "men_masbir WHERE a_amid = @m AND a_ymid <> @m)", PRM)
        SQL_KOS("DELETE FROM " & KUL.tfrm & "men_masbir WHERE a_amid = @m", PRM)
        SQL_KOS("UPDATE " & KUL.tfrm & "men_adisyonmas SET a_durum = 1 WHERE a_id = @a", PRM)
    End Sub

    ''' <summary>Masa_Sec lists the tables not merged yet; the chosen one takes the bill.</summary>
    Private Sub B_Tasi_Click(sender As Object, e As EventArgs) Handles B_Tasi.Click
        If Val(L_ANOSU.Text) = 0 Then Exit Sub
        Dim F As New Masa_Sec With {.PRM = "1"}
        F.ShowDialog()
        If F.SON = "SEÇ" AndAlso F.DGV1.X_RowCount > 0 Then
            Siparis_Gonder()
            Masa_Tasi(NULN(F.DGV1, F.DGV1.X_Secili_Satir, "a_id"))
        End If
        F.Dispose()
    End Sub

    ''' <summary>
    ''' Moves the open bill to table Hedef. An empty table takes the bill over and this table becomes
    ''' empty; a full table takes the lines into its own bill, and this table is merged into it
    ''' (men_masbir) until that bill is paid. Line numbers continue after the target's lines.
    ''' </summary>
    Public Sub Masa_Tasi(ByVal Hedef As Long)
        Dim Kaynak As Long = Val(SMASA.Tag)
        Dim ADS As Long = Val(L_ANOSU.Text)
        If Hedef = 0 Or Hedef = Kaynak Or ADS = 0 Then Exit Sub
        Dim PRM As New Dictionary(Of String, Object) From {{"@h", CInt(Hedef)}, {"@k", CInt(Kaynak)}, {"@a", CInt(ADS)}, {"@d", XL_DOLU}, {"@b", XL_BOS}, {"@s", Now}, {"@c", CInt(Val(Label2.Tag))}}
        Dim T As DataTable = SQL_TABLO("SELECT a_durum, a_adsnosu FROM " & KUL.tfrm & "men_masa WHERE a_id = @h", PRM)
        PRM.Add("@ha", CInt(If(NULA(T, 0, "a_durum") = XL_DOLU, NULN(T, 0, "a_adsnosu"), ADS)))
        PRM.Add("@o", CInt(NULN(SQL_TABLO("SELECT MAX(a_sira) AS s FROM " & KUL.tfrm & "men_adisyon WHERE a_mid = @h", PRM), 0, "s")))
        SQL_KOS("UPDATE " & KUL.tfrm & "men_adisyon SET a_mid = @h, a_master_id = @ha, a_sira = a_sira + @o," &
                " a_menuid = CASE WHEN a_menuid > 0 THEN a_menuid + @o ELSE a_menuid END WHERE a_mid = @k AND a_master_id = @a", PRM)
        If PRM("@ha") = ADS Then
            SQL_KOS("UPDATE " & KUL.tfrm & "men_adisyonmas SET a_mid = @h WHERE a_id = @a", PRM)
            SQL_KOS("UPDATE " & KUL.tfrm & "men_masa SET a_durum = @d, a_adsnosu = @a, a_acsaat = @s, a_cariid = @c WHERE a_id = @h", PRM)
            SQL_KOS("UPDATE " & KUL.tfrm & "men_masa SET a_durum = @b, a_adsnosu = 0, a_adsbas = 0, a_cariid = 0 WHERE a_id = @k", PRM)
        Else
            SQL_KOS("INSERT INTO " & KUL.tfrm & "men_masbir (a_amid, a_ymid) VALUES (@h, @k)", PRM)
            SQL_KOS("UPDATE " & KUL.tfrm & "men_adisyonmas SET a_durum = 1 WHERE a_id = @a", PRM)
        End If
        Masa_Ac(Hedef)
    End Sub
End Class
