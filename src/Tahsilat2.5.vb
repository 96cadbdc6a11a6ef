Imports eyaz.eyazdll4

Partial Public Class Tahsilat2
    ''' <summary>
    ''' The opener has set the table (SMASA.Tag), the bill (L_ANOSU) and the customer
    ''' (LCari_Hesap). Loads both panels, the default cash and bank accounts and the points.
    ''' </summary>
    Private Sub Tahsilat2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Hesap_Sec(KASA1, "kasa", True)
        Hesap_Sec(BANKA1, "banka", True)
        CHB_Yazarkasa.Visible = SERI_KASA
        CHB_Yazarkasa.Checked = SERI_KASA
        Dim T As DataTable = SQL_TABLO("SELECT a_durum, a_puan, a_ytl, a_puanyer FROM " & KUL.tfrm & "psis", "T", False, False, False)
        PUAN = NULD(T, 0, "a_durum") = 5478520 And Val(LCari_Hesap.Tag) > 1
        If PUAN Then
            PPUAN = NULD(T, 0, "a_puan")
            PYTL = NULD(T, 0, "a_ytl")
            PUANYER = NULN(T, 0, "a_puanyer")
            Label30.Text = Format(Genel.PUAN_BUL(Val(LCari_Hesap.Tag)), "##,###.#0")
        End If
        Panel_ISK.Visible = False
        GroupBox3.Visible = False
        Panel3.BringToFront()
        Panelleri_Yukle()
    End Sub

    ''' <summary>Label8 = the discount, Label25 = chosen lines (LBL_Tutar) − discount, LTOPLAM = payments.</summary>
    Public Sub HESAPLA()
        Label8.Text = kurus(TISK1.D_Deger, 2)
        Label25.Text = kurus(Val(V_SIL(LBL_Tutar.Text)) - TISK1.D_Deger, 2)
        LTOPLAM.Text = kurus(TKASA1.D_Deger + TBANKA1.D_Deger + TACIK1.D_Deger, 2)
    End Sub

    ''' <summary>Shows the print panel with the number of the invoice in LBL_FATID.</summary>
    Public Sub FaturaYaz_Goster()
        Txt_FaturaNo.Text = NULA(SQL_TABLO("SELECT a_bno FROM " & KUL.tper & "stkcmas WHERE a_id = @i AND a_tur IN (10, 70)", New Dictionary(Of String, Object) From {{"i", CLng(Val(LBL_FATID.Text))}}), 0, "a_bno")
        Me.Visible = True
        GroupBox3.Visible = True
        GroupBox3.BringToFront()
    End Sub

    ''' <summary>ButMasaPan1: the bill's open lines (men_adisyon); ButMasaPan2: the lines chosen to close (men_adisyong).</summary>
    Public Sub Panelleri_Yukle()
        Dim P As New Dictionary(Of String, Object) From {{"m", CLng(Val(SMASA.Tag))}, {"a", CLng(Val(L_ANOSU.Text))}}
        Dim S As String = "SELECT A.a_sira, S.a_adi, A.a_mik, A.a_tut - COALESCE(A.a_isktutar, 0) AS a_tut FROM " & KUL.tfrm & "{0} AS A LEFT JOIN " & KUL.tfrm & "stok AS S ON A.a_sid = S.a_id WHERE A.a_mid = @m AND A.a_master_id = @a ORDER BY A.a_sira"
        ButMasaPan1.Yukle(SQL_TABLO(String.Format(S, "men_adisyon"), P))
        Dim G As DataTable = SQL_TABLO(String.Format(S, "men_adisyong"), P)
        ButMasaPan2.Yukle(G)
        LBL_Tutar.Text = kurus(Val(G.Compute("SUM(a_tut)", "").ToString()), 2)
        HESAPLA()
    End Sub

    ' Moves line Sira of this bill from one table to the other.
    Private Sub Satir_Tasi(ByVal Kaynak As String, ByVal Hedef As String, ByVal Sira As Long)
        Dim P As New Dictionary(Of String, Object) From {{"m", CLng(Val(SMASA.Tag))}, {"a", CLng(Val(L_ANOSU.Text))}, {"s", Sira}}
        Dim K As String = " FROM " & KUL.tfrm & Kaynak & " WHERE a_mid = @m AND a_master_id = @a AND a_sira = @s"
        If SQL_KOS("INSERT INTO " & KUL.tfrm & Hedef & " (" & ADS_KOLON & ") SELECT " & ADS_KOLON & K, P) Then SQL_KOS("DELETE" & K, P)
        Panelleri_Yukle()
    End Sub

    Private Sub ButMasaPan1_X_Lannolix_Sec(Sira As Long) Handles ButMasaPan1.X_Lannolix_Sec
        Satir_Tasi("men_adisyon", "men_adisyong", Sira)
    End Sub

    Private Sub ButMasaPan2_X_Lannolix_Sec(Sira As Long) Handles ButMasaPan2.X_Lannolix_Sec
        Satir_Tasi("men_adisyong", "men_adisyon", Sira)
    End Sub

    ''' <summary>Prints the chosen lines (men_adisyong) of table MasaId as a bill.</summary>
    Public Sub Adisyon_Bas(ByVal MasaId As Long)
        Dim M As DataTable = SQL_TABLO("SELECT a_adi, a_sube, a_adsnosu FROM " & KUL.tfrm & "men_masa WHERE a_id = @m", New Dictionary(Of String, Object) From {{"m", MasaId}})
        Adisyon_Yazdir(Label25.Text, Val(LCari_Hesap.Tag), NULA(M, 0, "a_adi"), MasaId, NULN(M, 0, "a_adsnosu"), "M", NULN(M, 0, "a_sube"), False, "", Val(L_ANOSU.Text), "TAHSILAT")
    End Sub

    Private Sub KASA1_Click(sender As Object, e As EventArgs) Handles KASA1.Click
        Hesap_Sec(KASA1, "kasa")
    End Sub

    Private Sub BANKA1_Click(sender As Object, e As EventArgs) Handles BANKA1.Click
        Hesap_Sec(BANKA1, "banka")
    End Sub

    Private Sub TL_K1_Click(sender As Object, e As EventArgs) Handles TL_K1.Click
        If TKASA1.D_Deger = 0 Then TKASA1.TextBox1.Text = Val(V_SIL(Label25.Text)) - Val(V_SIL(LTOPLAM.Text))
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        If TBANKA1.D_Deger = 0 Then TBANKA1.TextBox1.Text = Val(V_SIL(Label25.Text)) - Val(V_SIL(LTOPLAM.Text))
    End Sub

    ''' <summary>"İskonto Tutarı": the discount field, for users with the discount right.</summary>
    Private Sub Label9_Click(sender As Object, e As EventArgs) Handles Label9.Click
        Dim T As DataTable = SQL_TABLO("SELECT a_iskonto FROM " & KUL.tfrm & "men_yetki_user WHERE a_userid = @u", New Dictionary(Of String, Object) From {{"u", CLng(Val(KUL.KOD))}})
        If NULA(T, 0, "a_iskonto") = "Evet" Then Panel_ISK.Visible = Not Panel_ISK.Visible
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Grafik_Yazdir()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        SON = ""
        Close()
    End Sub

    ''' <summary>Lines chosen but not paid go back onto the bill when the form closes.</summary>
    Private Sub Tahsilat2_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Dim K As String = " FROM " & KUL.tfrm & "men_adisyong WHERE a_mid = @m AND a_master_id = @a"
        Dim P As New Dictionary(Of String, Object) From {{"m", CLng(Val(SMASA.Tag))}, {"a", CLng(Val(L_ANOSU.Text))}}
        If SQL_KOS("INSERT INTO " & KUL.tfrm & "men_adisyon (" & ADS_KOLON & ") SELECT " & ADS_KOLON & K, P) Then SQL_KOS("DELETE" & K, P)
    End Sub
End Class
