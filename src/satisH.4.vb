Partial Public Class satisH
    ''' <summary>
    ''' Reloads the lines of bill AdisyonNo on table MasaId into XGrid1. Only declared for now: it
    ''' comes with the rest of the sale screen in a later issue.
    ''' </summary>
    Public Sub Masa_Adisyon(ByVal MasaId As Long, ByVal AdisyonNo As Long)

    End Sub
End Class
