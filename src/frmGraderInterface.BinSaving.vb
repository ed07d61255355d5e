' Saves one graded bin and answers per-bay questions from this form's own controls. SaveBinData
' first stores the bay in the shared mdlGeneralStartup.intCurrentGraderBay, because AnalyseWeight
' picks that bay's checkboxes through it. It then gets the pallet part letter from
' CheckXYZBinMarking and inserts the bin row. It moves any boat splits recorded for the bay into
' detail rows, books the rest to the bin's own boat and sets the shared weight description, often
' through GetBinWeightDescription. The other functions map a bay number to its destination combo
' or its sex, pallet and note checkboxes. Errors go to a message box and are not raised, so
' callers get the preset or default return value.
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid

Partial Public Class frmGraderInterface
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Returns the new tblBin ID, or 0 if any step raises an error, because the return is preset to
    ''' 0 and the handler only shows a message box. sngWeight is the raw reading; the bin row stores
    ''' both it and the adjusted weight.
    ''' </summary>
    Public Function SaveBinData(lngSheetNo As Long, intDestination As Integer, intBoat As Integer, intProduct As Integer, intSpecies As Integer, intBinGraderBay As Integer, _
                                intCount As Integer, sngWeight As Single, sngBinGradeMinWeight As Single, sngBinGradeMaxWeight As Single, lngPalletID As Long, strNote As String, strNewWeight As String) As Long
        On Error GoTo HandleError

        '
        ' This function takes the data to be saved to the local Bin,
        ' checks it, and then saves it to the database
        '

        Dim lngNewRecordID As Long
        Dim dtbTemp As New DataTable
        Dim rowBoat As DataRow
        Dim dtbTempSplits As New DataTable
        Dim lngBoatID As Integer
        Dim sngBoatWeight As Single
        Dim intBoatCount As Integer
        Dim sngRemainingWeight As Single
        Dim intRemainingCount As Integer
        Dim bolMarkSplit As Boolean
        Dim strXYZBinMarking As String
        Dim sngAdjustedWeight As Single
        Dim strDestinationLocal As String

        SaveBinData = 0


        ' AnalyseWeight takes no bay argument and reads this shared value, so it must be assigned
        ' before the next call or the weight would follow another bay's checkboxes.
        mdlGeneralStartup.intCurrentGraderBay = intBinGraderBay

        sngAdjustedWeight = Me.AnalyseWeight(sngWeight, mdlGeneralStartup.sngOffsetWeight)

        ' A destination flagged local gives the serial prefix "L". Any other lookup result gives
        ' "E".
        If mdlDatabase.DLookup("[DestinationLocal]", "tblDestination", "[DestinationID]=" & intDestination) = True Then
            strDestinationLocal = "L"
        Else
            strDestinationLocal = "E"
        End If

        ' The marking is worked out before the insert, so the new bin is not among the pallet bins
        ' that CheckXYZBinMarking counts.
        strXYZBinMarking = Me.CheckXYZBinMarking(lngPalletID)

        '
        ' Insert host row into Bin table
        '

        lngNewRecordID = clsDbtblBin.Insert(lngSheetNo, Now, Now, intDestination, intBoat, intSpecies, intProduct, sngAdjustedWeight, intCount, Nothing, sngWeight, Nothing, Nothing, Nothing, Nothing, _
                                            sngBinGradeMaxWeight, sngBinGradeMinWeight, intBinGraderBay, lngPalletID, strXYZBinMarking, strNote, strNewWeight)

        ' The serial needs the identity value, so it is written by an update after the insert. Bin
        ' ID 1234 going to a local destination gets "L1234".
        clsDbtblBin.Update(lngNewRecordID, New SqlClient.SqlParameter("@BoxSerialNo", strDestinationLocal & lngNewRecordID))

        '
        ' Check if boat has been split between Bins and insert those splits into BinDetails
        '

        dtbTempSplits = clsDbGeneral.GetDataTable("SELECT tblBoatSplits.fldBoatID, tblBoatSplits.fldGraderBin, tblBoatSplits.fldWeight, tblBoatSplits.fldCount " & _
                                                  "FROM tblBoatSplits WHERE (((tblBoatSplits.fldGraderBin)=" & intBinGraderBay & "));")

        ' Every split row for this bay becomes a detail row under the new bin, and its weight and
        ' count are totalled here. Example: a bin of count 50 and adjusted weight 20.0 with one
        ' split of 10 and 4.0 leaves 40 and 16.0 for the bin's own boat.
        bolMarkSplit = False
        sngRemainingWeight = 0
        intRemainingCount = 0

        For Each rowBoat In dtbTempSplits.Rows

            lngBoatID = CInt(rowBoat.Item("fldBoatID"))
            sngBoatWeight = CSng(rowBoat.Item("fldWeight"))
            intBoatCount = CInt(rowBoat.Item("fldCount"))

            sngRemainingWeight = sngRemainingWeight + sngBoatWeight
            intRemainingCount = intRemainingCount + intBoatCount

            ' The split's own boat, count and weight are kept, and the bin's species applies to
            ' all of its detail rows.
            clsDbtblBinDetails.InsertOrUpdate(lngNewRecordID, lngBoatID, intSpecies, intBoatCount, sngBoatWeight, Now())
            bolMarkSplit = True

        Next

        ' Splits are removed once copied, so each recorded split goes into one bin only and the
        ' next bin on this bay starts with none. The delete runs even when no rows were found.
        mdlDatabase.RunSql("DELETE FROM tblBoatSplits WHERE (((tblBoatSplits.fldGraderBin)=" & intBinGraderBay & "));")

        ' The bin is flagged as split only when at least one split row was copied.
        If bolMarkSplit = True Then
            mdlSeafoodManagementSystem.MarkBinSplit(lngNewRecordID)
        End If

        '
        ' Save the remaining Bin data into BinDetails
        '

        clsDbtblBinDetails.InsertOrUpdate(lngNewRecordID, intBoat, intSpecies, intCount - intRemainingCount, sngAdjustedWeight - sngRemainingWeight, Now())

        ' With no note, the shared description comes from the bin's grade range. A bin carrying a
        ' note gets the default text instead.
        If strNote = "" Then
            mdlGeneralStartup.strWeightDescription = Me.GetBinWeightDescription(lngNewRecordID)
        Else
            mdlGeneralStartup.strWeightDescription = mdlGeneralStartup.strWeightDescriptionDefault
        End If

        SaveBinData = lngNewRecordID
        Exit Function

HandleError:
        MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "Form_frmGraderInterface.SaveBinData")

    End Function
    Public Function GetBinWeightDescription(lngBinID As Long) As String

        On Error GoTo HandleError

        '
        ' returns the weight description of the Bin stored
        '

        Dim dtbTemp As New DataTable

        ' An empty string is returned when no row matches, when the maximum grade weight is not
        ' above 0, and on error.
        GetBinWeightDescription = ""

        ' Bins join to details on BinID = BinDetailsID, and grouping by species gives one row per
        ' species in the bin. Only the first row is read, so a mixed bin takes its kg flag from
        ' whichever species comes first.
        dtbTemp = clsDbGeneral.GetDataTable("SELECT tblBin.BinID, tblProduct.ProductDescription, tblFishSpecies.FishSpeciesCommonName, " &
                                                    "tblFishSpecies.FishSpeciesName, Sum(tblBinDetails.BinDetailsBoatCount) AS SumOfBinDetailsBoatCount, Sum(tblBinDetails.BinDetailsBoatWeight) AS SumOfBinDetailsBoatWeight, " &
                                                    "tblBin.BoxSerialNo, tblBin.BinGraderBay, tblBin.BinGradeMaxWeight, tblBin.BinGradeMinWeight, tblFishSpecies.FishSpeciesKg, " &
                                                    "tblBin.BinPalletID, tblBin.BinPalletIDPart, tblProduct.ProductFrozen " & _
                                                    "FROM tblProduct " & _
                                                    "INNER JOIN (tblFishSpecies " & _
                                                    "INNER JOIN (tblBin " & _
                                                    "INNER JOIN tblBinDetails " & _
                                                    "ON tblBin.BinID = tblBinDetails.BinDetailsID) " & _
                                                    "ON tblFishSpecies.FishSpeciesID = tblBinDetails.BinDetailsFishSpeciesID) " & _
                                                    "ON tblProduct.ProductID = tblBin.BinProductID " & _
                                                    "GROUP BY tblBin.BinID, tblProduct.ProductDescription, tblFishSpecies.FishSpeciesCommonName, tblFishSpecies.FishSpeciesName, " & _
                                                    "tblBin.BoxSerialNo, tblBin.BinGraderBay, tblBin.BinGradeMaxWeight, tblBin.BinGradeMinWeight, tblFishSpecies.FishSpeciesKg, " & _
                                                    "tblBin.BinPalletID, tblBin.BinPalletIDPart, tblProduct.ProductFrozen HAVING ((tblBin.BinID)=" & lngBinID & ");")

        If dtbTemp.Rows.Count > 0 Then
            If Not IsDBNull(dtbTemp.Rows(0).Item("BinID")) Then
                ' Example: min 500 and max 1000 with the species kg flag set gives "0.5-1Kg".
                ' Without the flag it gives "500-1000gm". A max of 0 gives "".
                GetBinWeightDescription = IIf(dtbTemp.Rows(0).Item("BinGradeMaxWeight") > 0, IIf(dtbTemp.Rows(0).Item("FishSpeciesKG") = True, dtbTemp.Rows(0).Item("BinGradeMinWeight") / 1000 & "-" & dtbTemp.Rows(0).Item("BinGradeMaxWeight") / 1000 & "Kg", dtbTemp.Rows(0).Item("BinGradeMinWeight") & "-" & dtbTemp.Rows(0).Item("BinGradeMaxWeight") & "gm"), "")
            End If
        End If

        Exit Function

HandleError:
        MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "Form_frmGraderInterface.GetBinWeightDescription")
        Exit Function

    End Function
    ''' <summary>
    ''' Returns the part letter for the next bin on a pallet. Each part takes 20 bins before the
    ''' letter moves on from X to Y to Z, and a full Z gives "".
    ''' </summary>
    Public Function CheckXYZBinMarking(lngPalletID As Long) As String
        On Error GoTo HandleError

        '
        'Get the Bin Pallet Marking determined by other Bins with same palletID and return a new marking
        '
        Dim strSQLString As String
        Dim dtbTemp As New DataTable
        Dim rowTemp As DataRow
        Dim bolXBinFound As Boolean
        Dim bolYBinFound As Boolean
        Dim bolZBinFound As Boolean

        ' One row per part with its bin count. The ORDER BY sorts the letters alphabetically, and
        ' because later rows overwrite the result, the last lettered part on the pallet decides
        ' it.
        strSQLString = "SELECT tblBin.BinPalletIDPart, Count(tblBin.BinID) AS CountOfBinID " &
                        "FROM tblBin " &
                        "WHERE (((tblBin.BinPalletID)=" & lngPalletID & ")) " &
                        "GROUP BY tblBin.BinPalletIDPart " &
                        "ORDER BY tblBin.BinPalletIDPart;"

        dtbTemp = clsDbGeneral.GetDataTable(strSQLString)

        If dtbTemp.Rows.Count > 0 Then
            For Each rowTemp In dtbTemp.Rows
                ' If the pallet's only bins have no part, the result is "X". A null-part row next
                ' to lettered rows is passed over, and those rows decide.
                If IsDBNull(rowTemp.Item("BinPalletIDPart")) And dtbTemp.Rows.Count < 2 Then
                    CheckXYZBinMarking = "X"

                End If
                If Not IsDBNull(rowTemp.Item("BinPalletIDPart")) Then
                    'Get the Current maximum X,Y or Z BinPalletIDPart From Bin
                    If rowTemp.Item("BinPalletIDPart") = "X" And rowTemp.Item("CountOfBinID") < 20 And bolXBinFound = False Then
                        CheckXYZBinMarking = "X"
                    ElseIf rowTemp.Item("BinPalletIDPart") = "X" And rowTemp.Item("CountOfBinID") >= 20 And bolXBinFound = False Then
                        CheckXYZBinMarking = "Y"
                        bolXBinFound = True
                    End If

                    If rowTemp.Item("BinPalletIDPart") = "Y" And rowTemp.Item("CountOfBinID") < 20 And bolYBinFound = False Then
                        CheckXYZBinMarking = "Y"
                    ElseIf rowTemp.Item("BinPalletIDPart") = "Y" And rowTemp.Item("CountOfBinID") >= 20 And bolYBinFound = False Then
                        CheckXYZBinMarking = "Z"
                        bolYBinFound = True
                    End If

                    If rowTemp.Item("BinPalletIDPart") = "Z" And rowTemp.Item("CountOfBinID") < 20 And bolZBinFound = False Then
                        CheckXYZBinMarking = "Z"
                    ElseIf rowTemp.Item("BinPalletIDPart") = "Z" And rowTemp.Item("CountOfBinID") >= 20 And bolZBinFound = False Then
                        ' A full Z part yields an empty marking, which SaveBinData still stores on
                        ' the bin.
                        CheckXYZBinMarking = ""
                        bolZBinFound = True
                    End If

                End If
            Next
        Else
            ' No bins yet on this pallet ID, so the first part is X.
            CheckXYZBinMarking = "X"
        End If


        Exit Function

HandleError:
        MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "Form_frmGraderInterface.CheckXYZBinMarking")
        ' Resume Next carries on after the failing statement. The loop goes on, and the return is
        ' whatever was last assigned before or after the failure.
        Resume Next
    End Function

    ''' <summary>
    ''' Turns a raw scale reading into the stored weight using the fix and round checkboxes of the
    ''' bay in intCurrentGraderBay. Bays outside 1 to 9 return 0.
    ''' </summary>
    Public Function AnalyseWeight(sngWeight As Single, sngOffset As Single) As Single

        On Error GoTo HandleError

        '
        ' converts raw weight to appropriate weight
        '

        AnalyseWeight = 0

        ' A ticked fix box truncates to whole units, and a ticked round box subtracts the offset
        ' first. Example: 12.345 with offset 50 gives 12345 - 50 = 12295, then 122.95, 122, 12.2
        ' and finally 12. Without the offset: 123.45, 123, 12.3, 12.
        If mdlGeneralStartup.intCurrentGraderBay = 1 And chkBin1FixWeight.Checked = True Then
            If chkBin1RndWeight.Checked = True Then
                ' The offset is subtracted after scaling by 1000, so it is in thousandths of the
                ' reading's unit.
                AnalyseWeight = Fix(CInt(Fix((sngWeight * 1000 - sngOffset) / 100)) / 10)
            Else
                AnalyseWeight = Fix(CInt(Fix(sngWeight * 1000 / 100)) / 10)
            End If
        ElseIf mdlGeneralStartup.intCurrentGraderBay = 1 And chkBin1FixWeight.Checked = False Then
            If chkBin1RndWeight.Checked = True Then
                AnalyseWeight = CInt(Fix((sngWeight * 1000 - sngOffset) / 100)) / 10
            Else
                AnalyseWeight = CInt(Fix(sngWeight * 1000 / 100)) / 10
            End If
            ' This assignment comes after the inner If, so with the fix box unticked the value
            ' returned always has the offset subtracted. That is 12.2 in the example, whichever
            ' way the round box is set.
            AnalyseWeight = CInt(Fix((sngWeight * 1000 - sngOffset) / 100)) / 10
        End If

        ' Bays 2 to 9 repeat the bay 1 rules with their own pair of checkboxes. Each block tests
        ' the bay number, so at most one block assigns.
        If mdlGeneralStartup.intCurrentGraderBay = 2 And chkBin2FixWeight.Checked = True Then
            If chkBin2RndWeight.Checked = True Then
                AnalyseWeight = Fix(CInt(Fix((sngWeight * 1000 - sngOffset) / 100)) / 10)
            Else
                AnalyseWeight = Fix(CInt(Fix(sngWeight * 1000 / 100)) / 10)
            End If
        ElseIf mdlGeneralStartup.intCurrentGraderBay = 2 And chkBin2FixWeight.Checked = False Then
            If chkBin2RndWeight.Checked = True Then
                AnalyseWeight = CInt(Fix((sngWeight * 1000 - sngOffset) / 100)) / 10
            Else
                AnalyseWeight = CInt(Fix(sngWeight * 1000 / 100)) / 10
            End If
            AnalyseWeight = CInt(Fix((sngWeight * 1000 - sngOffset) / 100)) / 10
        End If

        If mdlGeneralStartup.intCurrentGraderBay = 3 And chkBin3FixWeight.Checked = True Then
            If chkBin3RndWeight.Checked = True Then
                AnalyseWeight = Fix(CInt(Fix((sngWeight * 1000 - sngOffset) / 100)) / 10)
            Else
                AnalyseWeight = Fix(CInt(Fix(sngWeight * 1000 / 100)) / 10)
            End If
        ElseIf mdlGeneralStartup.intCurrentGraderBay = 3 And chkBin3FixWeight.Checked = False Then
            If chkBin3RndWeight.Checked = True Then
                AnalyseWeight = CInt(Fix((sngWeight * 1000 - sngOffset) / 100)) / 10
            Else
                AnalyseWeight = CInt(Fix(sngWeight * 1000 / 100)) / 10
            End If
            AnalyseWeight = CInt(Fix((sngWeight * 1000 - sngOffset) / 100)) / 10
        End If

        If mdlGeneralStartup.intCurrentGraderBay = 4 And chkBin4FixWeight.Checked = True Then
            If chkBin4RndWeight.Checked = True Then
                AnalyseWeight = Fix(CInt(Fix((sngWeight * 1000 - sngOffset) / 100)) / 10)
            Else
                AnalyseWeight = Fix(CInt(Fix(sngWeight * 1000 / 100)) / 10)
            End If
        ElseIf mdlGeneralStartup.intCurrentGraderBay = 4 And chkBin4FixWeight.Checked = False Then
            If chkBin4RndWeight.Checked = True Then
                AnalyseWeight = CInt(Fix((sngWeight * 1000 - sngOffset) / 100)) / 10
            Else
                AnalyseWeight = CInt(Fix(sngWeight * 1000 / 100)) / 10
            End If
            AnalyseWeight = CInt(Fix((sngWeight * 1000 - sngOffset) / 100)) / 10
        End If

        If mdlGeneralStartup.intCurrentGraderBay = 5 And chkBin5FixWeight.Checked = True Then
            If chkBin5RndWeight.Checked = True Then
                AnalyseWeight = Fix(CInt(Fix((sngWeight * 1000 - sngOffset) / 100)) / 10)
            Else
                AnalyseWeight = Fix(CInt(Fix(sngWeight * 1000 / 100)) / 10)
            End If
        ElseIf mdlGeneralStartup.intCurrentGraderBay = 5 And chkBin5FixWeight.Checked = False Then
            If chkBin5RndWeight.Checked = True Then
                AnalyseWeight = CInt(Fix((sngWeight * 1000 - sngOffset) / 100)) / 10
            Else
                AnalyseWeight = CInt(Fix(sngWeight * 1000 / 100)) / 10
            End If
            AnalyseWeight = CInt(Fix((sngWeight * 1000 - sngOffset) / 100)) / 10
        End If

        If mdlGeneralStartup.intCurrentGraderBay = 6 And chkBin6FixWeight.Checked = True Then
            If chkBin6RndWeight.Checked = True Then
                AnalyseWeight = Fix(CInt(Fix((sngWeight * 1000 - sngOffset) / 100)) / 10)
            Else
                AnalyseWeight = Fix(CInt(Fix(sngWeight * 1000 / 100)) / 10)
            End If
        ElseIf mdlGeneralStartup.intCurrentGraderBay = 6 And chkBin6FixWeight.Checked = False Then
            If chkBin6RndWeight.Checked = True Then
                AnalyseWeight = CInt(Fix((sngWeight * 1000 - sngOffset) / 100)) / 10
            Else
                AnalyseWeight = CInt(Fix(sngWeight * 1000 / 100)) / 10
            End If
            AnalyseWeight = CInt(Fix((sngWeight * 1000 - sngOffset) / 100)) / 10
        End If

        If mdlGeneralStartup.intCurrentGraderBay = 7 And chkBin7FixWeight.Checked = True Then
            If chkBin7RndWeight.Checked = True Then
                AnalyseWeight = Fix(CInt(Fix((sngWeight * 1000 - sngOffset) / 100)) / 10)
            Else
                AnalyseWeight = Fix(CInt(Fix(sngWeight * 1000 / 100)) / 10)
            End If
        ElseIf mdlGeneralStartup.intCurrentGraderBay = 7 And chkBin7FixWeight.Checked = False Then
            If chkBin7RndWeight.Checked = True Then
                AnalyseWeight = CInt(Fix((sngWeight * 1000 - sngOffset) / 100)) / 10
            Else
                AnalyseWeight = CInt(Fix(sngWeight * 1000 / 100)) / 10
            End If
            AnalyseWeight = CInt(Fix((sngWeight * 1000 - sngOffset) / 100)) / 10
        End If

        If mdlGeneralStartup.intCurrentGraderBay = 8 And chkBin8FixWeight.Checked = True Then
            If chkBin8RndWeight.Checked = True Then
                AnalyseWeight = Fix(CInt(Fix((sngWeight * 1000 - sngOffset) / 100)) / 10)
            Else
                AnalyseWeight = Fix(CInt(Fix(sngWeight * 1000 / 100)) / 10)
            End If
        ElseIf mdlGeneralStartup.intCurrentGraderBay = 8 And chkBin8FixWeight.Checked = False Then
            If chkBin8RndWeight.Checked = True Then
                AnalyseWeight = CInt(Fix((sngWeight * 1000 - sngOffset) / 100)) / 10
            Else
                AnalyseWeight = CInt(Fix(sngWeight * 1000 / 100)) / 10
            End If
            AnalyseWeight = CInt(Fix((sngWeight * 1000 - sngOffset) / 100)) / 10
        End If

        If mdlGeneralStartup.intCurrentGraderBay = 9 And chkBin9FixWeight.Checked = True Then
            If chkBin9RndWeight.Checked = True Then
                AnalyseWeight = Fix(CInt(Fix((sngWeight * 1000 - sngOffset) / 100)) / 10)
            Else
                AnalyseWeight = Fix(CInt(Fix(sngWeight * 1000 / 100)) / 10)
            End If
        ElseIf mdlGeneralStartup.intCurrentGraderBay = 9 And chkBin9FixWeight.Checked = False Then
            If chkBin9RndWeight.Checked = True Then
                AnalyseWeight = CInt(Fix((sngWeight * 1000 - sngOffset) / 100)) / 10
            Else
                AnalyseWeight = CInt(Fix(sngWeight * 1000 / 100)) / 10
            End If
            AnalyseWeight = CInt(Fix((sngWeight * 1000 - sngOffset) / 100)) / 10
        End If

        Exit Function

HandleError:
        ' A reading large enough to overflow CInt, or any other error, ends here and the function
        ' returns 0.
        MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "mdlSeafoodManagementSystem.AnalyseWeight")

    End Function

    ''' <summary>
    ''' Bays 1 to 9 read their own destination combo and bay 0 reads bay 9's. An empty combo, or a
    ''' bay outside 0 to 9, gives destination 1. An error returns 0, for example a combo value that
    ''' cannot convert to Integer.
    ''' </summary>
    Public Function CheckBinGraderDestination(intBinGraderBay As Integer) As Integer
        On Error GoTo HandleError

        '
        ' Return the destination of the Bin on the grader corresponding to 1 through 9
        '

        Select Case intBinGraderBay
            ' Bay 0 is handled as an alias of bay 9.
            Case Is = 0
                If mdlSeafoodManagementSystem.IsNull(cmbDestination9.Value) = False Then
                    CheckBinGraderDestination = cmbDestination9.Value
                Else
                    CheckBinGraderDestination = 1
                End If
            Case Is = 1
                If mdlSeafoodManagementSystem.IsNull(cmbDestination1.Value) = False Then
                    CheckBinGraderDestination = cmbDestination1.Value
                Else
                    CheckBinGraderDestination = 1
                End If
            Case Is = 2
                If mdlSeafoodManagementSystem.IsNull(cmbDestination2.Value) = False Then
                    CheckBinGraderDestination = cmbDestination2.Value
                Else
                    CheckBinGraderDestination = 1
                End If
            Case Is = 3
                If mdlSeafoodManagementSystem.IsNull(cmbDestination3.Value) = False Then
                    CheckBinGraderDestination = cmbDestination3.Value
                Else
                    CheckBinGraderDestination = 1
                End If
            Case Is = 4
                If mdlSeafoodManagementSystem.IsNull(cmbDestination4.Value) = False Then
                    CheckBinGraderDestination = cmbDestination4.Value
                Else
                    CheckBinGraderDestination = 1
                End If
            Case Is = 5
                If mdlSeafoodManagementSystem.IsNull(cmbDestination5.Value) = False Then
                    CheckBinGraderDestination = cmbDestination5.Value
                Else
                    CheckBinGraderDestination = 1
                End If
            Case Is = 6
                If mdlSeafoodManagementSystem.IsNull(cmbDestination6.Value) = False Then
                    CheckBinGraderDestination = cmbDestination6.Value
                Else
                    CheckBinGraderDestination = 1
                End If
            Case Is = 7
                If mdlSeafoodManagementSystem.IsNull(cmbDestination7.Value) = False Then
                    CheckBinGraderDestination = cmbDestination7.Value
                Else
                    CheckBinGraderDestination = 1
                End If
            Case Is = 8
                If mdlSeafoodManagementSystem.IsNull(cmbDestination8.Value) = False Then
                    CheckBinGraderDestination = cmbDestination8.Value
                Else
                    CheckBinGraderDestination = 1
                End If
            Case Is = 9
                If mdlSeafoodManagementSystem.IsNull(cmbDestination9.Value) = False Then
                    CheckBinGraderDestination = cmbDestination9.Value
                Else
                    CheckBinGraderDestination = 1
                End If
            Case Else
                CheckBinGraderDestination = 1
        End Select

        Exit Function

