' Receives packets from the SCANVAEGT grader and turns each one into a saved, labelled bin, and
' also checks, describes, locks and unlocks the operator's setup controls.
' Process_SCANVAEGT_RXD_Data acknowledges the packet first, then reads bay, weight, count and
' grade limits from fixed character positions, resolves the bay's destination, note and pallet,
' and queues ProcessBinMessage on the form's thread. That queued step runs ProcessGraderData,
' which adjusts and rounds the weight, saves the bin, prints its label and notifies the data form.
' It then runs UpdateGraderInterfaceScreen, so the bay's pallet and bin count are refreshed after
' the new bin row exists. Form-level fields such as strLabelNote, strWeightDescription,
' intCurrentGraderBay and lngPrintBinNo carry values between these steps.
Partial Public Class frmGraderInterface
    Inherits Form

#Region "Methods"
    Private Function CheckSelection() As Boolean

        ' The result means "something is missing": it stays False only when boat, product and
        ' species all have values, and becomes True as soon as any one of them is null.
        CheckSelection = False

        ' If a check throws, the message box is shown and the function returns whatever it held at
        ' that point, which is False if the boat check failed.
        Try
            If IsNull(cmbBoat.Value) = True Then
                CheckSelection = True
            End If
            If IsNull(cmbProduct.Value) = True Then
                CheckSelection = True
            End If
            If IsNull(cmbSpecies.Value) = True Then
                CheckSelection = True
            End If

        Catch ex As Exception
            MsgBox("Error " & Err.Number & ": " & Err.Description, vbCritical, "Form_frmGraderInterface.CheckSelection")
        End Try
    End Function
    Private Sub ResetPalletCounters()
        Try
            ' Reset the Bin counters for a new Sheet of Data
            Me.txtPallet9.Text = 0
            Me.txtPallet1.Text = 0
            Me.txtPallet2.Text = 0
            Me.txtPallet3.Text = 0
            Me.txtPallet4.Text = 0
            Me.txtPallet5.Text = 0
            Me.txtPallet6.Text = 0
            Me.txtPallet7.Text = 0
            Me.txtPallet8.Text = 0

            Me.txtPalletBins9.Text = 0
            Me.txtPalletBins1.Text = 0
            Me.txtPalletBins2.Text = 0
            Me.txtPalletBins3.Text = 0
            Me.txtPalletBins4.Text = 0
            Me.txtPalletBins5.Text = 0
            Me.txtPalletBins6.Text = 0
            Me.txtPalletBins7.Text = 0
            Me.txtPalletBins8.Text = 0


        Catch ex As Exception
            MsgBox("Error " & Err.Number & ": " & Err.Description, vbCritical, "Form_frmGraderInterface.ResetPalletCounters")
        End Try
    End Sub
    Private Sub RefreshSelectionDescription()
        Try

            ' Boat, product and species are looked up without a null guard, so these lines rely on
            ' the same three selections that CheckSelection tests. Each destination label is
            ' refreshed only when its combo has a value, and otherwise keeps its previous text.
            lblBoat.Text = DLookup("[BoatName]", "tblBoat", "[BoatID]=" & cmbBoat.Value)
            If IsNull(cmbDestination9.Value) = False Then lblDestination9.Text = DLookup("[DestinationName]", "tblDestination", "[DestinationID]=" & cmbDestination9.Value)
            If IsNull(cmbDestination1.Value) = False Then lblDestination1.Text = DLookup("[DestinationName]", "tblDestination", "[DestinationID]=" & cmbDestination1.Value)
            If IsNull(cmbDestination2.Value) = False Then lblDestination2.Text = DLookup("[DestinationName]", "tblDestination", "[DestinationID]=" & cmbDestination2.Value)
            If IsNull(cmbDestination3.Value) = False Then lblDestination3.Text = DLookup("[DestinationName]", "tblDestination", "[DestinationID]=" & cmbDestination3.Value)
            If IsNull(cmbDestination4.Value) = False Then lblDestination4.Text = DLookup("[DestinationName]", "tblDestination", "[DestinationID]=" & cmbDestination4.Value)
            If IsNull(cmbDestination5.Value) = False Then lblDestination5.Text = DLookup("[DestinationName]", "tblDestination", "[DestinationID]=" & cmbDestination5.Value)
            If IsNull(cmbDestination6.Value) = False Then lblDestination6.Text = DLookup("[DestinationName]", "tblDestination", "[DestinationID]=" & cmbDestination6.Value)
            If IsNull(cmbDestination7.Value) = False Then lblDestination7.Text = DLookup("[DestinationName]", "tblDestination", "[DestinationID]=" & cmbDestination7.Value)
            If IsNull(cmbDestination8.Value) = False Then lblDestination8.Text = DLookup("[DestinationName]", "tblDestination", "[DestinationID]=" & cmbDestination8.Value)

            ' Product and species run after all nine destinations. A failure in any earlier lookup
            ' jumps to the Catch and leaves these labels unchanged.
            lblProduct.Text = DLookup("[ProductDescription]", "tblProduct", "[ProductID]=" & cmbProduct.Value)
            lblSpecies.Text = DLookup("[FishSpeciesCommonName]", "tblFishSpecies", "[FishSpeciesID]=" & cmbSpecies.Value)


        Catch ex As Exception
            MsgBox("Error " & Err.Number & ": " & Err.Description, vbCritical, "Form_frmGraderInterface.RefreshSelectionDescription")
        End Try
    End Sub
    Private Sub DisableSelection()
        Try

            ' Locks every per-bay setting together with the header selections, so that one sheet's
            ' settings cannot change partway through. EnableSelection must list exactly the same
            ' controls, so a control added here also needs adding there.
            cmbBoat.Enabled = False
            cmbProduct.Enabled = False
            cmbSpecies.Enabled = False
            txtOffsetWeight.Enabled = False
            ' Only bins 5 and 9 have a disable checkbox, and both are locked along with the rest.
            chkdisableBin5.Enabled = False
            chkDisableBin9.Enabled = False

            cmbDestination1.Enabled = False
            cmbDestination2.Enabled = False
            cmbDestination3.Enabled = False
            cmbDestination4.Enabled = False
            cmbDestination5.Enabled = False
            cmbDestination6.Enabled = False
            cmbDestination7.Enabled = False
            cmbDestination8.Enabled = False
            cmbDestination9.Enabled = False

            chkBin1FixWeight.Enabled = False
            chkBin2FixWeight.Enabled = False
            chkBin3FixWeight.Enabled = False
            chkBin4FixWeight.Enabled = False
            chkBin5FixWeight.Enabled = False
            chkBin6FixWeight.Enabled = False
            chkBin7FixWeight.Enabled = False
            chkBin8FixWeight.Enabled = False
            chkBin9FixWeight.Enabled = False

            chkBin1Print.Enabled = False
            chkBin2Print.Enabled = False
            chkBin3Print.Enabled = False
            chkBin4Print.Enabled = False
            chkBin5Print.Enabled = False
            chkBin6Print.Enabled = False
            chkBin7Print.Enabled = False
            chkBin8Print.Enabled = False
            chkBin9Print.Enabled = False

            chkBin1Tag.Enabled = False
            chkBin2Tag.Enabled = False
            chkBin3Tag.Enabled = False
            chkBin4Tag.Enabled = False
            chkBin5Tag.Enabled = False
            chkBin6Tag.Enabled = False
            chkBin7Tag.Enabled = False
            chkBin8Tag.Enabled = False
            chkBin9Tag.Enabled = False

            chkBin1RndWeight.Enabled = False
            chkBin2RndWeight.Enabled = False
            chkBin3RndWeight.Enabled = False
            chkBin4RndWeight.Enabled = False
            chkBin5RndWeight.Enabled = False
            chkBin6RndWeight.Enabled = False
            chkBin7RndWeight.Enabled = False
            chkBin8RndWeight.Enabled = False
            chkBin9RndWeight.Enabled = False

            chkPalletBay1.Enabled = False
            chkPalletBay2.Enabled = False
            chkPalletBay3.Enabled = False
            chkPalletBay4.Enabled = False
            chkPalletBay5.Enabled = False
            chkPalletBay6.Enabled = False
            chkPalletBay7.Enabled = False
            chkPalletBay8.Enabled = False
            chkPalletBay9.Enabled = False

            chkSex1.Enabled = False
            chkSex2.Enabled = False
            chkSex3.Enabled = False
            chkSex4.Enabled = False
            chkSex5.Enabled = False
            chkSex6.Enabled = False
            chkSex7.Enabled = False
            chkSex8.Enabled = False
            chkSex9.Enabled = False

            chkNote1.Enabled = False
            chkNote2.Enabled = False
            chkNote3.Enabled = False
            chkNote4.Enabled = False
            chkNote5.Enabled = False
            chkNote6.Enabled = False
            chkNote7.Enabled = False
            chkNote8.Enabled = False
            chkNote9.Enabled = False


        Catch ex As Exception
            MsgBox("Error " & Err.Number & ": " & Err.Description, vbCritical, "Form_frmGraderInterface.DisableSelection")
        End Try
    End Sub
    ''' <summary>
    ''' The reverse of DisableSelection: once stopped, the same controls can be changed again.
    ''' </summary>
    Private Sub EnableSelection()
        ' This list mirrors DisableSelection control for control. A control left out of either
        ' list would stay locked, or stay editable, after the other call.
        Try

            cmbBoat.Enabled = True
            cmbProduct.Enabled = True
            cmbSpecies.Enabled = True
            txtOffsetWeight.Enabled = True
            chkdisableBin5.Enabled = True
            chkDisableBin9.Enabled = True

            cmbDestination1.Enabled = True
            cmbDestination2.Enabled = True
            cmbDestination3.Enabled = True
            cmbDestination4.Enabled = True
            cmbDestination5.Enabled = True
            cmbDestination6.Enabled = True
            cmbDestination7.Enabled = True
            cmbDestination8.Enabled = True
            cmbDestination9.Enabled = True

            chkBin1FixWeight.Enabled = True
            chkBin2FixWeight.Enabled = True
            chkBin3FixWeight.Enabled = True
            chkBin4FixWeight.Enabled = True
            chkBin5FixWeight.Enabled = True
            chkBin6FixWeight.Enabled = True
            chkBin7FixWeight.Enabled = True
            chkBin8FixWeight.Enabled = True
            chkBin9FixWeight.Enabled = True

            chkBin1Print.Enabled = True
            chkBin2Print.Enabled = True
            chkBin3Print.Enabled = True
            chkBin4Print.Enabled = True
            chkBin5Print.Enabled = True
            chkBin6Print.Enabled = True
            chkBin7Print.Enabled = True
            chkBin8Print.Enabled = True
            chkBin9Print.Enabled = True

            chkBin1Tag.Enabled = True
            chkBin2Tag.Enabled = True
            chkBin3Tag.Enabled = True
            chkBin4Tag.Enabled = True
            chkBin5Tag.Enabled = True
            chkBin6Tag.Enabled = True
            chkBin7Tag.Enabled = True
            chkBin8Tag.Enabled = True
            chkBin9Tag.Enabled = True

            chkBin1RndWeight.Enabled = True
            chkBin2RndWeight.Enabled = True
            chkBin3RndWeight.Enabled = True
            chkBin4RndWeight.Enabled = True
            chkBin5RndWeight.Enabled = True
            chkBin6RndWeight.Enabled = True
            chkBin7RndWeight.Enabled = True
            chkBin8RndWeight.Enabled = True
            chkBin9RndWeight.Enabled = True

            chkPalletBay1.Enabled = True
            chkPalletBay2.Enabled = True
            chkPalletBay3.Enabled = True
            chkPalletBay4.Enabled = True
            chkPalletBay5.Enabled = True
            chkPalletBay6.Enabled = True
            chkPalletBay7.Enabled = True
            chkPalletBay8.Enabled = True
            chkPalletBay9.Enabled = True

            chkSex1.Enabled = True
            chkSex2.Enabled = True
            chkSex3.Enabled = True
            chkSex4.Enabled = True
            chkSex5.Enabled = True
            chkSex6.Enabled = True
            chkSex7.Enabled = True
            chkSex8.Enabled = True
            chkSex9.Enabled = True

            chkNote1.Enabled = True
            chkNote2.Enabled = True
            chkNote3.Enabled = True
            chkNote4.Enabled = True
            chkNote5.Enabled = True
            chkNote6.Enabled = True
            chkNote7.Enabled = True
            chkNote8.Enabled = True
            chkNote9.Enabled = True


        Catch ex As Exception
            MsgBox("Error " & Err.Number & ": " & Err.Description, vbCritical, "Form_frmGraderInterface.EnableSelection")
        End Try
    End Sub
#End Region

#Region "Form Level Methods"
    Public Sub Process_SCANVAEGT_RXD_Data(ByVal strPacket As String)
        ' Check_SCANVAEGT_Packet returns an empty string for a packet that should not be handled.
        ' That empty result is what both guards below test.
        Dim strHandlePacket As String = Check_SCANVAEGT_Packet(strPacket)
        ' Initialising an Integer or Single to Nothing gives 0.
        Dim intSCANVAEGTBay As Integer = Nothing
        Dim sngSCANVAEGTWeight As Single = Nothing
        Dim intSCANVAEGTCount As Integer = Nothing
        Dim sngSCANVAEGTMinWeight As Single
        Dim sngSCANVAEGTMaxWeight As Single
        Dim lngPalletID As Long
        Dim intDestination As Integer
        Dim blnAddNote As Boolean
        Dim intSpeciesID As Integer
        Dim intProductID As Integer
        Dim strNewWeight As String

        ' Send ACK to Grader
        Send_SCANVAEGT_ACK()
        LogEvent("Sent ACK")

        ' The ACK above goes out before this check, so the grader is acknowledged even when the
        ' packet is rejected. With an empty packet, no bin work is queued below.
        If strHandlePacket <> "" Then
            ' The fields are fixed character positions in the checked packet: bay at 16–17, count
            ' at 32–35, weight at 46–53, min at 54–61 and max at 62–69. Text that is not numeric
            ' throws here, and with no handler in this method the exception goes to the caller.
            intSCANVAEGTBay = Mid(strHandlePacket, 16, 2)
            ' The weight field is divided by 1000, so "00012345" becomes 12.345. The min and max
            ' fields are converted without that division.
            sngSCANVAEGTWeight = CSng(Mid(strHandlePacket, 46, 8)) / 1000
            intSCANVAEGTCount = Mid(strHandlePacket, 32, 4)
            sngSCANVAEGTMinWeight = Mid(strHandlePacket, 54, 8)
            sngSCANVAEGTMaxWeight = Mid(strHandlePacket, 62, 8)
            ' ProcessGraderData uses its bay and count arguments, not these form fields, to choose
            ' the fixed-weight, print and tag settings.
            intCurrentGraderBay = intSCANVAEGTBay
            intCurrentGraderCount = intSCANVAEGTCount
            ' Destination, sex flag and label note are looked up by bay number. blnAddNote only
            ' goes to FindPalletNo, so it can affect which pallet is chosen.
            intDestination = GetBinDestination(intSCANVAEGTBay)
            blnAddNote = GetBinSex(intSCANVAEGTBay)
            strLabelNote = GetBinNote(intSCANVAEGTBay)
            ' The weight description is set to its default only when the bay has a label note. A
            ' bay with no note gets a blank description.
            If strLabelNote <> "" Then
                strWeightDescription = strWeightDescriptionDefault
            Else
                strWeightDescription = ""
            End If
            intSpeciesID = cmbSpecies.Value
            intProductID = cmbProduct.Value
            ' A pallet is searched for only when palletising is on for this bay. Otherwise the
            ' pallet ID is 0, and UpdateGraderInterfaceScreen then shows 0 for that bay.
            If CheckPalletising(intSCANVAEGTBay) = True Then
                ' Species and product are read from the combos at the moment the packet arrives,
                ' not when the queued work runs.
                lngPalletID = FindPalletNo(intDestination, intSpeciesID, intProductID, sngSCANVAEGTMinWeight, sngSCANVAEGTMaxWeight, blnAddNote)
            Else
                lngPalletID = 0
            End If
        End If

        ' This repeats the empty-packet test so that nothing is queued for a rejected packet. The
        ' parsing block above is skipped in the same case.
        If strHandlePacket = "" Then Exit Sub
        ' The form-level note is copied into a local before queuing. The lambda then keeps this
        ' packet's note even if a later packet overwrites strLabelNote before the queued call
        ' runs.
        Dim strBinNote As String = strLabelNote

        ' Process SCANVAEGT Message 
        Me.BeginInvoke(New ProcessBinMessageCallback(Sub() ProcessBinMessage(intSCANVAEGTBay, sngSCANVAEGTWeight, intSCANVAEGTCount, sngSCANVAEGTMinWeight, sngSCANVAEGTMaxWeight, lngPalletID, strBinNote, strNewWeight)))

    End Sub
    ''' <summary>
    ''' The UI-thread step queued by Process_SCANVAEGT_RXD_Data: the bin is saved and labelled, then
    ''' the bay's pallet and bin count are shown.
    ''' </summary>
    Private Delegate Sub ProcessBinMessageCallback()

    ''' <summary>
    ''' The order matters: ProcessGraderData saves the bin first, so the DCount in
    ''' UpdateGraderInterfaceScreen already includes the bin from this packet.
    ''' </summary>
    Private Sub ProcessBinMessage(ByVal intBinGraderBay As Integer, ByVal sngWeight As Single, ByVal intCount As Integer, ByVal sngBinGradeMinWeight As Single, ByVal sngBinGradeMaxWeight As Single, ByVal lngPalletID As Long, ByVal strNote As String, ByVal strNewWeight As String)
        ProcessGraderData(intBinGraderBay, sngWeight, intCount, sngBinGradeMinWeight, sngBinGradeMaxWeight, lngPalletID, strNote, strNewWeight)
        UpdateGraderInterfaceScreen(intBinGraderBay, lngPalletID)
    End Sub
    ''' <summary>
    ''' Shows the pallet ID and the number of tblBin rows on that pallet in the boxes for the given
    ''' bay. Only bays 1–9 have a case, so bay 0 changes nothing on screen. With pallet ID 0 the box
    ''' shows 0, and the count is the number of bins stored with BinPalletID 0.
    ''' </summary>
    Public Sub UpdateGraderInterfaceScreen(ByVal intBinGraderBay As Integer, ByVal lngPalletID As Long)
        On Error GoTo ErrorHandler

        Select Case intBinGraderBay
            Case 1
                txtPallet1.Text = lngPalletID
                txtPalletBins1.Text = DCount("[BinID]", "tblBin", "[BinPalletID]=" & lngPalletID)
            Case 2
                txtPallet2.Text = lngPalletID
                txtPalletBins2.Text = DCount("[BinID]", "tblBin", "[BinPalletID]=" & lngPalletID)
            Case 3
                txtPallet3.Text = lngPalletID
                txtPalletBins3.Text = DCount("[BinID]", "tblBin", "[BinPalletID]=" & lngPalletID)
            Case 4
                txtPallet4.Text = lngPalletID
                txtPalletBins4.Text = DCount("[BinID]", "tblBin", "[BinPalletID]=" & lngPalletID)
            Case 5
                txtPallet5.Text = lngPalletID
                txtPalletBins5.Text = DCount("[BinID]", "tblBin", "[BinPalletID]=" & lngPalletID)
            Case 6
                txtPallet6.Text = lngPalletID
                txtPalletBins6.Text = DCount("[BinID]", "tblBin", "[BinPalletID]=" & lngPalletID)
            Case 7
                txtPallet7.Text = lngPalletID
                txtPalletBins7.Text = DCount("[BinID]", "tblBin", "[BinPalletID]=" & lngPalletID)
            Case 8
                txtPallet8.Text = lngPalletID
                txtPalletBins8.Text = DCount("[BinID]", "tblBin", "[BinPalletID]=" & lngPalletID)
            Case 9
                txtPallet9.Text = lngPalletID
                txtPalletBins9.Text = DCount("[BinID]", "tblBin", "[BinPalletID]=" & lngPalletID)
        End Select

        Exit Sub
