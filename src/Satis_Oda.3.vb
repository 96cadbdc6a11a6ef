Imports eyaz.eyazdll4

Partial Public Class Satis_Oda
    ''' <summary>
    ''' A room tile (Kontrol_Odalar) was pressed; sender is the tile, its Tag the room id. The room's
    ''' stay (the reservation with status 2) and its open bill (lines of that reservation on this
    ''' room) are taken, and the bill page is shown. The room id stands as the table id (a_mid).
    ''' </summary>
    Public Sub X_Komut(ByVal sender As Object, ByVal e As EventArgs)
        Dim Oda As Kontrol_Odalar = sender
        Dim PRM As New Dictionary(Of String, Object) From {{"@o", CInt(Val(Oda.Tag))}}
        Dim T As DataTable = SQL_TABLO("SELECT a_id, a_musid FROM " & KUL.tfrm & "OTL_Rezervasyon WHERE a_odaid = @o AND a_rezdrmid = 2 ORDER BY a_id", PRM)
        SMASA.Tag = Val(Oda.Tag)
        SMASA.Text = Oda.Numarasi & " " & Oda.Adi
        OdaRezID.Text = NULN(T, 0, "a_id")
        Label2.Tag = NULN(T, 0, "a_musid")
        Label2.Text = Oda.IlgiliKisi
        PRM.Add("@r", CInt(Val(OdaRezID.Text)))
        T = SQL_TABLO("SELECT MAX(a_master_id) AS a_master_id FROM " & KUL.tfrm & "men_adisyon WHERE a_mid = @o AND a_rezervasyonid = @r", PRM)
        L_ANOSU.Text = NULN(T, 0, "a_master_id")
        Oda_Adisyon()
        TabControl1.SelectedTab = TabPage2
    End Sub

    ''' <summary>
    ''' First set-up of the bill part of the form, at the end of Load: the product panels (ListBox4,
    ''' the first one shown), one piece of one portion, the user's branch, no room chosen.
    ''' </summary>
    Public Sub AdisyonFormIlke(ByVal sender As Object, ByVal e As EventArgs)
        Listele4()
        If ListBox4.Items.Count <> 0 Then ListBox4.SelectedIndex = 0
        Tb_Adet.Text = "1"
        TB_Porsiyon.Text = "1"
        SubeID = Val(KUL.ID_SUBE)
        LBL_Sube.Text = NULA(SQL_TABLO("SELECT a_adi FROM " & KUL.tfrm & "sube WHERE a_id = @s", New Dictionary(Of String, Object) From {{"@s", CInt(SubeID)}}), 0, "a_adi")
        SMASA.Tag = 0
        L_ANOSU.Text = "0"
        TabControl1.SelectedTab = TabPage1
    End Sub

    ''' <summary>Lines of the room's open bill into DGV1, their total into Label15.</summary>
    Sub Oda_Adisyon()
        Dim T As DataTable = SQL_TABLO("SELECT S.a_adi AS [Ürün], A.a_mik AS [Miktar], A.a_brf AS [Fiyat], A.a_tut AS [Tutar] FROM " & KUL.tfrm & "men_adisyon AS A LEFT JOIN " & KUL.tfrm & "stok AS S ON S.a_id = A.a_sid WHERE A.a_mid = @m AND A.a_master_id = @a ORDER BY A.a_sira",
                                       New Dictionary(Of String, Object) From {{"@m", CInt(Val(SMASA.Tag))}, {"@a", CInt(Val(L_ANOSU.Text))}})
        DGV1.DataSource = T
        Dim TOP As Double = 0
        For I As Integer = 0 To T.Rows.Count - 1
            TOP += NULD(T, I, "Tutar")
        Next
        Label15.Text = Format(TOP, "##,##0.00")
        L_ANOTU.Text = Label15.Text
    End Sub

    Private Sub ListBox4_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox4.SelectedIndexChanged
        If ListBox4.SelectedIndex < 0 Then Exit Sub
        Dim S As String = ListBox4.SelectedItem.ToString
        PAN_KOD.Text = Trim(Mid(S, InStrRev(S, " ") + 1))
        PAN_ADI.Text = Trim(Strings.Left(S, InStrRev(S, " ")))
        ButPan1.Yukle(Val(PAN_KOD.Text))
    End Sub

    ''' <summary>
    ''' A product button: Tb_Adet pieces of TB_Porsiyon go on the room's bill at the branch price
    ''' (nothing to pay for İkram / Bedelsiz), the bill being opened on the first line.
    ''' </summary>
    Private Sub ButPan1_X_Urun(ByVal SID As Long, ByVal Adi As String) Handles ButPan1.X_Urun
        If Val(SMASA.Tag) = 0 Then
            MKUTU("Oda Seçmeden Kayıt Eklenemez.", "T", "Uyarı")
            Exit Sub
        End If
        If ST_KART.BUL(SID) = False Then Exit Sub
        Dim FiyatBil As New eyaz.X_Fiyat_Bilgi
        FiyatBil.Fil_AL_SAT = "SAT"
        FiyatBil.Fil_Tur = 10
        FiyatBil.Fil_Sube_Id = SubeID
        FiyatBil.Fil_Isl_Tarih = TTAR.TARIH()
        FiyatBil.Fil_STB = ST_KART
        FiyatBil.X_Fiyat_Getir()
        Dim SatDurum As Integer = 0
        If ComboBox1.Text = "Bedelsiz" Then SatDurum = 1
        If ComboBox1.Text = "İkram" Then SatDurum = 2
        If Val(L_ANOSU.Text) = 0 Then
            Dim A As New Genel.Adisyon_Fisleri
            A.Kayit_Tarihi = TTAR.TARIH
            A.Kayit_Saati = TTAR.SAAT
            A.Kayit_Masa_Id = Val(SMASA.Tag)
            A.Kayit_Sube_Id = SubeID
            A.Kayit_Kisi_Sayisi = Val(TextBox3.Text)
            A.Kayit_Durum_Bilgisi = 0
            A.Kayit_Kullanici_Bilgisi = Val(KUL.KOD)
            L_ANOSU.Text = A.Ekle()
        End If
        AdsUrunEkle("*", Val(SMASA.Tag), SID, Val(Tb_Adet.Text), Val(TB_Porsiyon.Text), If(SatDurum = 0, FiyatBil.RET_Fiyat, 0), "", Sozlukde_Bul("Oda Adisyon", L_LISAN), XL_Bekleyen, 0,
                    SubeID, MUTFAK_BUL(SID, SubeID, Val(SMASA.Tag)), SatDurum, 0, 0, Val(OdaRezID.Text), Val(L_ANOSU.Text))
        Tb_Adet.Text = "1"
        TB_Porsiyon.Text = "1"
        Oda_Adisyon()
    End Sub

    Private Sub But_Sube1_X_Lannolix_Sec(ByVal Id As Long, ByVal Ad As String) Handles But_Sube1.X_Lannolix_Sec
        SubeID = Id
        LBL_Sube.Text = Ad
    End Sub

    ''' <summary>The new lines of the room's bill go to their kitchens (OTL_Mutfak_Yazdir).</summary>
    Private Sub Button14_Click(sender As Object, e As EventArgs) Handles Button14.Click
        If Val(L_ANOSU.Text) = 0 Then Exit Sub
        OTL_Mutfak_Yazdir(Val(L_ANOSU.Text), Val(SMASA.Tag), SMASA.Text, Val(Label2.Tag))
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        If Val(L_ANOSU.Text) = 0 Then Exit Sub
        Adisyon_Yazdir(Label15.Text, 0, SMASA.Text, Val(SMASA.Tag), Val(L_ANOSU.Text), "M", SubeID, True, "", Val(L_ANOSU.Text), "")
    End Sub

    ''' <summary>
    ''' Posts the whole bill to the room: each line becomes a charge of the stay (OTL_Hizmet_Ekle,
    ''' every product needs its hotel service), the lines are archived as closed (ODA_MASA_KAPAT)
    ''' and the bill is closed; the rooms are shown again.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        If Val(L_ANOSU.Text) = 0 Then Exit Sub
        Dim PRM As New Dictionary(Of String, Object) From {{"@m", CInt(Val(SMASA.Tag))}, {"@a", CInt(Val(L_ANOSU.Text))}}
        Dim SDT As DataTable = SQL_TABLO("SELECT a_sid, a_mik, a_tut FROM " & KUL.tfrm & "men_adisyon WHERE a_mid = @m AND a_master_id = @a ORDER BY a_sira", PRM)
        If OTL_Hizmet_Kontrol(SDT) = False Then
            MKUTU("Otel hizmeti tanımlanmamış ürün var; adisyon odaya aktarılamaz.", "T", "Uyarı")
            Exit Sub
        End If
        Button14_Click(sender, e)
        OTL_Hizmet_Ekle(Val(OdaRezID.Text), SDT, Val(L_ANOSU.Text), "ADISYON")
        ODA_MASA_KAPAT("ODA", 0, Val(SMASA.Tag), 0, Val(OdaRezID.Text), Val(L_ANOSU.Text))
        SQL_KOS("UPDATE " & KUL.tfrm & "men_adisyonmas SET a_durum = 1 WHERE a_id = @a", PRM)
        Odalara_Don()
    End Sub

    ''' <summary>Back to the rooms; new lines go to the kitchen first.</summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Button14_Click(sender, e)
        Odalara_Don()
    End Sub

    Private Sub Odalara_Don()
        SMASA.Tag = 0
        SMASA.Text = ""
        Label2.Text = ""
        OdaRezID.Text = ""
        L_ANOSU.Text = "0"
        Oda_Adisyon()
        TabControl1.SelectedTab = TabPage1
    End Sub
End Class
