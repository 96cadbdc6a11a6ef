' Stand-in for the string and number helpers of the maker's library eyaz (module eyazdll4): Yasla, kurus, V_SIL, TURK, L2S, sifre_uret, MD5_Hesapla, MyIf, Sil_Log and the message font F2.
Imports System.Globalization
Imports System.IO
Imports System.Text

Namespace eyaz
    Partial Public Module eyazdll4

        ''' <summary>Larger font for messages that must catch the eye (MKUTU's fourth argument).</summary>
        Public ReadOnly Property F2 As Font
            Get
                If ar_F2 Is Nothing Then ar_F2 = New Font(FontFamily.GenericSansSerif, 14.0F, FontStyle.Bold)
                Return ar_F2
            End Get
        End Property
        Private ar_F2 As Font

        ''' <summary>
        ''' The value as text of exactly `genislik` characters: "SOL" left-aligned, "SAG"
        ''' right-aligned, "ORT" centred; longer text is cut to its first `genislik` characters.
        ''' </summary>
        Public Function Yasla(deger As Object, genislik As Integer, yon As String) As String
            If genislik <= 0 Then Return ""
            Dim s As String = ""
            If deger IsNot Nothing AndAlso Not IsDBNull(deger) Then s = CStr(deger)
            If s.Length >= genislik Then Return s.Substring(0, genislik)
            Select Case UCase(Trim(If(yon, "")))
                Case "SAG"
                    Return s.PadLeft(genislik)
                Case "ORT"
                    Return s.PadLeft(s.Length + (genislik - s.Length) \ 2).PadRight(genislik)
                Case Else
                    Return s.PadRight(genislik)
            End Select
        End Function

        ''' <summary>Rounds to `basamak` decimals, halves away from zero (2 → kuruş).</summary>
        Public Function kurus(deger As Double, basamak As Integer) As Double
            Return Math.Round(deger, basamak, MidpointRounding.AwayFromZero)
        End Function

        ''' <summary>
        ''' A displayed amount ("1.234,50" / "1,234.50", formatted in the current culture) as text
        ''' that Val and CDbl read: group separators removed, "." as decimal separator. A number
        ''' is written with ".". Empty gives "0".
        ''' </summary>
        Public Function V_SIL(deger As Object) As String
            If deger Is Nothing OrElse IsDBNull(deger) Then Return "0"
            If TypeOf deger Is Double OrElse TypeOf deger Is Single OrElse TypeOf deger Is Decimal _
               OrElse TypeOf deger Is Integer OrElse TypeOf deger Is Long OrElse TypeOf deger Is Short Then
                Return Convert.ToString(deger, CultureInfo.InvariantCulture)
            End If
            Dim s As String = CStr(deger).Trim()
            Dim nf As NumberFormatInfo = CultureInfo.CurrentCulture.NumberFormat
            s = s.Replace(" ", "").Replace(ChrW(160), "")
            If nf.NumberGroupSeparator <> "" AndAlso nf.NumberGroupSeparator <> nf.NumberDecimalSeparator Then
                s = s.Replace(nf.NumberGroupSeparator, "")
            End If
            If nf.NumberDecimalSeparator <> "." Then s = s.Replace(nf.NumberDecimalSeparator, ".")
            If s = "" Then Return "0"
            Return s
        End Function

        ''' <summary>
        ''' Printer text: the Turkish letters (ğ ü ş ı ö ç and capitals, İ) become their plain
        ''' Latin letters, so every printer and code page shows them. Both modes (0 for slips, 1 for
        ''' the print-server message) do the same.
        ''' </summary>
        Public Function TURK(metin As String, Optional kip As Integer = 0) As String
            If metin Is Nothing Then Return ""
            Dim sb As New StringBuilder(metin.Length)
            For Each c As Char In metin
                Select Case c
                    Case "ğ"c : sb.Append("g"c)
                    Case "Ğ"c : sb.Append("G"c)
                    Case "ü"c : sb.Append("u"c)
                    Case "Ü"c : sb.Append("U"c)
                    Case "ş"c : sb.Append("s"c)
                    Case "Ş"c : sb.Append("S"c)
                    Case "ı"c : sb.Append("i"c)
                    Case "İ"c : sb.Append("I"c)
                    Case "ö"c : sb.Append("o"c)
                    Case "Ö"c : sb.Append("O"c)
                    Case "ç"c : sb.Append("c"c)
                    Case "Ç"c : sb.Append("C"c)
                    Case Else : sb.Append(c)
                End Select
            Next
            Return sb.ToString()
        End Function

        ''' <summary>A number as text of at least four digits, zero-padded (50 → "0050").</summary>
        Public Function L2S(sayi As Long) As String
            Return sayi.ToString("0000", CultureInfo.InvariantCulture)
        End Function

        Private ReadOnly ar_Rastgele As New Random()

        ''' <summary>Random text of `uzunluk` letters and digits.</summary>
        Public Function sifre_uret(uzunluk As Integer) As String
            Const harfler As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0123456789"
            Dim sb As New StringBuilder()
            SyncLock ar_Rastgele
                For i As Integer = 1 To uzunluk
                    sb.Append(harfler(ar_Rastgele.Next(harfler.Length)))
                Next
            End SyncLock
            Return sb.ToString()
        End Function

        ''' <summary>MD5 of the text (UTF-8) as 32 upper-case hexadecimal digits.</summary>
        Public Function MD5_Hesapla(metin As String) As String
            Using md5 As System.Security.Cryptography.MD5 = System.Security.Cryptography.MD5.Create()
                Dim ozet As Byte() = md5.ComputeHash(Encoding.UTF8.GetBytes(If(metin, "")))
                Dim sb As New StringBuilder()
                For Each b As Byte In ozet
                    sb.Append(b.ToString("X2"))
                Next
                Return sb.ToString()
            End Using
        End Function

        ''' <summary>IIf: `dogru` when the condition holds, otherwise `yanlis`.</summary>
        Public Function MyIf(kosul As Boolean, dogru As Object, yanlis As Object) As Object
            If kosul Then Return dogru
            Return yanlis
        End Function

        ''' <summary>
        ''' Records a deleted (or un-approved) document: appends a block to Sil_Log.txt in the
        ''' program folder with time, user, module, action, type/id, numbers and the text.
        ''' </summary>
        Public Sub Sil_Log(baslik As String, islem As String, tur As Long, id As Long, islemNo As String, belgeNo As String, turAdi As String, metin As String)
            Dim sb As New StringBuilder()
            sb.AppendLine("----- " & Date.Now.ToString("dd.MM.yyyy HH:mm:ss") & "  " & Sozlukde_Bul("Kullanıcı", L_LISAN) & " : " & KUL.KOD & " " & KUL.ADI)
            sb.AppendLine(baslik & " / " & islem & " / " & turAdi & " (" & tur & ", " & id & ")  " & islemNo & "  " & belgeNo)
            If Not String.IsNullOrEmpty(metin) Then sb.AppendLine(metin)
            Try
                File.AppendAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Sil_Log.txt"), sb.ToString(), Encoding.UTF8)
            Catch
            End Try
        End Sub

    End Module
End Namespace
