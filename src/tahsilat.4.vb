' Handles the customer-account side of settling an invoice: point ledger rows, a payment made with
' points, and a card payment split into a bank receipt and a bank commission. The KESIN/kesin flag
' selects the direction: 1 posts entries and 0 reverses their effects. PUAN_ODE posts the points
' payment and sends whatever is still owed on the Label8 total to KASAYA_TAHSIL or BANKAYA_TAHSIL,
' depending on ComboBox15. All three methods take the customer from CID. Reversal recomputes
' amounts from the same form controls, so those controls must still hold the values used when
' posting.
Imports eyaz
Imports eyaz.eyazdll4

Partial Public Class tahsilat
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' With KESIN=1, adds up to two puancari rows for the invoice: a type-1 row for points earned
    ''' when Label59 is nonzero, and a type-2 row for points spent when ComboBox9 selects paying by
    ''' points. With KESIN=0, deletes every puancari row of invoice type 10 for FATID, whatever its
    ''' a_tip. Any other KESIN value does nothing.
    ''' </summary>
    Sub PUAN_KAYIT(KESIN As Long, FATID As Long)

        Dim SQL As String = ""
        Dim dt As New DataTable
        Dim OHPUAN As Double = 0.0
        Dim KHPUAN As Double = 0.0
        Dim sira As Long = 0

        If KESIN = 1 Then

            ' Val gives 0 for empty or non-numeric text, so in those cases no earned-points row is
            ' written.
            If Val(Label59.Text) = 0 Then
            Else

                SQL = ""
                ' The sequence number is counted per customer and per a_tip: the current maximum
                ' plus one, and 1 when the maximum reads as 0. Example: if the existing numbers
                ' are 1 to 4, the new row gets 5.
                SQL = "SELECT MAX(a_sira) AS sira"
                SQL = SQL & " FROM " & KUL.tfrm & "puancari"
                SQL = SQL & " WHERE (a_cid = " & CID & " ) AND (a_tip = 1)"
                dt = SQL_TABLO(B_SQL, SQL, "T")
                If dt.Rows.Count > 0 Then sira = NULN(dt, 0, "sira")

                If sira = 0 Then
                    sira = 1
                Else
                    sira = sira + 1
                End If
                SQL = ""
                SQL = "INSERT INTO " & KUL.tfrm & "puancari"
                SQL = SQL & " (a_cid, a_tip, a_sira, a_fattur, a_fatid, a_fattar, a_fattutar, a_fatodtur, a_kpuan, a_hpuan, a_kytl, a_hytl) "
                SQL = SQL & " Select "
                SQL = SQL & " " & Val(CID) & " as a_cid,"
                SQL = SQL & " 1 as a_tip,"
                SQL = SQL & " " & sira & " as a_sira,"
                SQL = SQL & " 10 as a_fattur,"
                SQL = SQL & " " & FATID & " asa_fatid,"
                SQL = SQL & " '" & TTAR.TR2UK(TTAR.TARIH()) & "' as a_fattar,"

                SQL = SQL & " " & Val(Label8.Tag) & " as a_fattutar,"
                SQL = SQL & " " & Val(ComboBox2.Text) & " as a_fatodtur,"
                SQL = SQL & " " & Val(V_SIL(Label59.Text)) & " as a_kpuan,"
                SQL = SQL & " 0 as a_hpuan,"
                ' Converts earned points to a money amount by multiplying by PYTL/PPUAN. Example:
                ' 200 points with PYTL=1 and PPUAN=100 gives 2.
                SQL = SQL & " " & Val(V_SIL(Label59.Text)) * PYTL / PPUAN & " as a_kytl,"
                SQL = SQL & " 0 as a_hytl;"
                SQL_KOS(SQL)

            End If

            If ComboBox9.Text = "PUAN İLE ÖDEME" Then

                SQL = ""
                SQL = "SELECT MAX(a_sira) AS sira"
                SQL = SQL & " FROM " & KUL.tfrm & "puancari"
                ' The spent-points row gets its own sequence, counted over a_tip=2 rows only.
                ' Type-1 numbering does not affect it.
                SQL = SQL & " WHERE (a_cid = " & CID & " ) AND (a_tip = 2)"
                dt = SQL_TABLO(B_SQL, SQL, "T")
                If dt.Rows.Count > 0 Then sira = NULN(dt, 0, "sira")

                If sira = 0 Then
                    sira = 1
                Else
                    sira = sira + 1
                End If
                SQL = ""
                SQL = "INSERT INTO " & KUL.tfrm & "puancari"
                SQL = SQL & " (a_cid, a_tip, a_sira, a_fattur, a_fatid, a_fattar, a_fattutar, a_fatodtur, a_kpuan, a_hpuan, a_kytl, a_hytl) "
                SQL = SQL & " Select "
                SQL = SQL & " " & Val(CID) & " as a_cid,"
                SQL = SQL & " 2 as a_tip,"
                SQL = SQL & " " & sira & " as a_sira,"
                SQL = SQL & " 10 as a_fattur,"
                SQL = SQL & " " & FATID & " asa_fatid,"
                SQL = SQL & " '" & TTAR.TR2UK(TTAR.TARIH()) & "' as a_fattar,"

                SQL = SQL & " " & Val(Label8.Tag) & " as a_fattutar,"
                SQL = SQL & " " & Val(ComboBox2.Text) & " as a_fatodtur,"
                SQL = SQL & " 0 as a_kpuan,"
                ' This is the inverse conversion: the money amount typed in TextBox23 becomes
                ' points via PPUAN/PYTL. Example: 2 with PPUAN=100 and PYTL=1 gives 200 points.
                ' The money value itself goes into a_hytl.
                SQL = SQL & " " & Val(V_SIL(TextBox23.Text)) * PPUAN / PYTL & " as a_hpuan,"
                SQL = SQL & " 0 as a_kytl,"
                SQL = SQL & " " & Val(V_SIL(TextBox23.Text)) & " as a_hytl;"
                SQL_KOS(SQL)
            End If

        End If

        ' Removes earned and spent rows together, so a partial reversal of only one type is not
        ' possible here.
        If KESIN = 0 Then
            SQL = ""
            SQL = "DELETE FROM " & KUL.tfrm & "puancari"
            SQL = SQL & " WHERE (a_fattur = 10) AND (a_fatid = " & FATID & ")"
            SQL_KOS(SQL)
        End If

    End Sub

    ''' <summary>
    ''' Posts TUTAR to the customer account as movement type 23, then collects the remainder of the
    ''' invoice total. The remainder is Label8 minus TUTAR, rounded to 2 decimals. Example: a total
    ''' of 150.00 with TUTAR 100 leaves KALAN 50.00, which goes to cash for "NAKİT" or to the bank
    ''' for either card option. Any other ComboBox15 value collects nothing more.
    ''' </summary>
    Sub PUAN_ODE(KESIN As Integer, TUTAR As Double, FATNO As String, FATID As Long, VARDIYAID As Long)

        Dim SQL As String = ""
        Dim HID As Long = 0
        Dim TUR As Long = 0
        Dim KASID As Long = 0
        Dim CARID As Long = 0
        Dim dt As New DataTable
        Dim KALAN As Double = 0.0

        CARID = CID
        TUR = 23

        If KESIN = 1 Then

            ' One number from MAX_FIS_CH fills both the transaction and document numbers as "PÖ-"
            ' plus that number.
            KASID = TSAY.MAX_FIS_CH(TUR, 1)

            Dim st2 As New TERS_ISLEM
            st2.T03_T_ID = CARID
            st2.T04_ISLEM_NO = "PÖ-" & KASID
            st2.T05_BELGE_NO = "PÖ-" & KASID
            st2.T06_REF_ID = CARID
            st2.T07_TARIH = (CDate(TTAR.TARIH()))
            st2.T08_ACK = FATNO & " Nolu Faturanın Puan İle Ödeme"
            st2.T09_MEBLA = (Val(V_SIL(TUTAR)))
            st2.T10_YER = "FATURA"
            st2.T11_YER_ID = FATID
            st2.T12_YER_TUR = 10

            ' The balance update and the remainder collection happen only if CARI_EKLE reports
            ' success.
            If st2.CARI_EKLE(TUR) Then
                cari_guncelle(CARID, Val(V_SIL(TUTAR)), "A+")
                If kurus(Val(V_SIL(Label8.Text)) - CDbl(V_SIL(TUTAR)), 2) > 0 Then

                    KALAN = kurus(Val(V_SIL(Label8.Text)) - CDbl(V_SIL(TUTAR)), 2)

                    If ComboBox15.Text = "NAKİT" Then
                        KASAYA_TAHSIL(KESIN, ComboBox16_1.Text, KALAN, FATID, VARDIYAID)
                    End If

                    If ComboBox15.Text = "KREDİ KARTI TEK" Or ComboBox15.Text = "KREDİ KARTI TAKSİT" Then
                        BANKAYA_TAHSIL(KESIN, ComboBox15, ComboBox16_1.Text, TextBox27, KALAN, FATID, VARDIYAID)
                    End If
                End If
            End If
        End If

        ' Reversal only calls cari_guncelle with "A-" and forwards KESIN=0 to the collecting
        ' routine. KALAN is recomputed from the current Label8, so it matches the posted amount
        ' only if Label8 is unchanged.
        If KESIN = 0 Then

            cari_guncelle(CARID, Val(V_SIL(TUTAR)), "A-")
            If kurus(Val(V_SIL(Label8.Text)) - CDbl(V_SIL(TUTAR)), 2) > 0 Then

                KALAN = kurus(Val(V_SIL(Label8.Text)) - CDbl(V_SIL(TUTAR)), 2)

                If ComboBox15.Text = "NAKİT" Then
                    KASAYA_TAHSIL(KESIN, ComboBox16_1.Text, KALAN, FATID, VARDIYAID)
                End If

                If ComboBox15.Text = "KREDİ KARTI TEK" Or ComboBox15.Text = "KREDİ KARTI TAKSİT" Then
                    BANKAYA_TAHSIL(KESIN, ComboBox15, ComboBox16_1.Text, TextBox27, KALAN, FATID, VARDIYAID)
                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Computes a commission from the bank's rates, then, with kesin=1, records several entries in
    ''' order. These are an incoming bank movement (type 65), an invoice-closing row, bank balance
    ''' "B+", a customer movement (type 23) with "A+", an outgoing commission movement (type 66),
    ''' bank "A+" for the commission, and the commission on the invoice header. The customer
    ''' movement and everything after it depend on the type-65 insert succeeding. The commission
    ''' steps also depend on CARI_EKLE and the type-66 insert.
    ''' </summary>
    Sub BANKAYA_TAHSIL(kesin As Integer, CB As ComboBox, BNID As String, TSAYI As TextBox, TUTAR As Double, FATID As Long, VARDIYAID As Long)
        Dim SQL As String
        Dim HID As Long
        Dim GUN As Long
        Dim BANID As Long
        Dim KASID As Long
        Dim CARID As Long
        Dim dt As New DataTable
        Dim dt1 As New DataTable
        Dim CNO As Long = 0
        Dim KOM As Double
        Dim BKORAN As Double
        Dim KVMORAN As Double
        Dim TKSAY As Long = 0
        Dim TKVMORAN As Double
        Dim HESG As Long
        Dim TKV As Double
        Dim TARİH As Date

        ' If CB.Text is neither card option, KOM and HESG keep their defaults of 0. The bank rows
        ' are then dated today and the commission is 0.
        BANID = Val(BNID)
        CARID = CID
        TKSAY = Val(TSAYI.Text)

        If CB.Text = "KREDİ KARTI TEK" Then
            BKORAN = Val(VT_BILGI(KUL.tfrm & "banka", "a_id", "a_tekor", BANID))
            KVMORAN = Val(VT_BILGI(KUL.tfrm & "banka", "a_id", "a_serkdv", BANID))
            HESG = Val(VT_BILGI(KUL.tfrm & "banka", "a_id", "a_hesgun", BANID))
            ' Single-payment commission is TUTAR × (a_tekor + a_serkdv) / 100, rounded to 2
            ' decimals. Example: 1000 with 1.5 and 0.3 gives 18.00. Label48 keeps the value for
            ' the reversal branch.
            KOM = kurus(Val(V_SIL(TUTAR)) * (BKORAN + KVMORAN) / 100, 2)
            Label48.Text = KOM
        End If

        If CB.Text = "KREDİ KARTI TAKSİT" Then
            SQL = ""
            SQL = "Select a_oran"
            SQL = SQL & " FROM " & KUL.tfrm & "bankatakor"
            ' Looks up the installment rate for this bank and the installment count from
            ' TextBox27. A missing row or an empty rate shows a message and uses 0, and processing
            ' continues with the bank-level rates.
            SQL = SQL & " WHERE (a_bankaid = " & BANID & ") AND (a_taksay = " & TKSAY & ")"
            dt = SQL_TABLO(SQL)
            If dt.Rows.Count > 0 Then
                If NULA(dt, 0, "a_oran") = "" Then
                    MKUTU("Girdiğiniz Taksit Sayısının Oranı Tanıtılmamış!!!" & _
                          "Lütfen Oranı Tanıtınız.")
                    TKVMORAN = 0.0
                Else
                    TKVMORAN = NULD(dt, 0, "a_oran")
                End If
            Else
                MKUTU("Girdiğiniz Taksit Sayısınız Oranı Tanıtılmamış!!!" &
                      "Taksit Sayısı veya Oranları Kontrol Ediniz")
                TKVMORAN = 0.0
            End If

            TKV = Val(VT_BILGI(KUL.tfrm & "banka", "a_id", "a_takor", BANID))
            KVMORAN = Val(VT_BILGI(KUL.tfrm & "banka", "a_id", "a_serkdv", BANID))
            HESG = Val(VT_BILGI(KUL.tfrm & "banka", "a_id", "a_hesgun", BANID))
            ' Installment commission is TUTAR × (installment rate + a_serkdv + a_takor) / 100.
            ' Example: 1000 with 2, 0.3 and 1 gives 33.00.
            KOM = kurus(Val(V_SIL(TUTAR)) * (TKVMORAN + KVMORAN + TKV) / 100, 2)
            Label48.Text = KOM

        End If

        If kesin = 1 Then

            HID = 65

            ' KASID from MAX_FIS_BANKA(65, 1) numbers the receipt "KKS-" plus that number.
            KASID = TSAY.MAX_FIS_BANKA(HID, 1)

            SQL = ""
            SQL = "INSERT INTO " & KUL.tper & "nakitgc ( a_tur, a_id, a_gc, a_banka_id, a_islemno, a_belgeno, a_ref_id, a_tarih, a_ack, a_mebla, a_yer, a_yerid, a_yertur, a_cuser, a_cdate, a_ctime, a_muser, a_mdate, a_mtime ,a_var_id)"
            SQL = SQL & " SELECT "
            SQL = SQL & " " & HID & " AS a_tur, "
            SQL = SQL & " " & KASID & " AS a_id, "
            SQL = SQL & " 'G' AS a_gc, "
            SQL = SQL & " " & BANID & " AS a_banka_id, "
            SQL = SQL & " 'KKS-" & KASID & "' AS a_islemno, "
            SQL = SQL & " 'KKS-" & KASID & "' AS a_belgeno, "
            SQL = SQL & "  " & CARID & "  AS a_ref_id, "

            TARİH = CDate(TTAR.TARIH())
            ' The bank value date is today plus the bank's a_hesgun days; for example, 30 gives a
            ' date 30 days ahead. DTT is reused for the commission row, so both bank rows share
            ' that date.
            TARİH = DateAdd(DateInterval.Day, HESG, TARİH)
            Dim DTT As String = (CStr(TARİH))

            SQL = SQL & " '" & TTAR.TR2UK(DTT) & "' AS a_tarih, "
            SQL = SQL & " '" & ADID & "-" & ADBOL & " Nolu Faturanın " & CB.Text & " Ödemesi' AS a_ack, "
            SQL = SQL & " " & Val(V_SIL(TUTAR)) & " AS a_mebla, "
            SQL = SQL & " 'FATURA' AS a_yer, "
            SQL = SQL & " " & FATID & " AS a_yerid, "
            SQL = SQL & " 10 AS a_yertur, "
            SQL = SQL & " " & Val(KUL.KOD) & " AS a_cuser, "
            SQL = SQL & " '" & TTAR.TR2UK(DateTime.Now.ToShortDateString).ToString & "' AS a_cdate, "
            SQL = SQL & " '" & DateTime.Now.ToShortTimeString & "' AS a_ctime, "
            SQL = SQL & " '" & KUL.KOD & "' AS a_muser, "
            SQL = SQL & " '" & TTAR.TR2UK(DateTime.Now.ToShortDateString).ToString & "' AS a_mdate, "
            SQL = SQL & " '" & DateTime.Now.ToShortTimeString & "' AS a_mtime,"
            ' A VARDIYAID of 0 is stored as NULL in a_var_id.
            If VARDIYAID = 0 Then
                SQL = SQL & " NULL" & " as a_var_id;"
            Else
                SQL = SQL & " " & VARDIYAID & " as a_var_id;"
            End If

            If SQL_KOS(SQL) Then

                SQL = ""
                SQL = "SELECT MAX(a_sira) AS EB"
                SQL = SQL & " FROM " & KUL.tper & "faturakapat"
                SQL = SQL & " WHERE(a_ftur = " & 10 & ") AND (a_fid = " & FATID & ")"
                dt1 = SQL_TABLO(SQL, "T")
                ' The closing row's sequence is the highest a_sira already recorded for this
                ' invoice plus one.
                CNO = NULN(dt1, 0, "EB") + 1

                SQL = "INSERT INTO " & KUL.tper & "faturakapat (a_ftur, a_fid, a_sira, a_evrak, a_refid, a_etur, a_eid, a_cstur, a_masterid, a_cihazid, a_tarih, a_ack, a_tutar)"
                SQL = SQL & " VALUES "
                SQL = SQL & " ( "
                SQL = SQL & " " & 10 & ", "
                SQL = SQL & " " & FATID & ", "
                SQL = SQL & " " & CNO & ", "
                SQL = SQL & " 'Banka Tahsil', "
                SQL = SQL & " " & BANID & ", "
                SQL = SQL & " " & HID & ", "
                SQL = SQL & " " & KASID & ", "
                SQL = SQL & " '" & "" & "', "
                SQL = SQL & " " & 0 & ", "
                SQL = SQL & " " & 0 & ", "
                SQL = SQL & " '" & TTAR.TR2UK(TTAR.TARIH()) & "' , "
                SQL = SQL & " 'Kasa Tahsilat Fatura İçin', "
                SQL = SQL & " " & Val(V_SIL(TUTAR)) & " "
                SQL = SQL & " ) "

                SQL_KOS(SQL)

                banka_guncelle(BANID, Val(V_SIL(TUTAR)), "B+")

                ' HID is reused as a type code: 23 here selects the customer-account movement
                ' passed to CARI_EKLE.
                HID = 23

                Dim st1 As New TERS_ISLEM
                st1.T03_T_ID = CARID
                st1.T04_ISLEM_NO = "KT-" & KASID
                st1.T05_BELGE_NO = "KT-" & KASID
                st1.T06_REF_ID = CARID
                st1.T07_TARIH = (CDate(TTAR.TARIH()))
                st1.T08_ACK = ADID & "-" & ADBOL & "  Nolu Faturanın Kredi Kartı İle Ödeme"
                st1.T09_MEBLA = (Val(V_SIL(TUTAR)))
                st1.T10_YER = "FATURA"
                st1.T11_YER_ID = FATID
                st1.T12_YER_TUR = 10

                If st1.CARI_EKLE(HID) Then
                    cari_guncelle(CARID, Val(V_SIL(TUTAR)), "A+")

                    HID = 66

                    ' A fresh number from MAX_FIS_BANKA(66, 1) gives the commission row its own
                    ' "KKS-" number, separate from the receipt.
                    KASID = TSAY.MAX_FIS_BANKA(HID, 1)

                    SQL = ""
                    SQL = "INSERT INTO " & KUL.tper & "nakitgc ( a_tur, a_id, a_gc, a_banka_id, a_islemno, a_belgeno, a_ref_id, a_tarih, a_ack, a_mebla, a_yer, a_yerid, a_yertur, a_cuser, a_cdate, a_ctime, a_muser, a_mdate, a_mtime )"
                    SQL = SQL & " SELECT "
                    SQL = SQL & " " & HID & " AS a_tur, "
                    SQL = SQL & " " & KASID & " AS a_id, "
                    SQL = SQL & " 'C' AS a_gc, "
                    SQL = SQL & " " & BANID & " AS a_banka_id, "
                    SQL = SQL & " 'KKS-" & KASID & "' AS a_islemno, "
                    SQL = SQL & " 'KKS-" & KASID & "' AS a_belgeno, "
                    SQL = SQL & "  " & CARID & "  AS a_ref_id, "
                    SQL = SQL & " '" & TTAR.TR2UK(DTT).ToString & "' AS a_tarih, "
                    SQL = SQL & " '" & ADID & "-" & ADBOL & "  Nolu Fatura " & CB.Text & " Komisyon Tutarı ' AS a_ack, "
                    SQL = SQL & " " & KOM & " AS a_mebla, "
                    SQL = SQL & " 'FATURA' AS a_yer, "
                    SQL = SQL & " " & FATID & " AS a_yerid, "
                    SQL = SQL & " 10 AS a_yertur, "
                    SQL = SQL & " '" & KUL.KOD & "' AS a_cuser, "
                    SQL = SQL & " '" & TTAR.TR2UK(DateTime.Now.ToShortDateString).ToString & "' AS a_cdate, "
                    SQL = SQL & " '" & DateTime.Now.ToShortTimeString & "' AS a_ctime, "
                    SQL = SQL & " '" & KUL.KOD & "' AS a_muser, "
                    SQL = SQL & " '" & TTAR.TR2UK(DateTime.Now.ToShortDateString).ToString & "' AS a_mdate, "
                    SQL = SQL & " '" & DateTime.Now.ToShortTimeString & "' AS a_mtime;"

                    If SQL_KOS(SQL) Then
                        ' The commission is applied to the bank with "A+" and stored in a_komtut
                        ' of the invoice header, but only once its movement row was inserted.
                        banka_guncelle(BANID, KOM, "A+")
                        SQL = ""
                        SQL = "Update " & KUL.tper & "stkcmas"
                        SQL = SQL & " SET "
                        SQL = SQL & " a_komtut = " & KOM & ""
                        SQL = SQL & " WHERE a_tur = 10 AND a_id = " & FATID & ""
                        SQL_KOS(SQL)

                    End If
                End If

            End If

        End If

        ' Reversal takes KOM from Label48. Earlier in this same call, Label48 is set to the
        ' recomputed commission when CB.Text is a card option. The code then subtracts the receipt
        ' from the bank ("B-") and the customer ("A-") and the commission from the bank ("A-").
        If kesin = 0 Then
            KOM = Val(Label48.Text)
            banka_guncelle(BANID, Val(V_SIL(TUTAR)), "B-")
            cari_guncelle(CARID, Val(V_SIL(TUTAR)), "A-")
            banka_guncelle(BANID, KOM, "A-")
        End If

    End Sub

End Class
