Partial Public Class Tahsilat2
    ''' <summary>
    ''' Recalculates the paid and remaining totals after a payment field changes. Only declared for
    ''' now.
    ''' </summary>
    Public Sub HESAPLA()

    End Sub

    ''' <summary>
    ''' Shows the invoice-print panel. Only declared for now.
    ''' </summary>
    Public Sub FaturaYaz_Goster()

    End Sub

    ''' <summary>
    ''' Reloads the bill-line panels ButMasaPan1 and ButMasaPan2. Only declared for now.
    ''' </summary>
    Public Sub Panelleri_Yukle()

    End Sub

    ''' <summary>
    ''' Prints the bill of table MasaId. Only declared for now.
    ''' </summary>
    Public Sub Adisyon_Bas(ByVal MasaId As Long)

    End Sub
End Class
