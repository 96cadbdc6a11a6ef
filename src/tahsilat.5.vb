' Records a cash collection against an invoice and keeps the stored running balances of accounts,
' cash boxes and banks. It also rounds amounts and drives the payment-type and discount controls
' of the collection form. KASAYA_TAHSIL inserts a cash movement row, fills a TERS_ISLEM and calls
' its EKLE, then calls cari_guncelle and kasa_guncelle and appends a row to the invoice closing
' table. The three balance updaters share one pattern: read the A and B sides, adjust one side by
' a signed code, and write back a non-negative net with its side letter. The event handlers keep
' paired combo boxes on the same index and recompute discount and net amounts.
Imports eyaz.eyazdll4
Imports eyaz
Imports DevExpress.XtraPrinting
Imports System.IO.Ports


Partial Public Class tahsilat
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' With kesin = 1 this posts the collection and raises the balances; with kesin = 0 it writes
    ''' no rows and only lowers the same two balances; any other kesin value does nothing.
    ''' KAYNAK_KASA is fixed at 29 and is written as a_tur, as a_etur and as the numbering argument.
    ''' </summary>
    Sub KASAYA_TAHSIL(ByVal kesin As Integer, ByVal KSID As String, ByVal TUTAR As Double, ByVal FATID As Long, ByVal VARDIYAID As Long)
        Dim SQL As String
        Dim DTTAHa As New DataTable
        Dim SIRA As Long = 0
        Dim H_MUSTERI As Long
        H_MUSTERI = CID
        Dim KAYNAK_KASA As Long
        Dim HEDEF_KASA As Long
        ' Val turns non-numeric or empty KSID text into 0, which then becomes the target id in
        ' every write below.
        HEDEF_KASA = Val(KSID)
        KAYNAK_KASA = 29
        Dim SIRANO As Long
        If kesin = 1 Then
            ' SIRANO numbers the movement and also builds the document codes, e.g. SIRANO 57 gives
            ' 'KT-57' for both a_islemno and a_belgeno.
            SIRANO = TSAY.MAX_FIS_KASA(KAYNAK_KASA, 1)
            SQL = ""
            ' INSERT ... SELECT with only literal values, so exactly one row is added; every
            ' value, including the ADID and ADBOL text inside quotes, is concatenated straight
            ' into the statement.
            SQL = "INSERT INTO " + KUL.tper + "nakitgc ( a_tur, a_id, a_gc, a_kasa_id, a_islemno, a_belgeno, a_ref_id, a_tarih, a_ack, a_mebla, a_yer, a_yerid, a_yertur, a_cuser, a_cdate, a_ctime, a_muser, a_mdate, a_mtime ,a_var_id )"
            SQL += " SELECT "
            SQL += " " & KAYNAK_KASA & " AS a_tur, "
            SQL += " " & SIRANO & " AS a_id, "
            SQL += " 'G' AS a_gc, "
            SQL += " " & HEDEF_KASA & " AS a_kasa_id, "
            SQL += " 'KT-" & SIRANO & "' AS a_islemno, "
            SQL += " 'KT-" & SIRANO & "' AS a_belgeno, "
            SQL += "  " & H_MUSTERI & "  AS a_ref_id, "
            SQL += " '" & TTAR.TR2UK(TTAR.TARIH).ToString & "' AS a_tarih, "
            SQL += " '" & ADID & "-" & ADBOL & Sozlukde_Bul(" Fatura karşılığı alınan", L_LISAN) & "' AS a_ack, "
            ' TUTAR passes through V_SIL and then Val so that a plain numeric literal goes into
            ' the SQL; the same expression is reused for every amount below.
            SQL += " " & Val(V_SIL(TUTAR)) & " AS a_mebla, "
            SQL += " 'FATURA' AS a_yer, "
            SQL += " " & (FATID) & " AS a_yerid, "
            SQL += " 10 AS a_yertur, "
            SQL += " " & Val(KUL.KOD) & " AS a_cuser, "
            SQL += " '" & TTAR.TR2UK(Date.Now.ToShortDateString).ToString & "' AS a_cdate, "
            SQL += " '" & (Date.Now.ToShortTimeString) & "' AS a_ctime, "
            SQL += "  " & Val(KUL.KOD) & " AS a_muser, "
            SQL += " '" & TTAR.TR2UK(Date.Now.ToShortDateString).ToString & "' AS a_mdate, "
            SQL += " '" & Date.Now.ToShortTimeString & "' AS a_mtime,"
            ' A shift id of 0 is stored as NULL rather than as the number 0.
            If VARDIYAID = 0 Then
                SQL += " NULL as a_var_id;"
            Else
                SQL += " " & VARDIYAID & " as a_var_id;"
            End If
            ' The TERS_ISLEM entry, the balance changes and the closing row all depend on this
            ' insert reporting success.
            If SQL_KOS(SQL) Then
                Dim TRS As New TERS_ISLEM

                TRS.T03_T_ID = H_MUSTERI
                TRS.T04_ISLEM_NO = "KT-" & SIRANO
                TRS.T05_BELGE_NO = "KT-" & SIRANO
                TRS.T06_REF_ID = H_MUSTERI
                TRS.T07_TARIH = TTAR.TARIH
                TRS.T08_ACK = ADID & "-" & ADBOL & Sozlukde_Bul(" Fatura karşılığı alınan", L_LISAN)
                TRS.T09_MEBLA = Val(V_SIL(TUTAR))
                TRS.T10_YER = "FATURA"
                TRS.T11_YER_ID = FATID
                TRS.T12_YER_TUR = 10
                ' Balances move only when EKLE succeeds: the account gets A+ and the cash box gets
                ' B+ by the same amount. The closing row below is written whatever EKLE returns.
                If TRS.EKLE(KAYNAK_KASA) Then
                    cari_guncelle(H_MUSTERI, Val(V_SIL(TUTAR)), "A+")
                    kasa_guncelle(HEDEF_KASA, Val(V_SIL(TUTAR)), "B+")
                End If

                SQL = ""
                ' The next a_sira is the highest one for this invoice plus one, scoped to a_ftur
                ' 10 and this FATID; e.g. existing rows 1..3 give SIRA 4.
                SQL = "SELECT MAX(a_sira) AS EB"
                SQL += " FROM " + KUL.tper + "faturakapat"
                SQL += " WHERE(a_ftur = " & 10 & ") AND (a_fid = " & FATID & ")"
                DTTAHa = SQL_TABLO(SQL, "T", False, False, False)
                SIRA = NULN(DTTAHa, 0, "EB") + 1
                ' The closing row links the invoice (type 10, FATID) to the movement: a_refid is
                ' the target cash box, a_etur the fixed source 29 and a_eid the SIRANO used above;
                ' a_masterid and a_cihazid are 0.
                SQL = "INSERT INTO " + KUL.tper + "faturakapat (a_ftur, a_fid, a_sira, a_evrak, a_refid, a_etur, a_eid, a_cstur, a_masterid, a_cihazid, a_tarih, a_ack, a_tutar)"
                SQL += " VALUES "
                SQL += " ( "
                SQL += " " & 10 & ", "
                SQL += " " & FATID & ", "
                SQL += " " & SIRA & ", "
                SQL += " 'Kasa Tahsil', "
                SQL += " " & HEDEF_KASA & ", "
                SQL += " " & KAYNAK_KASA & ", "
                SQL += " " & SIRANO & ", "
                SQL += " '" & "" & "', "
                SQL += " " & 0 & ", "
                SQL += " " & 0 & ", "
                SQL += " '" & TTAR.TR2UK(TTAR.TARIH) & "' , "
                SQL += " 'Kasa Tahsilat Fatura İçin', "
                SQL += " " & Val(V_SIL(TUTAR)) & " "
                SQL += " ) "
                ' The result of this insert is not checked, so a failure here leaves the movement
                ' and balances already written.
                SQL_KOS(SQL, False)

            End If
        End If
        ' The kesin = 0 path undoes the A+ and B+ adjustments of the posting path using the same
        ' amount.
        If kesin = 0 Then
            cari_guncelle(H_MUSTERI, Val(V_SIL(TUTAR)), "A-")
            kasa_guncelle(HEDEF_KASA, Val(V_SIL(TUTAR)), "B-")
        End If
    End Sub
    ''' <summary>
    ''' Reads one bank row through B_SQL, moves the A or B side by mebla according to tur,
    ''' recomputes the net and writes all four columns back. A tur other than the four codes leaves
    ''' both sides as read but still rewrites the net; a missing id does nothing.
    ''' </summary>
    Sub banka_guncelle(ByVal id As Long, ByVal mebla As Double, ByVal tur As String)
        Dim DTtaha As New DataTable
        Dim SQL As String = ""
        Dim ok As Boolean = False
        SQL = ""
        SQL = "SELECT a_id, a_kod, a_bbakiye, a_abakiye, a_bakiye, a_bakiyetur "
        SQL += " FROM " & KUL.tfrm & "banka"
        SQL += " Where a_id = " & id & ";"
        DTtaha = SQL_TABLO(B_SQL, SQL, "T", False, False, False)
        If DTtaha.Rows.Count > 0 Then
            Dim bbakiye As Double = Val(NULD(DTtaha, 0, "a_bbakiye"))
            Dim abakiye As Double = Val(NULD(DTtaha, 0, "a_abakiye"))
            If tur = "A+" Then abakiye += mebla
            If tur = "A-" Then abakiye -= mebla
            If tur = "B+" Then bbakiye += mebla
            If tur = "B-" Then bbakiye -= mebla
            ' Net is B minus A; e.g. B 500 and A 800 give -300, stored as bakiye 300 with
            ' bakiyetur 'A'.
            Dim bakiye As Double = bbakiye - abakiye
            Dim bakiyetur As String = ""
            ' The sign is carried by bakiyetur, so bakiye is never stored negative; a net of
            ' exactly 0 gets an empty type.
            If bakiye < 0 Then
                bakiyetur = "A" : bakiye *= -1
            Else
                If bakiye > 0 Then bakiyetur = "B" : bakiye *= 1
                If bakiye = 0 Then bakiyetur = "" : bakiye = 0
            End If
            SQL = ""
            SQL = "UPDATE " + KUL.tfrm + "banka SET "
            SQL += "  a_abakiye = " & abakiye & ","
            SQL += "  a_bbakiye = " & bbakiye & ","
            SQL += "  a_bakiye = " & bakiye & ","
            SQL += "  a_bakiyetur = '" & bakiyetur & "'"
            SQL += " WHERE a_id=" & id & ";"
            If SQL_KOS(SQL) Then
                ok = True
            Else
                ok = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same read-adjust-write as banka_guncelle, applied to the kasa table.
    ''' </summary>
    Sub kasa_guncelle(ByVal id As Long, ByVal mebla As Double, ByVal tur As String)
        Dim SQL As String
        Dim DT As New DataTable
        Dim ok As Boolean = False
        SQL = ""
        SQL = "Select a_id, a_abakiye, a_bbakiye, a_bakiye, a_bakiyetur"
        SQL += " From " + KUL.tfrm + "kasa"
        SQL += " Where a_id = " & id & ""
        DT = SQL_TABLO(B_SQL, SQL, "T", False, False, False)
        If DT.Rows.Count > 0 Then
            Dim bb As Double = Val(NULD(DT, 0, "a_bbakiye"))
            Dim ab As Double = Val(NULD(DT, 0, "a_abakiye"))


            If tur = "A+" Then ab += mebla
            If tur = "A-" Then ab -= mebla
            If tur = "B+" Then bb += mebla
            If tur = "B-" Then bb -= mebla
            ' E.g. bb 1200 and ab 200 give bay 1000 with bayT 'B'; a B- of 1000 then gives 0 with
            ' an empty bayT.
            Dim bay As Double = bb - ab
            Dim bayT As String = ""
            If bay < 0 Then
                bayT = "A" : bay *= -1
            Else
                If bay > 0 Then bayT = "B" : bay *= 1
                If bay = 0 Then bayT = "" : bay = 0
            End If

            SQL = ""
            SQL = "UPDATE " + KUL.tfrm + "kasa SET "
            SQL += " a_bbakiye = " & bb & ","
            SQL += " a_abakiye = " & ab & ","
            SQL += " a_bakiye = " & bay & ","
            SQL += "  a_bakiyetur = '" & bayT & "'"
            SQL += " WHERE a_id=" & id & ";"
            If SQL_KOS(SQL) Then
                ok = True
            Else
                ok = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same read-adjust-write as kasa_guncelle, applied to the cari table; KASAYA_TAHSIL adjusts
    ''' the A side here and the B side of the cash box.
    ''' </summary>
    Sub cari_guncelle(ByVal id As Long, ByVal mebla As Double, ByVal tur As String)
        Dim SQL As String
        Dim DT As New DataTable
        Dim ok As Boolean = False
        SQL = ""
        SQL = "Select a_id, a_abakiye, a_bbakiye, a_bakiye, a_bakiyetur"
        SQL += " From " + KUL.tfrm + "cari"
        SQL += " Where a_id = " & id & ""
        DT = SQL_TABLO(B_SQL, SQL, "T", False, False, False)
        If DT.Rows.Count > 0 Then
            Dim bb As Double = Val(NULD(DT, 0, "a_bbakiye"))
            Dim ab As Double = Val(NULD(DT, 0, "a_abakiye"))
            If tur = "A+" Then ab += mebla
            If tur = "A-" Then ab -= mebla
            If tur = "B+" Then bb += mebla
            If tur = "B-" Then bb -= mebla
            Dim bay As Double = bb - ab
            Dim bayT As String = ""
            If bay < 0 Then
                bayT = "A" : bay *= -1
            Else
                If bay > 0 Then bayT = "B" : bay *= 1
                If bay = 0 Then bayT = "" : bay = 0
            End If

            SQL = ""
            SQL = "UPDATE " + KUL.tfrm + "cari SET "
            SQL += " a_bbakiye = " & bb & ","
            SQL += " a_abakiye = " & ab & ","
            SQL += " a_bakiye = " & bay & ","
            SQL += " a_bakiyetur = '" & bayT & "'"
            SQL += " WHERE a_id=" & id & ";"
            If SQL_KOS(SQL) Then
                ok = True
            Else
                ok = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Rounds half away from zero by working on the decimal text of the magnitude. Example with
    ''' 2.345 and 2 places: ts '2', ks '345', the third digit 5 rounds up, so 0.34 + 0.01 gives
    ''' 2.35; -2.345 gives -2.35.
    ''' </summary>
    Public Function kurus(giren As Double, basamak As Integer) As Double
        Dim myr As String
        Dim nokta As Integer
        Dim ts, ks As String
        Dim negatif As Boolean = False
        Dim slx, sonek As String
        Dim trr As Double

        ' At most 8 places are kept; zero or negative places return the input unchanged.
        If basamak > 8 Then basamak = 8
        If basamak <= 0 Then
            kurus = giren
            Exit Function
        End If

        If giren < 0 Then
            negatif = True
            giren = giren * -1
        End If
        ' Str always uses '.' as the decimal separator and prefixes positive numbers with a space,
        ' which Trim removes.
        myr = Trim(Str(giren))

        ' Values small enough to print in exponent form with a negative power, e.g. 1E-10, return
        ' 0.
        If InStr(myr, "E-") <> 0 Then
            kurus = 0
            Exit Function
        End If
        nokta = InStr(myr, ".")

        ' No decimal point means there is no fraction to round, so the value comes back with its
        ' sign restored.
        If nokta = 0 Then
            If negatif Then
                kurus = giren * -1
            Else
                kurus = giren
            End If
            Exit Function
        End If

        ts = Trim(Mid(myr, 1, nokta - 1))
        ks = Trim(Mid(myr, nokta + 1, Len(myr)))
        ' Padding with eight zeros guarantees at least basamak + 1 fraction digits, since basamak
        ' is at most 8.
        ks = ks & "00000000"
        ks = Trim(Mid(ks, 1, basamak + 1))
        ' Only the digit just after the last kept place decides rounding; later digits are
        ' ignored.
        If Val(Mid(ks, basamak + 1, 1)) >= 5 Then
            ks = Trim(Mid(ks, 1, basamak))
            trr = Val("0." & ks)
            ' sonek is one unit in the last kept place, e.g. basamak 3 gives '0.001'.
            slx = New String("0", basamak - 1)
            sonek = "0." & slx & "1"
            trr = trr + Val(sonek)
            kurus = Val(ts) + trr
        Else
            ks = Trim(Mid(ks, 1, basamak))
            kurus = Val(ts & "." & ks)
        End If
        If negatif Then
            kurus = kurus * -1
        End If
    End Function
    ''' <summary>
    ''' Mirrors the payment-type index into ComboBox2. NAKİT loads cash boxes with the user's
    ''' default cash box, and every other type loads banks with the default bank.
    ''' </summary>
    Private Sub ComboBox9_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox9.SelectedIndexChanged
        ComboBox2.SelectedIndex = ComboBox9.SelectedIndex
        If ComboBox9.Text = "NAKİT" Then
            Label47.Text = "Kasa"
            kasa_doldur()
            ' Text sets ComboBox3 to the default id and ComboBox1 copies its index, which relies
            ' on both lists being filled in the same order.
            ComboBox3.Text = KUL.ID_KASA
            ComboBox1.SelectedIndex = ComboBox3.SelectedIndex
        Else
            Label47.Text = "Banka"
            banka_doldur()
            ComboBox3.Text = KUL.ID_BANKA
            ComboBox1.SelectedIndex = ComboBox3.SelectedIndex
        End If
        ' Only the installment type shows the count field, and the field is cleared either way.
        If ComboBox9.Text = "KREDİ KARTI TAKSİT" Then
            Label46.Visible = True
            Label46.Text = "Taksit Sayısı"
            TextBox23.Visible = True
            TextBox23.Text = ""
        Else
            Label46.Visible = False
            Label46.Text = "Taksit Sayısı"
            TextBox23.Text = ""
            TextBox23.Visible = False
            TextBox23.Text = ""
        End If
        ' When PUAN is set, point payment disables ComboBox1 and shows GroupBox4 at a fixed size
        ' and position with both amount fields set to 0.
        If PUAN Then
            If ComboBox9.Text = "PUAN İLE ÖDEME" Then
                Label47.Text = ""
                ComboBox1.Enabled = False
                Label46.Visible = True
                TextBox23.Visible = True
                Label46.Text = "Harcanan Puan YTL"
                GroupBox4.Height = 149
                GroupBox4.Width = 450
                GroupBox4.Top = 0
                GroupBox4.Left = 113
                GroupBox4.Visible = True
                TextBox25.Visible = True
                Label15.Visible = True
                TextBox23.Text = 0
                TextBox25.Text = 0
            Else
                ComboBox1.Enabled = True
                GroupBox4.Visible = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keeps ComboBox3 on the same index as ComboBox1.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        ComboBox3.SelectedIndex = ComboBox1.SelectedIndex
    End Sub

    ''' <summary>
    ''' Label1.Tag holds the total; TNsayi1 holds a percent and TNsayi2 an amount. E.g. total 200
    ''' with 10 percent gives discount 20 and net 180. A TNsayi2 amount of 30 then overrides it,
    ''' giving 15 percent and net 170.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        If TNsayi1.TextBox1.Text <> "" Then
            Label10.Tag = Label1.Tag * Val(TNsayi1.TextBox1.Text) / 100
            Label8.Tag = Label1.Tag - Label10.Tag
            Label10.Text = Format(Label10.Tag, "##,###.#0")
            Label8.Text = Format(Label8.Tag, "##,###.#0")
        Else
            ' With the percent empty but an earlier discount present, Val('') is 0, so the
            ' discount resets to 0 and the net equals the total.
            If Label10.Tag <> 0 Then
                Label10.Tag = Label1.Tag * Val(TNsayi1.TextBox1.Text) / 100
                Label8.Tag = Label1.Tag - Label10.Tag
                Label10.Text = Format(Label10.Tag, "##,###.#0")
                Label8.Text = Format(Label8.Tag, "##,###.#0")
            End If
        End If
        ' The amount branch runs after the percent branch, so a filled amount wins and the percent
        ' text is recomputed from it.
        If TNsayi2.TextBox1.Text <> "" Then
            Label10.Tag = Val(TNsayi2.TextBox1.Text)
            Label10.Text = Format(Label10.Tag, "##,###.#0")
            TNsayi1.TextBox1.Text = (Val(TNsayi2.TextBox1.Text) * 100) / Label1.Tag
            Label8.Tag = Label1.Tag - Label10.Tag
            Label8.Text = Format(Label8.Tag, "##,###.#0")
            If Label10.Tag <> 0 Then
                Label10.Tag = Val(TNsayi2.TextBox1.Text)
                Label10.Text = Format(Label10.Tag, "##,###.#0")
                TNsayi1.TextBox1.Text = (Val(TNsayi2.TextBox1.Text) * 100) / Label1.Tag
                Label8.Tag = Label1.Tag - Label10.Tag
                Label8.Text = Format(Label8.Tag, "##,###.#0")
            End If
        End If
        Btn_Klavye1.Visible = False
    End Sub
End Class
