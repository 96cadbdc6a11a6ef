Partial Public Class Tutar_Kapat
    ''' <summary>
    ''' Recalculates the paid and remaining totals after a payment field changes. Only declared for
    ''' now.
    ''' </summary>
    Public Sub HESAPLA()

    End Sub

    ''' <summary>
    ''' Shows the invoice-print panel for invoice type FTuru (10 or 70). Only declared for now.
    ''' </summary>
    Public Sub FaturaYaz_Goster(ByVal FTuru As Long)

    End Sub
End Class
