Partial Friend NotInheritable Class clsDbtblSheets

    '''<summary>
    '''Inserts a record into table "tblSheets".
    '''</summary>
    '''<param name="dtSheetDate">A Nullable(Of DateTime) value for column [SheetDate].</param>
    '''<param name="intSheetEmployeeID">A Nullable(Of Integer) value for column [SheetEmployeeID].</param>
    '''<param name="blnSheetSnapshot">A Nullable(Of Boolean) value for column [SheetSnapshot].</param>
    '''<param name="intSheetDailyStaff">A Nullable(Of Integer) value for column [SheetDailyStaff].</param>
    '''<returns>The new record's [SheetID] value.</returns>
    Friend Shared Overloads Function Insert( _
            ByVal dtSheetDate As System.Nullable(Of Date), _
            ByVal intSheetEmployeeID As System.Nullable(Of Integer), _
            ByVal blnSheetSnapshot As System.Nullable(Of Boolean), _
            ByVal intSheetDailyStaff As System.Nullable(Of Integer) _
        ) As Integer

        ' SheetID is left to the table to assign, and the method reads it back afterwards. This
        ' works only if the table generates an identity value on insert.
        Const cstrSQL As String = _
            "INSERT INTO [tblSheets] " & _
            "([SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff]) " & _
                "VALUES " & _
            "(@SheetDate, @SheetEmployeeID, @SheetSnapshot, @SheetDailyStaff)"

        Try

            ' Each call opens its own connection and the insert commits on its own. Two calls in
            ' sequence are therefore not atomic together; the transaction overloads exist for
            ' that.
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(cstrSQL, scConnection)

                    ' associate parameters with columns, accounting for possible Nulls

                    If (Not dtSheetDate.HasValue) Then
                        ' A Nullable without a value must be sent as DBNull.Value. SqlClient
                        ' treats a parameter whose Value is Nothing as not supplied, and the
                        ' statement then fails instead of storing NULL.
                        scCommand.Parameters.Add("@SheetDate", SqlDbType.DateTime2).Value = DBNull.Value
                    Else
                        ' DateTime2 covers the whole .NET Date range, years 1 to 9999 in 100 ns
                        ' ticks, so no Date is rejected on the client. Any narrowing to the
                        ' column's own type happens on the server.
                        scCommand.Parameters.Add("@SheetDate", SqlDbType.DateTime2).Value = dtSheetDate
                    End If

                    If (Not intSheetEmployeeID.HasValue) Then
                        scCommand.Parameters.Add("@SheetEmployeeID", SqlDbType.Int).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@SheetEmployeeID", SqlDbType.Int).Value = intSheetEmployeeID
                    End If

                    If (Not blnSheetSnapshot.HasValue) Then
                        scCommand.Parameters.Add("@SheetSnapshot", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        ' Bit sends True as 1 and False as 0.
                        scCommand.Parameters.Add("@SheetSnapshot", SqlDbType.Bit).Value = blnSheetSnapshot
                    End If

                    ' A staff count of 0 has a value and is stored as 0. Only an empty Nullable
                    ' becomes NULL.
                    If (Not intSheetDailyStaff.HasValue) Then
                        scCommand.Parameters.Add("@SheetDailyStaff", SqlDbType.Int).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@SheetDailyStaff", SqlDbType.Int).Value = intSheetDailyStaff
                    End If

                    ' The affected-row count is not checked. A failed insert shows up only as an
                    ' exception, never as a count of zero.
                    scCommand.ExecuteNonQuery()

                End Using

                ' @@Identity is kept per connection, so this query has to run on the same
                ' connection as the insert and after it. On another connection it would return
                ' some other value or NULL. It also reflects identity values produced by any
                ' trigger the insert fires.
                Using scCommand As New SqlClient.SqlCommand("SELECT @@Identity", scConnection)

                    ' @@Identity comes back as a numeric(38,0) decimal, which CInt converts to
                    ' Integer. If the insert produced no identity value, the result is DBNull and
                    ' CInt throws, which surfaces as the ApplicationException below. A value above
                    ' 2147483647 fails the same way.
                    Insert = CInt(scCommand.ExecuteScalar())

                End Using

                ' End Using closes the connection as well. On an exception this line is skipped,
                ' and End Using still releases the connection.
                scConnection.Close()

            End Using

        Catch Exc As System.Threading.ThreadAbortException
            ' It is rethrown unchanged so an abort keeps its own type rather than being wrapped.
            ' The runtime would raise it again at the end of the catch block anyway.
            Throw
        Catch Exc As Exception
            ' Every other failure reaches the caller as an ApplicationException with the original
            ' as InnerException. This includes a SqlException for constraint or type errors and
            ' the casts above. Callers must look at InnerException to tell these apart.
            Throw New ApplicationException("clsDbtblSheets.Insert: Error inserting record to table ""tblSheets"": " & Exc.Message, Exc)
        End Try

    End Function

    '''<summary>
    '''Inserts a record into table "tblSheets".
    '''</summary>
    '''<param name="intSheetID">An Integer value for column [SheetID].</param>
    '''<param name="dtSheetDate">A Nullable(Of DateTime) value for column [SheetDate].</param>
    '''<param name="intSheetEmployeeID">A Nullable(Of Integer) value for column [SheetEmployeeID].</param>
    '''<param name="blnSheetSnapshot">A Nullable(Of Boolean) value for column [SheetSnapshot].</param>
    '''<param name="intSheetDailyStaff">A Nullable(Of Integer) value for column [SheetDailyStaff].</param>
    Friend Shared Overloads Sub Insert( _
            ByVal intSheetID As Integer, _
            ByVal dtSheetDate As System.Nullable(Of Date), _
            ByVal intSheetEmployeeID As System.Nullable(Of Integer), _
            ByVal blnSheetSnapshot As System.Nullable(Of Boolean), _
            ByVal intSheetDailyStaff As System.Nullable(Of Integer) _
        )

        ' SheetID is supplied by the caller here. A duplicate key fails with a SqlException.
        ' SheetID is an identity column, so IDENTITY_INSERT is turned on for the insert.
        Const cstrSQL As String = _
            "SET IDENTITY_INSERT [tblSheets] ON; INSERT INTO [tblSheets] " & _
            "([SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff]) " & _
                "VALUES " & _
            "(@SheetID, @SheetDate, @SheetEmployeeID, @SheetSnapshot, @SheetDailyStaff); SET IDENTITY_INSERT [tblSheets] OFF"

        Try

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(cstrSQL, scConnection)

                    ' associate parameters with columns, accounting for possible Nulls

                    scCommand.Parameters.Add("@SheetID", SqlDbType.Int).Value = intSheetID

                    If (Not dtSheetDate.HasValue) Then
                        scCommand.Parameters.Add("@SheetDate", SqlDbType.DateTime2).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@SheetDate", SqlDbType.DateTime2).Value = dtSheetDate
                    End If

                    If (Not intSheetEmployeeID.HasValue) Then
                        scCommand.Parameters.Add("@SheetEmployeeID", SqlDbType.Int).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@SheetEmployeeID", SqlDbType.Int).Value = intSheetEmployeeID
                    End If

                    If (Not blnSheetSnapshot.HasValue) Then
                        scCommand.Parameters.Add("@SheetSnapshot", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@SheetSnapshot", SqlDbType.Bit).Value = blnSheetSnapshot
                    End If

                    If (Not intSheetDailyStaff.HasValue) Then
                        scCommand.Parameters.Add("@SheetDailyStaff", SqlDbType.Int).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@SheetDailyStaff", SqlDbType.Int).Value = intSheetDailyStaff
                    End If

                    scCommand.ExecuteNonQuery()

                End Using

                ' Nothing is read back, since the caller already supplied the key.
                scConnection.Close()

            End Using

        Catch Exc As System.Threading.ThreadAbortException
            Throw
        Catch Exc As Exception
            Throw New ApplicationException("clsDbtblSheets.Insert: Error inserting record to table ""tblSheets"": " & Exc.Message, Exc)
        End Try

    End Sub

    '''<summary>
    ''' Inserts a new record to "tblSheets" using values from its DataRow parameter <paramref name="drRow"/>.
    ''' This overload only handles auto-assigned key values by updating the value of the record's
    ''' primary key back to the DataRow.
    '''</summary>
    '''<param name="drRow">
    ''' The DataRow object. You must specify values for each and every column except for columns mapped
    ''' to auto-assigned primary keys or columns to which Scripting translated Timestamp data types.
    ''' On exit, this method will update primary key column values of the inserted record back to the DataRow for
    ''' auto-assigned primary keys.
    ''' </param>
    Friend Shared Sub InsertAutoKeys( _
            ByVal drRow As clsDbtblSheets.clsDrtblSheets _
        )

        ' SheetID is left out of the column list, so any value already in the row's SheetID is
        ' ignored here and overwritten after a successful insert.
        Const cstrSQL As String = _
            "INSERT INTO [tblSheets] " & _
            "([SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff]) " & _
                "VALUES " & _
            "(@SheetDate, @SheetEmployeeID, @SheetSnapshot, @SheetDailyStaff)"

        Try

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                scConnection.Open()

                ' Row values are passed through without a HasValue test because a null DataRow
                ' column already holds DBNull.Value. A column name that is absent from the row's
                ' table throws ArgumentException, which is wrapped below.
                Using scCommand As New SqlClient.SqlCommand(cstrSQL, scConnection)

                    ' associate parameters with columns, accounting for possible Nulls

                    scCommand.Parameters.Add("@SheetDate", SqlDbType.DateTime2).Value = drRow.Item("SheetDate")
                    scCommand.Parameters.Add("@SheetEmployeeID", SqlDbType.Int).Value = drRow.Item("SheetEmployeeID")
                    scCommand.Parameters.Add("@SheetSnapshot", SqlDbType.Bit).Value = drRow.Item("SheetSnapshot")
                    scCommand.Parameters.Add("@SheetDailyStaff", SqlDbType.Int).Value = drRow.Item("SheetDailyStaff")

                    scCommand.ExecuteNonQuery()

                End Using

                Using scCommand As New SqlClient.SqlCommand("SELECT @@Identity", scConnection)

                    ' The identity decimal is stored into the row without CInt, so the row's
                    ' SheetID column type decides the conversion. A DBNull result is written as it
                    ' is, which throws if that column disallows nulls.
                    drRow.Item("SheetID") = scCommand.ExecuteScalar()

                End Using

                scConnection.Close()

            End Using

        Catch Exc As System.Threading.ThreadAbortException
            Throw
        Catch Exc As Exception
            Throw New ApplicationException("clsDbtblSheets.InsertAutoKeys: Error inserting record to table ""tblSheets"": " & Exc.Message, Exc)
        End Try

    End Sub

    '''<summary>
    ''' Insert a new record to "tblSheets" using values from its DataRow parameter <paramref name="drRow"/>.
    ''' Use this overload for tables with no auto-assigned primary keys.
    '''</summary>
    '''<param name="drRow">
    ''' The DataRow object. You must specify values for each and every column except for columns to which
    ''' Scripting translated Timestamp data types.
    ''' </param>
    Friend Shared Sub InsertManualKeys( _
            ByVal drRow As clsDbtblSheets.clsDrtblSheets _
        )

        ' Unlike InsertAutoKeys, SheetID is taken from the row and sent, so the row must already
        ' hold a key. A DBNull SheetID is sent as NULL and is refused if the column disallows
        ' nulls.
        Const cstrSQL As String = _
            "SET IDENTITY_INSERT [tblSheets] ON; INSERT INTO [tblSheets] " & _
            "([SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff]) " & _
                "VALUES " & _
            "(@SheetID, @SheetDate, @SheetEmployeeID, @SheetSnapshot, @SheetDailyStaff); SET IDENTITY_INSERT [tblSheets] OFF"

        Try

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(cstrSQL, scConnection)

                    ' associate parameters with columns, accounting for possible Nulls

                    scCommand.Parameters.Add("@SheetID", SqlDbType.Int).Value = drRow.Item("SheetID")
                    scCommand.Parameters.Add("@SheetDate", SqlDbType.DateTime2).Value = drRow.Item("SheetDate")
                    scCommand.Parameters.Add("@SheetEmployeeID", SqlDbType.Int).Value = drRow.Item("SheetEmployeeID")
                    scCommand.Parameters.Add("@SheetSnapshot", SqlDbType.Bit).Value = drRow.Item("SheetSnapshot")
                    scCommand.Parameters.Add("@SheetDailyStaff", SqlDbType.Int).Value = drRow.Item("SheetDailyStaff")

                    scCommand.ExecuteNonQuery()

                End Using

                scConnection.Close()

            End Using

        Catch Exc As System.Threading.ThreadAbortException
            Throw
        Catch Exc As Exception
            Throw New ApplicationException("clsDbtblSheets.Insert: Error inserting record to table ""tblSheets"": " & Exc.Message, Exc)
        End Try

    End Sub

    '''<summary>
    '''Inserts a record into table "tblSheets".
    '''</summary>
    '''<param name="scConnection">An open SqlConnection object. The SqlConnection object must exist before calling this method.</param>
    '''<param name="dtSheetDate">A Nullable(Of DateTime) value for column [SheetDate].</param>
    '''<param name="intSheetEmployeeID">A Nullable(Of Integer) value for column [SheetEmployeeID].</param>
    '''<param name="blnSheetSnapshot">A Nullable(Of Boolean) value for column [SheetSnapshot].</param>
    '''<param name="intSheetDailyStaff">A Nullable(Of Integer) value for column [SheetDailyStaff].</param>
    '''<returns>The new record's [SheetID] value.</returns>
    Friend Shared Overloads Function Insert( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal dtSheetDate As System.Nullable(Of Date), _
            ByVal intSheetEmployeeID As System.Nullable(Of Integer), _
            ByVal blnSheetSnapshot As System.Nullable(Of Boolean), _
            ByVal intSheetDailyStaff As System.Nullable(Of Integer) _
        ) As Integer

        Const cstrSQL As String = _
            "INSERT INTO [tblSheets] " & _
            "([SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff]) " & _
                "VALUES " & _
            "(@SheetDate, @SheetEmployeeID, @SheetSnapshot, @SheetDailyStaff)"

        Try

            ' The caller owns this connection. It must already be open, and it is neither opened,
            ' closed nor disposed here, so it stays open after both success and failure. If a
            ' SqlTransaction is pending on it, SqlClient rejects these unenlisted commands with
            ' InvalidOperationException; use the overloads that take stTransaction in that case.
            Using scCommand As New SqlClient.SqlCommand(cstrSQL, scConnection)

                ' associate parameters with columns, accounting for possible Nulls

                If (Not dtSheetDate.HasValue) Then
                    scCommand.Parameters.Add("@SheetDate", SqlDbType.DateTime2).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@SheetDate", SqlDbType.DateTime2).Value = dtSheetDate
                End If

                If (Not intSheetEmployeeID.HasValue) Then
                    scCommand.Parameters.Add("@SheetEmployeeID", SqlDbType.Int).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@SheetEmployeeID", SqlDbType.Int).Value = intSheetEmployeeID
                End If

                If (Not blnSheetSnapshot.HasValue) Then
                    scCommand.Parameters.Add("@SheetSnapshot", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@SheetSnapshot", SqlDbType.Bit).Value = blnSheetSnapshot
                End If

                If (Not intSheetDailyStaff.HasValue) Then
                    scCommand.Parameters.Add("@SheetDailyStaff", SqlDbType.Int).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@SheetDailyStaff", SqlDbType.Int).Value = intSheetDailyStaff
                End If

                scCommand.ExecuteNonQuery()

            End Using

            Using scCommand As New SqlClient.SqlCommand("SELECT @@Identity", scConnection)

                Insert = CInt(scCommand.ExecuteScalar())

            End Using

        Catch Exc As System.Threading.ThreadAbortException
            Throw
        Catch Exc As Exception
            Throw New ApplicationException("clsDbtblSheets.Insert: Error inserting record to table ""tblSheets"": " & Exc.Message, Exc)
        End Try

    End Function

    '''<summary>
    '''Inserts a record into table "tblSheets".
    '''</summary>
    '''<param name="scConnection">An open SqlConnection object. The SqlConnection object must exist before calling this method.</param>
    '''<param name="intSheetID">An Integer value for column [SheetID].</param>
    '''<param name="dtSheetDate">A Nullable(Of DateTime) value for column [SheetDate].</param>
    '''<param name="intSheetEmployeeID">A Nullable(Of Integer) value for column [SheetEmployeeID].</param>
    '''<param name="blnSheetSnapshot">A Nullable(Of Boolean) value for column [SheetSnapshot].</param>
    '''<param name="intSheetDailyStaff">A Nullable(Of Integer) value for column [SheetDailyStaff].</param>
    Friend Shared Overloads Sub Insert( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal intSheetID As Integer, _
            ByVal dtSheetDate As System.Nullable(Of Date), _
            ByVal intSheetEmployeeID As System.Nullable(Of Integer), _
            ByVal blnSheetSnapshot As System.Nullable(Of Boolean), _
            ByVal intSheetDailyStaff As System.Nullable(Of Integer) _
        )

        Const cstrSQL As String = _
            "SET IDENTITY_INSERT [tblSheets] ON; INSERT INTO [tblSheets] " & _
            "([SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff]) " & _
                "VALUES " & _
            "(@SheetID, @SheetDate, @SheetEmployeeID, @SheetSnapshot, @SheetDailyStaff); SET IDENTITY_INSERT [tblSheets] OFF"

        Try

            Using scCommand As New SqlClient.SqlCommand(cstrSQL, scConnection)

                ' associate parameters with columns, accounting for possible Nulls

                scCommand.Parameters.Add("@SheetID", SqlDbType.Int).Value = intSheetID

                If (Not dtSheetDate.HasValue) Then
                    scCommand.Parameters.Add("@SheetDate", SqlDbType.DateTime2).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@SheetDate", SqlDbType.DateTime2).Value = dtSheetDate
                End If

                If (Not intSheetEmployeeID.HasValue) Then
                    scCommand.Parameters.Add("@SheetEmployeeID", SqlDbType.Int).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@SheetEmployeeID", SqlDbType.Int).Value = intSheetEmployeeID
                End If

                If (Not blnSheetSnapshot.HasValue) Then
                    scCommand.Parameters.Add("@SheetSnapshot", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@SheetSnapshot", SqlDbType.Bit).Value = blnSheetSnapshot
                End If

                If (Not intSheetDailyStaff.HasValue) Then
                    scCommand.Parameters.Add("@SheetDailyStaff", SqlDbType.Int).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@SheetDailyStaff", SqlDbType.Int).Value = intSheetDailyStaff
                End If

                scCommand.ExecuteNonQuery()

            End Using

        Catch Exc As System.Threading.ThreadAbortException
            Throw
        Catch Exc As Exception
            Throw New ApplicationException("clsDbtblSheets.Insert: Error inserting record to table ""tblSheets"": " & Exc.Message, Exc)
        End Try

    End Sub

    '''<summary>
    ''' Inserts a new record to "tblSheets" using values from its DataRow parameter <paramref name="drRow"/>.
    ''' This overload only handles auto-assigned key values by updating the value of the record's
    ''' primary key back to the DataRow.
    '''</summary>
    '''<param name="scConnection">An open SqlConnection object. The SqlConnection object must exist before calling this method.</param>
    '''<param name="drRow">
    ''' The DataRow object. You must specify values for each and every column except for columns mapped
    ''' to auto-assigned primary keys or columns to which Scripting translated Timestamp data types.
    ''' On exit, this method will update primary key column values of the inserted record back to the DataRow for
    ''' auto-assigned primary keys.
    ''' </param>
    Friend Shared Sub InsertAutoKeys( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal drRow As clsDbtblSheets.clsDrtblSheets _
        )

        Const cstrSQL As String = _
            "INSERT INTO [tblSheets] " & _
            "([SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff]) " & _
                "VALUES " & _
            "(@SheetDate, @SheetEmployeeID, @SheetSnapshot, @SheetDailyStaff)"

        Try

            Using scCommand As New SqlClient.SqlCommand(cstrSQL, scConnection)

                ' associate parameters with columns, accounting for possible Nulls

                scCommand.Parameters.Add("@SheetDate", SqlDbType.DateTime2).Value = drRow.Item("SheetDate")
                scCommand.Parameters.Add("@SheetEmployeeID", SqlDbType.Int).Value = drRow.Item("SheetEmployeeID")
                scCommand.Parameters.Add("@SheetSnapshot", SqlDbType.Bit).Value = drRow.Item("SheetSnapshot")
                scCommand.Parameters.Add("@SheetDailyStaff", SqlDbType.Int).Value = drRow.Item("SheetDailyStaff")

                scCommand.ExecuteNonQuery()

            End Using

            ' As in the connection-less InsertAutoKeys, the raw scalar goes into the row. Here it
            ' is read on the caller's still-open connection, which keeps the @@Identity scope of
            ' the insert.
            Using scCommand As New SqlClient.SqlCommand("SELECT @@Identity", scConnection)

                drRow.Item("SheetID") = scCommand.ExecuteScalar()

            End Using

        Catch Exc As System.Threading.ThreadAbortException
            Throw
        Catch Exc As Exception
            Throw New ApplicationException("clsDbtblSheets.InsertAutoKeys: Error inserting record to table ""tblSheets"": " & Exc.Message, Exc)
        End Try

    End Sub

    '''<summary>
    ''' Insert a new record to "tblSheets" using values from its DataRow parameter <paramref name="drRow"/>.
    ''' Use this overload for tables with no auto-assigned primary keys.
    '''</summary>
    '''<param name="scConnection">An open SqlConnection object. The SqlConnection object must exist before calling this method.</param>
    '''<param name="drRow">
    ''' The DataRow object. You must specify values for each and every column except for columns to which
    ''' Scripting translated Timestamp data types.
    ''' </param>
    Friend Shared Sub InsertManualKeys( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal drRow As clsDbtblSheets.clsDrtblSheets _
        )

        Const cstrSQL As String = _
            "SET IDENTITY_INSERT [tblSheets] ON; INSERT INTO [tblSheets] " & _
            "([SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff]) " & _
                "VALUES " & _
            "(@SheetID, @SheetDate, @SheetEmployeeID, @SheetSnapshot, @SheetDailyStaff); SET IDENTITY_INSERT [tblSheets] OFF"

        Try

            Using scCommand As New SqlClient.SqlCommand(cstrSQL, scConnection)

                ' associate parameters with columns, accounting for possible Nulls

                scCommand.Parameters.Add("@SheetID", SqlDbType.Int).Value = drRow.Item("SheetID")
                scCommand.Parameters.Add("@SheetDate", SqlDbType.DateTime2).Value = drRow.Item("SheetDate")
                scCommand.Parameters.Add("@SheetEmployeeID", SqlDbType.Int).Value = drRow.Item("SheetEmployeeID")
                scCommand.Parameters.Add("@SheetSnapshot", SqlDbType.Bit).Value = drRow.Item("SheetSnapshot")
                scCommand.Parameters.Add("@SheetDailyStaff", SqlDbType.Int).Value = drRow.Item("SheetDailyStaff")

                scCommand.ExecuteNonQuery()

            End Using

        Catch Exc As System.Threading.ThreadAbortException
            Throw
        Catch Exc As Exception
            Throw New ApplicationException("clsDbtblSheets.Insert: Error inserting record to table ""tblSheets"": " & Exc.Message, Exc)
        End Try

    End Sub

    '''<summary>
    '''Inserts a record into table "tblSheets".
    '''</summary>
    '''<param name="scConnection">An open SqlConnection object. The SqlConnection object must exist before calling this method.</param>
    '''<param name="stTransaction">An existing open SqlTransaction object.</param>
    '''<param name="dtSheetDate">A Nullable(Of DateTime) value for column [SheetDate].</param>
    '''<param name="intSheetEmployeeID">A Nullable(Of Integer) value for column [SheetEmployeeID].</param>
    '''<param name="blnSheetSnapshot">A Nullable(Of Boolean) value for column [SheetSnapshot].</param>
    '''<param name="intSheetDailyStaff">A Nullable(Of Integer) value for column [SheetDailyStaff].</param>
    '''<returns>The new record's [SheetID] value.</returns>
    Friend Shared Overloads Function Insert( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal stTransaction As SqlClient.SqlTransaction, _
            ByVal dtSheetDate As System.Nullable(Of Date), _
            ByVal intSheetEmployeeID As System.Nullable(Of Integer), _
            ByVal blnSheetSnapshot As System.Nullable(Of Boolean), _
            ByVal intSheetDailyStaff As System.Nullable(Of Integer) _
        ) As Integer

        Const cstrSQL As String = _
            "INSERT INTO [tblSheets] " & _
            "([SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff]) " & _
                "VALUES " & _
            "(@SheetDate, @SheetEmployeeID, @SheetSnapshot, @SheetDailyStaff)"

        Try

            ' Both commands carry stTransaction, because SqlClient requires this while a
            ' transaction is pending on the connection. The new row is visible only inside that
            ' transaction until the caller commits. Rolling back removes the row, but the identity
            ' value it used is not handed out again.
            Using scCommand As New SqlClient.SqlCommand(cstrSQL, scConnection, stTransaction)

                ' associate parameters with columns, accounting for possible Nulls

                If (Not dtSheetDate.HasValue) Then
                    scCommand.Parameters.Add("@SheetDate", SqlDbType.DateTime2).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@SheetDate", SqlDbType.DateTime2).Value = dtSheetDate
                End If

                If (Not intSheetEmployeeID.HasValue) Then
                    scCommand.Parameters.Add("@SheetEmployeeID", SqlDbType.Int).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@SheetEmployeeID", SqlDbType.Int).Value = intSheetEmployeeID
                End If

                If (Not blnSheetSnapshot.HasValue) Then
                    scCommand.Parameters.Add("@SheetSnapshot", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@SheetSnapshot", SqlDbType.Bit).Value = blnSheetSnapshot
                End If

                If (Not intSheetDailyStaff.HasValue) Then
                    scCommand.Parameters.Add("@SheetDailyStaff", SqlDbType.Int).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@SheetDailyStaff", SqlDbType.Int).Value = intSheetDailyStaff
                End If

                scCommand.ExecuteNonQuery()

            End Using

            ' The identity query must be enlisted in the same transaction as the insert, or
            ' SqlClient throws before running it.
            Using scCommand As New SqlClient.SqlCommand("SELECT @@Identity", scConnection, stTransaction)

                ' The ID is returned before any commit. If the caller later rolls back, this
                ' SheetID points to no row.
                Insert = CInt(scCommand.ExecuteScalar())

            End Using

        Catch Exc As System.Threading.ThreadAbortException
            Throw
        Catch Exc As Exception
            Throw New ApplicationException("clsDbtblSheets.Insert: Error inserting record to table ""tblSheets"": " & Exc.Message, Exc)
        End Try

    End Function

    '''<summary>
    '''Inserts a record into table "tblSheets".
    '''</summary>
    '''<param name="scConnection">An open SqlConnection object. The SqlConnection object must exist before calling this method.</param>
    '''<param name="stTransaction">An existing open SqlTransaction object.</param>
    '''<param name="intSheetID">An Integer value for column [SheetID].</param>
    '''<param name="dtSheetDate">A Nullable(Of DateTime) value for column [SheetDate].</param>
    '''<param name="intSheetEmployeeID">A Nullable(Of Integer) value for column [SheetEmployeeID].</param>
    '''<param name="blnSheetSnapshot">A Nullable(Of Boolean) value for column [SheetSnapshot].</param>
    '''<param name="intSheetDailyStaff">A Nullable(Of Integer) value for column [SheetDailyStaff].</param>
    Friend Shared Overloads Sub Insert( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal stTransaction As SqlClient.SqlTransaction, _
            ByVal intSheetID As Integer, _
            ByVal dtSheetDate As System.Nullable(Of Date), _
            ByVal intSheetEmployeeID As System.Nullable(Of Integer), _
            ByVal blnSheetSnapshot As System.Nullable(Of Boolean), _
            ByVal intSheetDailyStaff As System.Nullable(Of Integer) _
        )

        Const cstrSQL As String = _
            "SET IDENTITY_INSERT [tblSheets] ON; INSERT INTO [tblSheets] " & _
            "([SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff]) " & _
                "VALUES " & _
            "(@SheetID, @SheetDate, @SheetEmployeeID, @SheetSnapshot, @SheetDailyStaff); SET IDENTITY_INSERT [tblSheets] OFF"

        Try

            ' Nothing is committed or rolled back here. After a failure the transaction is still
            ' the caller's to end, and no row from this call is committed unless the caller
            ' commits.
            Using scCommand As New SqlClient.SqlCommand(cstrSQL, scConnection, stTransaction)

                ' associate parameters with columns, accounting for possible Nulls

                scCommand.Parameters.Add("@SheetID", SqlDbType.Int).Value = intSheetID

                If (Not dtSheetDate.HasValue) Then
                    scCommand.Parameters.Add("@SheetDate", SqlDbType.DateTime2).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@SheetDate", SqlDbType.DateTime2).Value = dtSheetDate
                End If

                If (Not intSheetEmployeeID.HasValue) Then
                    scCommand.Parameters.Add("@SheetEmployeeID", SqlDbType.Int).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@SheetEmployeeID", SqlDbType.Int).Value = intSheetEmployeeID
                End If

                If (Not blnSheetSnapshot.HasValue) Then
                    scCommand.Parameters.Add("@SheetSnapshot", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@SheetSnapshot", SqlDbType.Bit).Value = blnSheetSnapshot
                End If

                If (Not intSheetDailyStaff.HasValue) Then
                    scCommand.Parameters.Add("@SheetDailyStaff", SqlDbType.Int).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@SheetDailyStaff", SqlDbType.Int).Value = intSheetDailyStaff
                End If

                scCommand.ExecuteNonQuery()

            End Using

        Catch Exc As System.Threading.ThreadAbortException
            Throw
        Catch Exc As Exception
            Throw New ApplicationException("clsDbtblSheets.Insert: Error inserting record to table ""tblSheets"": " & Exc.Message, Exc)
        End Try

    End Sub

    '''<summary>
    ''' Inserts a new record to "tblSheets" using values from its DataRow parameter <paramref name="drRow"/>.
    ''' This overload only handles auto-assigned key values by updating the value of the record's
    ''' primary key back to the DataRow.
    '''</summary>
    '''<param name="scConnection">An open SqlConnection object. The SqlConnection object must exist before calling this method.</param>
    '''<param name="stTransaction">An existing open SqlTransaction object.</param>
    '''<param name="drRow">
    ''' The DataRow object. You must specify values for each and every column except for columns mapped
    ''' to auto-assigned primary keys or columns to which Scripting translated Timestamp data types.
    ''' On exit, this method will update primary key column values of the inserted record back to the DataRow for
    ''' auto-assigned primary keys.
    ''' </param>
    Friend Shared Sub InsertAutoKeys( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal stTransaction As SqlClient.SqlTransaction, _
            ByVal drRow As clsDbtblSheets.clsDrtblSheets _
        )

        Const cstrSQL As String = _
            "INSERT INTO [tblSheets] " & _
            "([SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff]) " & _
                "VALUES " & _
            "(@SheetDate, @SheetEmployeeID, @SheetSnapshot, @SheetDailyStaff)"

        Try

            Using scCommand As New SqlClient.SqlCommand(cstrSQL, scConnection, stTransaction)

                ' associate parameters with columns, accounting for possible Nulls

                scCommand.Parameters.Add("@SheetDate", SqlDbType.DateTime2).Value = drRow.Item("SheetDate")
                scCommand.Parameters.Add("@SheetEmployeeID", SqlDbType.Int).Value = drRow.Item("SheetEmployeeID")
                scCommand.Parameters.Add("@SheetSnapshot", SqlDbType.Bit).Value = drRow.Item("SheetSnapshot")
                scCommand.Parameters.Add("@SheetDailyStaff", SqlDbType.Int).Value = drRow.Item("SheetDailyStaff")

                scCommand.ExecuteNonQuery()

            End Using

            Using scCommand As New SqlClient.SqlCommand("SELECT @@Identity", scConnection, stTransaction)

                ' The row now holds a key whose record exists only once the caller commits the
                ' transaction.
                drRow.Item("SheetID") = scCommand.ExecuteScalar()

            End Using

        Catch Exc As System.Threading.ThreadAbortException
            Throw
        Catch Exc As Exception
            Throw New ApplicationException("clsDbtblSheets.InsertAutoKeys: Error inserting record to table ""tblSheets"": " & Exc.Message, Exc)
        End Try

    End Sub

    '''<summary>
    ''' Insert a new record to "tblSheets" using values from its DataRow parameter <paramref name="drRow"/>.
    ''' Use this overload for tables with no auto-assigned primary keys.
    '''</summary>
    '''<param name="scConnection">An open SqlConnection object. The SqlConnection object must exist before calling this method.</param>
    '''<param name="stTransaction">An existing open SqlTransaction object.</param>
    '''<param name="drRow">
    ''' The DataRow object. You must specify values for each and every column except for columns to which
    ''' Scripting translated Timestamp data types.
    ''' </param>
    Friend Shared Sub InsertManualKeys( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal stTransaction As SqlClient.SqlTransaction, _
            ByVal drRow As clsDbtblSheets.clsDrtblSheets _
        )

        Const cstrSQL As String = _
            "SET IDENTITY_INSERT [tblSheets] ON; INSERT INTO [tblSheets] " & _
            "([SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff]) " & _
                "VALUES " & _
            "(@SheetID, @SheetDate, @SheetEmployeeID, @SheetSnapshot, @SheetDailyStaff); SET IDENTITY_INSERT [tblSheets] OFF"

        Try

            ' SheetID comes from the row. The null and duplicate rules of the connection-less
            ' InsertManualKeys apply, with the row visible only inside stTransaction until commit.
            Using scCommand As New SqlClient.SqlCommand(cstrSQL, scConnection, stTransaction)

                ' associate parameters with columns, accounting for possible Nulls

                scCommand.Parameters.Add("@SheetID", SqlDbType.Int).Value = drRow.Item("SheetID")
                scCommand.Parameters.Add("@SheetDate", SqlDbType.DateTime2).Value = drRow.Item("SheetDate")
                scCommand.Parameters.Add("@SheetEmployeeID", SqlDbType.Int).Value = drRow.Item("SheetEmployeeID")
                scCommand.Parameters.Add("@SheetSnapshot", SqlDbType.Bit).Value = drRow.Item("SheetSnapshot")
                scCommand.Parameters.Add("@SheetDailyStaff", SqlDbType.Int).Value = drRow.Item("SheetDailyStaff")

                scCommand.ExecuteNonQuery()

            End Using

        Catch Exc As System.Threading.ThreadAbortException
            Throw
        Catch Exc As Exception
            Throw New ApplicationException("clsDbtblSheets.Insert: Error inserting record to table ""tblSheets"": " & Exc.Message, Exc)
        End Try

    End Sub

End Class
