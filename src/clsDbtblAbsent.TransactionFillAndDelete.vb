' Reads and deletes rows of the SQL Server table tblAbsent through ADO.NET, and defines a typed
' DataTable for those rows. The parameter-list overloads turn each SqlParameter's name, minus its
' '@', into a column test in a WHERE clause joined with AND, then attach those same parameters to
' the command, so callers build parameters with the Param factory functions and pass them in. Fill
' methods load results into the DataSet table named tblAbsent. Delete methods either open their
' own connection from g_strConnectionString or run on a connection, and optionally a transaction,
' that the caller supplies. Every failure except a thread abort is rethrown as an
' ApplicationException that wraps the original.
Option Strict On
Option Explicit On
Option Infer Off
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsDbtblAbsent

#Region "Fill Functions (10):  Fill, FillSort, FillLike, FillLikeSort"

    ''' <summary>
    ''' Loads the rows whose columns equal every given parameter, sorted by strOrderBy, into the
    ''' DataSet table "tblAbsent" on the caller's connection and transaction. Passing no parameters
    ''' selects the whole table.
    ''' </summary>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet,
                                        ByVal strOrderBy As String,
                                        ByVal scConnection As SqlConnection,
                                        ByVal stTransaction As SqlTransaction,
                                        ByVal ParamArray aspParams() As SqlParameter)
        Try
            Dim strSQL As String
            Dim aspParam As SqlParameter
            Dim astrWhere As New List(Of String)
            strSQL = "SELECT [AbsentID], [AbsentDate], [AbsentBoatID], [AbsentReasonID], [AbsentNote] " &
                        "FROM [tblAbsent]"
            ' Each parameter name doubles as the column name, so "@AbsentBoatID" becomes
            ' "[AbsentBoatID] = @AbsentBoatID". The parameter names must therefore match real
            ' column names exactly.
            For Each aspParam In aspParams
                If Not aspParam.ParameterName.StartsWith("@") Then
                    ' This exception is thrown inside the Try, so the generic Catch below wraps
                    ' it, and the caller sees an ApplicationException whose message carries both
                    ' texts.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                Else
                    astrWhere.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
                End If
            Next
            If astrWhere.Count > 0 Then
                ' With two parameters, @AbsentBoatID and @AbsentReasonID, the query gains " WHERE
                ' [AbsentBoatID] = @AbsentBoatID AND [AbsentReasonID] = @AbsentReasonID". A
                ' parameter holding DBNull produces "= NULL", which matches no rows under SQL
                ' Server's default ANSI_NULLS setting.
                strSQL &= " WHERE " & Join(astrWhere.ToArray(), " AND ")
            End If
            ' The sort text is pasted into the SQL rather than passed as a parameter, so it must
            ' be a comma list of names built from word characters, dots and brackets, each
            ' optionally followed by ASC or DESC. For example, "AbsentDate DESC, [AbsentID]"
            ' passes. "LEN(AbsentNote)" fails because parentheses are not allowed. Nothing and an
            ' empty string both fail.
            If strOrderBy Is Nothing OrElse Not Regex.IsMatch(strOrderBy, "^\s*[\w\.\[\]]+(\s+(ASC|DESC))?(\s*,\s*[\w\.\[\]]+(\s+(ASC|DESC))?)*\s*$", RegexOptions.IgnoreCase) Then
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            End If
            strSQL &= " ORDER BY " & strOrderBy
            Using scmSQLCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' The command receives the same parameter objects that named the WHERE columns, so
                ' every placeholder in the text has a matching value.
                scmSQLCommand.Parameters.AddRange(aspParams)
                Using sdaSQLDataAdapter As New SqlDataAdapter(scmSQLCommand)
                    ' SqlDataAdapter.Fill opens and closes the connection itself only if it was
                    ' closed. It appends rows to an existing "tblAbsent" table, or creates that
                    ' table in the DataSet if it is missing.
                    sdaSQLDataAdapter.Fill(dsDataSet, "tblAbsent")
                End Using
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' A thread abort is rethrown unchanged so that it is not hidden inside an
            ' ApplicationException.
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDbtblAbsent.Fill: Error retrieving data from table ""tblAbsent"": " & exp.Message, exp)
        End Try
    End Sub

    ''' <summary>
    ''' Works like FillSort without ordering, except that parameters whose Value is a String are
    ''' compared with LIKE. This pairs with LikeParamAbsentNote, which supplies a %-wrapped pattern.
    ''' </summary>
    Friend Shared Sub FillLike(ByVal dsDataSet As DataSet,
                                        ByVal scConnection As SqlConnection,
                                        ByVal stTransaction As SqlTransaction,
                                        ByVal ParamArray aspParams() As SqlParameter)
        Try
            Dim strSQL As String
            Dim aspParam As SqlParameter
            Dim astrWhere As New List(Of String)
            strSQL = "SELECT [AbsentID], [AbsentDate], [AbsentBoatID], [AbsentReasonID], [AbsentNote] " &
                        "FROM [tblAbsent]"
            For Each aspParam In aspParams
                If Not aspParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                ElseIf TryCast(aspParam.Value, String) IsNot Nothing Then
                    astrWhere.Add("[" & aspParam.ParameterName.Trim("@"c) & "] LIKE " & aspParam.ParameterName)
                Else
                    ' Non-string values, including DBNull, keep the equality test.
                    astrWhere.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
                End If
            Next
            If astrWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(astrWhere.ToArray(), " AND ")
            End If
            Using scmSQLCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scmSQLCommand.Parameters.AddRange(aspParams)
                Using sdaSQLDataAdapter As New SqlDataAdapter(scmSQLCommand)
                    sdaSQLDataAdapter.Fill(dsDataSet, "tblAbsent")
                End Using
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDbtblAbsent.Fill: Error retrieving data from table ""tblAbsent"": " & exp.Message, exp)
        End Try
    End Sub

    ''' <summary>
    ''' Combines the LIKE rules of FillLike with the validated ORDER BY of FillSort. The WHERE
    ''' clause is built first and ORDER BY is appended last, which is the order SQL requires.
    ''' </summary>
    Friend Shared Sub FillLikeSort(ByVal dsDataSet As DataSet,
                                        ByVal strOrderBy As String,
                                        ByVal scConnection As SqlConnection,
                                        ByVal stTransaction As SqlTransaction,
                                        ByVal ParamArray aspParams() As SqlParameter)
        Try
            Dim strSQL As String
            Dim aspParam As SqlParameter
            Dim astrWhere As New List(Of String)
            strSQL = "SELECT [AbsentID], [AbsentDate], [AbsentBoatID], [AbsentReasonID], [AbsentNote] " &
                        "FROM [tblAbsent]"
            For Each aspParam In aspParams
                If Not aspParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                ElseIf TryCast(aspParam.Value, String) IsNot Nothing Then
                    astrWhere.Add("[" & aspParam.ParameterName.Trim("@"c) & "] LIKE " & aspParam.ParameterName)
                Else
                    astrWhere.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
                End If
            Next
            If astrWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(astrWhere.ToArray(), " AND ")
            End If
            ' The same sort-expression check as FillSort. Columns are accepted by pattern alone,
            ' so an unknown column name fails only when SQL Server runs the query.
            If strOrderBy Is Nothing OrElse Not Regex.IsMatch(strOrderBy, "^\s*[\w\.\[\]]+(\s+(ASC|DESC))?(\s*,\s*[\w\.\[\]]+(\s+(ASC|DESC))?)*\s*$", RegexOptions.IgnoreCase) Then
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            End If
            strSQL &= " ORDER BY " & strOrderBy
            Using scmSQLCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scmSQLCommand.Parameters.AddRange(aspParams)
                Using sdaSQLDataAdapter As New SqlDataAdapter(scmSQLCommand)
                    sdaSQLDataAdapter.Fill(dsDataSet, "tblAbsent")
                End Using
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDbtblAbsent.Fill: Error retrieving data from table ""tblAbsent"": " & exp.Message, exp)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the single row whose AbsentID equals intAbsentID, or nothing if there is no such row,
    ''' into "tblAbsent" within the caller's transaction.
    ''' </summary>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet,
                                        ByVal scConnection As SqlConnection,
                                        ByVal stTransaction As SqlTransaction,
                                        ByVal intAbsentID As Integer)
        Try
            Dim strSQL As String
            strSQL = "SELECT [AbsentID], [AbsentDate], [AbsentBoatID], [AbsentReasonID], [AbsentNote] " &
                        "FROM [tblAbsent] WHERE [AbsentID] = @AbsentID"
            Using scmSQLCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' AddWithValue infers an Int parameter from the Integer argument.
                scmSQLCommand.Parameters.AddWithValue("@AbsentID", intAbsentID)
                Using sdaSQLDataAdapter As New SqlDataAdapter(scmSQLCommand)
                    sdaSQLDataAdapter.Fill(dsDataSet, "tblAbsent")
                End Using
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDbtblAbsent.Fill: Error retrieving data from table ""tblAbsent"": " & exp.Message, exp)
        End Try
    End Sub

#End Region

#Region "Delete Functions (11):  Delete, Delete"

    ''' <summary>
    ''' Deletes the row with the given AbsentID on a fresh connection built from
    ''' g_strConnectionString, so it runs outside any transaction the caller may hold.
    ''' </summary>
    Friend Shared Sub Delete(ByVal intAbsentID As Integer)
        Try
            Dim strSQL As String
            strSQL = "DELETE FROM [tblAbsent] WHERE [AbsentID] = @AbsentID"
            Using scnSQLConnection As New SqlConnection(g_strConnectionString)
                ' The connection is opened explicitly because ExecuteNonQuery, unlike the
                ' adapter's Fill, needs an already open connection.
                scnSQLConnection.Open()
                Using scmSQLCommand As New SqlCommand(strSQL, scnSQLConnection)
                    scmSQLCommand.Parameters.AddWithValue("@AbsentID", intAbsentID)
                    scmSQLCommand.ExecuteNonQuery()
                End Using
                scnSQLConnection.Close()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDbtblAbsent.Delete: Error deleting data from table ""tblAbsent"": " & exp.Message, exp)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes every row whose columns equal all the given parameters, on its own connection.
    ''' Called with no parameters, no WHERE clause is added and every row of tblAbsent is deleted.
    ''' </summary>
    Friend Shared Sub Delete(ByVal ParamArray aspParams() As SqlParameter)
        Try
            Dim strSQL As String
            Dim aspParam As SqlParameter
            Dim astrWhere As New List(Of String)
            strSQL = "DELETE FROM [tblAbsent]"
            Using scnSQLConnection As New SqlConnection(g_strConnectionString)
                ' The connection is opened before the parameter names are checked. A bad name
                ' still throws, and the Using block disposes the open connection.
                scnSQLConnection.Open()
                For Each aspParam In aspParams
                    If Not aspParam.ParameterName.StartsWith("@") Then
                        Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                    Else
                        astrWhere.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
                    End If
                Next
                If astrWhere.Count > 0 Then
                    strSQL &= " WHERE " & Join(astrWhere.ToArray(), " AND ")
                End If
                Using scmSQLCommand As New SqlCommand(strSQL, scnSQLConnection)
                    scmSQLCommand.Parameters.AddRange(aspParams)
                    scmSQLCommand.ExecuteNonQuery()
                End Using
                scnSQLConnection.Close()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDbtblAbsent.Delete: Error deleting data from table ""tblAbsent"": " & exp.Message, exp)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes one row by AbsentID on a connection the caller has already opened. No transaction is
    ''' set, so if that connection has a pending local transaction, SqlCommand refuses to execute,
    ''' and the overload that takes a transaction must be used instead.
    ''' </summary>
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection,
                                        ByVal intAbsentID As Integer)
        Try
            Dim strSQL As String
            strSQL = "DELETE FROM [tblAbsent] WHERE [AbsentID] = @AbsentID"
            Using scmSQLCommand As New SqlCommand(strSQL, scConnection)
                scmSQLCommand.Parameters.AddWithValue("@AbsentID", intAbsentID)
                scmSQLCommand.ExecuteNonQuery()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDbtblAbsent.Delete: Error deleting data from table ""tblAbsent"": " & exp.Message, exp)
        End Try
    End Sub

    ''' <summary>
    ''' Parameter-list delete on the caller's open connection without a transaction. It follows the
    ''' same name-to-column rule as the Fill methods, and with no parameters it removes all rows.
    ''' </summary>
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection,
                                        ByVal ParamArray aspParams() As SqlParameter)
        Try
            Dim strSQL As String
            Dim aspParam As SqlParameter
            Dim astrWhere As New List(Of String)
            strSQL = "DELETE FROM [tblAbsent]"
            For Each aspParam In aspParams
                If Not aspParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                Else
                    astrWhere.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
                End If
            Next
            If astrWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(astrWhere.ToArray(), " AND ")
            End If
            Using scmSQLCommand As New SqlCommand(strSQL, scConnection)
                scmSQLCommand.Parameters.AddRange(aspParams)
                scmSQLCommand.ExecuteNonQuery()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDbtblAbsent.Delete: Error deleting data from table ""tblAbsent"": " & exp.Message, exp)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes one row by AbsentID as part of the caller's transaction, so the delete is committed
    ''' or rolled back together with the caller's other work.
    ''' </summary>
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection,
                                        ByVal stTransaction As SqlTransaction,
                                        ByVal intAbsentID As Integer)
        Try
            Dim strSQL As String
            strSQL = "DELETE FROM [tblAbsent] WHERE [AbsentID] = @AbsentID"
            Using scmSQLCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scmSQLCommand.Parameters.AddWithValue("@AbsentID", intAbsentID)
                scmSQLCommand.ExecuteNonQuery()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDbtblAbsent.Delete: Error deleting data from table ""tblAbsent"": " & exp.Message, exp)
        End Try
    End Sub

    ''' <summary>
    ''' Parameter-list delete inside the caller's transaction. Equality tests are joined with AND,
    ''' and an empty list deletes every row.
    ''' </summary>
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection,
                                        ByVal stTransaction As SqlTransaction,
                                        ByVal ParamArray aspParams() As SqlParameter)
        Try
            Dim strSQL As String
            Dim aspParam As SqlParameter
            Dim astrWhere As New List(Of String)
            strSQL = "DELETE FROM [tblAbsent]"
            For Each aspParam In aspParams
                If Not aspParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                Else
                    astrWhere.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
                End If
            Next
            If astrWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(astrWhere.ToArray(), " AND ")
            End If
            Using scmSQLCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scmSQLCommand.Parameters.AddRange(aspParams)
                scmSQLCommand.ExecuteNonQuery()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDbtblAbsent.Delete: Error deleting data from table ""tblAbsent"": " & exp.Message, exp)
        End Try
    End Sub

