''' <summary>
''' Turns trip rows from a DataTable into rows of a dsWayPoints WayPoints table, converting each
''' latitude and longitude to signed decimal degrees on the way. GetWayPointReport copies fields row
''' by row and sends both coordinates through ConvertLatLonDecDeg.
''' </summary>
Module mdlMapping
    Public Function ConvertLatLonDecDeg(ByVal sngLatLon As Single) As String
        Dim iDeg As Integer
        iDeg = CInt(Fix(sngLatLon))
        Dim sngMinSec As Single = sngLatLon - iDeg
        ' Reads the fraction as minutes: 27.30 gives 27 + 0.30*100/60 = 27.5.
        Dim sngLatLonDegDec As Single = iDeg + sngMinSec * 100 / 60
        ' Any result below 26 is negated: 15.30 becomes 15.5, then -15.5, formatted as
        ' "-15.50000".
        If sngLatLonDegDec < 26 Then
            sngLatLonDegDec = sngLatLonDegDec * -1
        End If
        Return Format(sngLatLonDegDec, "0.00000")
    End Function

    Public Function GetWayPointReport(ByVal dtSource As DataTable) As dsWayPoints
        Dim ds As New dsWayPoints
        ' A Nothing or empty table yields an empty dataset, not Nothing.
        If Not dtSource Is Nothing AndAlso dtSource.Rows.Count > 0 Then
            Dim dr As DataRow
            For Each dr In dtSource.Rows
                Dim drWayPoints As dsWayPoints.WayPointsRow
                drWayPoints = ds.WayPoints.NewWayPointsRow
                ' The three IDs are joined with no separator, so 12, 3, 4 and 1, 23, 4 both give
                ' "1234".
                drWayPoints("ID") = dr("fldBoatTripSheetID") & dr("fldBoatTripBoatID") & dr("fldBoatTripLineNo")
                drWayPoints("Boat") = dr("BoatName")
                drWayPoints("LAT") = ConvertLatLonDecDeg(dr("fldBoatTripLineLAT"))
                drWayPoints("LON") = ConvertLatLonDecDeg(dr("fldBoatTripLineLON"))
                drWayPoints("Date") = dr("Date")
                drWayPoints("Depth") = dr("fldBoatTripLineDepth")
                drWayPoints("Baskets") = dr("fldBoatTripLineBaskets")
                ds.WayPoints.AddWayPointsRow(drWayPoints)
                dr = Nothing
            Next
        End If
        Return ds
    End Function


End Module
