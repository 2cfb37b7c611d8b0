''' <summary>
''' The non-modal window that lists HTML tags; it declares no members of its own.
''' </summary>
Public Class TagListForm

End Class
