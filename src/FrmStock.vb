''' <summary>
''' Public class whose body is empty, declaring no fields, methods or event handlers.
''' </summary>
Public Class frmStock

End Class
