' Part of the tahsilat form that writes production records for the rows of DGV2 and manages two
' mutually exclusive numeric inputs with a pop-up keyboard. uretim_emri resolves a depot for the
' current branch SID, then for each grid row that matches an auto-produce product tree it calls
' STOK_ISLE and inserts a uretimgc row. The radio buttons choose which of TNsayi1 and TNsayi2 is
' editable. The input handlers clamp values, show or hide Btn_Klavye1, and re-run Button3_Click,
' so the form recalculates whenever an input changes or loses focus.
Imports eyaz.eyazdll4

Imports eyaz
Partial Public Class tahsilat
    Inherits System.Windows.Forms.Form


    Sub uretim_emri()

        Dim cmt As String = ""
        Dim CARI As Long = 0
        Dim ETU As Long = 64
        Dim gc As String = ""
        Dim RFID As Long = 0

        Dim d_tablosu As DataTable
        Dim YID As Long = 0
        Dim KSID As Long = 0
        Dim BID As Long = 0
        Dim MAXID As Long = 0

        ' Only the first ambar row found for branch SID is used as the depot passed to STOK_ISLE.
        cmt = "SELECT     a_id, a_subeid"
        cmt &= " FROM " & KUL.tfrm & "ambar"
        cmt &= " WHERE(a_subeid = " & SID & ")"
        d_tablosu = SQL_TABLO(cmt, "T")
        CARI = NULN(d_tablosu, 0, "a_id")

        ' A zero from the lookup, such as when the branch has no ambar row, falls back to the
        ' user's default depot KUL.ID_DEPO.
        If CARI = 0 Then
            CARI = KUL.ID_DEPO
        End If

        'üretim emrine eklemek --- hepsi için bir üretim  başına kodu 
        ETU = 64
        ' The a_gc code for type 64 is read once, before the loop, and every uretimgc row inserted
        ' below shares it.
        gc = Trim(VT_BILGI(KUL.tper & "maxid", "a_id", "a_gc", ETU))

        For I = 0 To DGV2.Rows.Count - 1

            cmt = ""
            cmt = "SELECT UM.a_cari_id, UM.a_id, UM.a_kod, USB.a_otouret"
            cmt &= " FROM "
            cmt &= " " & KUL.tper & "uagacmas AS UM INNER JOIN"
            cmt &= " " & KUL.tper & "uagacsube AS USB ON UM.a_tur = USB.a_tur AND UM.a_id = USB.a_id INNER JOIN"
            cmt &= " " & KUL.tfrm & "sube AS SU ON USB.a_subeid = SU.a_id"
            ' A grid row qualifies only if its a_sid matches a product tree's a_cari_id, that tree
            ' is linked to branch SID, and its a_otouret flag is 1.
            cmt &= " WHERE (UM.a_cari_id = " & Val(DGV2.Item("a_sid", I).Value) & ") AND (SU.a_id = " & SID & ") AND (USB.a_otouret = 1)"
            Dim UA_Tablosu As DataTable = SQL_TABLO(cmt, "UA")

            ' Rows with no matching tree are skipped, so they get neither a stock entry nor a
            ' production record.
            If UA_Tablosu.Rows.Count = 0 Then
            Else
                KSID = 0
                BID = 0
                ' Only the first matching tree row is used; its a_id is written as both a_cari_id
                ' and a_ref_id of the inserted record.
                RFID = NULN(UA_Tablosu, 0, "a_id")
                ' Whatever KSID and BID hold after this call is what the insert below writes as
                ' a_kasa_id and a_banka_id.
                STOK_ISLE(KSID, BID, CARI, NULA(UA_Tablosu, 0, "a_kod"), Val(DGV2.Item("a_mik", I).Value))

                ' A new record number is fetched for each grid row, so each inserted record gets
                ' its own id and its own ÜRT- document number.
                MAXID = TSAY.MAX_FIS_URETGC(64, 1)

                cmt = ""
                cmt = "INSERT INTO " & KUL.tper & "uretimgc ( a_tur, a_id, a_gc, a_cari_id, a_kasa_id, a_banka_id, a_islemno, a_belgeno, a_ref_id, a_tarih, a_ack, a_mebla, a_yer, a_yerid, a_cuser, a_cdate, a_ctime, a_muser, a_mdate, a_mtime )"
                cmt &= " SELECT "
                cmt &= " " & ETU & " AS a_tur, "
                cmt &= " " & MAXID & " AS a_id, "
                cmt &= " '" & gc & "' AS a_gc, "
                cmt &= " " & RFID & " AS a_cari_id, "
                cmt &= " " & KSID & " AS a_kasa_id, "
                cmt &= " " & BID & " AS a_banka_id, "
                cmt &= " 'ÜRT-" & MAXID & "' AS a_islemno, "
                cmt &= " 'ÜRT-" & MAXID & "' AS a_belgeno, "
                cmt &= "  " & RFID & "  AS a_ref_id, "
                cmt &= " '" & TTAR.TR2UK(TTAR.TARIH()) & "' AS a_tarih, "
                cmt &= " '' AS a_ack, "
                ' The invariant culture keeps the decimal point as '.' in the SQL text; under a
                ' Turkish culture, 2.5 would print as "2,5" and break the numeric literal.
                cmt &= " " & Val(DGV2.Item("a_mik", I).Value).ToString(System.Globalization.CultureInfo.InvariantCulture) & " AS a_mebla, "
                cmt &= " 'URETIM' AS a_yer, "
                cmt &= " " & YID & " AS a_yerid, "
                cmt &= " '" & KUL.KOD & "' AS a_cuser, "
                cmt &= " '" & TTAR.TR2UK(System.DateTime.Now.ToShortDateString).ToString & "' AS a_cdate, "
                cmt &= " '" & System.DateTime.Now.ToShortTimeString.ToString & "' AS a_ctime, "
                cmt &= " '" & KUL.KOD & "' AS a_muser, "
                cmt &= " '" & TTAR.TR2UK(System.DateTime.Now.ToShortDateString).ToString & "' AS a_mdate, "
                cmt &= " '" & System.DateTime.Now.ToShortTimeString.ToString & "' AS a_mtime;"

                If SQL_KOS(cmt) Then

                End If

            End If

        Next

    End Sub
    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    Private Sub TextBox3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        ' Enabling one input clears and disables the other, so only one value is active when
        ' Button3_Click runs.
        If RadioButton1.Checked Then
            TNsayi1.TextBox1.Enabled = True
            TNsayi2.TextBox1.Enabled = False
            TNsayi2.TextBox1.Text = ""
            Call Button3_Click(sender, e)
        End If
    End Sub


    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        If RadioButton2.Checked Then
            TNsayi1.TextBox1.Enabled = False
            TNsayi1.TextBox1.Text = ""
            TNsayi2.TextBox1.Enabled = True
            Call Button3_Click(sender, e)
        End If
    End Sub

    Private Sub TNsayi1_xLANNOLIX_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TNsayi1.xEYAZ_GotFocus
        Btn_Klavye1.BringToFront()
        Btn_Klavye1.Visible = True
    End Sub

    Private Sub TNsayi1_xLANNOLIX_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TNsayi1.xEYAZ_KeyPress
        ' KeyPress fires before the typed character reaches the text. After typing 150, the clamp
        ' to 100 happens only on the next key or on focus loss.
        If Val(TNsayi1.TextBox1.Text) > 100.0 Then
            TNsayi1.TextBox1.Text = 100
        End If

        ' Marking Enter as handled keeps the character out of the box, and Enter then triggers
        ' Button3_Click.
        If e.KeyChar = Microsoft.VisualBasic.ChrW(13) Then
            e.Handled = True
            Call Button3_Click(sender, e)
        End If
    End Sub

    Private Sub TNsayi1_xLANNOLIX_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TNsayi1.xEYAZ_LostFocus
        ' Leaving the box always clamps the value, hides the keyboard and re-runs Button3_Click,
        ' even when nothing changed.
        If Val(TNsayi1.TextBox1.Text) > 100.0 Then
            TNsayi1.TextBox1.Text = 100
        End If

        Btn_Klavye1.Visible = False
        Call Button3_Click(sender, e)
    End Sub

    Private Sub TNsayi2_xLANNOLIX_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TNsayi2.xEYAZ_GotFocus
        Btn_Klavye1.BringToFront()
        Btn_Klavye1.Visible = True
    End Sub

    Private Sub TNsayi2_xLANNOLIX_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TNsayi2.xEYAZ_KeyPress

        ' The upper bound for this input is whatever value Label1.Tag holds.
        If Val(TNsayi2.TextBox1.Text) > Val(Label1.Tag) Then
            TNsayi2.TextBox1.Text = Label1.Tag
        End If

        If e.KeyChar = Microsoft.VisualBasic.ChrW(13) Then
            e.Handled = True
            Call Button3_Click(sender, e)
        End If
    End Sub

    Private Sub TNsayi2_xLANNOLIX_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TNsayi2.xEYAZ_LostFocus
        If Val(TNsayi2.TextBox1.Text) > Val(Label1.Tag) Then
            TNsayi2.TextBox1.Text = Label1.Tag
        End If

        Btn_Klavye1.Visible = False
        Call Button3_Click(sender, e)
    End Sub

    Private Sub TNsayi1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TNsayi1.Load
    End Sub

    Private Sub TNsayi2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TNsayi2.Load
    End Sub

    Private Sub PictureBox4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        ' Toggles the pop-up keyboard. BringToFront keeps it above the other controls when it is
        ' shown.
        If Btn_Klavye1.Visible = True Then
            Btn_Klavye1.Visible = False
        ElseIf Btn_Klavye1.Visible = False Then
            Btn_Klavye1.BringToFront()
            Btn_Klavye1.Visible = True
        Else
        End If
    End Sub

End Class
