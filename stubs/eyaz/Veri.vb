' Stand-in for the data-access part of the maker's library eyaz (module eyazdll4): SQL_TABLO / SQL_KOS and friends, run on PostgreSQL through Npgsql.
Imports System.Globalization
Imports System.IO
Imports Npgsql

Namespace eyaz
    Partial Public Module eyazdll4

        ''' <summary>Npgsql connection string of the company database. The program's start code sets it from its config file.</summary>
        Public B_SQL As String = "Host=127.0.0.1;Port=55432;Database=adisyon;Username=adisyon;SSL Mode=Disable;Timeout=5"

        ''' <summary>The last SQL error; Genel.SQL_Hatalarini_Yakala collects it from another thread.</summary>
        Public X_SQL_HATASI As New SQL_Hatalari

        Public Class SQL_Hatalari
            Public Hata_Id As String = ""
            Public Hata_Kodu As String = ""
            Public Hata_Metni As String = ""
            Public Hata_SQL_Baglantisi As String = ""
            Public Hata_SQL_Cumlesi As String = ""
            Public Hata_SQL_Hata_SYNC As String = ""
            Public Sub Temizle()
                Hata_Id = "" : Hata_Kodu = "" : Hata_Metni = ""
                Hata_SQL_Baglantisi = "" : Hata_SQL_Cumlesi = "" : Hata_SQL_Hata_SYNC = ""
            End Sub
        End Class

        Private HataSayac As Long = 0
        Private ReadOnly SemaKilit As New Object
        Private ReadOnly Semalar As New Dictionary(Of String, Dictionary(Of String, Dictionary(Of String, String)))

        Private Sub Hata_Kaydet(baglanti As String, sql As String, ex As Exception)
            SyncLock X_SQL_HATASI
                HataSayac += 1
                X_SQL_HATASI.Hata_Id = HataSayac.ToString(CultureInfo.InvariantCulture)
                Dim pg = TryCast(ex, PostgresException)
                X_SQL_HATASI.Hata_Kodu = If(pg IsNot Nothing, pg.SqlState, ex.GetType().Name)
                X_SQL_HATASI.Hata_Metni = ex.Message
                X_SQL_HATASI.Hata_SQL_Baglantisi = If(String.IsNullOrEmpty(baglanti), "-", baglanti)
                X_SQL_HATASI.Hata_SQL_Cumlesi = sql
                X_SQL_HATASI.Hata_SQL_Hata_SYNC = Guid.NewGuid().ToString("N")
            End SyncLock
        End Sub

        ''' <summary>Column types of every table, read once per connection string and after each DDL.</summary>
        Private Function Sema(baglanti As String, con As NpgsqlConnection) As Dictionary(Of String, Dictionary(Of String, String))
            SyncLock SemaKilit
                Dim s As Dictionary(Of String, Dictionary(Of String, String)) = Nothing
                If Semalar.TryGetValue(baglanti, s) Then Return s
            End SyncLock
            Dim yeni As New Dictionary(Of String, Dictionary(Of String, String))
            Using cmd As New NpgsqlCommand("SELECT table_name, column_name, data_type FROM information_schema.columns WHERE table_schema = current_schema()", con)
                Using r = cmd.ExecuteReader()
                    While r.Read()
                        Dim t As String = r.GetString(0).ToLowerInvariant
                        If Not yeni.ContainsKey(t) Then yeni(t) = New Dictionary(Of String, String)
                        yeni(t)(r.GetString(1).ToLowerInvariant) = r.GetString(2)
                    End While
                End Using
            End Using
            SyncLock SemaKilit
                Semalar(baglanti) = yeni
            End SyncLock
            Return yeni
        End Function

        Private Sub Sema_Unut()
            SyncLock SemaKilit
                Semalar.Clear()
            End SyncLock
        End Sub

        ''' <summary>Runs a T-SQL text (one statement or a batch) on PostgreSQL in one transaction.
        ''' Returns the last result set in <paramref name="tablo"/>; False (and X_SQL_HATASI) on error.</summary>
        Private Function Calistir(baglanti As String, sql As String, tabloAdi As String, ByRef tablo As DataTable, Optional prm As Dictionary(Of String, Object) = Nothing) As Boolean
            If String.IsNullOrEmpty(tabloAdi) Then tabloAdi = "T"
            tablo = New DataTable(tabloAdi)
            If baglanti Is Nothing OrElse baglanti = "" Then baglanti = B_SQL
            Try
                Using con As New NpgsqlConnection(baglanti)
                    con.Open()
                    Dim cumleler As List(Of String) = New SqlCevir(Function() Sema(baglanti, con)).Cevir(If(sql, ""))
                    Dim ddl As Boolean = False
                    ' a batch runs as one transaction, so it succeeds or fails as a whole
                    Using tr As NpgsqlTransaction = If(cumleler.Count > 1, con.BeginTransaction(), Nothing)
                        For Each c In cumleler
                            If c.Trim() = "" Then Continue For
                            Dim ilk As String = c.TrimStart().Split(" "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf)(0).ToUpperInvariant
                            If ilk = "CREATE" OrElse ilk = "ALTER" OrElse ilk = "DROP" Then ddl = True
                            Using cmd As New NpgsqlCommand(c, con, tr)
                                If prm IsNot Nothing Then
                                    For Each p In prm
                                        If c.Contains(p.Key) Then cmd.Parameters.AddWithValue(p.Key, If(p.Value, DBNull.Value))
                                    Next
                                End If
                                Using r = cmd.ExecuteReader()
                                    Do
                                        If r.FieldCount > 0 Then tablo = Oku(r, tabloAdi)
                                    Loop While r.NextResult()
                                End Using
                            End Using
                        Next
                        If tr IsNot Nothing Then tr.Commit()
                    End Using
                    If ddl Then Sema_Unut()
                End Using
                Return True
            Catch ex As Exception
                Hata_Kaydet(baglanti, sql, ex)
                tablo = New DataTable(tabloAdi)
                Return False
            End Try
        End Function

        ''' <summary>Reads one result set into a plain writable DataTable, with the .NET types SqlClient would give.</summary>
        Private Function Oku(r As NpgsqlDataReader, tabloAdi As String) As DataTable
            Dim dt As New DataTable(tabloAdi)
            Dim n As Integer = r.FieldCount
            Dim tipler(n - 1) As Type
            For i As Integer = 0 To n - 1
                Dim tip As Type = r.GetFieldType(i)
                If tip Is GetType(Long) OrElse tip Is GetType(Short) Then tip = GetType(Integer)
                If tip Is GetType(Single) Then tip = GetType(Double)
                If Not (tip Is GetType(Integer) OrElse tip Is GetType(Double) OrElse tip Is GetType(Decimal) OrElse
                        tip Is GetType(DateTime) OrElse tip Is GetType(Boolean) OrElse tip Is GetType(String)) Then tip = GetType(String)
                tipler(i) = tip
                Dim ad As String = r.GetName(i)
                Dim aday As String = ad, k As Integer = 1
                While dt.Columns.Contains(aday)
                    aday = ad & k.ToString(CultureInfo.InvariantCulture) : k += 1
                End While
                dt.Columns.Add(aday, tip)
            Next
            Dim buyuk(n - 1) As Boolean
            Dim satirlar As New List(Of Object())
            While r.Read()
                Dim v(n - 1) As Object
                For i As Integer = 0 To n - 1
                    If r.IsDBNull(i) Then
                        v(i) = DBNull.Value
                    Else
                        Dim o As Object = r.GetValue(i)
                        If TypeOf o Is Long AndAlso (CLng(o) > Integer.MaxValue OrElse CLng(o) < Integer.MinValue) Then buyuk(i) = True
                        If tipler(i) Is GetType(String) AndAlso Not TypeOf o Is String Then o = Convert.ToString(o, CultureInfo.InvariantCulture)
                        v(i) = o
                    End If
                Next
                satirlar.Add(v)
            End While
            ' a 64-bit count or sum that does not fit stays 64-bit
            For i As Integer = 0 To n - 1
                If buyuk(i) Then dt.Columns(i).DataType = GetType(Long)
            Next
            dt.BeginLoadData()
            For Each v In satirlar
                dt.Rows.Add(v)
            Next
            dt.EndLoadData()
            Return dt
        End Function

        ''' <summary>PostgreSQL folds unquoted aliases to lower case; give them back the case written after AS.</summary>
        Private Sub Takma_Adlar(sql As String, dt As DataTable)
            If dt.Columns.Count = 0 Then Return
            Dim L = SqlCevir.Parcala(If(sql, ""))
            Dim adlar As New Dictionary(Of String, String)
            For i As Integer = 1 To L.Count - 1
                If L(i - 1).Es("AS") AndAlso L(i).Tur = TK.Kelime AndAlso L(i).Yazi <> L(i).Yazi.ToLowerInvariant Then
                    Dim k As String = L(i).Yazi.ToLowerInvariant
                    If Not adlar.ContainsKey(k) Then adlar(k) = L(i).Yazi
                End If
            Next
            For Each c As DataColumn In dt.Columns
                Dim yeni As String = Nothing
                If adlar.TryGetValue(c.ColumnName, yeni) Then
                    Try
                        c.ColumnName = yeni
                    Catch ex As DuplicateNameException
                    End Try
                End If
            Next
        End Sub

        Private Function Tablo(baglanti As String, sql As String, tabloAdi As String) As DataTable
            Dim dt As DataTable = Nothing
            If Calistir(baglanti, sql, tabloAdi, dt) Then Takma_Adlar(sql, dt)
            Return dt
        End Function

        ' ---------------------------------------------------------------- SQL_TABLO / SQL_KOS

        Public Function SQL_TABLO(sql As String) As DataTable
            Return Tablo(B_SQL, sql, "T")
        End Function
        Public Function SQL_TABLO(sql As String, tabloAdi As String) As DataTable
            Return Tablo(B_SQL, sql, tabloAdi)
        End Function
        Public Function SQL_TABLO(baglanti As String, sql As String, tabloAdi As String) As DataTable
            Return Tablo(baglanti, sql, tabloAdi)
        End Function
        Public Function SQL_TABLO(baglanti As String, sql As String, hataGoster As Boolean) As DataTable
            Return Tablo(baglanti, sql, "T")
        End Function
        Public Function SQL_TABLO(sql As String, tabloAdi As String, b1 As Boolean, b2 As Boolean, b3 As Boolean) As DataTable
            Return Tablo(B_SQL, sql, tabloAdi)
        End Function
        Public Function SQL_TABLO(baglanti As String, sql As String, tabloAdi As String, b1 As Boolean, b2 As Boolean, b3 As Boolean) As DataTable
            Return Tablo(baglanti, sql, tabloAdi)
        End Function

        ''' <summary>The program's own new statements: values travel as @name parameters.</summary>
        Public Function SQL_TABLO(sql As String, prm As Dictionary(Of String, Object)) As DataTable
            Dim dt As DataTable = Nothing
            If Calistir(B_SQL, sql, "T", dt, prm) Then Takma_Adlar(sql, dt)
            Return dt
        End Function
        Public Function SQL_KOS(sql As String, prm As Dictionary(Of String, Object)) As Boolean
            Return Calistir(B_SQL, sql, "T", Nothing, prm)
        End Function

        Public Function SQL_TABLO_2005(sql As String) As DataTable
            Return Tablo(B_SQL, sql, "T")
        End Function
        Public Function SQL_TABLO_2005(baglanti As String, sql As String, tabloAdi As String) As DataTable
            Return Tablo(baglanti, sql, tabloAdi)
        End Function
        Public Function SQL_TABLO_2005(baglanti As String, sql As String, tabloAdi As String, b1 As Boolean, b2 As Boolean, b3 As Boolean, b4 As Boolean) As DataTable
            Return Tablo(baglanti, sql, tabloAdi)
        End Function

        Public Function SQL_KOS(sql As String) As Boolean
            Return Calistir(B_SQL, sql, "T", Nothing)
        End Function
        Public Function SQL_KOS(sql As String, hataGoster As Boolean) As Boolean
            Return Calistir(B_SQL, sql, "T", Nothing)
        End Function
        Public Function SQL_KOS_2005(baglanti As String, sql As String, hataGoster As Boolean) As Boolean
            Return Calistir(baglanti, sql, "T", Nothing)
        End Function

        ' ---------------------------------------------------------------- lookups

        Private Function SqlDeger(deger As Object) As String
            If deger Is Nothing OrElse IsDBNull(deger) Then Return "NULL"
            If TypeOf deger Is String Then Return "'" & CStr(deger).Replace("'", "''") & "'"
            If TypeOf deger Is DateTime Then Return "'" & CDate(deger).ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture) & "'"
            If TypeOf deger Is Boolean Then Return If(CBool(deger), "1", "0")
            Return "'" & Convert.ToString(deger, CultureInfo.InvariantCulture) & "'"
        End Function

        ''' <summary>SELECT donenAlan FROM tablo WHERE anahtarAlan = anahtar; "" when not found.</summary>
        Public Function VT_BILGI(tablo As String, anahtarAlan As String, donenAlan As String, anahtar As Object) As String
            Dim dt = SQL_TABLO("SELECT " & donenAlan & " FROM " & tablo & " WHERE " & anahtarAlan & " = " & SqlDeger(anahtar), "T")
            Return NULA(dt, 0, donenAlan)
        End Function
        Public Function VT_BILGI_D(tablo As String, anahtarAlan As String, donenAlan As String, anahtar As Double) As String
            Return VT_BILGI(tablo, anahtarAlan, donenAlan, anahtar)
        End Function

        ''' <summary>A new code onEk + number (six digits) not yet used in tablo.alan.</summary>
        Public Function Kod_URET(onEk As String, tablo As String, alan As String) As String
            Dim dt = SQL_TABLO("SELECT " & alan & " FROM " & tablo & " WHERE " & alan & " LIKE " & SqlDeger(onEk & "%"), "T")
            Dim enBuyuk As Long = 0
            For i As Integer = 0 To dt.Rows.Count - 1
                Dim kalan As String = NULA(dt, i, alan).Substring(onEk.Length)
                Dim n As Long
                If kalan <> "" AndAlso Long.TryParse(kalan, NumberStyles.None, CultureInfo.InvariantCulture, n) AndAlso n > enBuyuk Then enBuyuk = n
            Next
            Return onEk & (enBuyuk + 1).ToString("000000", CultureInfo.InvariantCulture)
        End Function

        ''' <summary>Program parameter kod (e.g. "057") of a branch, from {tfrm}parametre; subeId -1 = the general value.</summary>
        Public Function Parametre(subeId As Long, kod As String) As String
            Dim dt = SQL_TABLO("SELECT a_deger FROM " & KUL.tfrm & "parametre WHERE a_kod = " & SqlDeger(kod) &
                               " AND a_subeid IN (" & subeId.ToString(CultureInfo.InvariantCulture) & ", -1) ORDER BY a_subeid DESC", "T")
            Return NULA(dt, 0, "a_deger")
        End Function

        Public Function VAR_MI(dosya As String) As Boolean
            Return Not String.IsNullOrEmpty(dosya) AndAlso File.Exists(dosya)
        End Function

        ''' <summary>First file of klasor whose name matches anahtar (may hold *) followed by uzanti; "" if none.</summary>
        Public Function VAR_MI(klasor As String, anahtar As String, uzanti As String) As String
            Try
                If String.IsNullOrEmpty(klasor) OrElse Not Directory.Exists(klasor) Then Return ""
                Dim bulunan = Directory.GetFiles(klasor, anahtar & uzanti)
                If bulunan.Length = 0 Then Return ""
                Array.Sort(bulunan)
                Return bulunan(0)
            Catch
                Return ""
            End Try
        End Function

        ''' <summary>The vendor's licence server. Nothing answers there, so the licence lookup always fails (demo mode).</summary>
        Public Function WebConStr() As String
            Return "Data Source=127.0.0.1,1;Initial Catalog=lisans;User ID=demo;Password=demo;Connect Timeout=1"
        End Function

        ' ---------------------------------------------------------------- NULA / NULD / NULN

        Private Function Hucre(kaynak As DataTable, satir As Long, alan As String) As Object
            If kaynak Is Nothing OrElse satir < 0 OrElse satir >= kaynak.Rows.Count Then Return Nothing
            If alan Is Nothing OrElse Not kaynak.Columns.Contains(alan) Then Return Nothing
            Dim v As Object = kaynak.Rows(CInt(satir)).Item(alan)
            If IsDBNull(v) Then Return Nothing
            Return v
        End Function

        Private Function Hucre(kaynak As DataGridView, satir As Long, alan As String) As Object
            If kaynak Is Nothing OrElse satir < 0 OrElse satir >= kaynak.Rows.Count OrElse alan Is Nothing Then Return Nothing
            Dim kolon As DataGridViewColumn = Nothing
            If kaynak.Columns.Contains(alan) Then
                kolon = kaynak.Columns(alan)
            Else
                For Each c As DataGridViewColumn In kaynak.Columns
                    If String.Equals(c.DataPropertyName, alan, StringComparison.OrdinalIgnoreCase) Then kolon = c : Exit For
                Next
            End If
            If kolon Is Nothing Then Return Nothing
            Dim v As Object = kaynak.Rows(CInt(satir)).Cells(kolon.Index).Value
            If v Is Nothing OrElse IsDBNull(v) Then Return Nothing
            Return v
        End Function

        Private Function Metne(v As Object) As String
            If v Is Nothing Then Return ""
            Return v.ToString()
        End Function

        Private Function Sayiya(v As Object) As Double
            If v Is Nothing Then Return 0
            If TypeOf v Is Boolean Then Return If(CBool(v), 1, 0)
            If TypeOf v Is String Then
                Dim s As String = CStr(v).Trim()
                Dim d As Double
                If Double.TryParse(s, NumberStyles.Float, CultureInfo.InvariantCulture, d) Then Return d
                If Double.TryParse(s, NumberStyles.Float Or NumberStyles.AllowThousands, CultureInfo.CurrentCulture, d) Then Return d
                Return Val(s)
            End If
            If TypeOf v Is DateTime Then Return CDate(v).ToOADate()
            Try
                Return Convert.ToDouble(v, CultureInfo.InvariantCulture)
            Catch
                Return 0
            End Try
        End Function

        Private Function Tamsayiya(v As Object) As Long
            Dim d As Double = Sayiya(v)
            If d > Long.MaxValue OrElse d < Long.MinValue OrElse Double.IsNaN(d) Then Return 0
            Return CLng(d)
        End Function

        Public Function NULA(kaynak As DataTable, satir As Long, alan As String) As String
            Return Metne(Hucre(kaynak, satir, alan))
        End Function
        Public Function NULD(kaynak As DataTable, satir As Long, alan As String) As Double
            Return Sayiya(Hucre(kaynak, satir, alan))
        End Function
        Public Function NULN(kaynak As DataTable, satir As Long, alan As String) As Long
            Return Tamsayiya(Hucre(kaynak, satir, alan))
        End Function
        Public Function NULA(kaynak As DataGridView, satir As Long, alan As String) As String
            Return Metne(Hucre(kaynak, satir, alan))
        End Function
        Public Function NULD(kaynak As DataGridView, satir As Long, alan As String) As Double
            Return Sayiya(Hucre(kaynak, satir, alan))
        End Function
        Public Function NULN(kaynak As DataGridView, satir As Long, alan As String) As Long
            Return Tamsayiya(Hucre(kaynak, satir, alan))
        End Function
        Public Function NULA(kaynak As XGrid, satir As Long, alan As String) As String
            If kaynak Is Nothing Then Return ""
            Return kaynak.X_NULA(CInt(satir), alan)
        End Function
        Public Function NULD(kaynak As XGrid, satir As Long, alan As String) As Double
            If kaynak Is Nothing Then Return 0
            Return kaynak.X_NULD(CInt(satir), alan)
        End Function
        Public Function NULN(kaynak As XGrid, satir As Long, alan As String) As Long
            If kaynak Is Nothing Then Return 0
            Return kaynak.X_NULN(CInt(satir), alan)
        End Function

        ' ---------------------------------------------------------------- KUL / TTAR / TSAY

        ''' <summary>The signed-in user and the company/period table prefixes.</summary>
        Public Class KUL
            Public Shared tfrm As String = "tbl_001_"
            Public Shared tper As String = "tbl_001_01_"
            Public Shared KOD As String = "1"
            Public Shared ADI As String = ""
            Public Shared FIRAD As String = ""
            Public Shared FIRMA As String = "1"
            Public Shared ID_SUBE As String = "1"
            Public Shared ID_KASA As String = "0"
            Public Shared ID_BANKA As String = "0"
            Public Shared ID_DEPO As String = "0"
            Public Shared PRM_belgeuser As String = "0"
            Public Shared PRM_Silme As String = "Evet"
            Public Shared PRM_BelgeIptal As String = "Evet"
            Public Shared PRM_EHa_ffiyat As String = "Evet"
            Public Shared PRM_Uyari As String = "Evet"
        End Class

        ''' <summary>Dates as text: TARIH "dd.MM.yyyy", SAAT "HH:mm:ss", TR2UK → ISO yyyy-MM-dd for SQL.</summary>
        Public Class TTAR
            Private Shared ReadOnly TrBicim As String() = {"dd.MM.yyyy", "d.M.yyyy", "dd.MM.yyyy HH:mm:ss", "d.M.yyyy H:mm:ss", "dd.MM.yyyy HH:mm", "d.M.yyyy H:mm",
                                                           "dd/MM/yyyy", "d/M/yyyy", "dd/MM/yyyy HH:mm:ss", "d/M/yyyy H:mm:ss",
                                                           "yyyy-MM-dd", "yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd HH:mm", "yyyy-MM-ddTHH:mm:ss", "yyyy/MM/dd"}

            Public Shared ReadOnly Property TARIH As String
                Get
                    Return Date.Now.ToString("dd.MM.yyyy", CultureInfo.InvariantCulture)
                End Get
            End Property

            Public Shared ReadOnly Property SAAT As String
                Get
                    Return Date.Now.ToString("HH:mm:ss", CultureInfo.InvariantCulture)
                End Get
            End Property

            Private Shared Function Coz(tarih As Object, ByRef sonuc As Date) As Boolean
                If tarih Is Nothing OrElse IsDBNull(tarih) Then Return False
                If TypeOf tarih Is Date Then sonuc = CDate(tarih) : Return True
                Dim s As String = tarih.ToString().Trim()
                If s = "" Then Return False
                If Date.TryParseExact(s, TrBicim, CultureInfo.InvariantCulture, DateTimeStyles.AllowWhiteSpaces, sonuc) Then Return True
                If Date.TryParse(s, CultureInfo.CurrentCulture, DateTimeStyles.AllowWhiteSpaces, sonuc) Then Return True
                Return Date.TryParse(s, CultureInfo.InvariantCulture, DateTimeStyles.AllowWhiteSpaces, sonuc)
            End Function

            ''' <summary>Turkish date text (dd.MM.yyyy, d.M.yyyy …), a Date or a DB value → "yyyy-MM-dd".</summary>
            Public Shared Function TR2UK(tarih As Object) As String
                Dim d As Date
                If Coz(tarih, d) Then Return d.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture)
                Return If(tarih Is Nothing OrElse IsDBNull(tarih), "", tarih.ToString())
            End Function

            ''' <summary>DB or ISO date → "dd.MM.yyyy".</summary>
            Public Shared Function UK2TR(tarih As Object) As String
                Dim d As Date
                If Coz(tarih, d) Then Return d.ToString("dd.MM.yyyy", CultureInfo.InvariantCulture)
                Return If(tarih Is Nothing OrElse IsDBNull(tarih), "", tarih.ToString())
            End Function

            Public Shared Function S_SENE(tarih As Object) As String
                Dim d As Date
                If Coz(tarih, d) Then Return d.ToString("yyyy", CultureInfo.InvariantCulture)
                Return ""
            End Function
            Public Shared Function S_AY(tarih As Object) As String
                Dim d As Date
                If Coz(tarih, d) Then Return d.ToString("MM", CultureInfo.InvariantCulture)
                Return ""
            End Function
            Public Shared Function S_GUN(tarih As Object) As String
                Dim d As Date
                If Coz(tarih, d) Then Return d.ToString("dd", CultureInfo.InvariantCulture)
                Return ""
            End Function
        End Class

        ''' <summary>Next document numbers. artir 1 takes the number (advances {tper}maxid.a_sayac of the
        ''' type), 0 only shows it. The number is past both the counter and the highest id in the
        ''' document table.</summary>
        Public Class TSAY
            Private Shared Function Sayac(tur As Long, artir As Integer, belgeTablosu As String, turlu As Boolean) As Long
                Dim enBuyuk As String = "0"
                If belgeTablosu <> "" Then
                    enBuyuk = "COALESCE((SELECT MAX(a_id) FROM " & belgeTablosu &
                              If(turlu, " WHERE a_tur = " & tur.ToString(CultureInfo.InvariantCulture), "") & "), 0)"
                End If
                Dim maxid As String = KUL.tper & "maxid"
                Dim turS As String = tur.ToString(CultureInfo.InvariantCulture)
                Dim dt As DataTable
                If artir = 1 Then
                    dt = SQL_TABLO("UPDATE " & maxid & " SET a_sayac = GREATEST(COALESCE(a_sayac, 0), " & enBuyuk & ") + 1" &
                                   " WHERE a_id = " & turS & " RETURNING a_sayac AS no", "T")
                    If dt.Rows.Count > 0 Then Return NULN(dt, 0, "no")
                End If
                dt = SQL_TABLO("SELECT GREATEST(COALESCE((SELECT MAX(a_sayac) FROM " & maxid & " WHERE a_id = " & turS & "), 0), " & enBuyuk & ") + 1 AS no", "T")
                Return NULN(dt, 0, "no")
            End Function

            Public Shared Function MAX_FIS_SC(tur As Long, artir As Integer) As Long
                Return Sayac(tur, artir, KUL.tper & "stkhmas", True)
            End Function
            Public Shared Function MAX_FIS_SG(tur As Long, artir As Integer) As Long
                Return Sayac(tur, artir, KUL.tper & "stkhmas", True)
            End Function
            Public Shared Function MAX_FIS_CH(tur As Long, artir As Integer) As Long
                Return Sayac(tur, artir, "", False)
            End Function
            Public Shared Function MAX_FIS_BANKA(tur As Long, artir As Integer) As Long
                Return Sayac(tur, artir, KUL.tper & "nakitgc", True)
            End Function
            Public Shared Function MAX_FIS_KASA(tur As Long, artir As Integer) As Long
                Return Sayac(tur, artir, KUL.tper & "nakitgc", True)
            End Function
            Public Shared Function MAX_FIS_SCFAT(tur As Long, artir As Integer) As Long
                Return Sayac(tur, artir, KUL.tper & "stkcmas", True)
            End Function
            Public Shared Function MAX_FIS_URETGC(tur As Long, artir As Integer) As Long
                Return Sayac(tur, artir, KUL.tper & "uretimgc", True)
            End Function
            Public Shared Function MAX_FIS_DIST(tur As Long, artir As Integer) As Long
                Return Sayac(tur, artir, KUL.tper & "depistmas", False)
            End Function
        End Class

    End Module
End Namespace
