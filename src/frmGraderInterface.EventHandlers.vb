Partial Public Class frmGraderInterface
    Inherits System.Windows.Forms.Form

#Region "Variables & Constants"

#End Region


#Region "Buttons (Common)"

    Private Sub btnStart_Click(sender As Object, e As EventArgs) Handles btnStart.Click

        On Error GoTo ERROR_HANDLER

        ' The mirror of Stop: only a stopped interface can be started, and the prompt text then
        ' becomes the running-state flag that Stop, Exit and Activated test.
        If lblInterfacePrompt.Text = "Grader Interface Stopped !!!" Then

            '    // Boat, Product And Species Must Be Selected
            If CheckSelection() = True Then
                MsgBox("You Must Select A Boat, Product And Species Before Starting !", vbExclamation, "Start Grader Interface Error")
                cmbBoat.Focus()
                Exit Sub
            End If

            '    // Apply The Offset Weight And The Label Sizes Text
            sngOffsetWeight = txtOffsetWeight.Text
            strWeightDescriptionDefault = txtLabelSizes.Text

            '    // Open The Serial Port
            InitializeSerialComm()
            OpenSerialComm()
            If SerialComm.IsOpen = True Then ClearInputBuffer()

            '    // Disable Combo Boxes
            DisableSelection()
            RefreshSelectionDescription()

            '    // Reset The Pallet Counters
            ResetPalletCounters()

            '    // Set Labels & Disable Start Button
            lblInterfacePrompt.Text = "Grader Interface Active"
            lblInterfacePrompt.ForeColor = Color.FromArgb(255, 0, 0)
            btnStart.Enabled = False

            '    // Set The Focus To The Stop Button
            btnStop.Focus()

            '    // Show The Grader Data Form (Stop closes it, so a new one is made after a stop)
            If m_fGraderDataForm Is Nothing OrElse m_fGraderDataForm.IsDisposed Then m_fGraderDataForm = New frmGraderData
            m_fGraderDataForm.Show()
        End If

        Exit Sub

        '    // ERROR_HANDLER
ERROR_HANDLER:
        MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "Form_frmGraderInterface.cmdStart_Click")
    End Sub

    Private Sub btnStop_Click(sender As Object, e As EventArgs) Handles btnStop.Click

        On Error GoTo ERROR_HANDLER

        ' The label text doubles as the run-state flag: Stop, Exit and Activated all compare
        ' against these exact strings, so any change to the wording must be made in every check at
        ' once.
        If lblInterfacePrompt.Text = "Grader Interface Active" Then

            ' Implicit conversion from text; a blank or non-numeric offset keeps the previous
            ' value, so the stop steps below still run.
            If IsNumeric(txtOffsetWeight.Text) Then sngOffsetWeight = txtOffsetWeight.Text

            '    // Set The Focus To The Exit Button
            btnExit.Focus()

            '    // Disable The Start Button
            btnStart.Enabled = False

            '    // Enable Combo Boxes
            EnableSelection()


            ' The port closes before the label switches to stopped, so if closing fails the prompt
            ' still reads active and Stop can be pressed again.
            CloseSerialComm()

            '    // Set Labels & Disable Start Button
            lblInterfacePrompt.Text = "Grader Interface Stopped !!!"
            lblInterfacePrompt.ForeColor = Color.FromArgb(0, 0, 255)
            btnStart.Enabled = True

            '    // Set The Focus To The Boat Combo
            cmbBoat.Focus()

            '    // Close The Grader Data Form
            m_fGraderDataForm.Close()
        End If


        ' Runs straight after a successful stop in the same click, and also when Stop is pressed
        ' while already stopped, refreshing sheet number and date in both cases.
        If lblInterfacePrompt.Text = "Grader Interface Stopped !!!" Then
            txtSheetNo.Text = SheetID
            txtDate.Text = SheetDate 'Update Date in case the computer date has changed since form load
        End If

        ' The default weight description is cleared on every Stop click, whatever the state.
        strWeightDescriptionDefault = ""

        Exit Sub

        '    // ERROR_HANDLER
