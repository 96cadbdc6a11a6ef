Partial Public Class satis
    ''' <summary>
    ''' Reloads the lines of bill AdisyonNo on table MasaId into XGrid1. Only declared for now: the
    ''' bill part of the table screen comes with a later issue.
    ''' </summary>
    Public Sub Masa_Adisyon(ByVal MasaId As Long, ByVal AdisyonNo As Long)

    End Sub

    ''' <summary>
    ''' Deletes the whole choice menu whose lines carry a_menuid. Only declared for now.
    ''' </summary>
    Public Sub SecmeliMenu_Sil(ByVal a_mid As Long, ByVal a_sid As Long, ByVal a_adi As String, ByVal a_mik As Double, ByVal a_menuid As Long)

    End Sub
End Class
