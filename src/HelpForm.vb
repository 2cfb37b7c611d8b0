''' <summary>
''' Empty partial half; the label and layout come from InitializeComponent.
''' </summary>
Public Class HelpForm

End Class
