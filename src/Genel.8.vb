' Provides the restaurant-order module's helpers for customer risk checks, licence lookup, payment
' posting, invoice cancellation and automatic production records. They all work through SQL text
' built against per-company (KUL.tfrm) or per-period (KUL.tper) table prefixes, run by the
' eyazdll4 helpers. TahsilatIsle and FaturaIptalEt are a pair: the first writes a cash or card
' voucher and a faturakapat link row numbered per invoice. The second reads those link rows back
' to delete each voucher before removing the links and the invoice itself. Risk_Limit_Kontrol may
' show a blocking question to the user, so it is meant to run before an amount is posted.
Imports System.Data.SqlClient
Imports eyaz
Imports eyaz.eyazdll4
Imports eyaz.eyazdll4.TTAR
Imports eyaz.eyazdll4.TSAY

Partial Module Genel
#Region "RİSK LİMİT KONTROL"

    ''' <summary>
    ''' Returns True when the amount may be posted, or False when it may not. The a_risk value of
    ''' the account selects the mode: 0 skips the check, 1 asks the user, and 2 refuses. Any other
    ''' value falls through to True.
    ''' </summary>
    Public Function Risk_Limit_Kontrol(ByVal CID As Int64, ByVal Tutar As Double) As Boolean
        Dim RISK As Int64 = 0
        Dim RISKLIMIT As Double = 0
        Dim BAKIYE As Double = 0
        Dim BAKIYE_TUR As String = ""
        Dim SQL As String = ""
        Dim DT As DataTable = New DataTable
        Dim CekTuru As Double = 0

        ' A zero amount can never push the balance further, so the database is not read at all.
        If Tutar = 0 Then
            Return True
        End If

        ' Val turns whatever text comes back into a number, so an empty or non-numeric result
        ' counts as risk mode 0.
        RISK = Val(eyazdll4.VT_BILGI(KUL.tfrm + "cari", "a_id", "a_risk", CID))

        If RISK <> 0 Then
            RISKLIMIT = Val(eyazdll4.VT_BILGI(KUL.tfrm + "cari", "a_id", "a_risklim", CID))
            BAKIYE = Val(eyazdll4.VT_BILGI(KUL.tfrm + "cari", "a_id", "a_bakiye", CID))
            BAKIYE_TUR = Trim(eyazdll4.VT_BILGI(KUL.tfrm + "cari", "a_id", "a_bakiyetur", CID))

            ' Only when this parameter equals XL_Hayir are cheques still in the portfolio for this
            ' account summed and subtracted from the limit. Otherwise the full limit is available.
            If eyazdll4.Parametre(-1, "057") = eyazdll4.XL_Hayir Then
                SQL = "SELECT  SUM(Det.a_tutar) AS TOPLAM"
                SQL = SQL & " FROM "
                SQL = SQL & " " & KUL.tfrm & "bordro AS Mas INNER JOIN"
                SQL = SQL & " " & KUL.tfrm & "bordrodetay AS Det ON Mas.a_tur = Det.a_tur AND Mas.a_id = Det.a_masterid"
                ' Rows must be of type ÇG or SG, belong to this account and have detail status
                ' 'Portföyde'. The totals of matching detail lines are added together.
                SQL = SQL & " WHERE (Mas.a_tur = N'ÇG' OR Mas.a_tur = N'SG') AND (Mas.a_cariid = " & CID & ") AND (Det.a_durum = N'Portföyde')"
                DT = eyazdll4.SQL_TABLO(SQL, "T")
                CekTuru = eyazdll4.NULD(DT, 0, "TOPLAM")
            Else
                CekTuru = 0
            End If


            ' A "B" or empty balance type adds the amount to the balance. For example, balance
            ' 800, amount 300, limit 1000 and cheques 100 give 1100 >= 900, so the limit counts as
            ' exceeded. Equality also counts, because the test is >=.
            If BAKIYE_TUR = "B" Or BAKIYE_TUR = "" Then
                If (BAKIYE + Tutar) >= (RISKLIMIT - CekTuru) Then
                    ' Answering XL_Hayir blocks the posting, and any other answer lets it go
                    ' ahead.
                    If RISK = 1 Then
                        If eyazdll4.SORU("Bilgi", "Müşteri Bakiye Limitini Aşıyor İşleme Devamedilsin mi ?", "HE") = eyazdll4.XL_Hayir Then
                            Return False
                        Else
                            Return True
                        End If
                    ElseIf RISK = 2 Then
                        eyazdll4.SORU("Bilgi", "Müşteri Bakiye Limitini Aşıyor İşleme Durduruluyor !", "T")
                        Return False
                    End If
                End If
            End If

            ' For an "A" balance the existing balance is subtracted from the amount. For example,
            ' balance 200, amount 500, limit 1000 and cheques 0 give 300 >= 1000, which is false,
            ' so True is returned. In mode 2 this branch returns False without showing a message.
            If BAKIYE_TUR = "A" Then
                If (Tutar - BAKIYE) >= (RISKLIMIT - CekTuru) Then
                    If RISK = 1 Then
                        If eyazdll4.SORU("Bilgi", "Müşteri Bakiye Limitini Aşıyor İşleme Devamedilsin mi ?", "HE") = eyazdll4.XL_Hayir Then
                            Return False
                        Else
                            Return True
                        End If
                    ElseIf RISK = 2 Then
                        Return False
                    End If
                Else
                    Return True
                End If
            End If
        End If

        ' Reached when risk is 0, the limit is not hit under "B", the balance type is neither "A"
        ' nor "B"/empty, or the mode is neither 1 nor 2.
        Return True
    End Function

#End Region

#Region "LISANS GETIR"
    ''' <summary>
    ''' Reads the licence code and password from the local machine registry and looks up the
    ''' matching sale record. Any exception, such as a missing key or no matching row, returns an
    ''' object with every field emptied.
    ''' </summary>
    Public Function LisansGetir() As LisansBilgisi
        Dim Rtn As New LisansBilgisi
        Dim registry As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine
        Try
            ' OpenSubKey returns Nothing for a missing key, so the following GetValue throws and
            ' control goes to the Catch.
            registry = registry.OpenSubKey("SOFTWARE\\E-YAZ\\ADISYON")
            Rtn.LisansKodu = registry.GetValue("Lisans_Kodu")
            Rtn.LisansSifresi = registry.GetValue("Lisans_Sifre")
            Dim sql As String = String.Empty
            sql = sql & "SELECT bayi_satis_master.a_id,  bayi_satis_master.a_tarih,  bayi_bayiler.a_adi AS bayiadi,  bayi_musteri.a_adi AS musteriadi,  bayi_satismasterdurum.a_adi AS durumadi,bayi_satis.a_lkod,bayi_satis.a_lpass,a_kulsay,bayi_bayiler.a_adres1,bayi_bayiler.a_adres2,bayi_bayiler.a_adres3,bayi_urunler.a_adi AS urunAdi " & vbNewLine
            sql = sql & "FROM " & vbNewLine
            sql = sql & "bayi_satis_master  INNER JOIN bayi_musteri ON bayi_satis_master.a_mid = bayi_musteri.a_id  " & vbNewLine
            sql = sql & "INNER JOIN bayi_satis ON bayi_satis.a_masid = bayi_satis_master.a_id " & vbNewLine
            sql = sql & "INNER JOIN bayi_bayiler ON bayi_satis_master.a_bid = bayi_bayiler.a_id " & vbNewLine
            sql = sql & "INNER JOIN bayi_satismasterdurum ON bayi_satis_master.a_sipdurum = bayi_satismasterdurum.a_id " & vbNewLine
            sql = sql & "INNER JOIN bayi_urunler ON bayi_satis.a_uid = bayi_urunler.a_id" & vbNewLine
            ' Code and password are passed as parameters, not concatenated into the text. Only
            ' sales with a_sipdurum = 2 qualify.
            sql = sql & "WHERE (bayi_satis_master.a_sipdurum =2) AND a_lkod = @lkod AND a_lpass = @lpass "
            Dim conn As New SqlConnection(WBSQL)
            Dim da As New SqlDataAdapter(sql, conn)
            ' A registry value that is missing (Nothing) is sent as an empty string, because a
            ' null parameter value would not be accepted.
            da.SelectCommand.Parameters.AddWithValue("@lkod", If(Rtn.LisansKodu, String.Empty))
            da.SelectCommand.Parameters.AddWithValue("@lpass", If(Rtn.LisansSifresi, String.Empty))
            Dim dt As New DataTable
            ' Fill opens and closes the connection itself. When nothing matches, dt has no rows
            ' and the Rows(0) access below throws into the Catch.
            da.Fill(dt)

            ' Only the first matching row is used, even if the query returns several.
            Rtn.FirmaAdi = dt.Rows(0).Item("musteriadi")
            Rtn.LisansTarihi = TTAR.UK2TR(dt.Rows(0).Item("a_tarih"))
            Rtn.LisansID = dt.Rows(0).Item("a_id")
            Rtn.BayiAdi = CStr(dt.Rows(0).Item("bayiadi"))
            ' The three address lines are joined with single spaces, so an empty middle line
            ' leaves two adjacent spaces.
            Rtn.BayiAdresi = String.Join(" ", dt.Rows(0).Item("a_adres1"), dt.Rows(0).Item("a_adres2"), dt.Rows(0).Item("a_adres3"))
            Rtn.TerminalSayisi = dt.Rows(0).Item("a_kulsay")
            ' The terminal name is this machine's name, not a value from the database.
            Rtn.TerminalAdi = Environment.MachineName
            Rtn.LisansPaketBilgisi = CStr(dt.Rows(0).Item("urunAdi"))
        Catch ex As Exception
            ' The code and password read from the registry are cleared too, so after a failure the
            ' caller sees no trace of them.
            Rtn.BayiAdi = String.Empty
            Rtn.BayiAdresi = String.Empty
            Rtn.FirmaAdi = String.Empty
            Rtn.LisansID = String.Empty
            Rtn.LisansKodu = String.Empty
            Rtn.LisansPaketBilgisi = String.Empty
            Rtn.LisansSifresi = String.Empty
            Rtn.LisansTarihi = String.Empty
            Rtn.TerminalAdi = String.Empty
            Rtn.TerminalSayisi = 0
            Return Rtn
        End Try

        Return Rtn
    End Function
