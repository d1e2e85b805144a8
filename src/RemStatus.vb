''' <summary>
''' An empty class declaration: its body adds no members or handlers.
''' </summary>
Public Class RemStatus

End Class
