Imports eyaz.eyazdll4

''' <summary>
''' ADISYON ekranında AKTİF/PASİF olan ürün üzerine sağ tuşa basınca 
''' ürüne özellikle ekleme olayı için.
''' </summary>
Public Class Ozellik
    Private Sub Ozellik_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim S As String = ""
        S = ""
        ' Every row gets id 0 and an empty code, so options differ only by their note text.
        S = "SELECT 0 As a_id, '' As a_kod, a_not As a_adi"
        S &= " FROM " & KUL.tfrm & "men_urundetay"
        ' Label1.Tag must hold the product id before Load runs; Val turns a non-numeric tag into
        ' 0.
        S &= " WHERE(a_sid = " & Val(Label1.Tag) & ")"
        S &= " ORDER BY a_not "
        ButList1.DTX = SQL_TABLO(S, "T", True, True, True)
        ButList1.Yukle_0Sifir()
        Lisan_Yukle(B_PRJ, Me)
    End Sub

    Private Sub ButList1_Load(sender As Object, e As EventArgs) Handles ButList1.Load

    End Sub

    Private Sub ButList1_X_Lannolix_Kirmizi_Cik(Tur As String) Handles ButList1.X_Lannolix_Kirmizi_Cik
        ' Closing a dialog only hides it: the form and its loaded list stay undisposed.
        Me.Close()
    End Sub

    Private Sub ButList1_X_Lannolix_Olay(ByRef Veri As DataTable) Handles ButList1.X_Lannolix_Olay

    End Sub

    Private Sub ButList1_X_Lannolix_Sec(Tur As String, Id As Long, Ad As String) Handles ButList1.X_Lannolix_Sec

    End Sub

    Private Sub ButList1_X_Lannolix_Yesil_Sec(Tur As String) Handles ButList1.X_Lannolix_Yesil_Sec
        Me.Close()
    End Sub
End Class
