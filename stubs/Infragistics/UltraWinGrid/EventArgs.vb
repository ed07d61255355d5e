' Stand-in for the event-argument classes of Infragistics.Win.UltraWinGrid (Infragistics WinForms)
' that the program's grid handlers take.
Namespace Infragistics.Win.UltraWinGrid

    Public Class InitializeLayoutEventArgs
        Inherits EventArgs

        Public ReadOnly Property Layout As UltraGridLayout

        Friend Sub New(aLayout As UltraGridLayout)
            Layout = aLayout
        End Sub
    End Class

    ''' <summary>
    ''' Lacks the library's ReInitialize flag.
    ''' </summary>
    Public Class InitializeRowEventArgs
        Inherits EventArgs

        Public ReadOnly Property Row As UltraGridRow

        Friend Sub New(aRow As UltraGridRow)
            Row = aRow
        End Sub
    End Class

    Public Class RowEventArgs
        Inherits EventArgs

        Public ReadOnly Property Row As UltraGridRow

        Friend Sub New(aRow As UltraGridRow)
            Row = aRow
        End Sub
    End Class

    Public Class CancelableRowEventArgs
        Inherits System.ComponentModel.CancelEventArgs

        Public ReadOnly Property Row As UltraGridRow

        Friend Sub New(aRow As UltraGridRow)
            Row = aRow
        End Sub
    End Class

    ''' <summary>
    ''' Only Rows and Cancel; the library's class also has DisplayPromptMsg for its delete prompt.
    ''' </summary>
    Public Class BeforeRowsDeletedEventArgs
        Inherits System.ComponentModel.CancelEventArgs

        Public ReadOnly Property Rows As UltraGridRow()

        Friend Sub New(aRows As UltraGridRow())
            Rows = aRows
        End Sub
    End Class

    Public Class CellEventArgs
        Inherits EventArgs

        Public ReadOnly Property Cell As UltraGridCell

        Friend Sub New(aCell As UltraGridCell)
            Cell = aCell
        End Sub
    End Class

    Public Class ClickCellEventArgs
        Inherits EventArgs

        Public ReadOnly Property Cell As UltraGridCell

        Friend Sub New(aCell As UltraGridCell)
            Cell = aCell
        End Sub
    End Class

End Namespace
