''' <summary>
''' Plain record of three public string fields with no behavior; each field stays Nothing until
''' assigned.
''' </summary>
Public Class Vol_Bilgi

    Public Vol_Adi As String
    Public Vol_Nosu As String
    Public Vol_Md5 As String

End Class
