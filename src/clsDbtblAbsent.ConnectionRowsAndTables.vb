Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsDbtblAbsent

#Region " Methods "

#Region " GetRecord "

    ''' <summary>
    ''' Retrieve record(s) from the database into a clsDstblAbsent object
    ''' </summary>
    ''' <returns>clsDstblAbsent object</returns>
    Friend Shared Function GetRecord(ByVal ParamArray aspParams As SqlParameter()) As clsDstblAbsent

        Try

            ' Build SELECT string
            Dim strSelect As String = "SELECT " &
                                      "[AbsentID], " &
                                      "[AbsentDate], " &
                                      "[AbsentBoatID], " &
                                      "[AbsentReasonID], " &
                                      "[AbsentNote] " &
                                      "FROM [tblAbsent]"

            ' Build WHERE string from parameters
            Dim strWhere As New List(Of String)

            For Each spParam In aspParams
                ' Check the format of the name of the parameter
                If spParam.ParameterName.StartsWith("@") = False Then
                    ' The name serves both as the SQL placeholder and, once trimmed, as the column
                    ' name. A name without '@' is rejected before any SQL is built or run.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The column name is the parameter name with '@' trimmed from both ends. For
                ' example "@AbsentBoatID" gives "[AbsentBoatID] = @AbsentBoatID", so every
                ' parameter name must match a tblAbsent column.
                strWhere.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
            Next
            'Add WHERE to SELECT
            If strWhere.Count > 0 Then
                ' Conditions are joined with AND, so a row must satisfy every parameter. With no
                ' parameters there is no WHERE clause and every row comes back.
                strSelect &= " WHERE " & Join(strWhere.ToArray(), " AND ")
            End If
            'Execute SQL
            Using scConnection As New SqlConnection(g_strConnectionString)
                ' Unlike the overloads below, this method opens and owns its own connection from
                ' g_strConnectionString. Callers need not hold one open.
                scConnection.Open()
                Dim dsDstblAbsent As clsDstblAbsent
                Using scCommand As New SqlCommand(strSelect, scConnection)
                    'Add any parameters
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        dsDstblAbsent = New clsDstblAbsent
                        ' Filling by the name "tblAbsent" puts the rows into the dataset's table
                        ' of that name rather than into a new default "Table".
                        sdaAdapter.Fill(dsDstblAbsent, "tblAbsent")
                    End Using
                End Using
                ' End Using would also close the connection. The dataset is already filled, so
                ' returning after the close loses nothing.
                scConnection.Close()

                Return dsDstblAbsent

            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' A thread abort is rethrown as is rather than wrapped like other errors. The bare
            ' Throw keeps the original stack trace.
            Throw
        Catch ex As Exception
            ' Every other failure reaches the caller as ApplicationException with the original as
            ' InnerException. That includes a bad parameter name and SQL Server errors.
            Throw New ApplicationException("clsDbtblAbsent.GetRecord: Error retrieving data from table ""tblAbsent"": " & ex.Message, ex)

        End Try

    End Function

#End Region

