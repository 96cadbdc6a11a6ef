Imports eyaz.eyazdll4

''' <summary>
''' Yemek Sepeti Ayarları: the service user name, password and the order polling period in seconds
''' (men_ystanim, one row). Closes with OK after saving, so the caller can connect again.
''' </summary>
Public Class YemekSepetiAyarlari

    Private Sub YemekSepetiAyarlari_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Lisan_Yukle(B_PRJ, Me)
        Dim TANIM As New YemekSepetiTanim(True)
        T_KULLANICI.Text = TANIM.UserName
        T_SIFRE.Text = TANIM.Password
        If TANIM.Timer > 0 Then N_SURE.Value = Math.Min(TANIM.Timer, N_SURE.Maximum)
    End Sub

    Private Sub B_KAYDET_Click(sender As Object, e As EventArgs) Handles B_KAYDET.Click
        Dim PRM As New Dictionary(Of String, Object) From {{"@kul", Trim(T_KULLANICI.Text)}, {"@sifre", T_SIFRE.Text}, {"@sure", CInt(N_SURE.Value)}}
        SQL_KOS("DELETE FROM " & KUL.tfrm & "men_ystanim")
        If SQL_KOS("INSERT INTO " & KUL.tfrm & "men_ystanim (a_username, a_pass, a_timer) VALUES (@kul, @sifre, @sure)", PRM) = False Then
            MKUTU("Yemek Sepeti ayarları kaydedilemedi.", "T", "Hata")
            Exit Sub
        End If
        DialogResult = DialogResult.OK
    End Sub
End Class
