' Writes one tblBin row, chosen by its BinID, through parameterized UPDATE statements on SQL
' Server, with four overloads that differ only in where the new values come from. Three overloads
' set all 22 non-key columns in one statement: from typed nullable arguments, from a row object
' read by column name, or from typed arguments on a connection the caller already holds. The
' ParamArray overload builds its SET list from the caller's own SqlParameter objects, so only the
' named columns change. The overloads that take no connection open their own from
' g_strConnectionString for each call. Every overload lets ThreadAbortException pass unchanged and
' wraps any other failure in an ApplicationException that keeps the original as its inner
' exception.
Partial Friend NotInheritable Class clsDbtblBin

#Region "Methods - Update"

    ''' <summary>
    ''' Overwrites every non-key column of the row whose BinID equals intBinID. A nullable argument
    ''' left as Nothing stores NULL, so this overload can't leave a column untouched; use the
    ''' ParamArray overload to change only some columns. If no row has that BinID, the statement
    ''' affects zero rows and no error is raised.
    ''' </summary>
    Friend Shared Sub Update(ByVal intBinID As Integer,
                             ByVal intBinSheetID As Integer?,
                             ByVal dtBinDate As Date?,
                             ByVal dtBinTime As Date?,
                             ByVal intBinDestinationID As Integer?,
                             ByVal intBinBoatID As Integer?,
                             ByVal intBinFishSpeciesID As Integer?,
                             ByVal intBinProductID As Integer?,
                             ByVal sngBinTotalWeight As Single?,
                             ByVal intBinTotalCount As Integer?,
                             ByVal sngBinTemperature As Single?,
                             ByVal sngBinAccurateWeight As Single?,
                             ByVal blnBinMix As Boolean?,
                             ByVal blnBinSplit As Boolean?,
                             ByVal strBoxSerialNo As String,
                             ByVal blnBinMark As Boolean?,
                             ByVal sngBinGradeMaxWeight As Single?,
                             ByVal sngBinGradeMinWeight As Single?,
                             ByVal intBinGraderBay As Integer?,
                             ByVal intBinPalletID As Integer?,
                             ByVal strBinPalletIDPart As String,
                             ByVal strBinNote As String,
                             ByVal strBinNewWeight As String)
        ' Everything that can fail, including opening the connection, sits inside this Try, so
        ' every failure reaches the two Catch blocks below.
        Try
            ' BinID appears only in the WHERE clause, so the key is never changed. Each @name
            ' matches a parameter added below, and a missing or misspelled one makes the server
            ' reject the statement.
            Const strSQL As String = "UPDATE [tblBin] SET [BinSheetID] = @BinSheetID, [BinDate] = @BinDate, [BinTime] = @BinTime, [BinDestinationID] = @BinDestinationID, [BinBoatID] = @BinBoatID, [BinFishSpeciesID] = @BinFishSpeciesID, [BinProductID] = @BinProductID, [BinTotalWeight] = @BinTotalWeight, [BinTotalCount] = @BinTotalCount, [BinTemperature] = @BinTemperature, [BinAccurateWeight] = @BinAccurateWeight, [BinMix] = @BinMix, [BinSplit] = @BinSplit, [BoxSerialNo] = @BoxSerialNo, [BinMark] = @BinMark, [BinGradeMaxWeight] = @BinGradeMaxWeight, [BinGradeMinWeight] = @BinGradeMinWeight, [BinGraderBay] = @BinGraderBay, [BinPalletID] = @BinPalletID, [BinPalletIDPart] = @BinPalletIDPart, [BinNote] = @BinNote, [BinNewWeight] = @BinNewWeight WHERE [BinID] = @BinID"
            ' A new connection is made for each call, and Using disposes it even when the command
            ' throws.
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' intBinID is a plain Integer, so the key is always bound with a real value
                    ' and never NULL.
                    scCommand.Parameters.Add("@BinID", SqlDbType.Int).Value = intBinID
                    ' Each nullable argument gets this Nothing check because SqlClient treats a
                    ' parameter whose Value is Nothing as not supplied and fails the command.
                    ' DBNull.Value is what sends SQL NULL. The same pattern repeats for every
                    ' column below.
                    If intBinSheetID Is Nothing Then
                        scCommand.Parameters.Add("@BinSheetID", SqlDbType.Int).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@BinSheetID", SqlDbType.Int).Value = intBinSheetID
                    End If
                    If dtBinDate Is Nothing Then
                        ' BinDate and BinTime are both bound as DateTime2 from a full Date value,
                        ' so whatever date and time parts the caller's value carries are sent
                        ' unchanged.
                        scCommand.Parameters.Add("@BinDate", SqlDbType.DateTime2).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@BinDate", SqlDbType.DateTime2).Value = dtBinDate
                    End If
                    If dtBinTime Is Nothing Then
                        scCommand.Parameters.Add("@BinTime", SqlDbType.DateTime2).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@BinTime", SqlDbType.DateTime2).Value = dtBinTime
                    End If
                    If intBinDestinationID Is Nothing Then
                        scCommand.Parameters.Add("@BinDestinationID", SqlDbType.Int).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@BinDestinationID", SqlDbType.Int).Value = intBinDestinationID
                    End If
                    If intBinBoatID Is Nothing Then
                        scCommand.Parameters.Add("@BinBoatID", SqlDbType.Int).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@BinBoatID", SqlDbType.Int).Value = intBinBoatID
                    End If
                    If intBinFishSpeciesID Is Nothing Then
                        scCommand.Parameters.Add("@BinFishSpeciesID", SqlDbType.Int).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@BinFishSpeciesID", SqlDbType.Int).Value = intBinFishSpeciesID
                    End If
                    If intBinProductID Is Nothing Then
                        scCommand.Parameters.Add("@BinProductID", SqlDbType.Int).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@BinProductID", SqlDbType.Int).Value = intBinProductID
                    End If
                    ' Real is SQL Server's 4-byte float and matches the Single? argument, so the
                    ' weight is sent without widening.
                    If sngBinTotalWeight Is Nothing Then
                        scCommand.Parameters.Add("@BinTotalWeight", SqlDbType.Real).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@BinTotalWeight", SqlDbType.Real).Value = sngBinTotalWeight
                    End If
                    If intBinTotalCount Is Nothing Then
                        scCommand.Parameters.Add("@BinTotalCount", SqlDbType.Int).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@BinTotalCount", SqlDbType.Int).Value = intBinTotalCount
                    End If
                    If sngBinTemperature Is Nothing Then
                        scCommand.Parameters.Add("@BinTemperature", SqlDbType.Real).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@BinTemperature", SqlDbType.Real).Value = sngBinTemperature
                    End If
                    If sngBinAccurateWeight Is Nothing Then
                        scCommand.Parameters.Add("@BinAccurateWeight", SqlDbType.Real).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@BinAccurateWeight", SqlDbType.Real).Value = sngBinAccurateWeight
                    End If
                    ' Bit columns receive True as 1 and False as 0, and NULL only when the
                    ' nullable Boolean is Nothing.
                    If blnBinMix Is Nothing Then
                        scCommand.Parameters.Add("@BinMix", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@BinMix", SqlDbType.Bit).Value = blnBinMix
                    End If
                    If blnBinSplit Is Nothing Then
                        scCommand.Parameters.Add("@BinSplit", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@BinSplit", SqlDbType.Bit).Value = blnBinSplit
                    End If
                    ' Only Nothing becomes NULL for the String arguments. A zero-length string is
                    ' sent as a value, not as NULL. NVarChar is added without a size, so SqlClient
                    ' takes the size from the value's length.
                    If strBoxSerialNo Is Nothing Then
                        scCommand.Parameters.Add("@BoxSerialNo", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@BoxSerialNo", SqlDbType.NVarChar).Value = strBoxSerialNo
                    End If
                    If blnBinMark Is Nothing Then
                        scCommand.Parameters.Add("@BinMark", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@BinMark", SqlDbType.Bit).Value = blnBinMark
                    End If
                    If sngBinGradeMaxWeight Is Nothing Then
                        scCommand.Parameters.Add("@BinGradeMaxWeight", SqlDbType.Real).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@BinGradeMaxWeight", SqlDbType.Real).Value = sngBinGradeMaxWeight
                    End If
                    If sngBinGradeMinWeight Is Nothing Then
                        scCommand.Parameters.Add("@BinGradeMinWeight", SqlDbType.Real).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@BinGradeMinWeight", SqlDbType.Real).Value = sngBinGradeMinWeight
                    End If
                    If intBinGraderBay Is Nothing Then
                        scCommand.Parameters.Add("@BinGraderBay", SqlDbType.Int).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@BinGraderBay", SqlDbType.Int).Value = intBinGraderBay
                    End If
                    If intBinPalletID Is Nothing Then
                        scCommand.Parameters.Add("@BinPalletID", SqlDbType.Int).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@BinPalletID", SqlDbType.Int).Value = intBinPalletID
                    End If
                    If strBinPalletIDPart Is Nothing Then
                        scCommand.Parameters.Add("@BinPalletIDPart", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@BinPalletIDPart", SqlDbType.NVarChar).Value = strBinPalletIDPart
                    End If
                    If strBinNote Is Nothing Then
                        scCommand.Parameters.Add("@BinNote", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@BinNote", SqlDbType.NVarChar).Value = strBinNote
                    End If
                    ' BinNewWeight is bound as text even though the other weights are Real, so the
                    ' value reaches the column exactly as the caller formatted it.
                    If strBinNewWeight Is Nothing Then
                        scCommand.Parameters.Add("@BinNewWeight", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@BinNewWeight", SqlDbType.NVarChar).Value = strBinNewWeight
                    End If
                    ' ExecuteNonQuery returns the number of affected rows, and that count is
                    ' discarded here, so callers can't tell a match from no match.
                    scCommand.ExecuteNonQuery()
                End Using
                ' Close runs only when the command succeeded. On an exception the Using block's
                ' disposal closes the connection instead.
                scConnection.Close()
            End Using
        Catch myException As Threading.ThreadAbortException
            ' The abort is rethrown with a bare Throw, so it keeps its type and stack and is not
            ' wrapped like the other errors.
            Throw
        Catch myException As Exception
            ' The message puts the method and table before the original text. For example, a
            ' SqlException saying "Timeout expired" surfaces as clsDbtblBin.Update: Error updating
            ' record in table "tblBin": Timeout expired, with the SqlException kept as
            ' InnerException.
            Throw New ApplicationException("clsDbtblBin.Update: Error updating record in table ""tblBin"": " & myException.Message, myException)
        End Try
    End Sub

    ''' <summary>
    ''' Sends the same full UPDATE as the typed overload, but reads each value from drRow by column
    ''' name. This keeps the column list in one statement, so a row object must expose every name
    ''' used below.
    ''' </summary>
    Friend Shared Sub Update(ByVal drRow As clsDrtblBin)
        Try
            Const strSQL As String = "UPDATE [tblBin] SET [BinSheetID] = @BinSheetID, [BinDate] = @BinDate, [BinTime] = @BinTime, [BinDestinationID] = @BinDestinationID, [BinBoatID] = @BinBoatID, [BinFishSpeciesID] = @BinFishSpeciesID, [BinProductID] = @BinProductID, [BinTotalWeight] = @BinTotalWeight, [BinTotalCount] = @BinTotalCount, [BinTemperature] = @BinTemperature, [BinAccurateWeight] = @BinAccurateWeight, [BinMix] = @BinMix, [BinSplit] = @BinSplit, [BoxSerialNo] = @BoxSerialNo, [BinMark] = @BinMark, [BinGradeMaxWeight] = @BinGradeMaxWeight, [BinGradeMinWeight] = @BinGradeMinWeight, [BinGraderBay] = @BinGraderBay, [BinPalletID] = @BinPalletID, [BinPalletIDPart] = @BinPalletIDPart, [BinNote] = @BinNote, [BinNewWeight] = @BinNewWeight WHERE [BinID] = @BinID"
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' Values are assigned straight from drRow.Item with no Nothing check, unlike
                    ' the typed overloads. A column meant to be NULL must therefore already hold
                    ' DBNull.Value in the row. The declared SqlDbType decides how SqlClient
                    ' converts each value, so a value that can't convert, such as text in an Int
                    ' column, fails at execution and is wrapped below.
                    scCommand.Parameters.Add("@BinID", SqlDbType.Int).Value = drRow.Item("BinID")
                    scCommand.Parameters.Add("@BinSheetID", SqlDbType.Int).Value = drRow.Item("BinSheetID")
                    scCommand.Parameters.Add("@BinDate", SqlDbType.DateTime2).Value = drRow.Item("BinDate")
                    scCommand.Parameters.Add("@BinTime", SqlDbType.DateTime2).Value = drRow.Item("BinTime")
                    scCommand.Parameters.Add("@BinDestinationID", SqlDbType.Int).Value = drRow.Item("BinDestinationID")
                    scCommand.Parameters.Add("@BinBoatID", SqlDbType.Int).Value = drRow.Item("BinBoatID")
                    scCommand.Parameters.Add("@BinFishSpeciesID", SqlDbType.Int).Value = drRow.Item("BinFishSpeciesID")
                    scCommand.Parameters.Add("@BinProductID", SqlDbType.Int).Value = drRow.Item("BinProductID")
                    scCommand.Parameters.Add("@BinTotalWeight", SqlDbType.Real).Value = drRow.Item("BinTotalWeight")
                    scCommand.Parameters.Add("@BinTotalCount", SqlDbType.Int).Value = drRow.Item("BinTotalCount")
                    scCommand.Parameters.Add("@BinTemperature", SqlDbType.Real).Value = drRow.Item("BinTemperature")
                    scCommand.Parameters.Add("@BinAccurateWeight", SqlDbType.Real).Value = drRow.Item("BinAccurateWeight")
                    scCommand.Parameters.Add("@BinMix", SqlDbType.Bit).Value = drRow.Item("BinMix")
                    scCommand.Parameters.Add("@BinSplit", SqlDbType.Bit).Value = drRow.Item("BinSplit")
                    ' The text columns are bound as NVarChar with no size, so as in the typed
                    ' overload the length of the row's value sets the parameter size.
                    scCommand.Parameters.Add("@BoxSerialNo", SqlDbType.NVarChar).Value = drRow.Item("BoxSerialNo")
                    scCommand.Parameters.Add("@BinMark", SqlDbType.Bit).Value = drRow.Item("BinMark")
                    scCommand.Parameters.Add("@BinGradeMaxWeight", SqlDbType.Real).Value = drRow.Item("BinGradeMaxWeight")
                    scCommand.Parameters.Add("@BinGradeMinWeight", SqlDbType.Real).Value = drRow.Item("BinGradeMinWeight")
                    scCommand.Parameters.Add("@BinGraderBay", SqlDbType.Int).Value = drRow.Item("BinGraderBay")
                    scCommand.Parameters.Add("@BinPalletID", SqlDbType.Int).Value = drRow.Item("BinPalletID")
                    scCommand.Parameters.Add("@BinPalletIDPart", SqlDbType.NVarChar).Value = drRow.Item("BinPalletIDPart")
                    scCommand.Parameters.Add("@BinNote", SqlDbType.NVarChar).Value = drRow.Item("BinNote")
                    scCommand.Parameters.Add("@BinNewWeight", SqlDbType.NVarChar).Value = drRow.Item("BinNewWeight")
                    ' As in the typed overload, the affected-row count is ignored, so a BinID that
                    ' matches nothing completes silently.
                    scCommand.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using
        Catch myException As Threading.ThreadAbortException
            ' ThreadAbortException is let through unwrapped here too, so every overload behaves
            ' the same way for an abort.
            Throw
        Catch myException As Exception
            Throw New ApplicationException("clsDbtblBin.Update: Error updating record in table ""tblBin"": " & myException.Message, myException)
        End Try
    End Sub

    Friend Shared Sub Update(ByVal intBinID As Integer, ByVal ParamArray aspParams() As SqlClient.SqlParameter)
        Dim strSQL As String
        ' Holds one assignment fragment per parameter, in the order the caller passed them. That
        ' order becomes the order of the SET clause.
        Dim colParameterNames As New Collections.Generic.List(Of String)

        Try
            For Each spParam As SqlClient.SqlParameter In aspParams
                ' This check runs inside the Try, so its ApplicationException is caught by the
                ' generic Catch and wrapped again. A parameter named BinNote therefore surfaces as
                ' clsDbtblBin.Update: Error updating record in table "tblBin": Parameter name
                ' missing leading '@'. Parameter: BinNote. No connection is opened when the check
                ' fails.
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The column name comes straight from the parameter name and is placed inside
                ' brackets, so a name must match a tblBin column exactly or the server reports an
                ' invalid column. TrimStart removes every leading @, not just the first one.
                colParameterNames.Add("[" & spParam.ParameterName.TrimStart(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next

            ' String.Join puts ", " between fragments and none after the last one, so a single
            ' parameter yields SET [BinNote] = @BinNote with no trailing comma.
            strSQL = "UPDATE [tblBin] SET " & String.Join(", ", colParameterNames.ToArray) & " WHERE [BinID] = @BinID"

            ' As in the first overload, a connection is opened for this call only and released by
            ' Using.
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' The key is added before the caller's parameters. SqlClient matches
                    ' parameters by name, so this order has no effect on binding.
                    scCommand.Parameters.Add("@BinID", SqlDbType.Int).Value = intBinID
                    ' AddRange attaches the caller's own SqlParameter instances rather than
                    ' copies. Their SqlDbType, size and Value are used exactly as the caller set
                    ' them, and a null column needs DBNull.Value rather than Nothing. A
                    ' SqlParameter can belong to only one parameter collection at a time, so the
                    ' same instances can't be added to another command while this one still holds
                    ' them.
                    scCommand.Parameters.AddRange(aspParams)

                    ' The row count is discarded here as well, so a non-matching BinID is not
                    ' reported.
                    scCommand.ExecuteNonQuery()
                End Using

                scConnection.Close()
            End Using
        Catch myException As Threading.ThreadAbortException
            Throw
        Catch myException As Exception
            ' This catches both database errors and the missing-@ check above, giving callers a
            ' single exception type for every non-abort failure of this overload.
            Throw New ApplicationException("clsDbtblBin.Update: Error updating record in table ""tblBin"": " & myException.Message, myException)
        End Try
    End Sub

    ''' <summary>
    ''' Does the same full-column update as the first overload, but on scConnection, which the
    ''' caller supplies. This method never opens or closes it, so the connection must already be
    ''' open, and it stays open afterwards. That lets several updates share one connection that the
    ''' caller manages.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection,
                             ByVal intBinID As Integer,
                             ByVal intBinSheetID As Integer?,
                             ByVal dtBinDate As Date?,
                             ByVal dtBinTime As Date?,
                             ByVal intBinDestinationID As Integer?,
                             ByVal intBinBoatID As Integer?,
                             ByVal intBinFishSpeciesID As Integer?,
                             ByVal intBinProductID As Integer?,
                             ByVal sngBinTotalWeight As Single?,
                             ByVal intBinTotalCount As Integer?,
                             ByVal sngBinTemperature As Single?,
                             ByVal sngBinAccurateWeight As Single?,
                             ByVal blnBinMix As Boolean?,
                             ByVal blnBinSplit As Boolean?,
                             ByVal strBoxSerialNo As String,
                             ByVal blnBinMark As Boolean?,
                             ByVal sngBinGradeMaxWeight As Single?,
                             ByVal sngBinGradeMinWeight As Single?,
                             ByVal intBinGraderBay As Integer?,
                             ByVal intBinPalletID As Integer?,
                             ByVal strBinPalletIDPart As String,
                             ByVal strBinNote As String,
                             ByVal strBinNewWeight As String)
        ' Here the Try guards only the command, because the connection's lifetime belongs to the
        ' caller.
        Try
            ' The statement text is identical to the first overload's, so a column change has to
            ' be made in all three full-update statements at once.
            Const strSQL As String = "UPDATE [tblBin] SET [BinSheetID] = @BinSheetID, [BinDate] = @BinDate, [BinTime] = @BinTime, [BinDestinationID] = @BinDestinationID, [BinBoatID] = @BinBoatID, [BinFishSpeciesID] = @BinFishSpeciesID, [BinProductID] = @BinProductID, [BinTotalWeight] = @BinTotalWeight, [BinTotalCount] = @BinTotalCount, [BinTemperature] = @BinTemperature, [BinAccurateWeight] = @BinAccurateWeight, [BinMix] = @BinMix, [BinSplit] = @BinSplit, [BoxSerialNo] = @BoxSerialNo, [BinMark] = @BinMark, [BinGradeMaxWeight] = @BinGradeMaxWeight, [BinGradeMinWeight] = @BinGradeMinWeight, [BinGraderBay] = @BinGraderBay, [BinPalletID] = @BinPalletID, [BinPalletIDPart] = @BinPalletIDPart, [BinNote] = @BinNote, [BinNewWeight] = @BinNewWeight WHERE [BinID] = @BinID"
            ' Only the command is disposed at the end of this block. No Using wraps scConnection,
            ' so an exception leaves the caller's connection as it was.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                ' The key is always bound as a non-null Int, as in the first overload.
                scCommand.Parameters.Add("@BinID", SqlDbType.Int).Value = intBinID
                ' The Nothing-to-DBNull mapping is the same as in the first overload: without it
                ' SqlClient would treat the parameter as missing and fail the command.
                If intBinSheetID Is Nothing Then
                    scCommand.Parameters.Add("@BinSheetID", SqlDbType.Int).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@BinSheetID", SqlDbType.Int).Value = intBinSheetID
                End If
                If dtBinDate Is Nothing Then
                    scCommand.Parameters.Add("@BinDate", SqlDbType.DateTime2).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@BinDate", SqlDbType.DateTime2).Value = dtBinDate
                End If
                If dtBinTime Is Nothing Then
                    scCommand.Parameters.Add("@BinTime", SqlDbType.DateTime2).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@BinTime", SqlDbType.DateTime2).Value = dtBinTime
                End If
                If intBinDestinationID Is Nothing Then
                    scCommand.Parameters.Add("@BinDestinationID", SqlDbType.Int).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@BinDestinationID", SqlDbType.Int).Value = intBinDestinationID
                End If
                If intBinBoatID Is Nothing Then
                    scCommand.Parameters.Add("@BinBoatID", SqlDbType.Int).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@BinBoatID", SqlDbType.Int).Value = intBinBoatID
                End If
                If intBinFishSpeciesID Is Nothing Then
                    scCommand.Parameters.Add("@BinFishSpeciesID", SqlDbType.Int).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@BinFishSpeciesID", SqlDbType.Int).Value = intBinFishSpeciesID
                End If
                If intBinProductID Is Nothing Then
                    scCommand.Parameters.Add("@BinProductID", SqlDbType.Int).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@BinProductID", SqlDbType.Int).Value = intBinProductID
                End If
                If sngBinTotalWeight Is Nothing Then
                    scCommand.Parameters.Add("@BinTotalWeight", SqlDbType.Real).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@BinTotalWeight", SqlDbType.Real).Value = sngBinTotalWeight
                End If
                If intBinTotalCount Is Nothing Then
                    scCommand.Parameters.Add("@BinTotalCount", SqlDbType.Int).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@BinTotalCount", SqlDbType.Int).Value = intBinTotalCount
                End If
                If sngBinTemperature Is Nothing Then
                    scCommand.Parameters.Add("@BinTemperature", SqlDbType.Real).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@BinTemperature", SqlDbType.Real).Value = sngBinTemperature
                End If
                If sngBinAccurateWeight Is Nothing Then
                    scCommand.Parameters.Add("@BinAccurateWeight", SqlDbType.Real).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@BinAccurateWeight", SqlDbType.Real).Value = sngBinAccurateWeight
                End If
                If blnBinMix Is Nothing Then
                    scCommand.Parameters.Add("@BinMix", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@BinMix", SqlDbType.Bit).Value = blnBinMix
                End If
                If blnBinSplit Is Nothing Then
                    scCommand.Parameters.Add("@BinSplit", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@BinSplit", SqlDbType.Bit).Value = blnBinSplit
                End If
                ' String arguments become NULL only when Nothing. Any other string, including a
                ' zero-length one, is stored as given.
                If strBoxSerialNo Is Nothing Then
                    scCommand.Parameters.Add("@BoxSerialNo", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@BoxSerialNo", SqlDbType.NVarChar).Value = strBoxSerialNo
                End If
                If blnBinMark Is Nothing Then
                    scCommand.Parameters.Add("@BinMark", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@BinMark", SqlDbType.Bit).Value = blnBinMark
                End If
                If sngBinGradeMaxWeight Is Nothing Then
                    scCommand.Parameters.Add("@BinGradeMaxWeight", SqlDbType.Real).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@BinGradeMaxWeight", SqlDbType.Real).Value = sngBinGradeMaxWeight
                End If
                If sngBinGradeMinWeight Is Nothing Then
                    scCommand.Parameters.Add("@BinGradeMinWeight", SqlDbType.Real).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@BinGradeMinWeight", SqlDbType.Real).Value = sngBinGradeMinWeight
                End If
                If intBinGraderBay Is Nothing Then
                    scCommand.Parameters.Add("@BinGraderBay", SqlDbType.Int).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@BinGraderBay", SqlDbType.Int).Value = intBinGraderBay
                End If
                If intBinPalletID Is Nothing Then
                    scCommand.Parameters.Add("@BinPalletID", SqlDbType.Int).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@BinPalletID", SqlDbType.Int).Value = intBinPalletID
                End If
                If strBinPalletIDPart Is Nothing Then
                    scCommand.Parameters.Add("@BinPalletIDPart", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@BinPalletIDPart", SqlDbType.NVarChar).Value = strBinPalletIDPart
                End If
                If strBinNote Is Nothing Then
                    scCommand.Parameters.Add("@BinNote", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@BinNote", SqlDbType.NVarChar).Value = strBinNote
                End If
                ' BinNewWeight is the last parameter added and matches the last assignment in the
                ' statement. Names, not positions, link them, so this order is only for
                ' readability.
                If strBinNewWeight Is Nothing Then
                    scCommand.Parameters.Add("@BinNewWeight", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@BinNewWeight", SqlDbType.NVarChar).Value = strBinNewWeight
                End If
                ' Runs on the caller's connection. If that connection is closed, this call throws
                ' and the error is wrapped below. The affected-row count is not returned.
                scCommand.ExecuteNonQuery()
            End Using
        Catch myException As Threading.ThreadAbortException
            ' The abort is rethrown unwrapped, as in the other overloads.
            Throw
        Catch myException As Exception
            ' The caller's connection is left open after a failure. The original error, such as a
            ' closed-connection or SQL error, stays reachable through InnerException.
            Throw New ApplicationException("clsDbtblBin.Update: Error updating record in table ""tblBin"": " & myException.Message, myException)
        End Try
    End Sub

#End Region

End Class
