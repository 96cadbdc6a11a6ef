Imports eyaz.eyazdll4

Partial Public Class satisH

    ''' <summary>
    ''' Branches for prices (ComboBox3) and for the delivery list (ComboBox2: its change lists the
    ''' branch's open packages in PanelPaket and takes the branch customer), the bill columns.
    ''' </summary>
    Private Sub satisH_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim F8 As New Font("Tahoma", 10, FontStyle.Regular)
        XGrid1.X_Kolon_Ekle("T", 0, "Ürün", "a_adi", 260, 0, "", "", 0, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.NotSortable, F8)
        XGrid1.X_Kolon_Ekle("T", 1, "Miktar", "a_mik", 70, 0, "", "N3", 0, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.NotSortable, F8)
        XGrid1.X_Kolon_Ekle("T", 2, "Fiyat", "a_brf", 80, 0, "", "N2", 0, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.NotSortable, F8)
        XGrid1.X_Kolon_Ekle("T", 3, "Tutar", "a_tut", 90, 0, "", "N2", 0, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.NotSortable, F8)
        XGrid1.X_Kolon_Ekle("T", 4, "Not", "a_not", 200, 0, "", "", 0, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.NotSortable, F8)
        XGrid1.X_Tasarim_Yukle()
        LCD_doldur(SQL_TABLO("SELECT a_id, a_adi FROM " & KUL.tfrm & "sube ORDER BY a_id", "T", False, False, False), "a_id", "a_adi", ComboBox3)
        LCD_doldur(SQL_TABLO("SELECT a_id, a_adi FROM " & KUL.tfrm & "sube ORDER BY a_id", "T", False, False, False), "a_id", "a_adi", ComboBox2)
        ComboBox2.SelectedValue = CInt(Val(KUL.ID_SUBE))
        ComboBox2_SelectedIndexChanged(ComboBox2, EventArgs.Empty)
        Lisan_Yukle(B_PRJ, Me)
    End Sub

    ''' <summary>
    ''' Reloads the lines of bill AdisyonNo on table MasaId into XGrid1 and its total (lines less
    ''' their discounts) into Label6.
    ''' </summary>
    Public Sub Masa_Adisyon(ByVal MasaId As Long, ByVal AdisyonNo As Long)
        Label6.Text = Format(Genel.Adisyon_Satirlari(MasaId, AdisyonNo, XGrid1), "##,##0.00")
    End Sub

    ''' <summary>Starts a new sale when none is open, and its bill when the sale has none yet.</summary>
    Private Sub Satis_Ac()
        If Val(SMASA.Tag) = 0 Then SimpleButton1.PerformClick()
        If Val(L_ANOSU.Text) = 0 Then
            Dim IFAT As New Adisyon_Fisleri
            IFAT.Kayit_Tarihi = TTAR.TARIH()
            IFAT.Kayit_Saati = TTAR.SAAT()
            IFAT.Kayit_Masa_Id = Val(SMASA.Tag)
            IFAT.Kayit_Sube_Id = Val(ComboBox3.SelectedValue)
            IFAT.Kayit_Cari_Id = Val(Label2.Tag)
            IFAT.Kayit_Kisi_Sayisi = Val(TextBox3.Text)
            IFAT.Kayit_Durum_Bilgisi = 0
            IFAT.Kayit_Kullanici_Bilgisi = Val(KUL.KOD)
            L_ANOSU.Text = IFAT.Ekle
        End If
    End Sub

    ''' <summary>
    ''' Adds the product found by T_BARKOD (Label10.Tag, price Label4.Tag) with Tb_Adet pieces of
    ''' Tb_Porsiyon each, starting a new sale and its bill when none is open. A package sale
    ''' (screen title "Paket") writes package lines, the quick sale quick ones.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If Val(Label10.Tag) = 0 Then Exit Sub
        Satis_Ac()
        AdsUrunEkle("*", Val(SMASA.Tag), Val(Label10.Tag), Val(Tb_Adet.Text), Val(Tb_Porsiyon.Text), Val(Label4.Tag), "",
                    If(InStr(Text, "Paket") > 0, XL_PaketAdisyon, XL_HizliAdisyon), XL_Bekleyen, Val(Label2.Tag), Val(ComboBox3.SelectedValue),
                    MUTFAK_BUL(Val(Label10.Tag), Val(ComboBox3.SelectedValue), Val(SMASA.Tag)), 0, GenelIskOran, GenelIskTutar, 0, Val(L_ANOSU.Text))
        Tb_Adet.Text = "1"
        Tb_Porsiyon.Text = "1"
        Masa_Adisyon(Val(SMASA.Tag), Val(L_ANOSU.Text))
        TabControl1.SelectedIndex = 1
        T_BARKOD.Focus()
    End Sub

    ''' <summary>The package list is drawn again whenever its tab is shown.</summary>
    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
        If TabControl1.SelectedIndex = 0 Then PaketGetir()
    End Sub

    ''' <summary>The new lines of the open bill go to their kitchens (Mutfak_Yazdir).</summary>
    Private Sub Siparis_Gonder()
        If Val(L_ANOSU.Text) = 0 Then Exit Sub
        Mutfak_Yazdir(Val(SMASA.Tag), SMASA.Text, Val(Label2.Tag), Val(L_ANOSU.Text))
    End Sub

    Private Sub satisH_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Siparis_Gonder()
    End Sub

    Private Sub B_TutarKapat_Click(sender As Object, e As EventArgs) Handles B_TutarKapat.Click
        If Val(L_ANOSU.Text) = 0 Then Exit Sub
        Siparis_Gonder()
        Dim F As New Tutar_Kapat
        F.L_ANOSU.Text = L_ANOSU.Text
        F.SMASA.Text = SMASA.Text
        F.SMASA.Tag = SMASA.Tag
        F.Label1.Text = Label6.Text
        F.LCari_Hesap.Text = Label2.Text
        F.LCari_Hesap.Tag = Label2.Tag
        F.ShowDialog()
        F.Dispose()
        Masa_Adisyon(Val(SMASA.Tag), Val(L_ANOSU.Text))
        PaketGetir()
    End Sub

    Private Sub B_UrunKapat_Click(sender As Object, e As EventArgs) Handles B_UrunKapat.Click
        If Val(L_ANOSU.Text) = 0 Then Exit Sub
        Siparis_Gonder()
        Dim F As New Tahsilat2
        F.L_ANOSU.Text = L_ANOSU.Text
        F.SMASA.Text = SMASA.Text
        F.SMASA.Tag = SMASA.Tag
        F.Label1.Text = Label6.Text
        F.LCari_Hesap.Text = Label2.Text
        F.LCari_Hesap.Tag = Label2.Tag
        F.ShowDialog()
        F.Dispose()
        Masa_Adisyon(Val(SMASA.Tag), Val(L_ANOSU.Text))
        PaketGetir()
    End Sub
End Class
