' Reads the boat table into typed data objects. Each method builds a SELECT of the same five
' columns, fills a new clsDstblBoat data set, clsDttblBoat table or single clsDrtblBoat row, and
' returns it. Filters come from a fixed BoatID key or from caller SqlParameters, each of whose
' name, minus its '@', becomes the column it filters. Sort text goes through CheckOrderBy before
' it is added to the SQL. The methods that take a SqlTransaction run inside the caller's
' transaction. Any failure comes back as an ApplicationException wrapping the original, except a
' thread abort, which passes through unchanged.
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsDbtblBoat

    ''' <summary>
    ''' Filters on any mix of columns, with LIKE for string values and = for others, then sorts by
    ''' the vetted strOrderBy. The sort text is the first argument because the filter parameters
    ''' take up the ParamArray at the end.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDstblBoat
        Try
            Dim _strParameters As New List(Of String)()
            Dim _strSQL As String = "SELECT [BoatID], [BoatName], [BoatLicenseNo], [BoatReal], [SSMA_TimeStamp] FROM [tblBoat]"
            For Each _spParam As SqlParameter In aspParams
                ' Each parameter name must start with '@', because the same name is used both as
                ' the placeholder in the SQL and, with the '@' trimmed, as the bracketed column
                ' name. For example, "BoatName" without '@' is refused here before any SQL runs.
                If _spParam.ParameterName.StartsWith("@") = False Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _spParam.ParameterName)
                If TypeOf (_spParam.Value) Is String Then
                    ' String values are matched with LIKE, so the caller supplies any wildcards.
                    ' For example, @BoatName = "Sea%" becomes "[BoatName] LIKE @BoatName" and
                    ' matches every name starting with "Sea". A value with no wildcard characters
                    ' works as an exact match.
                    _strParameters.Add("[" & _spParam.ParameterName.Trim("@"c) & "] LIKE " & _spParam.ParameterName)
                Else
                    ' Any value that is not a String uses equality. This includes numbers, dates
                    ' and booleans, and also Nothing or DBNull.Value.
                    _strParameters.Add("[" & _spParam.ParameterName.Trim("@"c) & "] = " & _spParam.ParameterName)
                End If
            Next
            ' The conditions are ANDed together, so every one must hold. For example, @BoatName
            ' and @BoatReal give "WHERE [BoatName] LIKE @BoatName AND [BoatReal] = @BoatReal".
            ' With no parameters there is no WHERE clause and every row is returned.
            If _strParameters.Count > 0 Then _strSQL &= " WHERE " & Join(_strParameters.ToArray, " AND ")
            ' ORDER BY must come after the WHERE clause for the SQL to be valid, so it is added
            ' last. If CheckOrderBy rejects the sort text, its exception is caught below and
            ' wrapped like any other failure.
            _strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)

            Using _scCommand As New SqlCommand(_strSQL, scConnection)
                ' The caller's parameter objects are attached as they are, so each placeholder
                ' written above binds to the parameter of the same name.
                _scCommand.Parameters.AddRange(aspParams)
                Using _sdaAdapter As New SqlDataAdapter(_scCommand)
                    GetDataSetLikeSort = New clsDstblBoat
                    ' Filling with the table name "tblBoat" puts the rows into the data set's
                    ' table of that name. The data adapter opens a closed connection for the fill
                    ' and closes it afterwards.
                    _sdaAdapter.Fill(GetDataSetLikeSort, "tblBoat")
                End Using
            End Using
        Catch _ex As System.Threading.ThreadAbortException
            ' A thread abort is rethrown as it is instead of being wrapped in an
            ' ApplicationException, so it keeps its own type on the way up.
            Throw
        Catch _ex As Exception
            ' The inner exception is kept, so the caller can still reach the original SQL error
            ' behind the wrapped message.
            Throw New ApplicationException("clsDbtblBoat.GetDataSet: Error retrieving data from table ""tblBoat"": " & _ex.Message, _ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns a data set holding the rows whose BoatID equals intBoatID. It is empty when no row
    ''' matches.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal intBoatID As Integer) As clsDstblBoat
        Try
            Dim _strSQL As String = "SELECT [BoatID], [BoatName], [BoatLicenseNo], [BoatReal], [SSMA_TimeStamp] FROM [tblBoat] WHERE [BoatID] = @BoatID"
            Using _scCommand As New SqlCommand(_strSQL, scConnection)
                ' AddWithValue infers the SQL type from the Integer argument, so the key is
                ' compared as an integer.
                _scCommand.Parameters.AddWithValue("@BoatID", intBoatID)
                Using _sdaAdapter As New SqlDataAdapter(_scCommand)
                    GetDataSet = New clsDstblBoat
                    _sdaAdapter.Fill(GetDataSet, "tblBoat")
                End Using
            End Using
        Catch _ex As System.Threading.ThreadAbortException
            Throw
        Catch _ex As Exception
            Throw New ApplicationException("clsDbtblBoat.GetDataSet: Error retrieving data from table ""tblBoat"": " & _ex.Message, _ex)
        End Try
    End Function

    ''' <summary>
    ''' Works like GetDataSet for one BoatID, with the vetted sort text added to the end of the
    ''' fixed query.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal intBoatID As Integer) As clsDstblBoat
        Try
            Dim _strSQL As String = "SELECT [BoatID], [BoatName], [BoatLicenseNo], [BoatReal], [SSMA_TimeStamp] FROM [tblBoat] WHERE [BoatID] = @BoatID ORDER BY " & CheckOrderBy(strOrderBy)
            Using _scCommand As New SqlCommand(_strSQL, scConnection)
                _scCommand.Parameters.AddWithValue("@BoatID", intBoatID)
                Using _sdaAdapter As New SqlDataAdapter(_scCommand)
                    GetDataSetSort = New clsDstblBoat
                    _sdaAdapter.Fill(GetDataSetSort, "tblBoat")
                End Using
            End Using
        Catch _ex As System.Threading.ThreadAbortException
            Throw
        Catch _ex As Exception
            Throw New ApplicationException("clsDbtblBoat.GetDataSet: Error retrieving data from table ""tblBoat"": " & _ex.Message, _ex)
        End Try
    End Function

    ''' <summary>
    ''' Runs the same query as GetDataSet for one BoatID and returns the data set. If nothing
    ''' matches, the set is empty rather than Nothing.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal intBoatID As Integer) As clsDstblBoat
        Try
            Dim _strSQL As String = "SELECT [BoatID], [BoatName], [BoatLicenseNo], [BoatReal], [SSMA_TimeStamp] FROM [tblBoat] WHERE [BoatID] = @BoatID"
            Using _scCommand As New SqlCommand(_strSQL, scConnection)
                _scCommand.Parameters.AddWithValue("@BoatID", intBoatID)
                Using _sdaAdapter As New SqlDataAdapter(_scCommand)
                    GetRecord = New clsDstblBoat
                    _sdaAdapter.Fill(GetRecord, "tblBoat")
                End Using
            End Using
        Catch _ex As System.Threading.ThreadAbortException
            Throw
        Catch _ex As Exception
            Throw New ApplicationException("clsDbtblBoat.GetRecord: Error retrieving data from table ""tblBoat"": " & _ex.Message, _ex)
        End Try
    End Function

    ''' <summary>
    ''' Equality-only version of the filtered query. String values are compared with =, so "Sea%"
    ''' matches only the literal text "Sea%". With no parameters, it returns the whole table.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDstblBoat
        Try
            Dim _strParameters As New List(Of String)()
            Dim _strSQL As String = "SELECT [BoatID], [BoatName], [BoatLicenseNo], [BoatReal], [SSMA_TimeStamp] FROM [tblBoat]"
            For Each _spParam As SqlParameter In aspParams
                If Not _spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _spParam.ParameterName)
                End If
                ' For example, @BoatLicenseNo becomes "[BoatLicenseNo] = @BoatLicenseNo".
                _strParameters.Add("[" & _spParam.ParameterName.Trim("@"c) & "] = " & _spParam.ParameterName)
            Next
            If _strParameters.Count > 0 Then
                _strSQL &= " WHERE " & Join(_strParameters.ToArray, " AND ")
            End If

            Using _scCommand As New SqlCommand(_strSQL, scConnection)
                ' The placeholders written above are resolved only through the parameters attached
                ' here, so every name used in the WHERE text has its matching parameter.
                _scCommand.Parameters.AddRange(aspParams)

                Using _sdaAdapter As New SqlDataAdapter(_scCommand)
                    GetRecord = New clsDstblBoat
                    _sdaAdapter.Fill(GetRecord, "tblBoat")
                End Using
            End Using
        Catch _ex As System.Threading.ThreadAbortException
            Throw
        Catch _ex As Exception
            Throw New ApplicationException("clsDbtblBoat.GetRecord: Error retrieving data from table ""tblBoat"": " & _ex.Message, _ex)
        End Try
    End Function

    ''' <summary>
    ''' Same filter rules as GetDataSetLikeSort, with LIKE for strings and = for other values, but
    ''' with no ORDER BY. The rows come back in whatever order the server returns them.
    ''' </summary>
    Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDstblBoat
        Try
            Dim _strParameters As New List(Of String)()
            Dim _strSQL As String = "SELECT [BoatID], [BoatName], [BoatLicenseNo], [BoatReal], [SSMA_TimeStamp] FROM [tblBoat]"
            For Each _spParam As SqlParameter In aspParams
                If Not _spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _spParam.ParameterName)
                End If
                If TypeOf _spParam.Value Is String Then
                    _strParameters.Add("[" & _spParam.ParameterName.Trim("@"c) & "] LIKE " & _spParam.ParameterName)
                Else
                    _strParameters.Add("[" & _spParam.ParameterName.Trim("@"c) & "] = " & _spParam.ParameterName)
                End If
            Next
            If _strParameters.Count > 0 Then
                _strSQL &= " WHERE " & Join(_strParameters.ToArray(), " AND ")
            End If

            Using _scCommand As New SqlCommand(_strSQL, scConnection)
                _scCommand.Parameters.AddRange(aspParams)

                Using _sdaAdapter As New SqlDataAdapter(_scCommand)
                    GetRecordLike = New clsDstblBoat
                    _sdaAdapter.Fill(GetRecordLike, "tblBoat")
                End Using
            End Using
        Catch _ex As System.Threading.ThreadAbortException
            Throw
        Catch _ex As Exception
            Throw New ApplicationException("clsDbtblBoat.GetRecord: Error retrieving data from table ""tblBoat"": " & _ex.Message, _ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns the first row of the unfiltered table, or Nothing when the table is empty. There is
    ''' no ORDER BY, so which row comes first is up to the server.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDrtblBoat
        GetDataRow = Nothing
        Try
            Dim _strSQL As String = "SELECT [BoatID], [BoatName], [BoatLicenseNo], [BoatReal], [SSMA_TimeStamp] FROM [tblBoat]"
            ' The command takes the caller's transaction. SqlCommand requires this to be the
            ' connection's pending transaction whenever one is open, and Nothing works only when
            ' there is none.
            Using _scCommand As New SqlCommand(_strSQL, scConnection, stTransaction)
                Using _sdaAdapter As New SqlDataAdapter(_scCommand)
                    Using _dtTemp As New clsDttblBoat
                        _sdaAdapter.Fill(_dtTemp)
                        ' The fill target is the typed clsDttblBoat, so its rows can be cast to
                        ' clsDrtblBoat. Only row 0 is taken and any other rows are ignored.
                        If _dtTemp.Rows.Count > 0 Then GetDataRow = CType(_dtTemp.Rows(0), clsDrtblBoat)
                    End Using
                End Using
            End Using
        Catch _ex As System.Threading.ThreadAbortException
            Throw
        Catch _ex As Exception
            Throw New ApplicationException("clsDbtblBoat.GetDataRow: Error retrieving data from table ""tblBoat"": " & _ex.Message, _ex)
        End Try
    End Function

    ''' <summary>
    ''' Equality filter built the same way as in GetRecord, run inside the given transaction. It
    ''' returns only the first matching row, or Nothing when nothing matches.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, _
                                      ByVal ParamArray aspParams() As SqlParameter) As clsDrtblBoat
        GetDataRow = Nothing
        Try
            Dim _strParameters As New List(Of String)()

            Dim _strSQL As String = "SELECT [BoatID], [BoatName], [BoatLicenseNo], [BoatReal], [SSMA_TimeStamp] FROM [tblBoat]"
            For Each _spParam As SqlParameter In aspParams
                If Not _spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _spParam.ParameterName)
                End If
                _strParameters.Add("[" & _spParam.ParameterName.Trim("@"c) & "] = " & _spParam.ParameterName)
            Next
            If _strParameters.Count > 0 Then
                _strSQL &= " WHERE " & Join(_strParameters.ToArray(), " AND ")
            End If

            Using _scCommand As New SqlCommand(_strSQL, scConnection, stTransaction)
                _scCommand.Parameters.AddRange(aspParams)
                Using _sdaAdapter As New SqlDataAdapter(_scCommand)
                    Using _dtTemp As New clsDttblBoat
                        _sdaAdapter.Fill(_dtTemp)
                        ' When several rows match, the first one the server returns is kept. When
                        ' none match, the result stays Nothing from the start of the function.
                        If _dtTemp.Rows.Count > 0 Then
                            GetDataRow = CType(_dtTemp.Rows(0), clsDrtblBoat)
                        End If
                    End Using
                End Using
            End Using
        Catch _ex As System.Threading.ThreadAbortException
            Throw
        Catch _ex As Exception
            Throw New ApplicationException("clsDbtblBoat.GetDataRow: Error retrieving data from table ""tblBoat"": " & _ex.Message, _ex)
        End Try
    End Function

    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, _
                                          ByVal ParamArray aspParams() As SqlParameter) As clsDrtblBoat
        GetDataRowLike = Nothing
        Try
            Dim _strParameters As New List(Of String)()

            Dim _strSQL As String = "SELECT [BoatID], [BoatName], [BoatLicenseNo], [BoatReal], [SSMA_TimeStamp] FROM [tblBoat]"
            For Each _spParam As SqlParameter In aspParams
                If Not _spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _spParam.ParameterName)
                If TypeOf (_spParam.Value) Is String Then
                    _strParameters.Add("[" & _spParam.ParameterName.Trim("@"c) & "] LIKE " & _spParam.ParameterName)
                Else
                    _strParameters.Add("[" & _spParam.ParameterName.Trim("@"c) & "] = " & _spParam.ParameterName)
                End If
            Next
            If _strParameters.Count > 0 Then _strSQL &= " WHERE " & Join(_strParameters.ToArray, " AND ")

            Using _scCommand As New SqlCommand(_strSQL, scConnection, stTransaction)
                _scCommand.Parameters.AddRange(aspParams)
                Using _sdaAdapter As New SqlDataAdapter(_scCommand)
                    Using _dtTemp As New clsDttblBoat
                        _sdaAdapter.Fill(_dtTemp)
                        If _dtTemp.Rows.Count > 0 Then
                            GetDataRowLike = CType(_dtTemp.Rows(0), clsDrtblBoat)
                        End If
                    End Using
                End Using
            End Using
        Catch _ex As System.Threading.ThreadAbortException
            Throw
        Catch _ex As Exception
            Throw New ApplicationException("clsDbtblBoat.GetDataRow: Error retrieving data from table ""tblBoat"": " & _ex.Message, _ex)
        End Try
    End Function

    ''' <summary>
    ''' Looks up by BoatID inside the transaction. It returns Nothing when no row has that ID, so
    ''' callers must check for Nothing before reading fields.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, _
                                      ByVal intBoatID As Integer) As clsDrtblBoat
        GetDataRow = Nothing
        Try
            Dim _strSQL As String = "SELECT [BoatID], [BoatName], [BoatLicenseNo], [BoatReal], [SSMA_TimeStamp] FROM [tblBoat] WHERE [BoatID] = @BoatID"
            Using _scCommand As New SqlCommand(_strSQL, scConnection, stTransaction)
                ' The parameter name matches the @BoatID placeholder in the fixed SQL text above.
                _scCommand.Parameters.AddWithValue("@BoatID", intBoatID)
                Using _sdaAdapter As New SqlDataAdapter(_scCommand)
                    Using _dtTemp As New clsDttblBoat
                        _sdaAdapter.Fill(_dtTemp)
                        If _dtTemp.Rows.Count > 0 Then
                            GetDataRow = CType(_dtTemp.Rows(0), clsDrtblBoat)
                        End If
                    End Using
                End Using
            End Using
        Catch _ex As System.Threading.ThreadAbortException
            Throw
        Catch _ex As Exception
            Throw New ApplicationException("clsDbtblBoat.GetDataRow: Error retrieving data from table ""tblBoat"": " & _ex.Message, _ex)
        End Try
    End Function

    ''' <summary>
    ''' Loads every row of the table into a new typed table, inside the transaction, in the order
    ''' the server returns them.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDttblBoat
        Try
            Dim _strSQL As String = "SELECT [BoatID], [BoatName], [BoatLicenseNo], [BoatReal], [SSMA_TimeStamp] FROM [tblBoat]"
            Using _scCommand As New SqlCommand(_strSQL, scConnection, stTransaction)
                Using _sdaAdapter As New SqlDataAdapter(_scCommand)
                    GetDataTable = New clsDttblBoat
                    ' Filling a DataTable directly needs no table name. The adapter loads the rows
                    ' straight into the typed table it is given.
                    _sdaAdapter.Fill(GetDataTable)
                End Using
            End Using
        Catch _ex As System.Threading.ThreadAbortException
            Throw
        Catch _ex As Exception
            Throw New ApplicationException("clsDbtblBoat.GetDataTable: Error retrieving data from table ""tblBoat"": " & _ex.Message, _ex)
        End Try
    End Function

    ''' <summary>
    ''' Loads every row, sorted by the vetted sort text. For example, Nothing sorts by [BoatID].
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDttblBoat
        Try
            ' The sort text is checked before the query is built, so a rejected sort throws before
            ' any SQL is sent.
            Dim _strSQL As String = "SELECT [BoatID], [BoatName], [BoatLicenseNo], [BoatReal], [SSMA_TimeStamp] FROM [tblBoat] ORDER BY " & CheckOrderBy(strOrderBy)
            Using _scCommand As New SqlCommand(_strSQL, scConnection, stTransaction)
                Using _sdaAdapter As New SqlDataAdapter(_scCommand)
                    GetDataTableSort = New clsDttblBoat
                    _sdaAdapter.Fill(GetDataTableSort)
                End Using
            End Using
        Catch _ex As System.Threading.ThreadAbortException
            Throw
        Catch _ex As Exception
            Throw New ApplicationException("clsDbtblBoat.GetDataTable: Error retrieving data from table ""tblBoat"": " & _ex.Message, _ex)
        End Try
    End Function

    ''' <summary>
    ''' Typed-table version of the equality filter, run inside the transaction. With no parameters
    ''' it returns the same rows as the unfiltered GetDataTable.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, _
                                        ByVal ParamArray aspParams() As SqlParameter) As clsDttblBoat
        Try
            Dim _strParameters As New List(Of String)()
            Dim _strSQL As String = "SELECT [BoatID], [BoatName], [BoatLicenseNo], [BoatReal], [SSMA_TimeStamp] FROM [tblBoat]"
            For Each _spParam As SqlParameter In aspParams
                If Not _spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _spParam.ParameterName)
                End If
                ' Every condition uses =, whatever the value's type. Use GetDataTableLike for
                ' pattern matching.
                _strParameters.Add("[" & _spParam.ParameterName.Trim("@"c) & "] = " & _spParam.ParameterName)
            Next
            If _strParameters.Count > 0 Then
                _strSQL &= " WHERE " & Join(_strParameters.ToArray, " AND ")
            End If

            Using _scCommand As New SqlCommand(_strSQL, scConnection, stTransaction)
                ' Parameters are attached after the SQL text is complete, so they line up with the
                ' placeholders built in the loop.
                _scCommand.Parameters.AddRange(aspParams)

                Using _sdaAdapter As New SqlDataAdapter(_scCommand)
                    GetDataTable = New clsDttblBoat
                    _sdaAdapter.Fill(GetDataTable)
                End Using
            End Using
        Catch _ex As System.Threading.ThreadAbortException
            Throw
        Catch _ex As Exception
            Throw New ApplicationException("clsDbtblBoat.GetDataTable: Error retrieving data from table ""tblBoat"": " & _ex.Message, _ex)
        End Try
    End Function

    ''' <summary>
    ''' Equality filter plus ORDER BY, with the sort text first in the argument list so the filter
    ''' parameters can follow as a ParamArray.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, _
                                            ByVal ParamArray aspParams() As SqlParameter) As clsDttblBoat
        Try
            Dim _strParameters As New List(Of String)()
            Dim _strSQL As String = "SELECT [BoatID], [BoatName], [BoatLicenseNo], [BoatReal], [SSMA_TimeStamp] FROM [tblBoat]"
            For Each _spParam As SqlParameter In aspParams
                If Not _spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _spParam.ParameterName)
                End If
                _strParameters.Add("[" & _spParam.ParameterName.Trim("@"c) & "] = " & _spParam.ParameterName)
            Next
            If _strParameters.Count > 0 Then
                _strSQL &= " WHERE " & Join(_strParameters.ToArray, " AND ")
            End If
            ' For example, @BoatReal with sort "BoatName DESC" gives "... WHERE [BoatReal] =
            ' @BoatReal ORDER BY BoatName DESC".
            _strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)

            Using _scCommand As New SqlCommand(_strSQL, scConnection, stTransaction)
                _scCommand.Parameters.AddRange(aspParams)

                Using _sdaAdapter As New SqlDataAdapter(_scCommand)
                    GetDataTableSort = New clsDttblBoat
                    _sdaAdapter.Fill(GetDataTableSort)
                End Using
            End Using
        Catch _ex As System.Threading.ThreadAbortException
            Throw
        Catch _ex As Exception
            Throw New ApplicationException("clsDbtblBoat.GetDataTable: Error retrieving data from table ""tblBoat"": " & _ex.Message, _ex)
        End Try
    End Function

    ''' <summary>
    ''' Typed-table version of the LIKE-for-strings filter, run inside the transaction and unsorted.
    ''' </summary>
    Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, _
                                            ByVal ParamArray aspParams() As SqlParameter) As clsDttblBoat
        Try
            Dim _strParameters As New List(Of String)()
            Dim _strSQL As String = "SELECT [BoatID], [BoatName], [BoatLicenseNo], [BoatReal], [SSMA_TimeStamp] FROM [tblBoat]"
            For Each _spParam As SqlParameter In aspParams
                If Not _spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _spParam.ParameterName)
                End If
                ' The type of the value, not the column, decides the operator. A number stored as
                ' a String still gets LIKE.
                If TypeOf (_spParam.Value) Is String Then
                    _strParameters.Add("[" & _spParam.ParameterName.Trim("@"c) & "] LIKE " & _spParam.ParameterName)
                Else
                    _strParameters.Add("[" & _spParam.ParameterName.Trim("@"c) & "] = " & _spParam.ParameterName)
                End If
            Next
            If _strParameters.Count > 0 Then
                _strSQL &= " WHERE " & Join(_strParameters.ToArray, " AND ")
            End If

            Using _scCommand As New SqlCommand(_strSQL, scConnection, stTransaction)
                _scCommand.Parameters.AddRange(aspParams)

                Using _sdaAdapter As New SqlDataAdapter(_scCommand)
                    GetDataTableLike = New clsDttblBoat
                    _sdaAdapter.Fill(GetDataTableLike)
                End Using
            End Using
        Catch _ex As System.Threading.ThreadAbortException
            Throw
        Catch _ex As Exception
            Throw New ApplicationException("clsDbtblBoat.GetDataTable: Error retrieving data from table ""tblBoat"": " & _ex.Message, _ex)
        End Try
    End Function

    ''' <summary>
    ''' LIKE-for-strings filter with a vetted ORDER BY, returned as a typed table inside the
    ''' transaction.
    ''' </summary>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, _
                                                ByVal ParamArray aspParams() As SqlParameter) As clsDttblBoat
        Try
            Dim _strParameters As New List(Of String)()
            Dim _strSQL As String = "SELECT [BoatID], [BoatName], [BoatLicenseNo], [BoatReal], [SSMA_TimeStamp] FROM [tblBoat]"
            For Each _spParam As SqlParameter In aspParams
                If Not _spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _spParam.ParameterName)
                End If
                If TypeOf (_spParam.Value) Is String Then
                    _strParameters.Add("[" & _spParam.ParameterName.Trim("@"c) & "] LIKE " & _spParam.ParameterName)
                Else
                    _strParameters.Add("[" & _spParam.ParameterName.Trim("@"c) & "] = " & _spParam.ParameterName)
                End If
            Next
            If _strParameters.Count > 0 Then
                _strSQL &= " WHERE " & Join(_strParameters.ToArray, " AND ")
            End If
            ' For example, @BoatName = "A%" with sort Nothing gives "... WHERE [BoatName] LIKE
            ' @BoatName ORDER BY [BoatID]".
            _strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)

            Using _scCommand As New SqlCommand(_strSQL, scConnection, stTransaction)
                _scCommand.Parameters.AddRange(aspParams)

                Using _sdaAdapter As New SqlDataAdapter(_scCommand)
                    GetDataTableLikeSort = New clsDttblBoat
                    ' Rows land in the table already in the requested order.
                    _sdaAdapter.Fill(GetDataTableLikeSort)
                End Using
            End Using
        Catch _ex As System.Threading.ThreadAbortException
            Throw
        Catch _ex As Exception
            Throw New ApplicationException("clsDbtblBoat.GetDataTable: Error retrieving data from table ""tblBoat"": " & _ex.Message, _ex)
        End Try
    End Function

    ''' <summary>
    ''' Checks the caller's sort text, which goes into the SQL as raw text rather than as a
    ''' parameter, and supplies a default when there is none. Each sorting method calls this before
    ''' it runs its query.
    ''' </summary>
    Private Shared Function CheckOrderBy(ByVal strOrderBy As String) As String
        ' The sort text must be a comma-separated list of column names, plain or in square
        ' brackets and optionally dotted, each optionally followed by ASC or DESC. For example,
        ' "[BoatName] DESC, BoatID" passes. Quotes, semicolons, parentheses and hyphens are
        ' refused, which also rules out "--" comments and function calls. Column names are not
        ' checked against the table.
        If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, g_strOrderByPattern) Then
            ' Every caller runs this check inside its own Try, so the rejection reaches callers
            ' wrapped in a further ApplicationException that carries the table message.
            Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
        End If
        ' Null, empty and blank text sort by the primary key.
        If String.IsNullOrWhiteSpace(strOrderBy) Then Return "[BoatID]"
        ' Text that passes the pattern is returned unchanged and spliced into the query as it is,
        ' so only what the pattern admits can reach the ORDER BY.
        Return strOrderBy
    End Function

End Class
