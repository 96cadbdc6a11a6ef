Imports eyaz.eyazdll4

''' <summary>
''' Masa Tanımları (menu A01_06): the tables of each area and branch (men_masa). A new table starts
''' empty (a_durum = XL_BOS), as the sale screens expect; its place on the area's map is set in
''' harita.
''' </summary>
Public Class Masa

    Public Sub Listele()
        Liste_Yukle(DGV1, KUL.tfrm & "men_masa", "a_id", {"a_kod|Kodu", "a_adi|Adı", "a_sandalye|Sandalye", "a_tur|Türü", "a_yerid|Mekan", "a_sube|Şube", "a_sira|Sıra"},
            New Dictionary(Of String, String) From {{"a_yerid", "SELECT a_id, a_adi FROM " & KUL.tfrm & "men_masayer ORDER BY a_adi"},
                                                    {"a_sube", "SELECT a_id, a_adi FROM " & KUL.tfrm & "sube ORDER BY a_adi"}})
    End Sub

    Private Sub Masa_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Listele()
        Lisan_Yukle(B_PRJ, Me)
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Satir_Ekle(DGV1)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Satir_Sil(DGV1)
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If Liste_Kaydet(DGV1, KUL.tfrm & "men_masa", "a_id", "a_adi", New Dictionary(Of String, Object) From {{"a_durum", XL_BOS}}) Then Listele()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Close()
    End Sub
End Class
