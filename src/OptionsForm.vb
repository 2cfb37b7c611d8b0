''' <summary>
''' Declares a public class whose body holds no members, state or behavior.
''' </summary>
Public Class OptionsForm

End Class
