''' <summary>
''' Declares a public class that contains no members or behavior in this declaration.
''' </summary>
Public Class About

End Class
