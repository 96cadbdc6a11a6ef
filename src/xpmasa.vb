''' <summary>
''' Declares an empty public class with no members; it derives from Object and adds nothing.
''' </summary>
Public Class xpmasa

End Class
