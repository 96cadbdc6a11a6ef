Imports eyaz.eyazdll4

''' <summary>
''' Matbu Form Tasarımı (menu A04_13): the printed-form designs of fisdizmas that sinifmatbu
''' prints. A design a_kid of type a_tur has a query a_sql (@Ads_ID = the bill, @Sil_ID = the
''' deleted line) and a layout a_ondeger, text where [field] stands for that field of the query.
''' The sale screens print a cancel slip with the design of type 92 described as IPTAL.
''' </summary>
Public Class FIS_DIZ
    Private ReadOnly BT As New BagliTanim

    Private Sub FIS_DIZ_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        BT.Yukle(DGV1, "fisdizmas", "a_tur, a_kid", "a_aciklama", "a_kid")
        BT.Kolon(DGV1, "No", "a_kid", 50)
        BT.Kolon(DGV1, "Tür", "a_tur", 50)
        BT.Kolon(DGV1, "Açıklama", "a_aciklama", 250)
        BT.Kolon(DGV1, "Yazdırma Dosyası", "a_yazdosya", 250)
        TextBox1.DataBindings.Add("Text", DGV1.DataSource, "a_sql", False, DataSourceUpdateMode.OnPropertyChanged)
        TextBox2.DataBindings.Add("Text", DGV1.DataSource, "a_ondeger", False, DataSourceUpdateMode.OnPropertyChanged)
        Lisan_Yukle(B_PRJ, Me)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        BT.Ekle()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        BT.Sil()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        BT.Kaydet()
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Close()
    End Sub
End Class
