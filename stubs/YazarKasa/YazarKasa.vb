' Stand-in for the fiscal cash-register library YazarKasa: no register is attached, so each
' receipt the program asks for is recorded as a line in yazarkasa.log in the working folder.
Namespace YazarKasa

    Public Class KasaIslem
        Public SQL As String
        Public tfrm As String
        Public tper As String
        Public Tur As Long
        Public Id As Integer
        Public FisTur As Boolean
        Public KasaKod As String
        Public Puan As Double

        ''' <summary>Records the receipt (invoice type and id) and reports success.</summary>
        Public Function FisKes() As Boolean
            IO.File.AppendAllText("yazarkasa.log", String.Join(";", Now.ToString("yyyy-MM-dd HH:mm:ss"), KasaKod, Tur, Id, FisTur, Puan) & Environment.NewLine)
            Return True
        End Function
    End Class
End Namespace
