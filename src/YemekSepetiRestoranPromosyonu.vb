''' <summary>
''' Holds one restaurant promotion as three string properties, u_basket_display, Type and Id;
''' RefreshRestaurantPromotions builds a list of these from the first table of the service's
''' promotion data.
''' </summary>
Public Class YemekSepetiRestoranPromosyonu

    Private _u_basket_display As String

    Public Property u_basket_display As String
        Get
            Return _u_basket_display
        End Get
        Set(value As String)
            _u_basket_display = value
        End Set
    End Property

    Private _type As String

    Public Property Type As String
        Get
            Return _type
        End Get
        Set(value As String)
            _type = value
        End Set
    End Property

    Private _id As String

    Public Property Id As String
        Get
            Return _id
        End Get
        Set(value As String)
            _id = value
        End Set
    End Property

End Class
