''' <summary>
''' Holds one Dinleyici instance, TEL_YAKALA, created once and shared project-wide through the
''' module.
''' </summary>
Module callid

    Public TEL_YAKALA As New Dinleyici

End Module
