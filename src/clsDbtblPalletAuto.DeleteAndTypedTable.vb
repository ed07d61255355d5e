' Reads and deletes rows of the SQL Server table tblPalletAuto, and defines a strongly typed
' DataTable and DataRow for its five columns. The Fill and Delete methods build SQL text from the
' names of caller-supplied SqlParameter objects: each "@Name" becomes a "[Name]" condition, and
' the conditions are joined with AND. The Param functions create parameters whose names match the
' columns, so their output can be passed straight to those methods. FillLikeSort loads rows into a
' DataSet table named "tblPalletAuto", and the nested table class declares the same five columns
' in the same order as its SELECT list. Each Fill and Delete method wraps any failure other than a
' thread abort in an ApplicationException that keeps the original as its inner exception.
Imports System.Data.SqlClient
Imports System.Runtime.Serialization

Partial Friend NotInheritable Class clsDbtblPalletAuto

#Region " Methods "

#Region " Fill "

  '''-----------------------------------------------------------------------------
  ''' <summary>
  ''' Fill a <see cref="DataSet">DataSet</see> with a <see cref="SqlDataAdapter">SqlDataAdapter</see>.
  ''' Records are filtered by field values and sorted according to a given sort order.
  ''' </summary>
  ''' <param name="dsDataSet"><see cref="DataSet">DataSet</see> to fill</param>
  ''' <param name="strOrderBy">Database field name(s) (and optionally ASC|DESC) to sort by, ex: "FIELD1 ASC, FIELD2 DESC"</param>
  ''' <param name="scConnection"><see cref="SqlConnection">SqlConnection</see></param>
  ''' <param name="stTransaction"><see cref="SqlTransaction">SqlTransaction</see></param>
  ''' <param name="aspParams">Array of <see cref="SqlParameter">SqlParameter</see> to search on</param>
  ''' <remarks>
  ''' Search conditions are evaluated with AND.
  ''' String values are compared with LIKE, all other values with =.
  ''' </remarks>
  ''' -----------------------------------------------------------------------------
  Friend Shared Sub FillLikeSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlConnection, _
                ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter)
    ' The Catch order matters: ThreadAbortException is caught first so it is rethrown as is
    ' instead of being wrapped by the general handler below.
    Try
      Dim lsConditions As New List(Of String)
      ' The columns are selected in the same order that InitClass adds them to the typed table, so
      ' filled rows line up with clsDttblPalletAuto's columns.
      Dim strCmdText As String = "SELECT [fldPalletAutoQTY], [fldPalletAutoMinSize], [fldPalletAutoMaxSize]" _
                                       & ", [fldPalletAutoSpeciesID], [fldPalletAutoCompleted]" _
                                       & " FROM [tblPalletAuto]"

      ' Check for parameters, build WHERE clause
      For Each spParameter As SqlParameter In aspParams
        ' The column name is derived by trimming "@" from the parameter name, so a name without
        ' the prefix would not match the placeholder in the SQL. For example, "@fldPalletAutoQTY"
        ' yields "[fldPalletAutoQTY] = @fldPalletAutoQTY".
        If Not spParameter.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
        ' Only String values get LIKE, so wildcards the caller puts in the value, such as "%",
        ' take effect. The Long and Boolean values from the Param functions below always get "=".
        If TypeOf (spParameter.Value) Is String Then
          lsConditions.Add("[" & spParameter.ParameterName.Trim("@"c) & "] LIKE " & spParameter.ParameterName)
        Else
          lsConditions.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & spParameter.ParameterName)
        End If
      Next
      ' With no parameters there is no WHERE clause, and every row in the table is returned.
      If lsConditions.Count > 0 Then
        ' For example, a Long parameter @a and a String parameter @b produce " WHERE [a] = @a AND
        ' [b] LIKE @b".
        strCmdText &= " WHERE " & Join(lsConditions.ToArray, " AND ")
      End If
      ' Allow only column names, optionally followed by ASC or DESC, in the sort order
      If Not String.IsNullOrWhiteSpace(strOrderBy) Then
        ' Each comma-separated item is checked on its own. It may be a column name, bracketed or
        ' not, optionally prefixed by one qualifier and a dot, and optionally followed by ASC or
        ' DESC in any case. "[tblPalletAuto].[fldPalletAutoQTY] desc" passes, while anything
        ' containing parentheses, quotes or semicolons throws.
        For Each strSortItem As String In strOrderBy.Split(","c)
          If Not System.Text.RegularExpressions.Regex.IsMatch(strSortItem, "^\s*(\[?\w+\]?\.)?\[?\w+\]?(\s+(ASC|DESC))?\s*$", System.Text.RegularExpressions.RegexOptions.IgnoreCase) Then Throw New ApplicationException("Invalid sort order: " & strOrderBy)
        Next
        ' The caller's string is appended unchanged, and only after every item has passed the
        ' check above.
        strCmdText &= " ORDER BY " & strOrderBy
      End If

      ' initialize SqlCommand
      Using cmdSelect As SqlCommand = New SqlCommand(strCmdText, scConnection, stTransaction)
        ' Add parameters to Select command
        cmdSelect.Parameters.AddRange(aspParams)

        ' Execute the command
        Using daDataAdapater As SqlDataAdapter = New SqlDataAdapter(cmdSelect)
          ' SqlDataAdapter.Fill opens the connection if it is closed and closes it again
          ' afterwards; a connection that is already open is left open. Rows go into the DataSet
          ' table named "tblPalletAuto", which Fill creates if it is absent.
          daDataAdapater.Fill(dsDataSet, "tblPalletAuto")
        End Using
      End Using
    Catch ex As System.Threading.ThreadAbortException
      ' Rethrow keeps the abort's original stack instead of wrapping it.
      Throw
    Catch ex As Exception
      ' The message names the table, and the original exception is kept as InnerException so
      ' callers can still inspect the SQL error.
      Throw New ApplicationException("clsDbtblPalletAuto.Fill: Error retrieving data from table ""tblPalletAuto"": " _
                                       & ex.Message, ex)
    End Try
  End Sub

#End Region
  
#Region " Delete "

  '''-----------------------------------------------------------------------------
  ''' <summary>
  ''' Delete records to the database via a <see cref="SqlCommand">SqlCommand</see>.
  ''' Deletes all records on table.
  ''' </summary>
  ''' <remarks>
  ''' If there are no records in the table, no records are deleted.
  ''' </remarks>
  ''' -----------------------------------------------------------------------------
  Friend Shared Sub Delete()
    ' This overload has no WHERE clause and removes every row. It runs on its own connection built
    ' from g_strConnectionString, outside any caller transaction.
    Try
      Dim strCmdText As String = "DELETE FROM [tblPalletAuto]"

      ' initialize SqlConnection
      Using cnConnection As New SqlConnection(g_strConnectionString)
        ' The connection must be open before ExecuteNonQuery; the Using block closes it even when
        ' the command throws.
        cnConnection.Open()
        ' initialize SqlCommand
        Using cmdDelete As New SqlCommand(strCmdText, cnConnection)
          ' Execute the command
          cmdDelete.ExecuteNonQuery()
        End Using
        cnConnection.Close()
      End Using
    Catch ex As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsDbtblPalletAuto.Delete: Error deleting data from table ""tblPalletAuto"": " _
                        & ex.Message, ex)
    End Try
  End Sub

  ''' <summary>
  ''' Unlike FillLikeSort, every condition here uses "=", even for String values, so wildcards match
  ''' only literally. Called with no parameters, it deletes every row.
  ''' </summary>
  Friend Shared Sub Delete(ByVal ParamArray aspParams() As SqlParameter)
    Try
      Dim lsConditions As New List(Of String)
      Dim strCmdText As String = "DELETE FROM [tblPalletAuto]"

      ' initialize SqlConnection
      Using cnConnection As New SqlConnection(g_strConnectionString)
        ' The connection is opened before the parameter names are checked, so a bad name throws
        ' while the connection is open; the Using block still releases it.
        cnConnection.Open()
        ' Check for parameters, build WHERE clause
        For Each spParameter As SqlParameter In aspParams
          If Not spParameter.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
          ' The parameter objects themselves are added to the command, so pass fresh instances,
          ' such as those from the Param functions, rather than ones already attached to another
          ' command.
          lsConditions.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & spParameter.ParameterName)
        Next
        If lsConditions.Count > 0 Then
          strCmdText &= " WHERE " & Join(lsConditions.ToArray, " AND ")
        End If
        ' initialize SqlCommand
        Using cmdDelete As New SqlCommand(strCmdText, cnConnection)
          ' Add parameters to command
          cmdDelete.Parameters.AddRange(aspParams)
          ' Execute the command
          cmdDelete.ExecuteNonQuery()
        End Using
        cnConnection.Close()
      End Using
    Catch ex As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsDbtblPalletAuto.Delete: Error deleting data from table ""tblPalletAuto"": " _
                        & ex.Message, ex)
    End Try
  End Sub

  ''' <summary>
  ''' Runs on the caller's connection, which must already be open and stays open afterwards. ADO.NET
  ''' rejects a command without a transaction on a connection with a pending local transaction; use
  ''' the transaction overloads then.
  ''' </summary>
  Friend Shared Sub Delete(ByVal scConnection As SqlConnection)
    Try
      Dim strCmdText As String = "DELETE FROM [tblPalletAuto]"

      ' initialize SqlCommand
      Using cmdDelete As New SqlCommand(strCmdText, scConnection)
        ' Execute the command
        cmdDelete.ExecuteNonQuery()
      End Using
    Catch ex As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsDbtblPalletAuto.Delete: Error deleting data from table ""tblPalletAuto"": " _
                                & ex.Message, ex)
    End Try
  End Sub

  ''' <summary>
  ''' Same WHERE building as the self-connecting overload, but the caller owns the connection, which
  ''' must already be open.
  ''' </summary>
  Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter)
    Try
      Dim lsConditions As New List(Of String)
      Dim strCmdText As String = "DELETE FROM [tblPalletAuto]"

      ' Check for parameters, build WHERE clause
      For Each spParameter As SqlParameter In aspParams
        If Not spParameter.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
        lsConditions.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & spParameter.ParameterName)
      Next
      If lsConditions.Count > 0 Then
        strCmdText &= " WHERE " & Join(lsConditions.ToArray, " AND ")
      End If

      ' initialize SqlCommand
      Using cmdDelete As New SqlCommand(strCmdText, scConnection)
        ' Add parameters to command
        cmdDelete.Parameters.AddRange(aspParams)
        ' Execute the command
        cmdDelete.ExecuteNonQuery()
      End Using
    Catch ex As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsDbtblPalletAuto.Delete: Error deleting data from table ""tblPalletAuto"": " _
                        & ex.Message, ex)
    End Try
  End Sub

  ''' <summary>
  ''' Enlists the delete in the caller's transaction, so a rollback restores the rows; commit and
  ''' connection lifetime are up to the caller.
  ''' </summary>
  Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction)
    Try
      Dim strCmdText As String = "DELETE FROM [tblPalletAuto]"

      ' initialize SqlCommand
      Using cmdDelete As New SqlCommand(strCmdText, scConnection, stTransaction)
        ' Execute the command
        cmdDelete.ExecuteNonQuery()
      End Using
    Catch ex As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsDbtblPalletAuto.Delete: Error deleting data from table ""tblPalletAuto"": " _
                                & ex.Message, ex)
    End Try
  End Sub

  ''' <summary>
  ''' Combines the caller's transaction with the "=" filter; with no parameters it deletes every row
  ''' inside that transaction.
  ''' </summary>
  Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter)
    Try
      Dim lsConditions As New List(Of String)
      Dim strCmdText As String = "DELETE FROM [tblPalletAuto]"

      ' Check for parameters, build WHERE clause
      For Each spParameter As SqlParameter In aspParams
        If Not spParameter.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
        lsConditions.Add("[" & spParameter.ParameterName.Trim("@"c) & "] = " & spParameter.ParameterName)
      Next
      If lsConditions.Count > 0 Then
        strCmdText &= " WHERE " & Join(lsConditions.ToArray, " AND ")
      End If

      ' initialize SqlCommand
      Using cmdDelete As New SqlCommand(strCmdText, scConnection, stTransaction)
        ' Add parameters to command
        cmdDelete.Parameters.AddRange(aspParams)
        ' Execute the command
        cmdDelete.ExecuteNonQuery()
      End Using
    Catch ex As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsDbtblPalletAuto.Delete: Error deleting data from table ""tblPalletAuto"": " _
                        & ex.Message, ex)
    End Try
  End Sub

#End Region

#Region " Get Parameters "

  Friend Shared Function ParamfldPalletAutoQTY(ByVal lngfldPalletAutoQTY As Long) As SqlParameter
    Return New SqlParameter("@fldPalletAutoQTY", SqlDbType.BigInt) With {.Value = lngfldPalletAutoQTY}
  End Function

  Friend Shared Function ParamfldPalletAutoMinSize(ByVal lngfldPalletAutoMinSize As Long) As SqlParameter
    Return New SqlParameter("@fldPalletAutoMinSize", SqlDbType.BigInt) With {.Value = lngfldPalletAutoMinSize}
  End Function

  Friend Shared Function ParamfldPalletAutoMaxSize(ByVal lngfldPalletAutoMaxSize As Long) As SqlParameter
    Return New SqlParameter("@fldPalletAutoMaxSize", SqlDbType.BigInt) With {.Value = lngfldPalletAutoMaxSize}
  End Function

  Friend Shared Function ParamfldPalletAutoSpeciesID(ByVal lngfldPalletAutoSpeciesID As Long) As SqlParameter
    Return New SqlParameter("@fldPalletAutoSpeciesID", SqlDbType.BigInt) With {.Value = lngfldPalletAutoSpeciesID}
  End Function

  ''' <summary>
  ''' A Bit parameter; the Boolean value is not a String, so it is always matched with "=".
  ''' </summary>
  Friend Shared Function ParamfldPalletAutoCompleted(ByVal blnfldPalletAutoCompleted As Boolean) As SqlParameter
    Return New SqlParameter("@fldPalletAutoCompleted", SqlDbType.Bit) With {.Value = blnfldPalletAutoCompleted}
  End Function