#End Region

    ''' <summary>
    ''' Returns False without writing anything if ETur is neither 29 (cash) nor 65 (card), or if the
    ''' voucher was not created. If the link row cannot be written, the voucher is deleted and
    ''' False is returned; otherwise it returns True.
    ''' </summary>
    Public Function TahsilatIsle(ByVal FatTUR As Int32, ByVal FatID As Int32, ByVal AdisyonId As Int32, ByVal CariId As Int32, ByVal RefId As Int32, ByVal Tutar As Double, ByVal ETur As Int32, ByVal SUBE_ID As Int32, ByVal VARDIYAID As Int32) As Boolean
        Dim ACK As String = ""
        Dim YER As String = ""
        Dim EID As Int32 = 0
        Dim DT As DataTable = New DataTable
        Dim S As Int32 = 0
        Dim SQL As String = ""
        ' The link row number continues per invoice type and id. For example, with existing rows 1
        ' and 2, S becomes 3.
        SQL = "SELECT MAX(a_sira) AS EBID"
        SQL = SQL & " FROM " & KUL.tper & "faturakapat"
        SQL = SQL & " WHERE (a_ftur = " & FatTUR & ") AND (a_fid = " & FatID & ")"
        DT = eyazdll4.SQL_TABLO(SQL, "T")
        S = eyazdll4.NULN(DT, 0, "EBID") + 1

        ACK = VT_BILGI(KUL.tfrm + "cari", "a_id", "a_adi", CariId)
        ' Produces text like "<account name> İşl 15 Nolu 7 Nolu Adisyon Karşılığında Alınan" for
        ' invoice 15 and order 7.
        ACK = ACK & " İşl " & FatID & " Nolu " & AdisyonId & " Nolu Adisyon Karşılığında Alınan"

        Select Case ETur
            ' Cash collection: RefId is the cash box. The currency id is 0, the rate is 1 and the
            ' foreign amount equals Tutar, so the voucher is in local currency.
            Case 29
                Dim A As New XKasa_Dekontlari
                A.V00_id = 0
                A.V00_tur = 29
                A.V00_TurAdi = "Kasa Tahsilat Fişi"
                A.V01_Cari_Id = CariId
                A.V01_Kasa_Id = RefId
                A.V01_VKasa_Id = 0
                A.V02_IslemNosu = ""
                A.V03_BelgeNosu = ""
                A.V04_RefId = CariId
                A.V05_Tarihi = eyazdll4.TTAR.TARIH()
                A.V05_VadeTarihi = eyazdll4.TTAR.TARIH()
                A.V06_Aciklama = ACK
                A.V07_Tutar = Tutar
                A.V08_IslemYeri = "KASA"
                A.V09_YerTur = 0
                A.V10_YerId = 0
                A.V11_Dovid = 0
                A.V12_Dovkur = 1
                A.V13_Dovtut = Tutar
                A.V14_MasMer = 0
                A.V14_MasYer = 0
                A.V15_SubeId = SUBE_ID
                A.V16_VardiyaId = VARDIYAID
                ' The returned id is kept in EID. It is both the success signal tested below and
                ' the key written into the link row.
                EID = A.Dekont_Ekle(29)
                YER = "Kasa"
            ' Card collection: RefId is the bank. It is recorded as a single draw with one
            ' instalment, and both dates are today's.
            Case 65
                Dim A As New XBanka_Dekontlari
                A.V00_id = 0
                A.V00_tur = 65
                A.V00_TurAdi = "Kredi Kartı Satış Bankaya Yatan"
                A.V01_Cari_Id = CariId
                A.V01_Banka_Id = RefId
                A.V01_Kasa_Id = 0
                A.V01_VBanka_Id = 0
                A.V02_IslemNosu = ""
                A.V03_BelgeNosu = ""
                A.V04_RefId = CariId
                A.V05_TahsilTarihi = eyazdll4.TTAR.TARIH()
                A.V05_VadeTarihi = eyazdll4.TTAR.TARIH()
                A.V05_Tarihi = eyazdll4.TTAR.TARIH()
                A.V06_Aciklama = ACK
                A.V07_Tutar = Tutar
                A.V08_IslemYeri = "BANKA"
                A.V09_YerTur = 0
                A.V10_YerId = 0
                A.V11_Dovid = 0
                A.V12_Dovkur = 1
                A.V13_Dovtut = Tutar
                A.V14_MasMer = 0
                A.V14_MasYer = 0
                A.V15_SubeId = SUBE_ID
                A.V16_Cekim_Turu = "Tek"
                A.V17_Cekim_Taksit = 1
                A.V18_Bloke = 1
                A.V19_VardiyaId = VARDIYAID
                EID = A.Dekont_Ekle(65)
                YER = "Banka"
        End Select


        ' EID also stays 0 when ETur matched neither Case, because no voucher was created.
        If EID = 0 Then
            Return False
        End If



        ' The link row ties the invoice (a_ftur, a_fid, a_sira) to the voucher (a_etur, a_eid).
        ' FaturaIptalEt later relies on this to delete it.
        SQL = "INSERT INTO " & KUL.tper & "faturakapat (a_ftur, a_fid, a_sira, a_evrak, a_refid, a_etur, a_eid, a_cstur, a_masterid, a_cihazid, a_tarih, a_ack, a_tutar)"
        SQL = SQL & " VALUES "
        SQL = SQL & " ("
        SQL = SQL & " " & FatTUR & ", "
        SQL = SQL & " " & FatID & ", "
        SQL = SQL & " " & S & ", "
        SQL = SQL & " '" & YER & "' , "
        SQL = SQL & " " & RefId & ", "
        SQL = SQL & " " & ETur & ", "
        SQL = SQL & " " & EID & ", "
        SQL = SQL & " '' , "
        SQL = SQL & "  " & 0 & ", "
        SQL = SQL & "  " & 0 & ", "
        SQL = SQL & " '" & TR2UK(TARIH()) & "' , "
        SQL = SQL & " '" & YER & " Tahsilat Fatura İçin' , "
        ' Invariant culture writes the decimal separator as a point, for example 12.5 rather than
        ' 12,5, as SQL numeric literals require.
        SQL = SQL & "  " & Tutar.ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
        SQL = SQL & " )"
        ' If the link cannot be written, the voucher just created is deleted with the same type,
        ' so no unlinked voucher is left.
        If Not eyazdll4.SQL_KOS(SQL, False) Then
            Select Case ETur
                Case 29
                    Dim TQ As New XKasa_Dekontlari
                    TQ.Dekont_Sil(29, EID)
                Case 65
                    Dim TQ As New XBanka_Dekontlari
                    TQ.Dekont_Sil(65, EID)
            End Select
            Return False
        End If
        Return True
    End Function


    ''' <summary>
    ''' Undoes every payment linked to an invoice and then deletes the invoice. Vouchers must go
    ''' first, because their types and ids are only known from the faturakapat rows deleted
    ''' afterwards.
    ''' </summary>
    Public Sub FaturaIptalEt(ByVal TUR As Int32, ByVal ID As Int32)
        Dim SORGU As String = ""
        Dim FATURA As New X_Fatura

        Dim FK As DataTable = eyazdll4.SQL_TABLO("SELECT * FROM " & KUL.tper & "faturakapat WHERE a_fid = " & ID & " AND a_ftur = " & TUR, "T")
        Dim FK_TUR As Int64 = 0
        'NAKİTLER SİLİNİYOR
        For I As Int32 = 0 To FK.Rows.Count - 1
            FK_TUR = eyazdll4.NULN(FK, I, "a_etur")
            Select Case FK_TUR
                ' Types 29 and 30 are both deleted through the cash voucher class, with the stored
                ' type passed through.
                Case 29, 30
                    Dim TQ As New XKasa_Dekontlari
                    TQ.Dekont_Sil(eyazdll4.NULN(FK, I, "a_etur"), eyazdll4.NULN(FK, I, "a_eid"))
                ' Card vouchers are looked up in nakitgc first, because a card row may belong to a
                ' group that shares an a_kkt_mas value.
                Case 65
                    Dim DT As New DataTable
                    Dim SorguA As String = ""
                    SorguA = ""
                    SorguA = "SELECT  a_tur, a_id, a_gc, a_kasa_id, a_cari_id, a_banka_id, a_personel_id, a_islemno, a_belgeno, a_ref_id, a_tarih, a_ack, a_mebla, a_odenen, a_yer, a_yerid, a_yertur, "
                    SorguA = SorguA & " a_odyer, a_odid, a_cuser, a_cdate, a_ctime, a_muser, a_mdate, a_mtime, a_bloke, a_did, a_dtut, a_dkur, mf_tur, mf_id, a_vtarih, a_tip, a_cka, a_ckasa_id,"
                    SorguA = SorguA & " a_masmer, a_masyer, a_sube_id, a_tektal, a_taksay, a_var_id, a_hplan_id, a_ttarih, mft_tur, mft_id, a_kkt_mas, a_kkt_komy"
                    SorguA = SorguA & " FROM " & KUL.tper & "nakitgc"
                    SorguA = SorguA & " WHERE (a_tur = " & eyazdll4.NULN(FK, I, "a_etur") & ") AND (a_id = " & eyazdll4.NULN(FK, I, "a_eid") & ")"
                    DT = eyazdll4.SQL_TABLO_2005(B_SQL, SorguA, "T")
                    ' For a grouped card row, the account voucher of type 23 with the group id is
                    ' deleted. Then every type-65 row of that group is removed, not only the one
                    ' linked to this invoice.
                    If eyazdll4.NULN(DT, 0, "a_kkt_mas") <> 0 Then
                        Dim DTIPTAL As New DataTable
                        Dim N As Integer = 0
                        SorguA = ""
                        SorguA = "SELECT a_tur, a_id, a_mebla"
                        SorguA = SorguA & " FROM " & KUL.tper & "nakitgc"
                        SorguA = SorguA & " WHERE a_tur=65 AND a_kkt_mas=" & eyazdll4.NULN(DT, 0, "a_kkt_mas") & ""
                        DTIPTAL = eyazdll4.SQL_TABLO(SorguA, "T")

                        Dim CKK As New XCari.XCari_Hesap_Dekontlari
                        CKK.Dekont_Sil(23, eyazdll4.NULN(DT, 0, "a_kkt_mas"))

                        SorguA = ""
                        SorguA = "DELETE "
                        SorguA = SorguA & " FROM " & KUL.tper & "nakitgc "
                        SorguA = SorguA & " WHERE a_tur= 65 AND a_kkt_mas=" & eyazdll4.NULN(DT, 0, "a_kkt_mas") & ""
                        If eyazdll4.SQL_KOS(SorguA) Then

                        End If

                    Else
                        Dim TQ As New XBanka_Dekontlari
                        ' An ungrouped card voucher is deleted only if Dekont_Bul finds it, so a
                        ' voucher that was already removed is skipped. Link types other than 29,
                        ' 30 and 65 are left untouched.
                        If TQ.Dekont_Bul(eyazdll4.NULN(FK, I, "a_etur"), eyazdll4.NULN(FK, I, "a_eid")) Then
                            TQ.Dekont_Sil(eyazdll4.NULN(FK, I, "a_etur"), eyazdll4.NULN(FK, I, "a_eid"))
                        End If
                    End If
            End Select
        Next

        SORGU = ""
        SORGU = "DELETE FROM " & KUL.tper & "faturakapat"
        SORGU = SORGU & " WHERE (a_ftur = " & TUR & ") AND (a_fid = " & ID & ")"
        ' All link rows for this invoice are removed in one statement after their vouchers are
        ' gone.
        eyazdll4.SQL_KOS(SORGU, False)


        FATURA.Fatura_Bul(TUR, ID)
        ' The invoice is deleted only if cancelling its approval succeeds. It is then loaded again
        ' before deletion, and Her_Turlu_Sil is set to 1 first.
        If FATURA.Fatura_OnayIptal() Then
            FATURA.Fatura_Bul(TUR, ID)
            FATURA.Fatura_Baslik.Her_Turlu_Sil = 1
            FATURA.Fatura_Sil()
        End If
    End Sub

    ''' <summary>
    ''' Yer is appended to the company prefix as a table name and joined as the order lines. Lines
    ''' in that table matching M_ID and AdisyonNo whose item has a_otouret = 1 for the line's branch
    ''' are selected. For each selected line, stock is processed and one type-64 uretimgc row is
    ''' inserted.
    ''' </summary>
    Public Sub uretim_emri(ByVal M_ID As Int64, ByVal AdisyonNo As Integer, ByVal Yer As String)

        Dim Sorgu As String = ""

        Dim URETIM_DEPO As Int64 = 0
        Dim gc As Int64 = 0
        Dim TC As Int64 = 64
        Dim GCODU As String = ""
        Dim a_cari_id As Int64 = 0
        Dim a_kasa_id As Int64 = 0
        Dim a_banka_id As Int64 = 0
        Dim a_yerid As Int64 = 0
        Dim Yeni_No As Int64 = 0
        Dim Kk As Integer = 0
        Dim dt As DataTable = New DataTable
        Dim dt_det As DataTable = New DataTable
        Dim SubeID As Int64 = 0

        TC = 64
        ' a_gc for every inserted row comes from the maxid row whose id is 64.
        GCODU = Trim(VT_BILGI(KUL.tper + "maxid", "a_id", "a_gc", TC))

        Sorgu = ""
        Sorgu = "SELECT UM.a_cari_id, UM.a_id, UM.a_kod, USB.a_otouret, Adisyon.a_mid,Adisyon.a_subeid,Adisyon.a_mutfakid, "
        Sorgu = Sorgu & " Adisyon.a_sira, Adisyon.a_sid, Adisyon.a_mik, Adisyon.a_brf, "
        Sorgu = Sorgu & " Adisyon.a_tut, Adisyon.a_not, Adisyon.a_userid"
        Sorgu = Sorgu & " FROM  " & KUL.tfrm & "01_uagacmas AS UM INNER JOIN"
        Sorgu = Sorgu & " " & KUL.tfrm & "01_uagacsube AS USB ON UM.a_tur = USB.a_tur AND UM.a_id = USB.a_id INNER JOIN"
        Sorgu = Sorgu & " " & KUL.tfrm & Yer & " AS Adisyon ON UM.a_cari_id = Adisyon.a_sid AND USB.a_subeid = Adisyon.a_subeid"
        Sorgu = Sorgu & " WHERE(Adisyon.a_mid = " & M_ID & ") AND (Adisyon.a_master_id = " & AdisyonNo & ")"
        Sorgu = Sorgu & " AND (USB.a_otouret = 1)"
        dt = eyazdll4.SQL_TABLO(Sorgu, "T")
        SubeID = eyazdll4.NULN(dt, 0, "a_subeid")

        ' The depot is looked up from the kitchen of the first selected line only and then used
        ' for every line. A missing or zero depot falls back to depot 1.
        URETIM_DEPO = Val(VT_BILGI(KUL.tfrm + "men_mutfak", "a_id", "a_depo", NULN(dt, 0, "a_mutfakid")))
        If URETIM_DEPO = 0 Then URETIM_DEPO = 1


        ' When no line qualifies the loop body never runs, so nothing is written.
        For Kk = 0 To dt.Rows.Count - 1

            a_kasa_id = 0
            a_banka_id = 0
            ' The a_id of the production record is what is stored in a_cari_id and a_ref_id of the
            ' row below.
            a_cari_id = eyazdll4.NULN(dt, Kk, "a_id")
            STOK_ISLE(a_kasa_id, a_banka_id, URETIM_DEPO, eyazdll4.NULA(dt, Kk, "a_kod"), eyazdll4.NULD(dt, Kk, "a_mik"))
            ' A new number is taken for each line, so every order line gets its own uretimgc row
            ' with its own 'ÜRT-' document number.
            Yeni_No = MAX_FIS_URETGC(64, 1)

            Sorgu = ""
            Sorgu = "INSERT INTO " & KUL.tper & "uretimgc ( a_tur, a_id, a_gc, a_cari_id, a_kasa_id, a_banka_id, a_islemno, a_belgeno, a_ref_id, a_tarih, a_ack, a_mebla, a_yer, a_yerid, a_cuser, a_cdate, a_ctime, a_muser, a_mdate, a_mtime )"
            Sorgu = Sorgu & " SELECT "
            Sorgu = Sorgu & " " & TC & " AS a_tur, "
            Sorgu = Sorgu & " " & Yeni_No & " AS a_id, "
            Sorgu = Sorgu & " '" & GCODU & "' AS a_gc, "
            Sorgu = Sorgu & " " & a_cari_id & " AS a_cari_id, "
            Sorgu = Sorgu & " " & a_kasa_id & " AS a_kasa_id, "
            Sorgu = Sorgu & " " & a_banka_id & " AS a_banka_id, "
            Sorgu = Sorgu & " 'ÜRT-" & Yeni_No & "' AS a_islemno, "
            Sorgu = Sorgu & " 'ÜRT-" & Yeni_No & "' AS a_belgeno, "
            Sorgu = Sorgu & "  " & a_cari_id & "  AS a_ref_id, "
            Sorgu = Sorgu & " '" & TR2UK(TARIH()) & "' AS a_tarih, "
            Sorgu = Sorgu & " '" & "" & "' AS a_ack, "
            ' The line quantity is written as a_mebla, formatted with invariant culture so the
            ' decimal separator is a point.
            Sorgu = Sorgu & " " & eyazdll4.NULD(dt, Kk, "a_mik").ToString(System.Globalization.CultureInfo.InvariantCulture) & " AS a_mebla, "
            Sorgu = Sorgu & " 'URETIM' AS a_yer, "
            Sorgu = Sorgu & " " & a_yerid & " AS a_yerid, "
            Sorgu = Sorgu & " '" & KUL.KOD & "' AS a_cuser, "
            ' The creation and modification stamps both come from the same current date and time,
            ' with the date passed through TR2UK. The time keeps the short format of the current
            ' culture.
            Sorgu = Sorgu & " '" & TR2UK(DateTime.Now.ToShortDateString).ToString & "' AS a_cdate, "
            Sorgu = Sorgu & " '" & DateTime.Now.ToShortTimeString & "' AS a_ctime, "
            Sorgu = Sorgu & " '" & KUL.KOD & "' AS a_muser, "
            Sorgu = Sorgu & " '" & TR2UK(DateTime.Now.ToShortDateString).ToString & "' AS a_mdate, "
            Sorgu = Sorgu & " '" & DateTime.Now.ToShortTimeString & "' AS a_mtime;"

            If eyazdll4.SQL_KOS(Sorgu, False) Then

            End If

        Next

    End Sub

End Module
