Imports eyaz.eyazdll4

''' <summary>
''' Printed-form (matbu) slips designed in FIS_DIZ (fisdizmas). Genel.Mutfak_Yazdir_Iptal_Matbu
''' queues the text that MUTFAK_YAZDIR returns.
''' </summary>
Public Class sinifmatbu
    ''' <summary>
    ''' Text of the kitchen cancel slip of bill Ads_ID for the deleted line Sil_ID (men_silinen):
    ''' the layout (a_ondeger) of design KID once for each row of its query KDOS (a_sql), every
    ''' [field] replaced by that field of the row.
    ''' </summary>
    Public Function MUTFAK_YAZDIR(ByVal KID As Integer, ByVal KDOS As String, ByVal Ads_ID As Long, ByVal Sil_ID As Long) As String
        Dim Sablon As String = VT_BILGI(KUL.tfrm & "fisdizmas", "a_kid", "a_ondeger", KID)
        Dim DT As DataTable = SQL_TABLO(KDOS, New Dictionary(Of String, Object) From {{"@Ads_ID", Ads_ID}, {"@Sil_ID", Sil_ID}})
        Dim Metin As String = ""
        For I As Integer = 0 To DT.Rows.Count - 1
            Dim Satir As String = Sablon
            For Each C As DataColumn In DT.Columns
                Satir = Satir.Replace("[" & C.ColumnName & "]", NULA(DT, I, C.ColumnName))
            Next
            Metin &= Satir & vbCrLf
        Next
        Return Metin
    End Function
End Class