#End Region

#Region "Parameter Functions (10):  ParamAbsentID, ParamAbsentDate, ParamAbsentBoatID, ParamAbsentReasonID, ParamAbsentNote, LikeParamAbsentID, LikeParamAbsentDate, LikeParamAbsentBoatID, LikeParamAbsentReasonID, LikeParamAbsentNote"

    Friend Shared Function ParamAbsentID(ByVal intAbsentID As Integer) As SqlParameter
        Return New SqlParameter With {.ParameterName = "@AbsentID",
                                       .SqlDbType = Global.System.Data.SqlDbType.Int,
                                       .Value = intAbsentID}
    End Function

    Friend Shared Function ParamAbsentDate(ByVal dtAbsentDate As Date?) As SqlParameter
        Dim param As New SqlParameter With {.ParameterName = "@AbsentDate",
                                       .SqlDbType = Global.System.Data.SqlDbType.DateTime2}
        ' Leaving Value as Nothing would make ADO.NET treat the parameter as not supplied, which
        ' is different from sending NULL, so DBNull is set explicitly.
        If dtAbsentDate Is Nothing Then
            param.Value = DBNull.Value
        Else
            param.Value = dtAbsentDate
        End If
        Return param
    End Function

    Friend Shared Function ParamAbsentBoatID(ByVal intAbsentBoatID As Integer?) As SqlParameter
        Dim param As New SqlParameter With {.ParameterName = "@AbsentBoatID",
                                       .SqlDbType = Global.System.Data.SqlDbType.Int}
        If intAbsentBoatID Is Nothing Then
            param.Value = DBNull.Value
        Else
            param.Value = intAbsentBoatID
        End If
        Return param
    End Function

    Friend Shared Function ParamAbsentReasonID(ByVal intAbsentReasonID As Integer?) As SqlParameter
        Dim param As New SqlParameter With {.ParameterName = "@AbsentReasonID",
                                       .SqlDbType = Global.System.Data.SqlDbType.Int}
        If intAbsentReasonID Is Nothing Then
            param.Value = DBNull.Value
        Else
            param.Value = intAbsentReasonID
        End If
        Return param
    End Function

    Friend Shared Function ParamAbsentNote(ByVal strAbsentNote As String) As SqlParameter
        Dim param As New SqlParameter With {.ParameterName = "@AbsentNote",
                                       .SqlDbType = Global.System.Data.SqlDbType.NVarChar}
        If strAbsentNote Is Nothing Then
            param.Value = DBNull.Value
        Else
            param.Value = strAbsentNote
        End If
        Return param
    End Function

    ''' <summary>
    ''' Builds a contains-pattern for use with FillLike or FillLikeSort. SQL wildcard characters in
    ''' the input are bracketed so they match literally. For example, "50%_off" becomes
    ''' "%50[%][_]off%". "[" is replaced first, so the brackets added for % and _ are not escaped
    ''' again.
    ''' </summary>
    Friend Shared Function LikeParamAbsentNote(ByVal strAbsentNote As String) As SqlParameter
        Return New SqlParameter With {.ParameterName = "@AbsentNote",
                                        .SqlDbType = Global.System.Data.SqlDbType.NVarChar,
                                        .Value = "%" & strAbsentNote.Replace("[", "[[]").Replace("%", "[%]").Replace("_", "[_]") & "%"}
    End Function

