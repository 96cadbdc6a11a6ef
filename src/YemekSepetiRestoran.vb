' Wraps one shared messaging-service client to load a restaurant's details, payment types,
' promotions, menu, comments and orders into properties, and to push state and service-time
' changes back. The Initialize methods call the Refresh methods in turn, with restaurant info
' first because the comments request needs the catalog and category names it fills. Changes are
' staged before they are sent: SetRestaurantState and SetServiceTime store pending values and
' raise SendChangesAvailable, SendChanges pushes each pending value that differs from the loaded
' one, and ReverseChanges drops them. Orders arrive as XML and are mapped onto order and product
' objects by matching attribute names to property names.
Imports System.Xml
Imports System.Reflection

Public Class YemekSepetiRestoran
    Implements IDisposable

    ''' <summary>
    ''' Shared by every instance, so credentials set by any Initialize call and the Abort/Dispose in
    ''' Dispose apply to all of them.
    ''' </summary>
    Private Shared ReadOnly messaginService As YemekSepeti.Integration = New YemekSepeti.Integration

    ''' <summary>
    ''' Pending values staged by SetRestaurantState and SetServiceTime; SendChanges compares them
    ''' with _restaurantState and _serviceTime and sends only those that differ.
    ''' </summary>
    Private _newRestaurantState As YemekSepeti.RestaurantStates
    Private _newServiceTime As UInteger = 0

    Public Delegate Sub SendChangesAvailableHandler(e As ChangedRestaurantItem)

    ''' <summary>
    ''' Raised by SetRestaurantState, SetServiceTime and UpdateChangesState so listeners can react
    ''' to a staged change; raising it sends nothing to the service.
    ''' </summary>
    Public Event SendChangesAvailable As SendChangesAvailableHandler


    ''' <summary>
    ''' Uses whatever credentials are already set on the shared client, so it relies on an earlier
    ''' Initialize(userName, password) call.
    ''' </summary>
    Public Sub New()
        Initialize()
    End Sub

    Public Sub New(userName As String, password As String)

        ' On blank credentials no data is loaded and the instance is left with its default empty
        ' lists, after the message box is shown.
        If Initialize(userName, password) = False Then
            MessageBox.Show("Yemek Sepeti tanımlarınızı kontrol edin ! LoadFailed_ParameterizedConstructor" + Environment.NewLine +
                                "Details : Initialize function returned false",
                            "Restaurant - Base : YemekSepetiRestoran")
        End If

    End Sub

#Region "Properties"


    Private _displayName As String
    Public Property DisplayName As String
        Get
            Return _displayName
        End Get
        Set(value As String)
            _displayName = value
        End Set
    End Property

    Private _catalogName As String

    Public Property CatalogName As String
        Get
            Return _catalogName
        End Get
        Set(value As String)
            _catalogName = value
        End Set
    End Property

    Private _categoryName As String

    Public Property CategoryName As String
        Get
            Return _categoryName
        End Get
        Set(value As String)
            _categoryName = value
        End Set
    End Property

    Private _speed As String

    Public Property Speed As String
        Get
            Return _speed
        End Get
        Set(value As String)
            _speed = value
        End Set
    End Property

    Private _serving As String

    Public Property Serving As String
        Get
            Return _serving
        End Get
        Set(value As String)
            _serving = value
        End Set
    End Property

    Private _flavour As String

    Public Property Flavour As String
        Get
            Return _flavour
        End Get
        Set(value As String)
            _flavour = value
        End Set
    End Property

    Private _serviceTime As Integer

    Public Property ServiceTime As Integer
        Get
            Return _serviceTime
        End Get
        Set(value As Integer)
            _serviceTime = value
        End Set
    End Property

    Private _restaurantState As YemekSepeti.RestaurantStates

    Public Property RestaurantState As YemekSepeti.RestaurantStates
        Get
            Return _restaurantState
        End Get
        Set(value As YemekSepeti.RestaurantStates)
            _restaurantState = value
        End Set
    End Property

    Private _paymentTypes As List(Of YemekSepetiOdemeTuru) = New List(Of YemekSepetiOdemeTuru)

    Public Property PaymentTypes As List(Of YemekSepetiOdemeTuru)
        Get
            Return _paymentTypes
        End Get
        Set(value As List(Of YemekSepetiOdemeTuru))
            _paymentTypes = value
        End Set
    End Property

    Private _restaurantPromotions As List(Of YemekSepetiRestoranPromosyonu) = New List(Of YemekSepetiRestoranPromosyonu)

    Public Property RestaurantPromotions As List(Of YemekSepetiRestoranPromosyonu)
        Get
            Return _restaurantPromotions
        End Get
        Set(value As List(Of YemekSepetiRestoranPromosyonu))
            _restaurantPromotions = value
        End Set
    End Property

    Private _restaurantMenu As List(Of YemekSepetiMenu) = New List(Of YemekSepetiMenu)

    Public Property RestaurantMenu As List(Of YemekSepetiMenu)
        Get
            Return _restaurantMenu
        End Get
        Set(value As List(Of YemekSepetiMenu))
            _restaurantMenu = value
        End Set
    End Property

    ''' <summary>
    ''' Unlike the other lists this starts as Nothing, and stays Nothing until
    ''' RefreshRestaurantComments assigns it.
    ''' </summary>
    Private _restaurantComments As List(Of YemekSepetiYorum)

    Public Property RestaurantComments As List(Of YemekSepetiYorum)
        Get
            Return _restaurantComments
        End Get
        Set(value As List(Of YemekSepetiYorum))
            _restaurantComments = value
        End Set
    End Property

    Private _restaurantOrders As List(Of YemekSepetiSiparis) = New List(Of YemekSepetiSiparis)

    Public Property RestaurantOrders As List(Of YemekSepetiSiparis)
        Get
            Return _restaurantOrders
        End Get
        Set(value As List(Of YemekSepetiSiparis))
            _restaurantOrders = value
        End Set
    End Property

