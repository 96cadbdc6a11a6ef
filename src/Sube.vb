Imports eyaz.eyazdll4

''' <summary>
''' Şube Tanımları (menu A01_01): the branches (sube) and, for the chosen branch, its users
''' (men_sube_user) and depots (men_sube_depo). a_yazyol is the printer path of the branch's bills.
''' </summary>
Public Class Sube

    Public Sub Listele()
        Liste_Yukle(DGV1, KUL.tfrm & "sube", "a_id", {"a_kod|Kodu", "a_adi|Adı", "a_adres1|Adres 1", "a_adres2|Adres 2", "a_adres3|Adres 3", "a_telefon|Telefon", "a_vda|Vergi Dairesi", "a_vno|Vergi No", "a_yazyol|Yazıcı Yolu"})
        Baglar_Yukle()
    End Sub

    ''' <summary>Users and depots of the branch on the current row (none ticked for a row not saved yet).</summary>
    Public Sub Baglar_Yukle()
        Dim Id As Long = 0
        If DGV1.CurrentRow IsNot Nothing AndAlso DGV1.CurrentRow.DataBoundItem IsNot Nothing Then Id = Val(DGV1.CurrentRow.DataBoundItem("a_id").ToString)
        If DGV2.DataSource IsNot Nothing AndAlso Val(DGV2.Tag) = Id Then Exit Sub
        Bag_Kaydet(DGV2, KUL.tfrm & "men_sube_user", "a_sid", "a_uid")
        Bag_Kaydet(DGV3, KUL.tfrm & "men_sube_depo", "a_sid", "a_did")
        Bag_Yukle(DGV2, "SELECT a_id, a_kod, a_adi FROM tbl_user", KUL.tfrm & "men_sube_user", "a_sid", "a_uid", Id)
        Bag_Yukle(DGV3, "SELECT a_id, a_kod, a_adi FROM " & KUL.tfrm & "ambar", KUL.tfrm & "men_sube_depo", "a_sid", "a_did", Id)
    End Sub

    Private Sub Sube_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Listele()
        Lisan_Yukle(B_PRJ, Me)
    End Sub

    Private Sub DGV1_CurrentCellChanged(sender As Object, e As EventArgs) Handles DGV1.CurrentCellChanged
        If DGV1.DataSource IsNot Nothing Then Baglar_Yukle()
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Satir_Ekle(DGV1)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Satir_Sil(DGV1)
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Bag_Kaydet(DGV2, KUL.tfrm & "men_sube_user", "a_sid", "a_uid")
        Bag_Kaydet(DGV3, KUL.tfrm & "men_sube_depo", "a_sid", "a_did")
        If Liste_Kaydet(DGV1, KUL.tfrm & "sube", "a_id") Then Listele()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Close()
    End Sub
End Class
