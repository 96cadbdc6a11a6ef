' Stand-in for the business part of the maker's library eyaz (module eyazdll4): stock cards (ST_KART / STOK_BILGI), stock quantities (BG), prices (FIYAT_BUL, FIYAT_BUL_Liste, X_Fiyat_Bilgi), document series (EFatura_Kontrol, X_Belge_No*), invoices (X_Fatura), cash / bank / account vouchers (XKasa_Dekontlari, XBanka_Dekontlari, XCari) and the account mirror entry TERS_ISLEM.
Imports System.Globalization

Namespace eyaz
    Partial Public Module eyazdll4

#Region "SQL text helpers"
        ' A number as SQL text (always "." as decimal separator).
        Private Function tc_Sayi(deger As Object) As String
            If deger Is Nothing OrElse IsDBNull(deger) Then Return "0"
            Try
                Return Convert.ToDouble(deger, CultureInfo.InvariantCulture).ToString("R", CultureInfo.InvariantCulture)
            Catch
                Return Val(V_SIL(deger)).ToString("R", CultureInfo.InvariantCulture)
            End Try
        End Function

        ' A text as SQL literal N'…'.
        Private Function tc_Metin(metin As Object) As String
            Dim s As String = ""
            If metin IsNot Nothing AndAlso Not IsDBNull(metin) Then s = CStr(metin)
            Return "N'" & s.Replace("'", "''") & "'"
        End Function

        ' A date (Turkish text or Date) as SQL literal; empty gives the working date.
        Private Function tc_Tarih(tarih As Object) As String
            If tarih Is Nothing OrElse IsDBNull(tarih) OrElse CStr(tarih).Trim() = "" Then tarih = TTAR.TARIH
            Return "'" & TTAR.TR2UK(tarih) & "'"
        End Function

        ' 0 → NULL (shift ids are stored so).
        Private Function tc_Bos(id As Long) As String
            Return If(id = 0, "NULL", CStr(id))
        End Function

        ' Next id for (table, type) when the counter gives none: MAX(a_id) + 1.
        Private Function tc_Sonraki_Id(tablo As String, tur As Long) As Long
            Dim T As DataTable = SQL_TABLO("SELECT MAX(a_id) AS EB FROM " & tablo & " WHERE a_tur = " & tur, "T", False, False, False)
            Return NULN(T, 0, "EB") + 1
        End Function

        ' Columns and values of a row, joined into an INSERT.
        Private Function tc_Ekle_Cumlesi(tablo As String, kolonlar As List(Of KeyValuePair(Of String, String))) As String
            Return "INSERT INTO " & tablo & " (" & String.Join(", ", kolonlar.Select(Function(k) k.Key)) & ") VALUES (" & String.Join(", ", kolonlar.Select(Function(k) k.Value)) & ")"
        End Function

        Private Function tc_Kayit_Kolonlari() As List(Of KeyValuePair(Of String, String))
            Dim bugun As String = tc_Tarih(TTAR.TARIH)
            Dim saat As String = "'" & TTAR.SAAT & "'"
            Return New List(Of KeyValuePair(Of String, String)) From {
                New KeyValuePair(Of String, String)("a_cuser", CStr(CLng(Val(KUL.KOD)))),
                New KeyValuePair(Of String, String)("a_cdate", bugun),
                New KeyValuePair(Of String, String)("a_ctime", saat),
                New KeyValuePair(Of String, String)("a_muser", CStr(CLng(Val(KUL.KOD)))),
                New KeyValuePair(Of String, String)("a_mdate", bugun),
                New KeyValuePair(Of String, String)("a_mtime", saat)}
        End Function

        Private Sub tc_K(liste As List(Of KeyValuePair(Of String, String)), kolon As String, deger As String)
            liste.Add(New KeyValuePair(Of String, String)(kolon, deger))
        End Sub
#End Region

