' Writes boat rows into the SQL Server table tblBoat and rewrites existing ones, using SqlClient
' commands whose values travel as typed parameters rather than in the SQL text. The Insert,
' InsertAutoKeys and InsertManualKeys methods each come in three forms: one opens and closes its
' own connection from g_strConnectionString, one runs on an open connection the caller supplies,
' and one also enlists the caller's transaction. Generated-key inserts run the INSERT and then a
' separate SELECT @@Identity on that same connection, either returning the new BoatID or storing
' it in the passed row, while explicit-key inserts wrap the INSERT in SET IDENTITY_INSERT ON and
' OFF. Both Update methods open their own connection, and every method except the constructor
' turns failures into an ApplicationException that keeps the original as its inner exception.
Option Explicit On
Option Strict On

Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDbtblBoat
    ' Methods
    Public Sub New()
        ' Every other member is Shared, so an instance created here carries no state, and callers
        ' reach the methods through the class name.
        MyBase.New()
    End Sub
    ''' <summary>
    ''' Insert a row into the table "tblBoat".
    ''' "BoatID" is an identity column in the table
    ''' </summary>
    ''' <param name="strBoatName"></param>
    ''' <param name="strBoatLicenseNo"></param>
    ''' <param name="blnBoatReal"></param><returns></returns>
    Friend Overloads Shared Function Insert(ByVal strBoatName As String, ByVal strBoatLicenseNo As String, ByVal blnBoatReal As Boolean?) As Integer
        ' Callers get either the new BoatID or an exception, but no transaction is used here, so a
        ' failure after the INSERT has run still leaves the new row in the table.
        Try
            Dim strSQL As String
            ' Declared outside the Using blocks so the key read inside them can still be returned
            ' after the connection has been disposed.
            Dim intBoatID As Integer
            
            ' BoatID is left out of the column list so the database assigns it; the three
            ' placeholders are filled by the parameters added below.
            strSQL = "INSERT INTO [tblBoat] ([BoatName], [BoatLicenseNo], [BoatReal]) VALUES (@BoatName, @BoatLicenseNo, @BoatReal)"
            
            ' The connection lives only for this call, and the Using block disposes it even when a
            ' command throws, so the explicit Close further down only runs on the success path.
            Using objConnection As New SqlConnection(g_strConnectionString)
                objConnection.Open()
                Using objCommand As New SqlCommand(strSQL, objConnection)
                    ' ADO.NET treats a parameter whose Value is Nothing as not supplied and
                    ' rejects the command, so a Nothing string is sent as DBNull.Value and stored
                    ' as SQL NULL; an empty string is not Nothing and is stored as an empty
                    ' string.
                    If (strBoatName Is Nothing) Then
                        objCommand.Parameters.Add("@BoatName", System.Data.SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        objCommand.Parameters.Add("@BoatName", System.Data.SqlDbType.NVarChar).Value = strBoatName
                    End If
                    
                    If (strBoatLicenseNo Is Nothing) Then
                        objCommand.Parameters.Add("@BoatLicenseNo", System.Data.SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        objCommand.Parameters.Add("@BoatLicenseNo", System.Data.SqlDbType.NVarChar).Value = strBoatLicenseNo
                    End If
                    
                    ' A Boolean? without a value becomes NULL; otherwise boxing the nullable
                    ' yields the plain Boolean, which is sent as bit 1 for True and 0 for False.
                    If Not (blnBoatReal.HasValue) Then
                        objCommand.Parameters.Add("@BoatReal", System.Data.SqlDbType.Bit).Value = System.DBNull.Value
                    Else
                        objCommand.Parameters.Add("@BoatReal", System.Data.SqlDbType.Bit).Value = blnBoatReal
                    End If
                    
                    ' The affected-row count returned here is ignored; a database error raised by
                    ' the INSERT throws at this point and is wrapped by the outer Catch.
                    objCommand.ExecuteNonQuery()
                End Using
                
                ' Worked example: Insert("Sea Lark", Nothing, True) stores NULL in BoatLicenseNo
                ' and 1 in BoatReal; if the database then assigns 42, this SELECT yields 42 as a
                ' Decimal, because @@Identity is numeric, and CType narrows it to the Integer 42.
                Using objCommand As New SqlCommand("SELECT @@Identity", objConnection)
                    ' The return value of "SELECT @@Identity" is the most recent inserted value of the identity column in the same connection
                    intBoatID = CType(objCommand.ExecuteScalar, Integer)
                End Using
                
                objConnection.Close()
            End Using
            
            ' intBoatID is only assigned by the SELECT above, so reaching this Return means the
            ' key was both read and converted without an exception.
            Return intBoatID
        Catch excThrown As System.Threading.ThreadAbortException
            ' Caught before the general handler so that a thread abort is rethrown with its own
            ' type instead of being wrapped into an ApplicationException.
            Throw
        Catch excThrown As System.Exception
            ' Any other failure is wrapped, with the method and table named in the message and the
            ' original exception kept as InnerException so its details and stack trace survive.
            Throw New System.ApplicationException("clsDbtblBoat.Insert: Error inserting record to table ""tblBoat"": " + excThrown.Message, excThrown)
        End Try
    End Function

    ''' <summary>
    ''' Insert a row into the table "tblBoat".
    ''' "BoatID" is NOT an identity column in the table
    ''' </summary>
    ''' <param name="intBoatID"></param>
    ''' <param name="strBoatName"></param>
    ''' <param name="strBoatLicenseNo"></param>
    ''' <param name="blnBoatReal"></param>
    Friend Overloads Shared Sub Insert(ByVal intBoatID As Integer, ByVal strBoatName As String, ByVal strBoatLicenseNo As String, ByVal blnBoatReal As Boolean?)
        Try
            Dim strSQL As String
            
            ' SET IDENTITY_INSERT ON is what lets the INSERT write an explicit BoatID, and SQL
            ' Server allows it ON for only one table per session at a time, so the same batch
            ' switches it OFF again; sending all three statements as one command keeps them in one
            ' session.
            strSQL = "SET IDENTITY_INSERT [tblBoat] ON; INSERT INTO [tblBoat] ([BoatID], [BoatName], [BoatLicenseNo], [BoatReal]) VALUES (@BoatID, @BoatName, @BoatLicenseNo, @BoatReal); SET IDENTITY_INSERT [tblBoat] OFF"
            
            Using objConnection As New SqlConnection(g_strConnectionString)
                objConnection.Open()
                Using objCommand As New SqlCommand(strSQL, objConnection)
                    ' The caller picks the key here, so the database generates none and, unlike
                    ' the Integer-returning Insert, no @@Identity read follows.
                    objCommand.Parameters.Add("@BoatID", System.Data.SqlDbType.Int).Value = intBoatID
                    
                    ' Same Nothing-to-DBNull mapping as the generated-key Insert, so a Nothing
                    ' name or license number becomes NULL and a Boolean? without a value becomes
                    ' NULL.
                    If (strBoatName Is Nothing) Then
                        objCommand.Parameters.Add("@BoatName", System.Data.SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        objCommand.Parameters.Add("@BoatName", System.Data.SqlDbType.NVarChar).Value = strBoatName
                    End If
                    
                    If (strBoatLicenseNo Is Nothing) Then
                        objCommand.Parameters.Add("@BoatLicenseNo", System.Data.SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        objCommand.Parameters.Add("@BoatLicenseNo", System.Data.SqlDbType.NVarChar).Value = strBoatLicenseNo
                    End If
                    
                    If Not (blnBoatReal.HasValue) Then
                        objCommand.Parameters.Add("@BoatReal", System.Data.SqlDbType.Bit).Value = System.DBNull.Value
                    Else
                        objCommand.Parameters.Add("@BoatReal", System.Data.SqlDbType.Bit).Value = blnBoatReal
                    End If
                    
                    ' A single ExecuteNonQuery runs the whole ON, INSERT, OFF batch; with nothing
                    ' to read back, the method ends once it succeeds.
                    objCommand.ExecuteNonQuery()
                End Using
                objConnection.Close()
            End Using
        Catch excThrown As System.Threading.ThreadAbortException
            Throw
        Catch excThrown As System.Exception
            Throw New System.ApplicationException("clsDbtblBoat.Insert: Error inserting record to table ""tblBoat"": " + excThrown.Message, excThrown)
        End Try
    End Sub
    
    ''' <summary>
    ''' Insert a row into the table "tblBoat".
    ''' </summary>
    ''' <param name="drRow"></param>
    Friend Overloads Shared Sub InsertAutoKeys(ByVal drRow As clsDrtblBoat)
        Try
            Dim strSQL As String

            ' Same statement as the generated-key Insert; only the source of the values differs,
            ' coming from drRow instead of separate arguments.
            strSQL = "INSERT INTO [tblBoat] ([BoatName], [BoatLicenseNo], [BoatReal]) VALUES (@BoatName, @BoatLicenseNo, @BoatReal)"
            
            Using objConnection As New SqlConnection(g_strConnectionString)
                objConnection.Open()
                Using objCommand As New SqlCommand(strSQL, objConnection)
                    ' Values are read from the row by column name and passed exactly as the
                    ' indexer returns them; no Nothing-to-DBNull mapping is done here, unlike the
                    ' overloads that take separate fields.
                    objCommand.Parameters.Add("@BoatName", System.Data.SqlDbType.NVarChar).Value = drRow("BoatName")
                    objCommand.Parameters.Add("@BoatLicenseNo", System.Data.SqlDbType.NVarChar).Value = drRow("BoatLicenseNo")
                    objCommand.Parameters.Add("@BoatReal", System.Data.SqlDbType.Bit).Value = drRow("BoatReal")
                    
                    objCommand.ExecuteNonQuery()
                End Using
                
                ' The key is read on the same connection as the INSERT and, instead of being
                ' returned, is assigned to drRow("BoatID"); the raw ExecuteScalar object is
                ' assigned without CType, so any conversion of the Decimal is left to the row's
                ' indexer.
                Using objCommand As New SqlCommand("SELECT @@Identity", objConnection)
                    ' The return value of "SELECT @@Identity" is the most recent inserted value of the identity column in the same connection
                    drRow("BoatID") = objCommand.ExecuteScalar()
                End Using
                
                objConnection.Close()
            End Using
        Catch excThrown As System.Threading.ThreadAbortException
            Throw
        Catch excThrown As System.Exception
            ' The message prefix names InsertAutoKeys, which sets these failures apart from those
            ' of the Insert overloads.
            Throw New System.ApplicationException("clsDbtblBoat.InsertAutoKeys: Error inserting record to table ""tblBoat"": " + excThrown.Message, excThrown)
        End Try
    End Sub
    
    ''' <summary>
    ''' Insert a row into the table "tblBoat".
    ''' </summary>
    ''' <param name="drRow"></param>
    Friend Overloads Shared Sub InsertManualKeys(ByVal drRow As clsDrtblBoat)
        Try
            Dim strSQL As String
            
            ' Explicit-key batch as in the Insert taking intBoatID, but the key comes from the
            ' row, so drRow("BoatID") must already hold the value to be stored.
            strSQL = "SET IDENTITY_INSERT [tblBoat] ON; INSERT INTO [tblBoat] ([BoatID], [BoatName], [BoatLicenseNo], [BoatReal]) VALUES (@BoatID, @BoatName, @BoatLicenseNo, @BoatReal); SET IDENTITY_INSERT [tblBoat] OFF"
            
            Using objConnection As New SqlConnection(g_strConnectionString)
                objConnection.Open()
                Using objCommand As New SqlCommand(strSQL, objConnection)
                    ' All four values, the key included, are passed unchanged from the row, and
                    ' nothing is written back to it afterwards.
                    objCommand.Parameters.Add("@BoatID", System.Data.SqlDbType.Int).Value = drRow("BoatID")
                    objCommand.Parameters.Add("@BoatName", System.Data.SqlDbType.NVarChar).Value = drRow("BoatName")
                    objCommand.Parameters.Add("@BoatLicenseNo", System.Data.SqlDbType.NVarChar).Value = drRow("BoatLicenseNo")
                    objCommand.Parameters.Add("@BoatReal", System.Data.SqlDbType.Bit).Value = drRow("BoatReal")
                    
                    objCommand.ExecuteNonQuery()
                End Using
                objConnection.Close()
            End Using
        Catch excThrown As System.Threading.ThreadAbortException
            Throw
        Catch excThrown As System.Exception
            Throw New System.ApplicationException("clsDbtblBoat.Insert: Error inserting record to table ""tblBoat"": " + excThrown.Message, excThrown)
        End Try
    End Sub

    ''' <summary>
    ''' Insert a row into the table "tblBoat".
    ''' "BoatID" is an identity column in the table
    ''' </summary>
    ''' <param name="scConnection"></param>
    ''' <param name="strBoatName"></param>
    ''' <param name="strBoatLicenseNo"></param>
    ''' <param name="blnBoatReal"></param><returns></returns>
    Friend Overloads Shared Function Insert(ByVal scConnection As SqlConnection, ByVal strBoatName As String, ByVal strBoatLicenseNo As String, ByVal blnBoatReal As Boolean?) As Integer
        Try
            Dim strSQL As String
            Dim intBoatID As Integer
            
            strSQL = "INSERT INTO [tblBoat] ([BoatName], [BoatLicenseNo], [BoatReal]) VALUES (@BoatName, @BoatLicenseNo, @BoatReal)"
            
            ' scConnection is used as given: this overload neither opens nor closes it, so the
            ' caller must pass a connection that is already open and stays responsible for
            ' disposing it; disposing objCommand leaves the connection open.
            Using objCommand As New SqlCommand(strSQL, scConnection)
                If strBoatName Is Nothing Then
                    objCommand.Parameters.Add("@BoatName", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    objCommand.Parameters.Add("@BoatName", SqlDbType.NVarChar).Value = strBoatName
                End If
                
                If strBoatLicenseNo Is Nothing Then
                    objCommand.Parameters.Add("@BoatLicenseNo", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    objCommand.Parameters.Add("@BoatLicenseNo", SqlDbType.NVarChar).Value = strBoatLicenseNo
                End If
                
                If blnBoatReal.HasValue = False Then
                    objCommand.Parameters.Add("@BoatReal", SqlDbType.Bit).Value = DBNull.Value
                Else
                    objCommand.Parameters.Add("@BoatReal", SqlDbType.Bit).Value = blnBoatReal
                End If
                
                objCommand.ExecuteNonQuery()
            End Using
            
            ' Must run on the same scConnection as the INSERT so that both commands share one
            ' session; the Decimal result is narrowed to Integer exactly as in the first Insert.
            Using objCommand As New SqlCommand("SELECT @@Identity", scConnection)
                ' The return value of "SELECT @@Identity" is the most recent inserted value of the identity column in the same connection
                intBoatID = CType(objCommand.ExecuteScalar(), Integer)
            End Using
            
            ' No Close follows, so the caller can keep issuing commands on the same connection
            ' after the key is returned.
            Return intBoatID
        Catch excThrown As System.Threading.ThreadAbortException
            Throw
        Catch excThrown As System.Exception
            Throw New System.ApplicationException("clsDbtblBoat.Insert: Error inserting record to table ""tblBoat"": " + excThrown.Message, excThrown)
        End Try
    End Function

    ''' <summary>
    ''' Insert a row into the table "tblBoat".
    ''' "BoatID" is NOT an identity column in the table
    ''' </summary>
    ''' <param name="scConnection"></param>
    ''' <param name="intBoatID"></param>
    ''' <param name="strBoatName"></param>
    ''' <param name="strBoatLicenseNo"></param>
    ''' <param name="blnBoatReal"></param>
    Friend Overloads Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal intBoatID As Integer, ByVal strBoatName As String, ByVal strBoatLicenseNo As String, ByVal blnBoatReal As Boolean?)
        Try
            Dim strSQL As String
            
            ' Because the caller keeps this connection, the closing SET IDENTITY_INSERT OFF
            ' matters beyond this call: a later explicit-key insert into another table on the same
            ' session needs this table's setting to be off first.
            strSQL = "SET IDENTITY_INSERT [tblBoat] ON; INSERT INTO [tblBoat] ([BoatID], [BoatName], [BoatLicenseNo], [BoatReal]) VALUES (@BoatID, @BoatName, @BoatLicenseNo, @BoatReal); SET IDENTITY_INSERT [tblBoat] OFF"
            
            Using objCommand As New SqlCommand(strSQL, scConnection)
                ' The explicit key is always sent as Int; only the three data columns can become
                ' NULL.
                objCommand.Parameters.Add("@BoatID", SqlDbType.Int).Value = intBoatID
                
                If strBoatName Is Nothing Then
                    objCommand.Parameters.Add("@BoatName", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    objCommand.Parameters.Add("@BoatName", SqlDbType.NVarChar).Value = strBoatName
                End If
                
                If strBoatLicenseNo Is Nothing Then
                    objCommand.Parameters.Add("@BoatLicenseNo", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    objCommand.Parameters.Add("@BoatLicenseNo", SqlDbType.NVarChar).Value = strBoatLicenseNo
                End If
                
                If blnBoatReal.HasValue = False Then
                    objCommand.Parameters.Add("@BoatReal", SqlDbType.Bit).Value = DBNull.Value
                Else
                    objCommand.Parameters.Add("@BoatReal", SqlDbType.Bit).Value = blnBoatReal
                End If
                
                ' No key is read back and the connection stays open for the caller.
                objCommand.ExecuteNonQuery()
            End Using
        Catch excThrown As System.Threading.ThreadAbortException
            Throw
        Catch excThrown As System.Exception
            Throw New System.ApplicationException("clsDbtblBoat.Insert: Error inserting record to table ""tblBoat"": " + excThrown.Message, excThrown)
        End Try
    End Sub
    
    ''' <summary>
    ''' Insert a row into the table "tblBoat".
    ''' </summary>
    ''' <param name="scConnection"></param>
    ''' <param name="drRow"></param>
    Friend Overloads Shared Sub InsertAutoKeys(ByVal scConnection As SqlConnection, ByVal drRow As clsDrtblBoat)
        Try
            Dim strSQL As String
            
            strSQL = "INSERT INTO [tblBoat] ([BoatName], [BoatLicenseNo], [BoatReal]) VALUES (@BoatName, @BoatLicenseNo, @BoatReal)"
            
            ' Runs on the caller's connection without a transaction; if that connection has a
            ' pending local transaction, the overload taking stTransaction is needed, since
            ' SqlClient refuses to execute a command that lacks the connection's active
            ' transaction.
            Using objCommand As New SqlCommand(strSQL, scConnection)
                objCommand.Parameters.Add("@BoatName", SqlDbType.NVarChar).Value = drRow("BoatName")
                objCommand.Parameters.Add("@BoatLicenseNo", SqlDbType.NVarChar).Value = drRow("BoatLicenseNo")
                objCommand.Parameters.Add("@BoatReal", SqlDbType.Bit).Value = drRow("BoatReal")

                objCommand.ExecuteNonQuery()
            End Using
            
            ' After this block drRow("BoatID") holds the key generated by the INSERT above, read
            ' in the same session on the caller's connection.
            Using objCommand As New SqlCommand("SELECT @@Identity", scConnection)
                ' The return value of "SELECT @@Identity" is the most recent inserted value of the identity column in the same connection
                drRow("BoatID") = objCommand.ExecuteScalar()
            End Using
        Catch excThrown As System.Threading.ThreadAbortException
            Throw
        Catch excThrown As System.Exception
            Throw New System.ApplicationException("clsDbtblBoat.InsertAutoKeys: Error inserting record to table ""tblBoat"": " + excThrown.Message, excThrown)
        End Try
    End Sub
    
    ''' <summary>
    ''' Insert a row into the table "tblBoat".
    ''' </summary>
    ''' <param name="scConnection"></param>
    ''' <param name="drRow"></param>
    Friend Overloads Shared Sub InsertManualKeys(ByVal scConnection As SqlConnection, ByVal drRow As clsDrtblBoat)
        Try
            Dim strSQL As String
            
            strSQL = "SET IDENTITY_INSERT [tblBoat] ON; INSERT INTO [tblBoat] ([BoatID], [BoatName], [BoatLicenseNo], [BoatReal]) VALUES (@BoatID, @BoatName, @BoatLicenseNo, @BoatReal); SET IDENTITY_INSERT [tblBoat] OFF"
            
            ' Same explicit-key batch on the caller's open connection; the row's BoatID is sent as
            ' the key, and the connection is left open afterwards.
            Using objCommand As New SqlCommand(strSQL, scConnection)
                objCommand.Parameters.Add("@BoatID", SqlDbType.Int).Value = drRow("BoatID")
                objCommand.Parameters.Add("@BoatName", SqlDbType.NVarChar).Value = drRow("BoatName")
                objCommand.Parameters.Add("@BoatLicenseNo", SqlDbType.NVarChar).Value = drRow("BoatLicenseNo")
                objCommand.Parameters.Add("@BoatReal", SqlDbType.Bit).Value = drRow("BoatReal")

                objCommand.ExecuteNonQuery()
            End Using
        Catch excThrown As System.Threading.ThreadAbortException
            Throw
        Catch excThrown As System.Exception
            Throw New System.ApplicationException("clsDbtblBoat.Insert: Error inserting record to table ""tblBoat"": " + excThrown.Message, excThrown)
        End Try
    End Sub

    ''' <summary>
    ''' Insert a row into the table "tblBoat".
    ''' "BoatID" is an identity column in the table
    ''' </summary>
    ''' <param name="scConnection"></param>
    ''' <param name="stTransaction"></param>
    ''' <param name="strBoatName"></param>
    ''' <param name="strBoatLicenseNo"></param>
    ''' <param name="blnBoatReal"></param><returns></returns>
    Friend Overloads Shared Function Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal strBoatName As String, ByVal strBoatLicenseNo As String, ByVal blnBoatReal As Boolean?) As Integer
        Try
            Dim strSQL As String
            Dim intBoatID As Integer

            strSQL = "INSERT INTO [tblBoat] ([BoatName], [BoatLicenseNo], [BoatReal]) VALUES (@BoatName, @BoatLicenseNo, @BoatReal)"
            
            ' The command enlists stTransaction, which must belong to scConnection; the new row is
            ' kept only if the caller later commits, and a rollback discards it.
            Using objCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                If strBoatName Is Nothing Then
                    objCommand.Parameters.Add("@BoatName", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    objCommand.Parameters.Add("@BoatName", SqlDbType.NVarChar).Value = strBoatName
                End If
                
                If strBoatLicenseNo Is Nothing Then
                    objCommand.Parameters.Add("@BoatLicenseNo", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    objCommand.Parameters.Add("@BoatLicenseNo", SqlDbType.NVarChar).Value = strBoatLicenseNo
                End If
                
                If blnBoatReal.HasValue = False Then
                    objCommand.Parameters.Add("@BoatReal", SqlDbType.Bit).Value = DBNull.Value
                Else
                    objCommand.Parameters.Add("@BoatReal", SqlDbType.Bit).Value = blnBoatReal
                End If
                
                objCommand.ExecuteNonQuery()
            End Using
            
            ' The SELECT also carries stTransaction, because SqlClient requires every command on a
            ' connection with a pending transaction to carry it; the key read names a row that is
            ' still uncommitted, so after a rollback that BoatID matches no row.
            Using objCommand As New SqlCommand("SELECT @@Identity", scConnection, stTransaction)
                ' The return value of "SELECT @@Identity" is the most recent inserted value of the identity column in the same connection
                intBoatID = CType(objCommand.ExecuteScalar(), Integer)
            End Using
            
            ' The key is returned while the transaction is still open; committing or rolling back
            ' is left entirely to the caller.
            Return intBoatID
        Catch excThrown As System.Threading.ThreadAbortException
            Throw
        Catch excThrown As System.Exception
            Throw New System.ApplicationException("clsDbtblBoat.Insert: Error inserting record to table ""tblBoat"": " + excThrown.Message, excThrown)
        End Try
    End Function

    ''' <summary>
    ''' Insert a row into the table "tblBoat".
    ''' "BoatID" is NOT an identity column in the table
    ''' </summary>
    ''' <param name="scConnection"></param>
    ''' <param name="stTransaction"></param>
    ''' <param name="intBoatID"></param>
    ''' <param name="strBoatName"></param>
    ''' <param name="strBoatLicenseNo"></param>
    ''' <param name="blnBoatReal"></param>
    Friend Overloads Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal intBoatID As Integer, ByVal strBoatName As String, ByVal strBoatLicenseNo As String, ByVal blnBoatReal As Boolean?)
        Try
            Dim strSQL As String
            
            strSQL = "SET IDENTITY_INSERT [tblBoat] ON; INSERT INTO [tblBoat] ([BoatID], [BoatName], [BoatLicenseNo], [BoatReal]) VALUES (@BoatID, @BoatName, @BoatLicenseNo, @BoatReal); SET IDENTITY_INSERT [tblBoat] OFF"

            ' Runs inside the caller's transaction on the caller's connection, so the explicit-key
            ' row is kept only if the caller commits.
            Using objCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' The caller-supplied key goes in exactly as given; no key is generated or read
                ' back.
                objCommand.Parameters.Add("@BoatID", SqlDbType.Int).Value = intBoatID
                
                If strBoatName Is Nothing Then
                    objCommand.Parameters.Add("@BoatName", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    objCommand.Parameters.Add("@BoatName", SqlDbType.NVarChar).Value = strBoatName
                End If
                
                If strBoatLicenseNo Is Nothing Then
                    objCommand.Parameters.Add("@BoatLicenseNo", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    objCommand.Parameters.Add("@BoatLicenseNo", SqlDbType.NVarChar).Value = strBoatLicenseNo
                End If
                
                If blnBoatReal.HasValue = False Then
                    objCommand.Parameters.Add("@BoatReal", SqlDbType.Bit).Value = DBNull.Value
                Else
                    objCommand.Parameters.Add("@BoatReal", SqlDbType.Bit).Value = blnBoatReal
                End If
                
                objCommand.ExecuteNonQuery()
            End Using
        Catch excThrown As System.Threading.ThreadAbortException
            Throw
        Catch excThrown As System.Exception
            Throw New System.ApplicationException("clsDbtblBoat.Insert: Error inserting record to table ""tblBoat"": " + excThrown.Message, excThrown)
        End Try
    End Sub
    
    ''' <summary>
    ''' Insert a row into the table "tblBoat".
    ''' </summary>
    ''' <param name="scConnection"></param>
    ''' <param name="stTransaction"></param>
    ''' <param name="drRow"></param>
    Friend Overloads Shared Sub InsertAutoKeys(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal drRow As clsDrtblBoat)
        Try
            Dim strSQL As String
            
            strSQL = "INSERT INTO [tblBoat] ([BoatName], [BoatLicenseNo], [BoatReal]) VALUES (@BoatName, @BoatLicenseNo, @BoatReal)"
            
            ' Same pattern as the other InsertAutoKeys overloads, with both the INSERT and the
            ' SELECT below enlisted in stTransaction so they run in the caller's transaction and
            ' session.
            Using objCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                objCommand.Parameters.Add("@BoatName", SqlDbType.NVarChar).Value = drRow("BoatName")
                objCommand.Parameters.Add("@BoatLicenseNo", SqlDbType.NVarChar).Value = drRow("BoatLicenseNo")
                objCommand.Parameters.Add("@BoatReal", SqlDbType.Bit).Value = drRow("BoatReal")

                objCommand.ExecuteNonQuery()
            End Using
            
            ' Written into drRow("BoatID") before the caller decides to commit, so after a
            ' rollback the row object still holds a key that matches no row in the table.
            Using objCommand As New SqlCommand("SELECT @@Identity", scConnection, stTransaction)
                ' The return value of "SELECT @@Identity" is the most recent inserted value of the identity column in the same connection
                drRow("BoatID") = objCommand.ExecuteScalar()
            End Using
        Catch excThrown As System.Threading.ThreadAbortException
            Throw
        Catch excThrown As System.Exception
            Throw New System.ApplicationException("clsDbtblBoat.InsertAutoKeys: Error inserting record to table ""tblBoat"": " + excThrown.Message, excThrown)
        End Try
    End Sub
    
    ''' <summary>
    ''' Insert a row into the table "tblBoat".
    ''' </summary>
    ''' <param name="scConnection"></param>
    ''' <param name="stTransaction"></param>
    ''' <param name="drRow"></param>
    Friend Overloads Shared Sub InsertManualKeys(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal drRow As clsDrtblBoat)
        Try
            Dim strSQL As String

            strSQL = "SET IDENTITY_INSERT [tblBoat] ON; INSERT INTO [tblBoat] ([BoatID], [BoatName], [BoatLicenseNo], [BoatReal]) VALUES (@BoatID, @BoatName, @BoatLicenseNo, @BoatReal); SET IDENTITY_INSERT [tblBoat] OFF"
            
            ' The explicit-key batch runs inside stTransaction; every value, key included, comes
            ' unchanged from drRow.
            Using objCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                objCommand.Parameters.Add("@BoatID", SqlDbType.Int).Value = drRow("BoatID")
                objCommand.Parameters.Add("@BoatName", SqlDbType.NVarChar).Value = drRow("BoatName")
                objCommand.Parameters.Add("@BoatLicenseNo", SqlDbType.NVarChar).Value = drRow("BoatLicenseNo")
                objCommand.Parameters.Add("@BoatReal", SqlDbType.Bit).Value = drRow("BoatReal")

                objCommand.ExecuteNonQuery()
            End Using
        Catch excThrown As System.Threading.ThreadAbortException
            Throw
        Catch excThrown As System.Exception
            Throw New System.ApplicationException("clsDbtblBoat.Insert: Error inserting record to table ""tblBoat"": " + excThrown.Message, excThrown)
        End Try
    End Sub
    
    ''' <summary>
    ''' Update a record in the table "tblBoat".
    ''' "BoatID" is an identity column in the table
    ''' </summary>
    ''' <param name="intBoatID"></param>
    ''' <param name="strBoatName"></param>
    ''' <param name="strBoatLicenseNo"></param>
    ''' <param name="blnBoatReal"></param>
    Friend Shared Sub Update(ByVal intBoatID As Integer, ByVal strBoatName As String, ByVal strBoatLicenseNo As String, ByVal blnBoatReal As Boolean?)
        Try
            Dim strSQL As String

            ' Every call rewrites all three data columns of the row whose BoatID matches; there is
            ' no partial update, so a Nothing argument sets that column to NULL instead of leaving
            ' it unchanged.
            strSQL = "UPDATE [tblBoat] SET [BoatName] = @BoatName, [BoatLicenseNo] = @BoatLicenseNo, [BoatReal] = @BoatReal WHERE [BoatID] = @BoatID"
            
            Using objConnection As New SqlConnection(g_strConnectionString)
                objConnection.Open()
                Using objCommand As New SqlCommand(strSQL, objConnection)
                    ' BoatID only selects the row in the WHERE clause and is never changed by this
                    ' statement.
                    objCommand.Parameters.Add("@BoatID", System.Data.SqlDbType.Int).Value = intBoatID
                    
                    If (strBoatName Is Nothing) Then
                        objCommand.Parameters.Add("@BoatName", System.Data.SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        objCommand.Parameters.Add("@BoatName", System.Data.SqlDbType.NVarChar).Value = strBoatName
                    End If
                    
                    If (strBoatLicenseNo Is Nothing) Then
                        objCommand.Parameters.Add("@BoatLicenseNo", System.Data.SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        objCommand.Parameters.Add("@BoatLicenseNo", System.Data.SqlDbType.NVarChar).Value = strBoatLicenseNo
                    End If
                    
                    If Not (blnBoatReal.HasValue) Then
                        objCommand.Parameters.Add("@BoatReal", System.Data.SqlDbType.Bit).Value = System.DBNull.Value
                    Else
                        objCommand.Parameters.Add("@BoatReal", System.Data.SqlDbType.Bit).Value = blnBoatReal
                    End If
                    
                    ' The affected-row count is discarded, so an intBoatID that matches no row
                    ' finishes without an exception and changes nothing.
                    objCommand.ExecuteNonQuery()
                End Using
                objConnection.Close()
            End Using
        Catch excThrown As System.Threading.ThreadAbortException
            Throw
        Catch excThrown As System.Exception
            ' Update failures get their own message prefix, distinct from the insert methods, with
            ' the original error kept as InnerException.
            Throw New System.ApplicationException("clsDbtblBoat.Update: Error updating record in table ""tblBoat"": " + excThrown.Message, excThrown)
        End Try
    End Sub
    
    
    ''' <summary>
    ''' Update a record in the table "tblBoat".
    ''' "BoatID" is an identity column in the table
    ''' </summary>
    ''' <param name="drRow"></param>
    Friend Shared Sub Update(ByVal drRow As clsDrtblBoat)
        Try
            Dim strSQL As String

            ' Same full-row rewrite as the Update taking separate fields, but the key and the new
            ' values both come from drRow.
            strSQL = "UPDATE [tblBoat] SET [BoatName] = @BoatName, [BoatLicenseNo] = @BoatLicenseNo, [BoatReal] = @BoatReal WHERE [BoatID] = @BoatID"
            
            Using objConnection As New SqlConnection(g_strConnectionString)
                objConnection.Open()
                Using objCommand As New SqlCommand(strSQL, objConnection)
                    ' drRow("BoatID") only locates the row to rewrite; every other column is
                    ' overwritten with whatever the row currently holds, passed without any
                    ' Nothing-to-DBNull mapping.
                    objCommand.Parameters.Add("@BoatID", System.Data.SqlDbType.Int).Value = drRow("BoatID")
                    objCommand.Parameters.Add("@BoatName", System.Data.SqlDbType.NVarChar).Value = drRow("BoatName")
                    objCommand.Parameters.Add("@BoatLicenseNo", System.Data.SqlDbType.NVarChar).Value = drRow("BoatLicenseNo")
                    objCommand.Parameters.Add("@BoatReal", System.Data.SqlDbType.Bit).Value = drRow("BoatReal")
                    
                    ' As in the other Update, a key that matches no row changes nothing and raises
                    ' no exception.
                    objCommand.ExecuteNonQuery()
                End Using
                objConnection.Close()
            End Using
        Catch excThrown As System.Threading.ThreadAbortException
            Throw
        Catch excThrown As System.Exception
            Throw New System.ApplicationException("clsDbtblBoat.Update: Error updating record in table ""tblBoat"": " + excThrown.Message, excThrown)
        End Try
    End Sub
    
End Class
