Imports eyaz.eyazdll4

''' <summary>
''' Seçmeli Ürün Menü Panelleri (menu A01_16): choice menus. A product listed in men_smenu is
''' sold as a choice menu: SecmeliMenu (SecID = the product) shows its groups (men_smenugrp,
''' a_mik dishes to choose per portion) and the dishes of each group (men_smenugstok).
''' </summary>
Public Class Smenu
    Private ReadOnly BT As New BagliTanim

    Private Sub Smenu_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim Urunler As String = "SELECT a_id, a_adi FROM " & KUL.tfrm & "stok ORDER BY a_adi"
        BT.Yukle(DGV1, "men_smenu", "a_id", "a_id")
        BT.Kolon(DGV1, "Menü Ürünü", "a_id", 250, Urunler)
        BT.Yukle(DGV2, "men_smenugrp", "a_id, a_gadi", "a_gadi")
        BT.Kolon(DGV2, "Grup Adı", "a_gadi", 180)
        BT.Kolon(DGV2, "Seçilecek Adet", "a_mik", 90)
        BT.Bagla(DGV1, DGV2, "a_id")
        BT.Yukle(DGV3, "men_smenugstok", "a_id, a_gadi, a_sid", "a_sid")
        BT.Kolon(DGV3, "Ürün", "a_sid", 260, Urunler)
        BT.Kolon(DGV3, "Miktar", "a_mik", 70)
        BT.Bagla(DGV2, DGV3, "a_id", "a_gadi")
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
