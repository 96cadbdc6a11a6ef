' Part of the Tutar_Kapat form: one routine reads a single document's header, account, line, stock
' and depot data and passes it to an FR_Goster window to print, and the rest handle the payment
' input controls. The report query is keyed by the TUR argument and the number in LBL_FATID, so
' that label must hold the document id first. Each of the seven payment controls (TKASA1,
' TBANKA1–3, TPuan, TACIK1, TISK1) selects its whole text when clicked and calls HESAPLA on every
' text change. SimpleButton3 fills TPuan from the on-screen totals, which then feeds into that
' same recalculation.
Imports System.Windows.Forms
Imports eyaz.eyazdll4

Partial Public Class Tutar_Kapat
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds one flat SELECT in which every invoice line is a row and the header and account
    ''' columns repeat on each row, then gives two copies of the result to the report window. TUR
    ''' selects both the document type in the WHERE clause and the report layout file name.
    ''' </summary>
    Private Sub Grafik_Yazdir(ByVal TUR As Int64)

        Dim sql As String
        ' The New instances are replaced when SQL_TABLO returns, so they only serve as initial
        ' values.
        Dim DT, DT1 As New DataTable


        sql = ""

        ' Header tables take the KUL.tper prefix and master tables such as cari, stok and ambar
        ' take KUL.tfrm. tbl_fatklm is named without a prefix.
        sql = "SELECT " + KUL.tper + "stkhmas.a_gc, " '0
        sql &= " " + KUL.tper + "stkhmas.a_tur, "
        sql &= " " + KUL.tper + "stkhmas.a_id, "

        ' The type name comes from maxid, which is joined on stkhmas.a_tur = maxid.a_id.
        sql &= " " + KUL.tper + "maxid.a_adi AS e_adi, "
        sql &= " " + KUL.tper + "stkhmas.a_kod AS e_kodu, "
        sql &= " " + KUL.tper + "stkhmas.a_bno AS e_belgeno, "
        sql &= " " + KUL.tper + "stkhmas.a_ack AS e_aciklama,"
        sql &= " " + KUL.tper + "stkhmas.a_tarih AS e_tarih, "
        sql &= " " + KUL.tper + "stkhmas.a_giskonto AS e_genelisk,"
        sql &= " " + KUL.tper + "stkhmas.a_isktop AS e_satisktop, "
        sql &= " " + KUL.tper + "stkhmas.a_kdvtop AS e_satkdvtop, "
        sql &= " " + KUL.tper + "stkhmas.a_tuttop AS e_sattuttop, "
        sql &= " " + KUL.tper + "stkhmas.a_otvtop AS e_otvtoplam, "

        ' The account (cari) columns are aliased with m_ and the header's own a_fcari and a_fadres
        ' fields are read unaliased, so the report can draw on either set.
        sql &= " " + KUL.tfrm + "cari.a_kod AS m_kodu, "
        sql &= " " + KUL.tper + "stkhmas.a_fcari, "
        sql &= " " + KUL.tper + "stkhmas.a_fadres1, "
        sql &= " " + KUL.tper + "stkhmas.a_fadres2, "
        sql &= " " + KUL.tper + "stkhmas.a_fvno, "
        sql &= " " + KUL.tper + "stkhmas.a_fvda,"
        sql &= " " + KUL.tfrm + "cari.a_adi AS m_adi, "
        sql &= " " + KUL.tfrm + "cari.a_aadi AS m_altedi, "
        sql &= " " + KUL.tfrm + "cari.a_ilgili AS m_ilgili, "
        sql &= " " + KUL.tfrm + "cari.a_unvan1 AS m_unvan1, "
        sql &= " " + KUL.tfrm + "cari.a_unvan2 AS m_unvan2, "
        sql &= " " + KUL.tfrm + "cari.a_fadres1 AS m_fadres1, "
        sql &= " " + KUL.tfrm + "cari.a_fadres2 AS m_fadres2, "
        sql &= " " + KUL.tfrm + "cari.a_fadres3 AS m_fadres3, "
        sql &= " " + KUL.tfrm + "cari.a_ftel AS m_ftel, "
        sql &= " " + KUL.tfrm + "cari.a_ffax AS m_ffax, "
        sql &= " " + KUL.tfrm + "cari.a_fgsm AS m_fgsm, "
        sql &= " " + KUL.tfrm + "cari.a_fsehir AS m_fsehir, "
        sql &= " " + KUL.tfrm + "cari.a_femail AS m_femail, "
        sql &= " " + KUL.tfrm + "cari.a_fweb AS m_fweb, "
        sql &= " " + KUL.tfrm + "cari.a_sadres1 AS m_sadres1, "
        sql &= " " + KUL.tfrm + "cari.a_sadres2 AS m_sadres2, "
        sql &= " " + KUL.tfrm + "cari.a_sadres3 AS m_sadres3, "
        sql &= " " + KUL.tfrm + "cari.a_stel AS m_stel, "
        sql &= " " + KUL.tfrm + "cari.a_sgsm AS m_sgsm, "
        sql &= " " + KUL.tfrm + "cari.a_ssehir AS m_ssehir, "
        sql &= " " + KUL.tfrm + "cari.a_semail AS m_semail, "
        sql &= " " + KUL.tfrm + "cari.a_sfax AS m_sfax, "
        sql &= " " + KUL.tfrm + "cari.a_sweb AS m_sweb, "
        sql &= " " + KUL.tfrm + "cari.a_vn AS m_verginosu, "
        sql &= " " + KUL.tfrm + "cari.a_vd AS m_vergidairesi, "
        sql &= " " + KUL.tfrm + "cari.a_ack AS m_aciklama, "
        sql &= " " + KUL.tfrm + "cari.a_barkod AS m_barkod, "
        sql &= " " + KUL.tfrm + "cari.a_bakiye AS m_bakiye, "
        sql &= " " + KUL.tfrm + "cari.a_bakiyetur AS m_bakiyetur, "

        sql &= " " + KUL.tfrm + "stok.a_kod AS s_kod, "
        sql &= " " + KUL.tfrm + "stok.a_adi AS s_adi, "
        sql &= " " + KUL.tfrm + "stok.a_aadi AS s_aadi, "
        sql &= " " + KUL.tfrm + "stok.a_birim AS s_birim, "


        ' Line columns from tbl_fatklm are aliased with sk_. The six discount columns a_isk to
        ' a_isk5 become sk_satiriskoran to sk_satiriskoran6.
        sql &= " tbl_fatklm.a_mik AS sk_mik, "
        sql &= " tbl_fatklm.a_brmfiy AS sk_brmfiy, "
        sql &= " tbl_fatklm.a_kdv AS sk_kdvoran, "
        sql &= " tbl_fatklm.a_kdvtut AS sk_kdvtut, "

        sql &= " tbl_fatklm.a_isk AS sk_satiriskoran, "
        sql &= " tbl_fatklm.a_isk1 AS sk_satiriskoran2, "
        sql &= " tbl_fatklm.a_isk2 AS sk_satiriskoran3, "
        sql &= " tbl_fatklm.a_isk3 AS sk_satiriskoran4, "
        sql &= " tbl_fatklm.a_isk4 AS sk_satiriskoran5, "
        sql &= " tbl_fatklm.a_isk5 AS sk_satiriskoran6, "
        sql &= " tbl_fatklm.a_isktut AS sk_satirisktut, "
        sql &= " tbl_fatklm.a_tutar AS sk_satirtutari, "

        sql &= " " + KUL.tfrm + "stok.a_barkod AS s_barkod,"
        sql &= " GETDATE() AS Tarih,"

        ' This is the gross line amount before any discount, for example 3 × 12.50 = 37.50, and it
        ' is independent of the stored a_tutar.
        sql &= " tbl_fatklm.a_mik * tbl_fatklm.a_brmfiy AS Tutar,"

        ' The header total minus the header VAT: a_tuttop 118 with a_kdvtop 18 gives 100. The
        ' value repeats on every line row.
        sql &= " " + KUL.tper + "stkhmas.a_tuttop  - " + KUL.tper + "stkhmas.a_kdvtop as Kdv_Haric_Toplam,"

        sql &= " tbl_fatklm.a_irsaliyeler, "
        sql &= " tbl_fatklm.a_irsaliyeler1, "
        sql &= " tbl_fatklm.a_irsaliyeler2, "
        sql &= " tbl_fatklm.a_irsaliyeler3, "
        sql &= " tbl_fatklm.a_irsaliyeler4,"
        sql &= " tbl_fatklm.a_slot1,"
        sql &= " tbl_fatklm.a_slot2,"
        sql &= " tbl_fatklm.a_slot3,"
        sql &= " tbl_fatklm.a_slot4,"
        sql &= " tbl_fatklm.a_slot5,"

        sql &= " " + KUL.tper + "stkhmas.a_vadetarihi AS e_vadetarih, "
        sql &= " " + KUL.tper + "stkhmas.a_irsaliye AS e_irsaliyeno, "
        sql &= " " + KUL.tper + "stkhmas.a_irsaliyetar,"


        sql &= " tbl_fatklm.a_ack AS sk_aciklama, "
        sql &= " tbl_fatklm.a_durum AS sk_durum, "
        sql &= " tbl_fatklm.a_atar AS sk_durumtarihi,"


        sql &= " " + KUL.tper + "stkhmas.a_kdvtevora As Tevkifat_Orani, "
        sql &= " " + KUL.tper + "stkhmas.a_kdvtevtut As Tevkifat_Tutari,"

        ' Adds the withholding amount back onto the header VAT, for example 18 + 9 = 27 when 9 was
        ' withheld.
        sql &= " " + KUL.tper + "stkhmas.a_kdvtop + " + KUL.tper + "stkhmas.a_kdvtevtut As e_asilkdvtut,"

        sql &= " tbl_fatklm.a_ko1 As KDV_ORAN1,"
        sql &= " tbl_fatklm.a_km1 As KDV_MATRAH1,"
        sql &= " tbl_fatklm.a_kt1 As KDV_TUTAR1,"
        sql &= " tbl_fatklm.a_ko2 As KDV_ORAN2,"
        sql &= " tbl_fatklm.a_km2 As KDV_MATRAH2,"
        sql &= " tbl_fatklm.a_kt2 As KDV_TUTAR2,"
        sql &= " tbl_fatklm.a_ko3 As KDV_ORAN3,"
        sql &= " tbl_fatklm.a_km3 As KDV_MATRAH3,"
        sql &= " tbl_fatklm.a_kt3 As KDV_TUTAR3,"
        sql &= " tbl_fatklm.a_ko4 As KDV_ORAN4,"
        sql &= " tbl_fatklm.a_km4 As KDV_MATRAH4,"
        sql &= " tbl_fatklm.a_kt4 As KDV_TUTAR4,"
        sql &= " tbl_fatklm.a_ko5 As KDV_ORAN5,"
        sql &= " tbl_fatklm.a_km5 As KDV_MATRAH5,"
        sql &= " tbl_fatklm.a_kt5 As KDV_TUTAR5,"

        sql &= " tbl_fatklm.a_aratoplam As Fatura_Ara_Toplam,"

        sql &= " tbl_fatklm.a_sbrm As Islem_Birimi, "
        sql &= " tbl_fatklm.a_sbrmcrp As Islem_Birim_Carpani, "
        sql &= " tbl_fatklm.a_sbrmmik As Islem_Birim_Miktari, "
        sql &= " tbl_fatklm.a_sbrmfiy As Islem_Birim_Fiyati,"

        ' Divides the unit price by (100 + rate)/100 to take the line's VAT rate out of the price.
        ' A line with a rate of -100 would divide by zero.
        sql &= " tbl_fatklm.a_brmfiy / ((100 + tbl_fatklm.a_kdv)/100) AS Kdv_Haric_BrmFiy, "
        ' A line with a_mik of 0 gives NULL here instead of a value.
        sql &= " tbl_fatklm.a_tutar / NULLIF(tbl_fatklm.a_mik, 0)  AS Kdv_Haric_BrmFiy2, "

        ' The line amount less its own VAT amount, for example 236 - 36 = 200.
        sql &= " tbl_fatklm.a_tutar - tbl_fatklm.a_kdvtut As Kdv_Haric_SatirTutari,"
        sql &= " tbl_fatklm.a_tutar / NULLIF(tbl_fatklm.a_mik, 0)  AS Kdv_Haric_BrmFiy2,"

        sql &= " tbl_fatklm.a_otvy  AS Otv_Yuzde,"
        sql &= " tbl_fatklm.a_otvt  AS Otv_Tutar,"
        sql &= " tbl_fatklm.a_oivy  AS Oiv_Yuzde,"
        sql &= " tbl_fatklm.a_oivt  AS Oiv_Tutar,"

        sql &= " tbl_fatklm.a_fatfiyat  AS a_fatfiyat,"

        sql &= " tbl_fatklm.a_adr_adi, "
        sql &= " tbl_fatklm.a_adr_adres1 , "
        sql &= " tbl_fatklm.a_adr_adres2 , "
        sql &= " tbl_fatklm.a_adr_adres3 , "
        sql &= " tbl_fatklm.a_adr_tel , "
        sql &= " tbl_fatklm.a_adr_fax , "
        sql &= " tbl_fatklm.a_adr_gsm , "
        sql &= " tbl_fatklm.a_adr_pkod , "
        sql &= " tbl_fatklm.a_adr_ulke , "
        sql &= " tbl_fatklm.a_adr_ulkes , "
        sql &= " tbl_fatklm.a_adr_sehir , "
        sql &= " tbl_fatklm.a_adr_email , "
        sql &= " tbl_fatklm.a_adr_web  , "
        sql &= " tbl_fatklm.a_adr_vdaire , "
        sql &= " tbl_fatklm.a_adr_vnosu , "
        sql &= " tbl_fatklm.a_ambar_id, "

        sql &= " " + KUL.tfrm + "ambar.a_adi AS Satir_Depo_Adi, "

        sql &= " " + KUL.tfrm + "ambar_1.a_adi AS Fis_Depo_Adi"

        ' Every join is INNER, so a line whose stock, line depot, header depot, account or type
        ' row is missing drops out of the report. A document with no lines gives no rows at all.
        sql &= " FROM  " + KUL.tper + "stkhmas INNER JOIN "
        sql &= " " + KUL.tper + "maxid ON " + KUL.tper + "stkhmas.a_tur = " + KUL.tper + "maxid.a_id INNER JOIN "
        sql &= " " + KUL.tfrm + "cari ON " + KUL.tper + "stkhmas.a_cari_id = " + KUL.tfrm + "cari.a_id INNER JOIN "
        ' Lines match their header on the three-part key a_gc, a_tur and a_id.
        sql &= " tbl_fatklm ON " + KUL.tper + "stkhmas.a_gc = tbl_fatklm.a_gc AND " + KUL.tper + "stkhmas.a_tur = tbl_fatklm.a_tur AND "
        sql &= " " + KUL.tper + "stkhmas.a_id = tbl_fatklm.a_id INNER JOIN "
        sql &= " " + KUL.tfrm + "stok ON tbl_fatklm.a_stok_id = " + KUL.tfrm + "stok.a_id "
        sql &= " INNER JOIN " + KUL.tfrm + "ambar ON tbl_fatklm.a_ambar_id = " + KUL.tfrm + "ambar.a_id "

        ' ambar is joined a second time under the alias ambar_1 for the header's own depot, which
        ' yields Fis_Depo_Adi next to the per-line Satir_Depo_Adi.
        sql &= " INNER JOIN " + KUL.tfrm + "ambar AS " + KUL.tfrm + "ambar_1 ON " + KUL.tper + "stkhmas.a_ambar_id = " + KUL.tfrm + "ambar_1.a_id"

        ' Val reads the leading number of LBL_FATID.Text, so a blank or non-numeric label gives 0
        ' and the query looks for id 0.
        sql &= " WHERE     (" & KUL.tper & "stkhmas.a_tur = " & TUR & ") AND (" & KUL.tper & "stkhmas.a_id = " & Val(LBL_FATID.Text) & ") "

        ' a_sira sets the printed order of the lines.
        sql &= " ORDER BY tbl_fatklm.a_sira"


        ' The same query runs twice, giving R_VERI and R_VERI1 two separate tables with identical
        ' rows.
        DT = SQL_TABLO(sql, "VERI", True, True, True)
        DT1 = SQL_TABLO(sql, "VERI", True, True, True)

        Dim FR As FR_Goster
        FR = New FR_Goster

        ' The data reaches the report as tables through R_VERI/R_VERI1, and R_SQL is left empty.
        FR.R_TUR = "DATA1"

        ' The layout file name follows the document type, for example TUR 3 gives r_fat_sat_3.frx.
        FR.R_DOSYA = "r_fat_sat_" & TUR & ".frx"
        FR.R_VERI = DT
        FR.R_VERI1 = DT1
        FR.R_SQL = ""

        FR.BringToFront()
        FR.R_YAZDIR = True
        FR.TopMost = False
        ' An exception from Show or Dispose is shown to the user through MKUTU and is not
        ' rethrown.
        Try

            FR.Show()
            FR.Dispose()

        Catch ex As Exception
            MKUTU("Hata : " & ex.Message, "T", "Hata")
        End Try
        ' Runs whether or not the report window raised an error.
        FARE(Me, 0)


    End Sub


    ''' <summary>
    ''' Fills the TPuan field only when it is enabled and its D_Deger is 0.
    ''' </summary>
    Private Sub SimpleButton3_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton3.Click
        If TPuan.Enabled Then
            If TPuan.D_Deger = 0 Then
                Dim D As Double
                ' Label25 minus LTOPLAM, both passed through V_SIL and then Val. For example 500 -
                ' 420 = 80.
                D = Val(V_SIL(Label25.Text)) - Val(V_SIL(LTOPLAM.Text))
                ' The result is capped by Label30. With a difference of 80 and Label30 showing 50,
                ' the field gets Label30's text as it stands, without going through V_SIL.
                If D > Val(V_SIL(Label30.Text)) Then
                    TPuan.TextBox1.Text = (Label30.Text)
                Else
                    ' When the difference is not above Label30 it is written as is, and it can be
                    ' negative if LTOPLAM exceeds Label25.
                    TPuan.TextBox1.Text = CStr(D)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Selecting all on a click lets a typed value replace the whole amount instead of being
    ''' inserted into it.
    ''' </summary>
    Private Sub TKASA1_xEYAZ_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles TKASA1.xEYAZ_MouseDown
        TKASA1.TextBox1.SelectAll()
    End Sub
    Private Sub TBANKA1_xEYAZ_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles TBANKA1.xEYAZ_MouseDown
        TBANKA1.TextBox1.SelectAll()
    End Sub
    Private Sub TBANKA2_xEYAZ_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles TBANKA2.xEYAZ_MouseDown
        TBANKA2.TextBox1.SelectAll()
    End Sub
    Private Sub TBANKA3_xEYAZ_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles TBANKA3.xEYAZ_MouseDown
        TBANKA3.TextBox1.SelectAll()
    End Sub
    Private Sub TPuan_xEYAZ_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles TPuan.xEYAZ_MouseDown
        TPuan.TextBox1.SelectAll()
    End Sub
    Private Sub TACIK1_xEYAZ_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles TACIK1.xEYAZ_MouseDown
        TACIK1.TextBox1.SelectAll()
    End Sub

    Private Sub TISK1_xEYAZ_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles TISK1.xEYAZ_MouseDown
        TISK1.TextBox1.SelectAll()
    End Sub

    ''' <summary>
    ''' The select-all is done again on MouseUp, because the click's own caret placement can clear
    ''' the selection made on MouseDown.
    ''' </summary>
    Private Sub TKASA1_xEYAZ_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles TKASA1.xEYAZ_MouseUp
        TKASA1.TextBox1.SelectAll()
    End Sub
    Private Sub TBANKA1_xEYAZ_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles TBANKA1.xEYAZ_MouseUp
        TBANKA1.TextBox1.SelectAll()
    End Sub
    Private Sub TBANKA2_xEYAZ_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles TBANKA2.xEYAZ_MouseUp
        TBANKA2.TextBox1.SelectAll()
    End Sub
    Private Sub TBANKA3_xEYAZ_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles TBANKA3.xEYAZ_MouseUp
        TBANKA3.TextBox1.SelectAll()
    End Sub
    Private Sub TPuan_xEYAZ_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles TPuan.xEYAZ_MouseUp
        TPuan.TextBox1.SelectAll()
    End Sub
    Private Sub TACIK1_xEYAZ_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles TACIK1.xEYAZ_MouseUp
        TACIK1.TextBox1.SelectAll()
    End Sub

    Private Sub TISK1_xEYAZ_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles TISK1.xEYAZ_MouseUp
        TISK1.TextBox1.SelectAll()
    End Sub

    ''' <summary>
    ''' Any edit to any of the seven payment fields calls HESAPLA, so it runs on every keystroke and
    ''' also when code sets the text, as SimpleButton3 does for TPuan.
    ''' </summary>
    Private Sub TKASA1_xEYAZ_TextChanged(sender As Object, e As System.EventArgs) Handles TKASA1.xEYAZ_TextChanged
        HESAPLA()
    End Sub
    Private Sub TBANKA1_xEYAZ_TextChanged(sender As Object, e As System.EventArgs) Handles TBANKA1.xEYAZ_TextChanged
        HESAPLA()
    End Sub
    Private Sub TBANKA2_xEYAZ_TextChanged(sender As Object, e As System.EventArgs) Handles TBANKA2.xEYAZ_TextChanged
        HESAPLA()
    End Sub
    Private Sub TBANKA3_xEYAZ_TextChanged(sender As Object, e As System.EventArgs) Handles TBANKA3.xEYAZ_TextChanged
        HESAPLA()
    End Sub
    Private Sub TPuan_xEYAZ_TextChanged(sender As Object, e As System.EventArgs) Handles TPuan.xEYAZ_TextChanged
        HESAPLA()
    End Sub
    Private Sub TACIK1_xEYAZ_TextChanged(sender As Object, e As System.EventArgs) Handles TACIK1.xEYAZ_TextChanged
        HESAPLA()
    End Sub

    Private Sub TISK1_xEYAZ_TextChanged(sender As Object, e As System.EventArgs) Handles TISK1.xEYAZ_TextChanged
        HESAPLA()
    End Sub
End Class
