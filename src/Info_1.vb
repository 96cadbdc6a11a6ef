Imports eyaz.eyazdll4

''' <summary>
''' Müşteri Tanıtma (menu A02_01): the customer card looked up by the phone number in TELEFON
''' (any of the card's five phone fields, as the online orders look customers up). An unknown
''' number gives a new card (code P…, the number as its GSM); a known one is changed in place.
''' </summary>
Public Class Info_1

    ''' <summary>a_id of the card shown (0 = a new customer).</summary>
    Public Cari_Id As Long = 0

    Public Sub Bul()
        Cari_Id = 0
        L_KOD.Text = "" : TextBox1.Text = "" : TextBox2.Text = "" : TextBox3.Text = "" : TextBox4.Text = ""
        If Trim(TELEFON.Text) = "" Then Exit Sub
        Dim T As DataTable = SQL_TABLO("SELECT a_id, a_kod, a_adi, a_fadres1, a_fadres2, a_fadres3 FROM " & KUL.tfrm & "cari" &
            " WHERE (a_ftel LIKE @t) OR (a_fistel1 LIKE @t) OR (a_fistel2 LIKE @t) OR (a_fgsm LIKE @t) OR (a_fgsm2 LIKE @t) ORDER BY a_id",
            New Dictionary(Of String, Object) From {{"@t", "%" & Trim(TELEFON.Text) & "%"}})
        If T.Rows.Count = 0 Then
            L_KOD.Text = Sozlukde_Bul("Yeni Müşteri", L_LISAN)
            TextBox1.Focus()
            Exit Sub
        End If
        Cari_Id = NULN(T, 0, "a_id")
        L_KOD.Text = NULA(T, 0, "a_kod")
        TextBox1.Text = NULA(T, 0, "a_adi")
        TextBox2.Text = NULA(T, 0, "a_fadres1")
        TextBox3.Text = NULA(T, 0, "a_fadres2")
        TextBox4.Text = NULA(T, 0, "a_fadres3")
    End Sub

    ''' <summary>Adds the card for a new number or changes the one found; a card needs a phone and a name.</summary>
    Public Function Kaydet() As Boolean
        If Trim(TELEFON.Text) = "" OrElse Trim(TextBox1.Text) = "" Then
            MKUTU("Telefon ve müşteri adı boş olamaz.", "T", "Uyarı")
            Return False
        End If
        If Cari_Id = 0 Then
            Dim KART As New eyaz.XCari.Cari_Kartlar
            KART.Cari_Hesap_Kodu = Kod_URET("P", KUL.tfrm & "cari", "a_kod")
            KART.Cari_Hesap_Adi = Trim(TextBox1.Text)
            KART.Fatura_Adresi_Gsm = Trim(TELEFON.Text)
            KART.Fatura_Adres_1Satiri = TextBox2.Text
            KART.Fatura_Adres_2Satiri = TextBox3.Text
            KART.Fatura_Adres_3Satiri = TextBox4.Text
            Cari_Id = KART.Kayit_Ekle(True, True)
            L_KOD.Text = KART.Cari_Hesap_Kodu
            Return Cari_Id <> 0
        End If
        Return SQL_KOS("UPDATE " & KUL.tfrm & "cari SET a_adi = @a, a_fadres1 = @d1, a_fadres2 = @d2, a_fadres3 = @d3 WHERE a_id = @id",
            New Dictionary(Of String, Object) From {{"@a", Trim(TextBox1.Text)}, {"@d1", TextBox2.Text}, {"@d2", TextBox3.Text}, {"@d3", TextBox4.Text}, {"@id", CInt(Cari_Id)}})
    End Function

    Private Sub Info_1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Lisan_Yukle(B_PRJ, Me)
        If TELEFON.Text <> "" Then Bul()
    End Sub

    Private Sub TELEFON_KeyDown(sender As Object, e As KeyEventArgs) Handles TELEFON.KeyDown
        If e.KeyCode = Keys.Enter Then Button1.PerformClick()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Bul()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If Kaydet() Then MKUTU("Müşteri kaydedildi.", "T", "Bilgi")
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Close()
    End Sub
End Class
