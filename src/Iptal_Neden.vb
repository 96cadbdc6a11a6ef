Imports eyaz.eyazdll4

''' <summary>
''' Ürün İptal Nedenleri (menu A01_15): the cancel reasons (men_iptal_neden) that the cancel
''' dialog (Urun_Iptal) offers; a deleted line keeps the reason's a_id in men_silinen.a_sebepid,
''' which the deleted-line reports join.
''' </summary>
Public Class Iptal_Neden
    Private ReadOnly BT As New BagliTanim

    Private Sub Iptal_Neden_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        BT.Yukle(DGV1, "men_iptal_neden", "a_kod, a_adi", "a_adi", "a_id")
        BT.Kolon(DGV1, "Kodu", "a_kod", 120)
        BT.Kolon(DGV1, "İptal Nedeni", "a_adi", 400)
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
