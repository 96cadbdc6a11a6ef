Imports eyaz.eyazdll4

''' <summary>
''' Gider İşlemleri (menu A02_14): expenses (tbl_001_men_gider). The account-collection screen,
''' saving an expense paid from the register instead.
''' </summary>
Public Class Gider
    Inherits Cari_Tahsilat

    Public Sub New()
        LCari.Text = "Gider Hesabı:"
        Name = "Gider"
        Text = "Gider İşlemleri"
    End Sub

    ''' <summary>"Kaydet": the expense paid from the register: a cash payment voucher (30) and its men_gider row.</summary>
    Protected Overrides Sub Kaydet()
        Dim Id As Integer = Kasa_Fisi(30)
        If Id = 0 Then Exit Sub
        SQL_KOS("INSERT INTO " & KUL.tfrm & "men_gider (a_cid, a_kasa_id, a_tarih, a_saat, a_tutar, a_cuser, a_cdate, a_aciklama, a_ngc_tur, a_ngc_id) VALUES (@c, @k, @t, @s, @m, @u, @t, @a, 30, @i)",
                New Dictionary(Of String, Object) From {{"c", CLng(Val(LCari.Tag))}, {"k", CLng(Val(KASA1.Tag))}, {"t", Today}, {"s", New Date(1900, 1, 1).Add(Now.TimeOfDay)}, {"m", TTutar.D_Deger}, {"u", CLng(Val(KUL.KOD))}, {"a", TAck.Text}, {"i", Id}})
        TTutar.TextBox1.Text = ""
        TAck.Text = ""
    End Sub
End Class