#End Region

    Public Sub Initialize()

        ' Must stay first: it sets _catalogName and _categoryName, which RefreshRestaurantComments
        ' checks and sends to the service.
        RefreshRestaurantInfo()
        RefreshPaymentTypes()
        RefreshRestaurantComments()
        RefreshRestaurantMenu()
        RefreshRestaurantOrders()
        RefreshRestaurantPromotions()

    End Sub

    Public Function Initialize(userName As String, password As String) As Boolean

        ' Both values must be non-blank; otherwise nothing is loaded and False is returned.
        If String.IsNullOrWhiteSpace(userName) = False And
           String.IsNullOrWhiteSpace(password) = False Then

            messaginService.AuthHeaderValue = New YemekSepeti.AuthHeader() With {
                .UserName = userName,
                .Password = password
            }

            ' Any exception from the Refresh calls escapes from here, so True means the
            ' credentials were stored and every refresh finished.
            Call Initialize()

            Return True

        End If

        Return False

    End Function

    Public Sub SetRestaurantState(state As YemekSepeti.RestaurantStates)

        ' Only staged here; the service is contacted later by SendChanges. The event's OldValue is
        ' the last loaded or sent state.
        _newRestaurantState = state

        Dim cItem = New ChangedRestaurantItem With {
            .ChangedPropertyName = NameOf(RestaurantState),
            .OldValue = _restaurantState,
            .NewValue = state
        }

        RaiseEvent SendChangesAvailable(cItem)

    End Sub
    Public Sub SetServiceTime(newServiceTime As UInteger)

        ' Staged as unsigned; SendChanges converts it with CInt before sending and storing it in
        ' _serviceTime.
        _newServiceTime = newServiceTime

        Dim cItem = New ChangedRestaurantItem With {
            .ChangedPropertyName = NameOf(ServiceTime),
            .OldValue = _serviceTime,
            .NewValue = newServiceTime
        }

        RaiseEvent SendChangesAvailable(cItem)

    End Sub

    ''' <summary>
    ''' Raises the event with the fixed name "ManuallyTriggered" and stages nothing, so SendChanges
    ''' is unaffected.
    ''' </summary>
    Public Sub UpdateChangesState(newValue As Object, Optional oldValue As Object = Nothing)
        Dim cItem = New ChangedRestaurantItem With {
            .ChangedPropertyName = "ManuallyTriggered",
            .OldValue = oldValue,
            .NewValue = newValue
        }
        RaiseEvent SendChangesAvailable(cItem)
    End Sub

    Public Function SendChanges() As Boolean

        ' The state is sent before the service time, and the method returns at the first failure,
        ' so a rejected state means the time is not attempted even when it also differs.
        If _restaurantState <> _newRestaurantState Then
            ' Only the exact reply "OK" counts as success; any other string leaves the loaded
            ' state unchanged.
            If messaginService.UpdateRestaurantState(_catalogName, _categoryName, _newRestaurantState) = "OK" Then
                _restaurantState = _newRestaurantState
            Else
                Return False
            End If
        End If

        If _serviceTime <> _newServiceTime Then
            ' Example: loaded 30 and staged 45 sends 45; on True _serviceTime becomes 45, so a
            ' second call finds no difference and sends nothing.
            If messaginService.SetRestaurantServiceTime(_catalogName, _categoryName, CInt(_newServiceTime)) = True Then
                _serviceTime = CInt(_newServiceTime)
            Else
                Return False
            End If
        End If

        Return True

    End Function

    Public Sub ReverseChanges()
        _newRestaurantState = _restaurantState
        ' CUInt throws OverflowException if _serviceTime is negative, so this assumes a
        ' non-negative loaded value.
        _newServiceTime = CUInt(_serviceTime)
    End Sub

    Public Sub RefreshRestaurantInfo()
        ' Only the first row of the first returned table is read; an empty table makes Rows(0)
        ' throw.
        Dim restaurantInfo As DataRow = messaginService.GetRestaurantList().Tables(0).Rows(0)

        ' Any text column holding DBNull is replaced with this message instead of being left
        ' empty.
        Dim defaultValue As String = "Sistemde tanımlı kayıt bulunamadı."

        DisplayName = IIf(restaurantInfo("DisplayName").Equals(DBNull.Value), defaultValue, restaurantInfo("DisplayName"))
        CatalogName = IIf(restaurantInfo("CatalogName").Equals(DBNull.Value), defaultValue, restaurantInfo("CatalogName"))
        CategoryName = IIf(restaurantInfo("CategoryName").Equals(DBNull.Value), defaultValue, restaurantInfo("CategoryName"))
        Speed = IIf(restaurantInfo("Speed").Equals(DBNull.Value), defaultValue, restaurantInfo("Speed"))
        Serving = IIf(restaurantInfo("Serving").Equals(DBNull.Value), defaultValue, restaurantInfo("Serving"))
        Flavour = IIf(restaurantInfo("Flavour").Equals(DBNull.Value), defaultValue, restaurantInfo("Flavour"))

        ServiceTime = IIf(restaurantInfo("ServiceTime").Equals(DBNull.Value), 0, restaurantInfo("ServiceTime"))
        ' Keeps the staged time equal to the loaded one so SendChanges sees no difference; a
        ' negative value is clamped, so -5 is staged as 0.
        _newServiceTime = CUInt(Math.Max(_serviceTime, 0))

        ' Set locally to Open rather than read from the returned row.
        RestaurantState = YemekSepeti.RestaurantStates.Open
    End Sub

    Public Sub RefreshPaymentTypes()

        ' The first table of the returned DataSet is converted by ParseToClass and replaces the
        ' whole list.
        PaymentTypes = messaginService.GetPaymentTypes().Tables(0).ParseToClass(Of YemekSepetiOdemeTuru)

    End Sub

    Public Sub RefreshRestaurantPromotions()

        RestaurantPromotions = messaginService.GetRestaurantPromotions().Tables(0).ParseToClass(Of YemekSepetiRestoranPromosyonu)

    End Sub

    Public Sub RefreshRestaurantMenu()
        Dim qr As DataTable = messaginService.GetMenu().Tables(0)

        RestaurantMenu = qr.ParseToClass(Of YemekSepetiMenu)

    End Sub

    Public Sub RefreshRestaurantComments(Optional startDate As DateTime = Nothing,
                                         Optional endDate As DateTime = Nothing)

        ' An omitted DateTime equals DateTime.MinValue, so calling with no arguments requests the
        ' 30 days up to now.
        If startDate.Equals(DateTime.MinValue) Then
            startDate = DateTime.Now.AddDays(-30)
        End If

        If endDate.Equals(DateTime.MinValue) Then
            endDate = DateTime.Now
        End If

        Dim dt As DataTable

        ' Without both names the service is not called and the list is set to a new empty list
        ' rather than left Nothing.
        If String.IsNullOrWhiteSpace(_catalogName) = False And String.IsNullOrWhiteSpace(_categoryName) = False Then
            dt = messaginService.GetRestaurantPointsAndComments(_catalogName, _categoryName, startDate, endDate)
            RestaurantComments = dt.ParseToClass(Of YemekSepetiYorum)

        Else
            RestaurantComments = New List(Of YemekSepetiYorum)
        End If

    End Sub

    Public Sub RefreshRestaurantOrders(Optional orderCount As UInteger = 0)
        Dim xmlString As String = String.Empty

        ' An orderCount of 0 requests all messages; any positive count requests that many top
        ' messages, converted with CInt.
        xmlString = IIf(orderCount > 0, messaginService.GetTopMessagesV2(CInt(orderCount)), messaginService.GetAllMessagesV2)

        ' A null or empty reply yields an empty list, so XmlParse only ever sees non-empty text.
        If String.IsNullOrEmpty(xmlString) = False Then
            RestaurantOrders = XmlParse(xmlString)
        Else
            RestaurantOrders = New List(Of YemekSepetiSiparis)
        End If
    End Sub

    ''' <summary>
    ''' Passes straight through to the service and returns its reply string unchanged.
    ''' </summary>
    Public Shared Function UpdateOrderState(orderId As Decimal, orderState As YemekSepeti.OrderStates, reason As String) As String

        Return messaginService.UpdateOrder(orderId, orderState, reason)

    End Function

    ''' <summary>
    ''' Reports the given message id to the service as successfully received.
    ''' </summary>
    Public Shared Sub MessageArrived(messageId As Integer)
        messaginService.MessageSuccessful(messageId)
    End Sub

    ''' <summary>
    ''' When the root element is "messages", each of its children is one order. Otherwise
    ''' the document's top-level nodes are used as orders.
    ''' </summary>
    Private Function XmlParse(xmlData As String) As List(Of YemekSepetiSiparis)
        Dim types As New List(Of YemekSepetiSiparis)

        Dim xmlDoc As New XmlDocument()
        ' Malformed XML makes LoadXml throw, and the exception leaves RefreshRestaurantOrders with
        ' the order list unchanged.
        xmlDoc.LoadXml(xmlData)

        Dim subNodes As XmlNodeList = xmlDoc.ChildNodes

        If xmlDoc.DocumentElement IsNot Nothing AndAlso xmlDoc.DocumentElement.Name = "messages" Then
            subNodes = xmlDoc.DocumentElement.ChildNodes
        End If

        For Each xmlNode As XmlNode In subNodes
            Dim sTmp As New YemekSepetiSiparis

            ' Each attribute whose name equals a public property name is copied onto that
            ' property; other attributes are ignored.
            For Each attr As XmlAttribute In xmlNode.Attributes
                Dim type As Type = GetType(YemekSepetiSiparis)
                Dim aProperties() As PropertyInfo = type.GetProperties()
                For Each objProperty As PropertyInfo In aProperties
                    If objProperty.Name = attr.Name Then
                        ' The attribute text is passed as a String without conversion, so a
                        ' matching property must accept a String or SetValue throws.
                        objProperty.SetValue(sTmp, attr.Value)
                    End If
                Next
            Next


            ' Every child node of an order is treated as one product and filled with the same
            ' name-matching rule.
            For Each bUrun As XmlNode In xmlNode.ChildNodes
                Dim cTmp As New YemekSepetiUrun

                For Each attr As XmlAttribute In bUrun.Attributes

                    Dim type As Type = GetType(YemekSepetiUrun)
                    Dim aProperties() As PropertyInfo = type.GetProperties()

                    For Each objProperty As PropertyInfo In aProperties
                        If objProperty.Name = attr.Name Then
                            objProperty.SetValue(cTmp, attr.Value)
                        End If
                    Next
                Next

                sTmp.Products.Add(cTmp)
            Next

            types.Add(sTmp)

        Next
        Return types
    End Function

#Region "IDisposable Support"

    Public Sub Dispose() Implements IDisposable.Dispose

        With messaginService
            .Abort()
            .Dispose()
        End With

    End Sub

#End Region

End Class

''' <summary>
''' Carries the property name plus its old and new values to SendChangesAvailable listeners; both
''' values are boxed as Object.
''' </summary>
Public Structure ChangedRestaurantItem

    Public Property ChangedPropertyName As String

    Public Property OldValue As Object

    Public Property NewValue As Object

End Structure
