''' <summary>
''' Licence information filled by Genel.LisansGetir (registry key and the dealer database); every
''' field is blank when no licence is found.
''' </summary>
Public Class LisansBilgisi
    Public Property LisansKodu As String
    Public Property LisansSifresi As String
    Public Property LisansID As String
    Public Property LisansTarihi As String
    Public Property LisansPaketBilgisi As String
    Public Property FirmaAdi As String
    Public Property BayiAdi As String
    Public Property BayiAdresi As String
    Public Property TerminalAdi As String
    Public Property TerminalSayisi As Integer
End Class
