''' <summary>
''' Declares a public class that adds no fields, methods or handlers here.
''' </summary>
Public Class HelpForm

End Class
