' Stand-in for the maker's library eyaz (module eyazdll4).
Namespace eyaz
    Public Module eyazdll4
    End Module
End Namespace
