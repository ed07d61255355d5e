' Writes rows to the SQL Server table tblProduct through shared Insert, InsertAutoKeys,
' InsertManualKeys and Update methods, each in three forms. One form opens its own connection from
' g_strConnectionString for a single call, one uses an open connection from the caller, and one
' also enlists in the caller's SqlTransaction. Inserts either let the identity column generate
' ProductID and read it back with SELECT @@Identity on the same connection, or supply ProductID
' explicitly with IDENTITY_INSERT switched on and off in the same batch. Any error other than a
' thread abort is rethrown as an ApplicationException that carries the method name and keeps the
' original as its inner exception.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDbtblProduct
	''' <summary>
	''' Inserts with a generated key on a connection it opens itself, and returns the new ProductID.
	''' The connection is closed and disposed before the method returns.
	''' </summary>
	Friend Shared Function Insert(ByVal strProductDescription As String, ByVal blnProductFrozen As Boolean?) As Integer
		Try
			Dim strSQL As String = "INSERT INTO [tblProduct] ([ProductDescription], [ProductFrozen]) VALUES (@ProductDescription, @ProductFrozen)"
			Using scConnection As New SqlConnection(g_strConnectionString)
				scConnection.Open()
				Using scCommand As New SqlCommand(strSQL, scConnection)
					' A Nothing description is sent as DBNull so the column is stored as SQL NULL.
					' Leaving Value as Nothing would make SqlClient treat the parameter as not
					' supplied.
					If strProductDescription Is Nothing Then
						scCommand.Parameters.Add("@ProductDescription", SqlDbType.NVarChar).Value = DBNull.Value
					Else
						scCommand.Parameters.Add("@ProductDescription", SqlDbType.NVarChar).Value = strProductDescription
					End If
					' An empty Boolean? becomes NULL. True and False are sent as bit 1 and 0.
					If Not blnProductFrozen.HasValue Then
						scCommand.Parameters.Add("@ProductFrozen", SqlDbType.Bit).Value = DBNull.Value
					Else
						scCommand.Parameters.Add("@ProductFrozen", SqlDbType.Bit).Value = blnProductFrozen
					End If
					scCommand.ExecuteNonQuery()
				End Using
				' @@Identity is scoped to the session, so it must run on the same open connection
				' as the INSERT. On a fresh connection it would return NULL.
				Using scCommand As New SqlCommand("SELECT @@Identity", scConnection)
					' @@Identity comes back as a numeric value, and CInt narrows it to the Integer
					' that is returned. For example, a new row with ProductID 42 returns 42.
					Insert = CInt(scCommand.ExecuteScalar())
				End Using
				scConnection.Close()
			End Using
		Catch ex As Threading.ThreadAbortException
			' A thread abort is rethrown unchanged so that it is not wrapped into the
			' ApplicationException below.
			Throw
		Catch ex As Exception
			' The original exception is kept as InnerException, and its message is appended for
			' logging.
			Throw New ApplicationException("clsDbtblProduct.Insert: Error inserting record to table ""tblProduct"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Inserts a row whose ProductID is chosen by the caller. It returns nothing because the key is
	''' already known.
	''' </summary>
	Friend Shared Sub Insert(ByVal intProductID As Integer, ByVal strProductDescription As String, ByVal blnProductFrozen As Boolean?)
		Try
			' SQL Server rejects explicit values for an identity column unless IDENTITY_INSERT is
			' ON. It is turned OFF again in the same batch because only one table per session may
			' have it ON. A duplicate ProductID fails the INSERT and surfaces as the wrapped
			' exception.
			Dim strSQL As String = "SET IDENTITY_INSERT [tblProduct] ON; INSERT INTO [tblProduct] ([ProductID], [ProductDescription], [ProductFrozen]) VALUES (@ProductID, @ProductDescription, @ProductFrozen); SET IDENTITY_INSERT [tblProduct] OFF"
			Using scConnection As New SqlConnection(g_strConnectionString)
				scConnection.Open()
				Using scCommand As New SqlCommand(strSQL, scConnection)
					scCommand.Parameters.Add("@ProductID", SqlDbType.Int).Value = intProductID
					If strProductDescription Is Nothing Then
						scCommand.Parameters.Add("@ProductDescription", SqlDbType.NVarChar).Value = DBNull.Value
					Else
						scCommand.Parameters.Add("@ProductDescription", SqlDbType.NVarChar).Value = strProductDescription
					End If
					If Not blnProductFrozen.HasValue Then
						scCommand.Parameters.Add("@ProductFrozen", SqlDbType.Bit).Value = DBNull.Value
					Else
						scCommand.Parameters.Add("@ProductFrozen", SqlDbType.Bit).Value = blnProductFrozen
					End If
					scCommand.ExecuteNonQuery()
				End Using
				scConnection.Close()
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDbtblProduct.Insert: Error inserting record to table ""tblProduct"": " & ex.Message, ex)
		End Try
	End Sub

	''' <summary>
	''' Row-based form of the generated-key insert. It reads the values from drRow by column name
	''' and writes the new key back into drRow("ProductID") instead of returning it.
	''' </summary>
	Friend Shared Sub InsertAutoKeys(ByVal drRow As clsDrtblProduct)
		Try
			Dim strSQL As String = "INSERT INTO [tblProduct] ([ProductDescription], [ProductFrozen]) VALUES (@ProductDescription, @ProductFrozen)"
			Using scConnection As New SqlConnection(g_strConnectionString)
				scConnection.Open()
				Using scCommand As New SqlCommand(strSQL, scConnection)
					' Row values are passed exactly as the row's indexer returns them, without the
					' Nothing-to-DBNull mapping of the scalar overloads.
					scCommand.Parameters.Add("@ProductDescription", SqlDbType.NVarChar).Value = drRow("ProductDescription")
					scCommand.Parameters.Add("@ProductFrozen", SqlDbType.Bit).Value = drRow("ProductFrozen")
					scCommand.ExecuteNonQuery()
				End Using
				Using scCommand As New SqlCommand("SELECT @@Identity", scConnection)
					' The raw scalar is stored without CInt, so any type conversion is left to the
					' row's indexer.
					drRow("ProductID") = scCommand.ExecuteScalar()
				End Using
				scConnection.Close()
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDbtblProduct.InsertAutoKeys: Error inserting record to table ""tblProduct"": " & ex.Message, ex)
		End Try
	End Sub

	''' <summary>
	''' Row-based form of the explicit-key insert. drRow("ProductID") must already hold the key to
	''' use.
	''' </summary>
	Friend Shared Sub InsertManualKeys(ByVal drRow As clsDrtblProduct)
		Try
			Dim strSQL As String = "SET IDENTITY_INSERT [tblProduct] ON; INSERT INTO [tblProduct] ([ProductID], [ProductDescription], [ProductFrozen]) VALUES (@ProductID, @ProductDescription, @ProductFrozen); SET IDENTITY_INSERT [tblProduct] OFF"
			Using scConnection As New SqlConnection(g_strConnectionString)
				scConnection.Open()
				Using scCommand As New SqlCommand(strSQL, scConnection)
					scCommand.Parameters.Add("@ProductID", SqlDbType.Int).Value = drRow("ProductID")
					scCommand.Parameters.Add("@ProductDescription", SqlDbType.NVarChar).Value = drRow("ProductDescription")
					scCommand.Parameters.Add("@ProductFrozen", SqlDbType.Bit).Value = drRow("ProductFrozen")
					scCommand.ExecuteNonQuery()
				End Using
				scConnection.Close()
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDbtblProduct.Insert: Error inserting record to table ""tblProduct"": " & ex.Message, ex)
		End Try
	End Sub

	''' <summary>
	''' Same as the generated-key Insert, but on the caller's connection. The connection must
	''' already be open, and it is neither closed nor disposed here, so the caller keeps ownership
	''' and can run several calls on it.
	''' </summary>
	Friend Shared Function Insert(ByVal scConnection As SqlConnection, ByVal strProductDescription As String, ByVal blnProductFrozen As Boolean?) As Integer
		Try
			Dim strSQL As String = "INSERT INTO [tblProduct] ([ProductDescription], [ProductFrozen]) VALUES (@ProductDescription, @ProductFrozen)"
			Using scCommand As New SqlCommand(strSQL, scConnection)
				If strProductDescription Is Nothing Then
					scCommand.Parameters.Add("@ProductDescription", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@ProductDescription", SqlDbType.NVarChar).Value = strProductDescription
				End If
				If Not blnProductFrozen.HasValue Then
					scCommand.Parameters.Add("@ProductFrozen", SqlDbType.Bit).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@ProductFrozen", SqlDbType.Bit).Value = blnProductFrozen
				End If
				scCommand.ExecuteNonQuery()
			End Using
			' This works only because the INSERT ran on this same connection. Another command run
			' on it in between that also inserts into an identity table would change @@Identity.
			Using scCommand As New SqlCommand("SELECT @@Identity", scConnection)
				Insert = CInt(scCommand.ExecuteScalar())
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDbtblProduct.Insert: Error inserting record to table ""tblProduct"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Explicit-key insert on the caller's open connection, which is left open afterwards.
	''' </summary>
	Friend Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal intProductID As Integer, ByVal strProductDescription As String, ByVal blnProductFrozen As Boolean?)
		Try
			Dim strSQL As String = "SET IDENTITY_INSERT [tblProduct] ON; INSERT INTO [tblProduct] ([ProductID], [ProductDescription], [ProductFrozen]) VALUES (@ProductID, @ProductDescription, @ProductFrozen); SET IDENTITY_INSERT [tblProduct] OFF"
			Using scCommand As New SqlCommand(strSQL, scConnection)
				scCommand.Parameters.Add("@ProductID", SqlDbType.Int).Value = intProductID
				If strProductDescription Is Nothing Then
					scCommand.Parameters.Add("@ProductDescription", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@ProductDescription", SqlDbType.NVarChar).Value = strProductDescription
				End If
				If Not blnProductFrozen.HasValue Then
					scCommand.Parameters.Add("@ProductFrozen", SqlDbType.Bit).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@ProductFrozen", SqlDbType.Bit).Value = blnProductFrozen
				End If
				scCommand.ExecuteNonQuery()
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDbtblProduct.Insert: Error inserting record to table ""tblProduct"": " & ex.Message, ex)
		End Try
	End Sub

	''' <summary>
	''' Generated-key insert from a row on the caller's open connection. The new ID is written back
	''' into drRow("ProductID").
	''' </summary>
	Friend Shared Sub InsertAutoKeys(ByVal scConnection As SqlConnection, ByVal drRow As clsDrtblProduct)
		Try
			Dim strSQL As String = "INSERT INTO [tblProduct] ([ProductDescription], [ProductFrozen]) VALUES (@ProductDescription, @ProductFrozen)"
			Using scCommand As New SqlCommand(strSQL, scConnection)
				scCommand.Parameters.Add("@ProductDescription", SqlDbType.NVarChar).Value = drRow("ProductDescription")
				scCommand.Parameters.Add("@ProductFrozen", SqlDbType.Bit).Value = drRow("ProductFrozen")
				scCommand.ExecuteNonQuery()
			End Using
			Using scCommand As New SqlCommand("SELECT @@Identity", scConnection)
				drRow("ProductID") = scCommand.ExecuteScalar()
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDbtblProduct.InsertAutoKeys: Error inserting record to table ""tblProduct"": " & ex.Message, ex)
		End Try
	End Sub

	''' <summary>
	''' Explicit-key insert from a row on the caller's open connection.
	''' </summary>
	Friend Shared Sub InsertManualKeys(ByVal scConnection As SqlConnection, ByVal drRow As clsDrtblProduct)
		Try
			Dim strSQL As String = "SET IDENTITY_INSERT [tblProduct] ON; INSERT INTO [tblProduct] ([ProductID], [ProductDescription], [ProductFrozen]) VALUES (@ProductID, @ProductDescription, @ProductFrozen); SET IDENTITY_INSERT [tblProduct] OFF"
			Using scCommand As New SqlCommand(strSQL, scConnection)
				scCommand.Parameters.Add("@ProductID", SqlDbType.Int).Value = drRow("ProductID")
				scCommand.Parameters.Add("@ProductDescription", SqlDbType.NVarChar).Value = drRow("ProductDescription")
				scCommand.Parameters.Add("@ProductFrozen", SqlDbType.Bit).Value = drRow("ProductFrozen")
				scCommand.ExecuteNonQuery()
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDbtblProduct.Insert: Error inserting record to table ""tblProduct"": " & ex.Message, ex)
		End Try
	End Sub

	''' <summary>
	''' Generated-key insert inside the caller's transaction. Whether the row persists depends on
	''' the caller's Commit or Rollback, not on this method.
	''' </summary>
	Friend Shared Function Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal strProductDescription As String, ByVal blnProductFrozen As Boolean?) As Integer
		Try
			Dim strSQL As String = "INSERT INTO [tblProduct] ([ProductDescription], [ProductFrozen]) VALUES (@ProductDescription, @ProductFrozen)"
			' The transaction is passed to the command because SqlClient refuses to run a command
			' on a connection with a pending local transaction unless that command is enlisted in
			' it.
			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				If strProductDescription Is Nothing Then
					scCommand.Parameters.Add("@ProductDescription", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@ProductDescription", SqlDbType.NVarChar).Value = strProductDescription
				End If
				If Not blnProductFrozen.HasValue Then
					scCommand.Parameters.Add("@ProductFrozen", SqlDbType.Bit).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@ProductFrozen", SqlDbType.Bit).Value = blnProductFrozen
				End If
				scCommand.ExecuteNonQuery()
			End Using
			' The identity query is also enlisted, for the same reason. It reads the key of the
			' uncommitted row inserted just above.
			Using scCommand As New SqlCommand("SELECT @@Identity", scConnection, stTransaction)
				Insert = CInt(scCommand.ExecuteScalar())
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDbtblProduct.Insert: Error inserting record to table ""tblProduct"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Explicit-key insert inside the caller's transaction. IDENTITY_INSERT is toggled within the
	''' same batch, so the setting does not outlive this call on the shared connection.
	''' </summary>
	Friend Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal intProductID As Integer, ByVal strProductDescription As String, ByVal blnProductFrozen As Boolean?)
		Try
			Dim strSQL As String = "SET IDENTITY_INSERT [tblProduct] ON; INSERT INTO [tblProduct] ([ProductID], [ProductDescription], [ProductFrozen]) VALUES (@ProductID, @ProductDescription, @ProductFrozen); SET IDENTITY_INSERT [tblProduct] OFF"
			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				scCommand.Parameters.Add("@ProductID", SqlDbType.Int).Value = intProductID
				If strProductDescription Is Nothing Then
					scCommand.Parameters.Add("@ProductDescription", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@ProductDescription", SqlDbType.NVarChar).Value = strProductDescription
				End If
				If Not blnProductFrozen.HasValue Then
					scCommand.Parameters.Add("@ProductFrozen", SqlDbType.Bit).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@ProductFrozen", SqlDbType.Bit).Value = blnProductFrozen
				End If
				scCommand.ExecuteNonQuery()
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDbtblProduct.Insert: Error inserting record to table ""tblProduct"": " & ex.Message, ex)
		End Try
	End Sub

	''' <summary>
	''' Row-based generated-key insert inside the caller's transaction. If the caller later rolls
	''' back, drRow still holds the key that was written back here.
	''' </summary>
	Friend Shared Sub InsertAutoKeys(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal drRow As clsDrtblProduct)
		Try
			Dim strSQL As String = "INSERT INTO [tblProduct] ([ProductDescription], [ProductFrozen]) VALUES (@ProductDescription, @ProductFrozen)"
			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				scCommand.Parameters.Add("@ProductDescription", SqlDbType.NVarChar).Value = drRow("ProductDescription")
				scCommand.Parameters.Add("@ProductFrozen", SqlDbType.Bit).Value = drRow("ProductFrozen")
				scCommand.ExecuteNonQuery()
			End Using
			Using scCommand As New SqlCommand("SELECT @@Identity", scConnection, stTransaction)
				drRow("ProductID") = scCommand.ExecuteScalar()
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDbtblProduct.InsertAutoKeys: Error inserting record to table ""tblProduct"": " & ex.Message, ex)
		End Try
	End Sub

	''' <summary>
	''' Row-based explicit-key insert inside the caller's transaction.
	''' </summary>
	Friend Shared Sub InsertManualKeys(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal drRow As clsDrtblProduct)
		Try
			Dim strSQL As String = "SET IDENTITY_INSERT [tblProduct] ON; INSERT INTO [tblProduct] ([ProductID], [ProductDescription], [ProductFrozen]) VALUES (@ProductID, @ProductDescription, @ProductFrozen); SET IDENTITY_INSERT [tblProduct] OFF"
			Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
				scCommand.Parameters.Add("@ProductID", SqlDbType.Int).Value = drRow("ProductID")
				scCommand.Parameters.Add("@ProductDescription", SqlDbType.NVarChar).Value = drRow("ProductDescription")
				scCommand.Parameters.Add("@ProductFrozen", SqlDbType.Bit).Value = drRow("ProductFrozen")
				scCommand.ExecuteNonQuery()
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDbtblProduct.Insert: Error inserting record to table ""tblProduct"": " & ex.Message, ex)
		End Try
	End Sub

	''' <summary>
	''' Overwrites both data columns of the row matching intProductID on a fresh connection. If no
	''' row matches, the UPDATE affects nothing and no error is raised, because the row count is not
	''' checked.
	''' </summary>
	Friend Shared Sub Update(ByVal intProductID As Integer, ByVal strProductDescription As String, ByVal blnProductFrozen As Boolean?)
		Try
			Dim strSQL As String = "UPDATE [tblProduct] SET [ProductDescription] = @ProductDescription, [ProductFrozen] = @ProductFrozen WHERE [ProductID] = @ProductID"
			Using scConnection As New SqlConnection(g_strConnectionString)
				scConnection.Open()
				Using scCommand As New SqlCommand(strSQL, scConnection)
					scCommand.Parameters.Add("@ProductID", SqlDbType.Int).Value = intProductID
					If strProductDescription Is Nothing Then
						scCommand.Parameters.Add("@ProductDescription", SqlDbType.NVarChar).Value = DBNull.Value
					Else
						scCommand.Parameters.Add("@ProductDescription", SqlDbType.NVarChar).Value = strProductDescription
					End If
					If Not blnProductFrozen.HasValue Then
						scCommand.Parameters.Add("@ProductFrozen", SqlDbType.Bit).Value = DBNull.Value
					Else
						scCommand.Parameters.Add("@ProductFrozen", SqlDbType.Bit).Value = blnProductFrozen
					End If
					' The affected-row count returned here is discarded.
					scCommand.ExecuteNonQuery()
				End Using
				scConnection.Close()
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDbtblProduct.Update: Error updating record in table ""tblProduct"": " & ex.Message, ex)
		End Try
	End Sub

	''' <summary>
	''' Row-based update. It matches on drRow("ProductID") and writes both columns from the row's
	''' current values.
	''' </summary>
	Friend Shared Sub Update(ByVal drRow As clsDrtblProduct)
		Try
			Dim strSQL As String = "UPDATE [tblProduct] SET [ProductDescription] = @ProductDescription, [ProductFrozen] = @ProductFrozen WHERE [ProductID] = @ProductID"
			Using scConnection As New SqlConnection(g_strConnectionString)
				scConnection.Open()
				Using scCommand As New SqlCommand(strSQL, scConnection)
					scCommand.Parameters.Add("@ProductID", SqlDbType.Int).Value = drRow("ProductID")
					scCommand.Parameters.Add("@ProductDescription", SqlDbType.NVarChar).Value = drRow("ProductDescription")
					scCommand.Parameters.Add("@ProductFrozen", SqlDbType.Bit).Value = drRow("ProductFrozen")
					scCommand.ExecuteNonQuery()
				End Using
				scConnection.Close()
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDbtblProduct.Update: Error updating record in table ""tblProduct"": " & ex.Message, ex)
		End Try
	End Sub

	Friend Shared Sub Update(ByVal intProductID As Integer, ByVal ParamArray aspParams() As SqlParameter)
		Dim strSQL As String
		Dim lstParams As New List(Of String)
		Try
			For Each spParam As SqlParameter In aspParams
				' Parameter names are concatenated into the SQL text, so each must start with @
				' and contain only letters, digits or underscores after it. "@Product Frozen" or
				' "@x];--" is rejected. These validation errors are thrown inside the Try, so they
				' reach the caller wrapped by the Catch below.
				If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
				For Each chName As Char In spParam.ParameterName.Substring(1)
					If Not (Char.IsLetterOrDigit(chName) OrElse chName = "_"c) Then Throw New ApplicationException("Parameter name contains invalid characters. Parameter: " & spParam.ParameterName)
				Next
				' TrimStart removes every leading @, but the check above already limits the name
				' to a single leading one.
				lstParams.Add("[" & spParam.ParameterName.TrimStart(New Char() {"@"c}) & "] = " & spParam.ParameterName)
			Next
			' Passing the two parameters @ProductDescription and @ProductFrozen gives "UPDATE
			' [tblProduct] SET [ProductDescription] = @ProductDescription, [ProductFrozen] =
			' @ProductFrozen WHERE [ProductID] = @ProductID". With no parameters the SET list is
			' empty, and SQL Server rejects the statement when it runs.
			strSQL = "UPDATE [tblProduct] SET " & String.Join(", ", lstParams.ToArray) & " WHERE [ProductID] = @ProductID"
			Using scConnection As New SqlConnection(g_strConnectionString)
				scConnection.Open()
				Using scCommand As New SqlCommand(strSQL, scConnection)
					scCommand.Parameters.Add("@ProductID", SqlDbType.Int).Value = intProductID
					' The caller's SqlParameter objects become owned by this command's collection.
					' SqlClient does not allow a parameter to be in two collections at once, so
					' reusing the same instances in another command while this one is alive would
					' fail.
					scCommand.Parameters.AddRange(aspParams)
					scCommand.ExecuteNonQuery()
				End Using
				scConnection.Close()
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDbtblProduct.Update: Error updating record in table ""tblProduct"": " & ex.Message, ex)
		End Try
	End Sub

	''' <summary>
	''' Full two-column update on the caller's open connection, which is not closed here.
	''' </summary>
	Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal intProductID As Integer, ByVal strProductDescription As String, ByVal blnProductFrozen As Boolean?)
		Try
			Dim strSQL As String = "UPDATE [tblProduct] SET [ProductDescription] = @ProductDescription, [ProductFrozen] = @ProductFrozen WHERE [ProductID] = @ProductID"
			Using scCommand As New SqlCommand(strSQL, scConnection)
				scCommand.Parameters.Add("@ProductID", SqlDbType.Int).Value = intProductID
				If strProductDescription Is Nothing Then
					scCommand.Parameters.Add("@ProductDescription", SqlDbType.NVarChar).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@ProductDescription", SqlDbType.NVarChar).Value = strProductDescription
				End If
				If Not blnProductFrozen.HasValue Then
					scCommand.Parameters.Add("@ProductFrozen", SqlDbType.Bit).Value = DBNull.Value
				Else
					scCommand.Parameters.Add("@ProductFrozen", SqlDbType.Bit).Value = blnProductFrozen
				End If
				scCommand.ExecuteNonQuery()
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDbtblProduct.Update: Error updating record in table ""tblProduct"": " & ex.Message, ex)
		End Try
	End Sub

	''' <summary>
	''' Row-based full update on the caller's open connection. This group has no overload that takes
	''' a transaction.
	''' </summary>
	Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal drRow As clsDrtblProduct)
		Try
			Dim strSQL As String = "UPDATE [tblProduct] SET [ProductDescription] = @ProductDescription, [ProductFrozen] = @ProductFrozen WHERE [ProductID] = @ProductID"
			Using scCommand As New SqlCommand(strSQL, scConnection)
				scCommand.Parameters.Add("@ProductID", SqlDbType.Int).Value = drRow("ProductID")
				scCommand.Parameters.Add("@ProductDescription", SqlDbType.NVarChar).Value = drRow("ProductDescription")
				scCommand.Parameters.Add("@ProductFrozen", SqlDbType.Bit).Value = drRow("ProductFrozen")
				' The number of rows affected is not checked, so a ProductID that does not exist
				' passes silently.
				scCommand.ExecuteNonQuery()
			End Using
		Catch ex As Threading.ThreadAbortException
			Throw
		Catch ex As Exception
			Throw New ApplicationException("clsDbtblProduct.Update: Error updating record in table ""tblProduct"": " & ex.Message, ex)
		End Try
	End Sub

End Class
