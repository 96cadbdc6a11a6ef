' Implements customer selection and amount entry on a partial form. Picking a customer in a modal
' dialog shows the customer's name and balance, then writes the customer id to the table row, to
' that table's receipt rows and to the receipt record. It also loads the points settings. Four
' entry controls select their whole text on every click. Any edit to them either calls HESAPLA or
' is reset to "0.0" when LBL_Tutar is zero.
Imports eyaz.eyazdll4

Partial Public Class Tahsilat2
    Inherits System.Windows.Forms.Form

    Private Sub LCari_Hesap_Click(sender As System.Object, e As System.EventArgs) Handles LCari_Hesap.Click
        Dim strSQL As String
        Dim TBL_CARI_HESAP As New DataTable
        Dim C As New musteri

        ' ShowDialog blocks until the dialog closes, and the chosen id is then read from
        ' C.Label1.Tag. A zero or non-numeric tag skips every query and update below.
        C.ShowDialog()

        If Val(C.Label1.Tag) <> 0 Then
            strSQL = ""
            strSQL = "SELECT a_id, a_adi, a_bakiye,a_bakiyetur"
            strSQL &= " FROM " & KUL.tfrm & "cari"
            strSQL &= " WHERE a_id=" & Val(C.Label1.Tag)
            TBL_CARI_HESAP = SQL_TABLO(strSQL, "T", False, False, False)

            ' Keeps the first 27 characters of the name, then the balance with thousands
            ' separators and two decimals, so 1234.5 becomes "1,234.50", followed by the balance
            ' type.
            LCari_Hesap.Text = Mid(NULA(TBL_CARI_HESAP, 0, "a_adi"), 1, 27) & "... " & " ( Bakiye : " & Format(NULD(TBL_CARI_HESAP, 0, "a_bakiye"), "##,###.#0") & " " & NULA(TBL_CARI_HESAP, 0, "a_bakiyetur") & " )"

            ' The three writes that follow all read the id back from this Tag, so they store the
            ' same value.
            LCari_Hesap.Tag = NULN(TBL_CARI_HESAP, 0, "a_id")

            '// MENÜ MASA TEKRAR GÜNCELLENİYOR CARİ ID NO İLE
            strSQL = ""
            strSQL = "Update " & KUL.tfrm & "men_masa"
            strSQL &= " SET "
            strSQL &= " a_cariid  = " & Val(LCari_Hesap.Tag) & " "
            ' The table row is identified by SMASA.Tag.
            strSQL &= " WHERE(a_id = " & Val(SMASA.Tag) & ")"
            SQL_KOS(strSQL)

            '// MENÜ ADİSYON CARİ_ID KAYIT YER ALIYOR
            strSQL = ""
            strSQL = "Update " & KUL.tfrm & "men_adisyon"
            strSQL &= " SET "
            strSQL &= " a_cid  = " & Val(LCari_Hesap.Tag) & " "
            ' Only receipt rows of this table whose master id equals the number in L_ANOSU are
            ' changed.
            strSQL &= " WHERE(a_mid = " & Val(SMASA.Tag) & ") AND (a_master_id = " & Val(L_ANOSU.Text) & ")"
            SQL_KOS(strSQL)

            '// ADİSYON FİŞİNİN SATIR KAYIT GÜNCELLENİYOR
            Dim XA As New Genel.Adisyon_Fisleri
            ' The record is looked up by the receipt number, its customer id is replaced, and it
            ' is written back with Duzelt under the same number.
            XA.Bul_Id(Val(L_ANOSU.Text))
            XA.Kayit_Cari_Id = Val(LCari_Hesap.Tag)
            XA.Duzelt(Val(L_ANOSU.Text))

            '//////////////////////////////////////
            '// VARSA PUAN YÜKLEMESİ YAPILIYOR
            '//////////////////////////////////////
            strSQL = ""
            strSQL = "SELECT a_durum, a_puan, a_ytl, a_puanyer"
            strSQL &= " FROM " & KUL.tfrm & "psis"
            ' The query has no filter, and only the first returned row is used.
            TBL_CARI_HESAP = SQL_TABLO(strSQL, "T", False, False, False)
            ' Any exception in this block is swallowed, and the points flag and values stay as
            ' they were before the click.
            Try
                If TBL_CARI_HESAP.Rows.Count > 0 Then
                    ' Points are enabled only when a_durum equals this exact value. Any other
                    ' value or an empty table sets PUAN to False, but PPUAN, PYTL and PUANYER keep
                    ' their earlier values.
                    If NULD(TBL_CARI_HESAP, 0, "a_durum") = 5478520 Then
                        PUAN = True
                        PPUAN = NULD(TBL_CARI_HESAP, 0, "a_puan")
                        PYTL = NULD(TBL_CARI_HESAP, 0, "a_ytl")
                        PUANYER = NULN(TBL_CARI_HESAP, 0, "a_puanyer")

                        ' Shows the customer's points total from Genel.PUAN_BUL in the same number
                        ' format.
                        Label30.Text = Format(Genel.PUAN_BUL(Val(LCari_Hesap.Tag)), "##,###.#0")
                    Else
                        PUAN = False
                    End If
                Else
                    PUAN = False
                End If
            Catch ex As Exception
            End Try

        End If
        ' The dialog is disposed whether or not a customer was chosen.
        C.Dispose()

    End Sub

    Private Sub PictureBox6_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox6.Click

        ' Flips the visibility of ButKlv1 on each click.
        If ButKlv1.Visible = True Then
            ButKlv1.Visible = False
        Else
            If ButKlv1.Visible = False Then
                ButKlv1.Visible = True
            Else
            End If
        End If

    End Sub

    Private Sub SimpleButton3_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton3.Click
        ' Runs only while D_Deger of TACIK1 is zero. If the cleaned labels give 150 and 100, the
        ' text becomes 50.
        If TACIK1.D_Deger = 0 Then
            TACIK1.TextBox1.Text = Val(V_SIL(Label25.Text)) - Val(V_SIL(LTOPLAM.Text))
        End If
    End Sub

    Private Sub TKASA1_xEYAZ_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles TKASA1.xEYAZ_MouseDown
        ' Selecting on both mouse down and mouse up leaves the whole value selected after a click,
        ' so typing replaces it.
        TKASA1.TextBox1.SelectAll()
    End Sub

    Private Sub TBANKA1_xEYAZ_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles TBANKA1.xEYAZ_MouseDown
        TBANKA1.TextBox1.SelectAll()
    End Sub

    Private Sub TACIK1_xEYAZ_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles TACIK1.xEYAZ_MouseDown
        TACIK1.TextBox1.SelectAll()
    End Sub

    Private Sub TISK1_xEYAZ_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles TISK1.xEYAZ_MouseDown
        TISK1.TextBox1.SelectAll()
    End Sub

    Private Sub TKASA1_xEYAZ_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles TKASA1.xEYAZ_MouseUp
        TKASA1.TextBox1.SelectAll()
    End Sub

    Private Sub TBANKA1_xEYAZ_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles TBANKA1.xEYAZ_MouseUp
        TBANKA1.TextBox1.SelectAll()
    End Sub

    Private Sub TACIK1_xEYAZ_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles TACIK1.xEYAZ_MouseUp
        TACIK1.TextBox1.SelectAll()
    End Sub

    Private Sub TISK1_xEYAZ_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles TISK1.xEYAZ_MouseUp
        TISK1.TextBox1.SelectAll()
    End Sub

    Private Sub TKASA1_xEYAZ_TextChanged(sender As System.Object, e As System.EventArgs) Handles TKASA1.xEYAZ_TextChanged
        ' When the amount is zero, the entry is forced back to "0.0" and HESAPLA is not called.
        ' The three handlers below follow the same rule.
        If Val(V_SIL(LBL_Tutar.Text)) = 0 Then
            TKASA1.TextBox1.Text = "0.0"
        Else
            HESAPLA()
        End If
    End Sub

    Private Sub TBANKA1_xEYAZ_TextChanged(sender As System.Object, e As System.EventArgs) Handles TBANKA1.xEYAZ_TextChanged
        If Val(V_SIL(LBL_Tutar.Text)) = 0 Then
            TBANKA1.TextBox1.Text = "0.0"
        Else
            HESAPLA()
        End If
    End Sub

    Private Sub TACIK1_xEYAZ_TextChanged(sender As System.Object, e As System.EventArgs) Handles TACIK1.xEYAZ_TextChanged
        If Val(V_SIL(LBL_Tutar.Text)) = 0 Then
            TACIK1.TextBox1.Text = "0.0"
        Else
            HESAPLA()
        End If
    End Sub

    Private Sub TISK1_xEYAZ_TextChanged(sender As System.Object, e As System.EventArgs) Handles TISK1.xEYAZ_TextChanged
        If Val(V_SIL(LBL_Tutar.Text)) = 0 Then
            TISK1.TextBox1.Text = "0.0"
        Else
            HESAPLA()
        End If
    End Sub

End Class
