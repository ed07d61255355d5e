Imports System.Reflection

''' <summary>
''' The forms' resources (.resx beside each form, My/Resources/Resources.resx): every form and user
''' control of the program reads its images, icons and strings while it is created, and shows them
''' when it is shown; neither may fail. What a form's own error handler reports while it loads (from
''' the data, e.g. frmSheets with no sheet yet) is written to the test's output.
''' </summary>
<Collection("Database")>
Public Class ResourcesTests
    Private ReadOnly m_dbFixture As DatabaseFixture
    Private ReadOnly m_tohOutput As Abstractions.ITestOutputHelper

    Public Sub New(dbFixture As DatabaseFixture, tohOutput As Abstractions.ITestOutputHelper)
        m_dbFixture = dbFixture
        m_tohOutput = tohOutput
    End Sub

    <Fact>
    Public Sub EveryFormCanBeCreatedAndShown()
        Dim typControls As List(Of Type) = GetType(frmMain).Assembly.GetTypes().Where(Function(t) Not t.IsAbstract AndAlso (GetType(Form).IsAssignableFrom(t) OrElse GetType(UserControl).IsAssignableFrom(t))).OrderBy(Function(t) t.Name).ToList()
        Dim lstFailures As New List(Of String)
        Dim lstThreadExceptions As New List(Of Exception)
        Dim tehHandler As Threading.ThreadExceptionEventHandler = Sub(sender, e) lstThreadExceptions.Add(e.Exception)
        Dim lstOpenBefore As List(Of Form) = Application.OpenForms.Cast(Of Form)().ToList()
        AddHandler Application.ThreadException, tehHandler

        ' A message box or a dialog that a form opens as it loads is answered, so that none waits.
        Using daAnswerer As New DialogAnswerer(DialogResult.Cancel, typControls.Select(Function(t) t.Name).ToArray())
            Try
                For Each typControl As Type In typControls
                    Dim ctrControl As Control = Nothing
                    Dim frmHost As Form = Nothing
                    Dim intMessagesBefore As Integer = daAnswerer.Texts.Count
                    lstThreadExceptions.Clear()
                    Try
                        If typControl Is GetType(frmPalletBins) Then
                            ctrControl = New frmPalletBins(New frmPalletNew)
                        ElseIf typControl.GetConstructor(Type.EmptyTypes) IsNot Nothing Then
                            ctrControl = CType(Activator.CreateInstance(typControl), Control)
                        Else
                            ' frmReportViewer is made only for a given report (LabelsAndReportsTests).
                            Continue For
                        End If

                        If TypeOf ctrControl Is Form Then
                            frmHost = CType(ctrControl, Form)
                        Else
                            frmHost = New Form
                            frmHost.Controls.Add(ctrControl)
                        End If
                        frmHost.Show()
                        Application.DoEvents()
                    Catch ex As Exception
                        Dim exInner As Exception = If(TypeOf ex Is TargetInvocationException AndAlso ex.InnerException IsNot Nothing, ex.InnerException, ex)
                        lstFailures.Add(typControl.Name & ": " & exInner.GetType().Name & ": " & exInner.Message)
                    Finally
                        If frmHost IsNot Nothing AndAlso Not frmHost.IsDisposed Then
                            frmHost.Close()
                            frmHost.Dispose()
                        End If
                        ' Forms that this one opened go too.
                        For Each frmOpen As Form In Application.OpenForms.Cast(Of Form)().Except(lstOpenBefore).ToList()
                            frmOpen.Close()
                        Next
                        Application.DoEvents()
                    End Try
                    For Each ex As Exception In lstThreadExceptions
                        lstFailures.Add(typControl.Name & " (shown): " & ex.GetType().Name & ": " & ex.Message)
                    Next
                    For Each strText As String In daAnswerer.Texts.Skip(intMessagesBefore)
                        m_tohOutput.WriteLine(typControl.Name & " (message): " & strText)
                    Next
                Next
            Finally
                RemoveHandler Application.ThreadException, tehHandler
            End Try
        End Using

        Assert.True(lstFailures.Count = 0, String.Join(Environment.NewLine, lstFailures))
    End Sub
End Class
