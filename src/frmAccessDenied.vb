''' <summary>
''' Minimum and maximum size are both 400 by 300, so the dialog cannot be resized.
''' </summary>
Public Class frmAccessDenied

End Class