#End Region

    Partial Friend Class clsDttblAbsent
        Inherits TypedTableBase(Of clsDrtblAbsent)

        ''' <summary>
        ''' Creates an empty table named "tblAbsent", the same name the Fill methods load into.
        ''' InitClass runs between BeginInit and EndInit so the column setup is applied as one
        ''' initialisation.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.TableName = "tblAbsent"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        ''' <summary>
        ''' Copies table-level settings from an existing table. CaseSensitive, Locale and Namespace
        ''' are copied only where they differ from the owning DataSet, so the others keep inheriting
        ''' from the DataSet. The table must belong to a DataSet, because table.DataSet is read
        ''' here.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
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
        ''' Deserialisation restores the columns through the base constructor. InitVars then points
        ''' the column fields at them, since those fields are not restored on their own.
        ''' </summary>
        Protected Sub New(ByVal info As Runtime.Serialization.SerializationInfo, ByVal context As Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub

        Public ReadOnly Property AbsentIDColumn() As DataColumn
            Get
                Return Me.m_dcAbsentID
            End Get
        End Property

        Public ReadOnly Property AbsentDateColumn() As DataColumn
            Get
                Return Me.m_dcAbsentDate
            End Get
        End Property

        Public ReadOnly Property AbsentBoatIDColumn() As DataColumn
            Get
                Return Me.m_dcAbsentBoatID
            End Get
        End Property

        Public ReadOnly Property AbsentReasonIDColumn() As DataColumn
            Get
                Return Me.m_dcAbsentReasonID
            End Get
        End Property

        Public ReadOnly Property AbsentNoteColumn() As DataColumn
            Get
                Return Me.m_dcAbsentNote
            End Get
        End Property

        ''' <summary>
        ''' The number of rows currently held in the table, deleted-but-not-accepted rows included.
        ''' </summary>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Returns a row cast to the typed row class. An out-of-range index throws, as
        ''' DataRowCollection does.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As clsDrtblAbsent
            Get
                Return CType(Me.Rows(index), clsDrtblAbsent)
            End Get
        End Property

        Public Overloads Sub AddtblAbsentRow(ByVal row As clsDrtblAbsent)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Values are placed by position, so the array order must follow the table's column order:
        ''' AbsentID, AbsentDate, AbsentBoatID, AbsentReasonID, AbsentNote. Because the parameters
        ''' are non-nullable value types, this overload cannot store DBNull in the date or ID
        ''' columns.
        ''' </summary>
        Public Overloads Function AddtblAbsentRow(ByVal AbsentID As Integer, ByVal AbsentDate As Date, ByVal AbsentBoatID As Integer, ByVal AbsentReasonID As Integer, ByVal AbsentNote As String) As clsDrtblAbsent
            Dim rowtblAbsentRow As clsDrtblAbsent = CType(Me.NewRow,clsDrtblAbsent)
            Dim columnValuesArray() As Object = New Object() {AbsentID, AbsentDate, AbsentBoatID, AbsentReasonID, AbsentNote}
            rowtblAbsentRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowtblAbsentRow)
            Return rowtblAbsentRow
        End Function

        ''' <summary>
        ''' The base Clone copies the schema into a new instance from CreateInstance. InitVars then
        ''' rebinds the column fields to the clone's own columns, so they do not keep pointing at
        ''' this table's columns.
        ''' </summary>
        Public Overrides Function Clone() As DataTable
            Dim cln As clsDttblAbsent = CType(MyBase.Clone,clsDttblAbsent)
            cln.InitVars
            Return cln
        End Function

        ''' <summary>
        ''' DataTable calls this when it needs a new table of the same type, for example in Clone,
        ''' so copies stay clsDttblAbsent.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New clsDttblAbsent
        End Function

        ''' <summary>
        ''' Looks up each column by name and caches it in its field. A column that does not exist
        ''' leaves its field as Nothing, since the DataColumnCollection indexer returns Nothing for
        ''' an unknown name.
        ''' </summary>
        Friend Sub InitVars()
            Me.m_dcAbsentID = Me.Columns("AbsentID")
            Me.m_dcAbsentDate = Me.Columns("AbsentDate")
            Me.m_dcAbsentBoatID = Me.Columns("AbsentBoatID")
            Me.m_dcAbsentReasonID = Me.Columns("AbsentReasonID")
            Me.m_dcAbsentNote = Me.Columns("AbsentNote")
        End Sub

    End Class

End Class
