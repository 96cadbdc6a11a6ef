' Stand-in for the user-interface part of the maker's library eyaz (module eyazdll4): localised words (XL_*, X_*_KAYIT), message boxes MKUTU / SORU, the wait cursor FARE, the language dictionary (Lisan_FYukle, Lisan_Yukle, Sozlukde_Bul), INFO_GORSER and YARDIM_CAGIR.
Imports System.IO
Imports System.Text

Namespace eyaz
    Partial Public Module eyazdll4

#Region "Words"
        ' Each word is the Turkish text in the current language: it goes through the dictionary, so
        ' with no dictionary (or no entry) it is the Turkish word itself, which is also the value the
        ' database status columns hold (men_masa.a_durum, men_adisyon.a_durum, a_yer …).
        Public ReadOnly Property XL_Evet As String
            Get
                Return Sozlukde_Bul("Evet", L_LISAN)
            End Get
        End Property
        Public ReadOnly Property XL_Hayir As String
            Get
                Return Sozlukde_Bul("Hayır", L_LISAN)
            End Get
        End Property
        Public ReadOnly Property XL_Tumu As String
            Get
                Return Sozlukde_Bul("Tümü", L_LISAN)
            End Get
        End Property
        Public ReadOnly Property XL_ONAYLI As String
            Get
                Return Sozlukde_Bul("Onaylı", L_LISAN)
            End Get
        End Property
        Public ReadOnly Property XL_ONAYSIZ As String
            Get
                Return Sozlukde_Bul("Onaysız", L_LISAN)
            End Get
        End Property
        Public ReadOnly Property XL_ONAYLA As String
            Get
                Return Sozlukde_Bul("&Onayla", L_LISAN)
            End Get
        End Property
        Public ReadOnly Property XL_ONAYIPTAL As String
            Get
                Return Sozlukde_Bul("&Onay İptal", L_LISAN)
            End Get
        End Property
        Public ReadOnly Property XL_BOS As String
            Get
                Return Sozlukde_Bul("BOŞ", L_LISAN)
            End Get
        End Property
        Public ReadOnly Property XL_DOLU As String
            Get
                Return Sozlukde_Bul("DOLU", L_LISAN)
            End Get
        End Property
        Public ReadOnly Property XL_Bekleyen As String
            Get
                Return Sozlukde_Bul("Bekleyen", L_LISAN)
            End Get
        End Property
        Public ReadOnly Property XL_Mutfakta As String
            Get
                Return Sozlukde_Bul("Mutfakta", L_LISAN)
            End Get
        End Property
        Public ReadOnly Property XL_Tamamlanan As String
            Get
                Return Sozlukde_Bul("Tamamlanan", L_LISAN)
            End Get
        End Property
        Public ReadOnly Property XL_Sevkiyatta As String
            Get
                Return Sozlukde_Bul("Sevkiyatta", L_LISAN)
            End Get
        End Property
        Public ReadOnly Property XL_Kapanan As String
            Get
                Return Sozlukde_Bul("Kapanan", L_LISAN)
            End Get
        End Property
        Public ReadOnly Property XL_PaketAdisyon As String
            Get
                Return Sozlukde_Bul("Paket Adisyon", L_LISAN)
            End Get
        End Property
        Public ReadOnly Property XL_MasaAdisyon As String
            Get
                Return Sozlukde_Bul("Masa Adisyon", L_LISAN)
            End Get
        End Property
        Public ReadOnly Property XL_HizliAdisyon As String
            Get
                Return Sozlukde_Bul("Hızlı Adisyon", L_LISAN)
            End Get
        End Property
        Public ReadOnly Property XL_SATIS As String
            Get
                Return Sozlukde_Bul("Satış", L_LISAN)
            End Get
        End Property
        Public ReadOnly Property X_YENI_KAYIT As String
            Get
                Return Sozlukde_Bul("YENİ KAYIT", L_LISAN)
            End Get
        End Property
        Public ReadOnly Property X_ESKI_KAYIT As String
            Get
                Return Sozlukde_Bul("ESKİ KAYIT", L_LISAN)
            End Get
        End Property
#End Region