HandleError:
        MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "Form_frmGraderInterface.CheckBinGraderDestination")


    End Function

    ''' <summary>
    ''' The destination the bay's bins go to, as CheckBinGraderDestination gives it.
    ''' </summary>
    Public Function GetBinDestination(intBinGraderBay As Integer) As Integer
        GetBinDestination = CheckBinGraderDestination(intBinGraderBay)
    End Function

    ''' <summary>
    ''' True when the bay's 2-Sex box is ticked, so its bins go on a pallet kept for one sex. Bays
    ''' outside 1 to 9 return False.
    ''' </summary>
    Public Function GetBinSex(intBinGraderBay As Integer) As Boolean

        On Error GoTo HandleError

        ' The preset False is what is left for bays outside 1 to 9 and when the handler runs.
        GetBinSex = False

        Select Case intBinGraderBay
            Case Is = 1
                GetBinSex = chkSex1.Checked
            Case Is = 2
                GetBinSex = chkSex2.Checked
            Case Is = 3
                GetBinSex = chkSex3.Checked
            Case Is = 4
                GetBinSex = chkSex4.Checked
            Case Is = 5
                GetBinSex = chkSex5.Checked
            Case Is = 6
                GetBinSex = chkSex6.Checked
            Case Is = 7
                GetBinSex = chkSex7.Checked
            Case Is = 8
                GetBinSex = chkSex8.Checked
            Case Is = 9
                GetBinSex = chkSex9.Checked
        End Select

        Exit Function

HandleError:
        MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "Form_frmGraderInterface.GetBinSex")

    End Function

    ''' <summary>
    ''' Only bays 1 to 8 have pallet checkboxes, so bay 9 and any other number return False.
    ''' </summary>
    Public Function CheckPalletising(intBinGraderBay As Integer) As Boolean

        On Error GoTo HandleError

        '
        ' Tests if the selected bay is marked for Pallating
        '

        CheckPalletising = False

        Select Case intBinGraderBay
            Case Is = 1
                ' Exit Function leaves the preset False in place for an unticked box.
                If chkPalletBay1.Checked = False Then Exit Function
                CheckPalletising = True
            Case Is = 2
                If chkPalletBay2.Checked = False Then Exit Function
                CheckPalletising = True
            Case Is = 3
                If chkPalletBay3.Checked = False Then Exit Function
                CheckPalletising = True
            Case Is = 4
                If chkPalletBay4.Checked = False Then Exit Function
                CheckPalletising = True
            Case Is = 5
                If chkPalletBay5.Checked = False Then Exit Function
                CheckPalletising = True
            Case Is = 6
                If chkPalletBay6.Checked = False Then Exit Function
                CheckPalletising = True
            Case Is = 7
                If chkPalletBay7.Checked = False Then Exit Function
                CheckPalletising = True
            Case Is = 8
                If chkPalletBay8.Checked = False Then Exit Function
                CheckPalletising = True
        End Select

        Exit Function

