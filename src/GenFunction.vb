''' <summary>
''' Declares an empty public class outside any namespace.
''' </summary>
Public Class GenFunction
End Class
