''' <summary>
''' Declares an empty public class with no members, so its instances carry no state or behavior.
''' </summary>
Public Class xp_buton

End Class
