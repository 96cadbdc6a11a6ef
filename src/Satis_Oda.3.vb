Partial Public Class Satis_Oda
    ''' <summary>
    ''' A room tile (Kontrol_Odalar) was pressed; sender is the tile, its Tag the room id. Only
    ''' declared for now.
    ''' </summary>
    Public Sub X_Komut(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    ''' <summary>
    ''' First set-up of the bill part of the form, at the end of Load. Only declared for now.
    ''' </summary>
    Public Sub AdisyonFormIlke(ByVal sender As Object, ByVal e As EventArgs)

    End Sub
End Class