#End Region

#End Region

#Region " Nested Classes "

#Region " clsDttblPalletAuto Nested Class "

  ''' <summary>
  ''' A typed DataTable whose rows are clsDrtblPalletAuto. Columns are created by InitClass for a
  ''' new table, or looked up by InitVars for clones and deserialized tables.
  ''' </summary>
  Friend Class clsDttblPalletAuto
    Inherits TypedTableBase(Of clsDrtblPalletAuto)


#Region " Field (Column) Objects "

    ''' <summary>
    ''' Cached column references that the row properties index by; each stays Nothing until
    ''' InitClass or InitVars assigns it.
    ''' </summary>
    Private m_dcfldPalletAutoQTY As DataColumn
    Private m_dcfldPalletAutoMinSize As DataColumn
    Private m_dcfldPalletAutoMaxSize As DataColumn
    Private m_dcfldPalletAutoSpeciesID As DataColumn
    Private m_dcfldPalletAutoCompleted As DataColumn

#End Region

#Region " Constructors "

    '''-----------------------------------------------------------------------------
    ''' <summary>
    ''' Create a new table
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Sub New()
      MyBase.New()
      TableName = "tblPalletAuto"
      ' BeginInit and EndInit bracket the column setup so the table treats it as one
      ' initialization.
      BeginInit()
      InitClass()
      EndInit()
    End Sub

    ''' <summary>
    ''' Copies only table-level settings, not columns or rows, and runs neither InitClass nor
    ''' InitVars, so the column properties return Nothing until InitVars is called. The source table
    ''' must belong to a DataSet, because its DataSet's settings are read for comparison.
    ''' </summary>
    Friend Sub New(ByVal table As DataTable)
      MyBase.New()
      TableName = table.TableName
      ' CaseSensitive, Locale and Namespace are copied only when the source overrides its
      ' DataSet's value, so otherwise they keep following whichever DataSet this table joins.
      If table.CaseSensitive <> table.DataSet.CaseSensitive Then CaseSensitive = table.CaseSensitive
      If table.Locale.ToString <> table.DataSet.Locale.ToString Then Locale = table.Locale
      If table.Namespace <> table.DataSet.Namespace Then Me.Namespace = table.Namespace
      Prefix = table.Prefix
      MinimumCapacity = table.MinimumCapacity
    End Sub

    ''' <summary>
    ''' The base constructor restores the columns from serialized data; InitVars then rebinds the
    ''' cached fields to them by name.
    ''' </summary>
    Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
      MyBase.New(info, context)
      InitVars()
    End Sub

