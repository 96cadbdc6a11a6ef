Imports eyaz.eyazdll4

''' <summary>
''' PDA Tanımları (menu A04_10): the hand terminals (pda_tanim), keyed by their name, with their
''' port, branch and folder.
''' </summary>
Public Class Tanim_Pda

    ''' <summary>
    ''' Loads pda_tanim keyed by a_adi, so rows are ordered by name and Liste_Kaydet finds a changed
    ''' or deleted row by its original name. Because no a_id column is loaded, a new row is inserted
    ''' without the MAX + 1 key. a_sube becomes a drop-down of branch names from sube, and the save
    ''' turns each picked name back into its a_id.
    ''' </summary>
    Public Sub Listele()
        Liste_Yukle(DGV1, KUL.tfrm & "pda_tanim", "a_adi", {"a_adi|Adı", "a_port|Port", "a_sube|Şube", "a_yol|Yol"},
            New Dictionary(Of String, String) From {{"a_sube", "SELECT a_id, a_adi FROM " & KUL.tfrm & "sube ORDER BY a_adi"}})
    End Sub

    Private Sub Tanim_Pda_Load(sender As Object, e As EventArgs) Handles MyBase.Load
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
        ' After a successful save the grid is reloaded, so every row is Unchanged again. When the
        ' save returns False, the grid keeps its edits so the user can correct them and save
        ' again.
        If Liste_Kaydet(DGV1, KUL.tfrm & "pda_tanim", "a_adi") Then Listele()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Close()
    End Sub
End Class
