' Builds and prints one document report, and handles a button whose action depends on the form's
' SON value. Grafik_Yazdir assembles a single SQL query that joins a header row with its line
' rows, customer, stock and two warehouse rows, all picked by the id in LBL_FATID. It loads the
' result into two DataTables, hands both to an FR_Goster form together with a report file name,
' and then calls FARE(Me, False). SimpleButton1_Click either resets and shows the totals panel or
' closes the form.
Imports EYAZDLL
Imports eyaz.eyazdll4
Imports EYAZDLL3
Imports DevExpress
Imports DevExpress.XtraEditors
Partial Public Class Tahsilat2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills one query result from the header, its lines and related tables, opens it through
    ''' FR_Goster with r_fat_sat_10.frx, and calls FARE(Me, False) after the try block, whether or
    ''' not showing the report threw.
    ''' </summary>
    Private Sub Grafik_Yazdir()

        Dim V As New DataTable
        Dim V3 As New DataTable
        Dim print As String = ""

        print = ""
        ' Table names are built by prefixing: stkhmas and maxid take KUL.tper; cari, stok and
        ' ambar take KUL.tfrm; tbl_fatklm is used with no prefix. Every fragment starts with a
        ' space so the appended pieces do not run together.
        print = "SELECT " & KUL.tper & "stkhmas.a_gc, "
        print = print & " " & KUL.tper & "stkhmas.a_tur, "
        print = print & " " & KUL.tper & "stkhmas.a_id, "
        ' e_adi comes from the maxid row whose a_id equals the header's a_tur, per the join
        ' further down.
        print = print & " " & KUL.tper & "maxid.a_adi AS e_adi, "
        print = print & " " & KUL.tper & "stkhmas.a_kod AS e_kodu, "
        print = print & " " & KUL.tper & "stkhmas.a_bno AS e_belgeno, "
        print = print & " " & KUL.tper & "stkhmas.a_ack AS e_aciklama,"
        print = print & " " & KUL.tper & "stkhmas.a_tarih AS e_tarih, "
        print = print & " " & KUL.tper & "stkhmas.a_giskonto AS e_genelisk,"
        print = print & " " & KUL.tper & "stkhmas.a_isktop AS e_satisktop, "
        print = print & " " & KUL.tper & "stkhmas.a_kdvtop AS e_satkdvtop, "
        print = print & " " & KUL.tper & "stkhmas.a_tuttop AS e_sattuttop, "
        print = print & " " & KUL.tper & "stkhmas.a_otvtop AS e_otvtoplam, "
        print = print & " " & KUL.tfrm & "cari.a_kod AS m_kodu, "
        print = print & " " & KUL.tper & "stkhmas.a_fcari, "
        print = print & " " & KUL.tper & "stkhmas.a_fadres1, "
        print = print & " " & KUL.tper & "stkhmas.a_fadres2, "
        print = print & " " & KUL.tper & "stkhmas.a_fvno, "
        print = print & " " & KUL.tper & "stkhmas.a_fvda,"
        print = print & " " & KUL.tfrm & "cari.a_adi AS m_adi, "
        print = print & " " & KUL.tfrm & "cari.a_aadi AS m_altedi, "
        print = print & " " & KUL.tfrm & "cari.a_ilgili AS m_ilgili, "
        print = print & " " & KUL.tfrm & "cari.a_unvan1 AS m_unvan1, "
        print = print & " " & KUL.tfrm & "cari.a_unvan2 AS m_unvan2, "
        print = print & " " & KUL.tfrm & "cari.a_fadres1 AS m_fadres1, "
        print = print & " " & KUL.tfrm & "cari.a_fadres2 AS m_fadres2, "
        print = print & " " & KUL.tfrm & "cari.a_fadres3 AS m_fadres3, "
        print = print & " " & KUL.tfrm & "cari.a_ftel AS m_ftel, "
        print = print & " " & KUL.tfrm & "cari.a_ffax AS m_ffax, "
        print = print & " " & KUL.tfrm & "cari.a_fgsm AS m_fgsm, "
        print = print & " " & KUL.tfrm & "cari.a_fsehir AS m_fsehir, "
        print = print & " " & KUL.tfrm & "cari.a_femail AS m_femail, "
        print = print & " " & KUL.tfrm & "cari.a_fweb AS m_fweb, "
        print = print & " " & KUL.tfrm & "cari.a_sadres1 AS m_sadres1, "
        print = print & " " & KUL.tfrm & "cari.a_sadres2 AS m_sadres2, "
        print = print & " " & KUL.tfrm & "cari.a_sadres3 AS m_sadres3, "
        print = print & " " & KUL.tfrm & "cari.a_stel AS m_stel, "
        print = print & " " & KUL.tfrm & "cari.a_sgsm AS m_sgsm, "
        print = print & " " & KUL.tfrm & "cari.a_ssehir AS m_ssehir, "
        print = print & " " & KUL.tfrm & "cari.a_semail AS m_semail, "
        print = print & " " & KUL.tfrm & "cari.a_sfax AS m_sfax, "
        print = print & " " & KUL.tfrm & "cari.a_sweb AS m_sweb, "
        print = print & " " & KUL.tfrm & "cari.a_vn AS m_verginosu, "
        print = print & " " & KUL.tfrm & "cari.a_vd AS m_vergidairesi, "
        print = print & " " & KUL.tfrm & "cari.a_ack AS m_aciklama, "
        print = print & " " & KUL.tfrm & "cari.a_barkod AS m_barkod, "
        print = print & " " & KUL.tfrm & "cari.a_bakiye AS m_bakiye, "
        print = print & " " & KUL.tfrm & "cari.a_bakiyetur AS m_bakiyetur, "
        print = print & " " & KUL.tfrm & "stok.a_kod AS s_kod, "
        print = print & " " & KUL.tfrm & "stok.a_adi AS s_adi, "
        print = print & " " & KUL.tfrm & "stok.a_aadi AS s_aadi, "
        print = print & " " & KUL.tfrm & "stok.a_birim AS s_birim, "
        ' Line-level columns from tbl_fatklm start here. Each header and customer column above
        ' repeats on every line row, because the query returns one row per joined line.
        print = print & " tbl_fatklm.a_mik AS sk_mik, "
        print = print & " tbl_fatklm.a_brmfiy AS sk_brmfiy, "
        print = print & " tbl_fatklm.a_kdv AS sk_kdvoran, "
        print = print & " tbl_fatklm.a_kdvtut AS sk_kdvtut, "
        print = print & " tbl_fatklm.a_isk AS sk_satiriskoran, "
        print = print & " tbl_fatklm.a_isk1 AS sk_satiriskoran2, "
        print = print & " tbl_fatklm.a_isk2 AS sk_satiriskoran3, "
        print = print & " tbl_fatklm.a_isk3 AS sk_satiriskoran4, "
        print = print & " tbl_fatklm.a_isk4 AS sk_satiriskoran5, "
        print = print & " tbl_fatklm.a_isk5 AS sk_satiriskoran6, "
        print = print & " tbl_fatklm.a_isktut AS sk_satirisktut, "
        print = print & " tbl_fatklm.a_tutar AS sk_satirtutari, "
        print = print & " " & KUL.tfrm & "stok.a_barkod AS s_barkod,"
        ' GETDATE() adds the database server's current date and time to every row as Tarih.
        print = print & " GETDATE() AS Tarih,"
        ' Quantity times unit price, e.g. a_mik 5 and a_brmfiy 20 give Tutar 100.
        print = print & " tbl_fatklm.a_mik * tbl_fatklm.a_brmfiy AS Tutar,"
        ' Header total minus header VAT, e.g. a_tuttop 1180 and a_kdvtop 180 give 1000.
        print = print & " " & KUL.tper & "stkhmas.a_tuttop  - " & KUL.tper & "stkhmas.a_kdvtop as Kdv_Haric_Toplam,"
        print = print & " tbl_fatklm.a_irsaliyeler, "
        print = print & " tbl_fatklm.a_irsaliyeler1, "
        print = print & " tbl_fatklm.a_irsaliyeler2, "
        print = print & " tbl_fatklm.a_irsaliyeler3, "
        print = print & " tbl_fatklm.a_irsaliyeler4,"
        print = print & " tbl_fatklm.a_slot1,"
        print = print & " tbl_fatklm.a_slot2,"
        print = print & " tbl_fatklm.a_slot3,"
        print = print & " tbl_fatklm.a_slot4,"
        print = print & " tbl_fatklm.a_slot5,"
        print = print & " " & KUL.tper & "stkhmas.a_vadetarihi AS e_vadetarih, "
        print = print & " " & KUL.tper & "stkhmas.a_irsaliye AS e_irsaliyeno, "
        print = print & " " & KUL.tper & "stkhmas.a_irsaliyetar,"
        print = print & " tbl_fatklm.a_ack AS sk_aciklama, "
        print = print & " tbl_fatklm.a_durum AS sk_durum, "
        print = print & " tbl_fatklm.a_atar AS sk_durumtarihi,"
        print = print & " " & KUL.tper & "stkhmas.a_kdvtevora As Tevkifat_Orani, "
        print = print & " " & KUL.tper & "stkhmas.a_kdvtevtut As Tevkifat_Tutari,"
        ' Header VAT plus the withholding amount, e.g. a_kdvtop 140 and a_kdvtevtut 40 give 180.
        print = print & " " & KUL.tper & "stkhmas.a_kdvtop + " & KUL.tper & "stkhmas.a_kdvtevtut As e_asilkdvtut,"
        ' Five rate, base and amount triples (a_ko, a_km, a_kt 1 to 5) are passed through
        ' unchanged, each under its own numbered alias.
        print = print & " tbl_fatklm.a_ko1 As KDV_ORAN1,"
        print = print & " tbl_fatklm.a_km1 As KDV_MATRAH1,"
        print = print & " tbl_fatklm.a_kt1 As KDV_TUTAR1,"
        print = print & " tbl_fatklm.a_ko2 As KDV_ORAN2,"
        print = print & " tbl_fatklm.a_km2 As KDV_MATRAH2,"
        print = print & " tbl_fatklm.a_kt2 As KDV_TUTAR2,"
        print = print & " tbl_fatklm.a_ko3 As KDV_ORAN3,"
        print = print & " tbl_fatklm.a_km3 As KDV_MATRAH3,"
        print = print & " tbl_fatklm.a_kt3 As KDV_TUTAR3,"
        print = print & " tbl_fatklm.a_ko4 As KDV_ORAN4,"
        print = print & " tbl_fatklm.a_km4 As KDV_MATRAH4,"
        print = print & " tbl_fatklm.a_kt4 As KDV_TUTAR4,"
        print = print & " tbl_fatklm.a_ko5 As KDV_ORAN5,"
        print = print & " tbl_fatklm.a_km5 As KDV_MATRAH5,"
        print = print & " tbl_fatklm.a_kt5 As KDV_TUTAR5,"
        print = print & " tbl_fatklm.a_aratoplam As Fatura_Ara_Toplam,"
        print = print & " tbl_fatklm.a_sbrm As Islem_Birimi, "
        print = print & " tbl_fatklm.a_sbrmcrp As Islem_Birim_Carpani, "
        print = print & " tbl_fatklm.a_sbrmmik As Islem_Birim_Miktari, "
        print = print & " tbl_fatklm.a_sbrmfiy As Islem_Birim_Fiyati,"
        ' Divides the unit price by (100 + line VAT rate) / 100, turning the rate into a
        ' multiplier that is taken back out of the price.
        print = print & " tbl_fatklm.a_brmfiy / ((100 + tbl_fatklm.a_kdv)/100) AS Kdv_Haric_BrmFiy, "
        ' NULLIF turns a zero quantity into NULL, so the division yields NULL for that row instead
        ' of a divide-by-zero error; otherwise e.g. a_tutar 500 and a_mik 5 give 100.
        print = print & " tbl_fatklm.a_tutar / NULLIF(tbl_fatklm.a_mik, 0)  AS Kdv_Haric_BrmFiy2, "
        print = print & " tbl_fatklm.a_tutar - tbl_fatklm.a_kdvtut As Kdv_Haric_SatirTutari,"
        print = print & " tbl_fatklm.a_tutar / NULLIF(tbl_fatklm.a_mik, 0)  AS Kdv_Haric_BrmFiy2,"
        print = print & " tbl_fatklm.a_otvy  AS Otv_Yuzde,"
        print = print & " tbl_fatklm.a_otvt  AS Otv_Tutar,"
        print = print & " tbl_fatklm.a_oivy  AS Oiv_Yuzde,"
        print = print & " tbl_fatklm.a_oivt  AS Oiv_Tutar,"
        print = print & " tbl_fatklm.a_fatfiyat  AS a_fatfiyat,"
        print = print & " tbl_fatklm.a_adr_adi, "
        print = print & " tbl_fatklm.a_adr_adres1 , "
        print = print & " tbl_fatklm.a_adr_adres2 , "
        print = print & " tbl_fatklm.a_adr_adres3 , "
        print = print & " tbl_fatklm.a_adr_tel , "
        print = print & " tbl_fatklm.a_adr_fax , "
        print = print & " tbl_fatklm.a_adr_gsm , "
        print = print & " tbl_fatklm.a_adr_pkod , "
        print = print & " tbl_fatklm.a_adr_ulke , "
        print = print & " tbl_fatklm.a_adr_ulkes , "
        print = print & " tbl_fatklm.a_adr_sehir , "
        print = print & " tbl_fatklm.a_adr_email , "
        print = print & " tbl_fatklm.a_adr_web  , "
        print = print & " tbl_fatklm.a_adr_vdaire , "
        print = print & " tbl_fatklm.a_adr_vnosu , "
        print = print & " tbl_fatklm.a_ambar_id, "
        ' ambar is joined twice: under its own name for the line's warehouse and as ambar_1 for
        ' the header's warehouse, so each a_adi gets a separate alias.
        print = print & " " & KUL.tfrm & "ambar.a_adi AS Satir_Depo_Adi, "
        print = print & " " & KUL.tfrm & "ambar_1.a_adi AS Fis_Depo_Adi"
        ' Every join is INNER, so a header row lacking a matching maxid, cari, line, stock or
        ' either warehouse row gives no result rows.
        print = print & " FROM  " & KUL.tper & "stkhmas INNER JOIN "
        print = print & " " & KUL.tper & "maxid ON " & KUL.tper & "stkhmas.a_tur = " & KUL.tper & "maxid.a_id INNER JOIN "
        print = print & " " & KUL.tfrm & "cari ON " & KUL.tper & "stkhmas.a_cari_id = " & KUL.tfrm & "cari.a_id INNER JOIN "
        ' Lines are matched to the header on all three of a_gc, a_tur and a_id.
        print = print & " tbl_fatklm ON " & KUL.tper & "stkhmas.a_gc = tbl_fatklm.a_gc AND " & KUL.tper & "stkhmas.a_tur = tbl_fatklm.a_tur AND "
        print = print & " " & KUL.tper & "stkhmas.a_id = tbl_fatklm.a_id INNER JOIN "
        print = print & " " & KUL.tfrm & "stok ON tbl_fatklm.a_stok_id = " & KUL.tfrm & "stok.a_id "
        print = print & " INNER JOIN " & KUL.tfrm & "ambar ON tbl_fatklm.a_ambar_id = " & KUL.tfrm & "ambar.a_id "
        print = print & " INNER JOIN " & KUL.tfrm & "ambar AS " & KUL.tfrm & "ambar_1 ON " & KUL.tper & "stkhmas.a_ambar_id = " & KUL.tfrm & "ambar_1.a_id"
        ' Val reads the leading number of LBL_FATID.Text, e.g. "42abc" gives 42, and text with no
        ' leading number gives 0. Only headers with a_tur 10 are selected.
        print = print & " WHERE     (" & KUL.tper & "stkhmas.a_tur = 10) AND (" & KUL.tper & "stkhmas.a_id = " & Val(LBL_FATID.Text) & ") "
        ' Sorting by a_sira keeps the lines in their stored order in the report.
        print = print & " ORDER BY tbl_fatklm.a_sira"


        ' Both tables are filled from the same SQL text and the same arguments, then passed as
        ' R_VERI and R_VERI1.
        V = SQL_TABLO(print, "VERI", True, True, True)
        V3 = SQL_TABLO(print, "VERI", True, True, True)

        ' Every R_ property is assigned before Show is called; R_SQL is set to an empty string and
        ' R_TUR to "DATA1".
        Dim FR1 As New FR_Goster
        FR1.R_TUR = "DATA1"
        FR1.R_DOSYA = "r_fat_sat_10.frx"
        FR1.R_VERI = V
        FR1.R_VERI1 = V3
        FR1.R_SQL = ""
        FR1.BringToFront()
        FR1.R_YAZDIR = True
        FR1.TopMost = False
        ' Any failure while showing the report is caught and shown to the user, so FARE(Me, False) below
        ' runs either way.
        Try
            FR1.Show()
            FR1.Dispose()
        Catch ex As Exception
            MKUTU("Hata : " & ex.Message, "T", "Hata")
        End Try

        ' Placed after the try block, so it runs on both the normal and the error path.
        FARE(Me, False)
    End Sub

    ''' <summary>
    ''' Acts only when SON is "ONAYLA" or "ONAYLA_TUM"; any other value leaves the form unchanged.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        If SON = "ONAYLA" Then
            ' Panelleri_Yukle runs first, so the four zero assignments below hold afterwards
            ' whatever it leaves in those fields.
            Panelleri_Yukle()
            ' Label25, both TextBox1 fields and LTOPLAM are set to "0" through the implicit
            ' conversion of 0 to Text.
            Label25.Text = 0
            TKASA1.TextBox1.Text = 0
            TBANKA1.TextBox1.Text = 0
            LTOPLAM.Text = 0
            ' Panel3 is brought to the front and made visible before focus is set, so ButMasaPan1
            ' gets focus.
            Panel3.BringToFront()
            Panel3.Visible = True
            ButMasaPan1.Focus()

        ElseIf SON = "ONAYLA_TUM" Then
            ' Closing ends the dialog; under Mono a hidden one would leave the other windows disabled.
            Me.Close()
        End If
    End Sub

End Class
