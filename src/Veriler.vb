''' <summary>
''' Data of one table tile of the floor sale screen (satis.SAHAXY, next to the tiles satis.SAHA):
''' the table, its state (XL_BOS / XL_DOLU) and its open bill.
''' </summary>
Public Class Veriler
    Public Id As Long = 0
    Public Kod As String = ""
    Public Adi As String = ""
    Public Durum As String = ""
    Public AdisyonNo As Long = 0
    Public Tutar As Double = 0
End Class
