''' <summary>
''' Printed-form (matbu) slips designed in FIS_DIZ. Genel.Mutfak_Yazdir_Iptal_Matbu queues the text
''' that MUTFAK_YAZDIR returns. Only declared for now: it returns an empty slip until the printed
''' form layouts come with a later issue.
''' </summary>
Public Class sinifmatbu
    ''' <summary>
    ''' Text of the kitchen cancel slip of bill Ads_ID for the deleted line Sil_ID (men_silinen),
    ''' kitchen KID, printer/file KDOS.
    ''' </summary>
    Public Function MUTFAK_YAZDIR(ByVal KID As Integer, ByVal KDOS As String, ByVal Ads_ID As Long, ByVal Sil_ID As Long) As String
        Return ""
    End Function
End Class