ERROR_HANDLER:
        ' Reports the error and leaves; any steps after the failing line are not run.
        MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "Form_frmGraderInterface.cmdStop_Click")
    End Sub


    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click

        On Error GoTo ERROR_HANDLER

        ' Exit is allowed only while stopped, so the serial port and grader data form are already
        ' closed before the form goes away.
        If lblInterfacePrompt.Text = "Grader Interface Stopped !!!" Then
            Select Case MsgBox("Are You Sure You Want To Exit ?", vbQuestion + vbYesNo, "Exit Grader Interface")
                Case MsgBoxResult.Yes
                    ' Only refreshed when a sheets form exists; otherwise the exit goes ahead
                    ' without it.
                    If SheetsForm IsNot Nothing Then
                        SheetsForm.RefreshSheets()
                        SheetsForm.SelectLastAddedBin()
                    End If

                    ' Serial port, flag and weight description cleanup lives in the FormClosed
                    ' handler, not here.
                    Close()

                    If Not m_fGraderDataForm Is Nothing Then m_fGraderDataForm.Close() ' Close The Grader Data Form

                Case MsgBoxResult.No
                    ' Leave Form Opened
            End Select
        Else
            MsgBox("You Must Stop the Grader Interface Before Exit !", vbExclamation, "Exit Grader Interface Error")
        End If

        Exit Sub

        '    // ERROR_HANDLER
ERROR_HANDLER:
        MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "Form_frmGraderInterface.cmdExit_Click")
        '    Resume Next

    End Sub


    Private Sub btnBoatSplits_Click(sender As Object, e As EventArgs) Handles btnBoatSplits.Click

        Dim fBoatSplits As New frmBoatSplits

        'Opens the form modally.
        fBoatSplits.ShowDialog()
        fBoatSplits.Dispose()
    End Sub


    Private Sub frmGraderInterface_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        On Error GoTo ERROR_HANDLER

        'Don't allow to process archive data
        If RetrieveRegValue("Valtatia", "Seafood Management System", "ArchiveCurrent") = "True" Then
            MsgBox("You are currently linked to the archive file." & vbCrLf & _
                   "No processing is allowed to archive file, only current file." & vbCrLf & _
                   "Grader Interface will now close!", vbExclamation, "Operation Canceled")
            ' Returns before SetCombos and before the loaded flag is set, so none of the setup
            ' below runs for archive data; the form closes once loading finishes.
            BeginInvoke(New MethodInvoker(AddressOf Close))
            Exit Sub
        End If

        'Set Grader Interface Combos List.
        SetCombos()

        ' Both the stored offset and the box start at zero; Stop later reads the box back into
        ' sngOffsetWeight.
        sngOffsetWeight = 0
        blnGraderFormLoaded = True
        ' The integer is converted to the text "0".
        txtOffsetWeight.Text = 0

        ' Needed for the F1 to F4 shortcuts in KeyDown to fire while a combo or text box holds
        ' focus.
        Me.KeyPreview = True    ' This Allows All Key Presses To Be Sent To This Form First

        'Set The Labels To Be Blank
        lblBoat.Text = ""
        lblDestination1.Text = ""
        lblDestination2.Text = ""
        lblDestination3.Text = ""
        lblDestination4.Text = ""
        lblDestination5.Text = ""
        lblDestination6.Text = ""
        lblDestination7.Text = ""
        lblDestination8.Text = ""
        lblDestination9.Text = ""
        lblProduct.Text = ""
        lblSpecies.Text = ""

        '    // Set The Interface Prompt To Tell The User The Mode
        lblInterfacePrompt.Text = "Grader Interface Stopped !!!"
        ' Blue marks the stopped state, matching the colour set on Stop.
        lblInterfacePrompt.ForeColor = Color.FromArgb(0, 0, 255)

        txtSheetNo.Text = SheetID
        txtDate.Text = SheetDate 'Update Date in case the computer date has changed since form load

        '    'and reset the Grader setup list 
        ResetGraderFilters()

        '    'Set specific User setup via the registry
        SetupUserSelectionperGrader()

        'Set Default Best Before Date Text Box.
        txtLabelNote.Text = "BEST BEFORE : " & Format(Date.Now.AddYears(2), "dd-MM-yyyy")
        Exit Sub

        '    // ERROR HANDLER
