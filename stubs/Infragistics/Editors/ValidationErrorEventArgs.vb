' Stand-in for Infragistics.Win.UltraWinEditors.ValidationErrorEventArgs (Infragistics WinForms): the
' arguments of an editor's ItemNotInList event (raised by the UltraCombo stand-in).
Namespace Infragistics.Win.UltraWinEditors

    Public Class ValidationErrorEventArgs
        Inherits EventArgs

        ' True keeps the focus on the editor whose text was not in its list.
        Public Property RetainFocus As Boolean

    End Class

End Namespace
