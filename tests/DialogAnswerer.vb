Imports System.Reflection

''' <summary>
''' Answers the dialogs that the program shows while a test runs, so that no test waits on a
''' message box: each message box is recorded in Texts and closed with the given answer; each
''' other modal form named in the list is recorded in Dialogs and closed as Cancel.
''' The answers come from a timer that the dialogs' own message loops run.
''' </summary>
Public Class DialogAnswerer
    Implements IDisposable

    Public ReadOnly Texts As New List(Of String)
    Public ReadOnly Dialogs As New List(Of String)
    Private ReadOnly m_tmrTimer As New Timer With {.Interval = 50}
    Private ReadOnly m_hsAnswered As New HashSet(Of Form)

    Public Sub New(answer As DialogResult, ParamArray astrFormsToClose() As String)
        AddHandler m_tmrTimer.Tick,
            Sub()
                For Each frm As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    If m_hsAnswered.Contains(frm) OrElse Not frm.Visible Then Continue For
                    If frm.GetType().Name = "MessageBoxForm" Then
                        m_hsAnswered.Add(frm)
                        Texts.Add(CStr(frm.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(frm)))
                        frm.DialogResult = answer
                    ElseIf frm.Modal AndAlso astrFormsToClose.Contains(frm.Name) Then
                        m_hsAnswered.Add(frm)
                        Dialogs.Add(frm.Name)
                        frm.DialogResult = DialogResult.Cancel
                    End If
                Next
            End Sub
        m_tmrTimer.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_tmrTimer.Stop()
        m_tmrTimer.Dispose()
    End Sub
End Class
