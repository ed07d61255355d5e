' Stand-in for Syncfusion.WinForms.Input.SfCalendar (Syncfusion WinForms calendar), written from its
' callers in frmBoatAbsent, frmDate and frmDateRange: a month calendar whose SelectedDate stays empty
' until the user picks a date, raising SelectionChanged when a date is picked.
Namespace Syncfusion.WinForms.Input

    Public Class SfCalendar
        Inherits MonthCalendar

        Private m_dtSelectedDate As Date?

        Public Event SelectionChanged As Events.SelectionChangedEventHandler

        Public Sub New()
            MyBase.New()
            Me.MaxSelectionCount = 1
            ' Mono's month calendar leaves out the day names and numbers at the default 8.25 point
            ' font; at 8 points it shows them.
            Me.Font = New Font(Me.Font.FontFamily, 8.0!)
        End Sub

        ''' <summary>
        ''' The date the user picked, or no value while none has been picked. Setting it picks the date
        ''' as the user would.
        ''' </summary>
        Public Property SelectedDate() As Date?
            Get
                Return m_dtSelectedDate
            End Get
            Set(ByVal value As Date?)
                If value.HasValue Then
                    Me.SetDate(value.Value)
                End If
                ChangeSelection(value)
            End Set
        End Property

        Protected Overrides Sub OnDateSelected(ByVal drevent As DateRangeEventArgs)
            MyBase.OnDateSelected(drevent)
            ChangeSelection(drevent.Start.Date)
        End Sub

        Protected Overrides Sub OnKeyUp(ByVal e As KeyEventArgs)
            MyBase.OnKeyUp(e)
            ' A date picked with the keyboard
            Select Case e.KeyCode
                Case Keys.Left, Keys.Right, Keys.Up, Keys.Down, Keys.Home, Keys.End, Keys.PageUp, Keys.PageDown
                    ChangeSelection(Me.SelectionStart.Date)
            End Select
        End Sub

        Private Sub ChangeSelection(ByVal dtNew As Date?)
            If Nullable.Equals(m_dtSelectedDate, dtNew) Then
                Exit Sub
            End If
            m_dtSelectedDate = dtNew
            RaiseEvent SelectionChanged(Me, New Events.SelectionChangedEventArgs())
        End Sub

    End Class

End Namespace
