Imports eyaz.eyazdll4

''' <summary>
''' Ürün Detay Tanımları (menu A01_13): the note options of each product (men_urundetay), which
''' Ozellik lists when a bill line's note is chosen.
''' </summary>
Public Class urundetay
    Private ReadOnly BT As New BagliTanim

    Private Sub urundetay_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        BT.Yukle(DGV1, "men_urundetay", "a_sid, a_not", "a_sid, a_not")
        BT.Kolon(DGV1, "Ürün", "a_sid", 300, "SELECT a_id, a_adi FROM " & KUL.tfrm & "stok ORDER BY a_adi")
        BT.Kolon(DGV1, "Ürün Detayı", "a_not", 400)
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
