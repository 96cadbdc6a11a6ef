' Turns a table's bill, shown row by row in DGV2, into a sales document and posts its effects.
' EVRAK_EKLE writes one stkcdet row per grid row and then one stkcmas header under the same MA_ID.
' Only if the header insert succeeds does it call belge_yansit for the account movement and
' payment, PUAN_KAYIT when PUAN is set, and stok_yansit for stock, and then it updates the
' men_adskapat rows of ADID. The kesin argument is handed to every step: 1 adds the postings and 0
' removes them, and both helper methods do nothing for any other value. Form state (CID, MAID,
' ADID, ADBOL, FIS_NO, Label8 and the payment combo boxes) is read throughout, so it must be set
' before EVRAK_EKLE runs.
Imports eyaz.eyazdll4
Partial Public Class tahsilat
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the document from every row of DGV2. TIP is compared with "Açık" and "Kapalı" both
    ''' here and in belge_yansit. kesin is written into a_kesin and passed unchanged to the
    ''' follow-up steps.
    ''' </summary>
    Sub EVRAK_EKLE(ByVal kesin As Int64, ByVal TIP As String)
        Dim sqlkod As String
        Dim SQLTAB As New DataTable
        Dim DEPOTAB As New DataTable
        Dim sira As Integer
        Dim ENKDV, ENFIY, KDVORAN, ENISK As Double
        Dim MA_ID As Double
        Dim CKAYITMIK, CKAYITFIY, CKAYITISK, CKAYITTUT As Double
        Dim CKAYITKDVTUT As Double
        Dim ISKTUT As Double
        Dim gkdvtop As Double
        Dim vardiyaid As Int64
        Dim DEPO_ID, SUBE_ID As Int64
        ' The branch is looked up from the a_mid of grid row 0 only, so all rows are assumed to
        ' belong to the same bill.
        sqlkod = "SELECT a_subeid"
        sqlkod = sqlkod & " FROM " & KUL.tfrm & "men_adisyon"
        sqlkod = sqlkod & " WHERE(a_mid = " & Val(DGV2.Item("a_mid", 0).Value) & ")"
        SQLTAB = SQL_TABLO(sqlkod, "T", False, False, False)
        SUBE_ID = NULN(SQLTAB, 0, "a_subeid")
        sqlkod = "SELECT     a_id, a_subeid"
        sqlkod = sqlkod & " FROM " & KUL.tfrm & "ambar"
        sqlkod = sqlkod & " WHERE(a_subeid = " & SUBE_ID & ")"
        DEPOTAB = SQL_TABLO(sqlkod, "T", False, False, False)
        DEPO_ID = NULN(DEPOTAB, 0, "a_id")
        ' The same bill row is read again for its kitchen. The depot that is finally used is that
        ' kitchen's a_depo, which replaces the DEPO_ID found from the branch above.
        sqlkod = "SELECT a_subeid,a_mutfakid"
        sqlkod = sqlkod & " FROM " & KUL.tfrm & "men_adisyon"
        sqlkod = sqlkod & " WHERE(a_mid = " & Val(DGV2.Item("a_mid", 0).Value) & ")"
        SQLTAB = SQL_TABLO(sqlkod, "T", False, False, False)
        SUBE_ID = NULN(SQLTAB, 0, "a_subeid")
        DEPO_ID = Val(VT_BILGI(KUL.tfrm & "men_mutfak", "a_id", "a_depo", NULN(SQLTAB, 0, "a_mutfakid")))
        ' A kitchen with no depot, or a missing bill row, gives 0. It then falls back to depot 1,
        ' so a_ambar_id is never written as 0.
        If DEPO_ID = 0 Then DEPO_ID = 1
        vardiyaid = Genel.Vardiya_Bul()
        ' This single MA_ID keys the header (a_id and a_kod), every detail row (a_id and a_fatid),
        ' the later stock copy, the account movement and the men_adskapat update.
        MA_ID = TSAY.MAX_FIS_SCFAT(10, 1)
        gkdvtop = 0
        ISKTUT = 0
        ' One discount percentage from TNsayi1 applies to every row. Val gives 0 for empty or
        ' non-numeric text, which means no discount.
        ENISK = Val(TNsayi1.TextBox1.Text)
        For sira = 0 To DGV2.RowCount - 1
            ' The VAT rate is read per row from the item's stok record, so each line can carry a
            ' different rate.
            ENKDV = VT_BILGI(KUL.tfrm & "stok", "a_id", "a_sakdvor", Val(DGV2.Item("a_sid", sira).Value))
            CKAYITMIK = Val(DGV2.Item("a_mik", sira).Value)
            CKAYITFIY = Val(DGV2.Item("a_brf", sira).Value)
            ' The discount is taken from the VAT-exclusive line amount. Example: quantity 2, price
            ' 118, VAT 18 and discount 10 give 236 / 1.18 = 200, then 200 / 100 * 10 = 20 before
            ' kurus(…, 2).
            CKAYITISK = (CKAYITMIK * CKAYITFIY) / (1 + ENKDV / 100)
            CKAYITISK = CKAYITISK / 100
            CKAYITISK = CKAYITISK * ENISK
            CKAYITISK = kurus(CKAYITISK, 2)
            ISKTUT = ISKTUT + CKAYITISK
            KDVORAN = (1 + ENKDV / 100)
            ENFIY = CKAYITFIY / KDVORAN
            ' VAT is charged on the net amount after the discount. Continuing the example, ENFIY =
            ' 118 / 1.18 = 100, so 2 * 100 - 20 = 180, and 180 / 100 * 18 = 32.4.
            CKAYITKDVTUT = CKAYITMIK * ENFIY - CKAYITISK
            CKAYITKDVTUT = CKAYITKDVTUT / 100
            CKAYITKDVTUT = CKAYITKDVTUT * ENKDV
            CKAYITKDVTUT = kurus(CKAYITKDVTUT, 2)
            gkdvtop = gkdvtop + CKAYITKDVTUT
            ' The line total stays VAT-inclusive with the discount taken off the gross amount. In
            ' the example, 236 - 236 / 100 * 10 = 212.4, which equals 180 + 32.4.
            CKAYITTUT = CKAYITMIK * CKAYITFIY - CKAYITMIK * CKAYITFIY / 100 * ENISK

            '**********************************************************************************
            sqlkod = ""
            ' The user on this grid row is looked up so its a_perid can be stored on the detail
            ' row. SQLTAB is reused for this and is read again in the insert below.
            sqlkod = "SELECT a_id, a_perid"
            sqlkod = sqlkod & " FROM tbl_user"
            sqlkod = sqlkod & " WHERE(a_id = " & Val(DGV2.Item("a_userid", sira).Value) & ")"
            SQLTAB = SQL_TABLO(sqlkod, "T", False, False, False)
            '************************************************************************************
            sqlkod = ""
            ' Detail rows are inserted before the header exists. Their SQL_KOS result is not
            ' checked, so they are written whether or not the header insert later succeeds.
            sqlkod = "INSERT INTO " & KUL.tper & "stkcdet"
            sqlkod = sqlkod & " (a_tur, a_id, a_fattur, a_fatid, a_sira, a_tarih, a_cari_id, a_stok_id, a_ambar_id, a_mik, a_brmfiy,"
            sqlkod = sqlkod & " a_kdv, a_kdvtut, a_isk, a_isk1, a_isk2, a_isktut, a_tutar, a_ack, a_otv, a_otvtut, a_bloke, a_kesin, a_perid, "
            sqlkod = sqlkod & " a_sbrm, a_sbrmcrp, a_sbrmmik, a_sbrmfiy,a_sube_id)"
            sqlkod = sqlkod & " Select "
            sqlkod = sqlkod & " 10 as a_tur,"
            sqlkod = sqlkod & " " & MA_ID & " as a_id,"
            sqlkod = sqlkod & " 10 as a_fattur,"
            sqlkod = sqlkod & " " & MA_ID & " as a_fatid,"
            ' a_sira comes from the grid's own a_adsira, not from the loop counter.
            sqlkod = sqlkod & " " & Val(DGV2.Item("a_adsira", sira).Value) & " as a_sira,"
            sqlkod = sqlkod & " '" & TTAR.TR2UK(TTAR.TARIH()) & "' as a_tarih,"
            sqlkod = sqlkod & " " & CID & " as a_cari_id,"
            sqlkod = sqlkod & " " & Val(DGV2.Item("a_sid", sira).Value) & " as a_stok_id,"
            sqlkod = sqlkod & " " & DEPO_ID & " as a_ambar_id,"
            sqlkod = sqlkod & " " & CKAYITMIK & " as a_mik,"
            sqlkod = sqlkod & " " & CKAYITFIY & " as a_brmfiy,"
            sqlkod = sqlkod & " " & ENKDV & " as a_kdv,"
            sqlkod = sqlkod & " " & CKAYITKDVTUT & " as a_kdvtut,"
            sqlkod = sqlkod & " " & ENISK & " as a_isk,"
            sqlkod = sqlkod & " 0 as a_isk1,"
            sqlkod = sqlkod & " 0 as a_isk2,"
            sqlkod = sqlkod & " " & CKAYITISK & " as a_isktut,"
            sqlkod = sqlkod & " " & CKAYITTUT & " as a_tutar,"
            ' The item name is embedded as a string literal, so any single quote in it is doubled
            ' to keep the SQL valid. a_sbrm below is handled the same way.
            sqlkod = sqlkod & " '" & Replace(Convert.ToString(VT_BILGI(KUL.tfrm & "stok", "a_id", "a_adi", Val(DGV2.Item("a_sid", sira).Value))), "'", "''") & "' as a_ack,"
            sqlkod = sqlkod & " 0 as a_otv,"
            sqlkod = sqlkod & " 0 as a_otvtut,"
            sqlkod = sqlkod & " 0 as a_bloke,"
            sqlkod = sqlkod & " " & kesin & " as a_kesin,"
            sqlkod = sqlkod & " " & NULN(SQLTAB, 0, "a_perid") & " as a_perid,"
            sqlkod = sqlkod & " '" & Replace(Convert.ToString(VT_BILGI(KUL.tfrm & "stok", "a_id", "a_birim", Val(DGV2.Item("a_sid", sira).Value))), "'", "''") & "' as a_sbrm,"
            ' The sale is always recorded in the item's own unit with a factor of 1, so the a_sbrm
            ' quantity and price equal a_mik and a_brmfiy.
            sqlkod = sqlkod & " 1 as a_sbrmcrp,"
            sqlkod = sqlkod & " " & CKAYITMIK & " as a_sbrmmik,"
            sqlkod = sqlkod & " " & CKAYITFIY & " as a_sbrmfiy,"
            sqlkod = sqlkod & " " & SUBE_ID & " as a_sube_id;"
            SQL_KOS(sqlkod, False)
        Next
        '*********************************************************************************************************************
        sqlkod = ""
        sqlkod = "INSERT INTO " & KUL.tper & "stkcmas"
        sqlkod = sqlkod & " (a_tur, a_id, a_kod, a_bno, a_ack, a_tarih, a_cari_id, a_ambar_id, a_giskonto, a_isktop, a_kdvtop, "
        sqlkod = sqlkod & " a_tuttop, a_cuser, a_cdate, a_ctime, a_muser, a_mdate, a_mtime, a_bloke, a_kesin, a_fcari, a_fadres1, "
        sqlkod = sqlkod & " a_fadres2, a_fvno, a_fvda, a_ka, a_irsaliye, a_irsaliyetar, a_vadetarihi, a_fattur, a_katur, a_kayer, "
        sqlkod = sqlkod & " a_taksay, a_dkatur, a_dkayer, a_dtaksay, a_harpuan, a_kdvtevora, a_kdvtevtut, a_otvtop,a_sube_id,a_var_id) "
        sqlkod = sqlkod & " Select "
        sqlkod = sqlkod & " 10 as a_tur,"
        sqlkod = sqlkod & " " & MA_ID & " as a_id,"
        sqlkod = sqlkod & " '" & MA_ID & "' as a_kod,"
        ' When there is no bill number, the receipt number is built as "M-" followed by the table
        ' MAID. Otherwise FIS_NO is used as it is.
        If FIS_NO = 0 Then
            sqlkod = sqlkod & " 'M-" & MAID & "' as a_bno,"
        Else
            sqlkod = sqlkod & " '" & FIS_NO & "' as a_bno,"
        End If
        sqlkod = sqlkod & " '" & MAID & " Nolu masanın " & FIS_NO & " Nolu adisyonudur.' as a_ack,"
        sqlkod = sqlkod & " '" & TTAR.TR2UK(Date.Now.ToShortDateString) & "' as a_tarih,"
        sqlkod = sqlkod & " " & CID & " as a_cari_id,"
        sqlkod = sqlkod & " " & DEPO_ID & " as a_ambar_id,"
        sqlkod = sqlkod & " 0 as a_giskonto,"
        ' The header totals are the rounded per-row sums collected in the loop. The grand total
        ' instead comes from the text of Label8, not from a sum of CKAYITTUT.
        sqlkod = sqlkod & " " & Val(V_SIL(ISKTUT)) & " as a_isktop,"
        sqlkod = sqlkod & " " & Val(V_SIL(gkdvtop)) & " as a_kdvtop,"
        sqlkod = sqlkod & " " & Val(V_SIL(Label8.Text)) & " as a_tuttop,"
        sqlkod = sqlkod & " " & Val(KUL.KOD) & " as a_cuser,"
        sqlkod = sqlkod & " '" & TTAR.TR2UK(Date.Now.ToShortDateString) & "' as a_cdate,"
        sqlkod = sqlkod & " '" & Date.Now.ToShortTimeString & "' as a_ctime,"
        sqlkod = sqlkod & " " & Val(KUL.KOD) & " as a_muser,"
        sqlkod = sqlkod & " '" & TTAR.TR2UK(Date.Now.ToShortDateString) & "' as a_mdate,"
        sqlkod = sqlkod & " '" & Date.Now.ToShortTimeString & "' as a_mtime,"
        sqlkod = sqlkod & " 0 as a_bloke,"
        sqlkod = sqlkod & " " & kesin & " as a_kesin,"
        sqlkod = sqlkod & " '' as a_fcari,"
        sqlkod = sqlkod & " ' ' as a_fadres1,"
        sqlkod = sqlkod & " ' ' as a_fadres2,"
        sqlkod = sqlkod & " ' ' as a_fvno,"
        sqlkod = sqlkod & " ' ' as a_fvda,"
        ' a_ka is "A" for an open sale and "K" for a closed one. It is the only column whose
        ' presence depends on TIP.
        If TIP = "Açık" Then
            sqlkod = sqlkod & " '" & "A" & "' as a_ka,"
        End If
        If TIP = "Kapalı" Then
            sqlkod = sqlkod & " '" & "K" & "' as a_ka,"
        End If
        sqlkod = sqlkod & " ' ' as a_irsaliye,"
        sqlkod = sqlkod & " '" & TTAR.TR2UK(Date.Now.ToShortDateString) & "' as a_irsaliyetar,"
        sqlkod = sqlkod & " '" & TTAR.TR2UK(Date.Now.ToShortDateString) & "' as a_vadetarihi,"
        sqlkod = sqlkod & " " & 0 & " as a_fattur,"
        ' The payment details are taken straight from the form controls through Val, so empty
        ' fields are stored as 0. a_harpuan below reuses TextBox23, the same value as a_taksay.
        sqlkod = sqlkod & " " & Val(ComboBox2.Text) & " as a_katur,"
        sqlkod = sqlkod & " " & Val(ComboBox3.Text) & " as a_kayer,"
        sqlkod = sqlkod & " " & Val(TextBox23.Text) & " as a_taksay,"
        sqlkod = sqlkod & " " & Val(ComboBox15_1.Text) & " as a_dkatur,"
        sqlkod = sqlkod & " " & Val(ComboBox16_1.Text) & " as a_dkayer,"
        sqlkod = sqlkod & " " & Val(TextBox27.Text) & " as a_dtaksay,"
        sqlkod = sqlkod & " " & Val(TextBox23.Text) & " as a_harpuan,"
        sqlkod = sqlkod & " 0 as a_kdvtevora,"
        sqlkod = sqlkod & " 0 as a_kdvtevtut,"
        sqlkod = sqlkod & " 0 as a_otvtop,"
        sqlkod = sqlkod & " " & SUBE_ID & " as a_sube_id,"
        ' A shift id of 0 is stored as NULL rather than 0.
        If vardiyaid = 0 Then
            sqlkod = sqlkod & " NULL as a_var_id;"
        Else
            sqlkod = sqlkod & " " & vardiyaid & " as a_var_id;"
        End If
        ' Everything after this point depends on the header insert succeeding. The order is the
        ' account and payment posting, then points, then stock.
        If SQL_KOS(sqlkod) = True Then
            Call belge_yansit(kesin, MA_ID, TIP, vardiyaid)
            If PUAN Then PUAN_KAYIT(kesin, MA_ID)
            ' stok_yansit copies from the stkcmas and stkcdet rows written above, so it must run
            ' after both inserts.
            Call stok_yansit(kesin, MA_ID)
            sqlkod = ""
            sqlkod = "Update " & KUL.tfrm & "men_adskapat"
            sqlkod = sqlkod & " SET "
            sqlkod = sqlkod & " a_fatid = " & MA_ID & ", "
            sqlkod = sqlkod & " a_adsnosu = " & FIS_NO & " ,"
            sqlkod = sqlkod & " a_var_id = " & vardiyaid
            ' Only men_adskapat rows of this bill that are not yet linked to a document get the
            ' new MA_ID, bill number and shift. Rows linked earlier are left alone.
            sqlkod = sqlkod & " WHERE (a_adid = " & ADID & ") AND (a_fatid IS NULL)"
            SQL_KOS(sqlkod, False)
            sqlkod = ""
            sqlkod = "DELETE "
            sqlkod = sqlkod & " FROM " & KUL.tfrm & "men_adskapat "
            ' Rows of this bill whose a_adsira is 0 are removed once the document has been
            ' created.
            sqlkod = sqlkod & " WHERE (a_adid = " & ADID & ") AND (a_adsira = 0)"
            SQL_KOS(sqlkod, False)
        End If
    End Sub
    ''' <summary>
    ''' Posts the account movement for document ISLNO through a TERS_ISLEM object, then books the
    ''' payment. kesin 1 adds the movement and kesin 0 deletes it. Every payment step runs only when
    ''' that add or delete returns True.
    ''' </summary>
    Sub belge_yansit(ByVal kesin As Int64, ByVal ISLNO As Int64, ByVal TIP As String, ByVal VARDIYAID As Int64)
        Dim HRK_BLG As New TERS_ISLEM
        Dim DTBLM As New DataTable
        Dim SQLSTR As String = ""
        HRK_BLG.T03_T_ID = CID
        HRK_BLG.T04_ISLEM_NO = ISLNO
        ' The document number combines ADID and ADBOL with a hyphen. The same string is passed to
        ' PUAN_ODE as its reference.
        HRK_BLG.T05_BELGE_NO = ADID & "-" & ADBOL
        HRK_BLG.T06_REF_ID = CID
        HRK_BLG.T07_TARIH = TTAR.TARIH()
        HRK_BLG.T08_ACK = MAID & " Nolu masanın " & ADID & " Nolu adisyonudur."
        ' The amount is taken from Label8.Tag. EVRAK_EKLE uses Label8.Text for the header total
        ' instead.
        HRK_BLG.T09_MEBLA = Val(Label8.Tag)
        HRK_BLG.T10_YER = "FATURA"
        HRK_BLG.T11_YER_ID = ISLNO
        HRK_BLG.T12_YER_TUR = 10
        HRK_BLG.T13_TIP = "FATURA"
        HRK_BLG.T14_VTARIH = TTAR.TARIH()
        If kesin = 1 Then
            If HRK_BLG.EKLE(10) = True Then
                ' The customer balance is adjusted with "B+" for the full amount here, and with
                ' "B-" in the reversal branch.
                cari_guncelle(CID, Val(Label8.Tag), "B+")

                ' Only closed ("Kapalı") sales book a payment, and ComboBox9's text chooses where
                ' it goes. Text that matches none of the listed options books nothing.
                If TIP = "Kapalı" Then
                    If ComboBox9.Text = "NAKİT" Then
                        KASAYA_TAHSIL(kesin, ComboBox3.Text, Val(Label8.Tag), ISLNO, VARDIYAID)
                    End If
                    If ComboBox9.Text = "KREDİ KARTI TEK" Or ComboBox9.Text = "KREDİ KARTI TAKSİT" Then
                        BANKAYA_TAHSIL(kesin, ComboBox9, ComboBox3.Text, TextBox23, Val(Label8.Tag), ISLNO, VARDIYAID)
                    End If
                    ' In this branch kesin is 1, so passing the literal 1 is the same as passing
                    ' kesin, as the reversal branch does.
                    If ComboBox9.Text = "PUAN İLE ÖDEME" Then
                        PUAN_ODE(1, Val(V_SIL(TextBox23.Text)), ADID & "-" & ADBOL, ISLNO, VARDIYAID)
                    End If
                End If
            End If
        End If
        If kesin = 0 Then
            ' The reversal calls the same payment methods, passing kesin = 0 so they can undo
            ' their entries.
            If HRK_BLG.ISLEM_SIL(10, ISLNO) = True Then
                cari_guncelle(CID, Val(V_SIL(Label8.Tag)), "B-")
                If TIP = "Kapalı" Then
                    If ComboBox9.Text = "NAKİT" Then
                        KASAYA_TAHSIL(kesin, ComboBox3.Text, Val(Label8.Tag), ISLNO, VARDIYAID)
                    End If
                    If ComboBox9.Text = "KREDİ KARTI TEK" Or ComboBox9.Text = "KREDİ KARTI TAKSİT" Then
                        BANKAYA_TAHSIL(kesin, ComboBox9, ComboBox3.Text, TextBox23, Val(Label8.Tag), ISLNO, VARDIYAID)
                    End If
                    If ComboBox9.Text = "PUAN İLE ÖDEME" Then
                        PUAN_ODE(kesin, Val(V_SIL(TextBox23.Text)), ADID & "-" & ADBOL, ISLNO, VARDIYAID)
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Mirrors document ISLNO into stkhmas and stkhdet with direction gc and moves stock
    ''' quantities. kesin 1 copies the rows and adds the quantities. kesin 0 deletes the copies and
    ''' subtracts the same quantities.
    ''' </summary>
    Sub stok_yansit(ByVal kesin As Int64, ByVal ISLNO As Int64)
        Dim SQLCOM As New DataTable
        Dim SQLSTR As String
        Dim uygmik, uygsid, uygaid As Double
        Dim ccnot As Int64 = 0
        Dim gc As String
        ' gc is fixed to "C" here, so every copy is tagged "C" and the quantity updates use "C+"
        ' and "C-".
        gc = "C"
        If kesin = 1 Then
            SQLSTR = ""
            SQLSTR = "INSERT INTO " & KUL.tper & "stkhmas"
            SQLSTR = SQLSTR & " (a_gc, a_tur, a_id, a_kod, a_bno, a_ack, a_tarih, a_cari_id, a_ambar_id, a_oplan_id, a_giskonto, a_isktop, a_kdvtop, a_tuttop, a_cuser, a_cdate, "
            SQLSTR = SQLSTR & " a_ctime, a_muser, a_mdate, a_mtime, a_bloke, a_kesin, a_fcari, a_fadres1, a_fadres2, a_fvno, a_fvda, a_ka, a_irsaliye, a_irsaliyetar, a_personel, "
            SQLSTR = SQLSTR & " a_fattur, a_katur, a_kayer, a_taksay, a_dkatur, a_dkayer, a_dtaksay, a_harpuan, a_kdvtevora, a_kdvtevtut, a_otvtop, a_vadetarihi, a_sube_id,a_var_id)"
            ' The header is copied column by column from the stkcmas row with a_tur 10 and a_id
            ' ISLNO, with the gc literal added in front.
            SQLSTR = SQLSTR & " SELECT '" & gc & "' AS gc, a_tur, a_id, a_kod, a_bno, a_ack, a_tarih, a_cari_id, a_ambar_id, a_oplan_id, a_giskonto, a_isktop, a_kdvtop, a_tuttop, a_cuser, a_cdate, "
            SQLSTR = SQLSTR & " a_ctime, a_muser, a_mdate, a_mtime, a_bloke, a_kesin, a_fcari, a_fadres1, a_fadres2, a_fvno, a_fvda, a_ka, a_irsaliye, a_irsaliyetar, a_personel, "
            SQLSTR = SQLSTR & " a_fattur, a_katur, a_kayer, a_taksay, a_dkatur, a_dkayer, a_dtaksay, a_harpuan, a_kdvtevora, a_kdvtevtut, a_otvtop, a_vadetarihi, a_sube_id,a_var_id"
            SQLSTR = SQLSTR & " FROM " & KUL.tper & "stkcmas"
            SQLSTR = SQLSTR & " WHERE (a_tur = 10) AND (a_id = " & ISLNO & ")"
            ' Each step runs only if the one before it succeeded. The details are copied only
            ' after the header copy, and quantities change only after both copies.
            If SQL_KOS(SQLSTR) = True Then
                SQLSTR = ""
                SQLSTR = "INSERT INTO " & KUL.tper & "stkhdet"
                SQLSTR = SQLSTR & " (a_gc, a_tur, a_id, a_sira, a_tarih, a_cari_id, a_stok_id, a_ambar_id, a_mik, a_brmfiy, a_kdv, a_kdvtut, a_isk,"
                SQLSTR = SQLSTR & " a_isk1, a_isk2, a_isktut, a_tutar, a_ack, a_bloke,a_kesin, a_did, a_dtut, a_dkur, a_durum, a_atar, a_perid, "
                SQLSTR = SQLSTR & " a_otv, a_otvtut, a_masmer, a_masyer, a_fattur, a_fatid, "
                SQLSTR = SQLSTR & " a_sbrm, a_sbrmcrp, a_sbrmmik, a_sbrmfiy , a_sube_id )"
                SQLSTR = SQLSTR & " SELECT '" & gc & "' AS gc, a_tur, a_id, a_sira, a_tarih, a_cari_id, a_stok_id, a_ambar_id, a_mik, a_brmfiy, a_kdv, a_kdvtut, a_isk, a_isk1, a_isk2, a_isktut, a_tutar, a_ack, a_bloke, "
                SQLSTR = SQLSTR & " a_kesin, a_did, a_dtut, a_dkur, a_durum, a_atar, a_perid, a_otv, a_otvtut, a_masmer, a_masyer, a_fattur, a_fatid, "
                SQLSTR = SQLSTR & " a_sbrm, a_sbrmcrp, a_sbrmmik, a_sbrmfiy ,a_sube_id"
                SQLSTR = SQLSTR & " FROM " & KUL.tper & "stkcdet"
                SQLSTR = SQLSTR & " WHERE (a_tur = 10) AND (a_id = " & ISLNO & ")"
                If SQL_KOS(SQLSTR) = True Then
                    SQLSTR = ""
                    SQLSTR = "SELECT a_tur, a_id, a_sira, a_stok_id, a_ambar_id, a_mik"
                    SQLSTR = SQLSTR & " FROM " & KUL.tper & "stkcdet"
                    SQLSTR = SQLSTR & " WHERE (a_tur = 10) AND (a_id = " & ISLNO & ")"
                    ' Quantities are read back from stkcdet, not from the copied stkhdet rows, and
                    ' each row updates both the overall stock and the depot stock.
                    SQLCOM = SQL_TABLO(B_SQL, SQLSTR, "T", False, False, False)
                    If SQLCOM.Rows.Count > 0 Then
                        For ccnot = 0 To SQLCOM.Rows.Count - 1
                            uygsid = NULN(SQLCOM, ccnot, "a_stok_id")
                            uygaid = NULN(SQLCOM, ccnot, "a_ambar_id")
                            uygmik = NULD(SQLCOM, ccnot, "a_mik")
                            If gc = "G" Then
                                BG.stok_miktar(uygsid, uygmik, "G+")
                                BG.depo_stok_miktar(uygaid, uygsid, uygmik, "G+")
                            End If
                            If gc = "C" Then
                                BG.stok_miktar(uygsid, uygmik, "C+")
                                BG.depo_stok_miktar(uygaid, uygsid, uygmik, "C+")
                            End If
                        Next
                    End If
                End If
            End If
        End If

        ' The reversal also reads quantities from stkcdet, so those detail rows must still exist
        ' when this is called with kesin = 0.
        If kesin = 0 Then
            SQLSTR = ""
            ' The delete is limited to the gc, a_tur 10 and ISLNO rows, so copies with another
            ' direction or type are not touched.
            SQLSTR = "DELETE FROM " & KUL.tper & "stkhmas"
            SQLSTR = SQLSTR & " WHERE (a_gc = '" & gc & "') AND (a_tur = 10) AND (a_id = " & ISLNO & ")"
            SQL_KOS(SQLSTR)
            SQLSTR = ""
            SQLSTR = "DELETE FROM " & KUL.tper & "stkhdet"
            SQLSTR = SQLSTR & " WHERE (a_gc = '" & gc & "') AND (a_tur = 10) AND (a_id = " & ISLNO & ")"
            SQL_KOS(SQLSTR)

            SQLSTR = ""
            SQLSTR = "SELECT a_tur, a_id, a_sira, a_stok_id, a_ambar_id, a_mik"
            SQLSTR = SQLSTR & " FROM " & KUL.tper & "stkcdet"
            SQLSTR = SQLSTR & " WHERE (a_tur = 10) AND (a_id = " & ISLNO & ")"
            SQLCOM = SQL_TABLO(B_SQL, SQLSTR, "T", False, False, False)
            If SQLCOM.Rows.Count > 0 Then
                For ccnot = 0 To SQLCOM.Rows.Count - 1
                    uygsid = NULN(SQLCOM, ccnot, "a_stok_id")
                    uygaid = NULN(SQLCOM, ccnot, "a_ambar_id")
                    uygmik = NULD(SQLCOM, ccnot, "a_mik")
                    If gc = "G" Then
                        BG.stok_miktar(uygsid, uygmik, "G-")
                        BG.depo_stok_miktar(uygaid, uygsid, uygmik, "G-")
                    End If
                    If gc = "C" Then
                        BG.stok_miktar(uygsid, uygmik, "C-")
                        BG.depo_stok_miktar(uygaid, uygsid, uygmik, "C-")
                    End If
                Next
            End If
        End If
    End Sub
End Class
