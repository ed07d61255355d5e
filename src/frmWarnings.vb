''' <summary>
''' An empty class body: this form adds no fields, methods or handlers here.
''' </summary>
Public Class frmWarnings

End Class
