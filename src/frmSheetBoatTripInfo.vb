''' <summary>
''' Shows the boat trip data for one sheet in two grids: the trips for SheetID in
''' ugSheetBoatTripSubform and the line records for SheetID and BoatID in ugSheetBoatTripLine. The
''' caller must set SheetID and BoatID before the form loads, because Load reads both to fetch the
''' tables. Load builds the trip grid first and then the line grid, and shows any failure in a
''' message box. The trip grid's boat ID column gets a drop-down bound to the boat table. Paint
''' draws a shadowed title onto pbTitle.
''' </summary>
Public Class frmSheetBoatTripInfo
    Public Property SheetID As Long
    Public Property BoatID As Long
    Private Property dtSheetBoatTripSubform As DataTable
    Private Property dtSheetBoatTripLine As DataTable
    Private Property dtBoats As DataTable
    ''' <summary>
    ''' Created with the form but never placed on it; it serves only as the ValueList for the trip
    ''' grid's boat ID column.
    ''' </summary>
    Private Property ucBoatsCombo As New Infragistics.Win.UltraWinGrid.UltraCombo


    Private Sub frmSheetBoatTripInfo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Both calls share one Try, so if the trip grid setup throws, the line grid is never
            ' loaded.
            SetSheetBoatTrip()

            SetSheetBoatTripLine()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub

    Private Sub frmSheetBoatTripInfo_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        ' Drawing goes straight onto pbTitle through CreateGraphics rather than through its own
        ' Paint event, so the title is redrawn each time the form paints.
        Using g As Graphics = pbTitle.CreateGraphics 'Create a Graphics instance
            ' TextEffect TextOnly, x, y (in relationship to PictureBoxObject), ShadowColor, FontObject, left 
            Using titleFont As New Font("Arial", 20, FontStyle.Bold Or FontStyle.Italic, GraphicsUnit.Point)
                ' VB's / operator yields a Double, so a pbTitle width of 400 passes 200 as x.
                CreateShadowText(g, titleFont, "Boat Trip Info Form", Brushes.White, pbTitle.Width / 2, 10)
            End Using
        End Using
    End Sub

    Private Sub SetSheetBoatTrip()
        'select Boat trip info record for certain sheet
        dtSheetBoatTripSubform = clsDbtblBoatTrip.GetBoatTrips(SheetID)

        'Get boat data for boat combo
        dtBoats = clsDbGeneral.GetDataTable(CStr(qryBoats))
        ' The combo must be bound before it is assigned as a ValueList below.
        Me.ucBoatsCombo.DataSource = dtBoats
        ' With both members set to "ID", the drop-down both shows and stores the boat ID itself.
        Me.ucBoatsCombo.DisplayMember = "ID"
        Me.ucBoatsCombo.ValueMember = "ID"

        'Sheet Subform data --> ugSheetBoatTripSubform
        Me.ugSheetBoatTripSubform.DataSource = dtSheetBoatTripSubform
        ' The column keys set below must match fields returned by GetBoatTrips; a missing key
        ' throws, and Load's Catch reports it.
        Me.ugSheetBoatTripSubform.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.Vertical
        Me.ugSheetBoatTripSubform.DisplayLayout.Bands(0).PerformAutoResizeColumns(False, Infragistics.Win.UltraWinGrid.PerformAutoSizeType.None)
        Me.ugSheetBoatTripSubform.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        Me.ugSheetBoatTripSubform.DisplayLayout.Override.CellAppearance.BackColor = Color.White
        Me.ugSheetBoatTripSubform.DisplayLayout.Override.ActiveCellAppearance.Reset()
        Me.ugSheetBoatTripSubform.DisplayLayout.Override.ActiveRowAppearance.Reset()

        Me.ugSheetBoatTripSubform.DisplayLayout.Bands(0).Columns("fldBoatTripBoatID").Header.Caption = "Boat ID"
        Me.ugSheetBoatTripSubform.DisplayLayout.Bands(0).Columns("BoatName").Header.Caption = "Boat"
        Me.ugSheetBoatTripSubform.DisplayLayout.Bands(0).Columns("fldBoatTripNoPots").Header.Caption = "No Pots"
        Me.ugSheetBoatTripSubform.DisplayLayout.Bands(0).Columns("fldBoatTripMoonPhase").Header.Caption = "Moon Ilum"
        Me.ugSheetBoatTripSubform.DisplayLayout.Bands(0).Columns("fldBoatTripTemp").Header.Caption = "Temp"
        ' Attaching the combo gives each Boat ID cell a drop-down of the rows in dtBoats, while
        ' the cell keeps the ID value.
        Me.ugSheetBoatTripSubform.DisplayLayout.Bands(0).Columns("fldBoatTripBoatID").ValueList = ucBoatsCombo
    End Sub

    Private Sub SetSheetBoatTripLine()
        ' Lines are filtered by both SheetID and BoatID, so an unset BoatID stays at 0 and is used
        ' as such in the query.
        dtSheetBoatTripLine = clsDbtblBoatTrip.GetSheetBoatTripLine(SheetID, BoatID)
        Me.ugSheetBoatTripLine.DataSource = dtSheetBoatTripLine
        Me.ugSheetBoatTripLine.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.Vertical
        Me.ugSheetBoatTripLine.DisplayLayout.Bands(0).PerformAutoResizeColumns(False, Infragistics.Win.UltraWinGrid.PerformAutoSizeType.None)
        Me.ugSheetBoatTripLine.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        Me.ugSheetBoatTripLine.DisplayLayout.Override.CellAppearance.BackColor = Color.White
        Me.ugSheetBoatTripLine.DisplayLayout.Override.ActiveCellAppearance.Reset()
        Me.ugSheetBoatTripLine.DisplayLayout.Override.ActiveRowAppearance.Reset()

        Me.ugSheetBoatTripLine.DisplayLayout.Bands(0).Columns("fldBoatTripLineNo").Header.Caption = "Line"
        Me.ugSheetBoatTripLine.DisplayLayout.Bands(0).Columns("fldBoatTripLinePots").Header.Caption = "Pots"
        Me.ugSheetBoatTripLine.DisplayLayout.Bands(0).Columns("fldBoatTripLineLAT").Header.Caption = "LAT"
        Me.ugSheetBoatTripLine.DisplayLayout.Bands(0).Columns("fldBoatTripLineLON").Header.Caption = "LON"
        Me.ugSheetBoatTripLine.DisplayLayout.Bands(0).Columns("fldBoatTripLineDepth").Header.Caption = "Depth"
        Me.ugSheetBoatTripLine.DisplayLayout.Bands(0).Columns("fldBoatTripLineBaskets").Header.Caption = "Baskets"
        ' These two key columns are set visible explicitly rather than left to the grid's default.
        Me.ugSheetBoatTripLine.DisplayLayout.Bands(0).Columns("fldBoatTripSheetID").Hidden = False
        Me.ugSheetBoatTripLine.DisplayLayout.Bands(0).Columns("fldBoatTripBoatID").Hidden = False

    End Sub


    Private Sub frmSheetBoatTripInfo_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            Select Case e.KeyCode
                Case Keys.F9
                    MsgBox("are you sure you want to delete current record ?", MsgBoxStyle.YesNo Or vbOKOnly, "Delete Record")
                Case Keys.F10
                Case Keys.F11
            End Select
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")

        End Try
    End Sub


    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        ' Closing the form drops the grids and their tables along with it.
        Me.Close()
    End Sub
End Class
