Imports eyaz.eyazdll4

''' <summary>
''' An order of the online-order service. XmlParse fills the String properties by name from the
''' order's attributes; Products holds its lines. MasterId is the bill opened for it (0 = none).
''' </summary>
Public Class YemekSepetiSiparis
    Public Property Id As String = ""
    Public Property MessageId As String = ""
    Public Property CustomerId As String = ""
    Public Property CustomerName As String = ""
    Public Property CustomerPhone As String = ""
    Public Property CustomerPhone2 As String = ""
    Public Property CustomerType As String = ""
    Public Property Address As String = ""
    Public Property AddressId As String = ""
    Public Property AddressDescription As String = ""
    Public Property City As String = ""
    Public Property Region As String = ""
    Public Property Organization As String = ""
    Public Property OrderNote As String = ""
    Public Property OrderTotal As String = ""
    Public Property ChangeInTotal As String = ""
    Public Property Currency As String = ""
    Public Property CurrentState As String = ""
    Public Property DeliveryTime As String = ""
    Public Property PaymentMethodId As String = ""
    Public Property PaymentNote As String = ""
    Public Property PromoCode As String = ""
    Public Property RestaurantName As String = ""
    Public Property RestaurantCatalog As String = ""
    Public Property RestaurantCategory As String = ""
    Public Property MasterId As Object = 0
    Public Property Products As New List(Of YemekSepetiUrun)

    ''' <summary>
    ''' Sends the new state to the service. An accepted order first records its bill in
    ''' men_yssiparis, so it can't be accepted twice; on the service's "OK" the state is stored too.
    ''' </summary>
    Public Function UpdateState(state As YemekSepeti.OrderStates, masterId As Integer, reason As String) As Boolean
        Dim prm As New Dictionary(Of String, Object) From {{"@id", Id}, {"@durum", state.ToString}, {"@menid", masterId}}
        Dim kayitli As Boolean = SQL_TABLO("SELECT Id FROM " & KUL.tfrm & "men_yssiparis WHERE Id = @id", prm).Rows.Count > 0
        If masterId <> 0 Then
            If kayitli Then
                SQL_KOS("UPDATE " & KUL.tfrm & "men_yssiparis SET MenId = @menid WHERE Id = @id", prm)
            Else
                SQL_KOS("INSERT INTO " & KUL.tfrm & "men_yssiparis (Id, Durum, MenId) VALUES (@id, @durum, @menid)", prm)
                kayitli = True
            End If
        End If
        Dim cevap As String = YemekSepetiRestoran.UpdateOrderState(CDec(Val(Id)), state, reason)
        If cevap <> "OK" Then
            MKUTU(cevap, "T", "Uyarı")
            Return False
        End If
        If kayitli Then
            SQL_KOS("UPDATE " & KUL.tfrm & "men_yssiparis SET Durum = @durum WHERE Id = @id", prm)
        Else
            SQL_KOS("INSERT INTO " & KUL.tfrm & "men_yssiparis (Id, Durum, MenId) VALUES (@id, @durum, 0)", prm)
        End If
        CurrentState = CInt(state).ToString
        Return True
    End Function
End Class

''' <summary>A line of an order, filled by name from the product element's attributes.</summary>
Public Class YemekSepetiUrun
    Public Property id As String = ""
    Public Property Name As String = ""
    Public Property Quantity As String = ""
    Public Property Price As String = ""
    Public Property Options As String = ""
    Public Property OptionIds As String = ""
    Public Property OrderIndex As String = ""
    Public Property ParentIndex As String = ""
    Public Property PromoParentIndex As String = ""
    Public Property ProductOptionId As String = ""
End Class

''' <summary>The customer card matched or created for an order.</summary>
Public Class YemekSepetiCari
    Public Property Id As Long = 0
    Public Property Kod As String = ""
    Public Property Adi As String = ""
    Public Property FaturaTel As String = ""
    Public Property FaturaAdres As String = ""
End Class

Public Class YemekSepetiOdemeTuru
    Public Property Id As String
    Public Property Name As String
End Class

Public Class YemekSepetiMenu
    Public Property Id As String
    Public Property Name As String
    Public Property Title As String
    Public Property Price As Decimal
    Public Property Description As String
End Class

''' <summary>A product mapping row of men_ysstok joined to its stock card or set menu.</summary>
Public Class YemekSepetiStok
    Public Property StokId As Integer
    Public Property StokKodu As String
    Public Property StokAdi As String
    Public Property StokTuru As String
    Public Property YemekSepetiStokId As String
End Class
