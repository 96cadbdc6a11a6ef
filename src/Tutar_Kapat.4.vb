Imports eyaz.eyazdll4

Partial Public Class Tutar_Kapat
    ''' <summary>
    ''' The opener has set the bill (L_ANOSU), the table (SMASA.Tag), the amount (Label1) and the
    ''' customer (LCari_Hesap). Label1 is read from the bill when the opener left it 0; Label21 is
    ''' what was paid on the table before (men_masa_tahsil).
    ''' </summary>
    Private Sub Tutar_Kapat_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim P As New Dictionary(Of String, Object) From {{"m", CLng(Val(SMASA.Tag))}, {"a", CLng(Val(L_ANOSU.Text))}}
        If Val(V_SIL(Label1.Text)) = 0 Then
            Label1.Text = kurus(NULD(SQL_TABLO("SELECT SUM(a_tut - a_isktutar) AS t FROM " & KUL.tfrm & "men_adisyon WHERE a_mid = @m AND a_master_id = @a", P), 0, "t"), 2)
        End If
        Label21.Text = kurus(NULD(SQL_TABLO("SELECT SUM(a_tutar) AS t FROM " & KUL.tfrm & "men_masa_tahsil WHERE a_masid = @m AND a_master_id = @a", P), 0, "t"), 2)
        Hesap_Sec(KASA1, "kasa", True)
        Hesap_Sec(BANKA1, "banka", True)
        Hesap_Sec(BANKA2, "banka", True)
        Hesap_Sec(BANKA3, "banka", True)
        CHB_Yazarkasa.Visible = SERI_KASA
        CHB_Yazarkasa.Checked = SERI_KASA
        Puan_Oku()
        TPuan.Enabled = False
        HESAPLA()
    End Sub

    ''' <summary>Points as in Tahsilat2: on only when psis says so and the bill has a customer.</summary>
    Private Sub Puan_Oku()
        Dim T As DataTable = SQL_TABLO("SELECT a_durum, a_puan, a_ytl, a_puanyer FROM " & KUL.tfrm & "psis", "T", False, False, False)
        PUAN = NULD(T, 0, "a_durum") = 5478520 And Val(LCari_Hesap.Tag) > 1
        If PUAN Then
            PPUAN = NULD(T, 0, "a_puan")
            PYTL = NULD(T, 0, "a_ytl")
            PUANYER = NULN(T, 0, "a_puanyer")
            ' Label30 is the balance's money value (PPUAN points = PYTL TL), as the split payment shows it.
            Label30.Text = Format(Genel.PUAN_BUL(Val(LCari_Hesap.Tag)) * PYTL / PPUAN, "##,###.#0")
        End If
    End Sub

    ''' <summary>
    ''' The customer label, as in Tahsilat2: the customer picked in musteri takes the table, the
    ''' bill's lines and its header, and the points are read for it.
    ''' </summary>
    Private Sub LCari_Hesap_Click(sender As Object, e As EventArgs) Handles LCari_Hesap.Click
        Dim C As New musteri
        C.ShowDialog()
        If Val(C.Label1.Tag) <> 0 Then
            LCari_Hesap.Text = C.Label1.Text
            LCari_Hesap.Tag = Val(C.Label1.Tag)
            Dim P As New Dictionary(Of String, Object) From {{"c", CLng(Val(C.Label1.Tag))}, {"m", CLng(Val(SMASA.Tag))}, {"a", CLng(Val(L_ANOSU.Text))}}
            SQL_KOS("UPDATE " & KUL.tfrm & "men_masa SET a_cariid = @c WHERE a_id = @m", P)
            SQL_KOS("UPDATE " & KUL.tfrm & "men_adisyon SET a_cid = @c WHERE a_mid = @m AND a_master_id = @a", P)
            SQL_KOS("UPDATE " & KUL.tfrm & "men_adisyonmas SET a_cari_id = @c WHERE a_id = @a", P)
            Puan_Oku()
        End If
        C.Dispose()
    End Sub

    ''' <summary>
    ''' Label8 = the discount (amount, percent of Label1, or down to the amount typed), Label25 =
    ''' Label1 − paid before − discount, LTOPLAM = the sum of the payment fields.
    ''' </summary>
    Public Sub HESAPLA()
        Dim HT As Double = Val(V_SIL(Label1.Text))
        Dim ISK As Double = 0
        If RadioButton1.Checked Then ISK = TISK1.D_Deger
        If RadioButton2.Checked Then ISK = HT * TISK1.D_Deger / 100
        If RadioButton3.Checked And TISK1.D_Deger <> 0 Then ISK = HT - Val(V_SIL(Label21.Text)) - TISK1.D_Deger
        Label8.Text = kurus(ISK, 2)
        Label25.Text = kurus(HT - Val(V_SIL(Label21.Text)) - ISK, 2)
        LTOPLAM.Text = kurus(TKASA1.D_Deger + TBANKA1.D_Deger + TBANKA2.D_Deger + TBANKA3.D_Deger + TPuan.D_Deger + TACIK1.D_Deger, 2)
    End Sub

    ''' <summary>Shows the print panel for the invoice in LBL_FATID (type FTuru) with its number.</summary>
    Public Sub FaturaYaz_Goster(ByVal FTuru As Long)
        GroupBox1.Tag = FTuru
        Txt_FaturaNo.Text = NULA(SQL_TABLO("SELECT a_bno FROM " & KUL.tper & "stkcmas WHERE a_tur = @t AND a_id = @i", New Dictionary(Of String, Object) From {{"t", FTuru}, {"i", CLng(Val(LBL_FATID.Text))}}), 0, "a_bno")
        GroupBox1.Visible = True
        GroupBox1.BringToFront()
    End Sub

    ' "TL" beside a payment field: the rest of the bill into it while it is 0.
    Private Sub Kalani_Yaz(ByVal T As eyaz.Tsayi)
        If T.D_Deger = 0 Then T.TextBox1.Text = CStr(kurus(Val(V_SIL(Label25.Text)) - Val(V_SIL(LTOPLAM.Text)), 2))
    End Sub

    Private Sub TL_K1_Click(sender As Object, e As EventArgs) Handles TL_K1.Click
        Kalani_Yaz(TKASA1)
    End Sub
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Kalani_Yaz(TBANKA1)
    End Sub
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Kalani_Yaz(TBANKA2)
    End Sub
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Kalani_Yaz(TBANKA3)
    End Sub
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Kalani_Yaz(TACIK1)
    End Sub

    Private Sub KASA1_Click(sender As Object, e As EventArgs) Handles KASA1.Click
        Hesap_Sec(KASA1, "kasa")
    End Sub
    Private Sub BANKA_Click(sender As Object, e As EventArgs) Handles BANKA1.Click, BANKA2.Click, BANKA3.Click
        Hesap_Sec(sender, "banka")
    End Sub

    ''' <summary>"Puan İle Tahsilat": opens the points field when the customer collects points.</summary>
    Private Sub SimpleButton4_Click(sender As Object, e As EventArgs) Handles SimpleButton4.Click
        TPuan.Enabled = PUAN
    End Sub

    Private Sub RadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged, RadioButton2.CheckedChanged, RadioButton3.CheckedChanged
        HESAPLA()
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Grafik_Yazdir(Val(GroupBox1.Tag))
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        GroupBox1.Visible = False
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        SON = ""
        Close()
    End Sub
End Class