ERROR_HANDLER:
        MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "Form_frmGraderInterface.Form_Load")

    End Sub

    Private Sub btnMinimize_Click(sender As Object, e As EventArgs) Handles btnMinimize.Click
        WindowState = FormWindowState.Minimized
    End Sub

    Private Sub frmGraderInterface_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

        On Error GoTo ERROR_HANDLER

        ' Restore The Label Format
        RestoreLabelFormat()

        ' MH118 Only Close The Port If One Was Detected
        CloseSerialComm()

        ' Cleared together with the weight description so a later screen does not see this one as
        ' loaded.
        blnGraderFormLoaded = False
        strWeightDescriptionDefault = ""

        Exit Sub

        '    // ERROR HANDLER
ERROR_HANDLER:
        MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "Form_frmGraderInterface.Form_Close")
    End Sub

    Private Sub frmGraderInterface_Activated(sender As Object, e As EventArgs) Handles Me.Activated

        On Error GoTo ERROR_HANDLER

        ' Set again on every activation because FormClosed clears it.
        blnGraderFormLoaded = True

        ' Sheet number and date are refreshed only while stopped, so they do not change under a
        ' running session.
        If lblInterfacePrompt.Text = "Grader Interface Stopped !!!" Then
            txtSheetNo.Text = SheetID
            txtDate.Text = SheetDate 'Update Date in case the computer date has changed since form load
        End If

        Exit Sub

        '    // ERROR_HANDLER
ERROR_HANDLER:
        MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "Form_frmGraderInterface.Form_Activate")
    End Sub


    Private Sub frmGraderInterface_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        On Error GoTo ERROR_HANDLER

        ' Shortcuts go through PerformClick, so they pass through the same state checks as the
        ' buttons themselves.
        Select Case e.KeyCode
            Case Keys.F1 ' Start Button
                btnStart.PerformClick()
            Case Keys.F2 ' Stop Button
                btnStop.PerformClick()
            Case Keys.F3 ' Exit Button
                btnExit.PerformClick()
            Case Keys.F4 '  Boat Splits
                btnBoatSplits.PerformClick()
        End Select

        Exit Sub

        '    // ERROR_HANDLER
ERROR_HANDLER:
        MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "Form_frmGraderInterface.Form_KeyDown")

    End Sub
#End Region

