''' <summary>
''' Data of one table tile of the floor sale screen (satis.SAHAXY, next to the tiles satis.SAHA).
''' Only declared for now: the table-layout part of satis comes with a later issue.
''' </summary>
Public Class Veriler
End Class
