''' <summary>
''' PSERVER Tanımları (menu A04_11) opens the form under this name; the screen is Tanim_PSERVER2.
''' </summary>
Public Class Tanim_PSERVER
    Inherits Tanim_PSERVER2
End Class
