''' <summary>
''' A second public class, likewise declared with an empty body.
''' </summary>
Public Class frmLogonUnsuccessfull

End Class
