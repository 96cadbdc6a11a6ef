' Stand-in for the YemekSepeti messaging web service (messagingwebservice/integration.asmx) that
' the program's proxy ADISYON.YemekSepeti.Integration calls. A SOAP server on 127.0.0.1 (port 8733,
' or the second argument) answering exactly the proxy's operations, with the state in a folder of
' XML files (first argument; a sample is in ornek/): restaurant.xml (also the user name and password
' the auth header must carry), payment-types.xml, menu.xml, promotions.xml, comments.xml, orders/
' (one dropped order file each; the server gives it Id, MessageId and CurrentState="0" the first time
' it reads it, and stores state changes and acknowledgements back into it) and calls.log.
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Xml
Imports System.Xml.Serialization

Module Sunucu
    Const NS As String = "urn:adisyon:ys-replacement"
    Const SOAP As String = "http://schemas.xmlsoap.org/soap/envelope/"
    ReadOnly Durumlar As String() = {"Received", "OnDelivery", "Delivered", "Rejected"}
    ReadOnly SiparisAlanlari As String() = ("Id MessageId PaymentNote OrderTotal ChangeInTotal CustomerName OrderNote CustomerPhone CustomerPhone2 DeliveryTime " &
        "Address AddressDescription City Region Organization PromoCode RestaurantName RestaurantCatalog RestaurantCategory CustomerId CustomerType " &
        "AddressId PaymentMethodId Currency CurrentState").Split(" "c)
    ReadOnly UrunAlanlari As String() = "id Name Quantity Price Options OptionIds OrderIndex ParentIndex PromoParentIndex ProductOptionId".Split(" "c)
    Dim Veri As String

    Sub Main(args As String())
        Veri = Path.GetFullPath(If(args.Length > 0, args(0), "."))
        Dim adres = "http://127.0.0.1:" & If(args.Length > 1, args(1), "8733") & "/"
        Directory.CreateDirectory(Path.Combine(Veri, "orders"))
        Dim dinleyici As New HttpListener
        dinleyici.Prefixes.Add(adres)
        dinleyici.Start()
        Console.WriteLine("YemekSepeti stand-in on " & adres & ", data " & Veri)
        Do
            Cevapla(dinleyici.GetContext())
        Loop
    End Sub

    ''' <summary>One request: auth header check, the operation, the SOAP reply (or a fault), a line in calls.log.</summary>
    Sub Cevapla(ctx As HttpListenerContext)
        Dim islem = "?", argumanlar = "", sonuc As Object, hata = ""
        Try
            Dim istek As New XmlDocument
            istek.Load(ctx.Request.InputStream)
            Dim nsm As New XmlNamespaceManager(istek.NameTable)
            nsm.AddNamespace("s", SOAP) : nsm.AddNamespace("y", NS)
            Dim op = CType(istek.SelectSingleNode("/s:Envelope/s:Body/*", nsm), XmlElement)
            If op Is Nothing Then Throw New ArgumentException("No operation in the request")
            islem = op.LocalName
            argumanlar = String.Join(" ", op.ChildNodes.Cast(Of XmlNode).Select(Function(n) n.LocalName & "=" & n.InnerText))
            Dim r = Oku("restaurant.xml")
            Dim k = istek.SelectSingleNode("/s:Envelope/s:Header/y:AuthHeader", nsm)
            If k Is Nothing OrElse Metin(k, "UserName") <> r.DocumentElement.GetAttribute("UserName") OrElse
               Metin(k, "Password") <> r.DocumentElement.GetAttribute("Password") Then Throw New UnauthorizedAccessException("Authentication failed")
            sonuc = Calistir(islem, op, r)
        Catch ex As Exception
            hata = ex.Message : sonuc = "FAULT: " & hata
        End Try

        Dim ms As New MemoryStream
        Using w = XmlWriter.Create(ms, New XmlWriterSettings With {.Encoding = New UTF8Encoding(False)})
            w.WriteStartElement("soap", "Envelope", SOAP)
            w.WriteStartElement("Body", SOAP)
            If hata <> "" Then
                w.WriteStartElement("Fault", SOAP)
                w.WriteElementString("faultcode", If(hata = "Authentication failed" OrElse islem = "?", "soap:Client", "soap:Server"))
                w.WriteElementString("faultstring", hata)
            Else
                w.WriteStartElement(islem & "Response", NS)
                w.WriteStartElement(islem & "Result", NS)
                If TypeOf sonuc Is IXmlSerializable Then
                    CType(sonuc, IXmlSerializable).WriteXml(w)
                Else
                    w.WriteString(If(TypeOf sonuc Is Boolean, XmlConvert.ToString(CBool(sonuc)), CStr(sonuc)))
                End If
            End If
            w.WriteEndDocument()
        End Using
        ctx.Response.StatusCode = If(hata = "", 200, 500)
        ctx.Response.ContentType = "text/xml; charset=utf-8"
        ctx.Response.OutputStream.Write(ms.ToArray(), 0, CInt(ms.Length))
        ctx.Response.Close()

        Dim ozet = If(TypeOf sonuc Is DataSet, CType(sonuc, DataSet).Tables(0).Rows.Count & " rows",
                   If(TypeOf sonuc Is DataTable, CType(sonuc, DataTable).Rows.Count & " rows", CStr(sonuc)))
        File.AppendAllText(Path.Combine(Veri, "calls.log"), String.Join(vbTab, Now.ToString("s"), islem, argumanlar, ozet) & vbLf)
    End Sub

    Function Calistir(islem As String, op As XmlElement, r As XmlDocument) As Object
        Dim p = Function(ad As String) Metin(op, ad)
        Dim rest = r.DocumentElement
        Dim bizim = p("catalogName") = rest.GetAttribute("CatalogName") AndAlso p("categoryName") = rest.GetAttribute("CategoryName")
        Select Case islem
            Case "GetRestaurantList"
                Return Kume(Tablo("Table", {rest}, "DisplayName CatalogName CategoryName Speed Serving Flavour ServiceTime:Int32 State"))
            Case "GetPaymentTypes"
                Return Kume(Tablo("Table", Ogeler("payment-types.xml"), "Id Name"))
            Case "GetRestaurantPromotions"
                Return Kume(Tablo("Table", Ogeler("promotions.xml"), "Id Type u_basket_display"))
            Case "GetMenu"
                Return Kume(Tablo("Table", Ogeler("menu.xml"), "Id Name Title Price:Decimal Description"))
            Case "GetRestaurantPointsAndComments"
                Dim t = Tablo("Comments", Ogeler("comments.xml"), "PointId TrackingNumber Date:DateTime Speed Serving Flavour CustomerId UserName " &
                              "UserPhoneNumber CommentId CommentText CommentType CommentTypeName CommentStatus")
                Dim bas = XmlConvert.ToDateTime(p("startDate"), XmlDateTimeSerializationMode.Local)
                Dim bit = XmlConvert.ToDateTime(p("endDate"), XmlDateTimeSerializationMode.Local)
                For Each satir As DataRow In t.Select()
                    If Not bizim OrElse CDate(satir("Date")) < bas OrElse CDate(satir("Date")) > bit Then satir.Delete()
                Next
                t.AcceptChanges()
                Return t
            Case "GetAllMessagesV2"
                Return Mesajlar(Siparisler())
            Case "GetTopMessagesV2"
                Dim n = CInt(p("count"))
                If n <= 0 Then Return "<messages />"
                Return Mesajlar(Siparisler().Where(Function(s) s.Value.DocumentElement.GetAttribute("Acked") <> "1").Take(n))
            Case "UpdateOrder"
                Dim s = Siparisler().FirstOrDefault(Function(x) Val(x.Value.DocumentElement.GetAttribute("Id")) = Val(p("orderId")))
                If s.Value Is Nothing Then Return "ERR: unknown order " & p("orderId")
                Dim o = s.Value.DocumentElement
                Dim eski = CInt(Val(o.GetAttribute("CurrentState"))), yeni = Array.IndexOf(Durumlar, p("orderState"))
                If yeni < 0 OrElse (yeni <> eski AndAlso Not {"01", "03", "12", "13"}.Contains(eski & "" & yeni)) Then
                    Return "ERR: " & Durumlar(eski) & " -> " & p("orderState") & " is not allowed"
                End If
                o.SetAttribute("CurrentState", yeni.ToString) : o.SetAttribute("StateName", Durumlar(yeni))
                o.SetAttribute("Reason", p("reason")) : o.SetAttribute("UpdatedAt", Now.ToString("s"))
                Yaz(s.Value, s.Key)
                Return "OK"
            Case "MessageSuccessful"
                Dim s = Siparisler().FirstOrDefault(Function(x) x.Value.DocumentElement.GetAttribute("MessageId") = p("messageId"))
                If s.Value Is Nothing Then Return False
                s.Value.DocumentElement.SetAttribute("Acked", "1") : s.Value.DocumentElement.SetAttribute("AckedAt", Now.ToString("s"))
                Yaz(s.Value, s.Key)
                Return True
            Case "UpdateRestaurantState"
                If Not bizim OrElse Array.IndexOf({"Open", "Closed", "HugeDemand"}, p("state")) < 0 Then Return "ERR: unknown restaurant or state"
                rest.SetAttribute("State", p("state"))
                Yaz(r, Path.Combine(Veri, "restaurant.xml"))
                Return "OK"
            Case "SetRestaurantServiceTime"
                Dim t = CInt(Val(p("serviceTime")))
                If Not bizim OrElse t < 15 OrElse t > 180 OrElse t Mod 15 <> 0 Then Return False
                rest.SetAttribute("ServiceTime", t.ToString)
                Yaz(r, Path.Combine(Veri, "restaurant.xml"))
                Return True
        End Select
        Throw New ArgumentException("Unknown operation " & islem)
    End Function

    Function Metin(e As XmlNode, ad As String) As String
        Dim c = e(ad, NS)
        Return If(c Is Nothing, "", c.InnerText)
    End Function

    Function Oku(dosya As String) As XmlDocument
        Dim d As New XmlDocument
        d.Load(Path.Combine(Veri, dosya))
        Return d
    End Function

    Function Ogeler(dosya As String) As XmlElement()
        Return Oku(dosya).DocumentElement.ChildNodes.OfType(Of XmlElement).ToArray()
    End Function

    ''' <summary>Writes through a temporary file, so a reader never sees half a file.</summary>
    Sub Yaz(d As XmlDocument, dosya As String)
        d.Save(dosya & ".tmp")
        File.Replace(dosya & ".tmp", dosya, Nothing)
    End Sub

    ''' <summary>A table of the elements' attributes; a column is "Name" (text) or "Name:Type"; a missing attribute stays null.</summary>
    Function Tablo(ad As String, ogeler As IEnumerable(Of XmlElement), kolonlar As String) As DataTable
        Dim t As New DataTable(ad)
        For Each k In kolonlar.Split(" "c)
            Dim parca = k.Split(":"c)
            t.Columns.Add(parca(0), If(parca.Length > 1, Type.GetType("System." & parca(1)), GetType(String)))
        Next
        For Each e In ogeler
            Dim satir = t.NewRow()
            For Each c As DataColumn In t.Columns
                Dim v = e.GetAttribute(c.ColumnName)
                If v = "" Then Continue For
                satir(c) = If(c.DataType Is GetType(DateTime), CObj(XmlConvert.ToDateTime(v, XmlDateTimeSerializationMode.Local)),
                              Convert.ChangeType(v, c.DataType, Globalization.CultureInfo.InvariantCulture))
            Next
            t.Rows.Add(satir)
        Next
        Return t
    End Function

    Function Kume(t As DataTable) As DataSet
        Dim d As New DataSet("NewDataSet")
        d.Tables.Add(t)
        d.AcceptChanges()
        Return d
    End Function

    ''' <summary>The order files (file, document) in MessageId order; a new file gets its numbers and state 0 first.</summary>
    Function Siparisler() As List(Of KeyValuePair(Of String, XmlDocument))
        Dim liste As New List(Of KeyValuePair(Of String, XmlDocument))
        For Each f In Directory.GetFiles(Path.Combine(Veri, "orders"), "*.xml")
            Try
                Dim d As New XmlDocument
                d.Load(f)
                Dim o = d.DocumentElement
                If o.GetAttribute("Id") = "" Then
                    Dim sira = Path.Combine(Veri, "orders", ".seq")
                    Dim n = If(File.Exists(sira), CInt(Val(File.ReadAllText(sira))), 0) + 1
                    File.WriteAllText(sira, n.ToString)
                    o.SetAttribute("Id", n.ToString) : o.SetAttribute("MessageId", n.ToString)
                    o.SetAttribute("CurrentState", "0") : o.SetAttribute("ReceivedAt", Now.ToString("s"))
                    Yaz(d, f)
                End If
                liste.Add(New KeyValuePair(Of String, XmlDocument)(f, d))
            Catch ex As Exception
                File.AppendAllText(Path.Combine(Veri, "calls.log"), Now.ToString("s") & vbTab & "skipped " & Path.GetFileName(f) & ": " & ex.Message & vbLf)
            End Try
        Next
        Return liste.OrderBy(Function(x) Val(x.Value.DocumentElement.GetAttribute("MessageId"))).ToList()
    End Function

    ''' <summary>The orders as the client reads them: &lt;messages&gt; first, no declaration, only the contract's attributes.</summary>
    Function Mesajlar(siparisler As IEnumerable(Of KeyValuePair(Of String, XmlDocument))) As String
        Dim sb As New StringBuilder
        Using w = XmlWriter.Create(sb, New XmlWriterSettings With {.OmitXmlDeclaration = True})
            w.WriteStartElement("messages")
            For Each s In siparisler
                Dim o = s.Value.DocumentElement
                w.WriteStartElement("order")
                For Each a In SiparisAlanlari.Where(Function(x) o.HasAttribute(x))
                    w.WriteAttributeString(a, o.GetAttribute(a))
                Next
                For Each u In o.ChildNodes.OfType(Of XmlElement)
                    w.WriteStartElement("product")
                    For Each a In UrunAlanlari.Where(Function(x) u.HasAttribute(x))
                        w.WriteAttributeString(a, u.GetAttribute(a))
                    Next
                    w.WriteEndElement()
                Next
                w.WriteEndElement()
            Next
            w.WriteEndElement()
        End Using
        Return sb.ToString()
    End Function
End Module
