' Holds one trip record in shared fields of the nested clsTrips class, so every part of the
' program reads and writes the same single set of values.
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinToolTip
Imports System
Imports System.Deployment.Internal.CodeSigning
Imports Infragistics.Documents.Excel

Public Class clsBoats

    ''' <summary>
    ''' Every field is Shared, so instances get no storage of their own, and only one trip can be
    ''' held at a time.
    ''' </summary>
    Public Class clsTrips
        ''' <summary>
        ''' Assigning Nothing to a value type gives its default value, so Integer fields start at 0
        ''' and Date fields start at 1 January of year 1.
        ''' </summary>
        Public Shared _ID As Integer = Nothing
        Public Shared _DateofTrip As Date = Nothing
        Public Shared DepartureDate As Date = Nothing
        Public Shared _DeclaredTimesWOP As Date = Nothing
        Public Shared _ReportedTimesWOP As Date = Nothing
        ''' <summary>
        ''' The String fields start as null references.
        ''' </summary>
        Public Shared _AllowableWOP As String = Nothing
        Public Shared _ExtentionHours As Integer = Nothing
        Public Shared _DateExtended As Date = Nothing
        Public Shared _Activities As String = Nothing
        Public Shared _TripNumber As Integer = Nothing
        Public Shared _DestinationID As String = Nothing
        Public Shared _Destination As String = Nothing
        Public Shared _BoatID As Integer = Nothing
        Public Shared _Boat As String = Nothing
        Public Shared _TotalExtentionHours As Integer = Nothing
        ''' <summary>
        ''' The Decimal fee starts at 0.
        ''' </summary>
        Public Shared _OBSFee As Decimal = Nothing
        Public Shared _BoatBroker As String = Nothing
        Public Shared _Comments As String = Nothing
        Public Shared _CreatedBy As String = Nothing
        Public Shared _CreatedOn As DateTime = Nothing
        Public Shared _ModifiedBy As String = Nothing
        Public Shared _ModifiedOn As DateTime = Nothing

    End Class

End Class