#Region " GetRecordLike "

    ''' <summary>
    ''' Retrieve record(s) from the database into a clsDstblAbsent object
    ''' using a LIKE comparison for strings
    ''' </summary>
    ''' <returns>clsDstblAbsent object</returns>
    Friend Shared Function GetRecordLike(ByVal ParamArray aspParams As SqlParameter()) As clsDstblAbsent

        ' This works as GetRecord does, except String values are matched with LIKE. All other
        ' values still use "=".
        Try

            ' Build SELECT string
            Dim strSelect As String = "SELECT " &
                                      "[AbsentID], " &
                                      "[AbsentDate], " &
                                      "[AbsentBoatID], " &
                                      "[AbsentReasonID], " &
                                      "[AbsentNote] " &
                                      "FROM [tblAbsent]"

            ' Build WHERE string from parameters
            Dim strWhere As New List(Of String)

            For Each spParam In aspParams
                ' Check the format of the name of the parameter
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                'Determine Parameter type
                If TypeOf (spParam.Value) Is String Then
                    ' Only String values get LIKE, and the value itself is the pattern. Callers
                    ' add % or _ for partial matches, so "%net%" finds any AbsentNote containing
                    ' "net". A string without wildcards behaves much like equality.
                    strWhere.Add("[" & spParam.ParameterName.Trim("@") & "] LIKE " & spParam.ParameterName)
                Else
                    ' Dates, numbers and DBNull use "=". Under SQL Server's default ANSI_NULLS
                    ' setting, a DBNull value compares as unknown and matches no rows.
                    strWhere.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
                End If
            Next

            ' Add WHERE to SELECT
            If strWhere.Count > 0 Then
                strSelect &= " WHERE " & Join(strWhere.ToArray(), " AND ")
            End If
            ' Execute SQL
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Dim dsDstblAbsent As clsDstblAbsent
                Using scCommand As New SqlCommand(strSelect, scConnection)
                    ' Add any parameters
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        dsDstblAbsent = New clsDstblAbsent
                        sdaAdapter.Fill(dsDstblAbsent, "tblAbsent")
                    End Using
                End Using
                scConnection.Close()

                Return dsDstblAbsent

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblAbsent.GetRecord: Error retrieving data from table ""tblAbsent"": " & ex.Message, ex)

        End Try

    End Function

#End Region

#Region " GetDataRow "

    ''' <summary>
    ''' Retrieve a single Absent record from the database
    ''' into a clsDbtblAbsent.clsDrtblAbsent object (TypedTableBase(Of tblAbsent) row)
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection) As clsDbtblAbsent.clsDrtblAbsent

        ' This stays Nothing when no row is found, and that is what the caller receives.
        Dim drtblAbsent As clsDbtblAbsent.clsDrtblAbsent = Nothing

        ' There is no WHERE clause here, so the result is whichever row SQL Server returns first
        ' from the whole table.
        Try

            ' Build SELECT string
            Dim strSelect As String = "SELECT " &
                                      "[AbsentID], " &
                                      "[AbsentDate], " &
                                      "[AbsentBoatID], " &
                                      "[AbsentReasonID], " &
                                      "[AbsentNote] " &
                                      "FROM [tblAbsent]"

            ' Execute SQL
            Using scCommand As New SqlCommand(strSelect, scConnection)
                ' The connection belongs to the caller and is neither opened nor closed here. Fill
                ' opens a closed connection for the call and closes it again, and leaves an
                ' already open one open.
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dttblAbsent As New clsDttblAbsent
                        sdaAdapter.Fill(dttblAbsent)
                        ' Only the first row is kept. Without ORDER BY, SQL Server does not fix
                        ' which row comes first, so further matches are dropped in no set order.
                        If dttblAbsent.Rows.Count > 0 Then drtblAbsent = DirectCast(dttblAbsent.Rows(0), clsDrtblAbsent)
                    End Using
                End Using
            End Using

            Return drtblAbsent

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblAbsent.GetDataRow: Error retrieving data from table ""tblAbsent"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Retrieve a single Absent record from the database
    ''' into a clsDbtblAbsent.clsDrtblAbsent object (TypedTableBase(Of tblAbsent) row)
    ''' matching the given parameters
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection,
                                        ByVal ParamArray aspParams As SqlParameter()) As clsDbtblAbsent.clsDrtblAbsent

        Dim drtblAbsent As clsDbtblAbsent.clsDrtblAbsent = Nothing

        ' Use parameters that identify a single row when one specific record is wanted. Otherwise
        ' only the first of several matches is returned.
        Try
            ' Build SELECT string
            Dim strSelect As String = "SELECT " &
                                      "[AbsentID], " &
                                      "[AbsentDate], " &
                                      "[AbsentBoatID], " &
                                      "[AbsentReasonID], " &
                                      "[AbsentNote] " &
                                      "FROM [tblAbsent]"

            ' Build WHERE string from parameters
            Dim strWhere As New List(Of String)

            For Each spParam In aspParams
                ' Check the format of the name of the parameter
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                strWhere.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
            Next
            'Add WHERE to SELECT
            If strWhere.Count > 0 Then
                strSelect &= " WHERE " & Join(strWhere.ToArray(), " AND ")
            End If

            'Execute SQL
            Using scCommand As New SqlCommand(strSelect, scConnection)
                'Add any parameters
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dttblAbsent As New clsDttblAbsent
                        sdaAdapter.Fill(dttblAbsent)
                        ' With no match the result stays Nothing, and any rows after the first are
                        ' ignored.
                        If dttblAbsent.Rows.Count > 0 Then drtblAbsent = DirectCast(dttblAbsent.Rows(0), clsDrtblAbsent)
                    End Using
                End Using
            End Using

            Return drtblAbsent

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblAbsent.GetDataRow: Error retrieving data from table ""tblAbsent"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Retrieve a single Absent record from the database
    ''' into a clsDbtblAbsent.clsDrtblAbsent object (TypedTableBase(Of tblAbsent) row)
    ''' using a LIKE comparison for strings
    ''' </summary>
    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection,
                                        ByVal ParamArray aspParams As SqlParameter()) As clsDbtblAbsent.clsDrtblAbsent

        Dim drtblAbsent As clsDbtblAbsent.clsDrtblAbsent = Nothing

        ' String values are matched with LIKE, so a wide pattern such as "%" can match many rows.
        ' Only the first is returned.
        Try
            ' Build SELECT string
            Dim strSelect As String = "SELECT " &
                                      "[AbsentID], " &
                                      "[AbsentDate], " &
                                      "[AbsentBoatID], " &
                                      "[AbsentReasonID], " &
                                      "[AbsentNote] " &
                                      "FROM [tblAbsent]"

            ' Build WHERE string from parameters
            Dim strWhere As New List(Of String)

            For Each spParam In aspParams
                ' Check the format of the name of the parameter
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Determine Parameter type
                If TypeOf (spParam.Value) Is String Then
                    strWhere.Add("[" & spParam.ParameterName.Trim("@") & "] LIKE " & spParam.ParameterName)
                Else
                    strWhere.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
                End If
            Next
            'Add WHERE to SELECT
            If strWhere.Count > 0 Then
                strSelect &= " WHERE " & Join(strWhere.ToArray(), " AND ")
            End If
            'Execute SQL
            Using scCommand As New SqlCommand(strSelect, scConnection)
                'Add any parameters
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dttblAbsent As New clsDttblAbsent
                        sdaAdapter.Fill(dttblAbsent)
                        If dttblAbsent.Rows.Count > 0 Then drtblAbsent = DirectCast(dttblAbsent.Rows(0), clsDrtblAbsent)
                    End Using
                End Using
            End Using

            Return drtblAbsent

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblAbsent.GetDataRow: Error retrieving data from table ""tblAbsent"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Retrieve a single Absent record from the database
    ''' into a clsDbtblAbsent.clsDrtblAbsent object (TypedTableBase(Of tblAbsent) row)
    ''' given a Primary Key
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection,
                                        ByVal intAbsentID As Integer) As clsDbtblAbsent.clsDrtblAbsent

        Dim drtblAbsent As clsDbtblAbsent.clsDrtblAbsent = Nothing

        ' Lookup is by AbsentID alone. Nothing means no record carries that ID.
        Try
            ' Build SELECT string
            Dim strSelect As String = "SELECT " &
                                      "[AbsentID], " &
                                      "[AbsentDate], " &
                                      "[AbsentBoatID], " &
                                      "[AbsentReasonID], " &
                                      "[AbsentNote] " &
                                      "FROM [tblAbsent] WHERE [AbsentID] = @AbsentID"

            'Execute SQL
            Using scCommand As New SqlCommand(strSelect, scConnection)
                'Add any parameters
                scCommand.Parameters.AddWithValue("@AbsentID", intAbsentID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dttblAbsent As New clsDttblAbsent
                        sdaAdapter.Fill(dttblAbsent)
                        ' AbsentID is the primary key, so at most one row can match here.
                        If dttblAbsent.Rows.Count > 0 Then drtblAbsent = DirectCast(dttblAbsent.Rows(0), clsDrtblAbsent)
                    End Using
                End Using
            End Using

            Return drtblAbsent

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblAbsent.GetDataRow: Error retrieving data from table ""tblAbsent"": " & ex.Message, ex)

        End Try

    End Function

#End Region

#Region " GetDataTable "
#Region " Without Parameters "

    ''' <summary>
    ''' Retrieve Absent records from the database
    ''' into a clsDttblAbsent object (TypedTableBase(Of tblAbsent) table)
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection) As clsDbtblAbsent.clsDttblAbsent

        Try

            ' Build SELECT string
            Dim strSelect As String = "SELECT " &
                                      "[AbsentID], " &
                                      "[AbsentDate], " &
                                      "[AbsentBoatID], " &
                                      "[AbsentReasonID], " &
                                      "[AbsentNote] " &
                                      "FROM [tblAbsent]"

            ' Execute SQL
            Using scCommand As New SqlCommand(strSelect, scConnection)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ' The table is created outside any Using and returned, so the caller owns it.
                    ' Leaving the Using blocks disposes only the command and the adapter.
                    Dim dttblAbsent As New clsDttblAbsent

                    sdaAdapter.Fill(dttblAbsent)

                    Return dttblAbsent

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblAbsent.GetDataTable: Error retrieving data from table ""tblAbsent"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Retrieve Absent records from the database
    ''' into a clsDttblAbsent object (TypedTableBase(Of tblAbsent) table)
    ''' and sort it by the ORDER BY string
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As clsDbtblAbsent.clsDttblAbsent

        ' CheckOrderBy runs while the string is built. An invalid sort throws before the database
        ' is touched.
        Try

            ' Build SELECT string
            Dim strSelect As String = "SELECT " &
                                      "[AbsentID], " &
                                      "[AbsentDate], " &
                                      "[AbsentBoatID], " &
                                      "[AbsentReasonID], " &
                                      "[AbsentNote] " &
                                      "FROM [tblAbsent] ORDER BY " & CheckOrderBy(strOrderBy)

            ' Execute SQL
            Using scCommand As New SqlCommand(strSelect, scConnection)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Dim dttblAbsent As New clsDttblAbsent

                    sdaAdapter.Fill(dttblAbsent)

                    Return dttblAbsent

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblAbsent.GetDataTable: Error retrieving data from table ""tblAbsent"": " & ex.Message, ex)

        End Try

    End Function

