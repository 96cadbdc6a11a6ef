Imports eyaz.eyazdll4

''' <summary>
''' Tanımlar (menu A04_09): the one settings row of men_tanim (a_id = 1), one grid line per
''' setting that the program reads: slip header and footer lines, invoice numbering and printing,
''' hotel mode, shift use, fiscal register, kitchen distribution, customer defaults.
''' </summary>
Public Class Tanim

    ''' <summary>Column|meaning of the settings shown, in grid order.</summary>
    Public Shared ReadOnly Ayarlar() As String = {
        "a_yazici|Yazıcı", "a_adsbas|Adisyon Başlığı", "a_adsson1|Adisyon Alt Satırı 1", "a_adsson2|Adisyon Alt Satırı 2",
        "a_adsson3|Adisyon Alt Satırı 3", "a_adsson4|Adisyon Alt Satırı 4", "a_adsson5|Adisyon Alt Satırı 5",
        "a_kisisay|Kişi Sayısı Sorulsun (1 = Evet)", "a_fatkullan|Fatura Seri Numarası Alınsın (1 = Evet)",
        "a_fatyaz|Fatura Yazdırılsın (1 = Evet)", "a_otel|Otel Modu (1 = Evet)", "a_vardiya|Vardiya Kullanılsın (1 = Evet)",
        "a_yazarkasa|Yazar Kasa (0 Yok, 1 KDV, 2 BARKOD, 3 SPEEDY, 4-5 INGENICO)",
        "a_panfilt|Mutfak Dağıtma, Şube Ayrımı Yok (1 = Evet)", "a_chtur|Müşteri Hesap Türü", "a_chgrp|Müşteri Hesap Grubu"}

    Private Satir As New DataTable

    Public Sub Listele()
        Satir = SQL_TABLO("SELECT * FROM " & KUL.tfrm & "men_tanim WHERE a_id = 1", "T", False, False, False)
        Dim DT As New DataTable
        DT.Columns.Add("Alan") : DT.Columns.Add("Aciklama") : DT.Columns.Add("Deger")
        For Each A In Ayarlar
            Dim P() As String = A.Split("|"c)
            DT.Rows.Add(P(0), P(1), NULA(Satir, 0, P(0)))
        Next
        DT.AcceptChanges()
        Dim FNT As New Font("Arial", 10, FontStyle.Bold)
        DGV1.DataSource = Nothing
        DGV1.Columns.Clear()
        With New IZGARA2
            .Kolon_Ekle(DGV1, "T", 0, "Tanım", "Aciklama", 450, 0, "", "", 0, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.NotSortable, FNT)
            .Kolon_Ekle(DGV1, "T", 1, "Değer", "Deger", 300, 100, "", "", 0, False, True, Color.White, Color.Black, DataGridViewColumnSortMode.NotSortable, FNT)
        End With
        DGV1.AllowUserToAddRows = False
        DGV1.DataSource = DT
        ' Yazıcı (the first line) offers the printer kinds the prints know.
        Dim Yazici As New DataGridViewComboBoxCell
        Yazici.Items.AddRange(Yazici_Turleri)
        If NULA(Satir, 0, "a_yazici") <> "" And Not Yazici.Items.Contains(NULA(Satir, 0, "a_yazici")) Then Yazici.Items.Add(NULA(Satir, 0, "a_yazici"))
        DGV1.Rows(0).Cells("Deger") = Yazici
    End Sub

    ''' <summary>Writes the changed settings into row 1, creating the row first when there is none.</summary>
    Public Function Kaydet() As Boolean
        DGV1.EndEdit()
        ' Mono's grid leaves the row of the last edited cell in edit (not yet Modified).
        DGV1.BindingContext(DGV1.DataSource).EndCurrentEdit()
        Dim Tamam As Boolean = True
        If Satir.Rows.Count = 0 Then Tamam = SQL_KOS("INSERT INTO " & KUL.tfrm & "men_tanim (a_id) VALUES (1)", New Dictionary(Of String, Object))
        For Each R As DataRow In CType(DGV1.DataSource, DataTable).Rows
            If R.RowState <> DataRowState.Modified Then Continue For
            Dim Alan As String = R("Alan").ToString, Deger As Object = Trim(R("Deger").ToString)
            If Deger = "" Then
                Deger = DBNull.Value
            ElseIf Satir.Columns(Alan).DataType IsNot GetType(String) Then
                Deger = CInt(Val(Deger))
            End If
            Tamam = SQL_KOS("UPDATE " & KUL.tfrm & "men_tanim SET " & Alan & " = @v WHERE a_id = 1", New Dictionary(Of String, Object) From {{"@v", Deger}}) And Tamam
        Next
        If Not Tamam Then MKUTU("Kayıt tamamlanamadı: " & X_SQL_HATASI.Hata_Metni, "T", "Uyarı")
        Return Tamam
    End Function

    Private Sub Tanim_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Listele()
        Lisan_Yukle(B_PRJ, Me)
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If Kaydet() Then Listele()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Close()
    End Sub
End Class