#End Region

#Region " Properties "

    Public ReadOnly Property fldPalletAutoQTYColumn() As DataColumn
      Get
        Return m_dcfldPalletAutoQTY
      End Get
    End Property

    Public ReadOnly Property fldPalletAutoMinSizeColumn() As DataColumn
      Get
        Return m_dcfldPalletAutoMinSize
      End Get
    End Property

    Public ReadOnly Property fldPalletAutoMaxSizeColumn() As DataColumn
      Get
        Return m_dcfldPalletAutoMaxSize
      End Get
    End Property

    Public ReadOnly Property fldPalletAutoSpeciesIDColumn() As DataColumn
      Get
        Return m_dcfldPalletAutoSpeciesID
      End Get
    End Property

    Public ReadOnly Property fldPalletAutoCompletedColumn() As DataColumn
      Get
        Return m_dcfldPalletAutoCompleted
      End Get
    End Property

    Public ReadOnly Property Count() As Integer
      Get
        ' The count includes rows marked Deleted but not yet accepted, since they remain in Rows.
        Return Rows.Count
      End Get
    End Property

    Default Public ReadOnly Property Item(ByVal index As Integer) As clsDrtblPalletAuto
      Get
        ' The cast succeeds for rows created through NewRow, because NewRowFromBuilder makes every
        ' such row a clsDrtblPalletAuto.
        Return CType(Rows(index), clsDrtblPalletAuto)
      End Get
    End Property

