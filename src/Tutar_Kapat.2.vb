' Closes an open adisyon for the masa in SMASA.Tag and turns it into a stock document, then moves
' its lines to the closed-lines table. Button1_Click runs everything in one pass. It first checks
' that the collected total equals the amount due and that each used cash or bank field has an
' account chosen. It then builds and saves the document from the adisyon lines and approves it.
' Payments, points and the optional cash-register output follow, because they need the saved
' document id. A failure at any of these steps stops the run, after the document is deleted or
' cancelled. Only then are the lines archived, the masa and any merged masas freed, and the
' adisyon master marked closed.
Imports eyaz
Imports eyaz.eyazdll4
Imports YazarKasa
Partial Public Class Tutar_Kapat
  Inherits System.Windows.Forms.Form

  Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
    Dim L_Iskonto_Tutar As Double
    ' Label25 holds the amount due and LTOPLAM the amount collected. A positive gap means money is
    ' still missing, and the message shows the gap: for example 100 due and 80 collected gives "20
    ' TL…".
    If Val(V_SIL(Label25.Text)) - Val(V_SIL(LTOPLAM.Text)) > 0 Then
      MKUTU(Val(V_SIL(Label25.Text)) - Val(V_SIL(LTOPLAM.Text)) & " " & Sozlukde_Bul("TL Daha Tahsilat Yapılmalı.", L_LISAN), "T", Sozlukde_Bul("Uyarı", L_LISAN), F2)
      Exit Sub
    End If

    ' Together with the check above, this allows closing only when the collected amount equals the
    ' amount due exactly.
    If Val(V_SIL(LTOPLAM.Text)) > Val(V_SIL(Label25.Text)) Then
      MKUTU("Tahsilat Borç Tutarından Büyük Olamaz.", "T", "Uyarı")
      Exit Sub
    End If

    ' A cash or bank source is checked only when both its Tag and its amount are nonzero. When
    ' both are set but no account name is shown, the user must pick one before anything is
    ' written.
    If Val(KASA1.Tag) <> 0 And TKASA1.D_Deger <> 0 Then
      If KASA1.Text = "" Then
        MKUTU("Lütfen Kasa Seçimi Yapınız.", "T", "Uyarı")
        KASA1.Focus()
        Exit Sub
      End If
    End If
    If Val(BANKA1.Tag) <> 0 And TBANKA1.D_Deger <> 0 Then
      If BANKA1.Text = "" Then
        BANKA1.Focus()
        MKUTU("Lütfen Banka Seçimi Yapınız.", "T", "Uyarı")
        Exit Sub
      End If
    End If
    If Val(BANKA2.Tag) <> 0 And TBANKA2.D_Deger <> 0 Then
      If BANKA2.Text = "" Then
        MKUTU("Lütfen Banka Seçimi Yapınız.", "T", "Uyarı")
        BANKA2.Focus()
        Exit Sub
      End If
    End If
    If Val(BANKA3.Tag) <> 0 And TBANKA3.D_Deger <> 0 Then
      If BANKA3.Text = "" Then
        MKUTU("Lütfen Banka Seçimi Yapınız.", "T", "Uyarı")
        BANKA3.Focus()
        Exit Sub
      End If
    End If

    Dim VARDIVA_ID As Integer = 0
    Dim SRG As String = ""
    Dim DetTBL As New DataTable
    Dim G_CARIID As Long = 0
    Dim G_CARIKOD As String = ""
    Dim G_ADSNO As Long = 0
    Dim SUBEID As Long = 0
    Dim DEFDEPO As Long = 0
    Dim I As Integer = 0
    Dim EFTURU As String = "0"
    ' Runs only when a discount value was entered. RadioButton1 turns an amount into a percentage
    ' of Label1: 15 off a total of 300 gives 15 / 3 = 5. RadioButton2 uses the value as it is.
    ' RadioButton3 expresses Label8 as a percentage of Label1 in the same way.
    If TISK1.D_Deger <> 0 Then
      If RadioButton1.Checked = True Then L_Iskonto_Tutar = (TISK1.D_Deger) / (Val(V_SIL(Label1.Text)) / 100)
      If RadioButton2.Checked = True Then L_Iskonto_Tutar = (TISK1.D_Deger)
      If RadioButton3.Checked = True Then L_Iskonto_Tutar = (Val(V_SIL(Label8.Text))) / (Val(V_SIL(Label1.Text)) / 100)
      ' The existing discount for this masa and adisyon is cleared before the new one is created.
      Iskonto_Temizle(Val(SMASA.Tag), "Adisyon", Val(L_ANOSU.Text))
      Iskonto_Olustur(Val(SMASA.Tag), L_Iskonto_Tutar, "Adisyon", Val(L_ANOSU.Text))
    End If
    ' The shift id stays 0 unless shift control is on; it is later written to the document header
    ' and the archived lines.
    If Genel.Vardiya_Kontrol = True Then
      VARDIVA_ID = Genel.Vardiya_Bul
    End If
    SRG = ""
    ' Row 1 of men_tanim gives two switches: a_fatkullan controls document numbering below, and
    ' a_fatyaz controls whether the print panel is shown at the end.
    SRG = "SELECT  a_fatkullan , a_fatyaz"
    SRG = SRG & " FROM " & KUL.tfrm & "men_tanim "
    SRG = SRG & " WHERE a_id = 1"
    Dim SRGTBL = SQL_TABLO(SRG, "T")
    SRG = ""
    ' Loads every line of this adisyon, ordered by a_sira, together with the masa code, the branch
    ' depot, and the personnel id of the user who entered the line. The header values below come
    ' from the first row only.
    SRG = "SELECT        Adisyon.a_mid, Adisyon.a_sira, Adisyon.a_sid, Adisyon.a_mik, "
    SRG = SRG & " Adisyon.a_brf, Adisyon.a_tut, Adisyon.a_not,  tbl_user.a_perid, Adisyon.a_mutfakid, "
    SRG = SRG & " Masa.a_kod, Masa.a_adsnosu, Adisyon.a_subeid, Depo.a_id AS depoId"
    SRG = SRG & " FROM " & KUL.tfrm & "men_adisyon AS Adisyon LEFT OUTER JOIN"
    SRG = SRG & " " & KUL.tfrm & "men_masa AS Masa ON Adisyon.a_mid = Masa.a_id LEFT OUTER JOIN"
    SRG = SRG & " " & KUL.tfrm & "ambar AS Depo ON Adisyon.a_subeid = Depo.a_subeid LEFT OUTER JOIN"
    SRG = SRG & " tbl_user ON Adisyon.a_userid = tbl_user.a_id"
    SRG = SRG & " WHERE(Adisyon.a_mid = " & Val(SMASA.Tag) & ")"
    SRG = SRG & " AND Adisyon.a_master_id = " & Val(L_ANOSU.Text) & " "
    SRG = SRG & " ORDER BY Adisyon.a_mid, Adisyon.a_sira"
    DetTBL = SQL_TABLO(SRG, "T")
    G_CARIID = NULN(DetTBL, 0, "a_cariid")
    G_CARIKOD = NULA(DetTBL, 0, "a_kod")
    G_ADSNO = NULN(DetTBL, 0, "a_adsnosu")
    ' The account actually used comes from LCari_Hesap.Tag. When it is 0, the code falls back to
    ' account 1, and later code treats account 1 differently (no points earned).
    G_CARIID = Val(LCari_Hesap.Tag)
    If G_CARIID = 0 Then G_CARIID = 1
    SUBEID = NULN(DetTBL, 0, "a_subeid")
    DEFDEPO = NULN(DetTBL, 0, "depoId")

    ' When the first row carries no depot id, the run stops before any document is built.
    If DEFDEPO = 0 Then
      MKUTU("Hata : Şubeye ait depo tanımı yapılmamıştır", "T", "Uyarı")
      Exit Sub
    End If

    Dim L_FTUR As Long = 0

    ' L_FTUR is 10 for R_Fat and 70 for R_Fis. It stays 0 when neither is checked, and it drives
    ' pricing, numbering and every later call.
    If R_Fat.Checked = True Then
      L_FTUR = 10
    ElseIf R_Fis.Checked = True Then
      L_FTUR = 70
    End If
    Dim FATBAS As New X_Fatura
    Dim FATDET As New X_Fatura.Veri_Detay


    Dim EFURUM As Integer = EFatura_Kontrol(TTAR.TARIH, G_CARIID, "FATURA")
    FATBAS.Fatura_Baslik.Fatura_Turu = L_FTUR
    FATBAS.Fatura_Baslik.Acik_Kapali = "A"
    ' The header description is the customer barcode when one is set. Otherwise it is built from
    ' the masa code and the adisyon number.
    If MusteriBarkod <> "" Then
      FATBAS.Fatura_Baslik.Aciklaması = MusteriBarkod
    Else
      FATBAS.Fatura_Baslik.Aciklaması = G_CARIKOD & " Nolu masanın " & Val(L_ANOSU.Text) & " Nolu adisyonudur"
    End If
    FATBAS.Fatura_Baslik.Adres_Id = 0

    ' With the register box checked, the number is just "H:" plus the adisyon number. Otherwise,
    ' when a_fatkullan is 1, the number comes from the e-document or the normal sequence,
    ' depending on EFatura_Kontrol for the date and account.
    If CHB_Yazarkasa.Checked = True Then
      FATBAS.Fatura_Baslik.Belge_Nosu = "H:" & L_ANOSU.Text
    Else
      If NULN(SRGTBL, 0, "a_fatkullan") = 1 Then
        Dim EFURU As Integer = EFatura_Kontrol(TTAR.TARIH, G_CARIID, "FATURA")
        If EFURU <> 0 Then
          EFTURU = X_Belge_No_EFatura(L_FTUR, EFURU)
        Else
          EFTURU = X_Belge_No(L_FTUR)
        End If
      End If
      ' A result other than "0" is used as the number, and X_Belge_No_Duzelt is then called with
      ' the same type and e-document status.
      If EFTURU <> "0" Then
        FATBAS.Fatura_Baslik.Belge_Nosu = EFTURU
        X_Belge_No_Duzelt(L_FTUR, EFatura_Kontrol(TTAR.TARIH, G_CARIID, "FATURA"))
      Else
        ' Fallback number "N:<adisyon>-<n>", where n is one more than the count of existing
        ' documents whose number starts with "N:<adisyon>". With two such documents for adisyon
        ' 57, the result is "N:57-3". Quotes in the adisyon number are doubled for the SQL
        ' literal.
        SRG = ""
        SRG = "SELECT COUNT(a_id)+1 as EB FROM " & KUL.tper & "stkcmas WHERE a_bno LIKE 'N:" & L_ANOSU.Text.Replace("'", "''") & "%'"
        Dim MTBL As DataTable = SQL_TABLO(SRG, "T")
        FATBAS.Fatura_Baslik.Belge_Nosu = "N:" & L_ANOSU.Text & "-" & NULN(MTBL, 0, "EB")
      End If
    End If

    ' The transaction number mirrors the document number.
    FATBAS.Fatura_Baslik.Islem_Nosu = FATBAS.Fatura_Baslik.Belge_Nosu
    FATBAS.Fatura_Baslik.Cari_Id = G_CARIID
    FATBAS.Fatura_Baslik.Cikti_Turu = "E"
    FATBAS.Fatura_Baslik.Depo_Id = DEFDEPO
    FATBAS.Fatura_Baslik.Depo_Id_Ters = 0
    FATBAS.Fatura_Baslik.Doviz_Id = 0
    FATBAS.Fatura_Baslik.Doviz_Kuru = 1
    FATBAS.Fatura_Baslik.Fatura_Baglantisi = 0
    FATBAS.Fatura_Baslik.Fatura_Cari_Adi = ""
    FATBAS.Fatura_Baslik.Fatura_Cari_AdresSat1 = ""
    FATBAS.Fatura_Baslik.Fatura_Cari_AdresSat2 = ""
    FATBAS.Fatura_Baslik.Fatura_Cari_VergiDairesi = ""
    FATBAS.Fatura_Baslik.Fatura_Cari_VergiNo = ""
    FATBAS.Fatura_Baslik.Fatura_Grup_Turu = 0
    FATBAS.Fatura_Baslik.Fiyat_Listesi_Id = 0
    FATBAS.Fatura_Baslik.Genel_Iskontosu = 0
    FATBAS.Fatura_Baslik.Irsaliye_Nosu = ""
    FATBAS.Fatura_Baslik.Irsaliye_Tarihi = TTAR.TARIH
    FATBAS.Fatura_Baslik.Islem_Yeri = "FATURA"
    FATBAS.Fatura_Baslik.Islem_Yeri_Id = 0
    FATBAS.Fatura_Baslik.Islem_Yeri_Tur = L_FTUR
    FATBAS.Fatura_Baslik.Kapama_Taksit_Sayisi = 0
    FATBAS.Fatura_Baslik.Kapama_Turu = 1
    FATBAS.Fatura_Baslik.Kapama_Yeri = 0
    FATBAS.Fatura_Baslik.Kdv_Tevkifat_Orani = 0
    FATBAS.Fatura_Baslik.Komisyon_Tutari = 0
    FATBAS.Fatura_Baslik.Ozel_Iletisim_Vergi_Orani = 0
    FATBAS.Fatura_Baslik.Komisyon_Tutari = 0
    FATBAS.Fatura_Baslik.Personel_Id = 0
    FATBAS.Fatura_Baslik.Puan_Kapama_Taksit_Sayisi = 0
    FATBAS.Fatura_Baslik.Puan_Kapama_Turu = 0
    FATBAS.Fatura_Baslik.Puan_Kapama_Yeri = 0
    FATBAS.Fatura_Baslik.Siparis_Nosu = ""
    FATBAS.Fatura_Baslik.Sube_Id = SUBEID
    FATBAS.Fatura_Baslik.Tarihi = TTAR.TARIH
    FATBAS.Fatura_Baslik.Vade_Tarihi = TTAR.TARIH
    FATBAS.Fatura_Baslik.Vardiya_Id = VARDIVA_ID
    FATBAS.Fatura_Baslik.RiskLimit_Kontrol = 1
    I = 0
    ' DEFDEPO is reused here per line: each line's depot comes from its kitchen's a_depo, and 1 is
    ' used when none is set. The header has already taken the branch depot at the assignment
    ' above, so it is not affected.
    For I = 0 To DetTBL.Rows.Count - 1
      DEFDEPO = Val(VT_BILGI(KUL.tfrm & "men_mutfak", "a_id", "a_depo", NULN(DetTBL, I, "a_mutfakid")))
      If DEFDEPO = 0 Then DEFDEPO = 1
      Dim SKrt As New STOK_BILGI
      ' Lines whose stock id is not found are left out of the document, but the archiving loop
      ' later still copies them from men_adisyon.
      If SKrt.BUL(NULN(DetTBL, I, "a_sid")) = True Then
        Dim V_FATFIYAT As Double = NULD(DetTBL, I, "a_brf")
        If L_FTUR = 10 Then V_FATFIYAT = NULD(DetTBL, I, "a_brf")
        ' For type 70 the unit price has the line's KDV rate removed: a_brf 118 with a rate of 18
        ' gives 118 / 1.18 = 100. For type 10 the price stays as stored.
        If L_FTUR = 70 Then V_FATFIYAT = NULD(DetTBL, I, "a_brf") / (1 + (SKrt.SKART.S08_sakdvor / 100))

        FATDET = New X_Fatura.Veri_Detay
        FATDET.Depo_Id = DEFDEPO
        FATDET.Fatura_Cikti = "E"
        FATDET.Fatura_Fiyat = V_FATFIYAT
        FATDET.Masref_Merkezi = 0
        FATDET.Masref_Yeri = 0
        FATDET.Satir_Aciklamasi = SKrt.SKART.S02_adi
        FATDET.Satir_Doviz_Id = 0
        FATDET.Satir_Doviz_Kuru = 1
        FATDET.Satir_Durum_Tarihi = TTAR.TARIH
        FATDET.Satir_Durumu = ""
        FATDET.Satir_Genel_İskonto_Orani = 0
        FATDET.Satir_Genel_İskonto_Tutari = 0
        ' The value computed in the discount block goes into the first line discount field of
        ' every line. When no discount was entered, it is 0.
        FATDET.Satir_Iskonto_1_Oran = L_Iskonto_Tutar
        FATDET.Satir_Iskonto_2_Oran = 0
        FATDET.Satir_Iskonto_3_Oran = 0
        FATDET.Satir_Iskonto_4_Oran = 0
        FATDET.Satir_Iskonto_5_Oran = 0
        FATDET.Satir_Iskonto_6_Oran = 0
        FATDET.Satir_Islem_Birim_Fiyati = V_FATFIYAT
        FATDET.Satir_Islem_Birim_Miktari = NULD(DetTBL, I, "a_mik")
        FATDET.Satir_Islem_Birimi = SKrt.SKART.S03_birim
        FATDET.Satir_Kdv_Orani = SKrt.SKART.S08_sakdvor
        FATDET.Satir_Ozel_Iletisim_Vergi_Orani = 0
        FATDET.Satir_Ozel_Tuketim_Vergisi_Orani = 0
        FATDET.Satir_Personel_Id = NULN(DetTBL, I, "a_perid")
        FATDET.Stok_Id = NULN(DetTBL, I, "a_sid")
        FATDET.Siparis_Turu = 0
        FATDET.Siparis_Id = 0
        FATDET.Siparis_Sira = 0
        FATBAS.Fatura_Satir_Ekle(FATDET)
      End If
    Next
    ' Fatura_Ekle returns the new document id as text. A value of 0 means the save failed;
    ' Hata_text is then shown and nothing else is written.
    LBL_FATID.Text = FATBAS.Fatura_Ekle
    If Val(LBL_FATID.Text) = 0 Then
      MKUTU("Hata : " & FATBAS.Hata_text, "T", "Uyarı")
      Exit Sub
    Else
      ' When approval fails, the just-saved document is reloaded and deleted with Her_Turlu_Sil
      ' set, so no unapproved document stays behind.
      If FATBAS.Fatura_Onayla = False Then
        FATBAS.Fatura_Bul(L_FTUR, Val(LBL_FATID.Text))
        FATBAS.Fatura_Baslik.Her_Turlu_Sil = 1
        FATBAS.Fatura_Sil()
        MKUTU(FATBAS.Hata_text, "T", "Uyarı")
        Exit Sub
      End If

      ' Each used source is posted against the saved document: code 29 for the cash source and 65
      ' for each bank source. The first failure cancels the document through FaturaIptalEt and
      ' ends the run before any lines are archived.
      If Val(KASA1.Tag) <> 0 And TKASA1.D_Deger <> 0 Then
        If Genel.TahsilatIsle(L_FTUR, Val(LBL_FATID.Text), Val(L_ANOSU.Text), G_CARIID, Val(KASA1.Tag), TKASA1.D_Deger, 29, SUBEID, VARDIVA_ID) = False Then
          Genel.FaturaIptalEt(L_FTUR, Val(LBL_FATID.Text))
          MKUTU("Hata : Kasa Tahsilat Fişi Eklenemedi", "T", "Uyarı")
          Exit Sub
        End If
      End If
      If Val(BANKA1.Tag) <> 0 And TBANKA1.D_Deger <> 0 Then
        If Genel.TahsilatIsle(L_FTUR, Val(LBL_FATID.Text), Val(L_ANOSU.Text), G_CARIID, Val(BANKA1.Tag), TBANKA1.D_Deger, 65, SUBEID, VARDIVA_ID) = False Then
          Genel.FaturaIptalEt(L_FTUR, Val(LBL_FATID.Text))
          MKUTU("Hata : Banka Tahsilat Fişi Eklenemedi", "T", "Uyarı")
          Exit Sub
        End If
      End If
      If Val(BANKA2.Tag) <> 0 And TBANKA2.D_Deger <> 0 Then
        If Genel.TahsilatIsle(L_FTUR, Val(LBL_FATID.Text), Val(L_ANOSU.Text), G_CARIID, Val(BANKA2.Tag), TBANKA2.D_Deger, 65, SUBEID, VARDIVA_ID) = False Then
          Genel.FaturaIptalEt(L_FTUR, Val(LBL_FATID.Text))
          MKUTU("Hata : Banka Tahsilat Fişi Eklenemedi", "T", "Uyarı")
          Exit Sub
        End If
      End If
      If Val(BANKA3.Tag) <> 0 And TBANKA3.D_Deger <> 0 Then
        If Genel.TahsilatIsle(L_FTUR, Val(LBL_FATID.Text), Val(L_ANOSU.Text), G_CARIID, Val(BANKA3.Tag), TBANKA3.D_Deger, 65, SUBEID, VARDIVA_ID) = False Then
          Genel.FaturaIptalEt(L_FTUR, Val(LBL_FATID.Text))
          MKUTU("Hata : Banka Tahsilat Fişi Eklenemedi", "T", "Uyarı")
          Exit Sub
        End If
      End If
      ' A points payment passes the amount, the total in Label1, and the PPUAN/PYTL ratio.
      If TPuan.D_Deger <> 0 Then
        Genel.Puan_Ile_Odeme(G_CARIID, TPuan.D_Deger, L_FTUR, Val(LBL_FATID.Text), Val(V_SIL(Label1.Text)), PPUAN / PYTL, TTAR.TARIH)
      End If
      ' Register output happens only when SERI_KASA is on and the register box is checked. "Yok"
      ' sends nothing, and three named kinds use their own senders.
      If Genel.SERI_KASA = True And CHB_Yazarkasa.Checked = True Then
        Dim SeriKasaMI As String = SERI_KASA_TUR

        Select Case SeriKasaMI
          Case "Yok"

          Case "BARKOD"
            Hugine_Yolla(L_FTUR, Val(LBL_FATID.Text))
          Case "KDV"
            SeriKasaYazdir(L_FTUR, Val(LBL_FATID.Text))
          Case "SPEEDY"
            Speedy_Yolla(L_FTUR, Val(LBL_FATID.Text))
          ' Any other register kind goes through KasaIslem. It is given the connection, table
          ' prefixes, document type and id, whether R_Fis was chosen, the register code and the
          ' points amount. If FisKes returns False, the document is cancelled and the run stops
          ' before archiving.
          Case Else
            Dim KasaObj As New YazarKasa.KasaIslem
            KasaObj.SQL = B_SQL
            KasaObj.tfrm = KUL.tfrm
            KasaObj.tper = KUL.tper
            KasaObj.Tur = L_FTUR
            KasaObj.Id = Convert.ToInt32(Val(LBL_FATID.Text))
            KasaObj.FisTur = R_Fis.Checked
            KasaObj.KasaKod = Genel.SERI_KASA_TUR
            KasaObj.Puan = TPuan.D_Deger
            If KasaObj.FisKes = False Then
              Genel.FaturaIptalEt(L_FTUR, Val(LBL_FATID.Text))
              Exit Sub
            End If
        End Select
      End If
      uretim_emri(Val(SMASA.Tag), Val(L_ANOSU.Text), "men_adisyon")

      Dim V_Bakiye As Double = 0
      ' Points are earned only for accounts other than the fallback account 1, and only when PUAN
      ' is on.
      If G_CARIID <> "1" Then
        If PUAN = True Then
          V_Bakiye = Puan_Hesapla(L_FTUR, Val(LBL_FATID.Text))
          Genel.PUAN_KAYIT(1, 1, L_FTUR, Val(LBL_FATID.Text), G_CARIID, TTAR.TARIH, Val(V_SIL(Label1.Text)), V_Bakiye, PPUAN)
        End If

      End If


      ' The new closing group id is one more than the largest a_adid already in men_adskapat.
      SRG = ""
      SRG = "SELECT MAX(a_adid) AS ads"
      SRG = SRG & " FROM " & KUL.tfrm & "men_adskapat"
      Dim ATBL As DataTable = SQL_TABLO(B_SQL, SRG, "T")
      Dim V_ADID As Integer = NULN(ATBL, 0, "ads") + 1

      Dim V_ADSIRA As Integer = 1
      ' Each line is copied into men_adskapat with the group id, a running a_adsira from 1, a_adno
      ' "<adid> - 1", the closing date/time/user, status XL_Kapanan and the document type and id.
      ' For example, group 41 with three lines gets a_adsira 1, 2, 3, all with a_adno "41 - 1".
      For I = 0 To DetTBL.Rows.Count - 1
        SRG = ""
        SRG = "INSERT INTO " & KUL.tfrm & "men_adskapat"
        SRG = SRG & " (a_adid, a_adsira, a_adno, a_cid, a_mid, a_sira, a_sid, a_mik, a_brf, a_tut, a_tarih, a_saat, a_userid, a_not, "
        SRG = SRG & " a_subeid, a_mutfakid, a_satdurum,"
        SRG = SRG & " a_mtarih, a_msaat, a_muserid,"
        SRG = SRG & " a_ttarih, a_tsaat, a_tuserid,"
        SRG = SRG & " a_starih, a_ssaat, a_suserid,"
        SRG = SRG & " a_ktarih, a_ksaat, a_kuserid,"
        SRG = SRG & " a_durum, a_yer, a_svkperid, a_iskoran, a_isktutar, a_master_id, a_mali,"
        SRG = SRG & " a_fattur, a_fatid, a_adsnosu, a_var_id"
        SRG = SRG & " )"
        SRG = SRG & " SELECT " & V_ADID & " AS adid, " & V_ADSIRA & " AS adsira, '" & V_ADID & " - " & 1 & "' AS adno, " & G_CARIID & " AS cid, a_mid, a_sira AS sira, a_sid, a_mik, a_brf, a_tut, a_tarih, a_saat, a_userid, a_not, "
        SRG = SRG & " a_subeid, a_mutfakid, a_satdurum, "
        SRG = SRG & " a_mtarih, a_msaat, a_muserid,"
        SRG = SRG & " a_ttarih, a_tsaat, a_tuserid,"
        SRG = SRG & " a_starih, a_ssaat, a_suserid,"
        SRG = SRG & " '" & TTAR.TR2UK(TTAR.TARIH) & "' As a_ktarih, '" & TTAR.TR2UK(TTAR.TARIH) & " " & TTAR.SAAT & "' As a_ksaat, " & Val(KUL.KOD) & " As a_kuserid,"
        SRG = SRG & " '" & XL_Kapanan & "' As a_durum, a_yer, a_svkperid, a_iskoran, a_isktutar, a_master_id, a_mali,"
        SRG = SRG & " " & L_FTUR & " as a_fattur, " & Val(LBL_FATID.Text) & " as a_fatid," & G_ADSNO & " as a_adsnosu , " & VARDIVA_ID & " as a_var_id"
        SRG = SRG & " FROM " & KUL.tfrm & "men_adisyon"
        SRG = SRG & " WHERE(a_mid = " & Val(SMASA.Tag) & ") AND (a_sira = " & NULN(DetTBL, I, "a_sira") & ") AND a_master_id = " & Val(L_ANOSU.Text) & " "
        ' The line is removed from men_adisyon and men_adisyong only after its copy was inserted.
        ' A failed insert leaves that line in the open adisyon.
        If SQL_KOS(SRG) = True Then
          SRG = ""
          SRG = "DELETE FROM " & KUL.tfrm & "men_adisyon"
          SRG = SRG & " WHERE(a_mid = " & Val(SMASA.Tag) & ") AND (a_sira = " & NULN(DetTBL, I, "a_sira") & ") AND a_master_id = " & Val(L_ANOSU.Text) & " "
          SQL_KOS(SRG)
          SRG = ""
          SRG = "DELETE FROM " & KUL.tfrm & "men_adisyong"
          SRG = SRG & " WHERE(a_mid = " & Val(SMASA.Tag) & ") AND (a_sira = " & NULN(DetTBL, I, "a_sira") & ") AND a_master_id = " & Val(L_ANOSU.Text) & " "
          SQL_KOS(SRG)
        End If


        V_ADSIRA = V_ADSIRA + 1

      Next
      ' The masa itself is reset to XL_BOS with one person, no adisyon start, and account 0.
      SRG = "Update " & KUL.tfrm & "men_masa"
      SRG = SRG & " SET "
      SRG = SRG & " a_durum = '" & XL_BOS & "', "
      SRG = SRG & " a_adsbas = 0, "
      SRG = SRG & " a_kisisay = " & 1 & ", "
      SRG = SRG & " a_cariid  = " & 0 & " "
      SRG = SRG & " WHERE(a_id = " & Val(SMASA.Tag) & ")"
      SQL_KOS(SRG, False)
      SRG = ""
      ' Masas merged into this one are read from men_masbir before those rows are deleted. Each
      ' merged masa other than this one is also set to XL_BOS, with a_acsaat set to the current
      ' time.
      SRG = "SELECT a_amid, a_ymid"
      SRG = SRG & " FROM " & KUL.tfrm & "men_masbir"
      SRG = SRG & " WHERE a_amid = " & Val(SMASA.Tag) & ""
      SRG = SRG & " AND a_ymid <> " & Val(SMASA.Tag) & ""
      DetTBL = SQL_TABLO(SRG, "T")
      For I = 0 To DetTBL.Rows.Count - 1
        SRG = "Update " & KUL.tfrm & "men_masa"
        SRG = SRG & " SET a_durum = '" & XL_BOS & "'"
        SRG = SRG & " , a_adsbas = 0 "
        SRG = SRG & " , a_acsaat = '" & TTAR.TR2UK(TTAR.TARIH) & " " & Now.ToShortTimeString & "'"
        SRG = SRG & " , a_adsnosu = " & 0 & ""
        SRG = SRG & " WHERE(a_id = " & NULN(DetTBL, I, "a_ymid") & ")"
        SQL_KOS(SRG, False)
      Next
      SRG = ""
      SRG = "DELETE "
      SRG = SRG & " FROM " & KUL.tfrm & "men_masbir"
      SRG = SRG & " WHERE a_amid = " & Val(SMASA.Tag) & ""
      SQL_KOS(SRG, False)


      ' Marks the adisyon master row as closed with a_durum 1.
      SRG = "Update " & KUL.tfrm & "men_adisyonmas"
      SRG = SRG & " SET "
      SRG = SRG & " a_durum = 1 "
      SRG = SRG & " WHERE(a_id = " & Val(L_ANOSU.Text) & ")"
      SQL_KOS(SRG, False)
      ' When a_fatyaz is 1, the document is shown for printing in GroupBox1; otherwise the panel
      ' is hidden.
      If NULN(SRGTBL, 0, "a_fatyaz") = 1 Then
        FaturaYaz_Goster(L_FTUR)
        GroupBox1.Visible = True
        GroupBox1.BringToFront()

      Else
        GroupBox1.Visible = False
        GroupBox1.SendToBack()
      End If
      ' SON is set to "ONAYLA_TUM" just before the form closes, and is reached only when every
      ' step above succeeded.
      SON = "ONAYLA_TUM"
      Close()
    End If
  End Sub
End Class
