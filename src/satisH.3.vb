' Sends the pending order, shows the account tied to the selected branch, then gives this sale a
' new negative table id. When men_adisyon rows exist for that id, it creates a ticket and links
' those rows to it. SMASA.Tag holds the table id and L_ANOSU.Text the ticket number, and both are
' reset on each click.
Imports eyaz.eyazdll4
Imports eyaz.eyazdll4.KUL

Partial Public Class satisH
    Inherits System.Windows.Forms.Form

    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        Dim SQL$ = ""
        Dim DT, DTM As DataTable
        Dim MID% = 0
        Siparis_Gonder()
        ' The account is found through the branch's a_cari_id, and Val turns an empty selection
        ' into 0.
        SQL = "Select a_id, a_adi from " & tfrm & "cari where a_id = (select a_cari_id from " & tfrm & "sube where a_id =" & Val(ComboBox2.SelectedValue) & ")"
        DT = SQL_TABLO(SQL)
        Label2.Text = NULA(DT, 0, "a_adi")
        Label2.Tag = NULA(DT, 0, "a_id")
        SMASA.Tag = -1
        L_ANOSU.Text = "0"
       
101:    If Val(SMASA.Tag) = -1 Then
            ' Int(1000000*Rnd()+1) gives 1 to 1000000. Adding the current second and negating
            ' yields, for example, 250001+30 → -250031, and the GoTo retries until no men_adisyon
            ' row uses that id.
            MID = Int(1000000 * Rnd() + 1)
            MID = MID + Now.Second
            MID = MID * -1
           
            SQL = ""
            SQL = "SELECT TOP 1 a_mid"
            SQL = SQL & " FROM " & tfrm & "men_adisyon"
            SQL = SQL & " Where a_mid = " & MID & ""
            DTM = SQL_TABLO(SQL, "EK", False, False, False)
            If DTM.Rows.Count <> 0 Then GoTo 101
            SMASA.Text = XL_SATIS
            SMASA.Tag = MID
        End If
        ' This is always true here, since L_ANOSU.Text was set to "0" above.
        If Val(L_ANOSU.Text) = 0 Then
            SQL = ""
            SQL = "SELECT a_mid, a_sira"
            SQL = SQL & " FROM " & tfrm & "men_adisyon"
            SQL = SQL & " WHERE a_mid=" & Val(SMASA.Tag)
            DT = SQL_TABLO(SQL, "T", False, False, False)
            If DT.Rows.Count <> 0 Then
                Dim obje As New Genel.Adisyon_Fisleri
                obje.Kayit_Tarihi = TTAR.TARIH
                obje.Kayit_Saati = TTAR.SAAT
                obje.Kayit_Masa_Id = Val(SMASA.Tag)
                obje.Kayit_Sube_Id = Val(KUL.ID_SUBE)
                obje.Kayit_Notu = ""
                obje.Kayit_Cari_Id = Val(Label2.Tag)
                obje.Kayit_Fis_Nosu = ""
                obje.Kayit_Kisi_Sayisi = Val(TextBox3.Text)
                obje.Kayit_Durum_Bilgisi = 0 ' 0 aktifdir
                obje.Kayit_Kullanici_Bilgisi = Val(KUL.KOD)
                L_ANOSU.Text = obje.Ekle()
                SQL = "Update " & tfrm & "men_adisyon"
                SQL = SQL & " SET a_master_id = " & Val(L_ANOSU.Text) & ""
                ' Only rows without a master id are stamped, so rows already tied to a ticket keep
                ' their link.
                SQL = SQL & " WHERE (a_mid = " & Val(SMASA.Tag) & ") AND (a_master_id IS NULL)"
                SQL_KOS(SQL, False)
            End If
        End If
        Masa_Adisyon(Val(SMASA.Tag), Val(L_ANOSU.Text))
        TabControl1.SelectedIndex = 1
    End Sub
    
End Class