#End Region
#Region " With Parameters "

    ''' <summary>
    ''' Retrieve Absent records from the database
    ''' into a clsDttblAbsent object (TypedTableBase(Of tblAbsent) table)
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection,
                                        ByVal ParamArray aspParams As SqlParameter()) As clsDbtblAbsent.clsDttblAbsent

        ' This is an exact-match filter over the caller's connection. With no parameters the whole
        ' table is returned.
        Try
            ' Build SELECT string
            Dim strSelect As String = "SELECT " &
                                      "[AbsentID], " &
                                      "[AbsentDate], " &
                                      "[AbsentBoatID], " &
                                      "[AbsentReasonID], " &
                                      "[AbsentNote] " &
                                      "FROM [tblAbsent]"

            ' Build WHERE string from parameters
            Dim strWhere As New List(Of String)

            For Each spParam In aspParams
                ' Check the format of the name of the parameter
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                strWhere.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
            Next
            'Add WHERE to SELECT
            If strWhere.Count > 0 Then
                strSelect &= " WHERE " & Join(strWhere.ToArray(), " AND ")
            End If

            ' Execute SQL
            Using scCommand As New SqlCommand(strSelect, scConnection)
                'Add any parameters
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Dim dttblAbsent As New clsDttblAbsent

                    sdaAdapter.Fill(dttblAbsent)

                    Return dttblAbsent

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblAbsent.GetDataTable: Error retrieving data from table ""tblAbsent"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Retrieve Absent records from the database
    ''' into a clsDttblAbsent object (TypedTableBase(Of tblAbsent) table)
    ''' and sort it by the ORDER BY string
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String,
                                            ByVal scConnection As SqlConnection,
                                        ByVal ParamArray aspParams As SqlParameter()) As clsDbtblAbsent.clsDttblAbsent

        ' The WHERE clause is completed before ORDER BY is appended, because SQL Server requires
        ' WHERE to come first. Filter parameters and the sort string are checked separately.
        Try
            ' Build SELECT string
            Dim strSelect As String = "SELECT " &
                                      "[AbsentID], " &
                                      "[AbsentDate], " &
                                      "[AbsentBoatID], " &
                                      "[AbsentReasonID], " &
                                      "[AbsentNote] " &
                                      "FROM [tblAbsent]"

            ' Build WHERE string from parameters
            Dim strWhere As New List(Of String)

            For Each spParam In aspParams
                'Check the format of the name of the parameter
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                strWhere.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
            Next
            'Add WHERE to SELECT
            If strWhere.Count > 0 Then
                strSelect &= " WHERE " & Join(strWhere.ToArray(), " AND ")
            End If
            'Add ORDER BY
            strSelect &= " ORDER BY " & CheckOrderBy(strOrderBy)

            'Execute SQL
            Using scCommand As New SqlCommand(strSelect, scConnection)
                'Add any parameters
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Dim dttblAbsent As New clsDttblAbsent

                    sdaAdapter.Fill(dttblAbsent)

                    Return dttblAbsent

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblAbsent.GetDataTable: Error retrieving data from table ""tblAbsent"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Retrieve Absent records from the database
    ''' into a clsDttblAbsent object (TypedTableBase(Of tblAbsent) table)
    ''' using a LIKE comparison for strings
    ''' </summary>
    Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection,
                                        ByVal ParamArray aspParams As SqlParameter()) As clsDbtblAbsent.clsDttblAbsent

        ' String values are matched with LIKE and all others with "=". Wildcards must already be
        ' in the string values.
        Try

            ' Build SELECT string
            Dim strSelect As String = "SELECT " &
                                      "[AbsentID], " &
                                      "[AbsentDate], " &
                                      "[AbsentBoatID], " &
                                      "[AbsentReasonID], " &
                                      "[AbsentNote] " &
                                      "FROM [tblAbsent]"

            ' Build WHERE string from parameters
            Dim strWhere As New List(Of String)

            For Each spParam In aspParams
                ' Check the format of the name of the parameter
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Determine Parameter type
                If TypeOf (spParam.Value) Is String Then
                    strWhere.Add("[" & spParam.ParameterName.Trim("@") & "] LIKE " & spParam.ParameterName)
                Else
                    strWhere.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
                End If
            Next
            ' Add WHERE to SELECT
            If strWhere.Count > 0 Then
                strSelect &= " WHERE " & Join(strWhere.ToArray(), " AND ")
            End If

            ' Execute SQL
            Using scCommand As New SqlCommand(strSelect, scConnection)
                ' Add any parameters
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Dim dttblAbsent As New clsDttblAbsent

                    sdaAdapter.Fill(dttblAbsent)

                    Return dttblAbsent

                End Using
            End Using


        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblAbsent.GetDataTable: Error retrieving data from table ""tblAbsent"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Retrieve Absent records from the database
    ''' into a clsDttblAbsent object (TypedTableBase(Of tblAbsent) table)
    ''' using a LIKE comparison for strings
    ''' and sort it by the ORDER BY string
    ''' </summary>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String,
                                            ByVal scConnection As SqlConnection,
                                        ByVal ParamArray aspParams As SqlParameter()) As clsDbtblAbsent.clsDttblAbsent

        ' This combines GetDataTableLike with a checked ORDER BY. A bad sort string or parameter
        ' name throws before the query runs.
        Try
            ' Build SELECT string
            Dim strSelect As String = "SELECT " &
                                      "[AbsentID], " &
                                      "[AbsentDate], " &
                                      "[AbsentBoatID], " &
                                      "[AbsentReasonID], " &
                                      "[AbsentNote] " &
                                      "FROM [tblAbsent]"

            ' Build WHERE string from parameters
            Dim strWhere As New List(Of String)

            For Each spParam In aspParams
                'Check the format of the name of the parameter
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                'Determine Parameter type
                If TypeOf (spParam.Value) Is String Then
                    strWhere.Add("[" & spParam.ParameterName.Trim("@") & "] LIKE " & spParam.ParameterName)
                Else
                    strWhere.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
                End If
            Next
            ' Add WHERE to SELECT
            If strWhere.Count > 0 Then
                strSelect &= " WHERE " & Join(strWhere.ToArray(), " AND ")
            End If

            ' Add ORDER BY
            strSelect &= " ORDER BY " & CheckOrderBy(strOrderBy)
            ' Execute SQL
            Using scCommand As New SqlCommand(strSelect, scConnection)
                ' Add any parameters
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Dim dttblAbsent As New clsDttblAbsent

                    sdaAdapter.Fill(dttblAbsent)

                    Return dttblAbsent

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblAbsent.GetDataTable: Error retrieving data from table ""tblAbsent"": " & ex.Message, ex)

        End Try

    End Function

