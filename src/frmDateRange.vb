Public Class frmDateRange

    Public ReadOnly Property StartDate() As String
        Get
            ' Throws when no date is selected; "/" becomes the current culture's date separator.
            Return sfCalenderStartDate.SelectedDate.Value.ToString("dd/MM/yyyy")
        End Get
    End Property
    Public ReadOnly Property EndDate() As String
        Get
            Return sfCalendarEndDate.SelectedDate.Value.ToString("dd/MM/yyyy")
        End Get
    End Property
End Class
