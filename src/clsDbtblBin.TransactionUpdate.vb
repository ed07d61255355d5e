' Runs UPDATE and SELECT statements against the tblBin table, always keyed on BinID for updates.
' Whole-row updates write every non-key column, taking values either from a typed clsDrtblBin row
' or from nullable arguments. Partial updates build their SET list from SqlParameter objects,
' using each parameter's name minus the leading '@' as the column name. The Update overloads use a
' connection the caller has already opened, and some also take the caller's transaction. The two
' GetDataRow functions open their own connection from g_strConnectionString and return only the
' first row read. Every method rethrows ThreadAbortException unchanged and wraps any other error
' in an ApplicationException whose message starts with the method name.
Partial Friend NotInheritable Class clsDbtblBin

    '''<summary>
    '''Updates existing record in tblBin table
    '''</summary>
    '''<param name="scConnection">Active SQL Connection</param>
    '''<param name="drRow">tblBin DataRow</param>
    Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, ByVal drRow As clsDrtblBin)

        'Variables
        Dim strSql As String    'SQL Statement

        ' The caller must pass an already open connection. This overload attaches no transaction,
        ' so if the connection has a pending local transaction, ADO.NET refuses to run the
        ' command, and that error comes back wrapped in an ApplicationException.
        Try

            'Build SQL Statement
            strSql = "UPDATE [tblBin] SET [BinSheetID] = @BinSheetID, [BinDate] = @BinDate, [BinTime] = @BinTime, [BinDestinationID] = @BinDestinationID, [BinBoatID] = @BinBoatID, [BinFishSpeciesID] = @BinFishSpeciesID, [BinProductID] = @BinProductID, [BinTotalWeight] = @BinTotalWeight, [BinTotalCount] = @BinTotalCount, [BinTemperature] = @BinTemperature, [BinAccurateWeight] = @BinAccurateWeight, [BinMix] = @BinMix, [BinSplit] = @BinSplit, [BoxSerialNo] = @BoxSerialNo, [BinMark] = @BinMark, [BinGradeMaxWeight] = @BinGradeMaxWeight, [BinGradeMinWeight] = @BinGradeMinWeight, [BinGraderBay] = @BinGraderBay, [BinPalletID] = @BinPalletID, [BinPalletIDPart] = @BinPalletIDPart, [BinNote] = @BinNote, [BinNewWeight] = @BinNewWeight WHERE [BinID] = @BinID"

            'Execute SP
            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)
                ' Column values are copied from the row without conversion, so a DBNull in the row
                ' is written as SQL NULL. If no record has this BinID, zero rows change and no
                ' error is raised, because the count returned by ExecuteNonQuery is ignored.
                scCommand.Parameters.Add("@BinID", SqlDbType.Int).Value = drRow("BinID")
                scCommand.Parameters.Add("@BinSheetID", SqlDbType.Int).Value = drRow("BinSheetID")
                scCommand.Parameters.Add("@BinDate", SqlDbType.DateTime2).Value = drRow("BinDate")
                scCommand.Parameters.Add("@BinTime", SqlDbType.DateTime2).Value = drRow("BinTime")
                scCommand.Parameters.Add("@BinDestinationID", SqlDbType.Int).Value = drRow("BinDestinationID")
                scCommand.Parameters.Add("@BinBoatID", SqlDbType.Int).Value = drRow("BinBoatID")
                scCommand.Parameters.Add("@BinFishSpeciesID", SqlDbType.Int).Value = drRow("BinFishSpeciesID")
                scCommand.Parameters.Add("@BinProductID", SqlDbType.Int).Value = drRow("BinProductID")
                ' SqlDbType.Real is single precision, which matches the Single values that the
                ' nullable-argument overload passes for the same columns.
                scCommand.Parameters.Add("@BinTotalWeight", SqlDbType.Real).Value = drRow("BinTotalWeight")
                scCommand.Parameters.Add("@BinTotalCount", SqlDbType.Int).Value = drRow("BinTotalCount")
                scCommand.Parameters.Add("@BinTemperature", SqlDbType.Real).Value = drRow("BinTemperature")
                scCommand.Parameters.Add("@BinAccurateWeight", SqlDbType.Real).Value = drRow("BinAccurateWeight")
                scCommand.Parameters.Add("@BinMix", SqlDbType.Bit).Value = drRow("BinMix")
                scCommand.Parameters.Add("@BinSplit", SqlDbType.Bit).Value = drRow("BinSplit")
                ' No size is given for the NVarChar parameters, so ADO.NET infers the size from
                ' each value when the command is sent.
                scCommand.Parameters.Add("@BoxSerialNo", SqlDbType.NVarChar).Value = drRow("BoxSerialNo")
                scCommand.Parameters.Add("@BinMark", SqlDbType.Bit).Value = drRow("BinMark")
                scCommand.Parameters.Add("@BinGradeMaxWeight", SqlDbType.Real).Value = drRow("BinGradeMaxWeight")
                scCommand.Parameters.Add("@BinGradeMinWeight", SqlDbType.Real).Value = drRow("BinGradeMinWeight")
                scCommand.Parameters.Add("@BinGraderBay", SqlDbType.Int).Value = drRow("BinGraderBay")
                scCommand.Parameters.Add("@BinPalletID", SqlDbType.Int).Value = drRow("BinPalletID")
                scCommand.Parameters.Add("@BinPalletIDPart", SqlDbType.NVarChar).Value = drRow("BinPalletIDPart")
                scCommand.Parameters.Add("@BinNote", SqlDbType.NVarChar).Value = drRow("BinNote")
                ' BinNewWeight is bound as NVarChar, not Real, unlike the other weight columns,
                ' and the other overloads bind it the same way.
                scCommand.Parameters.Add("@BinNewWeight", SqlDbType.NVarChar).Value = drRow("BinNewWeight")

                'Execute Query
                scCommand.ExecuteNonQuery()

            End Using

        Catch exThread As Threading.ThreadAbortException
            'Propagate Error
            Throw

        Catch ex As Exception
            'Propagate Error
            Throw New ApplicationException("clsDbtblBin.Update: " & _
                    "Error updating record in table ""tblBin"": " & _
                    ex.Message, ex)
        End Try

    End Sub

    '''<summary>
    '''Updates existing record in tblBin table
    '''</summary>
    '''<param name="scConnection">Active SQL Connection</param>
    '''<param name="intBinID">Lookup field</param>
    '''<param name="aspParams">Array of Fieldname and ValueType Pairs</param>
    Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, ByVal intBinID As Integer, ByVal ParamArray aspParams() As SqlClient.SqlParameter)

        'Variables
        Dim strSql As String    'SQL Statement
        ' Holds one "[Column] = @Column" fragment per supplied parameter, and these fragments are
        ' joined into the SET clause.
        Dim aspList As New List(Of String)    'List of Set Fields and Conditional Fields

        ' Only the columns named by aspParams are changed, and all other columns keep their stored
        ' values. This differs from the whole-row overloads, which overwrite every column.
        Try

            'Get List of Sql Parameters
            For Each asp As SqlClient.SqlParameter In aspParams
                ' For example, a parameter named "@BinNote" adds "[BinNote] = @BinNote", giving
                ' "UPDATE [tblBin] SET [BinNote] = @BinNote WHERE [BinID] = @BinID". A name
                ' without '@' throws here, and the catch below wraps that error a second time.
                ' With no parameters, the SET list is empty and the server rejects the statement.
                If (Not asp.ParameterName.StartsWith("@")) Then
                    'Validate Field Name Parameter
                    Throw New ApplicationException("Parameter name missing leading '@'. " & _
                            "Parameter: " & asp.ParameterName)
                End If

                'Add Set Field
                aspList.Add("[" & asp.ParameterName.TrimStart("@"c) & "] = " & asp.ParameterName)
            Next

            'Build SQL Statement
            strSql = "UPDATE [tblBin] SET " & _
                    String.Join(", ", aspList.ToArray) & _
                    " WHERE [BinID] = @BinID"

            'Execute SP
            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection)

                'Add Lookup Field Parameters
                scCommand.Parameters.Add("@BinID", SqlDbType.Int).Value = intBinID

                'Add Sql Parameters to Sql Command
                scCommand.Parameters.AddRange(aspParams)

                'Execute Query
                scCommand.ExecuteNonQuery()

            End Using

        Catch exThread As Threading.ThreadAbortException
            'Propagate Error
            Throw

        Catch ex As Exception
            'Propagate Error
            Throw New ApplicationException("clsDbtblBin.Update: " & _
                    "Error updating record in table ""tblBin"": " & _
                    ex.Message, ex)
        End Try

    End Sub

    '''<summary>
    '''Updates existing record in tblBin table
    '''</summary>
    '''<param name="scConnection">Active SQL Connection</param>
    '''<param name="stTransaction">Active SQL Transaction</param>
    '''<param name="intBinID">Primary Key</param>
    Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal intBinID As Integer, ByVal intBinSheetID As Integer?, ByVal dtBinDate As Date?, ByVal dtBinTime As Date?, ByVal intBinDestinationID As Integer?, ByVal intBinBoatID As Integer?, ByVal intBinFishSpeciesID As Integer?, ByVal intBinProductID As Integer?, ByVal sngBinTotalWeight As Single?, ByVal intBinTotalCount As Integer?, ByVal sngBinTemperature As Single?, ByVal sngBinAccurateWeight As Single?, ByVal blnBinMix As Boolean?, ByVal blnBinSplit As Boolean?, ByVal strBoxSerialNo As String, ByVal blnBinMark As Boolean?, ByVal sngBinGradeMaxWeight As Single?, ByVal sngBinGradeMinWeight As Single?, ByVal intBinGraderBay As Integer?, ByVal intBinPalletID As Integer?, ByVal strBinPalletIDPart As String, ByVal strBinNote As String, ByVal strBinNewWeight As String)

        ' This overload takes every column as a separate argument, with Nothing standing for NULL.
        Dim strSql As String    'SQL Statement

        ' Every column is written, so an argument left as Nothing sets that column to NULL and
        ' does not leave it unchanged. The command runs inside stTransaction, which must belong to
        ' scConnection. Commit or rollback is left to the caller.
        Try

            'Build SQL Statement
            strSql = "UPDATE [tblBin] SET [BinSheetID] = @BinSheetID, [BinDate] = @BinDate, [BinTime] = @BinTime, [BinDestinationID] = @BinDestinationID, [BinBoatID] = @BinBoatID, [BinFishSpeciesID] = @BinFishSpeciesID, [BinProductID] = @BinProductID, [BinTotalWeight] = @BinTotalWeight, [BinTotalCount] = @BinTotalCount, [BinTemperature] = @BinTemperature, [BinAccurateWeight] = @BinAccurateWeight, [BinMix] = @BinMix, [BinSplit] = @BinSplit, [BoxSerialNo] = @BoxSerialNo, [BinMark] = @BinMark, [BinGradeMaxWeight] = @BinGradeMaxWeight, [BinGradeMinWeight] = @BinGradeMinWeight, [BinGraderBay] = @BinGraderBay, [BinPalletID] = @BinPalletID, [BinPalletIDPart] = @BinPalletIDPart, [BinNote] = @BinNote, [BinNewWeight] = @BinNewWeight WHERE [BinID] = @BinID"

            'Execute SP
            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection, stTransaction)
                ' The key is a plain Integer and is never NULL, so only one record, or none, can
                ' match.
                scCommand.Parameters.Add("@BinID", SqlDbType.Int).Value = intBinID
                ' The explicit DBNull branch matters because a parameter whose Value is Nothing is
                ' treated as not supplied, and the server then reports a missing parameter.
                ' DBNull.Value is what sends an actual SQL NULL.
                If (intBinSheetID Is Nothing) Then
                    scCommand.Parameters.Add("@BinSheetID", SqlDbType.Int).Value = System.DBNull.Value
                Else
                    ' A Nullable(Of Integer) that has a value is boxed as a plain Integer, so the
                    ' parameter receives the number itself.
                    scCommand.Parameters.Add("@BinSheetID", SqlDbType.Int).Value = intBinSheetID
                End If
                ' BinDate and BinTime are both bound as full DateTime2 values, so whatever time or
                ' date part the Date argument carries is stored too.
                If (dtBinDate Is Nothing) Then
                    scCommand.Parameters.Add("@BinDate", SqlDbType.DateTime2).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@BinDate", SqlDbType.DateTime2).Value = dtBinDate
                End If
                ' As with BinDate, Nothing becomes NULL, and any other Date is sent whole as
                ' DateTime2.
                If (dtBinTime Is Nothing) Then
                    scCommand.Parameters.Add("@BinTime", SqlDbType.DateTime2).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@BinTime", SqlDbType.DateTime2).Value = dtBinTime
                End If
                If (intBinDestinationID Is Nothing) Then
                    scCommand.Parameters.Add("@BinDestinationID", SqlDbType.Int).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@BinDestinationID", SqlDbType.Int).Value = intBinDestinationID
                End If
                If (intBinBoatID Is Nothing) Then
                    scCommand.Parameters.Add("@BinBoatID", SqlDbType.Int).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@BinBoatID", SqlDbType.Int).Value = intBinBoatID
                End If
                If (intBinFishSpeciesID Is Nothing) Then
                    scCommand.Parameters.Add("@BinFishSpeciesID", SqlDbType.Int).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@BinFishSpeciesID", SqlDbType.Int).Value = intBinFishSpeciesID
                End If
                If (intBinProductID Is Nothing) Then
                    scCommand.Parameters.Add("@BinProductID", SqlDbType.Int).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@BinProductID", SqlDbType.Int).Value = intBinProductID
                End If
                ' Single arguments go to Real parameters, so the value keeps single precision on
                ' its way to the column.
                If (sngBinTotalWeight Is Nothing) Then
                    scCommand.Parameters.Add("@BinTotalWeight", SqlDbType.Real).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@BinTotalWeight", SqlDbType.Real).Value = sngBinTotalWeight
                End If
                If (intBinTotalCount Is Nothing) Then
                    scCommand.Parameters.Add("@BinTotalCount", SqlDbType.Int).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@BinTotalCount", SqlDbType.Int).Value = intBinTotalCount
                End If
                If (sngBinTemperature Is Nothing) Then
                    scCommand.Parameters.Add("@BinTemperature", SqlDbType.Real).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@BinTemperature", SqlDbType.Real).Value = sngBinTemperature
                End If
                If (sngBinAccurateWeight Is Nothing) Then
                    scCommand.Parameters.Add("@BinAccurateWeight", SqlDbType.Real).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@BinAccurateWeight", SqlDbType.Real).Value = sngBinAccurateWeight
                End If
                ' Boolean arguments go to Bit parameters, where True is stored as 1 and False as
                ' 0.
                If (blnBinMix Is Nothing) Then
                    scCommand.Parameters.Add("@BinMix", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@BinMix", SqlDbType.Bit).Value = blnBinMix
                End If
                If (blnBinSplit Is Nothing) Then
                    scCommand.Parameters.Add("@BinSplit", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@BinSplit", SqlDbType.Bit).Value = blnBinSplit
                End If
                ' For string arguments, only Nothing becomes NULL. Any other string, including an
                ' empty one, is written exactly as given.
                If (strBoxSerialNo Is Nothing) Then
                    scCommand.Parameters.Add("@BoxSerialNo", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@BoxSerialNo", SqlDbType.NVarChar).Value = strBoxSerialNo
                End If
                If (blnBinMark Is Nothing) Then
                    scCommand.Parameters.Add("@BinMark", SqlDbType.Bit).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@BinMark", SqlDbType.Bit).Value = blnBinMark
                End If
                If (sngBinGradeMaxWeight Is Nothing) Then
                    scCommand.Parameters.Add("@BinGradeMaxWeight", SqlDbType.Real).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@BinGradeMaxWeight", SqlDbType.Real).Value = sngBinGradeMaxWeight
                End If
                If (sngBinGradeMinWeight Is Nothing) Then
                    scCommand.Parameters.Add("@BinGradeMinWeight", SqlDbType.Real).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@BinGradeMinWeight", SqlDbType.Real).Value = sngBinGradeMinWeight
                End If
                ' The same null-to-DBNull rule applies to each remaining nullable argument.
                If (intBinGraderBay Is Nothing) Then
                    scCommand.Parameters.Add("@BinGraderBay", SqlDbType.Int).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@BinGraderBay", SqlDbType.Int).Value = intBinGraderBay
                End If
                If (intBinPalletID Is Nothing) Then
                    scCommand.Parameters.Add("@BinPalletID", SqlDbType.Int).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@BinPalletID", SqlDbType.Int).Value = intBinPalletID
                End If
                ' String arguments follow the string rule above: Nothing becomes NULL, and any
                ' other string is sent as is.
                If (strBinPalletIDPart Is Nothing) Then
                    scCommand.Parameters.Add("@BinPalletIDPart", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@BinPalletIDPart", SqlDbType.NVarChar).Value = strBinPalletIDPart
                End If
                If (strBinNote Is Nothing) Then
                    scCommand.Parameters.Add("@BinNote", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@BinNote", SqlDbType.NVarChar).Value = strBinNote
                End If
                ' The last column is bound as text, like the other overloads bind it, so the
                ' string is written exactly as given.
                If (strBinNewWeight Is Nothing) Then
                    scCommand.Parameters.Add("@BinNewWeight", SqlDbType.NVarChar).Value = System.DBNull.Value
                Else
                    scCommand.Parameters.Add("@BinNewWeight", SqlDbType.NVarChar).Value = strBinNewWeight
                End If

                'Execute Query
                scCommand.ExecuteNonQuery()

            End Using

        Catch exThread As Threading.ThreadAbortException
            'Propagate Error
            Throw

        Catch ex As Exception
            'Propagate Error
            Throw New ApplicationException("clsDbtblBin.Update: " & _
                    "Error updating record in table ""tblBin"": " & _
                    ex.Message, ex)
        End Try

    End Sub

    '''<summary>
    '''Updates existing record in tblBin table
    '''</summary>
    '''<param name="scConnection">Active SQL Connection</param>
    '''<param name="stTransaction">Active SQL Transaction</param>
    '''<param name="drRow">tblBin DataRow</param>
    Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal drRow As clsDrtblBin)

        'Variables
        Dim strSql As String    'SQL Statement

        ' This does the same work as the row-based overload without a transaction, except that the
        ' command is enlisted in stTransaction. The update therefore becomes permanent only if the
        ' caller commits that transaction.
        Try

            'Build SQL Statement
            strSql = "UPDATE [tblBin] SET [BinSheetID] = @BinSheetID, [BinDate] = @BinDate, [BinTime] = @BinTime, [BinDestinationID] = @BinDestinationID, [BinBoatID] = @BinBoatID, [BinFishSpeciesID] = @BinFishSpeciesID, [BinProductID] = @BinProductID, [BinTotalWeight] = @BinTotalWeight, [BinTotalCount] = @BinTotalCount, [BinTemperature] = @BinTemperature, [BinAccurateWeight] = @BinAccurateWeight, [BinMix] = @BinMix, [BinSplit] = @BinSplit, [BoxSerialNo] = @BoxSerialNo, [BinMark] = @BinMark, [BinGradeMaxWeight] = @BinGradeMaxWeight, [BinGradeMinWeight] = @BinGradeMinWeight, [BinGraderBay] = @BinGraderBay, [BinPalletID] = @BinPalletID, [BinPalletIDPart] = @BinPalletIDPart, [BinNote] = @BinNote, [BinNewWeight] = @BinNewWeight WHERE [BinID] = @BinID"

            'Execute SP
            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection, stTransaction)
                ' The key and all column values come from drRow's current values, and DBNull
                ' columns are written as NULL. If drRow is Nothing, the resulting error is wrapped
                ' by the catch below.
                scCommand.Parameters.Add("@BinID", SqlDbType.Int).Value = drRow("BinID")
                scCommand.Parameters.Add("@BinSheetID", SqlDbType.Int).Value = drRow("BinSheetID")
                scCommand.Parameters.Add("@BinDate", SqlDbType.DateTime2).Value = drRow("BinDate")
                scCommand.Parameters.Add("@BinTime", SqlDbType.DateTime2).Value = drRow("BinTime")
                scCommand.Parameters.Add("@BinDestinationID", SqlDbType.Int).Value = drRow("BinDestinationID")
                scCommand.Parameters.Add("@BinBoatID", SqlDbType.Int).Value = drRow("BinBoatID")
                scCommand.Parameters.Add("@BinFishSpeciesID", SqlDbType.Int).Value = drRow("BinFishSpeciesID")
                scCommand.Parameters.Add("@BinProductID", SqlDbType.Int).Value = drRow("BinProductID")
                scCommand.Parameters.Add("@BinTotalWeight", SqlDbType.Real).Value = drRow("BinTotalWeight")
                scCommand.Parameters.Add("@BinTotalCount", SqlDbType.Int).Value = drRow("BinTotalCount")
                scCommand.Parameters.Add("@BinTemperature", SqlDbType.Real).Value = drRow("BinTemperature")
                scCommand.Parameters.Add("@BinAccurateWeight", SqlDbType.Real).Value = drRow("BinAccurateWeight")
                scCommand.Parameters.Add("@BinMix", SqlDbType.Bit).Value = drRow("BinMix")
                scCommand.Parameters.Add("@BinSplit", SqlDbType.Bit).Value = drRow("BinSplit")
                scCommand.Parameters.Add("@BoxSerialNo", SqlDbType.NVarChar).Value = drRow("BoxSerialNo")
                scCommand.Parameters.Add("@BinMark", SqlDbType.Bit).Value = drRow("BinMark")
                scCommand.Parameters.Add("@BinGradeMaxWeight", SqlDbType.Real).Value = drRow("BinGradeMaxWeight")
                scCommand.Parameters.Add("@BinGradeMinWeight", SqlDbType.Real).Value = drRow("BinGradeMinWeight")
                scCommand.Parameters.Add("@BinGraderBay", SqlDbType.Int).Value = drRow("BinGraderBay")
                scCommand.Parameters.Add("@BinPalletID", SqlDbType.Int).Value = drRow("BinPalletID")
                scCommand.Parameters.Add("@BinPalletIDPart", SqlDbType.NVarChar).Value = drRow("BinPalletIDPart")
                scCommand.Parameters.Add("@BinNote", SqlDbType.NVarChar).Value = drRow("BinNote")
                scCommand.Parameters.Add("@BinNewWeight", SqlDbType.NVarChar).Value = drRow("BinNewWeight")

                'Execute Query
                scCommand.ExecuteNonQuery()

            End Using

        Catch exThread As Threading.ThreadAbortException
            'Propagate Error
            Throw

        Catch ex As Exception
            'Propagate Error
            Throw New ApplicationException("clsDbtblBin.Update: " & _
                    "Error updating record in table ""tblBin"": " & _
                    ex.Message, ex)
        End Try

    End Sub

    '''<summary>
    '''Updates existing record in tblBin table
    '''</summary>
    '''<param name="scConnection">Active SQL Connection</param>
    '''<param name="stTransaction">Active SQL Transaction</param>
    '''<param name="intBinID">Lookup field</param>
    '''<param name="aspParams">Array of Fieldname and ValueType Pairs</param>
    Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal intBinID As Integer, ByVal ParamArray aspParams() As SqlClient.SqlParameter)

        'Variables
        Dim strSql As String    'SQL Statement
        ' Collects the SET fragments built from the supplied parameter names, as in the overload
        ' without a transaction.
        Dim aspList As New List(Of String)    'List of Set Fields and Conditional Fields

        ' This is the transactional form of the partial update: only the named columns change, and
        ' the change is held in stTransaction until the caller commits or rolls back.
        Try

            'Get List of Sql Parameters
            For Each asp As SqlClient.SqlParameter In aspParams
                ' For example, "@BinMark" and "@BinNote" give "SET [BinMark] = @BinMark, [BinNote]
                ' = @BinNote". A name missing '@' throws, and the outer catch wraps that error
                ' again.
                If (Not asp.ParameterName.StartsWith("@")) Then
                    'Validate Field Name Parameter
                    Throw New ApplicationException("Parameter name missing leading '@'. " & _
                            "Parameter: " & asp.ParameterName)
                End If

                'Add Set Field
                aspList.Add("[" & asp.ParameterName.TrimStart("@"c) & "] = " & asp.ParameterName)
            Next

            'Build SQL Statement
            strSql = "UPDATE [tblBin] SET " & _
                    String.Join(", ", aspList.ToArray) & _
                    " WHERE [BinID] = @BinID"

            'Execute SP
            Using scCommand As New SqlClient.SqlCommand(strSql, scConnection, stTransaction)

                'Add Lookup Field Parameters
                scCommand.Parameters.Add("@BinID", SqlDbType.Int).Value = intBinID

                'Add Sql Parameters to Sql Command
                scCommand.Parameters.AddRange(aspParams)

                'Execute Query
                scCommand.ExecuteNonQuery()

            End Using

        Catch exThread As Threading.ThreadAbortException
            'Propagate Error
            Throw

        Catch ex As Exception
            'Propagate Error
            Throw New ApplicationException("clsDbtblBin.Update: " & _
                    "Error updating record in table ""tblBin"": " & _
                    ex.Message, ex)
        End Try

    End Sub


    '''<summary>
    '''Returns the first row of the tblBin table
    '''</summary>
    '''<remarks>SELECT  statement derived from all the columns in tblBin table</remarks>
    Friend Shared Function GetDataRow() As clsDrtblBin

        'Variables
        Dim dtReturnValue As clsDrtblBin = Nothing    'DataRow returned by this function
        ' This overload takes no filter and reads from the whole table.
        Dim strSql As String    'SQL Statement

        ' The query has no WHERE or ORDER BY, so every row is read into memory, and the "first"
        ' row is whatever order the server returns, which is not guaranteed. An empty table makes
        ' the function return Nothing.
        Try
            'Build SQL Statement
            strSql = "SELECT [BinID], [BinSheetID], [BinDate], [BinTime], [BinDestinationID], [BinBoatID], [BinFishSpeciesID], [BinProductID], [BinTotalWeight], [BinTotalCount], [BinTemperature], [BinAccurateWeight], [BinMix], [BinSplit], [BoxSerialNo], [BinMark], [BinGradeMaxWeight], [BinGradeMinWeight], [BinGraderBay], [BinPalletID], [BinPalletIDPart], [BinNote], [BinNewWeight], [SSMA_TimeStamp] FROM [tblBin]"

            'Execute Query
            Using cnData As New SqlClient.SqlConnection(g_strConnectionString)
                ' Uses a new connection from g_strConnectionString, separate from any connection
                ' or transaction a caller may be holding.
                cnData.Open()
                Using cmdData As New SqlClient.SqlCommand(strSql, cnData)
                    Using adpData As New SqlClient.SqlDataAdapter(cmdData)
                        ' The returned row still belongs to this typed table. Disposing the table
                        ' at End Using does not detach the row.
                        Using dtData As New clsDttblBin
                            ' Fill matches result columns to the typed table's columns by name,
                            ' and that includes SSMA_TimeStamp.
                            adpData.Fill(dtData)
                            'Return First Row
                            If (dtData.Rows.Count > 0) Then
                                ' The cast works because rows in a clsDttblBin are clsDrtblBin
                                ' objects. If the table is empty, dtReturnValue stays Nothing.
                                dtReturnValue = DirectCast(dtData.Rows(0), clsDrtblBin)
                            End If
                        End Using
                    End Using
                End Using
                ' Close runs only on the success path. If Fill throws, the enclosing Using still
                ' disposes the connection.
                cnData.Close()
            End Using

        Catch exThread As Threading.ThreadAbortException
            'Propagate Error
            Throw

        Catch ex As Exception
            'Propagate Error
            Throw New ApplicationException("clsDbtblBin.GetDataRow: " & _
                    "Error retrieving data from table ""tblBin"": " & _
                    ex.Message, ex)
        End Try

        'Return Value
        Return dtReturnValue

    End Function


    '''<summary>
    '''Returns the first row of the tblBin table matching the given fields
    '''</summary>
    '''<remarks>SELECT  statement derived from all the columns in tblBin table</remarks>
    Friend Shared Function GetDataRow(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDrtblBin

        'Variables
        Dim dtReturnValue As clsDrtblBin = Nothing    'DataRow returned by this function
        ' This is the filtered form of GetDataRow, using the same column list.
        Dim strSql As String    'SQL Statement
        ' Holds one "[Column] = @Column" condition per parameter, and these conditions are joined
        ' with AND.
        Dim aspList As New List(Of String)    'List of Set Fields and Conditional Fields

        ' Each parameter's name selects the column and its value is the value to match, always
        ' with equality.
        Try
            'Build SQL Statement
            strSql = "SELECT [BinID], [BinSheetID], [BinDate], [BinTime], [BinDestinationID], [BinBoatID], [BinFishSpeciesID], [BinProductID], [BinTotalWeight], [BinTotalCount], [BinTemperature], [BinAccurateWeight], [BinMix], [BinSplit], [BoxSerialNo], [BinMark], [BinGradeMaxWeight], [BinGradeMinWeight], [BinGraderBay], [BinPalletID], [BinPalletIDPart], [BinNote], [BinNewWeight], [SSMA_TimeStamp] FROM [tblBin]"

            'Get List of Sql Parameters
            For Each asp As SqlClient.SqlParameter In aspParams
                ' For example, "@BinSheetID" with value 5 gives "... FROM [tblBin] WHERE
                ' [BinSheetID] = @BinSheetID". Adding "@BinBoatID" appends " AND [BinBoatID] =
                ' @BinBoatID". A name without '@' throws, and the catch wraps it. Trim removes '@'
                ' from both ends of the name, whereas the Update overloads use TrimStart.
                If (Not asp.ParameterName.StartsWith("@")) Then
                    'Validate Field Name Parameter
                    Throw New ApplicationException("Parameter name missing leading '@'. " & _
                            "Parameter: " & asp.ParameterName)
                End If

                'Add Set Field
                aspList.Add("[" & asp.ParameterName.Trim("@"c) & "] = " & asp.ParameterName)
            Next

            ' With no parameters, no WHERE is added, and the call behaves like the parameterless
            ' GetDataRow. Because the conditions use "=", a parameter whose value is DBNull
            ' matches no rows under the default ANSI_NULLS setting.
            If (aspList.Count > 0) Then
                'Add Conditional Fields
                strSql &= " WHERE " & Join(aspList.ToArray, " AND ")
            End If

            ' Opens its own connection, so the query does not run in any caller's transaction.
            Using cnData As New SqlClient.SqlConnection(g_strConnectionString)
                cnData.Open()
                ' The parameter objects passed in are added to this command's collection as they
                ' are.
                Using cmdData As New SqlClient.SqlCommand(strSql, cnData)

                    'Add Sql Parameters to Sql Command
                    cmdData.Parameters.AddRange(aspParams)

                    'Execute Query
                    Using adpData As New SqlClient.SqlDataAdapter(cmdData)
                        ' The whole filtered result is loaded, even though only the first row is
                        ' kept.
                        Using dtData As New clsDttblBin
                            ' Fill binds the supplied parameter values and loads every matching
                            ' row into the typed table.
                            adpData.Fill(dtData)
                            'Return First Row
                            If (dtData.Rows.Count > 0) Then
                                ' With several matches, the row returned depends on the server's
                                ' order, since there is no ORDER BY. With no match, Nothing is
                                ' returned.
                                dtReturnValue = DirectCast(dtData.Rows(0), clsDrtblBin)
                            End If
                        End Using
                    End Using
                End Using
                ' The connection is closed explicitly on success, and the Using block disposes it
                ' on every path.
                cnData.Close()
            End Using

        Catch exThread As Threading.ThreadAbortException
            'Propagate Error
            Throw

        Catch ex As Exception
            'Propagate Error
            Throw New ApplicationException("clsDbtblBin.GetDataRow: " & _
                    "Error retrieving data from table ""tblBin"": " & _
                    ex.Message, ex)
        End Try

        'Return Value
        Return dtReturnValue

    End Function

End Class
