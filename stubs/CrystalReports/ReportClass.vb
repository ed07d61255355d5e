' Stand-in for CrystalDecisions.CrystalReports.Engine.ReportClass (Crystal Reports engine), the base of
' the strongly typed rpt*.Designer.vb reports, which override ResourceName, NewGenerator and
' FullResourceName. The embedded template named by ResourceName is not in the repository; its name
' stands as the report's name.
Namespace CrystalDecisions.CrystalReports.Engine

    Public Class ReportClass
        Inherits ReportDocument

        Public Overridable Property ResourceName As String
        Public Overridable Property NewGenerator As Boolean
        Public Overridable Property FullResourceName As String

        Public Overrides ReadOnly Property Name() As String
            Get
                If MyBase.Name Is Nothing Then
                    Return ResourceName
                End If
                Return MyBase.Name
            End Get
        End Property

    End Class

End Namespace
