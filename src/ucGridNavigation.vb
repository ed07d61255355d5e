''' <summary>
''' Grid navigation control that frmSheets and frmDestination declare; they neither create nor use
''' it (GridRecordSelector does the navigation).
''' </summary>
Public Class ucGridNavigation
    Inherits UserControl
End Class