#Region "Messages"
        ''' <summary>
        ''' Test hook. Nothing or "" (the default): MKUTU and SORU show a modal dialog. Any other
        ''' value: they show nothing and return at once — "" for the button code "T", this value for
        ''' "HE" / "EH" (a test sets it to XL_Evet or XL_Hayir). Only tests set it.
        ''' </summary>
        Public OTOMATIK_CEVAP As String = Nothing
        ''' <summary>The text of the last message MKUTU / SORU was asked to show (for tests).</summary>
        Public SON_MESAJ As String = ""

        ''' <summary>Message box: (message [, buttons [, caption [, font]]]).</summary>
        Public Function MKUTU(mesaj As String, Optional dugme As String = "T", Optional baslik As String = "", Optional yazi As Font = Nothing) As String
            Return ar_Mesaj_Goster(baslik, mesaj, dugme, yazi)
        End Function

        ''' <summary>Question box: note the order (caption, message, buttons).</summary>
        Public Function SORU(baslik As String, mesaj As String, Optional dugme As String = "T") As String
            Return ar_Mesaj_Goster(baslik, mesaj, dugme, Nothing)
        End Function

        ' Button codes: "T" = Tamam (OK only, returns ""), "HE" = Hayır / Evet, "EH" = Evet / Hayır
        ' (buttons in that order, the first one is the default). Closing the window answers Hayır.
        Private Function ar_Mesaj_Goster(baslik As String, mesaj As String, dugme As String, yazi As Font) As String
            Dim kod As String = UCase(Trim(If(dugme, "")))
            SON_MESAJ = If(mesaj, "")
            If Not String.IsNullOrEmpty(OTOMATIK_CEVAP) Then
                If kod = "HE" OrElse kod = "EH" Then Return OTOMATIK_CEVAP
                Return ""
            End If
            Using pencere As New Mesaj_Penceresi(If(baslik, ""), If(mesaj, ""), kod, yazi)
                pencere.ShowDialog()
                Return pencere.Cevap
            End Using
        End Function

        Friend Class Mesaj_Penceresi
            Inherits Form

            Public Cevap As String = ""

            Public Sub New(baslik As String, mesaj As String, kod As String, yazi As Font)
                Text = baslik
                FormBorderStyle = FormBorderStyle.FixedDialog
                MaximizeBox = False
                MinimizeBox = False
                ShowInTaskbar = False
                StartPosition = FormStartPosition.CenterScreen
                TopMost = True
                AutoSize = True
                AutoSizeMode = AutoSizeMode.GrowAndShrink
                MinimumSize = New Size(300, 0)

                Dim yerlesim As New TableLayoutPanel With {.AutoSize = True, .ColumnCount = 1, .RowCount = 2, .Dock = DockStyle.Fill, .Padding = New Padding(12)}
                Dim etiket As New Label With {.Name = "L_Mesaj", .AutoSize = True, .MaximumSize = New Size(640, 0), .Text = mesaj, .Margin = New Padding(4, 4, 4, 16)}
                If yazi IsNot Nothing Then etiket.Font = yazi
                Dim dugmeler As New FlowLayoutPanel With {.AutoSize = True, .FlowDirection = FlowDirection.LeftToRight, .Anchor = AnchorStyles.Right, .WrapContents = False}

                Select Case kod
                    Case "HE", "EH"
                        Cevap = XL_Hayir
                        Dim evet As Button = Dugme_Yap("B_Evet", XL_Evet)
                        Dim hayir As Button = Dugme_Yap("B_Hayir", XL_Hayir)
                        If kod = "HE" Then
                            dugmeler.Controls.Add(hayir) : dugmeler.Controls.Add(evet) : AcceptButton = hayir
                        Else
                            dugmeler.Controls.Add(evet) : dugmeler.Controls.Add(hayir) : AcceptButton = evet
                        End If
                        CancelButton = hayir
                    Case Else
                        Dim tamam As Button = Dugme_Yap("B_Tamam", Sozlukde_Bul("Tamam", L_LISAN))
                        dugmeler.Controls.Add(tamam)
                        AcceptButton = tamam
                        CancelButton = tamam
                End Select

                yerlesim.Controls.Add(etiket, 0, 0)
                yerlesim.Controls.Add(dugmeler, 0, 1)
                Controls.Add(yerlesim)
            End Sub

            Private Function Dugme_Yap(ad As String, yazi As String) As Button
                Dim b As New Button With {.Name = ad, .Text = yazi, .AutoSize = True, .MinimumSize = New Size(90, 32)}
                AddHandler b.Click, Sub()
                                        Cevap = If(ad = "B_Tamam", "", yazi)
                                        Close()
                                    End Sub
                Return b
            End Function
        End Class

        ''' <summary>Wait cursor on the form: 1 (or True) = busy, 0 / False = normal.</summary>
        Public Sub FARE(form As Control, durum As Object)
            Dim bekle As Boolean = False
            Try
                bekle = CBool(durum)
            Catch
            End Try
            Dim imlec As Cursor = If(bekle, Cursors.WaitCursor, Cursors.Default)
            If form IsNot Nothing Then form.Cursor = imlec
            Cursor.Current = imlec
        End Sub
#End Region

#Region "Language"
        ''' <summary>Project name handed to Lisan_Yukle.</summary>
        Public B_PRJ As String = "ADISYON"
        ''' <summary>Current language; the dictionary loaded by Lisan_FYukle is the one for it.</summary>
        Public L_LISAN As String = "TR"

        Private ar_Sozluk As New Dictionary(Of String, String)(StringComparer.Ordinal)

        ''' <summary>
        ''' Loads the dictionary file of the program folder named by the argument (".txt" added
        ''' when it has no extension): UTF-8 text, one "word=translation" a line, lines starting
        ''' with # ignored. No file: no dictionary, every word stays itself.
        ''' </summary>
        Public Sub Lisan_FYukle(dosyaAdi As String)
            Dim yeni As New Dictionary(Of String, String)(StringComparer.Ordinal)
            Dim yol As String = If(dosyaAdi, "")
            If yol <> "" Then
                If Path.GetExtension(yol) = "" Then yol &= ".txt"
                If Not Path.IsPathRooted(yol) Then yol = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, yol)
                If File.Exists(yol) Then
                    For Each satir As String In File.ReadAllLines(yol, Encoding.UTF8)
                        If satir.TrimStart().StartsWith("#") Then Continue For
                        Dim i As Integer = satir.IndexOf("="c)
                        If i <= 0 Then Continue For
                        Dim kelime As String = satir.Substring(0, i).Trim()
                        Dim karsilik As String = satir.Substring(i + 1).Trim()
                        If kelime <> "" AndAlso karsilik <> "" Then yeni(kelime) = karsilik
                    Next
                End If
            End If
            ar_Sozluk = yeni
        End Sub

        ''' <summary>The word in the current language; the word itself when there is no entry.</summary>
        Public Function Sozlukde_Bul(kelime As String, Optional lisan As Object = Nothing) As String
            If kelime Is Nothing Then Return ""
            Dim s As Dictionary(Of String, String) = ar_Sozluk
            If s.Count = 0 Then Return kelime
            Dim cekirdek As String = kelime.Trim()
            Dim karsilik As String = Nothing
            If cekirdek = "" OrElse Not s.TryGetValue(cekirdek, karsilik) Then Return kelime
            ' Spaces around the word (" Fatura karşılığı alınan") are kept around the translation.
            Dim bas As Integer = kelime.IndexOf(cekirdek, StringComparison.Ordinal)
            Return kelime.Substring(0, bas) & karsilik & kelime.Substring(bas + cekirdek.Length)
        End Function

        ''' <summary>Translates the captions of a form: its title, controls, menus and grid headers.</summary>
        Public Sub Lisan_Yukle(proje As String, form As Control)
            If form Is Nothing OrElse ar_Sozluk.Count = 0 Then Exit Sub
            form.Text = Sozlukde_Bul(form.Text, L_LISAN)
            ar_Kontrolleri_Cevir(form)
        End Sub

        Private Sub ar_Kontrolleri_Cevir(ana As Control)
            For Each k As Control In ana.Controls
                If TypeOf k Is TextBoxBase OrElse TypeOf k Is ComboBox OrElse TypeOf k Is ListBox _
                   OrElse TypeOf k Is UpDownBase OrElse TypeOf k Is DateTimePicker Then Continue For
                If TypeOf k Is ToolStrip Then
                    ar_Menuleri_Cevir(DirectCast(k, ToolStrip).Items)
                    Continue For
                End If
                If TypeOf k Is DataGridView Then
                    For Each kolon As DataGridViewColumn In DirectCast(k, DataGridView).Columns
                        kolon.HeaderText = Sozlukde_Bul(kolon.HeaderText, L_LISAN)
                    Next
                    Continue For
                End If
                If Not String.IsNullOrEmpty(k.Text) Then k.Text = Sozlukde_Bul(k.Text, L_LISAN)
                If k.ContextMenuStrip IsNot Nothing Then ar_Menuleri_Cevir(k.ContextMenuStrip.Items)
                If k.HasChildren Then ar_Kontrolleri_Cevir(k)
            Next
        End Sub

        Private Sub ar_Menuleri_Cevir(ogeler As ToolStripItemCollection)
            For Each oge As ToolStripItem In ogeler
                If TypeOf oge Is ToolStripTextBox OrElse TypeOf oge Is ToolStripComboBox Then Continue For
                If Not String.IsNullOrEmpty(oge.Text) Then oge.Text = Sozlukde_Bul(oge.Text, L_LISAN)
                If TypeOf oge Is ToolStripDropDownItem Then ar_Menuleri_Cevir(DirectCast(oge, ToolStripDropDownItem).DropDownItems)
            Next
        End Sub
