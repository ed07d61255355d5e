' Shows the bins of one sheet in an Infragistics grid, with dropdown lists on the destination,
' boat, species and product columns. A caller sets SheetID and then calls SetUltraGrid.
' SetUltraGrid loads the bin rows and four lookup tables through the database classes, binds them,
' renames, reorders and hides columns, and attaches UltraCombo controls as value lists. The combos
' built on each call are kept in a list so that the next call can dispose them. Clicking any cell
' stores that row's BinID in BinNo, where the caller can read it.
Imports Infragistics.Win
Public Class frmSheetBinSubForm


    ''' <summary>
    ''' Each table property starts as an empty DataTable. SetUltraGrid replaces all five wholesale,
    ''' so a table assigned from outside is overwritten on the next call.
    ''' </summary>
    Private _BinListing As New DataTable
    Public Property BinListing() As DataTable
        Get
            Return _BinListing
        End Get
        Set(ByVal value As DataTable)
            _BinListing = value
        End Set
    End Property
    Private _Destinations As New DataTable
    Public Property Destinations() As DataTable
        Get
            Return _Destinations
        End Get
        Set(ByVal value As DataTable)
            _Destinations = value
        End Set
    End Property
    Private _Products As New DataTable
    Public Property Products() As DataTable
        Get
            Return _Products
        End Get
        Set(ByVal value As DataTable)
            _Products = value
        End Set
    End Property
    Private _Boats As New DataTable
    Public Property Boats() As DataTable
        Get
            Return _Boats
        End Get
        Set(ByVal value As DataTable)
            _Boats = value
        End Set
    End Property
    Private _FishSpecies As New DataTable
    Public Property FishSpecies() As DataTable
        Get
            Return _FishSpecies
        End Get
        Set(ByVal value As DataTable)
            _FishSpecies = value
        End Set
    End Property

    ''' <summary>
    ''' SetUltraGrid reads SheetID to choose which bin rows to load, so it must be set before that
    ''' call.
    ''' </summary>
    Private _SheetID As Integer
    Public Property SheetID() As Integer
        Get
            Return _SheetID
        End Get
        Set(ByVal value As Integer)
            _SheetID = value
        End Set
    End Property

    Private _BinNo As Integer
    ''' <summary>
    ''' Holds the four combos currently attached to the grid columns. They are disposed and replaced
    ''' on each SetUltraGrid call.
    ''' </summary>
    Private _Combos As New List(Of UltraWinGrid.UltraCombo)
    ''' <summary>
    ''' Holds the BinID of the row last clicked. It stays 0 until a cell is clicked.
    ''' </summary>
    Public Property BinNo() As Integer
        Get
            Return _BinNo
        End Get
        Set(ByVal value As Integer)
            _BinNo = value
        End Set
    End Property

    ''' <summary>
    ''' Rebuilds the grid from the database and can be called again to refresh it. Each call creates
    ''' four new combos and disposes the previous set.
    ''' </summary>
    Public Sub SetUltraGrid()
        Dim DestinationCombo As New UltraWinGrid.UltraCombo
        Dim BoatCombo As New UltraWinGrid.UltraCombo
        Dim SpeciesCombo As New UltraWinGrid.UltraCombo
        Dim ProductCombo As New UltraWinGrid.UltraCombo

        ' The tables must be loaded before they are bound below. The column lookups by name
        ' further down fail if the listing lacks any of the named columns.
        Me.BinListing = clsDbtblDestination.GetBinListing(Me.SheetID)
        Me.Destinations = clsDbtblDestination.GetComboBoxList
        Me.Boats = clsDbtblBoat.GetComboBoxList
        Me.FishSpecies = clsDbtblFishSpecies.GetComboBoxList
        Me.Products = clsDbtblProduct.GetComboBoxList


        'Add data used as dropdown in UlraCombo
        DestinationCombo.DataSource = Me.Destinations
        ' Display and value members are both the ID column. The cell therefore shows the stored ID
        ' itself, and picking an entry writes that same ID back.
        DestinationCombo.DisplayMember = "DestinationID"
        DestinationCombo.ValueMember = "DestinationID"
        BoatCombo.DataSource = Me.Boats
        BoatCombo.DisplayMember = "BoatID"
        BoatCombo.ValueMember = "BoatID"
        SpeciesCombo.DataSource = Me.FishSpecies
        SpeciesCombo.DisplayMember = "FishSpeciesID"
        SpeciesCombo.ValueMember = "FishSpeciesID"
        ProductCombo.DataSource = Me.Products
        ProductCombo.DisplayMember = "ProductID"
        ProductCombo.ValueMember = "ProductID"

        ' Binding BinListing creates the band 0 columns, so it has to come before every column
        ' setting that follows.
        ugGrid.DataSource = Me.BinListing
        ugGrid.DisplayLayout.ViewStyleBand = UltraWinGrid.ViewStyleBand.Vertical
        ugGrid.DisplayLayout.Bands(0).PerformAutoResizeColumns(False, UltraWinGrid.PerformAutoSizeType.None)

        ugGrid.DisplayLayout.Bands(0).Columns("BinSheetID").Header.Caption = "BinSheetID"
        ugGrid.DisplayLayout.Bands(0).Columns("BinID").Header.Caption = "Bin No"
        ugGrid.DisplayLayout.Bands(0).Columns("BinTime").Header.Caption = "Time"
        ugGrid.DisplayLayout.Bands(0).Columns("BinDate").Header.Caption = "BinDate"
        ugGrid.DisplayLayout.Bands(0).Columns("BinDestinationID").Header.Caption = "Dest."
        ugGrid.DisplayLayout.Bands(0).Columns("BinBoatID").Header.Caption = "Boat"
        ugGrid.DisplayLayout.Bands(0).Columns("BinFishSpeciesID").Header.Caption = "Species"
        ugGrid.DisplayLayout.Bands(0).Columns("BinProductID").Header.Caption = "Product"
        ugGrid.DisplayLayout.Bands(0).Columns("BinSplit").Header.Caption = "Split"
        ugGrid.DisplayLayout.Bands(0).Columns("BinMix").Header.Caption = "Mix"
        ugGrid.DisplayLayout.Bands(0).Columns("BinTotalWeight").Header.Caption = "Kg"
        ugGrid.DisplayLayout.Bands(0).Columns("BinTotalCount").Header.Caption = "Cnt"
        ugGrid.DisplayLayout.Bands(0).Columns("BinTemperature").Header.Caption = "Temp"
        ugGrid.DisplayLayout.Bands(0).Columns("BinAccurateWeight").Header.Caption = "A.Weight"
        ugGrid.DisplayLayout.Bands(0).Columns("BoxSerialNo").Header.Caption = "Serial No"
        ugGrid.DisplayLayout.Bands(0).Columns("BinGradeMinWeight").Header.Caption = "Min"
        ugGrid.DisplayLayout.Bands(0).Columns("BinGradeMaxWeight").Header.Caption = "Max"
        ugGrid.DisplayLayout.Bands(0).Columns("BinPalletID").Header.Caption = "Pallet ID"
        ugGrid.DisplayLayout.Bands(0).Columns("BinGraderBay").Header.Caption = "Bay"
        ugGrid.DisplayLayout.Bands(0).Columns("BinPalletIDPart").Header.Caption = "Part"
        ugGrid.DisplayLayout.Bands(0).Columns("BinNote").Header.Caption = "Note"
        ugGrid.DisplayLayout.Bands(0).Columns("BinNewWeight").Header.Caption = "NewWeight"

        ' Serial number comes first, followed by the lookup columns and then the weights. Bin No
        ' and Time are pushed toward the end, at 14 and 13.
        ugGrid.DisplayLayout.Bands(0).Columns("BoxSerialNo").Header.VisiblePosition = 0
        ugGrid.DisplayLayout.Bands(0).Columns("BinDestinationID").Header.VisiblePosition = 1
        ugGrid.DisplayLayout.Bands(0).Columns("BinBoatID").Header.VisiblePosition = 2
        ugGrid.DisplayLayout.Bands(0).Columns("BinFishSpeciesID").Header.VisiblePosition = 3
        ugGrid.DisplayLayout.Bands(0).Columns("BinProductID").Header.VisiblePosition = 4
        ugGrid.DisplayLayout.Bands(0).Columns("BinSplit").Header.VisiblePosition = 5
        ugGrid.DisplayLayout.Bands(0).Columns("BinMix").Header.VisiblePosition = 6
        ugGrid.DisplayLayout.Bands(0).Columns("BinTotalWeight").Header.VisiblePosition = 7
        ugGrid.DisplayLayout.Bands(0).Columns("BinTotalCount").Header.VisiblePosition = 8
        ugGrid.DisplayLayout.Bands(0).Columns("BinAccurateWeight").Header.VisiblePosition = 9
        ugGrid.DisplayLayout.Bands(0).Columns("BinGradeMinWeight").Header.VisiblePosition = 10
        ugGrid.DisplayLayout.Bands(0).Columns("BinGradeMaxWeight").Header.VisiblePosition = 11
        ugGrid.DisplayLayout.Bands(0).Columns("BinPalletID").Header.VisiblePosition = 12
        ugGrid.DisplayLayout.Bands(0).Columns("BinTime").Header.VisiblePosition = 13
        ugGrid.DisplayLayout.Bands(0).Columns("BinID").Header.VisiblePosition = 14
        ugGrid.DisplayLayout.Bands(0).Columns("BinTemperature").Header.VisiblePosition = 15
        ugGrid.DisplayLayout.Bands(0).Columns("BinGraderBay").Header.VisiblePosition = 16
        ugGrid.DisplayLayout.Bands(0).Columns("BinPalletIDPart").Header.VisiblePosition = 17
        ugGrid.DisplayLayout.Bands(0).Columns("BinNote").Header.VisiblePosition = 18
        ugGrid.DisplayLayout.Bands(0).Columns("BinNewWeight").Header.VisiblePosition = 19

        ' Boat and species are hidden but still receive value lists below. Their values remain in
        ' BinListing even though they are not shown.
        ugGrid.DisplayLayout.Bands(0).Columns("BinSheetID").Hidden = True
        ugGrid.DisplayLayout.Bands(0).Columns("BinBoatID").Hidden = True
        ugGrid.DisplayLayout.Bands(0).Columns("BinFishSpeciesID").Hidden = True

        ' Assigning an UltraCombo as a column's ValueList turns the cell into a dropdown filled
        ' from that combo's lookup table.
        ugGrid.DisplayLayout.Bands(0).Columns("BinDestinationID").ValueList = DestinationCombo
        ugGrid.DisplayLayout.Bands(0).Columns("BinBoatID").ValueList = BoatCombo
        ugGrid.DisplayLayout.Bands(0).Columns("BinFishSpeciesID").ValueList = SpeciesCombo
        ugGrid.DisplayLayout.Bands(0).Columns("BinProductID").ValueList = ProductCombo

        ' Old combos are disposed only after the columns have been pointed at the new ones. On the
        ' first call the list is empty and the loop does nothing.
        For Each OldCombo As UltraWinGrid.UltraCombo In _Combos
            OldCombo.Dispose()
        Next
        _Combos.Clear()
        ' The new set is stored so the next call can dispose it.
        _Combos.AddRange({DestinationCombo, BoatCombo, SpeciesCombo, ProductCombo})
    End Sub

    Private Sub ugGrid_ClickCell(sender As Object, e As Infragistics.Win.UltraWinGrid.ClickCellEventArgs) Handles ugGrid.ClickCell
        ' Any cell in the row sets BinNo, not only the Bin No cell. CInt converts the row's BinID
        ' value, so that value must be numeric for the conversion to succeed.
        Me.BinNo = CInt(e.Cell.Row.Cells("BinID").Value)
    End Sub

End Class
