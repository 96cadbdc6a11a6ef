''' <summary>
''' Start-up version check that ANA runs at load, before the scale barcode layouts are read.
''' Only declared for now: the check itself comes with a later issue.
''' </summary>
Public Class A_VerKon
    Public Sub Form_Init()

    End Sub
End Class