#End Region
#Region " With Primary Key "

    ''' <summary>
    ''' Retrieve Absent records from the database
    ''' into a clsDttblAbsent object (TypedTableBase(Of tblAbsent) table)
    ''' given a Primary Key
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection,
                                        ByVal intAbsentID As Integer) As clsDbtblAbsent.clsDttblAbsent

        ' The result is a table of zero or one row for the given AbsentID, so callers can bind it
        ' the same way as the filtered overloads.
        Try
            ' Build SELECT string
            Dim strSelect As String = "SELECT " &
                                      "[AbsentID], " &
                                      "[AbsentDate], " &
                                      "[AbsentBoatID], " &
                                      "[AbsentReasonID], " &
                                      "[AbsentNote] " &
                                      "FROM [tblAbsent] WHERE [AbsentID] = @AbsentID"

            ' Execute SQL
            Using scCommand As New SqlCommand(strSelect, scConnection)
                'Add any parameters
                scCommand.Parameters.AddWithValue("@AbsentID", intAbsentID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Dim dttblAbsent As New clsDttblAbsent

                    sdaAdapter.Fill(dttblAbsent)

                    Return dttblAbsent

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblAbsent.GetDataTable: Error retrieving data from table ""tblAbsent"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Retrieve Absent records from the database
    ''' into a clsDttblAbsent object (TypedTableBase(Of tblAbsent) table)
    ''' given a Primary Key
    ''' and sort it by the ORDER BY string
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String,
                                            ByVal scConnection As SqlConnection,
                                            ByVal intAbsentID As Integer) As clsDbtblAbsent.clsDttblAbsent

        ' Only one row can match the key, yet the sort string is still checked and must pass
        ' CheckOrderBy.
        Try
            ' Build SELECT string
            Dim strSelect As String = "SELECT " &
                                      "[AbsentID], " &
                                      "[AbsentDate], " &
                                      "[AbsentBoatID], " &
                                      "[AbsentReasonID], " &
                                      "[AbsentNote] " &
                                      "FROM [tblAbsent] WHERE [AbsentID] = @AbsentID ORDER BY " & CheckOrderBy(strOrderBy)

            ' Execute SQL
            Using scCommand As New SqlCommand(strSelect, scConnection)
                'Add any parameters
                scCommand.Parameters.AddWithValue("@AbsentID", intAbsentID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Dim dttblAbsent As New clsDttblAbsent

                    sdaAdapter.Fill(dttblAbsent)

                    Return dttblAbsent

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblAbsent.GetDataTable: Error retrieving data from table ""tblAbsent"": " & ex.Message, ex)

        End Try

    End Function

#End Region
#End Region

#Region " GetDataSet "
#Region " Without Parameters "

    ''' <summary>
    ''' Retrieve Absent recordset from the database
    ''' into a clsDstblAbsent object
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection) As clsDstblAbsent

        ' This returns a new clsDstblAbsent whose tblAbsent table holds every row. The caller owns
        ' the dataset.
        Try

            'SELECT command string
            Dim strSelect As String = "SELECT " &
                                      "[AbsentID], " &
                                      "[AbsentDate], " &
                                      "[AbsentBoatID], " &
                                      "[AbsentReasonID], " &
                                      "[AbsentNote] " &
                                      "FROM [tblAbsent]"

            'Execute SQL
            Using scCommand As New SqlCommand(strSelect, scConnection)

                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    Dim dsDstblAbsent As New clsDstblAbsent
                    sdaAdapter.Fill(dsDstblAbsent, "tblAbsent")
                    Return dsDstblAbsent
                End Using

            End Using


        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblAbsent.GetDataSet: Error retrieving data from table ""tblAbsent"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Retrieve Absent recordset from the database
    ''' into a clsDstblAbsent object
    ''' and sort it by the ORDER BY string
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As clsDstblAbsent

        ' An invalid sort string throws here, wrapped as a GetDataSet error, before the command is
        ' created.
        Try
            'SELECT command string
            Dim strSelect As String = "SELECT " &
                                      "[AbsentID], " &
                                      "[AbsentDate], " &
                                      "[AbsentBoatID], " &
                                      "[AbsentReasonID], " &
                                      "[AbsentNote] " &
                                      "FROM [tblAbsent] ORDER BY " & CheckOrderBy(strOrderBy)

            'Execute SQL
            Using scCommand As New SqlCommand(strSelect, scConnection)

                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    Dim dsDstblAbsent As New clsDstblAbsent
                    sdaAdapter.Fill(dsDstblAbsent, "tblAbsent")
                    Return dsDstblAbsent
                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblAbsent.GetDataSet: Error retrieving data from table ""tblAbsent"": " & ex.Message, ex)

        End Try

    End Function

