''' <summary>
''' Start-up version check that ANA runs at load, before the scale barcode layouts are read. It is
''' the program's one schema check, Genel.Versiyon_Kontrol (also run by the start code before ANA
''' opens, so here it normally finds the schema current and does nothing).
''' </summary>
Public Class A_VerKon
    Public Sub Form_Init()
        Genel.Versiyon_Kontrol()
    End Sub
End Class
