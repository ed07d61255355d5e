' Reads and deletes rows of tblBin through ADO.NET, working either on a connection and transaction
' the caller supplies or on a fresh connection built from g_strConnectionString. Every Fill
' variant selects the same fixed column list into a DataSet table named "tblBin". The variants
' differ only in filtering (none, by BinID, equality on parameter-named columns, or LIKE for
' string values) and in ordering (default [BinID] or a caller sort checked against
' g_strOrderByPattern). The Param functions build typed SqlParameters whose names, minus the '@',
' double as column names, so their output feeds straight into the parameter-driven Fill, FillSort,
' FillLike and Delete overloads. Each method rethrows ThreadAbortException unchanged and wraps any
' other failure in an ApplicationException that keeps the original as its inner exception.
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions


Partial Friend NotInheritable Class clsDbtblBin
    ''' <summary>
    ''' Loads the rows whose BinID equals intBinID, sorted, with no transaction on the command; the
    ''' adapter opens and closes scConnection itself when it is passed in closed.
    ''' </summary>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlConnection, intBinID As Integer)
        Try
            ' ORDER BY cannot be parameterised, so the text is concatenated into the SQL; a
            ' Nothing value skips the check, but any other value, even an empty string, must match
            ' g_strOrderByPattern first.
            If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, g_strOrderByPattern) Then Throw New ApplicationException("Invalid sort order: " + strOrderBy)
            ' Empty or whitespace-only sort text falls back to [BinID], so an ORDER BY clause is
            ' always present and never dangles with nothing after it.
            Dim strSQL As String = "SELECT [BinID], [BinSheetID], [BinDate], [BinTime], [BinDestinationID], [BinBoatID], [BinFishSpeciesID], [BinProductID], [BinTotalWeight], [BinTotalCount], [BinTemperature], [BinAccurateWeight], [BinMix], [BinSplit], [BoxSerialNo], [BinMark], [BinGradeMaxWeight], [BinGradeMinWeight], [BinGraderBay], [BinPalletID], [BinPalletIDPart], [BinNote], [BinNewWeight], [SSMA_TimeStamp] FROM [tblBin] WHERE [BinID] = @BinID ORDER BY " + If(String.IsNullOrWhiteSpace(strOrderBy), "[BinID]", strOrderBy)

            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' AddWithValue infers the SQL type from the Integer argument, giving an int
                ' parameter that matches the @BinID placeholder in the WHERE clause.
                scCommand.Parameters.AddWithValue("@BinID", intBinID)

                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    ' Fill adds the result rows to the "tblBin" table of dsDataSet, creating it if
                    ' absent; repeated calls append rows unless the table has a primary key, in
                    ' which case rows with matching keys are refreshed.
                    sdaDataAdapter.Fill(dsDataSet, "tblBin")
                End Using
            End Using
        Catch exError As System.Threading.ThreadAbortException
            ' Rethrown as-is so a thread abort is not disguised as a data error by the general
            ' handler below.
            Throw
        Catch exError As Exception
            ' Wraps every other failure, including the invalid-sort exception thrown above, with
            ' the table name while keeping the original exception as InnerException.
            Throw New ApplicationException("clsDbtblBin.Fill: Error retrieving data from table ""tblBin"": " + exError.Message, exError)
        End Try
    End Sub
    ''' <summary>
    ''' Loads every row of tblBin, unfiltered and unordered, inside stTransaction, which must belong
    ''' to scConnection.
    ''' </summary>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction)
        Try
            Dim strSQL As String = "SELECT [BinID], [BinSheetID], [BinDate], [BinTime], [BinDestinationID], [BinBoatID], [BinFishSpeciesID], [BinProductID], [BinTotalWeight], [BinTotalCount], [BinTemperature], [BinAccurateWeight], [BinMix], [BinSplit], [BoxSerialNo], [BinMark], [BinGradeMaxWeight], [BinGradeMinWeight], [BinGraderBay], [BinPalletID], [BinPalletIDPart], [BinNote], [BinNewWeight], [SSMA_TimeStamp] FROM [tblBin]"

            ' The transaction must be given to the command because SqlClient refuses to run a
            ' command on a connection that has a pending local transaction unless the command is
            ' enlisted in it.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    sdaDataAdapter.Fill(dsDataSet, "tblBin")
                End Using
            End Using
        Catch exError As System.Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clsDbtblBin.Fill: Error retrieving data from table ""tblBin"": " + exError.Message, exError)
        End Try
    End Sub
    ''' <summary>
    ''' Same as the BinID FillSort but returns all rows and runs inside stTransaction.
    ''' </summary>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction)
        Try
            If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, g_strOrderByPattern) Then Throw New ApplicationException("Invalid sort order: " + strOrderBy)
            Dim strSQL As String = "SELECT [BinID], [BinSheetID], [BinDate], [BinTime], [BinDestinationID], [BinBoatID], [BinFishSpeciesID], [BinProductID], [BinTotalWeight], [BinTotalCount], [BinTemperature], [BinAccurateWeight], [BinMix], [BinSplit], [BoxSerialNo], [BinMark], [BinGradeMaxWeight], [BinGradeMinWeight], [BinGraderBay], [BinPalletID], [BinPalletIDPart], [BinNote], [BinNewWeight], [SSMA_TimeStamp] FROM [tblBin] ORDER BY " + If(String.IsNullOrWhiteSpace(strOrderBy), "[BinID]", strOrderBy)

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    sdaDataAdapter.Fill(dsDataSet, "tblBin")
                End Using
            End Using
        Catch exError As System.Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clsDbtblBin.Fill: Error retrieving data from table ""tblBin"": " + exError.Message, exError)
        End Try
    End Sub
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ParamArray aspParams As SqlParameter())
        Try
            Dim lstrWhere As New List(Of String)
            Dim strSQL As String = "SELECT [BinID], [BinSheetID], [BinDate], [BinTime], [BinDestinationID], [BinBoatID], [BinFishSpeciesID], [BinProductID], [BinTotalWeight], [BinTotalCount], [BinTemperature], [BinAccurateWeight], [BinMix], [BinSplit], [BoxSerialNo], [BinMark], [BinGradeMaxWeight], [BinGradeMinWeight], [BinGraderBay], [BinPalletID], [BinPalletIDPart], [BinNote], [BinNewWeight], [SSMA_TimeStamp] FROM [tblBin]"
            For Each spParam As SqlParameter In aspParams
                ' The parameter name is used both as the placeholder and, stripped, as the column
                ' name, so a name without '@' is rejected before any SQL text is built.
                If Not spParam.ParameterName.StartsWith("@"c) Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                ' Trim removes '@' from both ends, turning "@BinSheetID" into the column
                ' "[BinSheetID]"; the name must therefore match a tblBin column exactly or the
                ' server rejects the query.
                lstrWhere.Add("[" + spParam.ParameterName.Trim("@"c) + "] = " + spParam.ParameterName)
            Next
            ' With no parameters no WHERE is added and every row is loaded; several parameters are
            ' combined with AND, never OR.
            If lstrWhere.Count > 0 Then strSQL += " WHERE " + Join(lstrWhere.ToArray, " AND ")

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' The same parameter objects that produced the WHERE text are attached, so
                ' placeholder names and values cannot drift apart; a DBNull value yields "= NULL",
                ' which under default ANSI NULL handling matches no rows.
                scCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    sdaDataAdapter.Fill(dsDataSet, "tblBin")
                End Using
            End Using
        Catch exError As System.Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clsDbtblBin.Fill: Error retrieving data from table ""tblBin"": " + exError.Message, exError)
        End Try
    End Sub
    ''' <summary>
    ''' Parameter-filtered fill as above, followed by the validated or default ORDER BY.
    ''' </summary>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ParamArray aspParams As SqlParameter())
        Try
            ' Checked before any SQL is built, so a rejected sort never reaches the server.
            If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, g_strOrderByPattern) Then Throw New ApplicationException("Invalid sort order: " + strOrderBy)
            Dim lstrWhere As New List(Of String)
            Dim strSQL As String = "SELECT [BinID], [BinSheetID], [BinDate], [BinTime], [BinDestinationID], [BinBoatID], [BinFishSpeciesID], [BinProductID], [BinTotalWeight], [BinTotalCount], [BinTemperature], [BinAccurateWeight], [BinMix], [BinSplit], [BoxSerialNo], [BinMark], [BinGradeMaxWeight], [BinGradeMinWeight], [BinGraderBay], [BinPalletID], [BinPalletIDPart], [BinNote], [BinNewWeight], [SSMA_TimeStamp] FROM [tblBin]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@"c) Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                lstrWhere.Add("[" + spParam.ParameterName.Trim("@"c) + "] = " + spParam.ParameterName)
            Next
            If lstrWhere.Count > 0 Then strSQL += " WHERE " + Join(lstrWhere.ToArray, " AND ")
            ' ORDER BY is appended after the optional WHERE, since SQL requires that order of
            ' clauses.
            strSQL += " ORDER BY " + If(String.IsNullOrWhiteSpace(strOrderBy), "[BinID]", strOrderBy)

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    sdaDataAdapter.Fill(dsDataSet, "tblBin")
                End Using
            End Using
        Catch exError As System.Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clsDbtblBin.Fill: Error retrieving data from table ""tblBin"": " + exError.Message, exError)
        End Try
    End Sub
    Friend Shared Sub FillLike(ByVal dsDataSet As DataSet, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ParamArray aspParams As SqlParameter())
        Try
            Dim lstrWhere As New List(Of String)
            Dim strSQL As String = "SELECT [BinID], [BinSheetID], [BinDate], [BinTime], [BinDestinationID], [BinBoatID], [BinFishSpeciesID], [BinProductID], [BinTotalWeight], [BinTotalCount], [BinTemperature], [BinAccurateWeight], [BinMix], [BinSplit], [BoxSerialNo], [BinMark], [BinGradeMaxWeight], [BinGradeMinWeight], [BinGraderBay], [BinPalletID], [BinPalletIDPart], [BinNote], [BinNewWeight], [SSMA_TimeStamp] FROM [tblBin]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@"c) Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                ' The choice rests on the runtime type of Value, not on SqlDbType; a DBNull or
                ' numeric value, such as ParamBinBoatID(7), still gets "=".
                If TypeOf spParam.Value Is String Then
                    lstrWhere.Add("[" + spParam.ParameterName.Trim("@"c) + "] LIKE " + spParam.ParameterName)
                Else
                    lstrWhere.Add("[" + spParam.ParameterName.Trim("@"c) + "] = " + spParam.ParameterName)
                End If
            Next
            If lstrWhere.Count > 0 Then strSQL += " WHERE " + Join(lstrWhere.ToArray, " AND ")

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    sdaDataAdapter.Fill(dsDataSet, "tblBin")
                End Using
            End Using
        Catch exError As System.Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clsDbtblBin.Fill: Error retrieving data from table ""tblBin"": " + exError.Message, exError)
        End Try
    End Sub
    ''' <summary>
    ''' Combines FillLike's LIKE-or-equals filtering with FillSort's validated ORDER BY, defaulting
    ''' to [BinID].
    ''' </summary>
    Friend Shared Sub FillLikeSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ParamArray aspParams As SqlParameter())
        Try
            ' Validated first, so a bad sort fails before the WHERE list is assembled.
            If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, g_strOrderByPattern) Then Throw New ApplicationException("Invalid sort order: " + strOrderBy)
            Dim lstrWhere As New List(Of String)
            Dim strSQL As String = "SELECT [BinID], [BinSheetID], [BinDate], [BinTime], [BinDestinationID], [BinBoatID], [BinFishSpeciesID], [BinProductID], [BinTotalWeight], [BinTotalCount], [BinTemperature], [BinAccurateWeight], [BinMix], [BinSplit], [BoxSerialNo], [BinMark], [BinGradeMaxWeight], [BinGradeMinWeight], [BinGraderBay], [BinPalletID], [BinPalletIDPart], [BinNote], [BinNewWeight], [SSMA_TimeStamp] FROM [tblBin]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@"c) Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    lstrWhere.Add("[" + spParam.ParameterName.Trim("@"c) + "] LIKE " + spParam.ParameterName)
                Else
                    lstrWhere.Add("[" + spParam.ParameterName.Trim("@"c) + "] = " + spParam.ParameterName)
                End If
            Next
            If lstrWhere.Count > 0 Then strSQL += " WHERE " + Join(lstrWhere.ToArray, " AND ")
            ' Appended after the WHERE text, or straight after FROM when no parameters are given.
            strSQL += " ORDER BY " + If(String.IsNullOrWhiteSpace(strOrderBy), "[BinID]", strOrderBy)

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    sdaDataAdapter.Fill(dsDataSet, "tblBin")
                End Using
            End Using
        Catch exError As System.Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clsDbtblBin.Fill: Error retrieving data from table ""tblBin"": " + exError.Message, exError)
        End Try
    End Sub
    ''' <summary>
    ''' Loads the rows with the given BinID inside stTransaction; there is no ORDER BY, so row order
    ''' is whatever the server returns.
    ''' </summary>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal intBinID As Integer)
        Try
            Dim strSQL As String = "SELECT [BinID], [BinSheetID], [BinDate], [BinTime], [BinDestinationID], [BinBoatID], [BinFishSpeciesID], [BinProductID], [BinTotalWeight], [BinTotalCount], [BinTemperature], [BinAccurateWeight], [BinMix], [BinSplit], [BoxSerialNo], [BinMark], [BinGradeMaxWeight], [BinGradeMinWeight], [BinGraderBay], [BinPalletID], [BinPalletIDPart], [BinNote], [BinNewWeight], [SSMA_TimeStamp] FROM [tblBin] WHERE [BinID] = @BinID"

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@BinID", intBinID)

                Using sdaDataAdapter As New SqlDataAdapter(scCommand)
                    sdaDataAdapter.Fill(dsDataSet, "tblBin")
                End Using
            End Using
        Catch exError As System.Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clsDbtblBin.Fill: Error retrieving data from table ""tblBin"": " + exError.Message, exError)
        End Try
    End Sub
    ''' <summary>
    ''' Deletes by BinID on a connection of its own, so it takes part in no caller transaction and
    ''' commits on its own.
    ''' </summary>
    Friend Shared Sub Delete(ByVal intBinID As Integer)
        Try
            Dim strSQL As String = "DELETE FROM [tblBin] WHERE [BinID] = @BinID"

            ' A command needs an open connection, so it is opened explicitly; the Using block
            ' still closes it when ExecuteNonQuery throws and Close is skipped.
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddWithValue("@BinID", intBinID)
                    ' The affected-row count is discarded, so deleting a BinID that does not exist
                    ' finishes without error.
                    scCommand.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using
        Catch exError As System.Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clsDbtblBin.Delete: Error deleting data from table ""tblBin"": " + exError.Message, exError)
        End Try
    End Sub
    Friend Shared Sub Delete(ParamArray aspParams As SqlParameter())
        Try
            Dim lstrWhere As New List(Of String)
            Dim strSQL As String = "DELETE FROM [tblBin]"

            Using scConnection As New SqlConnection(g_strConnectionString)
                ' The connection is opened before the names are validated, so a bad name throws
                ' with it open and the Using block closes it.
                scConnection.Open()
                For Each spParam As SqlParameter In aspParams
                    If Not spParam.ParameterName.StartsWith("@"c) Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                    lstrWhere.Add("[" + spParam.ParameterName.Trim("@"c) + "] = " + spParam.ParameterName)
                Next
                ' With no parameters the statement stays "DELETE FROM [tblBin]" and removes every
                ' row in the table.
                If lstrWhere.Count > 0 Then strSQL += " WHERE " + Join(lstrWhere.ToArray, " AND ")

                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    scCommand.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using
        Catch exError As System.Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clsDbtblBin.Delete: Error deleting data from table ""tblBin"": " + exError.Message, exError)
        End Try
    End Sub
    ''' <summary>
    ''' Uses the caller's connection, which must already be open, and attaches no transaction; the
    ''' connection is left open for the caller.
    ''' </summary>
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal intBinID As Integer)
        Try
            Dim strSQL As String = "DELETE FROM [tblBin] WHERE [BinID] = @BinID"

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddWithValue("@BinID", intBinID)
                scCommand.ExecuteNonQuery()
            End Using
        Catch exError As System.Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clsDbtblBin.Delete: Error deleting data from table ""tblBin"": " + exError.Message, exError)
        End Try
    End Sub
    ''' <summary>
    ''' Same AND-joined parameter delete, run on the caller's open connection without a transaction;
    ''' an empty parameter list deletes every row.
    ''' </summary>
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ParamArray aspParams As SqlParameter())
        Try
            Dim lstrWhere As New List(Of String)
            Dim strSQL As String = "DELETE FROM [tblBin]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@"c) Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                lstrWhere.Add("[" + spParam.ParameterName.Trim("@"c) + "] = " + spParam.ParameterName)
            Next
            If lstrWhere.Count > 0 Then strSQL += " WHERE " + Join(lstrWhere.ToArray, " AND ")

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                scCommand.ExecuteNonQuery()
            End Using
        Catch exError As System.Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clsDbtblBin.Delete: Error deleting data from table ""tblBin"": " + exError.Message, exError)
        End Try
    End Sub
    ''' <summary>
    ''' Deletes by BinID inside stTransaction, so the removal is only kept if the caller commits.
    ''' </summary>
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal intBinID As Integer)
        Try
            Dim strSQL As String = "DELETE FROM [tblBin] WHERE [BinID] = @BinID"

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@BinID", intBinID)
                scCommand.ExecuteNonQuery()
            End Using
        Catch exError As System.Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clsDbtblBin.Delete: Error deleting data from table ""tblBin"": " + exError.Message, exError)
        End Try
    End Sub
    ''' <summary>
    ''' Parameter-driven delete inside stTransaction; the caller decides whether it is committed or
    ''' rolled back.
    ''' </summary>
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ParamArray aspParams As SqlParameter())
        Try
            Dim lstrWhere As New List(Of String)
            Dim strSQL As String = "DELETE FROM [tblBin]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@"c) Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                lstrWhere.Add("[" + spParam.ParameterName.Trim("@"c) + "] = " + spParam.ParameterName)
            Next
            If lstrWhere.Count > 0 Then strSQL += " WHERE " + Join(lstrWhere.ToArray, " AND ")

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                scCommand.ExecuteNonQuery()
            End Using
        Catch exError As System.Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException("clsDbtblBin.Delete: Error deleting data from table ""tblBin"": " + exError.Message, exError)
        End Try
    End Sub
    ''' <summary>
    ''' BinID is the only parameter built from a non-nullable value, so it never carries DBNull.
    ''' </summary>
    Friend Shared Function ParamBinID(ByVal intBinID As Integer) As SqlParameter
        Dim spParam As New SqlParameter
        spParam.ParameterName = "@BinID"
        spParam.SqlDbType = SqlDbType.Int
        spParam.Value = intBinID
        Return spParam
    End Function
    ''' <summary>
    ''' Maps a missing value to DBNull.Value, because a parameter whose Value is Nothing is treated
    ''' as not supplied rather than as SQL NULL.
    ''' </summary>
    Friend Shared Function ParamBinSheetID(ByVal intBinSheetID As Integer?) As SqlParameter
        Dim spParam As New SqlParameter With {.ParameterName = "@BinSheetID", .SqlDbType = SqlDbType.Int}
        If Not intBinSheetID.HasValue Then
            spParam.Value = DBNull.Value
        Else
            spParam.Value = intBinSheetID
        End If
        Return spParam
    End Function
    Friend Shared Function ParamBinDate(ByVal dtBinDate As Date?) As SqlParameter
        ' DateTime2 is used so the full range and precision of a .NET Date is sent without the
        ' narrower limits of the older datetime type.
        Dim spParam As New SqlParameter With {.ParameterName = "@BinDate", .SqlDbType = SqlDbType.DateTime2}
        If Not dtBinDate.HasValue Then
            spParam.Value = DBNull.Value
        Else
            spParam.Value = dtBinDate
        End If
        Return spParam
    End Function
    Friend Shared Function ParamBinTime(ByVal dtBinTime As Date?) As SqlParameter
        ' The time is sent as a complete DateTime2 value, so its date part goes to the server
        ' along with the time.
        Dim spParam As New SqlParameter With {.ParameterName = "@BinTime", .SqlDbType = SqlDbType.DateTime2}
        If Not dtBinTime.HasValue Then
            spParam.Value = DBNull.Value
        Else
            spParam.Value = dtBinTime
        End If
        Return spParam
    End Function
    Friend Shared Function ParamBinDestinationID(ByVal intBinDestinationID As Integer?) As SqlParameter
        Dim spParam As New SqlParameter With {.ParameterName = "@BinDestinationID", .SqlDbType = SqlDbType.Int}
        If Not intBinDestinationID.HasValue Then
            spParam.Value = DBNull.Value
        Else
            spParam.Value = intBinDestinationID
        End If
        Return spParam
    End Function
    Friend Shared Function ParamBinBoatID(ByVal intBinBoatID As Integer?) As SqlParameter
        Dim spParam As New SqlParameter With {.ParameterName = "@BinBoatID", .SqlDbType = SqlDbType.Int}
        If Not intBinBoatID.HasValue Then
            spParam.Value = DBNull.Value
        Else
            spParam.Value = intBinBoatID
        End If
        Return spParam
    End Function
    Friend Shared Function ParamBinFishSpeciesID(ByVal intBinFishSpeciesID As Integer?) As SqlParameter
        Dim spParam As New SqlParameter With {.ParameterName = "@BinFishSpeciesID", .SqlDbType = SqlDbType.Int}
        If Not intBinFishSpeciesID.HasValue Then
            spParam.Value = DBNull.Value
        Else
            spParam.Value = intBinFishSpeciesID
        End If
        Return spParam
    End Function
    Friend Shared Function ParamBinProductID(ByVal intBinProductID As Integer?) As SqlParameter
        Dim spParam As New SqlParameter With {.ParameterName = "@BinProductID", .SqlDbType = SqlDbType.Int}
        If Not intBinProductID.HasValue Then
            spParam.Value = DBNull.Value
        Else
            spParam.Value = intBinProductID
        End If
        Return spParam
    End Function
    Friend Shared Function ParamBinTotalWeight(ByVal sngBinTotalWeight As Single?) As SqlParameter
        ' Real is SQL Server's 4-byte float, which matches Single; values are passed as they are,
        ' with no rounding step.
        Dim spParam As New SqlParameter With {.ParameterName = "@BinTotalWeight", .SqlDbType = SqlDbType.Real}
        If Not sngBinTotalWeight.HasValue Then
            spParam.Value = DBNull.Value
        Else
            spParam.Value = sngBinTotalWeight
        End If
        Return spParam
    End Function
    Friend Shared Function ParamBinTotalCount(ByVal intBinTotalCount As Integer?) As SqlParameter
        Dim spParam As New SqlParameter With {.ParameterName = "@BinTotalCount", .SqlDbType = SqlDbType.Int}
        If Not intBinTotalCount.HasValue Then
            spParam.Value = DBNull.Value
        Else
            spParam.Value = intBinTotalCount
        End If
        Return spParam
    End Function
    Friend Shared Function ParamBinTemperature(ByVal sngBinTemperature As Single?) As SqlParameter
        ' Same nullable Real mapping as the total weight, so an absent temperature becomes
        ' DBNull.Value.
        Dim spParam As New SqlParameter With {.ParameterName = "@BinTemperature", .SqlDbType = SqlDbType.Real}
        If Not sngBinTemperature.HasValue Then
            spParam.Value = DBNull.Value
        Else
            spParam.Value = sngBinTemperature
        End If
        Return spParam
    End Function
    Friend Shared Function ParamBinAccurateWeight(ByVal sngBinAccurateWeight As Single?) As SqlParameter
        ' Same nullable Real mapping, so a missing accurate weight goes to the server as NULL
        ' instead of zero.
        Dim spParam As New SqlParameter With {.ParameterName = "@BinAccurateWeight", .SqlDbType = SqlDbType.Real}
        If Not sngBinAccurateWeight.HasValue Then
            spParam.Value = DBNull.Value
        Else
            spParam.Value = sngBinAccurateWeight
        End If
        Return spParam
    End Function
    Friend Shared Function ParamBinMix(ByVal blnBinMix As Boolean?) As SqlParameter
        ' Bit carries True as 1 and False as 0, and a missing value becomes DBNull so the three
        ' states stay distinct.
        Dim spParam As New SqlParameter With {.ParameterName = "@BinMix", .SqlDbType = SqlDbType.Bit}
        If Not blnBinMix.HasValue Then
            spParam.Value = DBNull.Value
        Else
            spParam.Value = blnBinMix
        End If
        Return spParam
    End Function
End Class
