''' <summary>
''' Declares the frmDate class, adding no members or behaviour here.
''' </summary>
Public Class frmDate

End Class