#End Region

#Region "Record information and help"
        ''' <summary>
        ''' Shows who created / last changed record (tur, id) of the table (a_cuser, a_cdate,
        ''' a_ctime, a_muser, a_mdate, a_mtime). Tables without a_tur are matched on a_id only.
        ''' </summary>
        Public Sub INFO_GORSER(tablo As String, bicim As String, tur As Long, id As Long)
            Dim T As DataTable = SQL_TABLO("SELECT * FROM " & tablo & " WHERE a_id = " & id, "T", False, False, False)
            Dim satir As Integer = -1
            For i As Integer = 0 To T.Rows.Count - 1
                If Not T.Columns.Contains("a_tur") OrElse NULN(T, i, "a_tur") = tur Then satir = i : Exit For
            Next
            If satir < 0 Then
                MKUTU(Sozlukde_Bul("Kayıt bulunamadı.", L_LISAN), "T", Sozlukde_Bul("Bilgi", L_LISAN))
                Exit Sub
            End If
            Dim metin As String = ""
            metin &= Sozlukde_Bul("Kayıt", L_LISAN) & " : " & ar_Kullanici_Adi(NULN(T, satir, "a_cuser")) & "  " & ar_Tarih_Metni(T, satir, "a_cdate") & "  " & ar_Saat_Metni(T, satir, "a_ctime") & vbCrLf
            metin &= Sozlukde_Bul("Değişiklik", L_LISAN) & " : " & ar_Kullanici_Adi(NULN(T, satir, "a_muser")) & "  " & ar_Tarih_Metni(T, satir, "a_mdate") & "  " & ar_Saat_Metni(T, satir, "a_mtime")
            MKUTU(metin, "T", Sozlukde_Bul("Bilgi", L_LISAN))
        End Sub

        Private Function ar_Kullanici_Adi(id As Long) As String
            If id = 0 Then Return ""
            Dim ad As String = VT_BILGI("tbl_user", "a_id", "a_adi", id)
            Return If(ad = "", CStr(id), ad)
        End Function

        Private Function ar_Tarih_Metni(T As DataTable, satir As Integer, alan As String) As String
            If Not T.Columns.Contains(alan) OrElse IsDBNull(T.Rows(satir)(alan)) Then Return ""
            Dim d As Object = T.Rows(satir)(alan)
            If TypeOf d Is Date Then Return CDate(d).ToString("dd.MM.yyyy")
            Return CStr(d)
        End Function

        Private Function ar_Saat_Metni(T As DataTable, satir As Integer, alan As String) As String
            If Not T.Columns.Contains(alan) OrElse IsDBNull(T.Rows(satir)(alan)) Then Return ""
            Dim d As Object = T.Rows(satir)(alan)
            If TypeOf d Is Date Then Return CDate(d).ToString("HH:mm:ss")
            If TypeOf d Is TimeSpan Then Return CType(d, TimeSpan).ToString("hh\:mm\:ss")
            Return CStr(d)
        End Function

        ''' <summary>Opens a help page from the program folder (or its Yardim folder).</summary>
        Public Sub YARDIM_CAGIR(sayfa As String)
            Dim klasor As String = AppDomain.CurrentDomain.BaseDirectory
            For Each yol As String In {Path.Combine(Path.Combine(klasor, "Yardim"), sayfa), Path.Combine(klasor, sayfa)}
                If File.Exists(yol) Then
                    Try
                        Process.Start(yol)
                        Exit Sub
                    Catch
                    End Try
                End If
            Next
            MKUTU(Sozlukde_Bul("Yardım sayfası bulunamadı", L_LISAN) & " : " & sayfa, "T", Sozlukde_Bul("Bilgi", L_LISAN))
        End Sub
#End Region

    End Module
End Namespace
