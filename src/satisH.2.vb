' Handles barcode entry for a sales form, plus a panel of buttons for open package orders. A
' scanned code is first split by the configured scale prefixes (25–29) into a stock code and a
' quantity and looked up as a stock card. If that lookup fails, the code is treated as a key into
' a scale export file in the Avery Berkel or Digi RM60 layout, and each matching record is added
' to the current bill. PaketGetir rebuilds the package buttons whenever the form resizes or the
' branch changes. Clicking a button runs PaketYukle, which loads that order into the same table
' and bill fields that the barcode path fills.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports eyaz.eyazdll4
Imports System.IO
Partial Public Class satisH
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents T_BARKOD As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents PanelPaket As System.Windows.Forms.Panel

    ''' <summary>
    ''' Passed unchanged as the general discount rate to AdsUrunEkle for each line added from a
    ''' scale file.
    ''' </summary>
    Dim GenelIskOran As Double
    ''' <summary>
    ''' Passed as the general discount amount alongside GenelIskOran on each scale-file line.
    ''' </summary>
    Dim GenelIskTutar As Double
    ''' <summary>
    ''' Holds the path of the last scale export file read by the barcode handler: the Avery ".001"
    ''' file or the Digi ".csv" found for the key.
    ''' </summary>
    Private SilinecekDosyaYolu As String
    ''' <summary>
    ''' Created once and reused as the font of every package button.
    ''' </summary>
    Private PaketFont As New Font("Tahoma", 10, FontStyle.Bold)
    ''' <summary>
    ''' Acts only on Enter. The whole scan is handled here and the key is swallowed, so the text box
    ''' never gets a newline.
    ''' </summary>
    Private Sub T_BARKOD_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles T_BARKOD.KeyPress

        If e.KeyChar = Chr(13) Then
            e.Handled = True
            Dim WSQL As String = ""
            Dim B As New DataTable
            Dim C As New DataTable
            Dim T0 As New DataTable
            Dim sBarkodStr As String = ""

            Dim sSTR As String = ""

            Dim strUrunKodu As String = ""
            Dim strMiktar As String = ""

            Dim sTUR As String = ""
            Dim sArr As String = ""
            Dim sArr1 As String = ""

            Dim iSistemSonrasiAddCount As Integer = 0
            Dim BulunanUrunKodu As Boolean = False

            Dim StokBul As New eyaz.eyazdll4.STOK_BILGI

            Dim sToplamTutar As Long = 0
            Dim sKalanTutar As Long = 0
            Dim sUrunKodu As String = ""
            Dim sTerTutar As Double = 0

            sUrunKodu = T_BARKOD.Text

            ' The first two characters pick the scale layout. If the prefix has no case below, or
            ' its configuration string is empty, strUrunKodu and strMiktar stay empty and the full
            ' text is looked up as a stock code.
            sBarkodStr = Mid(sUrunKodu, 1, 2)
            strUrunKodu = ""
            strMiktar = ""

            Select Case sBarkodStr
                Case "25"
                    If TERAZI_25 <> "" Then

                        ' Mid uses each prefix's configured 1-based start and length for the
                        ' product part and for the quantity part; sTUR gets that prefix's unit
                        ' type.
                        strUrunKodu = Mid(sUrunKodu, TERAZI_25_BBAS, TERAZI_25_BMIK)
                        strMiktar = Mid(sUrunKodu, TERAZI_25_MBAS, TERAZI_25_MMIK)
                        sTUR = TERAZI_25_GRAD

                    End If
                Case "26"
                    If TERAZI_26 <> "" Then

                        strUrunKodu = Mid(sUrunKodu, TERAZI_26_BBAS, TERAZI_26_BMIK)
                        strMiktar = Mid(sUrunKodu, TERAZI_26_MBAS, TERAZI_26_MMIK)
                        sTUR = TERAZI_26_GRAD

                    End If
                Case "27"
                    If TERAZI_27 <> "" Then

                        strUrunKodu = Mid(sUrunKodu, TERAZI_27_BBAS, TERAZI_27_BMIK)
                        strMiktar = Mid(sUrunKodu, TERAZI_27_MBAS, TERAZI_27_MMIK)
                        sTUR = TERAZI_27_GRAD

                    End If
                Case "28"
                    If TERAZI_28 <> "" Then

                        strUrunKodu = Mid(sUrunKodu, TERAZI_28_BBAS, TERAZI_28_BMIK)
                        strMiktar = Mid(sUrunKodu, TERAZI_28_MBAS, TERAZI_28_MMIK)
                        sTUR = TERAZI_28_GRAD

                    End If

                Case "29"
                    If TERAZI_29 <> "" Then

                        strUrunKodu = Mid(sUrunKodu, TERAZI_29_BBAS, TERAZI_29_BMIK)
                        strMiktar = Mid(sUrunKodu, TERAZI_29_MBAS, TERAZI_29_MMIK)
                        sTUR = TERAZI_29_GRAD

                    End If
            End Select

            ' Replaces the scanned text with the product part only when both parts were extracted.
            ' A unit type other than GR or AD leaves sTerTutar at 0, so Tb_Porsiyon is not touched
            ' later.
            If strUrunKodu <> "" And strMiktar <> "" Then
                sUrunKodu = strUrunKodu

                If sTUR = "GR" Then
                    ' A gram field is turned into kilograms, e.g. "01250" gives 1.25. Anything
                    ' above 15, e.g. "16000" giving 16, is rejected and the box is cleared.
                    sTerTutar = Val(Trim(strMiktar)) / 1000
                    If sTerTutar > 15 Then
                        MKUTU("15 Kilo Üzeri Tartılı Satış Yapılamaz.", "T", "Uyarı")
                        T_BARKOD.Text = ""
                        T_BARKOD.Focus()
                        T_BARKOD.SelectAll()
                        Exit Sub
                    End If
                End If
                If sTUR = "AD" Then
                    ' With the AD unit type, the quantity field is taken as a plain count with no
                    ' scaling.
                    sTerTutar = Val(Trim(strMiktar))
                End If
            End If

            ' The stock lookup runs on the product part, or on the raw text when no scale layout
            ' applied; a failed lookup falls through to the scale-file formats.
            If StokBul.BUL(sUrunKodu) = True Then
                If sTerTutar <> 0 Then
                    Tb_Porsiyon.Text = sTerTutar

                End If
                ' Label10 carries the product id in Tag and its name in Text; the price query uses
                ' the Tag.
                Me.Label10.Tag = StokBul.SKART.S00_id
                Me.Label10.Text = StokBul.SKART.S02_adi
                WSQL = ""
                WSQL += "SELECT M.a_subeid, D.a_sid, S.a_kod, D.a_afiyat, D.a_sfiyat"
                WSQL += " FROM "
                WSQL += " " & KUL.tfrm & "flistem AS M INNER JOIN"
                WSQL += " " & KUL.tfrm & "flisted AS D ON M.a_id = D.a_fid INNER JOIN"
                WSQL += " " & KUL.tfrm & "sube AS S ON M.a_subeid = S.a_id"
                ' Searches for an active price list line for this product in the branch chosen in
                ' ComboBox3, restricted to lists whose start date is on or before today and whose
                ' end date is on or after today.
                WSQL += " WHERE (M.a_aktif = 'E') AND (D.a_sid = " & Val(Label10.Tag) & ") AND (M.a_subeid = " & Val(ComboBox3.SelectedValue) & ")"
                WSQL += " AND (M.a_bastar <= '" & TTAR.TR2UK(TTAR.TARIH()) & "') AND (M.a_bittar >= '" & TTAR.TR2UK(TTAR.TARIH()) & "')"

                B = SQL_TABLO(WSQL, "V", False, False, False)
                ' The first matching list price is used; with no match, the card's own sale price
                ' is used. Tag keeps the raw number and Text the formatted one.
                If B.Rows.Count <> 0 Then
                    Label4.Text = Format(NULD(B, 0, "a_sfiyat"), "##,###.#0")
                    Label4.Tag = NULD(B, 0, "a_sfiyat")
                Else
                    Label4.Tag = Val(StokBul.SKART.S06_sfiyat)
                    Label4.Text = Format(Val(StokBul.SKART.S06_sfiyat), "##,###.#0")
                End If

                ' Resets Dokun_Sat, then runs Button1's Click handler once Label10, Label4 and,
                ' for a weighed code, Tb_Porsiyon are filled.
                Dokun_Sat = False
                Button1.PerformClick()
                T_BARKOD.Text = ""


            Else
                ' Not a stock code, so the scan is treated as the name or key of a scale export
                ' file.
                sStr = T_BARKOD.Text

                iSistemSonrasiAddCount = 0

                Dim A() As String
                Dim B1() As String
                Dim sCLMZ As String = ""
                sTerTutar = 0

                e.Handled = True


                Select Case Avery_berkel_Tur
                    Case "Tek"

                        ' In the Avery Berkel single-file mode, the first 10 characters name the
                        ' file, read from the configured folder with the ".001" extension.
                        strUrunKodu = Mid(sStr, 1, 10)
                        If VAR_MI(Avery_berkel_Dosya & strUrunKodu & ".001") = True Then

                            'Dosyayı okumaya başlayın
                            A = System.IO.File.ReadAllLines(Avery_berkel_Dosya & strUrunKodu & ".001")
                            SilinecekDosyaYolu = Avery_berkel_Dosya & strUrunKodu & ".001"

                            For iSistemSonrasiAddCount = 0 To A.Length - 1

                                ' Each line is comma-separated. Quotes are stripped only from the
                                ' first two fields before the record type is compared.
                                B1 = A(iSistemSonrasiAddCount).Split(",")
                                B1(0) = B1(0).Replace("""", "")
                                B1(1) = B1(1).Replace("""", "")

                                ' Only records whose first fields are "61" and "T", with a zero in
                                ' the fourth field, produce a sale line.
                                If B1(0) = "61" And B1(1) = "T" And B1(3) = 0 Then

                                    ' A zero in field 6 marks the field 11 quantity as grams, so
                                    ' it is divided by 1000; otherwise it is used as a count.
                                    If Val(B1(6)) = 0 Then
                                        sTerTutar = Val(Trim(B1(11))) / 1000
                                    Else
                                        sTerTutar = Val(Trim(B1(11)))
                                    End If
                                    ' Takes the last five characters of field 5 as the stock code,
                                    ' e.g. "0012345678" (length 10) starts at position 6 and gives
                                    ' "45678".
                                    sCLMZ = Mid(B1(5), B1(5).Length - 4, B1(5).Length)

                                    If ST_KART.BUL(sCLMZ) = True Then
                                        ' As for a product barcode, a sale and its bill are opened when none is.
                                        Satis_Ac()
                                        ' Prices the line as a sale, with type 10 and no fixed
                                        ' price list, for the current customer, branch, date and
                                        ' the found stock card; RET_Fiyat is the result passed on.
                                        Dim FiyatBil As New eyaz.X_Fiyat_Bilgi
                                        FiyatBil.Fil_AL_SAT = "SAT"
                                        FiyatBil.Fil_Tur = 10
                                        FiyatBil.Fil_F_List_Id = 0
                                        FiyatBil.Fil_Cari_Id = Val(Label2.Tag)
                                        FiyatBil.Fil_Cari_Kod = ""
                                        FiyatBil.Fil_Sube_Id = Val(ComboBox3.SelectedValue)
                                        FiyatBil.Fil_Isl_Tarih = TTAR.TARIH()
                                        FiyatBil.Fil_STB = ST_KART
                                        FiyatBil.X_Fiyat_Getir()

                                        ' Avery lines are added under the table-order type
                                        ' XL_MasaAdisyon with pending status, on the table in
                                        ' SMASA.Tag and the bill in L_ANOSU.
                                        AdsUrunEkle("", Val(SMASA.Tag), ST_KART.SKART.S00_id, 0, _
                                                     sTerTutar, FiyatBil.RET_Fiyat, "", XL_MasaAdisyon, XL_Bekleyen, Val(Label2.Tag), _
                                                     Val(ComboBox3.SelectedValue), 0, 0, GenelIskOran, GenelIskTutar, 0, Val(L_ANOSU.Text))

                                    End If

                                End If
                            Next

                            ' Clears T_BARKOD, refocuses and refreshes the order, then leaves
                            ' without trying the Digi format.
                            T_BARKOD.Text = ""
                            T_BARKOD.Focus()
                            Masa_Adisyon(Val(SMASA.Tag), Val(L_ANOSU.Text))
                            Exit Sub

                        End If

                    ' Any other Avery mode, or a missing file, falls through to the Digi check.
                    Case Else
                End Select

                'İstenirse buraya istenen format eklenebilir
                Select Case Digi_RM60_Tur
                    Case "Tek"

                        ' In Digi RM60 single-file mode, the scan must start with the configured
                        ' two-character prefix.
                        If Mid(sStr, 1, 2) = Digi_RM60_Barek Then
                            ' The file key is today's year, month and day, then "*" and the five
                            ' characters after the prefix, e.g. a scan with prefix "20" and next
                            ' digits "12345" gives the date followed by "*12345".
                            Dim Anahtar As String = TTAR.S_SENE(TTAR.TARIH()) & TTAR.S_AY(TTAR.TARIH()) & TTAR.S_GUN(TTAR.TARIH())
                            Anahtar += "*" & Mid(sStr, 3, 5)

                            Dim strbulunan As String
                            ' This VAR_MI call returns the matching ".csv" path from the
                            ' configured folder, or an empty string when none is found; the empty
                            ' case shows a message and leaves without refreshing.
                            strbulunan = eyaz.eyazdll4.VAR_MI(Digi_RM60_Dosya, Anahtar, ".csv")

                            If strbulunan <> "" Then
                                Dim iGelenAddCount As Integer

                                'Dosyayı okumaya başlayın
                                A = System.IO.File.ReadAllLines(strbulunan)
                                SilinecekDosyaYolu = strbulunan
                                For iGelenAddCount = 0 To A.Length - 1

                                    B1 = A(iGelenAddCount).Split(",")

                                    ' Forty-field lines are control records. One with 52 in field
                                    ' 32 and a non-zero field 3 ends the whole handler at once,
                                    ' skipping the box clear and bill refresh. Every other
                                    ' forty-field line is skipped.
                                    If B1.Length = 40 Then
                                        If B1(32) = 52 Then
                                            If Val(B1(3)) <> 0 Then
                                                Exit Sub
                                            End If

                                        Else
                                            Continue For
                                        End If

                                    Else

                                        ' Item lines with a non-zero field 24 are skipped.
                                        If Val(B1(24)) <> 0 Then
                                            ' .xls acıldıgınıda bekliyor
                                            Continue For
                                        End If
                                        'Eldekilerle sepeti doldur.

                                        If Val(B1(25)) = 0 Then
                                            ' Field 25 decides the unit: zero means field 11 holds
                                            ' grams and is divided by 1000; otherwise it is a
                                            ' count.
                                            sTerTutar = Val(Trim(B1(11))) / 1000
                                        Else
                                            sTerTutar = Val(Trim(B1(11)))
                                        End If

                                        strUrunKodu = B1(10)

                                        ' Field 10 is the product code. Zero or non-numeric codes
                                        ' are skipped, and short codes are left-padded to five
                                        ' digits, e.g. "123" becomes "00123".
                                        If Val(strUrunKodu) = 0 Then Continue For

                                        If strUrunKodu.Length < 5 Then
                                            strUrunKodu = New String("0", 5 - strUrunKodu.Length) & strUrunKodu
                                        End If

                                        If ST_KART.BUL(strUrunKodu) = True Then

                                            ' A table must already be selected; otherwise the
                                            ' handler stops after warning, leaving earlier lines
                                            ' of the file already added.
                                            If Val(SMASA.Tag) = 0 Then
                                                MKUTU("Masa Seçmeden Kayıt Eklenemez.", "T", "Uyarı")
                                                Exit Sub
                                            End If

                                            ' When no bill exists yet, one is created for the
                                            ' table, branch, customer, guest count and user, and
                                            ' the number returned by Ekle becomes L_ANOSU. Later
                                            ' lines of the same file then reuse it.
                                            If Val(L_ANOSU.Text) = 0 Then

                                                Dim IFAT As Adisyon_Fisleri
                                                IFAT = New Adisyon_Fisleri
                                                IFAT.Kayit_Tarihi = TTAR.TARIH()
                                                IFAT.Kayit_Saati = TTAR.SAAT()
                                                IFAT.Kayit_Masa_Id = Val(SMASA.Tag)
                                                IFAT.Kayit_Sube_Id = Val(ComboBox3.SelectedValue)
                                                IFAT.Kayit_Notu = ""
                                                IFAT.Kayit_Cari_Id = Val(Label2.Tag)
                                                IFAT.Kayit_Fis_Nosu = ""
                                                IFAT.Kayit_Kisi_Sayisi = Val(TextBox3.Text)
                                                IFAT.Kayit_Durum_Bilgisi = 0
                                                IFAT.Kayit_Kullanici_Bilgisi = Val(KUL.KOD)
                                                L_ANOSU.Text = IFAT.Ekle
                                                'Sube kayıt fişlerine ekleme yapılıyor..

                                            End If

                                            Dim FiyatBil As New eyaz.X_Fiyat_Bilgi
                                            FiyatBil.Fil_AL_SAT = "SAT"
                                            FiyatBil.Fil_Tur = 10
                                            FiyatBil.Fil_F_List_Id = 0
                                            FiyatBil.Fil_Cari_Id = Val(Label2.Tag)
                                            FiyatBil.Fil_Cari_Kod = ""
                                            FiyatBil.Fil_Sube_Id = Val(ComboBox3.SelectedValue)
                                            FiyatBil.Fil_Isl_Tarih = TTAR.TARIH()
                                            FiyatBil.Fil_STB = ST_KART
                                            FiyatBil.X_Fiyat_Getir()

                                            ' Unlike the Avery path, Digi lines are added under
                                            ' the package-order type XL_PaketAdisyon.
                                            AdsUrunEkle("", Val(SMASA.Tag), ST_KART.SKART.S00_id, 0, _
                                                         sTerTutar, FiyatBil.RET_Fiyat, "", XL_PaketAdisyon, XL_Bekleyen, Val(Label2.Tag), _
                                                         Val(ComboBox3.SelectedValue), 0, 0, GenelIskOran, GenelIskTutar, 0, Val(L_ANOSU.Text))
                                        End If

                                    End If

                                Next


                                T_BARKOD.Text = ""
                            Else
                                MKUTU("Dosya bulunamadı.", "T", "Uyarı")
                                Exit Sub
                            End If
                        End If

                End Select

                ' Reached after a Digi file is processed, or when no scale format matched.
                ' Refreshes the bill view for the current table and bill number.
                T_BARKOD.Focus()
                Masa_Adisyon(Val(SMASA.Tag), Val(L_ANOSU.Text))

            End If


        End If
    End Sub
    ''' <summary>
    ''' Selecting all text on both mouse down and mouse up means the next scan replaces what is
    ''' there.
    ''' </summary>
    Private Sub T_BARKOD_MouseDown(sender As Object, e As MouseEventArgs) Handles T_BARKOD.MouseDown
        T_BARKOD.SelectAll()
    End Sub
    Private Sub T_BARKOD_MouseUp(sender As Object, e As MouseEventArgs) Handles T_BARKOD.MouseUp
        T_BARKOD.SelectAll()
    End Sub

    ''' <summary>
    ''' Rebuilds the package-order buttons for the branch in ComboBox2 from scratch.
    ''' </summary>
    Private Sub PaketGetir()
        Dim T As New DataTable
        Dim sSTR As String = ""
        Dim sSayac As Integer = 0
        ' Disposing a control removes it from its parent's Controls, so the loop empties the panel
        ' one control at a time.
        Do While PanelPaket.Controls.Count > 0
            PanelPaket.Controls(0).Dispose()
        Loop
        PanelPaket.Controls.Clear()
        ' Buttons per row: e.g. a panel 704 wide gives Ceiling(700 / 140) - 1 = 4, placed at x =
        ' 0, 137, 274 and 411.
        Dim MbtnSatır As Integer = Math.Ceiling((PanelPaket.Width - 4) / 140) - 1
        ' Last row index: e.g. a panel 424 high gives Ceiling(420 / 105) - 1 = 3, so rows 0 to 3
        ' are drawn at y = 0, 102, 204 and 306.
        Dim MbtnSutun As Integer = Math.Ceiling((PanelPaket.Height - 4) / 105) - 1
        Dim say_i As Integer = 0
        Dim say_j As Integer = 0
        Dim Konum_i As Integer = 0
        Dim Konum_j As Integer = 0
        sSTR = ""
        sSTR += "SELECT " & vbNewLine
        sSTR += "  ADS.a_mid, ADS.a_cid, CARI.a_kod As a_ckod, CARI.a_adi As a_cadi, CARI.a_ftel As Telefon, " & vbNewLine
        sSTR += "  ADS.a_durum, ADS.a_yer, ADS.a_subeid, ADS.a_master_id, SUM(a_tut) AS TUTAR " & vbNewLine
        sSTR += "FROM " & KUL.tfrm & "men_adisyon As ADS  " & vbNewLine
        sSTR += "INNER JOIN " & KUL.tfrm & "cari AS CARI ON ADS.a_cid = CARI.a_id " & vbNewLine
        sSTR += "WHERE(ADS.a_subeid = " & Val(ComboBox2.SelectedValue) & " )" & vbNewLine
        ' Selects package-type orders in the pending, completed, shipping or kitchen states, one
        ' row per master bill, with the summed a_tut as the total.
        sSTR += " And (ADS.a_durum IN (N'" & XL_Bekleyen & "', N'" & XL_Tamamlanan & "',N'" & XL_Sevkiyatta & "',N'" & XL_Mutfakta & "'))" & vbNewLine
        sSTR += " And (ADS.a_yer = '" & XL_PaketAdisyon & "')" & vbNewLine
        sSTR += "GROUP BY ADS.a_master_id, ADS.a_mid, ADS.a_cid, CARI.a_kod, CARI.a_adi, CARI.a_ftel, " & vbNewLine
        sSTR += "  ADS.a_durum, ADS.a_yer, ADS.a_subeid " & vbNewLine
        T = SQL_TABLO(sSTR, "T", False, False, False)

        For sSayac = 0 To T.Rows.Count - 1

            ' Wraps to a new row after MbtnSatır buttons. Once the rows run out, the remaining
            ' orders get no button.
            If say_j >= MbtnSatır Then
                say_j = 0
                say_i = say_i + 1
                If say_i > MbtnSutun Then Exit Sub
            End If

            Dim Mbtn As New SimpleButton
            Dim Mfon As Font = PaketFont

            Mbtn.ButtonStyle = BorderStyles.UltraFlat
            Mbtn.Font = Mfon
            Mbtn.Size = New Size(135, 100)
            ' Button caption lines: bill number, customer name, phone, and the total with two
            ' decimals.
            Mbtn.Text = NULA(T, sSayac, "a_master_id") & vbNewLine _
                        & NULA(T, sSayac, "a_cadi") & vbNewLine _
                        & NULA(T, sSayac, "Telefon") & vbNewLine _
                        & NULD(T, sSayac, "TUTAR").ToString("N2")

            Konum_i = say_j * 137
            Konum_j = say_i * 102
            Mbtn.Location = New Point(Konum_i, Konum_j)
            ' The master bill id in Tag is what Paket_Click passes to PaketYukle.
            Mbtn.Tag = NULN(T, sSayac, "a_master_id")
            Me.PanelPaket.Controls.Add(Mbtn)
            say_j = say_j + 1
            AddHandler Mbtn.Click, AddressOf Paket_Click

        Next

    End Sub
    ''' <summary>
    ''' Shared Click handler for all package buttons; the order to open is taken from the sender's
    ''' Tag.
    ''' </summary>
    Private Sub Paket_Click(sender As Object, e As EventArgs)
        PaketYukle(Val(CType(sender, SimpleButton).Tag))
    End Sub

    ''' <summary>
    ''' Every resize rebuilds the buttons, so the grid follows the new panel size.
    ''' </summary>
    Private Sub satisH_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        PaketGetir()
    End Sub

    ''' <summary>
    ''' Loads one master bill into the sale fields: bill number into L_ANOSU, the table id into
    ''' SMASA.Tag with the caption "Satış", and the customer into Label2. It then refreshes the bill
    ''' view and switches to the second tab.
    ''' </summary>
    Private Sub PaketYukle(ByVal masID As Integer)
        Dim sSTR As String = ""
        Dim T As DataTable
        sSTR = ""
        sSTR += "SELECT " & vbNewLine
        sSTR += " ADS.a_mid,  ADS.a_durum, ADS.a_yer, ADS.a_subeid, ADS.a_master_id, SUM(a_tut) AS TUTAR , " & vbNewLine
        sSTR += " ADS.a_cid ,  CR.a_adi, CR.a_kod " & vbNewLine
        sSTR += "FROM " & KUL.tfrm & "men_adisyon As ADS  " & vbNewLine
        sSTR += " LEFT JOIN " & KUL.tfrm & "cari AS CR ON CR.a_id = ADS.a_cid"
        sSTR += " WHERE ADS.a_master_id =" & masID & vbNewLine
        ' Rows are grouped per table, state, place, branch and customer. When the groups differ,
        ' only the first row's values are used.
        sSTR += " GROUP BY  ADS.a_master_id, ADS.a_durum, ADS.a_yer, ADS.a_subeid ,  ADS.a_mid  ,  ADS.a_mid , ADS.a_cid ,  CR.a_adi, CR.a_kod"

        T = SQL_TABLO(sSTR)
        L_ANOSU.Text = NULN(T, 0, "a_master_id")
        SMASA.Text = "Satış"
        SMASA.Tag = NULN(T, 0, "a_mid")
        Label2.Text = NULA(T, 0, "a_adi")
        Label2.Tag = NULA(T, 0, "a_cid")
        Masa_Adisyon(Val(SMASA.Tag), Val(L_ANOSU.Text))
        TabControl1.SelectedIndex = 1

    End Sub

    ''' <summary>
    ''' Rebuilds the package buttons for the new branch first.
    ''' </summary>
    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        PaketGetir()
        Dim WSQL As String = ""
        ' When no customer is set, the branch's own customer from its sube record is put in
        ' Label2.
        If Val(Label2.Tag) = 0 Then
            WSQL = "Select a_id, a_adi from " & KUL.tfrm & "cari where a_id = (select a_cari_id from " & KUL.tfrm & "sube where a_id =" & Val(ComboBox2.SelectedValue) & ")"
            Dim B As DataTable
            B = SQL_TABLO(WSQL)
            Label2.Text = NULA(B, 0, "a_adi")
            Label2.Tag = NULA(B, 0, "a_id")
        End If
        ' Keeps ComboBox3, which supplies the branch for prices and new bills, in step with this
        ' branch choice.
        ComboBox3.SelectedValue = ComboBox2.SelectedValue
    End Sub


End Class
