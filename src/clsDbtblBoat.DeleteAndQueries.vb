Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDbtblBoat

    ''' <summary>
    ''' Deletes the tblBoat row whose BoatID equals intBoatID on a connection opened here and
    ''' released by the Using block. ExecuteNonQuery's affected-row count is discarded, so an ID
    ''' with no matching row completes silently.
    ''' </summary>
    Friend Shared Sub Delete(ByVal intBoatID As Integer)
        Try
            Dim strSQL As String = "DELETE FROM [tblBoat] WHERE [BoatID] = @BoatID"
            Using scConnection As New SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' AddWithValue infers the SQL type from the Integer argument, so @BoatID is
                    ' sent as int.
                    scCommand.Parameters.AddWithValue("@BoatID", intBoatID)
                    scCommand.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using
        Catch taex As System.Threading.ThreadAbortException
            ' ThreadAbortException is rethrown unchanged, ahead of the general handler, so a
            ' thread abort is not wrapped into an ApplicationException.
            Throw
        Catch ex As Exception
            ' Every other failure, including a failed Open, is wrapped with the method and table
            ' names prepended to the original message. The original exception stays available as
            ' InnerException.
            Throw New ApplicationException("clsDbtblBoat.Delete: Error deleting data from table ""tblBoat"": " & ex.Message, ex)
        End Try
    End Sub

    Friend Shared Sub Delete(ByVal ParamArray aspParams As SqlParameter())
        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim lstWhere As New List(Of String)
            strSQL = "DELETE FROM [tblBoat]"
            Using scConnection As New SqlConnection(mdlDeclaration.g_strConnectionString)
                ' The connection is opened before the names are checked, so a bad name still costs
                ' an open and close.
                scConnection.Open()
                For Each spParam In aspParams
                    ' This exception is thrown inside the Try, so the Catch below wraps it. The
                    ' caller sees "clsDbtblBoat.Delete: Error deleting data from table "tblBoat":
                    ' Parameter name missing leading '@'. ..." with this exception as
                    ' InnerException.
                    If Not spParam.ParameterName.StartsWith("@") Then
                        Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                    End If
                    ' The column name is the parameter name with '@' trimmed from both ends and
                    ' then bracketed, so "@BoatName" yields "[BoatName] = @BoatName". A parameter
                    ' name must therefore match a tblBoat column exactly. Every comparison is '=',
                    ' so a DBNull value matches no rows under SQL Server's default null
                    ' comparison.
                    lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                Next
                If lstWhere.Count > 0 Then
                    strSQL = strSQL & " WHERE " & Join(lstWhere.ToArray(), " AND ")
                End If
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' AddRange attaches the caller's SqlParameter instances to this command in the
                    ' order given, after the loop above has checked every name.
                    scCommand.Parameters.AddRange(aspParams)
                    scCommand.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using
        Catch taex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblBoat.Delete: Error deleting data from table ""tblBoat"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the same single-row delete on a connection the caller owns. That connection must
    ''' already be open, and it is neither opened nor closed here, so several calls can share it.
    ''' </summary>
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal intBoatID As Integer)
        Try
            Dim strSQL As String = "DELETE FROM [tblBoat] WHERE [BoatID] = @BoatID"
            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddWithValue("@BoatID", intBoatID)
                scCommand.ExecuteNonQuery()
            End Using
        Catch taex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblBoat.Delete: Error deleting data from table ""tblBoat"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the WHERE clause exactly as the ParamArray overload above does, but runs on the
    ''' caller's open connection, which stays open afterwards. An empty parameter list again deletes
    ''' every row.
    ''' </summary>
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams As SqlParameter())
        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim lstWhere As New List(Of String)
            strSQL = "DELETE FROM [tblBoat]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            If lstWhere.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lstWhere.ToArray(), " AND ")
            End If
            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                scCommand.ExecuteNonQuery()
            End Using
        Catch taex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblBoat.Delete: Error deleting data from table ""tblBoat"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the delete on the caller's connection inside the caller's transaction, and SqlCommand
    ''' requires that transaction to belong to that connection. Committing or rolling back is left
    ''' to the caller, so the row is only gone for good once the transaction commits.
    ''' </summary>
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal intBoatID As Integer)
        Try
            Dim strSQL As String = "DELETE FROM [tblBoat] WHERE [BoatID] = @BoatID"
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@BoatID", intBoatID)
                scCommand.ExecuteNonQuery()
            End Using
        Catch taex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblBoat.Delete: Error deleting data from table ""tblBoat"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Transactional form of the dynamic delete: the WHERE clause is built from the parameter names
    ''' as in the other ParamArray overloads, and the command joins stTransaction.
    ''' </summary>
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter())
        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim lstWhere As New List(Of String)
            strSQL = "DELETE FROM [tblBoat]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            If lstWhere.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lstWhere.ToArray(), " AND ")
            End If
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                scCommand.ExecuteNonQuery()
            End Using
        Catch taex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblBoat.Delete: Error deleting data from table ""tblBoat"": " & ex.Message, ex)
        End Try
    End Sub

    Friend Shared Function ParamBoatID(ByVal intBoatID As Integer) As SqlParameter
        Return New SqlParameter() With {.ParameterName = "@BoatID", .SqlDbType = SqlDbType.Int, .Value = intBoatID}
    End Function

    Friend Shared Function ParamBoatName(ByVal strBoatName As String) As SqlParameter
        Dim spParam As New SqlParameter()
        spParam.ParameterName = "@BoatName"
        spParam.SqlDbType = SqlDbType.NVarChar
        ' Nothing becomes DBNull.Value so the parameter carries SQL NULL. An empty string stays an
        ' empty string, which is a distinct value.
        If strBoatName Is Nothing Then
            spParam.Value = DBNull.Value
        Else
            spParam.Value = strBoatName
        End If
        Return spParam
    End Function

    Friend Shared Function LikeParamBoatName(ByVal strBoatName As String) As SqlParameter
        ' Builds a contains-pattern for LIKE. '[' is escaped first, before '%' and '_' are wrapped
        ' in brackets, so the brackets added afterwards are not escaped again. For example, "A_1%"
        ' becomes "%A[_]1[%]%". There is no Nothing check, so Nothing fails in Replace with
        ' NullReferenceException. In the Delete overloads, which compare with '=', the pattern
        ' would be compared as literal text.
        Return New SqlParameter() With {.ParameterName = "@BoatName", .SqlDbType = SqlDbType.NVarChar, .Value = "%" & strBoatName.Replace("[", "[[]").Replace("%", "[%]").Replace("_", "[_]") & "%"}
    End Function

    Friend Shared Function ParamBoatLicenseNo(ByVal strBoatLicenseNo As String) As SqlParameter
        Dim spParam As New SqlParameter()
        spParam.ParameterName = "@BoatLicenseNo"
        spParam.SqlDbType = SqlDbType.NVarChar
        If strBoatLicenseNo Is Nothing Then
            spParam.Value = DBNull.Value
        Else
            spParam.Value = strBoatLicenseNo
        End If
        Return spParam
    End Function

    Friend Shared Function LikeParamBoatLicenseNo(ByVal strBoatLicenseNo As String) As SqlParameter
        ' Applies the same escaping and wrapping as LikeParamBoatName to the license number, under
        ' the name "@BoatLicenseNo".
        Return New SqlParameter() With {.ParameterName = "@BoatLicenseNo", .SqlDbType = SqlDbType.NVarChar, .Value = "%" & strBoatLicenseNo.Replace("[", "[[]").Replace("%", "[%]").Replace("_", "[_]") & "%"}
    End Function

    Friend Shared Function ParamBoatReal(ByVal blnBoatReal As Nullable(Of Boolean)) As SqlParameter
        Dim spParam As New SqlParameter()
        spParam.ParameterName = "@BoatReal"
        spParam.SqlDbType = SqlDbType.Bit
        ' A Nullable without a value becomes DBNull.Value (SQL NULL); True or False is sent as bit
        ' 1 or 0.
        If Not blnBoatReal.HasValue Then
            spParam.Value = DBNull.Value
        Else
            spParam.Value = blnBoatReal
        End If
        Return spParam
    End Function

    Friend Shared Function ParamSSMA_TimeStamp(ByVal abytSSMA_TimeStamp As Byte()) As SqlParameter
        ' The parameter is typed as Timestamp with the byte array as its value. Unlike the other
        ' builders, Nothing is not mapped to DBNull.
        Return New SqlParameter() With {.ParameterName = "@SSMA_TimeStamp", .SqlDbType = SqlDbType.Timestamp, .Value = abytSSMA_TimeStamp}
    End Function

    ''' <summary>
    ''' Returns one row per distinct combination of the selected bin-detail, boat, species,
    ''' destination and sheet columns. The GROUP BY lists every selected column plus SheetID, which
    ''' equals BinSheetID through the join and so adds no split. strHaving is pasted verbatim
    ''' between GROUP BY and ORDER BY. It must therefore be empty or a complete HAVING clause over
    ''' grouped columns, e.g. "HAVING tblBin.BinSheetID = 7".
    ''' </summary>
    Friend Shared Function GetBoat(ByVal strHaving As String) As DataTable
        Dim dtResult As DataTable
        Try
            ' The join matches tblBin.BinID to tblBinDetails.BinDetailsID, so each detail row is
            ' tied to the bin with the same ID. The inner joins drop any row lacking a matching
            ' boat, species, destination or sheet.
            Dim strSQL As String = "SELECT tblBinDetails.BinDetailsID, tblBinDetails.BinDetailsBoatID, tblBoat.BoatName, tblBinDetails.BinDetailsFishSpeciesID, 
                        tblFishSpecies.FishSpeciesCommonName,  tblBin.BinDestinationID, tblDestination.DestinationName, tblBinDetails.BinDetailsBoatCount, 
                        tblBinDetails.BinDetailsBoatWeight, tblBin.BinSheetID, tblSheets.SheetDate, tblBin.BinMix, tblBin.BinDate, 
                        tblBin.BinGradeMaxWeight, tblBin.BinGradeMinWeight, tblFishSpecies.FishSpeciesKg
                        FROM tblFishSpecies 
                        INNER JOIN (tblDestination 
                        INNER JOIN (tblBoat 
                        INNER JOIN ((tblSheets 
                        INNER JOIN tblBin 
                        ON tblSheets.SheetID = tblBin.BinSheetID) 
                        INNER JOIN tblBinDetails 
                        ON tblBin.BinID = tblBinDetails.BinDetailsID) 
                        ON tblBoat.BoatID = tblBinDetails.BinDetailsBoatID) 
                        ON tblDestination.DestinationID = tblBin.BinDestinationID) 
                        ON tblFishSpecies.FishSpeciesID = tblBinDetails.BinDetailsFishSpeciesID
                        GROUP BY tblBinDetails.BinDetailsID, tblBinDetails.BinDetailsBoatID, tblBoat.BoatName, tblBinDetails.BinDetailsFishSpeciesID, 
                        tblFishSpecies.FishSpeciesCommonName, tblBin.BinDestinationID, tblDestination.DestinationName, tblBinDetails.BinDetailsBoatCount, 
                        tblBinDetails.BinDetailsBoatWeight, tblBin.BinSheetID, tblSheets.SheetDate, tblBin.BinMix, tblBin.BinDate, tblBin.BinGradeMaxWeight, tblBin.BinGradeMinWeight, tblFishSpecies.FishSpeciesKg, tblSheets.SheetID " & strHaving & " ORDER BY tblBinDetails.BinDetailsID;"
            Using scConnection As New SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        dtResult = New DataTable()
                        ' Fill creates the columns from the result set and loads every row. An
                        ' empty result gives a table with columns and no rows.
                        sdaAdapter.Fill(dtResult)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Exception
            ' Unlike the Delete methods there is no separate ThreadAbortException handler here, so
            ' every exception type is caught and wrapped.
            Throw New ApplicationException("clsDbtblBoat.GetBoat: Error retrieving data from table ""tblBoat"": " & ex.Message, ex)
        End Try
        ' dtResult is assigned only inside the Try, and any failure throws out of the Catch. This
        ' line is therefore reached only after a successful Fill.
        Return dtResult
    End Function

    Friend Shared Function GetBoatDayByDay(ByVal strHaving As String) As DataTable
        Dim dtResult As DataTable
        Try
            ' strHaving follows the last ON directly, with no GROUP BY, so it must be empty or a
            ' WHERE clause such as "WHERE tblBin.BinSheetID = 7". With no ORDER BY, rows come back
            ' in whatever order SQL Server returns them.
            Dim strSQL As String = "SELECT tblBoat.BoatID, tblBoat.BoatName, tblBinDetails.BinDetailsBoatWeight, tblBin.BinSheetID, 
                    tblBin.BinDate, tblBin.BinDestinationID, tblBin.BinBoatID, tblBinDetails.BinDetailsFishSpeciesID, tblFishSpecies.FishSpeciesCommonName, 
                    tblFishSpecies.FishSpeciesName, tblBinDetails.BinDetailsBoatID, tblBin.BinGradeMaxWeight, tblBin.BinGradeMinWeight, tblFishSpecies.FishSpeciesKg
                    FROM tblFishSpecies 
                    INNER JOIN (tblBoat 
                    INNER JOIN (tblSheets 
                    INNER JOIN (tblBin 
                    INNER JOIN tblBinDetails 
                    ON tblBin.BinID = tblBinDetails.BinDetailsID) 
                    ON tblSheets.SheetID = tblBin.BinSheetID) 
                    ON tblBoat.BoatID = tblBinDetails.BinDetailsBoatID) 
                    ON tblFishSpecies.FishSpeciesID = tblBinDetails.BinDetailsFishSpeciesID " & strHaving
            Using scConnection As New SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        dtResult = New DataTable()
                        sdaAdapter.Fill(dtResult)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblBoat.GetBoatDayByDay: Error retrieving data from table ""tblBoat"": " & ex.Message, ex)
        End Try
        Return dtResult
    End Function

    Friend Shared Function GetBoatCatch(ByVal strWhere As String) As DataTable
        Dim dtResult As DataTable
        Try
            ' strWhere is placed inside "WHERE (...)", so it must be a non-empty condition.
            ' "tblBoat.BoatID = 3" gives "WHERE (tblBoat.BoatID = 3);", while an empty string
            ' leaves "WHERE ()", which SQL Server rejects. Trip lines are joined to trips on both
            ' the boat ID and the sheet ID.
            Dim strSQL As String = "SELECT tblSheets.SheetDate, tblBoatTrip.fldBoatTripBoatID, tblBoatTrip.fldBoatTripMoonPhase, tblBoatTrip.fldBoatTripTemp, 
                    tblBoatTripLine.fldBoatTripLineLAT, tblBoatTripLine.fldBoatTripLineLON, tblBoatTripLine.fldBoatTripLineBaskets, 
                    tblBoatTripLine.fldBoatTripLineDepth, tblBoatTrip.fldBoatTripTemp, tblBoatTrip.fldBoatTripBoatID, tblBoat.BoatName
                    FROM tblSheets 
                    INNER JOIN (tblBoatTrip 
                    INNER JOIN tblBoatTripLine 
                    ON (tblBoatTrip.fldBoatTripBoatID = tblBoatTripLine.fldBoatTripBoatID) AND (tblBoatTrip.fldBoatTripSheetID = tblBoatTripLine.fldBoatTripSheetID)) 
                    ON tblSheets.SheetID = tblBoatTrip.fldBoatTripSheetID
                    INNER JOIN tblBoat 
                    ON tblBoat.BoatID = tblBoatTrip.fldBoatTripBoatID WHERE (" & strWhere & ");"
            Using scConnection As New SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        dtResult = New DataTable()
                        ' fldBoatTripTemp and fldBoatTripBoatID are selected twice. Fill keeps
                        ' both copies and names each repeat with a numeric suffix, such as
                        ' "fldBoatTripTemp1".
                        sdaAdapter.Fill(dtResult)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblBoat.GetBoatCatch: Error retrieving data from table ""tblBoat"": " & ex.Message, ex)
        End Try
        Return dtResult
    End Function

    ''' <summary>
    ''' Builds the same statement text as GetBoatCatch, so both return the same rows for the same
    ''' strWhere; only the error message differs.
    ''' </summary>
    Friend Shared Function GetBoatCatchAll(ByVal strWhere As String) As DataTable
        Dim dtResult As DataTable
        Try
            Dim strSQL As String = "SELECT tblSheets.SheetDate, tblBoatTrip.fldBoatTripBoatID, tblBoatTrip.fldBoatTripMoonPhase, tblBoatTrip.fldBoatTripTemp, 
                    tblBoatTripLine.fldBoatTripLineLAT, tblBoatTripLine.fldBoatTripLineLON, tblBoatTripLine.fldBoatTripLineBaskets, 
                    tblBoatTripLine.fldBoatTripLineDepth, tblBoatTrip.fldBoatTripTemp, tblBoatTrip.fldBoatTripBoatID, tblBoat.BoatName
                    FROM tblSheets 
                    INNER JOIN (tblBoatTrip 
                    INNER JOIN tblBoatTripLine 
                    ON (tblBoatTrip.fldBoatTripBoatID = tblBoatTripLine.fldBoatTripBoatID) AND (tblBoatTrip.fldBoatTripSheetID = tblBoatTripLine.fldBoatTripSheetID)) 
                    ON tblSheets.SheetID = tblBoatTrip.fldBoatTripSheetID
                    INNER JOIN tblBoat 
                    ON tblBoat.BoatID = tblBoatTrip.fldBoatTripBoatID WHERE (" & strWhere & ");"
            Using scConnection As New SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        dtResult = New DataTable()
                        sdaAdapter.Fill(dtResult)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblBoat.GetBoatCatchAll: Error retrieving data from table ""tblBoat"": " & ex.Message, ex)
        End Try
        Return dtResult
    End Function

    Friend Shared Function GetSheetBoatTotals(ByVal intBinSheetID As Integer) As DataTable
        Dim dtResult As DataTable
        Try
            ' Groups by boat name, sheet and boat ID. For each boat on the sheet this gives the
            ' summed weight and the count of joined bin-detail rows. The HAVING tests a grouped
            ' column, so it filters exactly as a WHERE on BinSheetID would.
            Dim strSQL As String = "SELECT tblBoat.BoatName, Sum(tblBinDetails.BinDetailsBoatWeight) AS SumOfBinDetailsBoatWeight, Count(tblBin.BinID) AS CountOfBinID, tblBin.BinSheetID, tblBinDetails.BinDetailsBoatID
                        FROM tblBoat INNER JOIN (tblBin INNER JOIN tblBinDetails ON tblBin.BinID = tblBinDetails.BinDetailsID) ON tblBoat.BoatID = tblBinDetails.BinDetailsBoatID
                        GROUP BY tblBoat.BoatName, tblBin.BinSheetID, tblBinDetails.BinDetailsBoatID
                        HAVING (((tblBin.BinSheetID)=@SheetID));"
            Using scConnection As New SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' CObj makes the call bind to the (String, Object) constructor, so the integer
                    ' is taken as the value and not as a SqlDbType. The SQL type is then inferred
                    ' as int.
                    scCommand.Parameters.Add(New SqlParameter("@SheetID", CObj(intBinSheetID)))
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        dtResult = New DataTable()
                        sdaAdapter.Fill(dtResult)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblBoat.GetSheetBoatTotals: Error retrieving data from table ""tblBoat"": " & ex.Message, ex)
        End Try
        Return dtResult
    End Function

    ''' <summary>
    ''' Returns the ID and name of every boat, with no filter and no ORDER BY, so rows come back in
    ''' whatever order SQL Server chooses.
    ''' </summary>
    Friend Shared Function GetComboBoxList() As DataTable
        Dim dtResult As DataTable
        Try
            Dim strSQL As String = "SELECT [BoatID], [BoatName] FROM [tblBoat]"
            Using scConnection As New SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        dtResult = New DataTable()
                        sdaAdapter.Fill(dtResult)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblBoat.GetComboBoxList: Error retrieving data from table ""tblBoat"": " & ex.Message, ex)
        End Try
        Return dtResult
    End Function

    Partial Friend Class clsDttblBoat
        Inherits TypedTableBase(Of clsDrtblBoat)
        Public Event tblBoatRowChanging As tblBoatRowChangeEventHandler
        Public Event tblBoatRowChanged As tblBoatRowChangeEventHandler
