''' <summary>
''' An empty class declaration: its body adds no members or handlers.
''' </summary>
Public Class MoveFileForm

End Class
