Imports eyaz.eyazdll4

''' <summary>
''' Mekan Tanımları (menu A01_02): the areas / rooms that hold tables (men_masayer). a_harita is
''' the picture the floor plan (harita) lays the area's tables on, a_gec_mut the kitchen that
''' MUTFAK_BUL sends the area's orders to, a_yazyol the printer of the area's bills.
''' </summary>
Public Class Masayer

    Public Sub Listele()
        Liste_Yukle(DGV1, KUL.tfrm & "men_masayer", "a_id", {"a_kod|Kodu", "a_adi|Adı", "a_sira|Sıra", "a_sube|Şube", "a_gec_mut|Mutfak", "a_yazyol|Yazıcı Yolu", "a_harita|Harita Resmi"},
            New Dictionary(Of String, String) From {{"a_sube", "SELECT a_id, a_adi FROM " & KUL.tfrm & "sube ORDER BY a_adi"},
                                                    {"a_gec_mut", "SELECT a_id, a_adi FROM " & KUL.tfrm & "men_mutfak ORDER BY a_adi"}})
    End Sub

    Private Sub Masayer_Load(sender As Object, e As EventArgs) Handles MyBase.Load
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
        If Liste_Kaydet(DGV1, KUL.tfrm & "men_masayer", "a_id") Then Listele()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Close()
    End Sub

    ''' <summary>A double click on the map cell picks the picture file.</summary>
    Private Sub DGV1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGV1.CellDoubleClick
        If e.RowIndex < 0 OrElse DGV1.Columns(e.ColumnIndex).Name <> "a_harita" Then Exit Sub
        Using D As New OpenFileDialog With {.Filter = "Resim|*.jpg;*.jpeg;*.png;*.bmp;*.gif|Tümü|*.*"}
            If D.ShowDialog() = DialogResult.OK Then DGV1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = D.FileName
        End Using
    End Sub
End Class