#Region "Grader Setup"

    ''' <summary>
    ''' Clears the boat, product, species and nine destination choices, so a new run starts from an
    ''' empty setup list.
    ''' </summary>
    Private Sub ResetGraderFilters()
        Try
            cmbBoat.Value = Nothing
            cmbProduct.Value = Nothing
            cmbSpecies.Value = Nothing

            cmbDestination1.Value = Nothing
            cmbDestination2.Value = Nothing
            cmbDestination3.Value = Nothing
            cmbDestination4.Value = Nothing
            cmbDestination5.Value = Nothing
            cmbDestination6.Value = Nothing
            cmbDestination7.Value = Nothing
            cmbDestination8.Value = Nothing
            cmbDestination9.Value = Nothing

        Catch ex As Exception
            MsgBox("Error " & Err.Number & ": " & Err.Description, vbCritical, "Form_frmGraderInterface.ResetGraderFilters")
        End Try
    End Sub

    ''' <summary>
    ''' The grader options kept for this machine in the registry, beside ArchiveCurrent. A value
    ''' that is absent leaves its option off.
    ''' </summary>
    Private Sub SetupUserSelectionperGrader()
        Try
            blnGrader8Setup = (RetrieveRegValue("Valtatia", "Seafood Management System", "Grader8Setup") = "True")
            blnDisableBin5 = (RetrieveRegValue("Valtatia", "Seafood Management System", "DisableBin5") = "True")
            blnDisableBin9 = (RetrieveRegValue("Valtatia", "Seafood Management System", "DisableBin9") = "True")

            lblMasterUser.Visible = blnMasterUser

        Catch ex As Exception
            MsgBox("Error " & Err.Number & ": " & Err.Description, vbCritical, "Form_frmGraderInterface.SetupUserSelectionperGrader")
        End Try
    End Sub

    ''' <summary>
    ''' Clears the note and weight description that this form set for its labels, so labels
    ''' printed after it closes do not carry them.
    ''' </summary>
    Private Sub RestoreLabelFormat()
        strLabelNote = ""
        strWeightDescription = ""
    End Sub

    ''' <summary>
    ''' Enter handler of the selection combos: the whole entry is selected, so typing replaces it.
    ''' </summary>
    Private Sub SelectAllOnEnter(sender As Object, e As EventArgs)
        CType(sender, Infragistics.Win.UltraWinGrid.UltraCombo).SelectAll()
    End Sub

#End Region

#Region "Change Combo Behaviour"

    Private Sub cmbBoat_ValueChanged(sender As Object, e As EventArgs) Handles cmbBoat.ValueChanged
        SetComboLabel(cmbBoat, lblBoat, "Boat")
    End Sub

    Private Sub cmbProduct_ValueChanged(sender As Object, e As EventArgs) Handles cmbProduct.ValueChanged
        SetComboLabel(cmbProduct, lblProduct, "Product")
    End Sub

    Private Sub cmbSpecies_ValueChanged(sender As Object, e As EventArgs) Handles cmbSpecies.ValueChanged
        ' Passes "Common Name", not "Species", unlike the other combos that pass their own name.
        SetComboLabel(cmbSpecies, lblSpecies, "Common Name")
    End Sub

    Private Sub cmbDestination1_ValueChanged(sender As Object, e As EventArgs) Handles cmbDestination1.ValueChanged
        SetComboLabel(cmbDestination1, lblDestination1, "Destination")
    End Sub

    Private Sub cmbDestination2_ValueChanged(sender As Object, e As EventArgs) Handles cmbDestination2.ValueChanged
        SetComboLabel(cmbDestination2, lblDestination2, "Destination")
    End Sub

    Private Sub cmbDestination3_ValueChanged(sender As Object, e As EventArgs) Handles cmbDestination3.ValueChanged
        SetComboLabel(cmbDestination3, lblDestination3, "Destination")
    End Sub

    Private Sub cmbDestination4_ValueChanged(sender As Object, e As EventArgs) Handles cmbDestination4.ValueChanged
        SetComboLabel(cmbDestination4, lblDestination4, "Destination")
    End Sub

    Private Sub cmbDestination5_ValueChanged(sender As Object, e As EventArgs) Handles cmbDestination5.ValueChanged
        SetComboLabel(cmbDestination5, lblDestination5, "Destination")
    End Sub

    Private Sub cmbDestination6_ValueChanged(sender As Object, e As EventArgs) Handles cmbDestination6.ValueChanged
        SetComboLabel(cmbDestination6, lblDestination6, "Destination")
    End Sub

    Private Sub cmbDestination7_ValueChanged(sender As Object, e As EventArgs) Handles cmbDestination7.ValueChanged
        SetComboLabel(cmbDestination7, lblDestination7, "Destination")
    End Sub

    Private Sub cmbDestination8_ValueChanged(sender As Object, e As EventArgs) Handles cmbDestination8.ValueChanged
        SetComboLabel(cmbDestination8, lblDestination8, "Destination")
    End Sub

    Private Sub cmbDestination9_ValueChanged(sender As Object, e As EventArgs) Handles cmbDestination9.ValueChanged
        SetComboLabel(cmbDestination9, lblDestination9, "Destination")
    End Sub


#End Region

End Class
