''' <summary>
''' Declares an empty public class that defines no fields, methods or events.
''' </summary>
Public Class frmGraderDataSubform

End Class