#End Region

#Region " Events "

    ''' <summary>
    ''' Handler signature for the four typed row events, which pass the row already cast to
    ''' clsDrtblPalletAuto.
    ''' </summary>
    Public Delegate Sub tblPalletAutoRowChangeEventHandler(ByVal sender As Object, ByVal e As clsDttblPalletAutoRowChangeEventArgs)

    ''' <summary>
    ''' Raised by the OnRow… overrides below after the base DataTable events.
    ''' </summary>
    Public Event tblPalletAutoRowChanging As tblPalletAutoRowChangeEventHandler
    Public Event tblPalletAutoRowChanged As tblPalletAutoRowChangeEventHandler
    Public Event tblPalletAutoRowDeleting As tblPalletAutoRowChangeEventHandler
    Public Event tblPalletAutoRowDeleted As tblPalletAutoRowChangeEventHandler

#End Region

#Region " Methods "

    ''' <summary>
    ''' The row must be detached and created by this table; DataRowCollection.Add throws for a row
    ''' that already belongs to a table.
    ''' </summary>
    Public Overloads Sub AddtblPalletAutoRow(ByVal row As clsDrtblPalletAuto)
      Rows.Add(row)
    End Sub

    Public Overloads Function AddtblPalletAutoRow(ByVal fldPalletAutoQTY As Long, ByVal fldPalletAutoMinSize As Long, ByVal fldPalletAutoMaxSize As Long, ByVal fldPalletAutoSpeciesID As Long, ByVal fldPalletAutoCompleted As Boolean) As clsDrtblPalletAuto
      Dim rowtblPalletAuto As clsDrtblPalletAuto = CType(NewRow, clsDrtblPalletAuto)
      ' The values must be in column order: QTY, MinSize, MaxSize, SpeciesID, Completed. Because
      ' every column is non-nullable, a row built this way always has all five values set.
      Dim columnValuesArray() As Object = New Object() {fldPalletAutoQTY, fldPalletAutoMinSize, fldPalletAutoMaxSize, fldPalletAutoSpeciesID, fldPalletAutoCompleted}
      rowtblPalletAuto.ItemArray = columnValuesArray
      Rows.Add(rowtblPalletAuto)
      Return rowtblPalletAuto
    End Function

    Public Overrides Function Clone() As DataTable
      ' The base Clone creates the new table through CreateInstance and copies the schema;
      ' InitVars then points the cached fields at the clone's own columns rather than this
      ' table's.
      Dim cln As clsDttblPalletAuto = CType(MyBase.Clone, clsDttblPalletAuto)
      cln.InitVars()
      Return cln
    End Function

    Protected Overrides Function CreateInstance() As DataTable
      Return New clsDttblPalletAuto()
    End Function

    ''' <summary>
    ''' Columns(name) returns Nothing for a missing name, so a schema without one of these columns
    ''' leaves that field Nothing and the matching row property fails when used.
    ''' </summary>
    Friend Sub InitVars()
      m_dcfldPalletAutoQTY = Columns("fldPalletAutoQTY")
      m_dcfldPalletAutoMinSize = Columns("fldPalletAutoMinSize")
      m_dcfldPalletAutoMaxSize = Columns("fldPalletAutoMaxSize")
      m_dcfldPalletAutoSpeciesID = Columns("fldPalletAutoSpeciesID")
      m_dcfldPalletAutoCompleted = Columns("fldPalletAutoCompleted")
    End Sub

    ''' <summary>
    ''' All five columns disallow DBNull. A row from NewtblPalletAutoRow therefore throws when added
    ''' to Rows unless every column has first been given a value.
    ''' </summary>
    Private Sub InitClass()
      m_dcfldPalletAutoQTY = New DataColumn("fldPalletAutoQTY", GetType(Long), Nothing, MappingType.Element)
      m_dcfldPalletAutoQTY.AllowDBNull = False
      Columns.Add(m_dcfldPalletAutoQTY)

      m_dcfldPalletAutoMinSize = New DataColumn("fldPalletAutoMinSize", GetType(Long), Nothing, MappingType.Element)
      m_dcfldPalletAutoMinSize.AllowDBNull = False
      Columns.Add(m_dcfldPalletAutoMinSize)

      m_dcfldPalletAutoMaxSize = New DataColumn("fldPalletAutoMaxSize", GetType(Long), Nothing, MappingType.Element)
      m_dcfldPalletAutoMaxSize.AllowDBNull = False
      Columns.Add(m_dcfldPalletAutoMaxSize)

      m_dcfldPalletAutoSpeciesID = New DataColumn("fldPalletAutoSpeciesID", GetType(Long), Nothing, MappingType.Element)
      m_dcfldPalletAutoSpeciesID.AllowDBNull = False
      Columns.Add(m_dcfldPalletAutoSpeciesID)

      ' The only Boolean column; it maps to the Bit parameter made by ParamfldPalletAutoCompleted.
      m_dcfldPalletAutoCompleted = New DataColumn("fldPalletAutoCompleted", GetType(Boolean), Nothing, MappingType.Element)
      m_dcfldPalletAutoCompleted.AllowDBNull = False
      Columns.Add(m_dcfldPalletAutoCompleted)

    End Sub

    ''' <summary>
    ''' Returns a detached row; set all five values before passing it to AddtblPalletAutoRow.
    ''' </summary>
    Public Function NewtblPalletAutoRow() As clsDrtblPalletAuto
      Return CType(NewRow, clsDrtblPalletAuto)
    End Function

    ''' <summary>
    ''' Called by the base NewRow, which is how every row of this table becomes a
    ''' clsDrtblPalletAuto.
    ''' </summary>
    Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
      Return New clsDrtblPalletAuto(builder)
    End Function

    ''' <summary>
    ''' Tells the base DataTable which row type to use when it creates typed row arrays.
    ''' </summary>
    Protected Overrides Function GetRowType() As System.Type
      Return GetType(clsDrtblPalletAuto)
    End Function

    ''' <summary>
    ''' The base handler runs first, then the typed event is raised with the row cast to
    ''' clsDrtblPalletAuto.
    ''' </summary>
    Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
      MyBase.OnRowChanged(e)
      ' tblPalletAutoRowChangedEvent is the backing delegate that VB creates for the event;
      ' checking it skips building event arguments when nobody is listening.
      If (Not (tblPalletAutoRowChangedEvent) Is Nothing) Then
        RaiseEvent tblPalletAutoRowChanged(Me, New clsDttblPalletAutoRowChangeEventArgs(CType(e.Row, clsDrtblPalletAuto), e.Action))
      End If
    End Sub

    Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
      MyBase.OnRowChanging(e)
      If (Not (tblPalletAutoRowChangingEvent) Is Nothing) Then
        RaiseEvent tblPalletAutoRowChanging(Me, New clsDttblPalletAutoRowChangeEventArgs(CType(e.Row, clsDrtblPalletAuto), e.Action))
      End If
    End Sub

    ''' <summary>
    ''' Raised after a row is marked Deleted; the row object still exists but its current values can
    ''' no longer be read.
    ''' </summary>
    Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
      MyBase.OnRowDeleted(e)
      If (Not (tblPalletAutoRowDeletedEvent) Is Nothing) Then
        RaiseEvent tblPalletAutoRowDeleted(Me, New clsDttblPalletAutoRowChangeEventArgs(CType(e.Row, clsDrtblPalletAuto), e.Action))
      End If
    End Sub

    ''' <summary>
    ''' Raised before the delete, while the row's values can still be read.
    ''' </summary>
    Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
      MyBase.OnRowDeleting(e)
      If (Not (tblPalletAutoRowDeletingEvent) Is Nothing) Then
        RaiseEvent tblPalletAutoRowDeleting(Me, New clsDttblPalletAutoRowChangeEventArgs(CType(e.Row, clsDrtblPalletAuto), e.Action))
      End If
    End Sub

    Public Sub RemovetblPalletAutoRow(ByVal row As clsDrtblPalletAuto)
      ' Rows.Remove detaches the row at once, unlike DataRow.Delete, so no delete is recorded for
      ' a later database update.
      Rows.Remove(row)
    End Sub

