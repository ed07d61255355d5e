' Stand-in for Infragistics.Win.Misc.CommonControls.AnimationControl (Infragistics WinForms): the
' "busy" picture of frmExecuting; the forms only place it, so a plain control is enough.
Namespace Infragistics.Win.Misc.CommonControls

    Public Class AnimationControl
        Inherits Control

    End Class

End Namespace
