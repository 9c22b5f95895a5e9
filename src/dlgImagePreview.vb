''' <summary>
''' Empty class body with no members or behavior of its own.
''' </summary>
Public Class dlgImagePreview

End Class
