Imports eyaz.eyazdll4

''' <summary>
''' Ürün Menü Tanımları (menu A01_10): set menus (men_menumas) and the products with quantity
''' and price that make each of them up (men_menudet), which an online order of a menu adds to
''' the bill.
''' </summary>
Public Class Menu
    Private ReadOnly BT As New BagliTanim

    Private Sub Menu_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        BT.Yukle(DGV1, "men_menumas", "a_sira, a_adi", "a_adi", "a_id")
        BT.Kolon(DGV1, "Kodu", "a_kod", 90)
        BT.Kolon(DGV1, "Menü Adı", "a_adi", 240)
        BT.Kolon(DGV1, "Durum", "a_durum", 80)
        BT.Kolon(DGV1, "Sıra", "a_sira", 50)
        BT.Yukle(DGV2, "men_menudet", "a_id, a_sid", "a_sid")
        BT.Kolon(DGV2, "Ürün", "a_sid", 260, "SELECT a_id, a_adi FROM " & KUL.tfrm & "stok ORDER BY a_adi")
        BT.Kolon(DGV2, "Miktar", "a_mik", 70)
        BT.Kolon(DGV2, "Fiyat", "a_fiyat", 80)
        BT.Bagla(DGV1, DGV2, "a_id")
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
