''' <summary>
''' Empty partial half; the tag list and layout come from InitializeComponent.
''' </summary>
Public Class TagListForm

End Class