#End Region

  End Class

#End Region

#Region " clsDrtblPalletAuto Nested Class "

  Partial Friend Class clsDrtblPalletAuto
    Inherits DataRow

#Region " Member Variables "

    ''' <summary>
    ''' The owning typed table is kept so the properties can reach its cached column objects.
    ''' </summary>
    Private m_dttblPalletAuto As clsDttblPalletAuto

#End Region

#Region " Constructors "

    Friend Sub New(ByVal rb As DataRowBuilder)
      MyBase.New(rb)
      ' Table is already set by the base constructor from the builder, so the cast gives this
      ' row's own clsDttblPalletAuto.
      m_dttblPalletAuto = CType(Table, clsDttblPalletAuto)
    End Sub

#End Region

#Region " Properties "

    Public Property fldPalletAutoQTY() As Long
      Get
        ' The stored value is cast to Long; the column disallows DBNull, so a row in the table
        ' always holds a value here.
        Return CType(Me(m_dttblPalletAuto.fldPalletAutoQTYColumn), Long)
      End Get
      Set(ByVal Value As Long)
        ' The value is stored through the DataColumn reference rather than by column name, and the
        ' column's Long type and non-null rule are checked on assignment.
        Me(m_dttblPalletAuto.fldPalletAutoQTYColumn) = Value
      End Set
    End Property

    Public Property fldPalletAutoMinSize() As Long
      Get
        ' Reads MinSize the same way as QTY, through the cached column of the owning table.
        Return CType(Me(m_dttblPalletAuto.fldPalletAutoMinSizeColumn), Long)
      End Get
      Set(ByVal Value As Long)
        Me(m_dttblPalletAuto.fldPalletAutoMinSizeColumn) = Value
      End Set
    End Property

#End Region

  End Class

#End Region

#End Region

End Class
