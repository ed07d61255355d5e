' Stand-in for the enums of Infragistics.Win.UltraWinGrid (Infragistics WinForms) that the program names.
Namespace Infragistics.Win.UltraWinGrid

    Public Enum Activation
        AllowEdit
        ActivateOnly
        NoEdit
        Disabled
    End Enum

    ''' <summary>
    ''' Holds a subset of the library's members in its own order, so the numeric values need not
    ''' match Infragistics.
    ''' </summary>
    Public Enum AllowAddNew
        [Default]
        [No]
        Yes
        FixedAddRowOnTop
        TemplateOnBottom
    End Enum

    Public Enum AutoFitStyle
        None
        ResizeAllColumns
    End Enum

    Public Enum CellClickAction
        [Default]
        EditAndSelectText
        RowSelect
        CellSelect
    End Enum

    Public Enum ColumnSizingArea
        [Default]
        EntireColumn
    End Enum

    Public Enum ColumnStyle
        [Default]
        Time
    End Enum

    Public Enum HeaderClickAction
        [Default]
        SortMulti
        SortSingle
    End Enum

    Public Enum LoadStyle
        PreloadRows
        LoadOnDemand
    End Enum

    Public Enum PerformAutoSizeType
        None
        VisibleRows
        AllRowsInBand
    End Enum

    Public Enum RowScrollAction
        LastRowInGrid
    End Enum

    Public Enum ScrollBounds
        [Default]
        ScrollToFill
        ScrollToLastItem
    End Enum

    Public Enum ScrollStyle
        [Default]
        Immediate
    End Enum

    Public Enum UltraGridAction
        FirstRowInGrid
        LastRowInGrid
        FirstRowInBand
        LastRowInBand
        AboveRow
        BelowRow
        AboveCell
        BelowCell
        NextCellByTabAcrossBands
        PrevCellByTabAcrossBands
        EnterEditMode
        ExitEditMode
        AddNewRow
    End Enum

    Public Enum ViewStyleBand
        OutlookGroupBy
        Vertical
        Horizontal
    End Enum

End Namespace
