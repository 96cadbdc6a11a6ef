Imports eyaz.eyazdll4

''' <summary>
''' Mutfak Tanımları (menu A01_04): the kitchens (men_mutfak: printer path a_yazyol, branch, depot)
''' and, for the chosen kitchen, the products it prepares (men_urunmutfak, which MUTFAK_BUL reads;
''' a_noprn = no kitchen slip for that product).
''' </summary>
Public Class Mutfak

    Public Sub Listele()
        Liste_Yukle(DGV1, KUL.tfrm & "men_mutfak", "a_id", {"a_kod|Kodu", "a_adi|Adı", "a_yazyol|Yazıcı Yolu", "a_sube|Şube", "a_depo|Depo", "a_sira|Sıra"},
            New Dictionary(Of String, String) From {{"a_sube", "SELECT a_id, a_adi FROM " & KUL.tfrm & "sube ORDER BY a_adi"},
                                                    {"a_depo", "SELECT a_id, a_adi FROM " & KUL.tfrm & "ambar ORDER BY a_adi"}})
        Urunler_Yukle()
    End Sub

    ''' <summary>Products of the kitchen on the current row (none ticked for a row not saved yet).</summary>
    Public Sub Urunler_Yukle()
        Dim Id As Long = 0
        If DGV1.CurrentRow IsNot Nothing AndAlso DGV1.CurrentRow.DataBoundItem IsNot Nothing Then Id = Val(DGV1.CurrentRow.DataBoundItem("a_id").ToString)
        If DGV2.DataSource IsNot Nothing AndAlso Val(DGV2.Tag) = Id Then Exit Sub
        Bag_Kaydet(DGV2, KUL.tfrm & "men_urunmutfak", "a_mid", "a_sid", "a_noprn")
        Bag_Yukle(DGV2, "SELECT a_id, a_kod, a_adi FROM " & KUL.tfrm & "stok", KUL.tfrm & "men_urunmutfak", "a_mid", "a_sid", Id, "a_noprn", "Fiş Basma")
    End Sub

    Private Sub Mutfak_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Listele()
        Lisan_Yukle(B_PRJ, Me)
    End Sub

    Private Sub DGV1_CurrentCellChanged(sender As Object, e As EventArgs) Handles DGV1.CurrentCellChanged
        If DGV1.DataSource IsNot Nothing Then Urunler_Yukle()
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Satir_Ekle(DGV1)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Satir_Sil(DGV1)
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Bag_Kaydet(DGV2, KUL.tfrm & "men_urunmutfak", "a_mid", "a_sid", "a_noprn")
        If Liste_Kaydet(DGV1, KUL.tfrm & "men_mutfak", "a_id") Then Listele()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Close()
    End Sub
End Class
