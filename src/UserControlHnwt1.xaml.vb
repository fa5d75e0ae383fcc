''' <summary>
''' Declares a public class that adds no fields, methods or event handlers.
''' </summary>
Public Class UserControlHnwt1

End Class
