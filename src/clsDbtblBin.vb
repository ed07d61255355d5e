' Writes new rows to the tblBin table in SQL Server through parameterized INSERT statements, each
' call opening and disposing its own connection built from g_strConnectionString. There are three
' ways in. The first Insert takes nullable column values and returns the identity key the server
' assigns. The second Insert lets the caller supply BinID itself by turning IDENTITY_INSERT on
' around the statement. InsertAutoKeys reads the values from a clsDrtblBin row and writes the new
' key back into that row; every path wraps failures in an ApplicationException, except
' ThreadAbortException.
Option Explicit On
Option Strict On

Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDbtblBin

#Region "Insert Method"

    ' Insert new record to the tblBin table.
    ' Return the value of auto increment key field BinID
    Friend Shared Function Insert( _
            ByVal intBinSheetID As Integer?, _
            ByVal dtBinDate As DateTime?, _
            ByVal dtBinTime As DateTime?, _
            ByVal intBinDestinationID As Integer?, _
            ByVal intBinBoatID As Integer?, _
            ByVal intBinFishSpeciesID As Integer?, _
            ByVal intBinProductID As Integer?, _
            ByVal sngBinTotalWeight As Single?, _
            ByVal intBinTotalCount As Integer?, _
            ByVal sngBinTemperature As Single?, _
            ByVal sngBinAccurateWeight As Single?, _
            ByVal blnBinMix As Boolean?, _
            ByVal blnBinSplit As Boolean?, _
            ByVal strBoxSerialNo As System.String, _
            ByVal blnBinMark As Boolean?, _
            ByVal sngBinGradeMaxWeight As Single?, _
            ByVal sngBinGradeMinWeight As Single?, _
            ByVal intBinGraderBay As Integer?, _
            ByVal intBinPalletID As Integer?, _
            ByVal strBinPalletIDPart As System.String, _
            ByVal strBinNote As System.String, _
            ByVal strBinNewWeight As System.String) As Integer

        ' The column list leaves out BinID, so the server fills it from the identity. The 22
        ' columns and 22 placeholders pair up by position, and every placeholder name must match a
        ' Parameters.Add call below, or SqlClient reports a parameter that was not supplied.
        Const strSQLStatement As String = "INSERT INTO [tblBin] " & _
                    "([BinSheetID], " & _
                    "[BinDate], " & _
                    "[BinTime], " & _
                    "[BinDestinationID], " & _
                    "[BinBoatID], " & _
                    "[BinFishSpeciesID], " & _
                    "[BinProductID], " & _
                    "[BinTotalWeight], " & _
                    "[BinTotalCount], " & _
                    "[BinTemperature], " & _
                    "[BinAccurateWeight], " & _
                    "[BinMix], " & _
                    "[BinSplit], " & _
                    "[BoxSerialNo], " & _
                    "[BinMark], " & _
                    "[BinGradeMaxWeight], " & _
                    "[BinGradeMinWeight], " & _
                    "[BinGraderBay], " & _
                    "[BinPalletID], " & _
                    "[BinPalletIDPart], " & _
                    "[BinNote], " & _
                    "[BinNewWeight]) " & _
                    "VALUES " & _
                    "(@BinSheetID, " & _
                    "@BinDate, " & _
                    "@BinTime, " & _
                    "@BinDestinationID, " & _
                    "@BinBoatID, " & _
                    "@BinFishSpeciesID, " & _
                    "@BinProductID, " & _
                    "@BinTotalWeight, " & _
                    "@BinTotalCount, " & _
                    "@BinTemperature, " & _
                    "@BinAccurateWeight, " & _
                    "@BinMix, " & _
                    "@BinSplit, " & _
                    "@BoxSerialNo, " & _
                    "@BinMark, " & _
                    "@BinGradeMaxWeight, " & _
                    "@BinGradeMinWeight, " & _
                    "@BinGraderBay, " & _
                    "@BinPalletID, " & _
                    "@BinPalletIDPart, " & _
                    "@BinNote, " & _
                    "@BinNewWeight)"

        ' Everything from opening the connection to reading the key sits in one Try, so a failure
        ' at any step ends up in the same two Catch blocks.
        Try
            ' A new connection is made for each call, and the Using disposes it even when an
            ' exception escapes. The insert and the identity read below must share this one
            ' connection.
            Using cnInsert As New SqlConnection(g_strConnectionString)
                cnInsert.Open()
                ' The INSERT command is bound to the open connection and disposed as soon as it
                ' has run, before the identity query is built.
                Using cmdToExecute As SqlCommand = New SqlCommand(strSQLStatement, cnInsert)
                    ' Each nullable argument follows the same pattern. Nothing becomes
                    ' DBNull.Value, because SqlClient treats a parameter whose Value is Nothing as
                    ' not supplied and the statement fails instead of storing NULL.
                    If intBinSheetID Is Nothing Then
                        cmdToExecute.Parameters.Add("@BinSheetID", SqlDbType.Int).Value = DBNull.Value
                    Else
                        ' When the argument has a value, the boxed Integer is assigned as it is.
                        ' For example, 7 is sent as int 7 to BinSheetID.
                        cmdToExecute.Parameters.Add("@BinSheetID", SqlDbType.Int).Value = intBinSheetID
                    End If
                    ' BinDate and BinTime are both sent as DateTime2. The whole DateTime value
                    ' goes to the server, and nothing here strips the time from the date or the
                    ' date from the time.
                    If dtBinDate Is Nothing Then
                        cmdToExecute.Parameters.Add("@BinDate", SqlDbType.DateTime2).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@BinDate", SqlDbType.DateTime2).Value = dtBinDate
                    End If
                    If dtBinTime Is Nothing Then
                        cmdToExecute.Parameters.Add("@BinTime", SqlDbType.DateTime2).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@BinTime", SqlDbType.DateTime2).Value = dtBinTime
                    End If
                    If intBinDestinationID Is Nothing Then
                        cmdToExecute.Parameters.Add("@BinDestinationID", SqlDbType.Int).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@BinDestinationID", SqlDbType.Int).Value = intBinDestinationID
                    End If
                    If intBinBoatID Is Nothing Then
                        cmdToExecute.Parameters.Add("@BinBoatID", SqlDbType.Int).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@BinBoatID", SqlDbType.Int).Value = intBinBoatID
                    End If
                    If intBinFishSpeciesID Is Nothing Then
                        cmdToExecute.Parameters.Add("@BinFishSpeciesID", SqlDbType.Int).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@BinFishSpeciesID", SqlDbType.Int).Value = intBinFishSpeciesID
                    End If
                    If intBinProductID Is Nothing Then
                        cmdToExecute.Parameters.Add("@BinProductID", SqlDbType.Int).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@BinProductID", SqlDbType.Int).Value = intBinProductID
                    End If
                    ' Weight and temperature values use SqlDbType.Real, the 4-byte floating type
                    ' that matches Single. A value such as 12.5 passes through unchanged, while
                    ' 0.1 is stored as its nearest single-precision value.
                    If sngBinTotalWeight Is Nothing Then
                        cmdToExecute.Parameters.Add("@BinTotalWeight", SqlDbType.Real).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@BinTotalWeight", SqlDbType.Real).Value = sngBinTotalWeight
                    End If
                    If intBinTotalCount Is Nothing Then
                        cmdToExecute.Parameters.Add("@BinTotalCount", SqlDbType.Int).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@BinTotalCount", SqlDbType.Int).Value = intBinTotalCount
                    End If
                    If sngBinTemperature Is Nothing Then
                        cmdToExecute.Parameters.Add("@BinTemperature", SqlDbType.Real).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@BinTemperature", SqlDbType.Real).Value = sngBinTemperature
                    End If
                    If sngBinAccurateWeight Is Nothing Then
                        cmdToExecute.Parameters.Add("@BinAccurateWeight", SqlDbType.Real).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@BinAccurateWeight", SqlDbType.Real).Value = sngBinAccurateWeight
                    End If
                    ' Boolean? values map to bit. True is stored as 1, False as 0, and Nothing as
                    ' NULL through the DBNull branch.
                    If blnBinMix Is Nothing Then
                        cmdToExecute.Parameters.Add("@BinMix", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@BinMix", SqlDbType.Bit).Value = blnBinMix
                    End If
                    If blnBinSplit Is Nothing Then
                        cmdToExecute.Parameters.Add("@BinSplit", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@BinSplit", SqlDbType.Bit).Value = blnBinSplit
                    End If
                    ' For strings only Nothing becomes NULL. An empty string is stored as an empty
                    ' NVarChar value, not NULL. No Size is given, so SqlClient sizes the parameter
                    ' from the length of the value.
                    If strBoxSerialNo Is Nothing Then
                        cmdToExecute.Parameters.Add("@BoxSerialNo", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@BoxSerialNo", SqlDbType.NVarChar).Value = strBoxSerialNo
                    End If
                    If blnBinMark Is Nothing Then
                        cmdToExecute.Parameters.Add("@BinMark", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@BinMark", SqlDbType.Bit).Value = blnBinMark
                    End If
                    If sngBinGradeMaxWeight Is Nothing Then
                        cmdToExecute.Parameters.Add("@BinGradeMaxWeight", SqlDbType.Real).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@BinGradeMaxWeight", SqlDbType.Real).Value = sngBinGradeMaxWeight
                    End If
                    If sngBinGradeMinWeight Is Nothing Then
                        cmdToExecute.Parameters.Add("@BinGradeMinWeight", SqlDbType.Real).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@BinGradeMinWeight", SqlDbType.Real).Value = sngBinGradeMinWeight
                    End If
                    If intBinGraderBay Is Nothing Then
                        cmdToExecute.Parameters.Add("@BinGraderBay", SqlDbType.Int).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@BinGraderBay", SqlDbType.Int).Value = intBinGraderBay
                    End If
                    ' BinPalletID is the numeric part; BinPalletIDPart below is a separate
                    ' NVarChar column with its own null test.
                    If intBinPalletID Is Nothing Then
                        cmdToExecute.Parameters.Add("@BinPalletID", SqlDbType.Int).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@BinPalletID", SqlDbType.Int).Value = intBinPalletID
                    End If
                    If strBinPalletIDPart Is Nothing Then
                        cmdToExecute.Parameters.Add("@BinPalletIDPart", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@BinPalletIDPart", SqlDbType.NVarChar).Value = strBinPalletIDPart
                    End If
                    If strBinNote Is Nothing Then
                        cmdToExecute.Parameters.Add("@BinNote", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@BinNote", SqlDbType.NVarChar).Value = strBinNote
                    End If
                    ' BinNewWeight is stored as text (NVarChar), unlike the Real weight columns
                    ' above, so any number format the caller uses is kept as given.
                    If strBinNewWeight Is Nothing Then
                        cmdToExecute.Parameters.Add("@BinNewWeight", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@BinNewWeight", SqlDbType.NVarChar).Value = strBinNewWeight
                    End If
                    ' Runs the INSERT. The affected-row count is not checked, so a statement that
                    ' raises no error is taken as success.
                    cmdToExecute.ExecuteNonQuery()
                End Using
                ' @@Identity is read in a second command on the same connection because its value
                ' belongs to the session. A fresh connection would not see the key just generated.
                ' It returns the last identity produced in this session in any scope.
                Using cmdToExecuteScalar As SqlCommand = New SqlCommand("SELECT @@Identity", cnInsert)
                    ' Assigning to the function name sets the return value. @@Identity comes back
                    ' as a numeric (Decimal) value, and CInt turns, for example, 1042D into 1042.
                    ' If the scalar were DBNull the conversion would throw, and the Catch below
                    ' would wrap that error.
                    Insert = CInt(cmdToExecuteScalar.ExecuteScalar)
                End Using
                ' The explicit Close comes before the End Using that would also release the
                ' connection.
                cnInsert.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            ' ThreadAbortException is rethrown unchanged so a thread abort keeps its own type
            ' instead of being wrapped in the ApplicationException below.
            Throw
        Catch ex As Exception
            ' Any other failure is rethrown as an ApplicationException whose message names the
            ' method and table and keeps the original as InnerException, so callers can still
            ' inspect the underlying SqlException.
            Throw New ApplicationException("clsDbtblBin.Insert: " & _
                "Error inserting record to table ""tblBin"": " & _
                ex.Message, ex)
        End Try

    End Function

    ' Insert new record to the tblBin table.
    Friend Shared Sub Insert(ByVal intBinID As Integer, _
            ByVal intBinSheetID As Integer?, _
            ByVal dtBinDate As DateTime?, _
            ByVal dtBinTime As DateTime?, _
            ByVal intBinDestinationID As Integer?, _
            ByVal intBinBoatID As Integer?, _
            ByVal intBinFishSpeciesID As Integer?, _
            ByVal intBinProductID As Integer?, _
            ByVal sngBinTotalWeight As Single?, _
            ByVal intBinTotalCount As Integer?, _
            ByVal sngBinTemperature As Single?, _
            ByVal sngBinAccurateWeight As Single?, _
            ByVal blnBinMix As Boolean?, _
            ByVal blnBinSplit As Boolean?, _
            ByVal strBoxSerialNo As System.String, _
            ByVal blnBinMark As Boolean?, _
            ByVal sngBinGradeMaxWeight As Single?, _
            ByVal sngBinGradeMinWeight As Single?, _
            ByVal intBinGraderBay As Integer?, _
            ByVal intBinPalletID As Integer?, _
            ByVal strBinPalletIDPart As System.String, _
            ByVal strBinNote As System.String, _
            ByVal strBinNewWeight As System.String)

        ' The batch turns IDENTITY_INSERT on, inserts with an explicit BinID, and turns it off
        ' again, all in one command on one session. Because the setting is per session, it must
        ' run in the same batch or on the same connection as the INSERT. It lists the same 22 data
        ' columns as the first overload, plus BinID first.
        Const strSQLStatement As String = "SET IDENTITY_INSERT [tblBin] ON; INSERT INTO [tblBin] " & _
                    "([BinID], " & _
                    "[BinSheetID], " & _
                    "[BinDate], " & _
                    "[BinTime], " & _
                    "[BinDestinationID], " & _
                    "[BinBoatID], " & _
                    "[BinFishSpeciesID], " & _
                    "[BinProductID], " & _
                    "[BinTotalWeight], " & _
                    "[BinTotalCount], " & _
                    "[BinTemperature], " & _
                    "[BinAccurateWeight], " & _
                    "[BinMix], " & _
                    "[BinSplit], " & _
                    "[BoxSerialNo], " & _
                    "[BinMark], " & _
                    "[BinGradeMaxWeight], " & _
                    "[BinGradeMinWeight], " & _
                    "[BinGraderBay], " & _
                    "[BinPalletID], " & _
                    "[BinPalletIDPart], " & _
                    "[BinNote], " & _
                    "[BinNewWeight]) " & _
                    "VALUES " & _
                    "(@BinID, " & _
                    "@BinSheetID, " & _
                    "@BinDate, " & _
                    "@BinTime, " & _
                    "@BinDestinationID, " & _
                    "@BinBoatID, " & _
                    "@BinFishSpeciesID, " & _
                    "@BinProductID, " & _
                    "@BinTotalWeight, " & _
                    "@BinTotalCount, " & _
                    "@BinTemperature, " & _
                    "@BinAccurateWeight, " & _
                    "@BinMix, " & _
                    "@BinSplit, " & _
                    "@BoxSerialNo, " & _
                    "@BinMark, " & _
                    "@BinGradeMaxWeight, " & _
                    "@BinGradeMinWeight, " & _
                    "@BinGraderBay, " & _
                    "@BinPalletID, " & _
                    "@BinPalletIDPart, " & _
                    "@BinNote, " & _
                    "@BinNewWeight); SET IDENTITY_INSERT [tblBin] OFF"

        ' Same error handling as the key-returning overload. No identity is read back, because the
        ' caller already supplies the key.
        Try
            ' A separate connection per call, as in the other methods. IDENTITY_INSERT set in the
            ' batch lasts only for this session.
            Using cnInsert As New SqlConnection(g_strConnectionString)
                cnInsert.Open()
                ' One command carries the whole three-statement batch, so the parameters below are
                ' shared by the INSERT inside it.
                Using cmdToExecute As SqlCommand = New SqlCommand(strSQLStatement, cnInsert)
                    ' intBinID is a plain Integer and cannot be Nothing, so it needs no DBNull
                    ' branch and a key value is always sent.
                    cmdToExecute.Parameters.Add("@BinID", SqlDbType.Int).Value = intBinID
                    ' From here the nullable arguments are mapped exactly as in the first Insert:
                    ' Nothing becomes DBNull.Value and any other value is passed as it is.
                    If intBinSheetID Is Nothing Then
                        cmdToExecute.Parameters.Add("@BinSheetID", SqlDbType.Int).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@BinSheetID", SqlDbType.Int).Value = intBinSheetID
                    End If
                    ' The same DateTime2 mapping is used for BinDate and BinTime, with the full
                    ' DateTime value sent unchanged.
                    If dtBinDate Is Nothing Then
                        cmdToExecute.Parameters.Add("@BinDate", SqlDbType.DateTime2).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@BinDate", SqlDbType.DateTime2).Value = dtBinDate
                    End If
                    If dtBinTime Is Nothing Then
                        cmdToExecute.Parameters.Add("@BinTime", SqlDbType.DateTime2).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@BinTime", SqlDbType.DateTime2).Value = dtBinTime
                    End If
                    If intBinDestinationID Is Nothing Then
                        cmdToExecute.Parameters.Add("@BinDestinationID", SqlDbType.Int).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@BinDestinationID", SqlDbType.Int).Value = intBinDestinationID
                    End If
                    If intBinBoatID Is Nothing Then
                        cmdToExecute.Parameters.Add("@BinBoatID", SqlDbType.Int).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@BinBoatID", SqlDbType.Int).Value = intBinBoatID
                    End If
                    If intBinFishSpeciesID Is Nothing Then
                        cmdToExecute.Parameters.Add("@BinFishSpeciesID", SqlDbType.Int).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@BinFishSpeciesID", SqlDbType.Int).Value = intBinFishSpeciesID
                    End If
                    If intBinProductID Is Nothing Then
                        cmdToExecute.Parameters.Add("@BinProductID", SqlDbType.Int).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@BinProductID", SqlDbType.Int).Value = intBinProductID
                    End If
                    If sngBinTotalWeight Is Nothing Then
                        cmdToExecute.Parameters.Add("@BinTotalWeight", SqlDbType.Real).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@BinTotalWeight", SqlDbType.Real).Value = sngBinTotalWeight
                    End If
                    If intBinTotalCount Is Nothing Then
                        cmdToExecute.Parameters.Add("@BinTotalCount", SqlDbType.Int).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@BinTotalCount", SqlDbType.Int).Value = intBinTotalCount
                    End If
                    If sngBinTemperature Is Nothing Then
                        cmdToExecute.Parameters.Add("@BinTemperature", SqlDbType.Real).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@BinTemperature", SqlDbType.Real).Value = sngBinTemperature
                    End If
                    If sngBinAccurateWeight Is Nothing Then
                        cmdToExecute.Parameters.Add("@BinAccurateWeight", SqlDbType.Real).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@BinAccurateWeight", SqlDbType.Real).Value = sngBinAccurateWeight
                    End If
                    If blnBinMix Is Nothing Then
                        cmdToExecute.Parameters.Add("@BinMix", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@BinMix", SqlDbType.Bit).Value = blnBinMix
                    End If
                    If blnBinSplit Is Nothing Then
                        cmdToExecute.Parameters.Add("@BinSplit", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@BinSplit", SqlDbType.Bit).Value = blnBinSplit
                    End If
                    ' Strings follow the same rule: only Nothing is stored as NULL, while an empty
                    ' string is stored as empty text.
                    If strBoxSerialNo Is Nothing Then
                        cmdToExecute.Parameters.Add("@BoxSerialNo", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@BoxSerialNo", SqlDbType.NVarChar).Value = strBoxSerialNo
                    End If
                    If blnBinMark Is Nothing Then
                        cmdToExecute.Parameters.Add("@BinMark", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@BinMark", SqlDbType.Bit).Value = blnBinMark
                    End If
                    If sngBinGradeMaxWeight Is Nothing Then
                        cmdToExecute.Parameters.Add("@BinGradeMaxWeight", SqlDbType.Real).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@BinGradeMaxWeight", SqlDbType.Real).Value = sngBinGradeMaxWeight
                    End If
                    If sngBinGradeMinWeight Is Nothing Then
                        cmdToExecute.Parameters.Add("@BinGradeMinWeight", SqlDbType.Real).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@BinGradeMinWeight", SqlDbType.Real).Value = sngBinGradeMinWeight
                    End If
                    If intBinGraderBay Is Nothing Then
                        cmdToExecute.Parameters.Add("@BinGraderBay", SqlDbType.Int).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@BinGraderBay", SqlDbType.Int).Value = intBinGraderBay
                    End If
                    If intBinPalletID Is Nothing Then
                        cmdToExecute.Parameters.Add("@BinPalletID", SqlDbType.Int).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@BinPalletID", SqlDbType.Int).Value = intBinPalletID
                    End If
                    If strBinPalletIDPart Is Nothing Then
                        cmdToExecute.Parameters.Add("@BinPalletIDPart", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@BinPalletIDPart", SqlDbType.NVarChar).Value = strBinPalletIDPart
                    End If
                    If strBinNote Is Nothing Then
                        cmdToExecute.Parameters.Add("@BinNote", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@BinNote", SqlDbType.NVarChar).Value = strBinNote
                    End If
                    If strBinNewWeight Is Nothing Then
                        cmdToExecute.Parameters.Add("@BinNewWeight", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdToExecute.Parameters.Add("@BinNewWeight", SqlDbType.NVarChar).Value = strBinNewWeight
                    End If
                    ' Executes the whole batch at once. If the INSERT raises an error, the
                    ' exception surfaces here and goes to the Catch blocks.
                    cmdToExecute.ExecuteNonQuery()
                End Using
                ' Closes before End Using disposes the connection. Nothing is returned, because
                ' the key was chosen by the caller.
                cnInsert.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            ' A thread abort passes through unwrapped, the same as in the other overload.
            Throw
        Catch ex As Exception
            ' The message uses the same "clsDbtblBin.Insert" prefix as the other overload, so the
            ' text alone does not show which overload failed.
            Throw New ApplicationException("clsDbtblBin.Insert: " & _
                "Error inserting record to table ""tblBin"": " & _
                ex.Message, ex)
        End Try

    End Sub

    ' Insert new record to the tblBin table, using the Data Row input.
    ' Set Data Row BinID field to the auto increment key
    Friend Shared Sub InsertAutoKeys(ByVal drRow As clsDrtblBin)

        ' The same 22 columns and placeholders as the first Insert, written more compactly. BinID
        ' is again left to the identity, and the order of columns and placeholders must still
        ' match each other.
        Const strSQLStatement As String = "INSERT INTO [tblBin] " & _
                "([BinSheetID], [BinDate], [BinTime], " & _
                    "[BinDestinationID], [BinBoatID], " & _
                    "[BinFishSpeciesID], [BinProductID], " & _
                    "[BinTotalWeight], [BinTotalCount], [BinTemperature], " & _
                    "[BinAccurateWeight], [BinMix], [BinSplit], " & _
                    "[BoxSerialNo], [BinMark], [BinGradeMaxWeight], " & _
                    "[BinGradeMinWeight], [BinGraderBay], [BinPalletID], " & _
                    "[BinPalletIDPart], " & _
                    "[BinNote], [BinNewWeight]) " & _
                "VALUES (@BinSheetID, @BinDate, @BinTime, " & _
                    "@BinDestinationID, @BinBoatID, " & _
                    "@BinFishSpeciesID, @BinProductID, " & _
                    "@BinTotalWeight, @BinTotalCount, @BinTemperature, " & _
                    "@BinAccurateWeight, @BinMix, @BinSplit, " & _
                    "@BoxSerialNo, @BinMark, @BinGradeMaxWeight, " & _
                    "@BinGradeMinWeight, @BinGraderBay, @BinPalletID, " & _
                    "@BinPalletIDPart, " & _
                    "@BinNote, @BinNewWeight)"

        ' The connection handling and error wrapping match the key-returning Insert, but the key
        ' goes into the row instead of a return value.
        Try
            Using cnInsert As New SqlConnection(g_strConnectionString)
                cnInsert.Open()
                Using cmdToExecute As SqlCommand = New SqlCommand(strSQLStatement, cnInsert)
                    ' Values are copied straight from drRow.Item by column name, with no Nothing
                    ' check. Each item must already hold either a value or DBNull.Value for NULL,
                    ' and each named column must exist in the row, or the lookup fails before
                    ' anything is inserted.
                    cmdToExecute.Parameters.Add("@BinSheetID", SqlDbType.Int).Value = drRow.Item("BinSheetID")
                    ' BinDate and BinTime from the row are typed as DateTime2 here too, so the
                    ' whole DateTime stored in the row is sent.
                    cmdToExecute.Parameters.Add("@BinDate", SqlDbType.DateTime2).Value = drRow.Item("BinDate")
                    cmdToExecute.Parameters.Add("@BinTime", SqlDbType.DateTime2).Value = drRow.Item("BinTime")
                    cmdToExecute.Parameters.Add("@BinDestinationID", SqlDbType.Int).Value = drRow.Item("BinDestinationID")
                    cmdToExecute.Parameters.Add("@BinBoatID", SqlDbType.Int).Value = drRow.Item("BinBoatID")
                    cmdToExecute.Parameters.Add("@BinFishSpeciesID", SqlDbType.Int).Value = drRow.Item("BinFishSpeciesID")
                    cmdToExecute.Parameters.Add("@BinProductID", SqlDbType.Int).Value = drRow.Item("BinProductID")
                    ' The weight items must hold values the Real parameter can convert to a 4-byte
                    ' float. For example, a Single 25.75 in the row is sent as 25.75.
                    cmdToExecute.Parameters.Add("@BinTotalWeight", SqlDbType.Real).Value = drRow.Item("BinTotalWeight")
                    cmdToExecute.Parameters.Add("@BinTotalCount", SqlDbType.Int).Value = drRow.Item("BinTotalCount")
                    cmdToExecute.Parameters.Add("@BinTemperature", SqlDbType.Real).Value = drRow.Item("BinTemperature")
                    cmdToExecute.Parameters.Add("@BinAccurateWeight", SqlDbType.Real).Value = drRow.Item("BinAccurateWeight")
                    ' The bit parameters expect Boolean values or DBNull.Value in the row's
                    ' BinMix, BinSplit and BinMark items.
                    cmdToExecute.Parameters.Add("@BinMix", SqlDbType.Bit).Value = drRow.Item("BinMix")
                    cmdToExecute.Parameters.Add("@BinSplit", SqlDbType.Bit).Value = drRow.Item("BinSplit")
                    ' The NVarChar parameters take their size from each string's length. An empty
                    ' string is stored as empty text, not NULL.
                    cmdToExecute.Parameters.Add("@BoxSerialNo", SqlDbType.NVarChar).Value = drRow.Item("BoxSerialNo")
                    cmdToExecute.Parameters.Add("@BinMark", SqlDbType.Bit).Value = drRow.Item("BinMark")
                    cmdToExecute.Parameters.Add("@BinGradeMaxWeight", SqlDbType.Real).Value = drRow.Item("BinGradeMaxWeight")
                    cmdToExecute.Parameters.Add("@BinGradeMinWeight", SqlDbType.Real).Value = drRow.Item("BinGradeMinWeight")
                    cmdToExecute.Parameters.Add("@BinGraderBay", SqlDbType.Int).Value = drRow.Item("BinGraderBay")
                    cmdToExecute.Parameters.Add("@BinPalletID", SqlDbType.Int).Value = drRow.Item("BinPalletID")
                    cmdToExecute.Parameters.Add("@BinPalletIDPart", SqlDbType.NVarChar).Value = drRow.Item("BinPalletIDPart")
                    cmdToExecute.Parameters.Add("@BinNote", SqlDbType.NVarChar).Value = drRow.Item("BinNote")
                    ' BinNewWeight is taken as text from the row, matching the NVarChar column.
                    cmdToExecute.Parameters.Add("@BinNewWeight", SqlDbType.NVarChar).Value = drRow.Item("BinNewWeight")
                    ' Runs the INSERT for the row's values. As elsewhere, the affected-row count
                    ' is not examined.
                    cmdToExecute.ExecuteNonQuery()
                End Using
                ' The identity is read on the same session, right after the INSERT, for the same
                ' reason as in the first Insert.
                Using cmdToExecuteScalar As SqlCommand = New SqlCommand("SELECT @@Identity", cnInsert)
                    ' Unlike the Integer overload, no CInt is applied. The scalar is assigned to
                    ' the row's BinID item as returned, so the caller sees the new key in the same
                    ' row object it passed in.
                    drRow.Item("BinID") = cmdToExecuteScalar.ExecuteScalar
                End Using
                ' The connection is closed after the key has been written back into the row.
                cnInsert.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            ' A thread abort is rethrown without wrapping, matching the Insert methods.
            Throw
        Catch ex As Exception
            ' The message prefix names InsertAutoKeys, so a failure here can be told apart from
            ' the two Insert overloads, and the original exception is kept as InnerException.
            Throw New ApplicationException("clsDbtblBin.InsertAutoKeys: " & _
                "Error inserting record to table ""tblBin"": " & _
                ex.Message, ex)
        End Try

    End Sub

#End Region

End Class
