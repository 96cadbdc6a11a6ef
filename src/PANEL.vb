Imports eyaz.eyazdll4

''' <summary>
''' Ürün Panel Tanımları (menu A01_09): the product button panels of the sale screens
''' (men_panmas), the product on each button by row and column (men_pandet) and the users a
''' panel is for (men_panuser). The name matches System.Windows.Forms.Panel without case, so
''' fields of that type are written qualified.
''' </summary>
Public Class PANEL
    Private ReadOnly BT As New BagliTanim

    Private Sub PANEL_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim Urunler As String = "SELECT a_id, a_adi FROM " & KUL.tfrm & "stok ORDER BY a_adi"
        BT.Yukle(DGV1, "men_panmas", "a_adi", "a_adi", "a_pid")
        BT.Kolon(DGV1, "Panel Adı", "a_adi", 260)
        BT.Yukle(DGV2, "men_pandet", "a_pid, a_sat, a_sut", "a_sid")
        BT.Kolon(DGV2, "Satır", "a_sat", 60)
        BT.Kolon(DGV2, "Sütun", "a_sut", 60)
        BT.Kolon(DGV2, "Ürün", "a_sid", 260, Urunler)
        BT.Bagla(DGV1, DGV2, "a_pid")
        BT.Yukle(DGV3, "men_panuser", "a_panid, a_userid", "a_userid")
        BT.Kolon(DGV3, "Kullanıcı", "a_userid", 220, "SELECT a_id, a_adi FROM tbl_user ORDER BY a_adi")
        BT.Bagla(DGV1, DGV3, "a_pid=a_panid")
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
