'------------------------------------------------------------------------------
' Web reference proxy of the online-order messaging service (YemekSepeti). Its URL is the
' application setting ADISYON_com_yemeksepeti_messaging_Integration.
'------------------------------------------------------------------------------
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace YemekSepeti

    <System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     System.Web.Services.WebServiceBindingAttribute(Name:="IntegrationSoap", [Namespace]:=Integration.NS)>
    Partial Public Class Integration
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        ''' <summary>
        ''' NS is the namespace of the binding, the header and every method's request and response,
        ''' and it is the prefix of each SOAPAction. Changing it changes the XML of every message.
        ''' </summary>
        Public Const NS As String = "urn:adisyon:ys-replacement"

        ''' <summary>
        ''' Each method's SoapHeader attribute names this property. Set AuthHeaderValue before a
        ''' call so that its UserName and Password go into the SOAP header of that request.
        ''' </summary>
        Public Property AuthHeaderValue As AuthHeader

        Public Sub New()
            MyBase.New()
            ' The endpoint comes from the application setting when the proxy is built. Setting Url
            ' afterwards points this instance elsewhere.
            Me.Url = Global.ADISYON.My.MySettings.Default.ADISYON_com_yemeksepeti_messaging_Integration
        End Sub

        <SoapHeader("AuthHeaderValue"), SoapDocumentMethod(NS & "/GetRestaurantList", RequestNamespace:=NS, ResponseNamespace:=NS, Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)>
        Public Function GetRestaurantList() As DataSet
            ' Invoke returns the response values as an array, and element 0 is the method's return
            ' value. New Object(-1) {} is an empty argument array, used for methods that take no
            ' parameters.
            Return CType(Me.Invoke("GetRestaurantList", New Object(-1) {})(0), DataSet)
        End Function

        <SoapHeader("AuthHeaderValue"), SoapDocumentMethod(NS & "/GetPaymentTypes", RequestNamespace:=NS, ResponseNamespace:=NS, Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)>
        Public Function GetPaymentTypes() As DataSet
            Return CType(Me.Invoke("GetPaymentTypes", New Object(-1) {})(0), DataSet)
        End Function

        <SoapHeader("AuthHeaderValue"), SoapDocumentMethod(NS & "/GetRestaurantPromotions", RequestNamespace:=NS, ResponseNamespace:=NS, Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)>
        Public Function GetRestaurantPromotions() As DataSet
            Return CType(Me.Invoke("GetRestaurantPromotions", New Object(-1) {})(0), DataSet)
        End Function

        <SoapHeader("AuthHeaderValue"), SoapDocumentMethod(NS & "/GetMenu", RequestNamespace:=NS, ResponseNamespace:=NS, Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)>
        Public Function GetMenu() As DataSet
            Return CType(Me.Invoke("GetMenu", New Object(-1) {})(0), DataSet)
        End Function

        <SoapHeader("AuthHeaderValue"), SoapDocumentMethod(NS & "/GetRestaurantPointsAndComments", RequestNamespace:=NS, ResponseNamespace:=NS, Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)>
        Public Function GetRestaurantPointsAndComments(catalogName As String, categoryName As String, startDate As Date, endDate As Date) As DataTable
            ' Arguments are matched by position to the wrapped request elements. This array must
            ' therefore keep the order of the method's parameters.
            Return CType(Me.Invoke("GetRestaurantPointsAndComments", New Object() {catalogName, categoryName, startDate, endDate})(0), DataTable)
        End Function

        <SoapHeader("AuthHeaderValue"), SoapDocumentMethod(NS & "/GetTopMessagesV2", RequestNamespace:=NS, ResponseNamespace:=NS, Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)>
        Public Function GetTopMessagesV2(count As Integer) As String
            ' count is the number of messages asked for. The reply comes back as one string, which
            ' the caller must parse.
            Return CType(Me.Invoke("GetTopMessagesV2", New Object() {count})(0), String)
        End Function

        <SoapHeader("AuthHeaderValue"), SoapDocumentMethod(NS & "/GetAllMessagesV2", RequestNamespace:=NS, ResponseNamespace:=NS, Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)>
        Public Function GetAllMessagesV2() As String
            Return CType(Me.Invoke("GetAllMessagesV2", New Object(-1) {})(0), String)
        End Function

        <SoapHeader("AuthHeaderValue"), SoapDocumentMethod(NS & "/UpdateOrder", RequestNamespace:=NS, ResponseNamespace:=NS, Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)>
        Public Function UpdateOrder(orderId As Decimal, orderState As OrderStates, reason As String) As String
            ' XmlSerializer writes orderState by its member name, for example OnDelivery, and not
            ' by its number. orderId is sent as a decimal.
            Return CType(Me.Invoke("UpdateOrder", New Object() {orderId, orderState, reason})(0), String)
        End Function

        <SoapHeader("AuthHeaderValue"), SoapDocumentMethod(NS & "/MessageSuccessful", RequestNamespace:=NS, ResponseNamespace:=NS, Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)>
        Public Function MessageSuccessful(messageId As Integer) As Boolean
            ' messageId is a message's id, reported back to the service. The service replies with
            ' a Boolean.
            Return CType(Me.Invoke("MessageSuccessful", New Object() {messageId})(0), Boolean)
        End Function

        <SoapHeader("AuthHeaderValue"), SoapDocumentMethod(NS & "/UpdateRestaurantState", RequestNamespace:=NS, ResponseNamespace:=NS, Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)>
        Public Function UpdateRestaurantState(catalogName As String, categoryName As String, state As RestaurantStates) As String
            Return CType(Me.Invoke("UpdateRestaurantState", New Object() {catalogName, categoryName, state})(0), String)
        End Function

        <SoapHeader("AuthHeaderValue"), SoapDocumentMethod(NS & "/SetRestaurantServiceTime", RequestNamespace:=NS, ResponseNamespace:=NS, Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)>
        Public Function SetRestaurantServiceTime(catalogName As String, categoryName As String, serviceTime As Integer) As Boolean
            ' serviceTime is sent as an integer for the restaurant named by catalogName and
            ' categoryName.
            Return CType(Me.Invoke("SetRestaurantServiceTime", New Object() {catalogName, categoryName, serviceTime})(0), Boolean)
        End Function
    End Class

    <XmlType([Namespace]:=Integration.NS), XmlRoot([Namespace]:=Integration.NS, IsNullable:=False)>
    Partial Public Class AuthHeader
        Inherits System.Web.Services.Protocols.SoapHeader
        ''' <summary>
        ''' UserName and Password are serialized as child elements of the AuthHeader element in NS.
        ''' </summary>
        Public Property UserName As String
        Public Property Password As String
    End Class

    ''' <summary>
    ''' Members go over the wire as their names (Open, Closed, HugeDemand). Renaming a member
    ''' changes what the service receives, while changing its number does not.
    ''' </summary>
    <XmlType([Namespace]:=Integration.NS)>
    Public Enum RestaurantStates
        Open = 0
        Closed = 1
        HugeDemand = 2
    End Enum

    <XmlType([Namespace]:=Integration.NS)>
    Public Enum OrderStates
        ''' <summary>
        ''' These names are what UpdateOrder sends, so they must match the values the service
        ''' expects.
        ''' </summary>
        Received = 0
        OnDelivery = 1
        Delivered = 2
        Rejected = 3
    End Enum
End Namespace