ErrorHandler:
        ' Every error takes the same path: a message box is shown and the screen update for this
        ' bay stops.
        Select Case Err.Number
            Case Else
                MsgBox("Error " & Err.Number & ": " & Err.Description, vbCritical, "Form_frmGraderInterface.UpdateGraderInterfaceScreen")
        End Select
    End Sub
    ''' <summary>
    ''' Runs in a fixed order: water adjustment, destination and resolution, rounding, save,
    ''' fixed-weight flag, label build, printing, and the data-form update. Because of the On Error
    ''' handler, a failure at any step skips all later steps. For example, an error in SaveBinData
    ''' means no label is printed.
    ''' </summary>
    Public Function ProcessGraderData(ByVal intBinGraderBay As Integer, ByVal sngWeight As Single, ByVal intCount As Integer, ByVal sngBinGradeMinWeight As Single, ByVal sngBinGradeMaxWeight As Single, ByVal lngPalletID As Long, ByVal strNote As String, ByVal strNewWeight As String)
        On Error GoTo ErrorHandler
        Dim strMessage As String
        Dim intDestinationID As Integer
        Dim intResolution As Integer
        Dim blnBinFixedWeight As Boolean
        Dim intPercentageWaterFactor As Integer
        ' These locals have the same names as the form-level fields set in
        ' Process_SCANVAEGT_RXD_Data. Inside this function they hide those fields and take the
        ' values of the bay and count arguments.
        Dim intCurrentGraderBay As Integer = intBinGraderBay
        Dim intCurrentGraderCount As Integer = intCount

        Dim dtbTempBin As DataTable
        blnBinFixedWeight = False
        intResolution = 1
        intPercentageWaterFactor = 0

        ' Bay 0 is processed only when blnGrader8Setup is True. Even then, the print and tag
        ' checks below cover bays 1–9 only, so bay 0 prints nothing.
        If intBinGraderBay = 0 And blnGrader8Setup = False Then Exit Function

        ' Grab here the water percentage adjustment
        intPercentageWaterFactor = Config("PercentageWaterFactor")
        ' The configured percentage is taken off before rounding, so the saved and printed weight
        ' is the reduced value.
        sngWeight = MinusPercent(sngWeight, intPercentageWaterFactor)

        ' Get the Destination based on the incoming Bin
        intDestinationID = CheckBinGraderDestination(intBinGraderBay)

        ' Now Check the resolution of the current destination
        intResolution = DLookup("[DestinationWeightResolution]", "[tblDestination]", "[DestinationID] = " & intDestinationID)

        ' Resolution should have a value of 10,50,100 etc
        If intResolution < 1 Then intResolution = 1

        ' Now Round Down to the resolution setting
        sngWeight = RoundDown(sngWeight, intResolution)

        ' Make an entry in the Screen to advise data has been successfully transferred
        strMessage = "Received the following Data from Grader : " & vbNewLine & _
                     "Bin Number : " & intBinGraderBay & vbNewLine & _
                     "Bin Weight : " & sngWeight & " Kg" & vbNewLine & _
                     "Bin Count  : " & intCount & " Pieces" & vbNewLine & _
                     "Processing ... " & vbNewLine

        ' Now Add the Data to the Progress Screen
        txtEventWindow.Text = txtEventWindow.Text & strMessage

        ' The returned bin number is kept in the form-level lngPrintBinNo. It is then used to
        ' fetch the label data and is passed to RecordGraderData. The sheet number comes straight
        ' from the text box.
        lngPrintBinNo = SaveBinData(txtSheetNo.Text, intDestinationID, cmbBoat.Value, cmbProduct.Value, cmbSpecies.Value, intBinGraderBay, intCount, sngWeight, sngBinGradeMinWeight, sngBinGradeMaxWeight, lngPalletID, strNote, strNewWeight)
        ' Make an entry in the Screen to advise data has been successfully transferred
        txtEventWindow.Text = txtEventWindow.Text & "Data Saved to database." & vbNewLine

        'Is current bin weighing on a Fixed Weight Setting:
        If intCurrentGraderBay = 0 And chkBin9FixWeight.Checked = True Then
            blnBinFixedWeight = False
        ElseIf intCurrentGraderBay = 0 And chkBin9FixWeight.Checked = False Then
            blnBinFixedWeight = True
        End If

        If intCurrentGraderBay = 1 And chkBin1FixWeight.Checked = True Then
            blnBinFixedWeight = False
        ElseIf intCurrentGraderBay = 1 And chkBin1FixWeight.Checked = False Then
            blnBinFixedWeight = True
        End If

        If intCurrentGraderBay = 2 And chkBin2FixWeight.Checked = True Then
            blnBinFixedWeight = False
        ElseIf intCurrentGraderBay = 2 And chkBin2FixWeight.Checked = False Then
            blnBinFixedWeight = True
        End If

        If intCurrentGraderBay = 3 And chkBin3FixWeight.Checked = True Then
            blnBinFixedWeight = False
        ElseIf intCurrentGraderBay = 3 And chkBin3FixWeight.Checked = False Then
            blnBinFixedWeight = True
        End If

        If intCurrentGraderBay = 4 And chkBin4FixWeight.Checked = True Then
            blnBinFixedWeight = False
        ElseIf intCurrentGraderBay = 4 And chkBin4FixWeight.Checked = False Then
            blnBinFixedWeight = True
        End If

        If intCurrentGraderBay = 5 And chkBin5FixWeight.Checked = True Then
            blnBinFixedWeight = False
        ElseIf intCurrentGraderBay = 5 And chkBin5FixWeight.Checked = False Then
            blnBinFixedWeight = True
        End If

        If intCurrentGraderBay = 6 And chkBin6FixWeight.Checked = True Then
            blnBinFixedWeight = False
        ElseIf intCurrentGraderBay = 6 And chkBin6FixWeight.Checked = False Then
            blnBinFixedWeight = True
        End If

        If intCurrentGraderBay = 7 And chkBin7FixWeight.Checked = True Then
            blnBinFixedWeight = False
        ElseIf intCurrentGraderBay = 7 And chkBin7FixWeight.Checked = False Then
            blnBinFixedWeight = True
        End If

        If intCurrentGraderBay = 8 And chkBin8FixWeight.Checked = True Then
            blnBinFixedWeight = False
        ElseIf intCurrentGraderBay = 8 And chkBin8FixWeight.Checked = False Then
            blnBinFixedWeight = True
        End If

        If intCurrentGraderBay = 9 And chkBin9FixWeight.Checked = True Then
            blnBinFixedWeight = False
        ElseIf intCurrentGraderBay = 9 And chkBin9FixWeight.Checked = False Then
            blnBinFixedWeight = True
        End If

        ' Check Bin label type here
        Dim dtbMultiLabel As New DataTable
        ' Both label sets are built from the same bin row and fixed-weight flag. Only
        ' dstMultiLabel is passed to the print calls below.
        Dim dstMultiLabel As New dstMultiLabel
        Dim dstMultiLabelSmall As New dsMultiLabelSmall

        ' The label data is read back from the database by the saved bin number. The label
        ' therefore carries the stored values, including the reduced and rounded weight.
        dtbTempBin = clsDbtblBin.GetMultiLabel(lngPrintBinNo)
        dstMultiLabel = GetMultiLabel(dtbTempBin, blnBinFixedWeight)
        dstMultiLabelSmall = GetMultiLabelSmall(dtbTempBin, blnBinFixedWeight)

        ' Print the Bin Label
        ' For Printing
        If intCurrentGraderBay = 1 And (chkBin1Print.Checked = True) Then
            PrintMultiLabelGraderReport(dstMultiLabel)
        End If
        If intCurrentGraderBay = 2 And (chkBin2Print.Checked = True) Then
            PrintMultiLabelGraderReport(dstMultiLabel)
        End If
        If intCurrentGraderBay = 3 And (chkBin3Print.Checked = True) Then
            PrintMultiLabelGraderReport(dstMultiLabel)
        End If
        If intCurrentGraderBay = 4 And (chkBin4Print.Checked = True) Then
            PrintMultiLabelGraderReport(dstMultiLabel)
        End If
        If intCurrentGraderBay = 5 And (chkBin5Print.Checked = True) Then
            PrintMultiLabelGraderReport(dstMultiLabel)
        End If
        If intCurrentGraderBay = 6 And (chkBin6Print.Checked = True) Then
            PrintMultiLabelGraderReport(dstMultiLabel)
        End If
        If intCurrentGraderBay = 7 And (chkBin7Print.Checked = True) Then
            PrintMultiLabelGraderReport(dstMultiLabel)
        End If
        If intCurrentGraderBay = 8 And (chkBin8Print.Checked = True) Then
            PrintMultiLabelGraderReport(dstMultiLabel)
        End If
        If intCurrentGraderBay = 9 And (chkBin9Print.Checked = True) Then
            PrintMultiLabelGraderReport(dstMultiLabel)
        End If

        ' For Tag Printing
        If intCurrentGraderBay = 1 And (chkBin1Tag.Checked = True) Then
            PrintMultiLabelGraderReport(dstMultiLabel)
        End If
        If intCurrentGraderBay = 2 And (chkBin2Tag.Checked = True) Then
            PrintMultiLabelGraderReport(dstMultiLabel)
        End If
        If intCurrentGraderBay = 3 And (chkBin3Tag.Checked = True) Then
            PrintMultiLabelGraderReport(dstMultiLabel)
        End If
        If intCurrentGraderBay = 4 And (chkBin4Tag.Checked = True) Then
            PrintMultiLabelGraderReport(dstMultiLabel)
        End If
        If intCurrentGraderBay = 5 And (chkBin5Tag.Checked = True) Then
            PrintMultiLabelGraderReport(dstMultiLabel)
        End If
        If intCurrentGraderBay = 6 And (chkBin6Tag.Checked = True) Then
            PrintMultiLabelGraderReport(dstMultiLabel)
        End If
        If intCurrentGraderBay = 7 And (chkBin7Tag.Checked = True) Then
            PrintMultiLabelGraderReport(dstMultiLabel)
        End If
        If intCurrentGraderBay = 8 And (chkBin8Tag.Checked = True) Then
            PrintMultiLabelGraderReport(dstMultiLabel)
        End If
        If intCurrentGraderBay = 9 And (chkBin9Tag.Checked = True) Then
            PrintMultiLabelGraderReport(dstMultiLabel)
        End If

        ' Update the display if the module is running
        If m_fGraderDataForm Is Nothing Then Exit Function
        m_fGraderDataForm.RecordGraderData(intCurrentGraderBay, lngPrintBinNo, intCurrentGraderCount, lngPalletID)

        Exit Function
ErrorHandler:
        ' Every error is handled the same way: the message is shown with this function's name and
        ' the function returns without a value.
        Select Case Err.Number
            Case Else
                MsgBox("Error " & Err.Number & ": " & Err.Description, vbCritical, "Form_frmGraderInterface.ProcessGraderData")
        End Select
    End Function
#End Region


End Class
