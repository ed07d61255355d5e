Public Class frmDateRange

    Public ReadOnly Property StartDate() As String
        Get
            ' Empty when no date is selected; "/" becomes the current culture's date separator.
            If Not sfCalenderStartDate.SelectedDate.HasValue Then Return String.Empty
            Return sfCalenderStartDate.SelectedDate.Value.ToString("dd/MM/yyyy")
        End Get
    End Property
    Public ReadOnly Property EndDate() As String
        Get
            If Not sfCalendarEndDate.SelectedDate.HasValue Then Return String.Empty
            Return sfCalendarEndDate.SelectedDate.Value.ToString("dd/MM/yyyy")
        End Get
    End Property
End Class
