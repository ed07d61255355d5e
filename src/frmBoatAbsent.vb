' Lets a user view and edit boat absences for one calendar day in a grid, saving each committed
' change to the database. LoadGrid fetches the day's absences by a date parameter, plus a boat
' list that backs a dropdown on the boat column. It runs when the form loads and again whenever
' the calendar selection changes, rebinding the grid each time. The grid's layout handler sets
' captions, column order, hidden columns and the default date for new rows. Row updates and
' deletions each write the whole absence table back through SaveToDatabase with the shared
' connection string.
Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinGrid

Public Class frmBoatAbsent

    ''' <summary>
    ''' The same table the grid is bound to; the save handlers write it back, so it must stay the
    ''' one currently bound.
    ''' </summary>
    Private Property dtAbsents As DataTable
    ''' <summary>
    ''' Created once with the form and reused as the boat column's value list; each reload only
    ''' swaps its data source.
    ''' </summary>
    Private Property ucBoats As UltraCombo = New UltraCombo()
    Private Property dtBoats As DataTable

    ''' <summary>
    ''' Read by both the query and the new-row default, so both follow the calendar.
    ''' </summary>
    Private ReadOnly Property SelectedDate As Date
        Get
            'If user didn't pick a date, then default to today
            If sfCalender.SelectedDate.HasValue Then
                Return sfCalender.SelectedDate.Value
            Else
                ' Midnight, as the calendar's picked dates are, so today's absences match.
                Return Date.Today
            End If
        End Get
    End Property

    Private Sub frmBoatAbsent_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            'Load Grid
            LoadGrid()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    Private Sub LoadGrid()
        Dim SqlParm(0) As SqlParameter
        ' The query is filtered only by this parameter, so just the selected day's absences come
        ' back.
        SqlParm(0) = New SqlParameter("@AbsentDate", SelectedDate)
        dtAbsents = clsDbtblAbsent.GetDataTable(SqlParm)

        'BoatList
        dtBoats = clsDbtblBoat.GetComboBoxList()
        ' Boat IDs stored in absence rows are shown as names through this combo.
        ucBoats.DataSource = dtBoats
        ucBoats.DisplayMember = "BoatName"
        ucBoats.ValueMember = "BoatID"

        ugBoatAbsent.DataSource = dtAbsents
    End Sub

    Private Sub ugBoatAbsent_InitializeLayout(sender As Object, e As InitializeLayoutEventArgs) Handles ugBoatAbsent.InitializeLayout
        ugBoatAbsent.DisplayLayout.ViewStyleBand = ViewStyleBand.Vertical
        ugBoatAbsent.DisplayLayout.AutoFitStyle = AutoFitStyle.ResizeAllColumns
        ugBoatAbsent.DisplayLayout.Override.CellAppearance.BackColor = Color.White

        ' Clearing these keeps the active cell and row from taking a different look from the other
        ' cells.
        ugBoatAbsent.DisplayLayout.Override.ActiveCellAppearance.Reset
        ugBoatAbsent.DisplayLayout.Override.ActiveRowAppearance.Reset

        'Column Caption and Order
        ugBoatAbsent.DisplayLayout.Bands(0).Columns("AbsentBoatID").Header.Caption = "Boat"
        ugBoatAbsent.DisplayLayout.Bands(0).Columns("AbsentReasonID").Header.Caption = "Reason"
        ugBoatAbsent.DisplayLayout.Bands(0).Columns("AbsentNote").Header.Caption = "Note"

        ugBoatAbsent.DisplayLayout.Bands(0).Columns("AbsentBoatID").Header.VisiblePosition = 0
        ugBoatAbsent.DisplayLayout.Bands(0).Columns("AbsentReasonID").Header.VisiblePosition = 1
        ugBoatAbsent.DisplayLayout.Bands(0).Columns("AbsentNote").Header.VisiblePosition = 2

        'Hidden Columns
        ugBoatAbsent.DisplayLayout.Bands(0).Columns("AbsentID").Hidden = True
        ugBoatAbsent.DisplayLayout.Bands(0).Columns("AbsentDate").Hidden = True
        ' The date column is hidden, so a new absence takes the date shown in the calendar.
        ugBoatAbsent.DisplayLayout.Bands(0).Columns("AbsentDate").DefaultCellValue = SelectedDate

        'Add DropDown
        ugBoatAbsent.DisplayLayout.Bands(0).Columns("AbsentBoatID").ValueList = ucBoats

        ugBoatAbsent.DisplayLayout.PerformAutoResizeColumns(False, PerformAutoSizeType.None)

    End Sub

    Private Sub sfCalender_SelectionChanged(sender As Syncfusion.WinForms.Input.SfCalendar, e As Syncfusion.WinForms.Input.Events.SelectionChangedEventArgs) Handles sfCalender.SelectionChanged
        Try
            'Reload the grid
            LoadGrid()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Errors are shown but not rethrown, so the grid keeps the edit even when the save fails.
    ''' </summary>
    Private Sub ugBoatAbsent_AfterRowUpdate(sender As Object, e As RowEventArgs) Handles ugBoatAbsent.AfterRowUpdate
        Try
            dtAbsents.SaveToDatabase(g_strConnectionString)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    Private Sub ugBoatAbsent_AfterRowsDeleted(sender As Object, e As EventArgs) Handles ugBoatAbsent.AfterRowsDeleted
        Try
            ' Deletions are written back the same way, through the whole table.
            dtAbsents.SaveToDatabase(g_strConnectionString)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class
