' Stand-in for Syncfusion.WinForms.Input.Events.SelectionChangedEventArgs and its handler (Syncfusion
' WinForms calendar), as frmBoatAbsent's sfCalender_SelectionChanged handler takes them.
Namespace Syncfusion.WinForms.Input.Events

    Public Delegate Sub SelectionChangedEventHandler(ByVal sender As SfCalendar, ByVal e As SelectionChangedEventArgs)

    Public Class SelectionChangedEventArgs
        Inherits EventArgs
    End Class

End Namespace
