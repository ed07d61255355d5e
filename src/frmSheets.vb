' Windows Form partial class for sheets, their bins and bin details, holding the data tables,
' bound combo editors, grids and grid navigation controls the form works with. The constructor
' sets cell colours, starting IDs, default boat and species IDs and the starting grid position,
' then calls InitializeComponent; Dispose releases the designer components before the base form.
Imports Infragistics.Win.UltraWinGrid
Imports System.Drawing.Color
Imports Infragistics.Win
Imports System.Math
Imports System.Drawing.Printing
Imports System.Data.SqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSheets
    Inherits System.Windows.Forms.Form

#Region "Class Variables/Properties"

    'Datasets
    Private m_dtSheet As DataTable
    Private m_dtEmployees As DataTable
    Private m_dtSheetTotalsNonStock As DataTable
    Private m_dtSheetTotalsStock As DataTable
    Private m_dtSheetTotalAll As DataTable
    Private m_dtSheetDestTotals As DataTable
    Private m_dtSheetBoatTotals As DataTable
    ''' <summary>
    ''' Only this table and the bin-details table are declared WithEvents, so only their events can
    ''' be handled with Handles clauses.
    ''' </summary>
    Private WithEvents m_dtBinListing As DataTable
    Private WithEvents m_dtSheetBinDetailsSubForm As DataTable
    Private m_dtDestinations As DataTable
    Private m_dtBoats As DataTable
    Private m_dtFishSpecies As DataTable
    Private m_dtProducts As DataTable

    'Data Bound Combos
    Private WithEvents m_ucDestinationIDCombo As New UltraCombo
    ''' <summary>
    ''' The combos are created as field initialisers, so they exist before the constructor body
    ''' runs.
    ''' </summary>
    Private WithEvents m_ucBinBoatIDCombo As New UltraCombo
    Private WithEvents m_ucBinFishSpeciesIDCombo As New UltraCombo
    Private WithEvents m_ucBinProductIDCombo As New UltraCombo

    Private WithEvents m_ucBinDetailsBoatIDCombo As New UltraCombo
    Private WithEvents m_ucBinDetailsFishSpeciesIDCombo As New UltraCombo

    'Misc

    Private m_ugrBinRow As UltraGridRow

#End Region

#Region " Windows Form Designer generated code "

    Public Sub New()

        MyBase.New()

        ' FromArgb gives yellow here, green for stock totals and cyan for overall totals; the
        ' destination and boat totals reuse the same yellow.
        CellColourSheetTotalsNonStock = Color.FromArgb(255, 255, 0)
        CellColourSheetTotalsStock = Color.FromArgb(0, 255, 0)
        CellColourSheetTotalAll = Color.FromArgb(0, 255, 255)
        CellColourSheetDestTotal = Color.FromArgb(255, 255, 0)
        CellColourSheetBoatTotals = Color.FromArgb(255, 255, 0)

        ' These values are set before InitializeComponent, so they are already in place when the
        ' designer code runs.
        SheetID = -1
        BinNo = -1
        DefaultBoatID = 3
        DefaultFishSpeciesID = 2

        ' Starting grid position: bin details at row 0 in the boat column, bins at row 0 in the
        ' serial number column.
        BinDetailsVisibleRowIndex = 0
        BinDetailColumnName = "BinDetailBoatID"

        BinVisibleRowIndex = 0
        BinColumnName = "BoxSerialNo"

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block means the base form is still disposed even if disposing the components
        ' throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ugSheetBinSubForm As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents ugSheetBinDetailsSubForm As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents ugSheetDestTotals As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents ugSheetBoatTotals As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents UcGridNavigation1 As ucGridNavigation
    Friend WithEvents ugnBinListing As ucGridNavigation
    Friend WithEvents ugnBinDetails As ucGridNavigation
    Friend WithEvents grsRecordSelectorBinListing As GridRecordSelector
    Friend WithEvents grsRecordSelectorBinDetails As GridRecordSelector

#End Region

End Class
