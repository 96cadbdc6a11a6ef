' Handles the payment confirmation button of an order-payment form. It checks that the entered
' cash and bank amounts exactly cover the amount due, then builds an invoice or receipt from the
' table's open order lines and approves it. It then posts cash and bank collection slips against
' that document, optionally sends it to a fiscal register, awards customer points, and moves each
' order line into the closed-lines table. Ids travel through control Tags: SMASA.Tag is the table,
' KASA1 and BANKA1 are the accounts, LCari_Hesap is the customer, and L_ANOSU holds the order
' number. A failed approval, collection slip or generic register receipt cancels the new document
' through FaturaIptalEt and exits. The form-level SON value tells the final step whether to reload
' the panels or close the form.
Imports eyaz
Imports eyaz.eyazdll4

Partial Public Class Tahsilat2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every early Exit Sub before Fatura_Ekle leaves the database untouched. Later exits happen
    ''' only after the document exists.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        Dim Tut As Double
        ' Both labels are compared as numbers after V_SIL and Val. If the due amount is 100 and
        ' the entered amount is 80, the message reports 20 TL still to collect. An overpayment is
        ' rejected by the inner check, so only an exact match goes on.
        If Val(V_SIL(Label25.Text)) - Val(V_SIL(LTOPLAM.Text)) > 0 Then
            MKUTU(CStr(Val(V_SIL(Label25.Text)) - Val(V_SIL(LTOPLAM.Text))) & " " & Sozlukde_Bul("TL Daha Tahsilat Yapılmalı.", L_LISAN), "T", Sozlukde_Bul("Uyarı", L_LISAN), F2)
            Exit Sub
        Else
            If Val(V_SIL(LTOPLAM.Text)) > Val(V_SIL(Label25.Text)) Then
                MKUTU("Tahsilat Borç Tutarından Büyük Olamaz.", "T", "Uyarı")
                Exit Sub
            End If
        End If


        ' A cash account is required only when the cash Tag and the cash amount are both nonzero.
        ' The same pairing decides below whether a cash slip is posted.
        If (Val(KASA1.Tag) <> 0 And TKASA1.D_Deger <> 0) Then
            If KASA1.Text = "" Then
                MKUTU("Lütfen Kasa Seçimi Yapınız.", "T", "Uyarı")
                KASA1.Focus()
                Exit Sub
            End If
        End If

        ' The bank side follows the same pairing rule as cash and matches the bank slip condition
        ' further down.
        If (Val(BANKA1.Tag) <> 0 And TBANKA1.D_Deger <> 0) Then
            If BANKA1.Text = "" Then
                BANKA1.Focus()
                MKUTU("Lütfen Kasa Seçimi Yapınız.", "T", "Uyarı")
                Exit Sub
            End If
        End If


        ' SON starts as ONAYLA and switches to ONAYLA_TUM once no lines of the order remain. That
        ' value picks the final screen action.
        SON = "ONAYLA"

        Dim i As Integer
        Dim sql As String = ""
        Dim TBL As New DataTable
        Dim cmk As Long = 0
        Dim cla As String = ""
        Dim adsnosu As Long = 0
        Dim subeid As Long = 0
        Dim depoid As Long = 0
        Dim DT As New DataTable
        Dim sonadid As Integer = 0
        Dim FATNO As String = ""

        If TISK1.D_Deger <> 0 Then
            Dim ORN As Double
            ' Turns the discount amount into a percentage of the total for line discount rate 1 on
            ' every line. For example, Label8 = 15 and LBL_Tutar = 150 give 10. When TISK1 is zero,
            ' Tut stays 0.
            ORN = Val(V_SIL(Label8.Text)) / (Val(V_SIL(LBL_Tutar.Text)) / 100) ' TOPLAM A GORE % Yİ BUL
            Tut = ORN
        End If

        Dim VRD As Integer = 0 ' VARDİYA ID
        ' VRD stays 0 when shift control is off. The value is written to the document header, the
        ' collection slips and every closed line.
        If Vardiya_Kontrol() = True Then
            VRD = Vardiya_Bul()
        End If

        sql = ""
        sql = "SELECT  a_fatkullan"
        sql = sql & " FROM " & KUL.tfrm & "men_tanim "
        sql = sql & " WHERE a_id = 1"
        ' DT holds a_fatkullan from settings row 1. A value of 1 turns on series-based document
        ' numbering further down.
        DT = SQL_TABLO(sql, "T")

        sql = ""
        ' Reads the open lines of this table and order number, sorted by sequence. The branch and
        ' warehouse for the header come from the first row. The warehouse is joined through the
        ' line's branch.
        sql = "SELECT        Adisyon.a_mid, Adisyon.a_sira, Adisyon.a_sid, Adisyon.a_mik, "
        sql = sql & " Adisyon.a_brf, Adisyon.a_tut, Adisyon.a_not,  tbl_user.a_perid, Adisyon.a_mutfakid, "
        sql = sql & " Masa.a_kod, Masa.a_adsnosu, Adisyon.a_subeid, Depo.a_id AS depoId"

        sql = sql & " FROM " & KUL.tfrm & "men_adisyong AS Adisyon INNER JOIN"
        sql = sql & " " & KUL.tfrm & "men_masa AS Masa ON Adisyon.a_mid = Masa.a_id LEFT OUTER JOIN"
        sql = sql & " " & KUL.tfrm & "ambar AS Depo ON Adisyon.a_subeid = Depo.a_subeid LEFT OUTER JOIN"
        sql = sql & " tbl_user ON Adisyon.a_userid = tbl_user.a_id"

        sql = sql & " WHERE(Adisyon.a_mid = " & Val(SMASA.Tag) & ")"
        sql = sql & " AND Adisyon.a_master_id = " & Val(L_ANOSU.Text) & " "
        sql = sql & " ORDER BY Adisyon.a_mid, Adisyon.a_sira"

        TBL = SQL_TABLO(sql, "T")

        cmk = NULN(TBL, 0, "a_cariid")
        cla = NULA(TBL, 0, "a_kod")
        adsnosu = NULN(TBL, 0, "a_adsnosu")

        ' The customer is the one chosen in LCari_Hesap.Tag. With none chosen, account 1 is used,
        ' and the point award below skips that account.
        cmk = Val(LCari_Hesap.Tag)

        If cmk = 0 Then cmk = 1

        subeid = NULN(TBL, 0, "a_subeid")
        depoid = NULN(TBL, 0, "depoId")

        ' Stops before anything is written when the branch has no warehouse.
        If depoid = 0 Then
            MKUTU("Hata : Şubeye ait depo tanımı yapılmamıştır", "T", "Uyarı")
            Exit Sub
        End If

        Dim Trhedef As Long = 0
        ' R_Fat gives document type 10 and R_Fis gives 70. With neither checked it stays 0. The
        ' type drives numbering, line pricing and most later calls.
        If R_Fat.Checked = True Then
            Trhedef = 10
        ElseIf R_Fis.Checked = True Then
            Trhedef = 70
        End If

        '---Başlık Bilgileri
        Dim EV As New X_Fatura
        Dim VD As New X_Fatura.Veri_Detay

        Dim efatvarmi As Integer
        Dim efsira As String = ""

        efatvarmi = EFatura_Kontrol(TTAR.TARIH, cmk, "FATURA")
        EV.Fatura_Baslik.Fatura_Turu = Trhedef
        EV.Fatura_Baslik.Acik_Kapali = "A"
        ' The header description is MusteriBarkod when set. Otherwise it is the table code plus
        ' the order number.
        If MusteriBarkod <> "" Then
            EV.Fatura_Baslik.Aciklaması = MusteriBarkod
        Else
            EV.Fatura_Baslik.Aciklaması = cla & " Nolu masanın " & Val(L_ANOSU.Text) & " Nolu adisyonudur"
        End If


        EV.Fatura_Baslik.Adres_Id = 0

        ' A register sale numbers the document "H:" plus the order number. Otherwise, with
        ' a_fatkullan = 1, a number is drawn from the e-invoice series when EFatura_Kontrol is
        ' nonzero, or from the standard series.
        If CHB_Yazarkasa.Checked = True Then
            EV.Fatura_Baslik.Belge_Nosu = "H:" & L_ANOSU.Text
        Else
            If NULN(DT, 0, "a_fatkullan") = 1 Then

                If EFatura_Kontrol(TTAR.TARIH, cmk, "FATURA") <> 0 Then
                    FATNO = X_Belge_No_EFatura(Trhedef, NULN(DT, 0, "a_fatkullan"))
                Else
                    FATNO = X_Belge_No(Trhedef)
                End If

            End If

            ' After a series number is used, X_Belge_No_Duzelt is called with the same type and
            ' e-invoice result. Without a series number, the fallback counts existing "N:"
            ' documents for the order. Order 57 with two earlier matches gives "N:57-3".
            If FATNO <> "" Then
                EV.Fatura_Baslik.Belge_Nosu = FATNO
                X_Belge_No_Duzelt(Trhedef, EFatura_Kontrol(TTAR.TARIH, cmk, "FATURA"))
            Else
                sql = ""
                sql = "SELECT COUNT(a_id)+1 as EB FROM " & KUL.tper & "stkcmas WHERE a_bno LIKE 'N:" & L_ANOSU.Text & "%'"
                Dim EBDT As DataTable = SQL_TABLO(sql, "T")
                EV.Fatura_Baslik.Belge_Nosu = "N:" & L_ANOSU.Text & "-" & NULN(EBDT, 0, "EB")
            End If
        End If


        ' The transaction number is set equal to the document number.
        EV.Fatura_Baslik.Islem_Nosu = EV.Fatura_Baslik.Belge_Nosu
        EV.Fatura_Baslik.Cari_Id = cmk

        EV.Fatura_Baslik.Cikti_Turu = "E"
        EV.Fatura_Baslik.Depo_Id = depoid
        EV.Fatura_Baslik.Depo_Id_Ters = 0

        EV.Fatura_Baslik.Doviz_Id = 0
        EV.Fatura_Baslik.Doviz_Kuru = 1
        EV.Fatura_Baslik.Fatura_Baglantisi = 0

        EV.Fatura_Baslik.Fatura_Cari_Adi = ""
        EV.Fatura_Baslik.Fatura_Cari_AdresSat1 = ""
        EV.Fatura_Baslik.Fatura_Cari_AdresSat2 = ""
        EV.Fatura_Baslik.Fatura_Cari_VergiDairesi = ""
        EV.Fatura_Baslik.Fatura_Cari_VergiNo = ""

        EV.Fatura_Baslik.Fatura_Grup_Turu = 0

        EV.Fatura_Baslik.Fiyat_Listesi_Id = 0
        EV.Fatura_Baslik.Genel_Iskontosu = 0
        EV.Fatura_Baslik.Irsaliye_Nosu = ""
        ' The waybill date, document date and due date all use the form date TTAR.TARIH.
        EV.Fatura_Baslik.Irsaliye_Tarihi = TTAR.TARIH
        EV.Fatura_Baslik.Islem_Yeri = "FATURA"
        EV.Fatura_Baslik.Islem_Yeri_Id = 0
        EV.Fatura_Baslik.Islem_Yeri_Tur = Trhedef

        EV.Fatura_Baslik.Kapama_Taksit_Sayisi = 0
        EV.Fatura_Baslik.Kapama_Turu = 1
        EV.Fatura_Baslik.Kapama_Yeri = 0

        EV.Fatura_Baslik.Kdv_Tevkifat_Orani = 0
        EV.Fatura_Baslik.Komisyon_Tutari = 0
        EV.Fatura_Baslik.Ozel_Iletisim_Vergi_Orani = 0
        EV.Fatura_Baslik.Komisyon_Tutari = 0
        EV.Fatura_Baslik.Personel_Id = 0

        EV.Fatura_Baslik.Puan_Kapama_Taksit_Sayisi = 0
        EV.Fatura_Baslik.Puan_Kapama_Turu = 0
        EV.Fatura_Baslik.Puan_Kapama_Yeri = 0
        EV.Fatura_Baslik.Siparis_Nosu = ""
        EV.Fatura_Baslik.Sube_Id = subeid

        EV.Fatura_Baslik.Tarihi = TTAR.TARIH
        EV.Fatura_Baslik.Vade_Tarihi = TTAR.TARIH

        EV.Fatura_Baslik.Vardiya_Id = VRD
        EV.Fatura_Baslik.RiskLimit_Kontrol = 1
        ' Each line's warehouse comes from its kitchen's a_depo and falls back to 1 when that is
        ' 0, so it can differ from the header warehouse. Lines whose stock STK.BUL cannot find are
        ' left off the document.
        For i = 0 To TBL.Rows.Count - 1
            depoid = Val(VT_BILGI(KUL.tfrm & "men_mutfak", "a_id", "a_depo", NULN(TBL, i, "a_mutfakid")))
            If depoid = 0 Then depoid = 1
            Dim STK As New STOK_BILGI
            If STK.BUL(NULN(TBL, i, "a_sid")) = True Then
                Dim PFIYAT As Double = NULD(TBL, i, "a_brf")
                If Trhedef = 10 Then
                    PFIYAT = NULD(TBL, i, "a_brf")
                End If
                ' For type 70 the stored price is treated as VAT-inclusive and the VAT is divided
                ' out. A price of 118 at an 18 rate gives 100. Type 10 keeps the stored price.
                If Trhedef = 70 Then
                    PFIYAT = NULD(TBL, i, "a_brf") / (1 + STK.SKART.S08_sakdvor / 100)
                End If
                VD = New X_Fatura.Veri_Detay
                VD.Depo_Id = depoid
                VD.Fatura_Cikti = "E"
                VD.Fatura_Fiyat = PFIYAT
                VD.Masref_Merkezi = 0
                VD.Masref_Yeri = 0
                VD.Satir_Aciklamasi = STK.SKART.S02_adi
                VD.Satir_Doviz_Id = 0
                VD.Satir_Doviz_Kuru = 1


                VD.Satir_Durum_Tarihi = TTAR.TARIH
                VD.Satir_Durumu = ""

                VD.Satir_Genel_İskonto_Orani = 0
                VD.Satir_Genel_İskonto_Tutari = 0
                ' The same rate Tut goes on every line, which spreads the single discount amount
                ' evenly across the document.
                VD.Satir_Iskonto_1_Oran = Tut
                VD.Satir_Iskonto_2_Oran = 0
                VD.Satir_Iskonto_3_Oran = 0
                VD.Satir_Iskonto_4_Oran = 0
                VD.Satir_Iskonto_5_Oran = 0
                VD.Satir_Iskonto_6_Oran = 0
                VD.Satir_Islem_Birim_Fiyati = PFIYAT
                VD.Satir_Islem_Birim_Miktari = NULD(TBL, i, "a_mik")
                VD.Satir_Islem_Birimi = STK.SKART.S03_birim
                VD.Satir_Kdv_Orani = STK.SKART.S08_sakdvor
                VD.Satir_Ozel_Iletisim_Vergi_Orani = 0
                VD.Satir_Ozel_Tuketim_Vergisi_Orani = 0
                VD.Satir_Personel_Id = NULN(TBL, i, "a_perid")
                VD.Stok_Id = NULN(TBL, i, "a_sid")
                VD.Siparis_Turu = 0
                VD.Siparis_Id = 0
                VD.Siparis_Sira = 0
                EV.Fatura_Satir_Ekle(VD)
            End If
        Next
        ' Fatura_Ekle returns the new document id. An id of 0 means the save failed, the reason is
        ' in EV.Hata_text, and nothing else has been posted.
        LBL_FATID.Text = EV.Fatura_Ekle
        'fAtura Kayıt

        If Val(LBL_FATID.Text) = 0 Then
            MKUTU("Hata : " & EV.Hata_text, "T", "Uyarı")
            Exit Sub
        End If

        ' An unapproved document is cancelled so that no draft stays behind.
        If EV.Fatura_Onayla() = False Then
            FaturaIptalEt(Trhedef, Val(LBL_FATID.Text))
            MKUTU("Hata : Fatura Onaylanamadı", "T", "Uyarı")
            Exit Sub
        End If

        Dim sonuc As Boolean

        ' The cash slip uses kind 29 and the bank slip uses kind 65. Both get the document, order,
        ' customer, branch and shift. A failure cancels the document.
        If (Val(KASA1.Tag) <> 0 And TKASA1.D_Deger <> 0) Then
            sonuc = TahsilatIsle(Trhedef, Val(LBL_FATID.Text), Val(L_ANOSU.Text), cmk, Val(KASA1.Tag), TKASA1.D_Deger(), 29, subeid, VRD)
            If sonuc = False Then
                FaturaIptalEt(Trhedef, Val(LBL_FATID.Text))
                MKUTU("Hata : Kasa Tahsilat Fişi Eklenemedi", "T", "Uyarı")
                Exit Sub
            End If
        End If
        '----- BANKA
        If (Val(BANKA1.Tag) <> 0 And TBANKA1.D_Deger <> 0) Then
            sonuc = TahsilatIsle(Trhedef, Val(LBL_FATID.Text), Val(L_ANOSU.Text), cmk, Val(BANKA1.Tag), TBANKA1.D_Deger(), 65, subeid, VRD)
            If sonuc = False Then
                FaturaIptalEt(Trhedef, Val(LBL_FATID.Text))
                MKUTU("Hata : Banka Tahsilat Fişi Eklenemedi", "T", "Uyarı")
                Exit Sub
            End If
        End If
        'TAHSİLAT
        If SERI_KASA = True And CHB_Yazarkasa.Checked = True Then

            Select Case SERI_KASA_TUR
                Case "Yok"
                Case "BARKOD"
                    Hugine_Yolla(Trhedef, Val(LBL_FATID.Text))
                Case "KDV"
                    SeriKasaYazdir(Trhedef, Val(LBL_FATID.Text))
                Case "SPEEDY"
                    Speedy_Yolla(Trhedef, Val(LBL_FATID.Text))
                ' Any other SERI_KASA_TUR value is passed as the register code to
                ' YazarKasa.KasaIslem. If FisKes returns False, the document is cancelled.
                Case Else
                    Dim KASAFIS As New YazarKasa.KasaIslem
                    KASAFIS.SQL = B_SQL
                    KASAFIS.tfrm = KUL.tfrm
                    KASAFIS.tper = KUL.tper
                    KASAFIS.Tur = Trhedef
                    KASAFIS.Id = Val(LBL_FATID.Text)
                    KASAFIS.FisTur = False
                    KASAFIS.KasaKod = SERI_KASA_TUR
                    KASAFIS.Puan = 0
                    If KASAFIS.FisKes = False Then
                        FaturaIptalEt(Trhedef, Val(LBL_FATID.Text))
                        Exit Sub
                    End If
            End Select
        End If

        Dim TPUAN As Double = 0

        ' Points are awarded only for a chosen customer with PUAN on, and they are based on the
        ' total of the closed lines in LBL_Tutar.
        If cmk <> 1 Then
            If PUAN = True Then
                TPUAN = Puan_Hesapla(Trhedef, Val(LBL_FATID.Text))
                PUAN_KAYIT(1, 1, Trhedef, Val(LBL_FATID.Text), cmk, TTAR.TARIH, Val(V_SIL(LBL_Tutar.Text)), TPUAN, PPUAN)
            End If
        End If
        Dim adsid As Integer = 0
        Dim acikmi As Integer = 0


        sql = ""
        sql = "SELECT MAX(a_adid) AS ads"
        sql = sql & " FROM " & KUL.tfrm & "men_adskapat"
        ' The new closed-order id is MAX(a_adid)+1 on the B_SQL connection, so a maximum of 41
        ' gives 42. All lines of this payment share that id, and EKSira numbers them 1, 2 and so
        ' on.
        Dim tad As DataTable = SQL_TABLO(B_SQL, sql, "T")
        adsid = NULN(tad, 0, "ads") + 1
        Dim EKSira As Integer = 1

        If CheckBox2.Checked = True Then Adisyon_Bas(Val(SMASA.Tag))

        ' Runs while the open lines still exist in men_adisyong, because the loop below deletes
        ' them.
        uretim_emri(Val(SMASA.Tag), Val(L_ANOSU.Text), "men_adisyong")

        ' Each line is copied with INSERT ... SELECT. The copy adds the closing date, time and
        ' user, the XL_Kapanan status, the document type and id, the order's a_adsnosu and the
        ' shift. The delete runs only when the insert succeeds, so a failed copy leaves that line
        ' open.
        For i = 0 To TBL.Rows.Count - 1
            sql = ""
            sql = "INSERT INTO " & KUL.tfrm & "men_adskapat"
            sql = sql & " (a_adid, a_adsira, a_adno, a_cid, a_mid, a_sira, a_sid, a_mik, a_brf, a_tut, a_tarih, a_saat, a_userid, a_not, "
            sql = sql & " a_subeid, a_mutfakid, a_satdurum,"

            sql = sql & " a_mtarih, a_msaat, a_muserid,"
            sql = sql & " a_ttarih, a_tsaat, a_tuserid,"
            sql = sql & " a_starih, a_ssaat, a_suserid,"
            sql = sql & " a_ktarih, a_ksaat, a_kuserid,"
            sql = sql & " a_durum, a_yer, a_svkperid, a_iskoran, a_isktutar, a_master_id, a_mali,"
            sql = sql & " a_fattur, a_fatid, a_adsnosu, a_var_id"
            sql = sql & " )"

            sql = sql & " SELECT " & CStr(adsid) & " AS adid, " & CStr(EKSira) & " AS adsira, '" & CStr(adsid) & " - " & CStr(1) & "' AS adno, " & cmk & " AS cid, a_mid, a_sira AS sira, a_sid, a_mik, a_brf, a_tut, a_tarih, a_saat, a_userid, a_not, "
            sql = sql & " a_subeid, a_mutfakid, a_satdurum, "

            sql = sql & " a_mtarih, a_msaat, a_muserid,"
            sql = sql & " a_ttarih, a_tsaat, a_tuserid,"
            sql = sql & " a_starih, a_ssaat, a_suserid,"

            sql = sql & " '" & TTAR.TR2UK(TTAR.TARIH) & "' As a_ktarih, '" & TTAR.TR2UK(TTAR.TARIH) & " " & TTAR.SAAT & "' As a_ksaat, " & Val(KUL.KOD) & " As a_kuserid,"

            sql = sql & " '" & XL_Kapanan & "' As a_durum, a_yer, a_svkperid, a_iskoran, a_isktutar, a_master_id, a_mali,"
            sql = sql & " " & Trhedef & " as a_fattur, " & Val(LBL_FATID.Text) & " as a_fatid," & adsnosu & " as a_adsnosu , " & VRD & " as a_var_id"
            sql = sql & " FROM " & KUL.tfrm & "men_adisyong"
            sql = sql & " WHERE(a_mid = " & Val(SMASA.Tag) & ") AND (a_sira = " & NULN(TBL, i, "a_sira") & ") AND a_master_id = " & Val(L_ANOSU.Text) & " "
            If SQL_KOS(sql) = True Then

                sql = ""
                sql = "DELETE FROM " & KUL.tfrm & "men_adisyong"
                sql = sql & " WHERE(a_mid = " & Val(SMASA.Tag) & ") AND (a_sira = " & NULN(TBL, i, "a_sira") & ") AND a_master_id = " & Val(L_ANOSU.Text) & " "
                SQL_KOS(sql)
            End If
            EKSira = EKSira + 1
        Next

        sql = ""
        sql = "SELECT a_master_id "
        sql = sql & " FROM " & KUL.tfrm & "men_adisyon"
        sql = sql & " WHERE(a_mid = " & Val(SMASA.Tag) & ")  AND a_master_id = " & Val(L_ANOSU.Text) & " "
        ' Looks in men_adisyon for rows still left on this order. When none remain, the table is
        ' marked empty, reset to one guest and no customer, and SON becomes ONAYLA_TUM.
        TBL = SQL_TABLO(sql, "T")
        If TBL.Rows.Count = 0 Then

            sql = "Update " & KUL.tfrm & "men_masa"
            sql = sql & " SET "
            sql = sql & " a_durum = '" & XL_BOS & "', "
            sql = sql & " a_adsbas = 0, "
            sql = sql & " a_kisisay = " & 1 & ", "
            sql = sql & " a_cariid  = " & 0 & " "
            sql = sql & " WHERE(a_id = " & Val(SMASA.Tag) & ")"
            SQL_KOS(sql, False)

            sql = ""
            sql = "SELECT a_amid, a_ymid"
            sql = sql & " FROM " & KUL.tfrm & "men_masbir"
            sql = sql & " WHERE a_amid = " & Val(SMASA.Tag) & ""
            sql = sql & " AND a_ymid <> " & Val(SMASA.Tag) & ""
            TBL = SQL_TABLO(sql, "T")
            ' Tables merged under this one in men_masbir are also marked empty, their order link
            ' is cleared, and then the merge rows are deleted.
            For i = 0 To TBL.Rows.Count - 1
                sql = "Update " & KUL.tfrm & "men_masa"
                sql = sql & " SET a_durum = '" & XL_BOS & "'"
                sql = sql & " , a_adsbas = 0 "
                sql = sql & " , a_acsaat = '" & TTAR.TR2UK(TTAR.TARIH) & " " & Now.ToShortTimeString & "'"
                sql = sql & " , a_adsnosu = " & 0 & ""
                sql = sql & " WHERE(a_id = " & NULN(TBL, i, "a_ymid") & ")"
                SQL_KOS(sql, False)
            Next
            sql = ""
            sql = "DELETE "
            sql = sql & " FROM " & KUL.tfrm & "men_masbir"
            sql = sql & " WHERE a_amid = " & Val(SMASA.Tag) & ""
            SQL_KOS(sql, False)

            sql = "Update " & KUL.tfrm & "men_adisyonmas"
            sql = sql & " SET "

            ' Sets status 1 on the order master row whose id is the order number.
            sql = sql & " a_durum = 1 "
            sql = sql & " WHERE(a_id = " & Val(L_ANOSU.Text) & ")"
            SQL_KOS(sql, False)

            SON = "ONAYLA_TUM"
        End If

        Dim acikfis As Integer = 0
        ' The a_fatyaz setting is read only when the register checkbox is off. Otherwise acikfis
        ' stays 0.
        If CHB_Yazarkasa.Checked = False Then
            sql = ""
            sql = "SELECT a_fatyaz "
            sql = sql & " FROM " & KUL.tfrm & "men_tanim "
            TBL = SQL_TABLO(sql, "FTY")
            acikfis = NULN(TBL, 0, "a_fatyaz")
        End If

        If SON = "ONAYLA" Then
            ' With lines still open and a_fatyaz at 0, the panels reload, the amount fields reset
            ' to 0 and focus returns to the table panel without showing the print view.
            If NULN(TBL, 0, "a_fatyaz") = 0 Then

                Panelleri_Yukle()
                Label25.Text = 0
                TKASA1.TextBox1.Text = 0
                TBANKA1.TextBox1.Text = 0
                LTOPLAM.Text = 0
                ButMasaPan1.Focus()
                Exit Sub

            End If
            FaturaYaz_Goster()
        Else
            ' When the whole order is closed, the form closes unless invoice printing is set.
            If acikfis = 0 Then
                Me.Close()
            Else
                FaturaYaz_Goster()
            End If

        End If

    End Sub


End Class
