' Stand-in for the maker library's SQL Server dialect: translates the T-SQL the program sends into PostgreSQL 15.
Imports System.Text
Imports System.Text.RegularExpressions

Namespace eyaz

    Friend Enum TK
        Kelime
        Sayi
        Metin
        Ad
        Degisken
        Isaret
    End Enum

    Friend Class Tok
        Public Tur As TK
        Public Yazi As String
        Public Bosluk As String
        Public Sub New(tur As TK, yazi As String, Optional bosluk As String = " ")
            Me.Tur = tur : Me.Yazi = yazi : Me.Bosluk = bosluk
        End Sub
        Public Function Es(ParamArray kelimeler() As String) As Boolean
            If Tur <> TK.Kelime Then Return False
            For Each k In kelimeler
                If String.Equals(Yazi, k, StringComparison.OrdinalIgnoreCase) Then Return True
            Next
            Return False
        End Function
        Public Function Isr(s As String) As Boolean
            Return Tur = TK.Isaret AndAlso Yazi = s
        End Function
        Public ReadOnly Property Deger As String
            Get
                Return Yazi.Substring(1, Yazi.Length - 2).Replace("''", "'")
            End Get
        End Property
    End Class

    ''' <summary>T-SQL → PostgreSQL for exactly the constructs the program uses.</summary>
    Friend Class SqlCevir

        ' Column types per table (lower-case names), read from information_schema.
        ' (read only when a value needs it).
        Private ReadOnly SemaGetir As Func(Of Dictionary(Of String, Dictionary(Of String, String)))
        Private Sema As Dictionary(Of String, Dictionary(Of String, String))

        Public Sub New(semaGetir As Func(Of Dictionary(Of String, Dictionary(Of String, String))))
            Me.SemaGetir = semaGetir
        End Sub

        Private Shared ReadOnly SaatDeseni As New Regex("^\s*\d{1,2}:\d{2}(:\d{2}(\.\d+)?)?(\s*[AaPp][Mm])?\s*$")
        Private Shared ReadOnly Bolucu As String() = {"INSERT", "UPDATE", "DELETE", "CREATE", "ALTER", "DROP"}

        ' ---------------------------------------------------------------- tokens

        Public Shared Function Parcala(sql As String) As List(Of Tok)
            Dim L As New List(Of Tok)
            Dim i As Integer = 0, n As Integer = sql.Length
            Dim bos As New StringBuilder
            While i < n
                Dim c As Char = sql(i)
                If Char.IsWhiteSpace(c) Then
                    bos.Append(c) : i += 1 : Continue While
                End If
                If c = "-"c AndAlso i + 1 < n AndAlso sql(i + 1) = "-"c Then
                    While i < n AndAlso sql(i) <> vbLf : i += 1 : End While
                    bos.Append(" ") : Continue While
                End If
                Dim t As Tok
                If c = "'"c OrElse ((c = "N"c OrElse c = "n"c) AndAlso i + 1 < n AndAlso sql(i + 1) = "'"c) Then
                    Dim j As Integer = If(c = "'"c, i, i + 1)
                    Dim k As Integer = j + 1
                    While k < n
                        If sql(k) = "'"c Then
                            If k + 1 < n AndAlso sql(k + 1) = "'"c Then
                                k += 2 : Continue While
                            End If
                            Exit While
                        End If
                        k += 1
                    End While
                    If k >= n Then k = n - 1
                    t = New Tok(TK.Metin, sql.Substring(j, k - j + 1))
                    i = k + 1
                ElseIf c = "["c Then
                    ' A bracketed name ends at the first "]". The "]]" escape that SQL Server
                    ' allows inside brackets is therefore not read as a single "]" here.
                    Dim k As Integer = sql.IndexOf("]"c, i)
                    If k < 0 Then k = n
                    t = AdTok(sql.Substring(i + 1, Math.Max(0, k - i - 1)))
                    i = k + 1
                ElseIf c = """"c Then
                    Dim k As Integer = sql.IndexOf(""""c, i + 1)
                    If k < 0 Then k = n
                    t = AdTok(sql.Substring(i + 1, Math.Max(0, k - i - 1)))
                    i = k + 1
                ElseIf Char.IsDigit(c) OrElse (c = "."c AndAlso i + 1 < n AndAlso Char.IsDigit(sql(i + 1))) Then
                    Dim k As Integer = i, nokta As Boolean = False
                    While k < n AndAlso (Char.IsDigit(sql(k)) OrElse (sql(k) = "."c AndAlso Not nokta))
                        If sql(k) = "."c Then nokta = True
                        k += 1
                    End While
                    t = New Tok(TK.Sayi, sql.Substring(i, k - i))
                    i = k
                ElseIf Char.IsLetter(c) OrElse c = "_"c OrElse c = "#"c Then
                    Dim k As Integer = i
                    While k < n AndAlso (Char.IsLetterOrDigit(sql(k)) OrElse sql(k) = "_"c OrElse sql(k) = "#"c OrElse sql(k) = "$"c)
                        k += 1
                    End While
                    t = New Tok(TK.Kelime, sql.Substring(i, k - i))
                    i = k
                ElseIf c = "@"c Then
                    Dim k As Integer = i + 1
                    While k < n AndAlso (Char.IsLetterOrDigit(sql(k)) OrElse sql(k) = "_"c OrElse sql(k) = "@"c)
                        k += 1
                    End While
                    t = New Tok(TK.Degisken, sql.Substring(i, k - i))
                    i = k
                Else
                    Dim iki As String = If(i + 1 < n, sql.Substring(i, 2), "")
                    If iki = "<>" OrElse iki = "<=" OrElse iki = ">=" OrElse iki = "!=" OrElse iki = "||" OrElse iki = "::" Then
                        t = New Tok(TK.Isaret, iki) : i += 2
                    Else
                        t = New Tok(TK.Isaret, c.ToString) : i += 1
                    End If
                End If
                t.Bosluk = bos.ToString
                bos.Clear()
                L.Add(t)
            End While
            Return L
        End Function

        Private Shared Function AdTok(ad As String) As Tok
            ad = ad.Trim()
            If Regex.IsMatch(ad, "^[A-Za-z_][A-Za-z0-9_]*$") Then Return New Tok(TK.Kelime, ad)
            Return New Tok(TK.Ad, """" & ad.Replace("""", """""") & """")
        End Function

        Public Shared Function Birlestir(L As List(Of Tok)) As String
            Dim sb As New StringBuilder
            Dim onceki As Tok = Nothing
            For Each t In L
                Dim b As String = t.Bosluk
                If b = "" AndAlso onceki IsNot Nothing AndAlso (t.Tur = TK.Kelime OrElse t.Tur = TK.Sayi) AndAlso
                   (onceki.Tur = TK.Sayi OrElse onceki.Tur = TK.Metin OrElse onceki.Tur = TK.Kelime) Then b = " "
                If b = "" AndAlso onceki IsNot Nothing AndAlso t.Tur = TK.Metin AndAlso onceki.Tur = TK.Kelime Then b = " "
                sb.Append(b).Append(t.Yazi)
                onceki = t
            Next
            Return sb.ToString.Trim()
        End Function

        ' ---------------------------------------------------------------- entry point

        ''' <summary>Returns the PostgreSQL statements to run, in order.</summary>
        Public Function Cevir(sql As String) As List(Of String)
            Dim sonuc As New List(Of String)
            Dim ozel As String = Ozel_Toplu(sql)
            If ozel IsNot Nothing Then
                sonuc.Add(ozel)
                Return sonuc
            End If
            For Each cumle In Bol(Parcala(sql))
                sonuc.AddRange(Cumle_Cevir(cumle))
            Next
            Return sonuc
        End Function

        Private Shared Function Bol(L As List(Of Tok)) As List(Of List(Of Tok))
            Dim liste As New List(Of List(Of Tok))
            Dim cur As New List(Of Tok)
            Dim derin As Integer = 0
            Dim tetik As Boolean = L.Count > 1 AndAlso L(0).Es("CREATE") AndAlso L(1).Es("TRIGGER")
            For i As Integer = 0 To L.Count - 1
                Dim t As Tok = L(i)
                If t.Isr("(") Then derin += 1
                If t.Isr(")") Then derin -= 1
                ' ALTER TABLE … ALTER COLUMN / DROP COLUMN stays one statement
                Dim kolonlu As Boolean = i + 1 < L.Count AndAlso L(i + 1).Es("COLUMN", "CONSTRAINT")
                If Not tetik AndAlso derin = 0 AndAlso Not kolonlu Then
                    If t.Isr(";") Then
                        If cur.Count > 0 Then liste.Add(cur)
                        cur = New List(Of Tok)
                        Continue For
                    End If
                    If cur.Count > 0 AndAlso t.Tur = TK.Kelime AndAlso t.Es(Bolucu) Then
                        liste.Add(cur)
                        cur = New List(Of Tok)
                    End If
                End If
                cur.Add(t)
            Next
            If cur.Count > 0 Then liste.Add(cur)
            Return liste
        End Function

        ' ---------------------------------------------------------------- one statement

        Private Function Cumle_Cevir(L As List(Of Tok)) As List(Of String)
            L = Genel_Kurallar(L)
            Dim sonuc As New List(Of String)
            If L.Count = 0 Then Return sonuc
            If L(0).Es("CREATE") AndAlso L.Count > 1 AndAlso L(1).Es("TRIGGER") Then
                sonuc.AddRange(Tetik(L))
                Return sonuc
            End If
            If L(0).Es("CREATE") AndAlso L.Count > 1 AndAlso L(1).Es("TABLE") Then
                Tipler(L)
            ElseIf L(0).Es("ALTER") AndAlso L.Count > 1 AndAlso L(1).Es("TABLE") Then
                Tipler(L)
                L = Alter(L)
            ElseIf L(0).Es("DROP") AndAlso L.Count > 1 AndAlso L(1).Es("INDEX") Then
                ' DROP INDEX t.i → the per-table index name t__i
                If L.Count >= 5 AndAlso L(3).Isr(".") Then
                    Dim ad As New Tok(TK.Kelime, L(2).Yazi & "__" & L(4).Yazi, L(2).Bosluk)
                    L.RemoveRange(2, 3)
                    L.Insert(2, ad)
                End If
            ElseIf L(0).Es("CREATE") AndAlso L.Count > 4 AndAlso (L(1).Es("INDEX") OrElse (L(1).Es("UNIQUE") AndAlso L(2).Es("INDEX"))) Then
                Dim k As Integer = If(L(1).Es("INDEX"), 2, 3)
                If k + 2 < L.Count AndAlso L(k + 1).Es("ON") Then
                    L(k) = New Tok(TK.Kelime, L(k + 2).Yazi & "__" & L(k).Yazi, L(k).Bosluk)
                End If
            ElseIf L(0).Es("INSERT") Then
                Insert_Degerleri(L)
            ElseIf L(0).Es("UPDATE") Then
                Update_Degerleri(L)
            End If
            sonuc.Add(Birlestir(L))
            Return sonuc
        End Function

        ''' <summary>Rules that hold for every statement.</summary>
        Private Shared Function Genel_Kurallar(G As List(Of Tok)) As List(Of Tok)
            Dim L As New List(Of Tok)
            Dim i As Integer = 0
            While i < G.Count
                Dim t As Tok = G(i)
                Dim sonraki As Tok = If(i + 1 < G.Count, G(i + 1), Nothing)
                ' dbo. schema prefix
                If t.Es("dbo") AndAlso sonraki IsNot Nothing AndAlso sonraki.Isr(".") Then
                    If i + 2 < G.Count Then G(i + 2).Bosluk = t.Bosluk
                    i += 2 : Continue While
                End If
                If t.Es("CLUSTERED", "NONCLUSTERED") Then
                    i += 1 : Continue While
                End If
                ' ON [PRIMARY] filegroup
                If t.Es("ON") AndAlso sonraki IsNot Nothing AndAlso sonraki.Es("PRIMARY") AndAlso
                   Not (i + 2 < G.Count AndAlso G(i + 2).Es("KEY")) Then
                    i += 2 : Continue While
                End If
                ' LIKE always becomes PostgreSQL's case-insensitive ILIKE. In SQL Server, whether
                ' LIKE ignores case depends on the collation of the compared text.
                If t.Es("LIKE") Then t.Yazi = "ILIKE"
                ' string + string
                If t.Isr("+") AndAlso ((sonraki IsNot Nothing AndAlso sonraki.Tur = TK.Metin) OrElse
                                       (L.Count > 0 AndAlso L(L.Count - 1).Tur = TK.Metin)) Then
                    ' "+" becomes "||" only when a string literal stands directly before or after
                    ' it. SQL Server also concatenates with + when both sides are text columns or
                    ' variables, and those cases stay "+" here.
                    t.Yazi = "||"
                End If
                L.Add(t)
                i += 1
            End While
            Top_Limit(L)
            Return L
        End Function

        ''' <summary>SELECT TOP n … → SELECT … LIMIT n, at the end of that SELECT's level.</summary>
        Private Shared Sub Top_Limit(L As List(Of Tok))
            Dim i As Integer = 0
            While i < L.Count
                ' Only TOP followed by a bare number is moved to LIMIT. SQL Server's TOP (n), TOP
                ' @n and TOP n PERCENT forms pass through unchanged.
                If L(i).Es("TOP") AndAlso i + 1 < L.Count AndAlso L(i + 1).Tur = TK.Sayi AndAlso i > 0 AndAlso
                   (L(i - 1).Es("SELECT") OrElse L(i - 1).Es("DISTINCT")) Then
                    Dim n As String = L(i + 1).Yazi
                    L.RemoveRange(i, 2)
                    Dim derin As Integer = 0, j As Integer = i
                    While j < L.Count
                        If L(j).Isr("(") Then derin += 1
                        If L(j).Isr(")") Then
                            If derin = 0 Then Exit While
                            derin -= 1
                        End If
                        If derin = 0 AndAlso (L(j).Es("UNION") OrElse L(j).Isr(";")) Then Exit While
                        j += 1
                    End While
                    L.Insert(j, New Tok(TK.Sayi, n))
                    L.Insert(j, New Tok(TK.Kelime, "LIMIT"))
                End If
                i += 1
            End While
        End Sub

        ''' <summary>SQL Server column types → PostgreSQL (DDL only).</summary>
        Private Shared Sub Tipler(L As List(Of Tok))
            Dim i As Integer = 0
            While i < L.Count
                Dim t As Tok = L(i)
                If t.Tur = TK.Kelime Then
                    Select Case t.Yazi.ToUpperInvariant
                        Case "NVARCHAR", "VARCHAR"
                            t.Yazi = "varchar"
                            If i + 3 < L.Count AndAlso L(i + 1).Isr("(") AndAlso L(i + 2).Es("MAX") AndAlso L(i + 3).Isr(")") Then L.RemoveRange(i + 1, 3)
                        Case "NCHAR" : t.Yazi = "char"
                        Case "NTEXT" : t.Yazi = "text"
                        Case "SMALLDATETIME" : t.Yazi = "timestamp(0)"
                        Case "DATETIME" : t.Yazi = "timestamp(3)"
                        Case "FLOAT" : t.Yazi = "double precision"
                        Case "BIT" : t.Yazi = "boolean"
                        Case "IDENTITY"
                            If i + 1 < L.Count AndAlso L(i + 1).Isr("(") Then
                                Dim j As Integer = i + 1
                                While j < L.Count AndAlso Not L(j).Isr(")") : j += 1 : End While
                                ' The seed and increment inside IDENTITY( , ) are dropped, so the
                                ' column counts from PostgreSQL's default start of 1 in steps of
                                ' 1. SQL Server would start at the given seed and use the given
                                ' step.
                                L.RemoveRange(i + 1, Math.Min(j, L.Count - 1) - i)
                            End If
                            t.Yazi = "GENERATED BY DEFAULT AS IDENTITY"
                    End Select
                End If
                i += 1
            End While
        End Sub

        ''' <summary>ALTER TABLE t ADD a …, b … → ADD a …, ADD b …; ALTER COLUMN c type → ALTER COLUMN c TYPE type.</summary>
        Private Shared Function Alter(L As List(Of Tok)) As List(Of Tok)
            Dim k As Integer = 3
            If k >= L.Count Then Return L
            If L(k).Es("ADD") Then
                Dim derin As Integer = 0
                Dim i As Integer = k + 1
                While i < L.Count
                    If L(i).Isr("(") Then derin += 1
                    If L(i).Isr(")") Then derin -= 1
                    If derin = 0 AndAlso L(i).Isr(",") AndAlso i + 1 < L.Count AndAlso Not L(i + 1).Es("ADD") Then
                        L.Insert(i + 1, New Tok(TK.Kelime, "ADD"))
                    End If
                    i += 1
                End While
            ElseIf L(k).Es("ALTER") AndAlso k + 2 < L.Count AndAlso L(k + 1).Es("COLUMN") Then
                L.Insert(k + 3, New Tok(TK.Kelime, "TYPE"))
                ' NULL / NOT NULL at the end are not part of TYPE
                While L.Count > 0 AndAlso L(L.Count - 1).Es("NULL")
                    L.RemoveAt(L.Count - 1)
                    If L.Count > 0 AndAlso L(L.Count - 1).Es("NOT") Then L.RemoveAt(L.Count - 1)
                End While
            End If
            Return L
        End Function

        ''' <summary>CREATE TRIGGER n ON t AFTER DELETE AS BEGIN … FROM DELETED END → plpgsql function + statement trigger with a transition table.</summary>
        Private Shared Function Tetik(L As List(Of Tok)) As List(Of String)
            Dim ad As String = L(2).Yazi
            Dim tablo As String = ""
            Dim olay As String = "DELETE"
            Dim bas As Integer = -1, son As Integer = -1
            For i As Integer = 3 To L.Count - 1
                If L(i).Es("ON") AndAlso tablo = "" AndAlso i + 1 < L.Count Then tablo = L(i + 1).Yazi
                ' Only the word right after AFTER or FOR is taken as the event. A SQL Server
                ' trigger on several events, such as AFTER INSERT, UPDATE, is created here for the
                ' first event only.
                If L(i).Es("AFTER", "FOR") AndAlso i + 1 < L.Count Then olay = L(i + 1).Yazi.ToUpperInvariant
                If L(i).Es("BEGIN") AndAlso bas < 0 Then bas = i
                If L(i).Es("END") Then son = i
            Next
            Dim govde As List(Of Tok) = L.GetRange(bas + 1, son - bas - 1)
            Dim gecis As String = If(olay = "DELETE", "OLD TABLE AS deleted", "NEW TABLE AS inserted")
            Dim liste As New List(Of String)
            liste.Add("CREATE FUNCTION " & ad & "_f() RETURNS trigger LANGUAGE plpgsql AS $tetik$ BEGIN " &
                      Birlestir(govde) & "; RETURN NULL; END $tetik$")
            liste.Add("CREATE TRIGGER " & ad & " AFTER " & olay & " ON " & tablo & " REFERENCING " & gecis &
                      " FOR EACH STATEMENT EXECUTE FUNCTION " & ad & "_f()")
            Return liste
        End Function

        ' ---------------------------------------------------------------- values into typed columns

        Private Function KolonTuru(tablo As String, kolon As String) As String
            If Sema Is Nothing AndAlso SemaGetir IsNot Nothing Then Sema = SemaGetir()
            If Sema Is Nothing Then Return ""
            Dim t As Dictionary(Of String, String) = Nothing
            If Not Sema.TryGetValue(tablo.ToLowerInvariant, t) Then Return ""
            Dim tur As String = ""
            If t.TryGetValue(kolon.ToLowerInvariant, tur) Then Return tur
            Return ""
        End Function

        ''' <summary>SQL Server's implicit conversions that PostgreSQL refuses: a time of day into a
        ''' date column (stored as 1900-01-01 hh:mm) and '' into a number column (0).</summary>
        Private Sub Deger_Duzelt(t As Tok, tablo As String, kolon As String)
            If t.Tur <> TK.Metin Then Return
            Dim v As String = t.Deger
            If v.Trim() <> "" AndAlso Not SaatDeseni.IsMatch(v) Then Return
            Dim tur As String = KolonTuru(tablo, kolon)
            If tur = "" Then Return
            If tur.StartsWith("timestamp") OrElse tur = "date" Then
                If SaatDeseni.IsMatch(v) Then
                    t.Yazi = "'1900-01-01 " & v.Trim() & "'"
                ElseIf v.Trim() = "" Then
                    t.Yazi = "'1900-01-01'"
                End If
            ElseIf tur = "integer" OrElse tur = "smallint" OrElse tur = "bigint" OrElse tur = "double precision" OrElse tur = "real" OrElse tur = "numeric" Then
                ' '' becomes 0 for every listed number type, numeric included. SQL Server itself
                ' refuses to convert '' to decimal or numeric.
                If v.Trim() = "" Then t.Yazi = "0"
            End If
        End Sub

        ''' <summary>Splits L(bas..) at top-level commas until a closing paren or one of the stop words.</summary>
        Private Shared Function Ogeler(L As List(Of Tok), bas As Integer, ByRef bitis As Integer, ParamArray dur() As String) As List(Of List(Of Tok))
            Dim liste As New List(Of List(Of Tok))
            Dim cur As New List(Of Tok)
            Dim derin As Integer = 0
            Dim i As Integer = bas
            While i < L.Count
                Dim t As Tok = L(i)
                If t.Isr("(") Then derin += 1
                If t.Isr(")") Then
                    If derin = 0 Then Exit While
                    derin -= 1
                End If
                If derin = 0 Then
                    If t.Isr(",") Then
                        liste.Add(cur) : cur = New List(Of Tok) : i += 1 : Continue While
                    End If
                    If t.Es(dur) Then Exit While
                End If
                cur.Add(t)
                i += 1
            End While
            liste.Add(cur)
            bitis = i
            Return liste
        End Function

        Private Sub Insert_Degerleri(L As List(Of Tok))
            ' INSERT INTO t ( cols ) VALUES (…), (…) | SELECT … [UNION ALL SELECT …]
            Dim i As Integer = 1
            If i < L.Count AndAlso L(i).Es("INTO") Then i += 1
            If i + 1 >= L.Count Then Return
            Dim tablo As String = L(i).Yazi
            i += 1
            If Not L(i).Isr("(") Then Return
            Dim bitis As Integer
            Dim kolonlar As New List(Of String)
            For Each o In Ogeler(L, i + 1, bitis)
                kolonlar.Add(If(o.Count > 0, o(o.Count - 1).Yazi, ""))
            Next
            i = bitis + 1
            If i >= L.Count Then Return
            If L(i).Es("VALUES") Then
                i += 1
                While i < L.Count AndAlso L(i).Isr("(")
                    Dim parca = Ogeler(L, i + 1, bitis)
                    For k As Integer = 0 To Math.Min(parca.Count, kolonlar.Count) - 1
                        If parca(k).Count = 1 Then Deger_Duzelt(parca(k)(0), tablo, kolonlar(k))
                    Next
                    i = bitis + 1
                    If i < L.Count AndAlso L(i).Isr(",") Then i += 1 Else Exit While
                End While
            Else
                While i < L.Count AndAlso L(i).Es("SELECT")
                    i += 1
                    If i < L.Count AndAlso L(i).Es("DISTINCT") Then i += 1
                    Dim parca = Ogeler(L, i, bitis, "FROM", "WHERE", "GROUP", "ORDER", "HAVING", "UNION", "LIMIT")
                    For k As Integer = 0 To Math.Min(parca.Count, kolonlar.Count) - 1
                        Dim o = parca(k)
                        If o.Count = 1 OrElse (o.Count = 2 AndAlso o(1).Tur = TK.Kelime) OrElse (o.Count = 3 AndAlso o(1).Es("AS")) Then
                            Deger_Duzelt(o(0), tablo, kolonlar(k))
                        End If
                    Next
                    i = bitis
                    ' skip to the next SELECT of a UNION at this level
                    Dim derin As Integer = 0
                    While i < L.Count
                        If L(i).Isr("(") Then derin += 1
                        If L(i).Isr(")") Then derin -= 1
                        If derin = 0 AndAlso L(i).Es("UNION") Then Exit While
                        i += 1
                    End While
                    If i >= L.Count Then Exit While
                    i += 1
                    If i < L.Count AndAlso L(i).Es("ALL") Then i += 1
                End While
            End If
        End Sub

        Private Sub Update_Degerleri(L As List(Of Tok))
            ' UPDATE t SET c = v, … WHERE …
            If L.Count < 4 Then Return
            ' … SET … OUTPUT INSERTED.c WHERE … → … SET … WHERE … RETURNING c
            Dim cikti As Integer = L.FindIndex(Function(t) t.Es("OUTPUT"))
            If cikti > 0 AndAlso cikti + 3 < L.Count AndAlso L(cikti + 1).Es("INSERTED") AndAlso L(cikti + 2).Isr(".") Then
                ' Only the first column after OUTPUT INSERTED. moves to RETURNING. SQL Server
                ' allows a list of output columns, and the rest of such a list is left where it
                ' stood.
                Dim kolon As Tok = L(cikti + 3)
                L.RemoveRange(cikti, 4)
                L.Add(New Tok(TK.Kelime, "RETURNING"))
                L.Add(kolon)
            End If
            Dim tablo As String = L(1).Yazi
            Dim i As Integer = 2
            While i < L.Count AndAlso Not L(i).Es("SET") : i += 1 : End While
            If i >= L.Count Then Return
            Dim bitis As Integer
            For Each o In Ogeler(L, i + 1, bitis, "WHERE", "FROM")
                If o.Count = 3 AndAlso o(1).Isr("=") Then Deger_Duzelt(o(2), tablo, o(0).Yazi)
                If o.Count = 5 AndAlso o(1).Isr(".") AndAlso o(3).Isr("=") Then Deger_Duzelt(o(4), tablo, o(2).Yazi)
            Next
        End Sub

        ' ---------------------------------------------------------------- the one procedural batch

        ''' <summary>src/Rapor_restorant.vb builds a T-SQL batch with table variables and a WHILE loop
        ''' that counts, per product group and place, the distinct bills. Here it is one query.</summary>
        Private Shared Function Ozel_Toplu(sql As String) As String
            If Not Regex.IsMatch(sql, "^\s*DECLARE\s+@Tablo\s+Table", RegexOptions.IgnoreCase) Then Return Nothing
            Dim m As Match = Regex.Match(sql, "FROM\s+(\S+)\s+AS\s+AdsKapat\s+INNER\s+JOIN\s+(\S+)\s+AS\s+Stok\s+ON\s+AdsKapat\.a_sid\s*=\s*Stok\.a_id\s+WHERE\s+\(AdsKapat\.a_ksaat\s+BETWEEN\s+('(?:[^']|'')*')\s+AND\s+('(?:[^']|'')*')\)", RegexOptions.IgnoreCase)
            If Not m.Success Then Return Nothing
            Dim kapat As String = m.Groups(1).Value, stok As String = m.Groups(2).Value
            Dim kosul As String = "AdsKapat.a_ksaat BETWEEN " & m.Groups(3).Value & " AND " & m.Groups(4).Value
            If Regex.IsMatch(sql, "AdsKapat\.a_mali\s*=\s*1", RegexOptions.IgnoreCase) Then kosul &= " AND AdsKapat.a_mali = 1"
            Dim k As String = "(SELECT AdsKapat.a_master_id, AdsKapat.a_mik, AdsKapat.a_yer, Stok.a_grup1, Stok.a_grup2, Stok.a_grup3, Stok.a_grup4, Stok.a_grup5, Stok.a_grup6" &
                              " FROM " & kapat & " AS AdsKapat INNER JOIN " & stok & " AS Stok ON AdsKapat.a_sid = Stok.a_id WHERE " & kosul & ")"
            Dim say As String = "(COUNT(DISTINCT a_master_id) + MAX(CASE WHEN a_master_id IS NULL THEN 1 ELSE 0 END))::int"
            Return "WITH k AS " & k & "," &
                " g AS (SELECT ROW_NUMBER() OVER (ORDER BY a_grup1)::int AS a_satno, a_grup1, a_grup2, a_grup3, a_grup4, a_grup5, a_grup6, SUM(a_mik) AS a_topmik, a_yer," &
                "  CASE WHEN a_grup1 IS NULL OR a_grup2 IS NULL OR a_grup3 IS NULL OR a_grup4 IS NULL OR a_grup5 IS NULL OR a_grup6 IS NULL OR a_yer IS NULL THEN 0 ELSE " & say & " END AS adssay" &
                "  FROM k GROUP BY a_grup1, a_grup2, a_grup3, a_grup4, a_grup5, a_grup6, a_yer)," &
                " t AS (SELECT a_yer, " & say & " AS topadssay FROM k WHERE a_yer IN ('Masa Adisyon', 'Paket Adisyon') GROUP BY a_yer)" &
                " SELECT g.a_satno, g.a_grup1, g.a_grup2, g.a_grup3, g.a_grup4, g.a_grup5, g.a_grup6, g.a_topmik, g.a_yer, g.adssay," &
                " CASE WHEN g.a_yer IN ('Masa Adisyon', 'Paket Adisyon') THEN COALESCE(t.topadssay, 0) ELSE 0 END AS topadssay" &
                " FROM g LEFT JOIN t ON t.a_yer = g.a_yer ORDER BY g.a_satno"
        End Function

    End Class
End Namespace