#Region "Stock cards"
        ''' <summary>The library's shared stock-card lookup.</summary>
        Public ST_KART As New STOK_BILGI

        ''' <summary>Stock-card lookup: BUL fills SKART from the stok table.</summary>
        Public Class STOK_BILGI
            Public SKART As New Stok_Karti

            Public Class Stok_Karti
                Public S00_id As Long
                Public S01_kod As String = ""
                Public S02_adi As String = ""
                Public S03_birim As String = ""
                Public S06_sfiyat As Double
                Public S08_sakdvor As Double
                Public S12_son As Double
                Public S14_tur As String = ""
                Public S16_fliste As String = ""
                Public S18_sfliste As Long
                Public S24_a_1birim As String = ""
                Public S25_a_1brmcar As Double
                Public S27_a_1brmfiy As Double
                Public S29_a_2birim As String = ""
                Public S30_a_2brmcar As Double
                Public S32_a_2brmfiy As Double
                ''' <summary>Column that matched: a_id, a_kod, a_barkod, a_1brmbar or a_2brmbar.</summary>
                Public S99_Nerede_Buldun As String = ""
                Public S103_a_bartip As String = ""
            End Class

            ''' <summary>
            ''' A number is the card id; a text is looked up as code, then barcode, then first and
            ''' second unit barcode. True when found (SKART filled); False leaves SKART empty.
            ''' </summary>
            Public Function BUL(anahtar As Object) As Boolean
                SKART = New Stok_Karti
                If anahtar Is Nothing OrElse IsDBNull(anahtar) Then Return False
                Dim tablo As String = KUL.tfrm & "stok"
                Dim T As DataTable = Nothing
                Dim nerede As String = ""
                If TypeOf anahtar Is String OrElse TypeOf anahtar Is Char Then
                    Dim kod As String = CStr(anahtar).Trim()
                    If kod = "" Then Return False
                    For Each kolon As String In {"a_kod", "a_barkod", "a_1brmbar", "a_2brmbar"}
                        T = SQL_TABLO("SELECT * FROM " & tablo & " WHERE " & kolon & " = " & tc_Metin(kod), "T", False, False, False)
                        If T.Rows.Count > 0 Then nerede = kolon : Exit For
                    Next
                Else
                    Dim id As Long = CLng(Val(anahtar))
                    If id = 0 Then Return False
                    T = SQL_TABLO("SELECT * FROM " & tablo & " WHERE a_id = " & id, "T", False, False, False)
                    nerede = "a_id"
                End If
                If T Is Nothing OrElse T.Rows.Count = 0 Then Return False
                With SKART
                    .S00_id = NULN(T, 0, "a_id")
                    .S01_kod = NULA(T, 0, "a_kod")
                    .S02_adi = NULA(T, 0, "a_adi")
                    .S03_birim = NULA(T, 0, "a_birim")
                    .S06_sfiyat = NULD(T, 0, "a_sfiyat")
                    .S08_sakdvor = NULD(T, 0, "a_sakdvor")
                    .S12_son = NULD(T, 0, "a_son")
                    .S14_tur = NULA(T, 0, "a_tur")
                    .S16_fliste = NULA(T, 0, "a_flkul")
                    .S18_sfliste = NULN(T, 0, "a_sfliste")
                    .S24_a_1birim = NULA(T, 0, "a_1birim")
                    .S25_a_1brmcar = NULD(T, 0, "a_1brmcar")
                    .S27_a_1brmfiy = NULD(T, 0, "a_1brmfiy")
                    .S29_a_2birim = NULA(T, 0, "a_2birim")
                    .S30_a_2brmcar = NULD(T, 0, "a_2brmcar")
                    .S32_a_2brmfiy = NULD(T, 0, "a_2brmfiy")
                    .S99_Nerede_Buldun = nerede
                    .S103_a_bartip = NULA(T, 0, "a_bartip")
                End With
                Return True
            End Function
        End Class

        ''' <summary>Stock quantities: "G" = in (giriş), "C" = out (çıkış); "+" posts, "-" reverses.</summary>
        Public Class BG
            ''' <summary>Cumulative quantities of the stock card (stok.a_giren / a_cikan / a_kalan).</summary>
            Public Shared Sub stok_miktar(stokId As Long, miktar As Double, tur As String)
                Dim kolon As String = Kolon_Adi(tur)
                If kolon = "" OrElse stokId = 0 Then Exit Sub
                SQL_KOS(Miktar_Guncelle(KUL.tfrm & "stok", "a_id = " & stokId, kolon, Isaretli(miktar, tur)), False)
            End Sub

            ''' <summary>The same per warehouse (stokdeg: a_ambid, a_id); the row is made when missing.</summary>
            Public Shared Sub depo_stok_miktar(depoId As Long, stokId As Long, miktar As Double, tur As String)
                Dim kolon As String = Kolon_Adi(tur)
                If kolon = "" OrElse stokId = 0 Then Exit Sub
                Dim tablo As String = KUL.tfrm & "stokdeg"
                Dim kosul As String = "a_ambid = " & depoId & " AND a_id = " & stokId
                Dim T As DataTable = SQL_TABLO("SELECT a_id FROM " & tablo & " WHERE " & kosul, "T", False, False, False)
                If T.Rows.Count = 0 Then
                    SQL_KOS("INSERT INTO " & tablo & " (a_ambid, a_id, a_giren, a_cikan, a_kalan) VALUES (" & depoId & ", " & stokId & ", 0, 0, 0)", False)
                End If
                SQL_KOS(Miktar_Guncelle(tablo, kosul, kolon, Isaretli(miktar, tur)), False)
            End Sub

            Private Shared Function Kolon_Adi(tur As String) As String
                Select Case Left(UCase(Trim(If(tur, ""))), 1)
                    Case "G" : Return "a_giren"
                    Case "C", "Ç" : Return "a_cikan"
                End Select
                Return ""
            End Function

            Private Shared Function Isaretli(miktar As Double, tur As String) As Double
                Return If(If(tur, "").EndsWith("-"), -miktar, miktar)
            End Function

            Private Shared Function Miktar_Guncelle(tablo As String, kosul As String, kolon As String, miktar As Double) As String
                Dim m As String = tc_Sayi(miktar)
                Dim giren As String = "COALESCE(a_giren, 0)" & If(kolon = "a_giren", " + " & m, "")
                Dim cikan As String = "COALESCE(a_cikan, 0)" & If(kolon = "a_cikan", " + " & m, "")
                Return "UPDATE " & tablo & " SET " & kolon & " = COALESCE(" & kolon & ", 0) + " & m & ", a_kalan = " & giren & " - (" & cikan & ") WHERE " & kosul
            End Function
        End Class
#End Region