#End Region
#End Region

#Region " CheckOrderBy "

    ''' <summary>
    ''' Make sure an ORDER BY string only holds column names, commas and ASC/DESC
    ''' </summary>
    Private Shared Function CheckOrderBy(ByVal strOrderBy As String) As String

        ' Nothing, an empty and a blank string skip the pattern check and sort by the primary key.
        If String.IsNullOrWhiteSpace(strOrderBy) Then Return "[AbsentID]"

        ' A sort item is a bare word or a bracketed name holding no [, ], ; or '. It may be
        ' dotted, as in t.[AbsentDate], and may end with ASC or DESC in any letter case. Because
        ' \w also matches digits, "2 DESC" passes and sorts by column position.
        Dim strColumn As String = "(\[[^\[\];']+\]|\w+)(\.(\[[^\[\];']+\]|\w+))*(\s+(ASC|DESC))?"
        Dim strPattern As String = "^\s*" & strColumn & "(\s*,\s*" & strColumn & ")*\s*$"

        ' The whole string must be a comma list of sort items, because the pattern is anchored at
        ' both ends. A match found only somewhere inside the string is not enough. For example
        ' "[AbsentDate] DESC, AbsentID" passes, while "AbsentDate; SELECT 1" and "AbsentDate DESC
        ' DESC" throw.
        If Not Regex.IsMatch(strOrderBy, strPattern, RegexOptions.IgnoreCase) Then
            ' Callers build the SQL inside their Try blocks, so this reaches them wrapped in an
            ' ApplicationException. It is raised before any command runs.
            Throw New ArgumentException("Invalid ORDER BY string: " & strOrderBy)
        End If

        Return strOrderBy

    End Function

#End Region

#End Region

End Class
