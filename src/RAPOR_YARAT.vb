Imports eyaz.eyazdll4

''' <summary>
''' Builds the database view a printed form reads: the view of the given name is dropped and made
''' again from the caller's CREATE VIEW text.
''' </summary>
Public Class RAPOR_YARAT
    Public Function OLUSTUR(ByVal Sorgu As String, ByVal GorunumAdi As String) As Boolean
        ' The name is part of the statement text, so only letters, digits and "_" are taken.
        If Not System.Text.RegularExpressions.Regex.IsMatch(GorunumAdi, "^[A-Za-z_][A-Za-z0-9_]*$") Then Return False
        ' On the first run there is no view yet; that DROP fails and SQL_KOS only returns False.
        SQL_KOS("DROP VIEW dbo." & GorunumAdi, False)
        Return SQL_KOS(Sorgu, False)
    End Function
End Class