#Region "Prices"
        ''' <summary>
        ''' Price of the stock code for the date: the card's last price (`son`, the S12_son of the
        ''' card) when it has one, otherwise the card's sale price.
        ''' </summary>
        Public Function FIYAT_BUL(son As String, kod As String, tip As String, tarih As String, kdvDahil As Boolean) As Double
            Dim sonFiyat As Double = Val(V_SIL(son))
            If sonFiyat <> 0 Then Return sonFiyat
            Dim T As DataTable = SQL_TABLO("SELECT a_sfiyat FROM " & KUL.tfrm & "stok WHERE a_kod = " & tc_Metin(kod), "T", False, False, False)
            Return NULD(T, 0, "a_sfiyat")
        End Function

        ''' <summary>Price of the stock in price list `listeId` (flisted): "S" sale price, otherwise purchase price.</summary>
        Public Function FIYAT_BUL_Liste(listeId As Long, stokId As Long, tip As String) As Double
            Dim kolon As String = If(UCase(Trim(If(tip, ""))) = "S", "a_sfiyat", "a_afiyat")
            Dim T As DataTable = SQL_TABLO("SELECT " & kolon & " FROM " & KUL.tfrm & "flisted WHERE a_fid = " & listeId & " AND a_sid = " & stokId, "T", False, False, False)
            Return NULD(T, 0, kolon)
        End Function

        ''' <summary>
        ''' Price resolver: the given price list, else the first active price list of the branch
        ''' valid on the date, else the stock card's price (sale for "SAT", purchase otherwise).
        ''' </summary>
        Public Class X_Fiyat_Bilgi
            Public Fil_AL_SAT As String = "SAT"
            Public Fil_Tur As Long
            Public Fil_F_List_Id As Long
            Public Fil_Cari_Id As Long
            Public Fil_Cari_Kod As String = ""
            Public Fil_Sube_Id As Long
            Public Fil_Isl_Tarih As String = ""
            Public Fil_STB As STOK_BILGI
            Public RET_Fiyat As Double

            Public Sub X_Fiyat_Getir()
                RET_Fiyat = 0
                If Fil_STB Is Nothing OrElse Fil_STB.SKART.S00_id = 0 Then Exit Sub
                Dim satis As Boolean = UCase(Trim(If(Fil_AL_SAT, ""))) <> "AL"
                Dim kolon As String = If(satis, "a_sfiyat", "a_afiyat")
                Dim stokId As Long = Fil_STB.SKART.S00_id
                Dim sql As String
                If Fil_F_List_Id <> 0 Then
                    sql = "SELECT D." & kolon & " AS fiyat FROM " & KUL.tfrm & "flisted AS D WHERE D.a_fid = " & Fil_F_List_Id & " AND D.a_sid = " & stokId
                Else
                    Dim gun As String = tc_Tarih(Fil_Isl_Tarih)
                    sql = "SELECT D." & kolon & " AS fiyat FROM " & KUL.tfrm & "flistem AS M INNER JOIN " & KUL.tfrm & "flisted AS D ON M.a_id = D.a_fid" &
                          " WHERE M.a_aktif = 'E' AND D.a_sid = " & stokId & " AND M.a_subeid = " & Fil_Sube_Id &
                          " AND M.a_bastar <= " & gun & " AND M.a_bittar >= " & gun & " ORDER BY M.a_id"
                End If
                Dim T As DataTable = SQL_TABLO(sql, "T", False, False, False)
                If T.Rows.Count > 0 Then
                    RET_Fiyat = NULD(T, 0, "fiyat")
                ElseIf satis Then
                    RET_Fiyat = Fil_STB.SKART.S06_sfiyat
                Else
                    RET_Fiyat = Val(VT_BILGI(KUL.tfrm & "stok", "a_id", "a_afiyat", stokId))
                End If
            End Sub
        End Class
#End Region

#Region "Document series"
        ''' <summary>
        ''' Non-zero when the customer takes e-invoices on that date. The stand-in host data keeps
        ''' no e-invoice register, so every customer is a paper-invoice customer (0).
        ''' </summary>
        Public Function EFatura_Kontrol(tarih As Object, cariId As Long, yer As String) As Integer
            Return 0
        End Function

        ''' <summary>Next number of the invoice series of the type: "F" + 6 digits, read from the saved invoices.</summary>
        Public Function X_Belge_No(faturaTuru As Long) As String
            Return tc_Seri_Sonraki(faturaTuru, "F", 6)
        End Function

        ''' <summary>Next number of the e-invoice series: "EFT" + year + 9 digits.</summary>
        Public Function X_Belge_No_EFatura(faturaTuru As Long, efaturaTuru As Long) As String
            Return tc_Seri_Sonraki(faturaTuru, "EFT" & Date.Now.Year.ToString(), 9)
        End Function

        ''' <summary>
        ''' Marks the number as used. The series is read from the saved invoices (stkcmas.a_bno),
        ''' so it moves on by itself once the invoice is saved.
        ''' </summary>
        Public Sub X_Belge_No_Duzelt(faturaTuru As Long, efaturaTuru As Long)
        End Sub

        Private Function tc_Seri_Sonraki(faturaTuru As Long, onEk As String, hane As Integer) As String
            Dim T As DataTable = SQL_TABLO("SELECT a_bno FROM " & KUL.tper & "stkcmas WHERE a_tur = " & faturaTuru & " AND a_bno LIKE " & tc_Metin(onEk & "%"), "T", False, False, False)
            Dim enBuyuk As Long = 0
            For i As Integer = 0 To T.Rows.Count - 1
                Dim kalan As String = NULA(T, i, "a_bno").Substring(onEk.Length)
                Dim n As Long
                If kalan.Length = hane AndAlso Long.TryParse(kalan, NumberStyles.None, CultureInfo.InvariantCulture, n) AndAlso n > enBuyuk Then enBuyuk = n
            Next
            Return onEk & (enBuyuk + 1).ToString(New String("0"c, hane), CultureInfo.InvariantCulture)
        End Function
#End Region

#Region "Invoices"
        ''' <summary>
        ''' Invoice builder: fill Fatura_Baslik, add lines with Fatura_Satir_Ekle, save with
        ''' Fatura_Ekle (stkcmas + stkcdet, unapproved), then Fatura_Onayla (approved, stock out).
        ''' Fatura_Bul loads one; Fatura_OnayIptal and Fatura_Sil undo.
        ''' </summary>
        Public Class X_Fatura
            Public Fatura_Baslik As New Baslik
            Public Hata_text As String = ""

            Private ReadOnly Satirlar As New List(Of Veri_Detay)
            Private F_Tur As Long
            Private F_Id As Long

            Public Class Baslik
                Public Acik_Kapali As String = "A"
                Public Aciklaması As String = ""
                Public Adres_Id As Long
                Public Belge_Nosu As String = ""
                Public Cari_Id As Long
                Public Cikti_Turu As String = ""
                Public Depo_Id As Long
                Public Depo_Id_Ters As Long
                Public Doviz_Id As Long
                Public Doviz_Kuru As Double = 1
                Public Fatura_Baglantisi As Long
                Public Fatura_Cari_Adi As String = ""
                Public Fatura_Cari_AdresSat1 As String = ""
                Public Fatura_Cari_AdresSat2 As String = ""
                Public Fatura_Cari_VergiDairesi As String = ""
                Public Fatura_Cari_VergiNo As String = ""
                Public Fatura_Grup_Turu As Long
                Public Fatura_Turu As Long
                Public Fiyat_Listesi_Id As Long
                Public Genel_Iskontosu As Double
                Public Her_Turlu_Sil As Integer
                Public Irsaliye_Nosu As String = ""
                Public Irsaliye_Tarihi As String = ""
                Public Islem_Nosu As String = ""
                Public Islem_Yeri As String = ""
                Public Islem_Yeri_Id As Long
                Public Islem_Yeri_Tur As Long
                Public Kapama_Taksit_Sayisi As Integer
                Public Kapama_Turu As Integer
                Public Kapama_Yeri As Long
                Public Kdv_Tevkifat_Orani As Double
                Public Komisyon_Tutari As Double
                Public Ozel_Iletisim_Vergi_Orani As Double
                Public Personel_Id As Long
                Public Puan_Kapama_Taksit_Sayisi As Integer
                Public Puan_Kapama_Turu As Integer
                Public Puan_Kapama_Yeri As Long
                Public RiskLimit_Kontrol As Integer
                Public Siparis_Nosu As String = ""
                Public Sube_Id As Long
                Public Tarihi As String = ""
                Public Vade_Tarihi As String = ""
                Public Vardiya_Id As Long
            End Class

            Public Class Veri_Detay
                Public Stok_Id As Long
                Public Depo_Id As Long
                Public Fatura_Cikti As String = ""
                Public Fatura_Fiyat As Double
                Public Masref_Merkezi As Long
                Public Masref_Yeri As Long
                Public Satir_Aciklamasi As String = ""
                Public Satir_Doviz_Id As Long
                Public Satir_Doviz_Kuru As Double = 1
                Public Satir_Durum_Tarihi As String = ""
                Public Satir_Durumu As String = ""
                Public Satir_Genel_İskonto_Orani As Double
                Public Satir_Genel_İskonto_Tutari As Double
                Public Satir_Iskonto_1_Oran As Double
                Public Satir_Iskonto_2_Oran As Double
                Public Satir_Iskonto_3_Oran As Double
                Public Satir_Iskonto_4_Oran As Double
                Public Satir_Iskonto_5_Oran As Double
                Public Satir_Iskonto_6_Oran As Double
                Public Satir_Islem_Birim_Fiyati As Double
                Public Satir_Islem_Birim_Miktari As Double
                Public Satir_Islem_Birimi As String = ""
                Public Satir_Kdv_Orani As Double
                Public Satir_Ozel_Iletisim_Vergi_Orani As Double
                Public Satir_Ozel_Tuketim_Vergisi_Orani As Double
                Public Satir_Personel_Id As Long
                Public Siparis_Id As Long
                Public Siparis_Sira As Long
                Public Siparis_Turu As Long
            End Class

            Public Sub Fatura_Satir_Ekle(vd As Veri_Detay)
                If vd IsNot Nothing Then Satirlar.Add(vd)
            End Sub

            ''' <summary>
            ''' Saves header and lines unapproved (a_kesin 0) and returns the new id; 0 when the save
            ''' failed, the reason in Hata_text. Line amounts: quantity × price less the line
            ''' discounts (in turn) and the general line discount, rounded to kuruş; ÖTV on that net,
            ''' and the header totals rounded, so the lines give back the bill's total. An
            ''' invoice (10) is made from a bill whose prices include VAT (the callers pass the bill's
            ''' price and the invoice print takes VAT out of a_brmfiy and a_tutar): its VAT is inside
            ''' the line amount. A receipt (70) gets prices without VAT, and its VAT comes on top: the
            ''' line's total with VAT is taken from the unrounded net and rounded, and its VAT is that
            ''' total less the rounded net and ÖTV.
            ''' </summary>
            Public Function Fatura_Ekle() As Long
                Hata_text = ""
                Dim B As Baslik = Fatura_Baslik
                Dim tur As Long = B.Fatura_Turu
                Dim id As Long = TSAY.MAX_FIS_SCFAT(tur, 1)
                If id <= 0 Then id = tc_Sonraki_Id(KUL.tper & "stkcmas", tur)
                Dim tarih As String = tc_Tarih(B.Tarihi)
                Dim iskTop, kdvTop, otvTop, tutTop As Double
                Dim kdvIcinde As Boolean = tur = 10
                Dim sira As Integer = 0
                For Each vd As Veri_Detay In Satirlar
                    sira += 1
                    Dim brut As Double = vd.Satir_Islem_Birim_Miktari * vd.Fatura_Fiyat
                    Dim net As Double = brut
                    Dim ham As Double = brut
                    For Each oran As Double In {vd.Satir_Iskonto_1_Oran, vd.Satir_Iskonto_2_Oran, vd.Satir_Iskonto_3_Oran, vd.Satir_Iskonto_4_Oran, vd.Satir_Iskonto_5_Oran, vd.Satir_Iskonto_6_Oran, vd.Satir_Genel_İskonto_Orani}
                        net -= kurus(net * oran / 100, 2)
                        ham -= ham * oran / 100
                    Next
                    net = kurus(net - vd.Satir_Genel_İskonto_Tutari, 2)
                    ham -= vd.Satir_Genel_İskonto_Tutari
                    Dim isk As Double = kurus(brut - net, 2)
                    Dim otv As Double = kurus(net * vd.Satir_Ozel_Tuketim_Vergisi_Orani / 100, 2)
                    Dim kdv As Double = If(kdvIcinde, kurus(net - net / (1 + vd.Satir_Kdv_Orani / 100), 2), kurus(kurus((ham + otv) * (1 + vd.Satir_Kdv_Orani / 100), 2) - net - otv, 2))
                    iskTop += isk : kdvTop += kdv : otvTop += otv : tutTop += net + otv + If(kdvIcinde, 0, kdv)

                    Dim s As New List(Of KeyValuePair(Of String, String))
                    tc_K(s, "a_tur", CStr(tur)) : tc_K(s, "a_id", CStr(id)) : tc_K(s, "a_fattur", CStr(tur)) : tc_K(s, "a_fatid", CStr(id))
                    tc_K(s, "a_sira", CStr(sira)) : tc_K(s, "a_tarih", tarih) : tc_K(s, "a_cari_id", CStr(B.Cari_Id))
                    tc_K(s, "a_stok_id", CStr(vd.Stok_Id)) : tc_K(s, "a_ambar_id", CStr(If(vd.Depo_Id <> 0, vd.Depo_Id, B.Depo_Id)))
                    tc_K(s, "a_mik", tc_Sayi(vd.Satir_Islem_Birim_Miktari)) : tc_K(s, "a_brmfiy", tc_Sayi(vd.Fatura_Fiyat))
                    tc_K(s, "a_kdv", tc_Sayi(vd.Satir_Kdv_Orani)) : tc_K(s, "a_kdvtut", tc_Sayi(kdv))
                    tc_K(s, "a_isk", tc_Sayi(vd.Satir_Iskonto_1_Oran)) : tc_K(s, "a_isk1", tc_Sayi(vd.Satir_Iskonto_2_Oran)) : tc_K(s, "a_isk2", tc_Sayi(vd.Satir_Iskonto_3_Oran))
                    tc_K(s, "a_isktut", tc_Sayi(isk)) : tc_K(s, "a_tutar", tc_Sayi(net))
                    tc_K(s, "a_ack", tc_Metin(vd.Satir_Aciklamasi)) : tc_K(s, "a_otv", tc_Sayi(vd.Satir_Ozel_Tuketim_Vergisi_Orani)) : tc_K(s, "a_otvtut", tc_Sayi(otv))
                    tc_K(s, "a_bloke", "0") : tc_K(s, "a_kesin", "0") : tc_K(s, "a_perid", CStr(vd.Satir_Personel_Id))
                    tc_K(s, "a_sbrm", tc_Metin(vd.Satir_Islem_Birimi)) : tc_K(s, "a_sbrmcrp", "1")
                    tc_K(s, "a_sbrmmik", tc_Sayi(vd.Satir_Islem_Birim_Miktari)) : tc_K(s, "a_sbrmfiy", tc_Sayi(vd.Satir_Islem_Birim_Fiyati))
                    tc_K(s, "a_sube_id", CStr(B.Sube_Id))
                    If Not SQL_KOS(tc_Ekle_Cumlesi(KUL.tper & "stkcdet", s), False) Then
                        Hata_text = Sozlukde_Bul("Fatura satırı kaydedilemedi", L_LISAN) & " : " & X_SQL_HATASI.Hata_Metni
                        Satirlari_Sil(tur, id)
                        Return 0
                    End If
                Next

                Dim h As New List(Of KeyValuePair(Of String, String))
                tc_K(h, "a_tur", CStr(tur)) : tc_K(h, "a_id", CStr(id))
                tc_K(h, "a_kod", tc_Metin(If(B.Islem_Nosu <> "", B.Islem_Nosu, CStr(id)))) : tc_K(h, "a_bno", tc_Metin(B.Belge_Nosu))
                tc_K(h, "a_ack", tc_Metin(B.Aciklaması)) : tc_K(h, "a_tarih", tarih) : tc_K(h, "a_cari_id", CStr(B.Cari_Id))
                tc_K(h, "a_ambar_id", CStr(B.Depo_Id)) : tc_K(h, "a_giskonto", tc_Sayi(B.Genel_Iskontosu))
                tc_K(h, "a_isktop", tc_Sayi(kurus(iskTop, 2))) : tc_K(h, "a_kdvtop", tc_Sayi(kurus(kdvTop, 2))) : tc_K(h, "a_tuttop", tc_Sayi(kurus(tutTop, 2)))
                h.AddRange(tc_Kayit_Kolonlari())
                tc_K(h, "a_bloke", "0") : tc_K(h, "a_kesin", "0")
                tc_K(h, "a_fcari", tc_Metin(B.Fatura_Cari_Adi)) : tc_K(h, "a_fadres1", tc_Metin(B.Fatura_Cari_AdresSat1)) : tc_K(h, "a_fadres2", tc_Metin(B.Fatura_Cari_AdresSat2))
                tc_K(h, "a_fvno", tc_Metin(B.Fatura_Cari_VergiNo)) : tc_K(h, "a_fvda", tc_Metin(B.Fatura_Cari_VergiDairesi)) : tc_K(h, "a_ka", tc_Metin(B.Acik_Kapali))
                tc_K(h, "a_irsaliye", tc_Metin(B.Irsaliye_Nosu)) : tc_K(h, "a_irsaliyetar", tc_Tarih(B.Irsaliye_Tarihi)) : tc_K(h, "a_vadetarihi", tc_Tarih(B.Vade_Tarihi))
                tc_K(h, "a_fattur", CStr(B.Fatura_Baglantisi)) : tc_K(h, "a_katur", CStr(B.Kapama_Turu)) : tc_K(h, "a_kayer", CStr(B.Kapama_Yeri))
                tc_K(h, "a_taksay", CStr(B.Kapama_Taksit_Sayisi)) : tc_K(h, "a_dkatur", CStr(B.Puan_Kapama_Turu)) : tc_K(h, "a_dkayer", CStr(B.Puan_Kapama_Yeri))
                tc_K(h, "a_dtaksay", CStr(B.Puan_Kapama_Taksit_Sayisi)) : tc_K(h, "a_harpuan", "0")
                tc_K(h, "a_kdvtevora", tc_Sayi(B.Kdv_Tevkifat_Orani)) : tc_K(h, "a_kdvtevtut", tc_Sayi(kurus(kdvTop * B.Kdv_Tevkifat_Orani / 100, 2)))
                tc_K(h, "a_otvtop", tc_Sayi(kurus(otvTop, 2))) : tc_K(h, "a_sube_id", CStr(B.Sube_Id)) : tc_K(h, "a_var_id", tc_Bos(B.Vardiya_Id))
                If Not SQL_KOS(tc_Ekle_Cumlesi(KUL.tper & "stkcmas", h), False) Then
                    Hata_text = Sozlukde_Bul("Fatura kaydedilemedi", L_LISAN) & " : " & X_SQL_HATASI.Hata_Metni
                    Satirlari_Sil(tur, id)
                    Return 0
                End If
                F_Tur = tur
                F_Id = id
                Return id
            End Function

            ''' <summary>Loads invoice (tur, id) into Fatura_Baslik and the lines; False when not found.</summary>
            Public Function Fatura_Bul(tur As Long, id As Long) As Boolean
                Hata_text = ""
                Dim T As DataTable = SQL_TABLO("SELECT * FROM " & KUL.tper & "stkcmas WHERE a_tur = " & tur & " AND a_id = " & id, "T", False, False, False)
                If T.Rows.Count = 0 Then
                    Hata_text = Sozlukde_Bul("Fatura bulunamadı", L_LISAN)
                    F_Tur = 0 : F_Id = 0
                    Return False
                End If
                F_Tur = tur : F_Id = id
                Fatura_Baslik = New Baslik
                With Fatura_Baslik
                    .Fatura_Turu = tur
                    .Islem_Nosu = NULA(T, 0, "a_kod")
                    .Belge_Nosu = NULA(T, 0, "a_bno")
                    .Aciklaması = NULA(T, 0, "a_ack")
                    .Tarihi = tc_Tarih_Oku(T, 0, "a_tarih")
                    .Cari_Id = NULN(T, 0, "a_cari_id")
                    .Depo_Id = NULN(T, 0, "a_ambar_id")
                    .Genel_Iskontosu = NULD(T, 0, "a_giskonto")
                    .Fatura_Cari_Adi = NULA(T, 0, "a_fcari")
                    .Fatura_Cari_AdresSat1 = NULA(T, 0, "a_fadres1")
                    .Fatura_Cari_AdresSat2 = NULA(T, 0, "a_fadres2")
                    .Fatura_Cari_VergiNo = NULA(T, 0, "a_fvno")
                    .Fatura_Cari_VergiDairesi = NULA(T, 0, "a_fvda")
                    .Acik_Kapali = NULA(T, 0, "a_ka")
                    .Irsaliye_Nosu = NULA(T, 0, "a_irsaliye")
                    .Irsaliye_Tarihi = tc_Tarih_Oku(T, 0, "a_irsaliyetar")
                    .Vade_Tarihi = tc_Tarih_Oku(T, 0, "a_vadetarihi")
                    .Fatura_Baglantisi = NULN(T, 0, "a_fattur")
                    .Kapama_Turu = CInt(NULN(T, 0, "a_katur"))
                    .Kapama_Yeri = NULN(T, 0, "a_kayer")
                    .Kapama_Taksit_Sayisi = CInt(NULN(T, 0, "a_taksay"))
                    .Puan_Kapama_Turu = CInt(NULN(T, 0, "a_dkatur"))
                    .Puan_Kapama_Yeri = NULN(T, 0, "a_dkayer")
                    .Puan_Kapama_Taksit_Sayisi = CInt(NULN(T, 0, "a_dtaksay"))
                    .Kdv_Tevkifat_Orani = NULD(T, 0, "a_kdvtevora")
                    .Sube_Id = NULN(T, 0, "a_sube_id")
                    .Vardiya_Id = NULN(T, 0, "a_var_id")
                End With
                Satirlar.Clear()
                Dim D As DataTable = Satir_Tablosu()
                For i As Integer = 0 To D.Rows.Count - 1
                    Satirlar.Add(New Veri_Detay With {
                        .Stok_Id = NULN(D, i, "a_stok_id"), .Depo_Id = NULN(D, i, "a_ambar_id"),
                        .Satir_Islem_Birim_Miktari = NULD(D, i, "a_mik"), .Fatura_Fiyat = NULD(D, i, "a_brmfiy"),
                        .Satir_Islem_Birim_Fiyati = NULD(D, i, "a_sbrmfiy"), .Satir_Islem_Birimi = NULA(D, i, "a_sbrm"),
                        .Satir_Kdv_Orani = NULD(D, i, "a_kdv"), .Satir_Ozel_Tuketim_Vergisi_Orani = NULD(D, i, "a_otv"),
                        .Satir_Iskonto_1_Oran = NULD(D, i, "a_isk"), .Satir_Iskonto_2_Oran = NULD(D, i, "a_isk1"),
                        .Satir_Iskonto_3_Oran = NULD(D, i, "a_isk2"), .Satir_Aciklamasi = NULA(D, i, "a_ack"),
                        .Satir_Personel_Id = NULN(D, i, "a_perid")})
                Next
                Return True
            End Function

            ''' <summary>Approves the saved / found invoice: a_kesin 1 and its stock leaves the line warehouses.</summary>
            Public Function Fatura_Onayla() As Boolean
                Return Onay_Degistir(1)
            End Function

            ''' <summary>Cancels the approval: a_kesin 0 and the stock movement is reversed.</summary>
            Public Function Fatura_OnayIptal() As Boolean
                Return Onay_Degistir(0)
            End Function

            ''' <summary>
            ''' Deletes the found invoice (lines and header). An approved invoice is deleted only
            ''' with Fatura_Baslik.Her_Turlu_Sil = 1, and its stock movement is reversed first.
            ''' </summary>
            Public Function Fatura_Sil() As Boolean
                Hata_text = ""
                If F_Id = 0 Then
                    Hata_text = Sozlukde_Bul("Fatura bulunamadı", L_LISAN)
                    Return False
                End If
                If Onayli_Mi() Then
                    If Fatura_Baslik.Her_Turlu_Sil <> 1 Then
                        Hata_text = Sozlukde_Bul("Onaylı fatura silinemez", L_LISAN)
                        Return False
                    End If
                    If Not Onay_Degistir(0) Then Return False
                End If
                Satirlari_Sil(F_Tur, F_Id)
                If Not SQL_KOS("DELETE FROM " & KUL.tper & "stkcmas WHERE a_tur = " & F_Tur & " AND a_id = " & F_Id, False) Then
                    Hata_text = X_SQL_HATASI.Hata_Metni
                    Return False
                End If
                F_Tur = 0 : F_Id = 0
                Return True
            End Function

            Private Function Onay_Degistir(kesin As Integer) As Boolean
                Hata_text = ""
                If F_Id = 0 Then
                    Hata_text = Sozlukde_Bul("Fatura bulunamadı", L_LISAN)
                    Return False
                End If
                Dim onceki As Boolean = Onayli_Mi()
                Dim kosul As String = " WHERE a_tur = " & F_Tur & " AND a_id = " & F_Id
                If Not SQL_KOS("UPDATE " & KUL.tper & "stkcmas SET a_kesin = " & kesin & kosul, False) Then
                    Hata_text = X_SQL_HATASI.Hata_Metni
                    Return False
                End If
                SQL_KOS("UPDATE " & KUL.tper & "stkcdet SET a_kesin = " & kesin & kosul, False)
                If onceki <> (kesin = 1) Then
                    ' The approved invoice is also the stock movement (stkhmas / stkhdet, gc "C"),
                    ' which printing, points and the reports read; the cancel removes it.
                    SQL_KOS("DELETE FROM " & KUL.tper & "stkhdet" & kosul, False)
                    SQL_KOS("DELETE FROM " & KUL.tper & "stkhmas" & kosul, False)
                    If kesin = 1 Then
                        SQL_KOS("INSERT INTO " & KUL.tper & "stkhmas (a_gc, " & HMAS & ") SELECT 'C', " & HMAS & " FROM " & KUL.tper & "stkcmas" & kosul, False)
                        SQL_KOS("INSERT INTO " & KUL.tper & "stkhdet (a_gc, " & HDET & ") SELECT 'C', " & HDET & " FROM " & KUL.tper & "stkcdet" & kosul, False)
                    End If
                    ' The program makes only sales invoices and receipts: the stock goes out.
                    Dim yon As String = If(kesin = 1, "C+", "C-")
                    Dim D As DataTable = Satir_Tablosu()
                    For i As Integer = 0 To D.Rows.Count - 1
                        BG.stok_miktar(NULN(D, i, "a_stok_id"), NULD(D, i, "a_mik"), yon)
                        BG.depo_stok_miktar(NULN(D, i, "a_ambar_id"), NULN(D, i, "a_stok_id"), NULD(D, i, "a_mik"), yon)
                    Next
                End If
                Return True
            End Function

            Private Const HMAS As String = "a_tur, a_id, a_kod, a_bno, a_ack, a_tarih, a_cari_id, a_ambar_id, a_giskonto, a_isktop, a_kdvtop, a_tuttop, a_cuser, a_cdate, a_ctime, a_muser, a_mdate, a_mtime, a_bloke, a_kesin, a_fcari, a_fadres1, a_fadres2, a_fvno, a_fvda, a_ka, a_irsaliye, a_irsaliyetar, a_fattur, a_katur, a_kayer, a_taksay, a_dkatur, a_dkayer, a_dtaksay, a_harpuan, a_kdvtevora, a_kdvtevtut, a_otvtop, a_vadetarihi, a_sube_id, a_var_id"
            Private Const HDET As String = "a_tur, a_id, a_sira, a_tarih, a_cari_id, a_stok_id, a_ambar_id, a_mik, a_brmfiy, a_kdv, a_kdvtut, a_isk, a_isk1, a_isk2, a_isktut, a_tutar, a_ack, a_bloke, a_kesin, a_otv, a_otvtut, a_fattur, a_fatid, a_perid, a_sbrm, a_sbrmcrp, a_sbrmmik, a_sbrmfiy, a_sube_id"

            Private Function Onayli_Mi() As Boolean
                Return Val(VT_BILGI_Tur(F_Tur, F_Id)) = 1
            End Function

            Private Function VT_BILGI_Tur(tur As Long, id As Long) As String
                Dim T As DataTable = SQL_TABLO("SELECT a_kesin FROM " & KUL.tper & "stkcmas WHERE a_tur = " & tur & " AND a_id = " & id, "T", False, False, False)
                Return NULA(T, 0, "a_kesin")
            End Function

            Private Function Satir_Tablosu() As DataTable
                Return SQL_TABLO("SELECT * FROM " & KUL.tper & "stkcdet WHERE a_tur = " & F_Tur & " AND a_id = " & F_Id & " ORDER BY a_sira", "T", False, False, False)
            End Function

            Private Sub Satirlari_Sil(tur As Long, id As Long)
                SQL_KOS("DELETE FROM " & KUL.tper & "stkcdet WHERE a_tur = " & tur & " AND a_id = " & id, False)
            End Sub
        End Class

        ' A date column as Turkish text.
        Private Function tc_Tarih_Oku(T As DataTable, satir As Integer, alan As String) As String
            If satir >= T.Rows.Count OrElse Not T.Columns.Contains(alan) OrElse IsDBNull(T.Rows(satir)(alan)) Then Return ""
            Dim d As Object = T.Rows(satir)(alan)
            If TypeOf d Is Date Then Return CDate(d).ToString("dd.MM.yyyy")
            Return TTAR.UK2TR(d)
        End Function
#End Region

#Region "Vouchers (nakitgc)"
        ''' <summary>Fields shared by the cash, bank and account vouchers (rows of nakitgc).</summary>
        Public MustInherit Class Dekont_Temeli
            Public V01_Cari_Id As Long
            Public V02_IslemNosu As String = ""
            Public V03_BelgeNosu As String = ""
            Public V04_RefId As Long
            Public V05_Tarihi As String = ""
            Public V06_Aciklama As String = ""
            Public V07_Tutar As Double
            Public V08_IslemYeri As String = ""
            Public V09_YerTur As Long
            Public V10_YerId As Long
            Public V11_Dovid As Long
            Public V12_Dovkur As Double = 1
            Public V13_Dovtut As Double
            Public V14_MasMer As Long
            Public V14_MasYer As Long
            Public V15_SubeId As Long

            ' Writes the voucher row; returns its id, 0 when the insert failed.
            Protected Function Satir_Yaz(tur As Long, id As Long, gc As String, vadeTarihi As String, vardiyaId As Long, ekler As List(Of KeyValuePair(Of String, String))) As Integer
                If id <= 0 Then id = tc_Sonraki_Id(KUL.tper & "nakitgc", tur)
                Dim s As New List(Of KeyValuePair(Of String, String))
                tc_K(s, "a_tur", CStr(tur)) : tc_K(s, "a_id", CStr(id)) : tc_K(s, "a_gc", tc_Metin(gc))
                tc_K(s, "a_cari_id", CStr(V01_Cari_Id))
                tc_K(s, "a_islemno", tc_Metin(If(V02_IslemNosu <> "", V02_IslemNosu, CStr(id))))
                tc_K(s, "a_belgeno", tc_Metin(If(V03_BelgeNosu <> "", V03_BelgeNosu, CStr(id))))
                tc_K(s, "a_ref_id", CStr(V04_RefId)) : tc_K(s, "a_tarih", tc_Tarih(V05_Tarihi)) : tc_K(s, "a_vtarih", tc_Tarih(If(vadeTarihi <> "", vadeTarihi, V05_Tarihi)))
                tc_K(s, "a_ack", tc_Metin(V06_Aciklama)) : tc_K(s, "a_mebla", tc_Sayi(V07_Tutar))
                tc_K(s, "a_yer", tc_Metin(V08_IslemYeri)) : tc_K(s, "a_yertur", CStr(V09_YerTur)) : tc_K(s, "a_yerid", CStr(V10_YerId))
                tc_K(s, "a_did", CStr(V11_Dovid)) : tc_K(s, "a_dkur", tc_Sayi(V12_Dovkur)) : tc_K(s, "a_dtut", tc_Sayi(V13_Dovtut))
                tc_K(s, "a_masmer", CStr(V14_MasMer)) : tc_K(s, "a_masyer", CStr(V14_MasYer)) : tc_K(s, "a_sube_id", CStr(V15_SubeId))
                tc_K(s, "a_var_id", tc_Bos(vardiyaId))
                If ekler IsNot Nothing Then s.AddRange(ekler)
                If Not s.Any(Function(k) k.Key = "a_bloke") Then tc_K(s, "a_bloke", "0")
                s.AddRange(tc_Kayit_Kolonlari())
                If SQL_KOS(tc_Ekle_Cumlesi(KUL.tper & "nakitgc", s), False) Then Return CInt(id)
                Return 0
            End Function

            ''' <summary>Deletes voucher (tur, id).</summary>
            Public Function Dekont_Sil(tur As Long, id As Long) As Boolean
                Return SQL_KOS("DELETE FROM " & KUL.tper & "nakitgc WHERE a_tur = " & tur & " AND a_id = " & id, False)
            End Function
        End Class

        ''' <summary>Cash voucher (29 collection, 30 payment).</summary>
        Public Class XKasa_Dekontlari
            Inherits Dekont_Temeli
            Public V00_id As Long
            Public V00_tur As Long
            Public V00_TurAdi As String = ""
            Public V01_Kasa_Id As Long
            Public V01_VKasa_Id As Long
            Public V05_VadeTarihi As String = ""
            Public V16_VardiyaId As Long

            Public Function Dekont_Ekle(tur As Long) As Int32
                Dim ek As New List(Of KeyValuePair(Of String, String))
                tc_K(ek, "a_kasa_id", CStr(V01_Kasa_Id)) : tc_K(ek, "a_ckasa_id", CStr(V01_VKasa_Id))
                Dim id As Int32 = Satir_Yaz(tur, TSAY.MAX_FIS_KASA(tur, 1), If(tur = 30, "C", "G"), V05_VadeTarihi, V16_VardiyaId, ek)
                If id <> 0 Then V00_id = id : V00_tur = tur
                Return id
            End Function
        End Class

        ''' <summary>Bank / credit-card voucher (65 card sale paid into the bank).</summary>
        Public Class XBanka_Dekontlari
            Inherits Dekont_Temeli
            Public V00_id As Long
            Public V00_tur As Long
            Public V00_TurAdi As String = ""
            Public V01_Banka_Id As Long
            Public V01_Kasa_Id As Long
            Public V01_VBanka_Id As Long
            Public V05_TahsilTarihi As String = ""
            Public V05_VadeTarihi As String = ""
            ''' <summary>"Tek" (single payment, a_tektal 0) or instalments (a_tektal 1).</summary>
            Public V16_Cekim_Turu As String = "Tek"
            Public V17_Cekim_Taksit As Integer
            Public V18_Bloke As Integer
            Public V19_VardiyaId As Long

            Public Function Dekont_Ekle(tur As Long) As Int32
                Dim ek As New List(Of KeyValuePair(Of String, String))
                tc_K(ek, "a_banka_id", CStr(V01_Banka_Id)) : tc_K(ek, "a_kasa_id", CStr(V01_Kasa_Id))
                tc_K(ek, "a_ttarih", tc_Tarih(If(V05_TahsilTarihi <> "", V05_TahsilTarihi, V05_Tarihi)))
                tc_K(ek, "a_bloke", CStr(V18_Bloke)) : tc_K(ek, "a_tektal", If(UCase(Left(Trim(V16_Cekim_Turu), 3)) = "TEK", "0", "1")) : tc_K(ek, "a_taksay", CStr(V17_Cekim_Taksit))
                Dim id As Int32 = Satir_Yaz(tur, TSAY.MAX_FIS_BANKA(tur, 1), "G", V05_VadeTarihi, V19_VardiyaId, ek)
                If id <> 0 Then V00_id = id : V00_tur = tur
                Return id
            End Function

            ''' <summary>Loads voucher (tur, id); False when it does not exist.</summary>
            Public Function Dekont_Bul(tur As Long, id As Long) As Boolean
                Dim T As DataTable = SQL_TABLO("SELECT * FROM " & KUL.tper & "nakitgc WHERE a_tur = " & tur & " AND a_id = " & id, "T", False, False, False)
                If T.Rows.Count = 0 Then Return False
                V00_tur = tur : V00_id = id
                V01_Cari_Id = NULN(T, 0, "a_cari_id") : V01_Banka_Id = NULN(T, 0, "a_banka_id") : V01_Kasa_Id = NULN(T, 0, "a_kasa_id")
                V02_IslemNosu = NULA(T, 0, "a_islemno") : V03_BelgeNosu = NULA(T, 0, "a_belgeno") : V04_RefId = NULN(T, 0, "a_ref_id")
                V05_Tarihi = tc_Tarih_Oku(T, 0, "a_tarih") : V05_VadeTarihi = tc_Tarih_Oku(T, 0, "a_vtarih") : V05_TahsilTarihi = tc_Tarih_Oku(T, 0, "a_ttarih")
                V06_Aciklama = NULA(T, 0, "a_ack") : V07_Tutar = NULD(T, 0, "a_mebla")
                V08_IslemYeri = NULA(T, 0, "a_yer") : V09_YerTur = NULN(T, 0, "a_yertur") : V10_YerId = NULN(T, 0, "a_yerid")
                V11_Dovid = NULN(T, 0, "a_did") : V12_Dovkur = NULD(T, 0, "a_dkur") : V13_Dovtut = NULD(T, 0, "a_dtut")
                V14_MasMer = NULN(T, 0, "a_masmer") : V14_MasYer = NULN(T, 0, "a_masyer") : V15_SubeId = NULN(T, 0, "a_sube_id")
                V16_Cekim_Turu = If(NULN(T, 0, "a_tektal") = 0, "Tek", "Taksit") : V17_Cekim_Taksit = CInt(NULN(T, 0, "a_taksay")) : V18_Bloke = CInt(NULN(T, 0, "a_bloke"))
                V19_VardiyaId = NULN(T, 0, "a_var_id")
                Return True
            End Function
        End Class

        ''' <summary>Current accounts (cari): cards and account vouchers.</summary>
        Public Class XCari

            ''' <summary>New customer card in the cari table.</summary>
            Public Class Cari_Kartlar
                Public Cari_Hesap_Kodu As String = ""
                Public Cari_Hesap_Adi As String = ""
                Public Fatura_Adresi_Gsm As String = ""
                Public Fatura_Adres_1Satiri As String = ""
                Public Fatura_Adres_2Satiri As String = ""
                Public Fatura_Adres_3Satiri As String = ""

                ''' <summary>
                ''' Adds the card and returns its id (0 = not added). `sormadan` and `zorla`: the
                ''' card is written without asking anything (this stand-in never asks).
                ''' </summary>
                Public Function Kayit_Ekle(sormadan As Boolean, zorla As Boolean) As Long
                    Dim tablo As String = KUL.tfrm & "cari"
                    Dim T As DataTable = SQL_TABLO("SELECT MAX(a_id) AS EB FROM " & tablo, "T", False, False, False)
                    Dim id As Long = NULN(T, 0, "EB") + 1
                    Dim kod As String = If(Cari_Hesap_Kodu <> "", Cari_Hesap_Kodu, CStr(id))
                    Dim s As New List(Of KeyValuePair(Of String, String))
                    tc_K(s, "a_id", CStr(id)) : tc_K(s, "a_kod", tc_Metin(kod)) : tc_K(s, "a_adi", tc_Metin(Cari_Hesap_Adi))
                    tc_K(s, "a_fgsm", tc_Metin(Fatura_Adresi_Gsm)) : tc_K(s, "a_fadres1", tc_Metin(Fatura_Adres_1Satiri))
                    tc_K(s, "a_fadres2", tc_Metin(Fatura_Adres_2Satiri)) : tc_K(s, "a_fadres3", tc_Metin(Fatura_Adres_3Satiri))
                    tc_K(s, "a_abakiye", "0") : tc_K(s, "a_bbakiye", "0") : tc_K(s, "a_bakiye", "0") : tc_K(s, "a_bakiyetur", "''")
                    s.AddRange(tc_Kayit_Kolonlari())
                    If SQL_KOS(tc_Ekle_Cumlesi(tablo, s), False) Then
                        Cari_Hesap_Kodu = kod
                        Return id
                    End If
                    Return 0
                End Function
            End Class

            ''' <summary>Account voucher (23) of a customer.</summary>
            Public Class XCari_Hesap_Dekontlari
                Inherits Dekont_Temeli
                Public V16_VadeTarihi As String = ""

                Public Function Dekont_Ekle(tur As Long) As Int32
                    Return Satir_Yaz(tur, TSAY.MAX_FIS_CH(tur, 1), "G", V16_VadeTarihi, 0, Nothing)
                End Function
            End Class
        End Class
#End Region

#Region "Account mirror entry"
        ''' <summary>
        ''' The current-account side of a document ("ters işlem"): EKLE / CARI_EKLE write one row
        ''' of the account movement table carihar (a_tur = the argument), ISLEM_SIL removes the
        ''' rows of (tur, islem no). True = done.
        ''' </summary>
        Public Class TERS_ISLEM
            Public T03_T_ID As Long
            Public T04_ISLEM_NO As String = ""
            Public T05_BELGE_NO As String = ""
            Public T06_REF_ID As Long
            Public T07_TARIH As Object = ""
            Public T08_ACK As String = ""
            Public T09_MEBLA As Double
            Public T10_YER As String = ""
            Public T11_YER_ID As Long
            Public T12_YER_TUR As Long
            Public T13_TIP As String = ""
            Public T14_VTARIH As Object = ""

            ''' <summary>Mirror entry of a document of type `tur` (10 invoice, 29 cash …) on account T03_T_ID.</summary>
            Public Function EKLE(tur As Long) As Boolean
                Return Yaz(tur, If(T13_TIP <> "", T13_TIP, T10_YER))
            End Function

            ''' <summary>Entry made on the account itself (voucher type `tur`, e.g. 23).</summary>
            Public Function CARI_EKLE(tur As Long) As Boolean
                Return Yaz(tur, "CARI")
            End Function

            Public Function ISLEM_SIL(tur As Long, islemNo As Object) As Boolean
                Return SQL_KOS("DELETE FROM " & KUL.tper & "carihar WHERE a_tur = " & tur & " AND a_islemno = " & tc_Metin(islemNo), False)
            End Function

            Private Function Yaz(tur As Long, tip As String) As Boolean
                Dim tablo As String = KUL.tper & "carihar"
                Dim vade As Object = T14_VTARIH
                If vade Is Nothing OrElse CStr(vade).Trim() = "" Then vade = T07_TARIH
                Dim s As New List(Of KeyValuePair(Of String, String))
                tc_K(s, "a_tur", CStr(tur)) : tc_K(s, "a_id", CStr(tc_Sonraki_Id(tablo, tur)))
                tc_K(s, "a_cari_id", CStr(T03_T_ID)) : tc_K(s, "a_islemno", tc_Metin(T04_ISLEM_NO)) : tc_K(s, "a_belgeno", tc_Metin(T05_BELGE_NO))
                tc_K(s, "a_ref_id", CStr(T06_REF_ID)) : tc_K(s, "a_tarih", tc_Tarih(T07_TARIH)) : tc_K(s, "a_vtarih", tc_Tarih(vade))
                tc_K(s, "a_ack", tc_Metin(T08_ACK)) : tc_K(s, "a_mebla", tc_Sayi(T09_MEBLA))
                tc_K(s, "a_yer", tc_Metin(T10_YER)) : tc_K(s, "a_yerid", CStr(T11_YER_ID)) : tc_K(s, "a_yertur", CStr(T12_YER_TUR)) : tc_K(s, "a_tip", tc_Metin(tip))
                s.AddRange(tc_Kayit_Kolonlari())
                Return SQL_KOS(tc_Ekle_Cumlesi(tablo, s), False)
            End Function
        End Class
#End Region

    End Module
End Namespace
