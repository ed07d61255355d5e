''' <summary>
''' Declares the executing form class; this part adds no members or behavior.
''' </summary>
Public Class frmExecuting

End Class