HandleError:
        MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "Form_frmGraderInterface.CheckPalletising")

    End Function

    ''' <summary>
    ''' Returns the shared label note for bays 1 to 8 whose note box is ticked, and "" when it is
    ''' not ticked. Other bays, and the error path, assign nothing and return Nothing. VB's = ""
    ''' test treats Nothing as empty, so SaveBinData would handle such a note like a blank one.
    ''' </summary>
    Public Function GetBinNote(intBinGraderBay As Integer) As String

        On Error GoTo HandleError

        '
        ' Tests if the selected bay is marked for note printing
        '

        Select Case intBinGraderBay
            Case Is = 1
                ' Every bay reads the same txtLabelNote box, so all ticked bays print the same
                ' text.
                If chkNote1.Checked = True Then GetBinNote = txtLabelNote.Text Else GetBinNote = ""
            Case Is = 2
                If chkNote2.Checked = True Then GetBinNote = txtLabelNote.Text Else GetBinNote = ""
            Case Is = 3
                If chkNote3.Checked = True Then GetBinNote = txtLabelNote.Text Else GetBinNote = ""
            Case Is = 4
                If chkNote4.Checked = True Then GetBinNote = txtLabelNote.Text Else GetBinNote = ""
            Case Is = 5
                If chkNote5.Checked = True Then GetBinNote = txtLabelNote.Text Else GetBinNote = ""
            Case Is = 6
                If chkNote6.Checked = True Then GetBinNote = txtLabelNote.Text Else GetBinNote = ""
            Case Is = 7
                If chkNote7.Checked = True Then GetBinNote = txtLabelNote.Text Else GetBinNote = ""
            Case Is = 8
                If chkNote8.Checked = True Then GetBinNote = txtLabelNote.Text Else GetBinNote = ""
        End Select

        Exit Function

HandleError:
        MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "Form_frmGraderInterface.GetBinNote")

    End Function

End Class
