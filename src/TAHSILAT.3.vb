' Runs the payment-splitting side of the bill form for table MAID. Lines of men_adisyong shown in
' DGV1 are moved, whole or in part, into payment group ADID of men_adskapat, shown in DGV2, and
' Button2 moves them back. Each move is an INSERT…SELECT copy followed by a delete or a quantity
' update of the source, and after either direction adisyon_yukle and odenecek_yukle reload both
' grids. The a_sec column of each grid holds -1 for chosen and 0 for not, set by cell clicks and
' the select-all and clear buttons. Combo fillers load parallel name and id lists, and the points
' routines compute the customer's point balance and what the payment group earns.
Imports eyaz.eyazdll4

Partial Public Class tahsilat
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills name and id combos from odetur in a_id order, adding both in the same loop so index i
    ''' of ComboBox9 and ComboBox15 names the row whose id sits at index i of ComboBox2 and
    ''' ComboBox15_1.
    ''' </summary>
    Sub odetur_doldur()
        Dim TBL As New DataTable
        Dim sa As Integer = 0
        Dim SQLC As String = ""
        SQLC = ""
        SQLC = "SELECT a_id, a_adi"
        SQLC += " FROM " & KUL.tfrm & "odetur"
        SQLC += " ORDER BY a_id"
        TBL = SQL_TABLO(B_SQL, SQLC, "T", False, False, False)
        ComboBox9.Items.Clear()
        ComboBox2.Items.Clear()
        ComboBox15.Items.Clear()
        ComboBox15_1.Items.Clear()
        If TBL.Rows.Count > 0 Then
            For sa = 0 To TBL.Rows.Count - 1
                ComboBox9.Items.Add(NULA(TBL, sa, "a_adi"))
                ComboBox2.Items.Add(NULN(TBL, sa, "a_id"))
                ComboBox15.Items.Add(NULA(TBL, sa, "a_adi"))
                ComboBox15_1.Items.Add(NULN(TBL, sa, "a_id"))
            Next
        End If
        ' Picks the first payment type as the default.
        ComboBox9.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Same parallel fill from kasa, names into ComboBox1 and ComboBox16, ids into ComboBox3 and
    ''' ComboBox16_1.
    ''' </summary>
    Sub kasa_doldur()
        Dim TBL As New DataTable
        Dim sa As Integer = 0
        Dim SQLC As String = ""
        SQLC = ""
        SQLC = "SELECT a_id, a_adi"
        SQLC += " FROM " & KUL.tfrm & "kasa"
        SQLC += " ORDER BY a_id"
        TBL = SQL_TABLO(B_SQL, SQLC, "T", False, False, False)
        ComboBox1.Items.Clear()
        ComboBox3.Items.Clear()
        ComboBox16.Items.Clear()
        ComboBox16_1.Items.Clear()
        If TBL.Rows.Count > 0 Then
            For sa = 0 To TBL.Rows.Count - 1
                ComboBox1.Items.Add(NULA(TBL, sa, "a_adi"))
                ComboBox3.Items.Add(NULN(TBL, sa, "a_id"))
                ComboBox16.Items.Add(NULA(TBL, sa, "a_adi"))
                ComboBox16_1.Items.Add(NULN(TBL, sa, "a_id"))
            Next
        End If
        ComboBox1.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Reuses ComboBox1 and ComboBox3 for bank rows and clears what kasa_doldur put there, while
    ''' the ComboBox16 pair keeps the kasa list. Whichever of the two fillers runs last decides what
    ''' ComboBox1 offers.
    ''' </summary>
    Sub banka_doldur()
        Dim TBL As New DataTable
        Dim sa As Integer = 0
        Dim SQLC As String = ""
        SQLC = ""
        SQLC = "SELECT a_id, a_adi"
        SQLC += " FROM " & KUL.tfrm & "banka"
        SQLC += " ORDER BY a_id"
        TBL = SQL_TABLO(B_SQL, SQLC, "T", False, False, False)
        ComboBox1.Items.Clear()
        ComboBox3.Items.Clear()
        If TBL.Rows.Count > 0 Then
            For sa = 0 To TBL.Rows.Count - 1
                ComboBox1.Items.Add(NULA(TBL, sa, "a_adi"))
                ComboBox3.Items.Add(NULN(TBL, sa, "a_id"))
            Next
        End If
        ComboBox1.SelectedIndex = 0
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        ' The group still unpaid was never sold: its rows go, as the bill keeps its lines.
        SQL_KOS("DELETE FROM " & KUL.tfrm & "men_adskapat WHERE a_adid = @a AND a_fatid IS NULL", New Dictionary(Of String, Object) From {{"@a", ADID}})
        Visible = False
    End Sub

    ''' <summary>
    ''' A click in column 0 or 4 flips a_sec between -1 (chosen) and 0. Any other value in the cell
    ''' is left as it is, and clicks in other columns do nothing.
    ''' </summary>
    Private Sub DGV1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGV1.CellClick
        If DGV1.CurrentCell.ColumnIndex = 4 Or DGV1.CurrentCell.ColumnIndex = 0 Then
            If DGV1.Item("a_sec", DGV1.CurrentCell.RowIndex).Value = -1 Then
                DGV1.Item("a_sec", DGV1.CurrentCell.RowIndex).Value = 0
            ElseIf DGV1.Item("a_sec", DGV1.CurrentCell.RowIndex).Value = 0 Then
                DGV1.Item("a_sec", DGV1.CurrentCell.RowIndex).Value = -1
            Else

            End If
        Else

        End If
    End Sub

    ''' <summary>
    ''' Marks every DGV1 line as chosen, so Button1 moves each of them with its full quantity.
    ''' </summary>
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        Dim EK = 0
        For EK = 0 To DGV1.RowCount - 1
            DGV1.Item("a_sec", EK).Selected = True
            DGV1.Item("a_sec", EK).Value = -1
        Next
    End Sub

    ''' <summary>
    ''' Clears every choice in DGV1.
    ''' </summary>
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        Dim EK = 0
        For EK = 0 To DGV1.RowCount - 1
            DGV1.Item("a_sec", EK).Selected = False
            DGV1.Item("a_sec", EK).Value = 0
        Next
    End Sub

    ''' <summary>
    ''' TextBox1 holds how many units Button1 takes from each chosen line when not every line is
    ''' chosen.
    ''' </summary>
    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        TextBox1.Text = Val(TextBox1.Text) + 1
    End Sub

    Private Sub PictureBox2_Click(sender As Object, e As EventArgs) Handles PictureBox2.Click
        ' Keeps the count at 1 or more.
        If Val(TextBox1.Text) > 1 Then
            TextBox1.Text = Val(TextBox1.Text) - 1
        End If
    End Sub

    ''' <summary>
    ''' Moves each chosen DGV1 line from men_adisyong into payment group ADID in men_adskapat.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim sqlC = ""
        Dim TBL As New DataTable
        Dim say As Integer = 0
        Dim ADIS As Integer = 0
        Dim satis As Double = 0
        Dim kismi As Boolean = False
        Dim KISKALAN As Double = 0
        Dim tumu As Boolean = True
        ' tumu stays True only if no row has a_sec 0. In that case the count in TextBox1 is
        ' ignored and every line moves whole.
        For say = 0 To DGV1.RowCount - 1
            If DGV1.Item("a_sec", say).Value = 0 Then
                tumu = False
            End If
        Next
        For say = 0 To DGV1.RowCount - 1
            If DGV1.Item("a_sec", say).Value = -1 Then
                sqlC = ""
                ' The next group row number is MAX(a_adsira)+1, or 1 when the group is empty. It
                ' is read again for each row because each insert raises the maximum, so two chosen
                ' lines added to a group that holds up to 3 get 4 and 5.
                sqlC = "Select MAX(a_adsira) AS sira"
                sqlC += " FROM " & KUL.tfrm & "men_adskapat"
                sqlC += " WHERE(a_adid = " & ADID & ")"
                TBL = SQL_TABLO(B_SQL, sqlC, "T", False, False, False)
                If TBL.Rows.Count > 0 Then
                    ADSIRA = NULN(TBL, 0, "sira")
                    If ADSIRA = 0 Then
                        ADSIRA = 1
                    Else
                        ADSIRA = ADSIRA + 1
                    End If
                End If
                ADIS = DGV1.Item("a_sira", say).Value
                satis = DGV1.Item("a_mik", say).Value
                ' With only some lines chosen, the count decides the amount. A count above the
                ' line quantity takes the value of column 5 instead. A count below it splits the
                ' line: for a_mik 5 and count 2, satis becomes 2 and KISKALAN 3 stays on the bill.
                ' A count equal to 5 moves the whole line.
                If tumu = False Then
                    If Val(TextBox1.Text) <> satis Then
                        If Val(TextBox1.Text) > satis Then
                            satis = DGV1.Item(5, say).Value
                        Else
                            kismi = True
                            KISKALAN = satis - Val(TextBox1.Text)
                            satis = Val(TextBox1.Text)
                        End If
                    End If
                End If
                sqlC = ""
                sqlC = "INSERT INTO " & KUL.tfrm & "men_adskapat"
                sqlC += " (a_adid, a_adsira, a_adno, a_cid, a_mid, a_sira, a_sid, a_mik, a_brf, a_tut, a_tarih, a_saat, a_userid, a_not, "
                sqlC += " a_subeid, a_mutfakid, a_satdurum, "
                sqlC += " a_mtarih, a_msaat, a_muserid,"
                sqlC += " a_ttarih, a_tsaat, a_tuserid,"
                sqlC += " a_starih, a_ssaat, a_suserid,"
                sqlC += " a_ktarih, a_ksaat, a_kuserid,"
                sqlC += " a_durum, a_yer, a_svkperid"
                sqlC += " )"
                ' The copy keeps the line's own a_sira so Button2 can find the source line again.
                ' a_adno is "ADID - ADBOL", the total is a_brf * satis, the closing stamps are the
                ' current date, time and user, and the status is XL_Kapanan.
                sqlC += " SELECT " & ADID & " AS adid, " & ADSIRA & " AS adsira, '" & ADID & " - " & ADBOL & "' AS adno, " & CID & " AS cid, a_mid, a_sira AS sira, a_sid, " & satis & " AS MIK, a_brf, a_brf * " & satis & " AS TUT, a_tarih, a_saat, a_userid, a_not, "
                sqlC += " a_subeid, a_mutfakid, a_satdurum,"
                sqlC += " a_mtarih, a_msaat, a_muserid,"
                sqlC += " a_ttarih, a_tsaat, a_tuserid,"
                sqlC += " a_starih, a_ssaat, a_suserid,"
                sqlC += " '" & TTAR.TR2UK(TTAR.TARIH()) & "' As a_ktarih, '" & TTAR.TR2UK(TTAR.TARIH()) & " " & TTAR.SAAT() & "' As a_ksaat, " & Val(KUL.KOD) & " As a_kuserid,"
                sqlC += " '" & XL_Kapanan & "' As a_durum, a_yer, a_svkperid"
                sqlC += " FROM " & KUL.tfrm & "men_adisyong"
                sqlC += " WHERE(a_mid = " & MAID & ") AND (a_sira = " & ADIS & ")"
                ' The source changes only after the copy succeeds. A split leaves the remainder on
                ' the line with its total recomputed. Otherwise the line is deleted so the bill
                ' does not count it twice.
                If SQL_KOS(sqlC) Then
                    If kismi = True Then
                        sqlC = ""
                        sqlC = "Update " & KUL.tfrm & "men_adisyong"
                        sqlC += " SET a_mik = " & KISKALAN & ", a_tut = a_brf * " & KISKALAN & ""
                        sqlC += " WHERE (a_mid = " & MAID & ") AND (a_sira = " & ADIS & ")"
                        SQL_KOS(sqlC)
                    Else
                        sqlC = ""
                        sqlC = "DELETE FROM " & KUL.tfrm & "men_adisyong"
                        sqlC += " WHERE(a_mid = " & MAID & ") AND (a_sira = " & ADIS & ")"
                        SQL_KOS(sqlC)
                    End If
                End If
                ' Reset for each row so a split on one line does not carry into the next.
                kismi = False
                KISKALAN = 0
            End If
        Next
        ' The count returns to 1 and both grids reload from the database.
        TextBox1.Text = 1
        Call adisyon_yukle()
        Call odenecek_yukle(ADID & " - " & ADBOL)
    End Sub

    ''' <summary>
    ''' Marks every DGV2 row as chosen for Button2.
    ''' </summary>
    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        Dim EK = 0
        For EK = 0 To DGV2.RowCount - 1
            DGV2.Item("a_sec", EK).Selected = True
            DGV2.Item("a_sec", EK).Value = -1
        Next
    End Sub

    ''' <summary>
    ''' Clears every choice in DGV2.
    ''' </summary>
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        Dim EK = 0
        For EK = 0 To DGV2.RowCount - 1
            DGV2.Item("a_sec", EK).Selected = False
            DGV2.Item("a_sec", EK).Value = 0
        Next
    End Sub

    ''' <summary>
    ''' Same toggle as DGV1, here on columns 0 and 7.
    ''' </summary>
    Private Sub DGV2_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGV2.CellClick
        If DGV2.CurrentCell.ColumnIndex = 7 Or DGV2.CurrentCell.ColumnIndex = 0 Then
            If DGV2.Item("a_sec", DGV2.CurrentCell.RowIndex).Value = -1 Then
                DGV2.Item("a_sec", DGV2.CurrentCell.RowIndex).Value = 0
            ElseIf DGV2.Item("a_sec", DGV2.CurrentCell.RowIndex).Value = 0 Then
                DGV2.Item("a_sec", DGV2.CurrentCell.RowIndex).Value = -1
            Else

            End If
        Else

        End If
    End Sub

    ''' <summary>
    ''' Returns each chosen group row to men_adisyong under its original a_sira, then deletes the
    ''' group row.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim sqlC = ""
        Dim TBL As New DataTable
        Dim say As Integer = 0
        Dim AIRAP As Long = 0
        Dim AIRAHP As Long = 0
        Dim MIK As Double = 0
        Dim MIKMUT As Double = 0
        Dim BRF As Double = 0
        For say = 0 To DGV2.RowCount - 1
            If DGV2.Item("a_sec", say).Value = -1 Then
                ' AIRAP identifies the row within the group, and AIRAHP the bill line it was taken
                ' from.
                AIRAP = DGV2.Item("a_adsira", say).Value
                AIRAHP = DGV2.Item("a_sira", say).Value
                MIK = DGV2.Item("a_mik", say).Value
                sqlC = ""
                sqlC = "SELECT a_mid, a_sira, a_mik, a_brf"
                sqlC += " FROM " & KUL.tfrm & "men_adisyong"
                sqlC += " WHERE (a_mid = " & MAID & ") AND (a_sira = " & AIRAHP & ")"
                TBL = SQL_TABLO(B_SQL, sqlC, "T", False, False, False)
                ' If the line still exists it was split earlier, so the quantities merge and the
                ' total is recomputed at the line's own price. For example, 3 left on the line and
                ' 2 returned at a_brf 10 give a_mik 5 and a_tut 50.
                If TBL.Rows.Count > 0 Then
                    MIKMUT = NULD(TBL, 0, "a_mik")
                    BRF = NULD(TBL, 0, "a_brf")
                    sqlC = ""
                    sqlC = "Update " & KUL.tfrm & "men_adisyong"
                    sqlC += " SET a_mik = " & MIKMUT + MIK & ", a_tut = " & (MIK + MIKMUT) * BRF & ""
                    sqlC += " WHERE (a_mid = " & MAID & ") AND (a_sira = " & AIRAHP & ")"
                    If SQL_KOS(sqlC) Then
                        sqlC = ""
                        sqlC = "DELETE FROM " & KUL.tfrm & "men_adskapat"
                        sqlC += " WHERE(a_adid = " & ADID & ") AND (a_adsira = " & AIRAP & ")"
                        SQL_KOS(sqlC)
                    End If
                Else
                    ' Otherwise the line was moved whole and is rebuilt from the group row,
                    ' keeping its quantity, price and total.
                    sqlC = ""
                    sqlC = "INSERT INTO " & KUL.tfrm & "men_adisyong"
                    sqlC += " (a_mid, a_sira, a_sid, a_mik, a_brf, a_tut, a_tarih, a_saat, a_userid, a_not, "
                    sqlC += " a_cid, a_subeid, a_mutfakid, "
                    sqlC += " a_mtarih, a_msaat, a_muserid,"
                    sqlC += " a_ttarih, a_tsaat, a_tuserid,"
                    sqlC += " a_starih, a_ssaat, a_suserid,"
                    sqlC += " a_ktarih, a_ksaat, a_kuserid,"
                    sqlC += " a_durum, a_yer, a_svkperid"
                    sqlC += " )"
                    sqlC += " SELECT a_mid, " & AIRAHP & " AS sira, a_sid, a_mik, a_brf, a_tut, a_tarih, a_saat, a_userid, a_not, "
                    sqlC += " a_cid, a_subeid, a_mutfakid, "
                    sqlC += " a_mtarih, a_msaat, a_muserid,"
                    sqlC += " a_ttarih, a_tsaat, a_tuserid,"
                    sqlC += " a_starih, a_ssaat, a_suserid,"
                    ' The closing stamps and status that Button1 set give way to those of the bill's
                    ' own line in men_adisyon.
                    Dim ASIL As String = " FROM " & KUL.tfrm & "men_adisyon AS O WHERE O.a_mid = K.a_mid AND O.a_sira = K.a_sira)"
                    sqlC += " (SELECT O.a_ktarih" & ASIL & ", (SELECT O.a_ksaat" & ASIL & ", (SELECT O.a_kuserid" & ASIL & ","
                    sqlC += " (SELECT O.a_durum" & ASIL & ", a_yer, a_svkperid"
                    sqlC += " FROM " & KUL.tfrm & "men_adskapat AS K"
                    sqlC += " WHERE(a_adid = " & ADID & ") AND (a_adsira = " & AIRAP & ")"
                    ' The group row is deleted only when the restore succeeded, so a failed insert
                    ' leaves it in the group.
                    If SQL_KOS(sqlC) Then
                        sqlC = ""
                        sqlC = "DELETE FROM " & KUL.tfrm & "men_adskapat"
                        sqlC += " WHERE(a_adid = " & ADID & ") AND (a_adsira = " & AIRAP & ")"
                        SQL_KOS(sqlC)
                    End If
                End If
            End If
        Next
        Call adisyon_yukle()
        Call odenecek_yukle(ADID & " - " & ADBOL)
    End Sub

    Private Sub PictureBox3_Click(sender As Object, e As EventArgs) Handles PictureBox3.Click
        Dim sqlC As String = ""
        ' A customer can be picked only while Button2 does not read "Aç". The picker returns the
        ' chosen id in Label1.Tag, and 0 means nothing was chosen.
        If Button2.Text <> "Aç" Then
            Dim MYZ As New musteri
            MYZ.ShowDialog()
            If Val(MYZ.Label1.Tag) <> 0 Then
                Label5.Text = MYZ.Label1.Text
                CID = MYZ.Label1.Tag
                PUAN_GOSTER()
                ' Loads the customer's a_iskoran into the discount box, then clicks Button3 to
                ' apply it.
                TNsayi1.TextBox1.Text = Val(VT_BILGI(KUL.tfrm & "cari", "a_id", "a_iskoran", CID))
                Button3.PerformClick()
            End If
            ' The dialog is disposed only after its labels have been read.
            MYZ.Dispose()
        End If
    End Sub

    Private Sub Label5_Click(sender As Object, e As EventArgs) Handles Label5.Click
        Dim sqlC As String = ""
        ' After a yes/no confirmation, sets cari row 1 as the customer of table MAID and of every
        ' bill line of MAID.
        Dim CEVAP As String = MKUTU("Cari Hesap Perakende Yapılsın mı?", "HE", "Bilgi")
        If CEVAP = XL_Hayir Then
            Exit Sub
        End If
        ' Label5.Tag and CID are set to 1 before PUAN_GOSTER so the points shown belong to that
        ' customer.
        Label5.Text = VT_BILGI(KUL.tfrm & "cari", "a_id", "a_adi", 1)
        Label5.Tag = 1
        CID = 1
        PUAN_GOSTER()
        sqlC = ""
        sqlC = "Update " & KUL.tfrm & "men_masa"
        sqlC += " SET "
        sqlC += " a_cariid  = " & Val(Label5.Tag) & " "
        sqlC += " WHERE(a_id = " & MAID & ")"
        SQL_KOS(sqlC)

        sqlC = ""
        sqlC = "Update " & KUL.tfrm & "men_adisyon"
        sqlC += " SET "
        sqlC += " a_cid  = " & Val(Label5.Tag) & " "
        sqlC += " WHERE(a_mid = " & MAID & ")"
        SQL_KOS(sqlC)
    End Sub
    ''' <summary>
    ''' With points on, the panel for customer CID: the balance, then what the payment group earns
    ''' and their total.
    ''' </summary>
    Sub PUAN_GOSTER()
        ' Order matters: PUAN_DUZELT reads Label60, which PUAN_BUL writes.
        If PUAN Then PUAN_BUL(CID) : PUAN_DUZELT("Kapalı")
    End Sub
    ''' <summary>
    ''' Balance = tip 1 a_kpuan minus the sum of tip 2 a_hpuan and tip 3 a_kpuan. For example, 500 −
    ''' (120 + 30) = 350. The parameter CID hides the field of the same name.
    ''' </summary>
    Sub PUAN_BUL(ByVal CID As Long)
        Dim sqlC As String = ""
        Dim KYANAN As Double = 0
        Dim HYANAN As Double = 0
        Dim IKYANAN As Double = 0
        Dim TBL As New DataTable
        sqlC = ""
        sqlC += " SELECT SUM(a_kpuan) AS kpuan"
        sqlC += " FROM " & KUL.tfrm & "puancari"
        sqlC += " WHERE (a_cid = " & CID & ") AND (a_tip = 1)"
        TBL = SQL_TABLO(B_SQL, sqlC, "T", False, False, False)
        If TBL.Rows.Count > 0 Then
            KYANAN = NULD(TBL, 0, "kpuan")
        Else
            KYANAN = 0
        End If
        sqlC = ""
        sqlC += " SELECT SUM(a_hpuan) AS hpuan"
        sqlC += " FROM " & KUL.tfrm & "puancari"
        sqlC += " WHERE (a_cid = " & CID & ") AND (a_tip = 2)"
        TBL = SQL_TABLO(B_SQL, sqlC, "T", False, False, False)
        If TBL.Rows.Count > 0 Then
            HYANAN = NULD(TBL, 0, "hpuan")
        Else
            HYANAN = 0
        End If
        sqlC = ""
        sqlC += " SELECT SUM(a_kpuan) AS kpuan"
        sqlC += " FROM " & KUL.tfrm & "puancari"
        sqlC += " WHERE (a_cid = " & CID & ") AND (a_tip = 3)"
        TBL = SQL_TABLO(B_SQL, sqlC, "T", False, False, False)
        If TBL.Rows.Count > 0 Then
            IKYANAN = NULD(TBL, 0, "kpuan")
        Else
            IKYANAN = 0
        End If
        Label60.Text = KYANAN - (HYANAN + IKYANAN)
    End Sub
    ''' <summary>
    ''' For each DGV2 row, looks up a rate in puan by document type FTIP, payment type and stock id.
    ''' Earned points are a_tut * rate / 100, summed into the field KPUAN, which is zeroed first so
    ''' repeated calls do not add up. The local PUAN hides the on/off field of that name.
    ''' </summary>
    Sub PUAN_DUZELT(ByVal FTIP As String)
        Dim SQLC = ""
        Dim TBL As New DataTable
        Dim PUAN As Double = 0
        Dim KAZANC As Double = 0
        Dim TUTAR As Double = 0
        Dim KAZAN As Double = 0
        Dim sa As Integer = 0
        Dim ODETUR As New ComboBox
        KPUAN = 0
        For sa = 0 To DGV2.Rows.Count - 1
            SQLC = ""
            SQLC = "SELECT a_odetur, a_stokid, a_puan"
            SQLC += " FROM " & KUL.tfrm & "puan"
            ' "Açık" looks up rates stored under payment type 0. Any other type uses the id shown
            ' in ComboBox2.
            If FTIP = "Açık" Then
                SQLC += " WHERE (a_fattip = '" & Replace(FTIP, "'", "''") & "') AND (a_odetur = 0) AND (a_stokid = " & Val(DGV2.Item("a_sid", sa).Value) & ")"
            Else
                SQLC += " WHERE (a_fattip = '" & Replace(FTIP, "'", "''") & "') AND (a_odetur = " & Val(ComboBox2.Text) & ") AND (a_stokid = " & Val(DGV2.Item("a_sid", sa).Value) & ")"
            End If
            TBL = SQL_TABLO(B_SQL, SQLC, "T", False, False, False)
            If TBL.Rows.Count > 0 Then
                ' Only the first matching row's rate is used.
                PUAN = NULD(TBL, 0, "a_puan")
            Else
                PUAN = 0
            End If
            If PUAN = 0 Then
                KAZANC = 0
            Else
                ' For example, a_tut 80 at rate 5 earns 4 points, and a rate of 0 earns nothing.
                KAZANC = Val(DGV2.Item("a_tut", sa).Value) * PUAN / 100
                KPUAN += KAZANC

            End If
        Next
        Label62.Text = "Şimdi Kazanılan"
        Label59.Text = KPUAN
        ' New total = balance + earned now, for example 350 + 4 = 354.
        Label58.Text = Val(V_SIL(Label60.Text)) + Val(V_SIL(Label59.Text))
        ' Money value = total points * PYTL / PPUAN, as PUAN_KAYIT converts.
        Label57.Text = Val(V_SIL(Label58.Text)) * PYTL / PPUAN

    End Sub

End Class
