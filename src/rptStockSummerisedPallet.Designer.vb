' Report class for rptStockSummerisedPallet.rpt, created by CachedrptStockSummerisedPallet (CachedrptStockSummerisedPallet.vb).
' Its sections and parameter fields are not listed here: the report layout file is not in the
' repository.
Public Class rptStockSummerisedPallet
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Sub New()
        MyBase.New
    End Sub

    Public Overrides Property ResourceName() As String
        Get
            Return "rptStockSummerisedPallet.rpt"
        End Get
        Set
            'Do nothing
        End Set
    End Property

    Public Overrides Property NewGenerator() As Boolean
        Get
            Return true
        End Get
        Set
            'Do nothing
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            Return "Seafood_Management_System.rptStockSummerisedPallet.rpt"
        End Get
        Set
            'Do nothing
        End Set
    End Property

End Class