#Region "Constructors"
        ''' <summary>
        ''' Names the table "tblBoat" and runs InitClass between BeginInit and EndInit. The table is
        ''' thus in initialization mode while it is configured, and EndInit completes it once.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "tblBoat"
            Me.BeginInit()
            Call Me.InitClass()
            Me.EndInit()
        End Sub
        ''' <summary>
        ''' Copies table-level settings from an existing table without copying its columns or rows.
        ''' CaseSensitive, Locale and Namespace are copied only when they differ from the owning
        ''' DataSet's; Prefix and MinimumCapacity are always copied. table must belong to a DataSet,
        ''' because table.DataSet is read without a Nothing check.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)
            MyBase.New()
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared by their ToString names, e.g. "en-US" against "en-US", not as
            ' object references.
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        ''' <summary>
        ''' Serialization constructor: the base restores the table from info, and then InitVars
        ''' runs.
        ''' </summary>
        Protected Sub New(ByVal info As Runtime.Serialization.SerializationInfo, ByVal context As Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Call Me.InitVars()
        End Sub
#End Region
#Region "Public Properties"
        ''' <summary>
        ''' Returns Rows.Count, the number of rows currently in the collection, including rows
        ''' marked as deleted but not yet accepted.
        ''' </summary>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        ''' <summary>
        ''' Casts the row at index to clsDrtblBoat. An index outside 0 to Count - 1 throws from
        ''' Rows, and a row of another type throws InvalidCastException.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As clsDrtblBoat
            Get
                Return CType(Me.Rows(index), clsDrtblBoat)
            End Get
        End Property
        Public ReadOnly Property BoatIDColumn() As DataColumn
            Get
                Return Me.m_dcBoatID
            End Get
        End Property
        Public ReadOnly Property BoatNameColumn() As DataColumn
            Get
                Return Me.m_dcBoatName
            End Get
        End Property
        Public ReadOnly Property BoatLicenseNoColumn() As DataColumn
            Get
                Return Me.m_dcBoatLicenseNo
            End Get
        End Property
        Public ReadOnly Property BoatRealColumn() As DataColumn
            Get
                Return Me.m_dcBoatReal
            End Get
        End Property
        Public ReadOnly Property SSMA_TimeStampColumn() As DataColumn
            Get
                Return Me.m_dcSSMA_TimeStamp
            End Get
        End Property
#End Region
    End Class

End Class
