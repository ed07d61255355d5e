' Reads rows of tblBinDetails over a caller-supplied SqlConnection and returns them as the class's
' typed row, table or dataset objects. Every method builds one SELECT of the same seven columns.
' It may add a WHERE clause, built either from the names of caller-supplied SqlParameters or from
' three fixed key arguments, and it may append caller-supplied ORDER BY text. The SQL then runs
' through a SqlDataAdapter. The row methods fill a throwaway typed table and keep only its first
' row, or Nothing when nothing matches. Calls share no state, the caller owns the connection, and
' every failure except a thread abort comes back as an ApplicationException with the original as
' its inner exception.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports System.Threading

Partial Friend NotInheritable Class clsDbtblBinDetails

#Region " SELECT "

#Region " GetDataRow "
  ''' <summary>
  ''' Returns the first matching row from the table
  ''' </summary>
  ''' <param name="scConnection">SqlConnection - Connection to the database</param>
  ''' <returns>Single Row from the table</returns>
  ''' <remarks></remarks>
  Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection) As clsDbtblBinDetails.clsDrtblBinDetails

    ' Stays Nothing unless the query returns at least one row, so callers must test the result
    ' before using it.
    Dim drRow As clsDbtblBinDetails.clsDrtblBinDetails = Nothing

    Try
      ' There is no WHERE or ORDER BY here, so the row kept below is whichever row the server
      ' sends first; when the table holds several rows, which one that is is not fixed.
      Dim strSQL As String = "SELECT [BinDetailsID], [BinDetailsBoatID], [BinDetailsFishSpeciesID], [BinDetailsBoatCount], [BinDetailsBoatWeight], [BinDetailsDate], [SSMA_TimeStamp] FROM [tblBinDetails]"
      Using objCommand As SqlCommand = New SqlCommand(strSQL, scConnection)
        Using objAdapter As SqlDataAdapter = New SqlDataAdapter(objCommand)
          Using objDataTable As clsDbtblBinDetails.clsDttblBinDetails = New clsDbtblBinDetails.clsDttblBinDetails
            ' Fill opens the connection itself when it is closed and closes it again afterwards,
            ' so the caller may pass an open or a closed connection; an open connection is left
            ' open.
            objAdapter.Fill(objDataTable)
            ' The DirectCast depends on the typed table creating rows of the typed row class, and
            ' any rows after the first are dropped.
            If (objDataTable.Rows.Count > 0) Then drRow = DirectCast(objDataTable.Rows(0), clsDbtblBinDetails.clsDrtblBinDetails)
          End Using
        End Using
      End Using
    Catch exp As ThreadAbortException
      ' This handler comes before the general one so that a thread abort propagates as itself
      ' rather than wrapped; if the two Catch blocks were swapped, the Exception handler would
      ' catch it first.
      Throw
    Catch exp As Exception
      ' The wrapper keeps the original exception as InnerException, so the underlying SqlException
      ' details can still be reached.
      Throw New ApplicationException("clsDbtblBinDetails.GetDataRow: Error retrieving data from table ""tblBinDetails"": " & exp.Message, exp)
    End Try

    Return drRow

  End Function
#End Region

#Region " GetDataRow (Overload - Static SQL) "
  ''' <summary>
  ''' Returns the first matching row from the table
  ''' </summary>
  ''' <param name="scConnection">SqlConnection - Connection to the database</param>
  ''' <param name="aspParams">SqlParameter(s) - Parameters array</param>
  ''' <returns>Row from table</returns>
  ''' <remarks></remarks>
  Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, _
                                     ByVal ParamArray aspParams() As SqlParameter) As clsDbtblBinDetails.clsDrtblBinDetails

    Dim drRow As clsDbtblBinDetails.clsDrtblBinDetails = Nothing

    Try
      ' Collects one condition per parameter; they are later joined with AND, so a row must
      ' satisfy every parameter to be returned.
      Dim astWhere As New List(Of String)
      Dim strSQL As String = "SELECT [BinDetailsID], [BinDetailsBoatID], [BinDetailsFishSpeciesID], [BinDetailsBoatCount], [BinDetailsBoatWeight], [BinDetailsDate], [SSMA_TimeStamp] FROM [tblBinDetails]"
      Dim spParam As SqlParameter
      ' Each parameter name also serves as the column name: a parameter named @BinDetailsBoatID
      ' holding 7 adds "[BinDetailsBoatID] = @BinDetailsBoatID", and 7 is sent as the parameter
      ' value, never pasted into the text.
      For Each spParam In aspParams
        ' This check runs inside the Try, so its ApplicationException is caught by the general
        ' handler below and reaches the caller wrapped a second time, with the method prefix in
        ' front of this message; a Nothing entry in the array fails here with a
        ' NullReferenceException that is wrapped the same way.
        If (Not spParam.ParameterName.StartsWith("@")) Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If
        ' Chr(64) is '@', and Trim strips it from both ends of the name; the rest is bracketed as
        ' a column identifier, so a name that matches no column of tblBinDetails makes the server
        ' reject the query.
        astWhere.Add("[" & spParam.ParameterName.Trim(New Char() {Microsoft.VisualBasic.Chr(64)}) & "] = " & spParam.ParameterName)
      Next spParam
      ' An empty parameter array adds no WHERE at all and matches every row; two parameters give
      ' "WHERE [BinDetailsBoatID] = @BinDetailsBoatID AND [BinDetailsFishSpeciesID] =
      ' @BinDetailsFishSpeciesID".
      If (astWhere.Count > 0) Then strSQL &= " WHERE " & Join(astWhere.ToArray, " AND ")
      Using objCommand As SqlCommand = New SqlCommand(strSQL, scConnection)
        ' The same parameter objects are attached to the command, so their names line up with the
        ' placeholders written above; a SqlParameter can belong to only one parameter collection
        ' at a time, so one still attached to another command is rejected here.
        objCommand.Parameters.AddRange(aspParams)
        Using objAdapter As SqlDataAdapter = New SqlDataAdapter(objCommand)
          Using objDataTable As clsDbtblBinDetails.clsDttblBinDetails = New clsDbtblBinDetails.clsDttblBinDetails
            objAdapter.Fill(objDataTable)
            ' Only the first matching row is kept; without an ORDER BY, which of several matches
            ' that is depends on the server.
            If (objDataTable.Rows.Count > 0) Then drRow = DirectCast(objDataTable.Rows(0), clsDbtblBinDetails.clsDrtblBinDetails)
          End Using
        End Using
      End Using
    Catch exp As ThreadAbortException
      Throw
    Catch exp As Exception
      Throw New ApplicationException("clsDbtblBinDetails.GetDataRow: Error retrieving data from table ""tblBinDetails"": " & exp.Message, exp)
    End Try

    Return drRow

  End Function
#End Region

#Region " GetDataRowLike (Overload - Static SQL) "
  ''' <summary>
  ''' Returns the first matching row from the table
  ''' </summary>
  ''' <param name="scConnection">SqlConnection - Connection to the database</param>
  ''' <param name="aspParams">SqlParameter(s) - Parameters array</param>
  ''' <returns>Row from table</returns>
  ''' <remarks></remarks>
  Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, _
                                     ByVal ParamArray aspParams() As SqlParameter) As clsDbtblBinDetails.clsDrtblBinDetails

    Dim drRow As clsDbtblBinDetails.clsDrtblBinDetails = Nothing

    Try
      Dim astWhere As New List(Of String)
      Dim strSQL As String = "SELECT [BinDetailsID], [BinDetailsBoatID], [BinDetailsFishSpeciesID], [BinDetailsBoatCount], [BinDetailsBoatWeight], [BinDetailsDate], [SSMA_TimeStamp] FROM [tblBinDetails]"
      Dim spParam As SqlParameter
      ' Built exactly like the equality overload except for the operator chosen per parameter
      ' below.
      For Each spParam In aspParams
        If (Not spParam.ParameterName.StartsWith("@")) Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If
        ' The operator depends on the runtime type of Value: a String value such as "Cod%"
        ' produces LIKE, so the caller supplies any wildcards, and a string without wildcards
        ' behaves like an exact match.
        If ((TypeOf spParam.Value Is String)) Then
          astWhere.Add("[" & spParam.ParameterName.Trim(New Char() {Microsoft.VisualBasic.Chr(64)}) & "] LIKE " & spParam.ParameterName)
        Else
          ' Numeric, date and DBNull values take this branch; a DBNull compared with '=' matches
          ' nothing under the server's default ANSI_NULLS setting.
          astWhere.Add("[" & spParam.ParameterName.Trim(New Char() {Microsoft.VisualBasic.Chr(64)}) & "] = " & spParam.ParameterName)
        End If
      Next spParam
      ' LIKE and '=' conditions can be mixed in one call, and all of them are joined with AND.
      If (astWhere.Count > 0) Then strSQL &= " WHERE " & Join(astWhere.ToArray, " AND ")
      Using objCommand As SqlCommand = New SqlCommand(strSQL, scConnection)
        objCommand.Parameters.AddRange(aspParams)
        Using objAdapter As SqlDataAdapter = New SqlDataAdapter(objCommand)
          Using objDataTable As clsDbtblBinDetails.clsDttblBinDetails = New clsDbtblBinDetails.clsDttblBinDetails
            objAdapter.Fill(objDataTable)
            ' As in the other row methods, only the first row of the filled table is returned.
            If (objDataTable.Rows.Count > 0) Then drRow = DirectCast(objDataTable.Rows(0), clsDbtblBinDetails.clsDrtblBinDetails)
          End Using
        End Using
      End Using
    Catch exp As ThreadAbortException
      Throw
    Catch exp As Exception
      Throw New ApplicationException("clsDbtblBinDetails.GetDataRow: Error retrieving data from table ""tblBinDetails"": " & exp.Message, exp)
    End Try

    Return drRow

  End Function
#End Region

#Region " GetDataRow (Overload - DD SQL) "
  ''' <summary>
  ''' Returns the first matching row from the table
  ''' </summary>
  ''' <param name="scConnection">SqlConnection - Connection to the database</param>
  ''' <param name="intBinDetailsID">Int32 - BinDetailsID</param>
  ''' <param name="intBinDetailsBoatID">Int32 - BinDetailsBoatID</param>
  ''' <param name="intBinDetailsFishSpeciesID">Int32 - BinDetailsFishSpeciesID</param>
  ''' <returns>Single Row from the table</returns>
  ''' <remarks></remarks>
  Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, _
                                         ByVal intBinDetailsID As Integer, _
                                         ByVal intBinDetailsBoatID As Integer, _
                                         ByVal intBinDetailsFishSpeciesID As Integer) As clsDbtblBinDetails.clsDrtblBinDetails

    Dim drRow As clsDbtblBinDetails.clsDrtblBinDetails = Nothing

    Try
      ' Filters on all three key columns at once, so only rows with that exact combination of ID,
      ' boat and species are returned; the placeholder names in this literal must stay in step
      ' with the three AddWithValue names below.
      Dim strSQL As String = "SELECT [BinDetailsID], [BinDetailsBoatID], [BinDetailsFishSpeciesID], [BinDetailsBoatCount], [BinDetailsBoatWeight], [BinDetailsDate], [SSMA_TimeStamp] FROM [tblBinDetails] WHERE [BinDetailsID] = @BinDetailsID AND [BinDetailsBoatID] = @BinDetailsBoatID AND [BinDetailsFishSpeciesID] = @BinDetailsFishSpeciesID"
      Using objCommand As SqlCommand = New SqlCommand(strSQL, scConnection)
        ' AddWithValue infers the SQL type from the Integer arguments, giving int parameters; this
        ' overload has no way to leave a key out of the filter.
        objCommand.Parameters.AddWithValue("@BinDetailsID", intBinDetailsID)
        objCommand.Parameters.AddWithValue("@BinDetailsBoatID", intBinDetailsBoatID)
        objCommand.Parameters.AddWithValue("@BinDetailsFishSpeciesID", intBinDetailsFishSpeciesID)
        Using objAdapter As SqlDataAdapter = New SqlDataAdapter(objCommand)
          Using objDataTable As clsDbtblBinDetails.clsDttblBinDetails = New clsDbtblBinDetails.clsDttblBinDetails
            objAdapter.Fill(objDataTable)
            ' Returns Nothing when no row has that key combination.
            If (objDataTable.Rows.Count > 0) Then drRow = DirectCast(objDataTable.Rows(0), clsDbtblBinDetails.clsDrtblBinDetails)
          End Using
        End Using
      End Using
    Catch exp As ThreadAbortException
      Throw
    Catch exp As Exception
      Throw New ApplicationException("clsDbtblBinDetails.GetDataRow: Error retrieving data from table ""tblBinDetails"": " & exp.Message, exp)
    End Try

    Return drRow

  End Function
#End Region

#Region " GetDataTable "
  ''' <summary>
  ''' Returns an table containing all rows, in no particular sort order
  ''' </summary>
  ''' <param name="scConnection">SqlConnection - Connection to the database</param>
  ''' <returns>Data table of rows from table</returns>
  ''' <remarks></remarks>
  Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection) As clsDbtblBinDetails.clsDttblBinDetails

    ' Declared without a value; every path that reaches the Return has assigned it, because any
    ' failure before the assignment leaves through one of the Throw statements.
    Dim dtblTemp As clsDbtblBinDetails.clsDttblBinDetails

    Try
      ' No filter and no ordering: every row comes back, in whatever order the server produces.
      Dim strSQL As String = "SELECT [BinDetailsID], [BinDetailsBoatID], [BinDetailsFishSpeciesID], [BinDetailsBoatCount], [BinDetailsBoatWeight], [BinDetailsDate], [SSMA_TimeStamp] FROM [tblBinDetails]"
      Using objCommand As SqlCommand = New SqlCommand(strSQL, scConnection)
        Using objAdapter As SqlDataAdapter = New SqlDataAdapter(objCommand)
          ' A new typed table is created on every call and handed to the caller, who then owns it;
          ' an empty table means no rows, not an error.
          dtblTemp = New clsDbtblBinDetails.clsDttblBinDetails
          objAdapter.Fill(dtblTemp)
        End Using
      End Using
    Catch exp As ThreadAbortException
      Throw
    Catch exp As Exception
      Throw New ApplicationException("clsDbtblBinDetails.GetDataTable: Error retrieving data from table ""tblBinDetails"": " & exp.Message, exp)
    End Try

    Return dtblTemp

  End Function
#End Region

#Region " GetDataTable(Sort) "
  ''' <summary>
  ''' Returns an table containing all rows, in order specified
  ''' </summary>
  ''' <param name="strOrderBy">String - columns to sort by</param>
  ''' <param name="scConnection">SqlConnection - Connection to the database</param>
  ''' <returns>Data table of rows from table</returns>
  ''' <remarks>Usage restricted to known safe strings (sort order could be sql-injected)</remarks>
  Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, _
                                            ByVal scConnection As SqlConnection) As clsDbtblBinDetails.clsDttblBinDetails

    Dim dtblTemp As clsDbtblBinDetails.clsDttblBinDetails

    Try
      ' strOrderBy is appended word for word after ORDER BY, for example "[BinDetailsDate] DESC,
      ' [BinDetailsID]"; an empty string leaves a bare ORDER BY that the server rejects, and that
      ' rejection reaches the caller as the wrapped ApplicationException.
      Dim strSQL As String = "SELECT [BinDetailsID], [BinDetailsBoatID], [BinDetailsFishSpeciesID], [BinDetailsBoatCount], [BinDetailsBoatWeight], [BinDetailsDate], [SSMA_TimeStamp] FROM [tblBinDetails] ORDER BY " & strOrderBy
      Using objCommand As SqlCommand = New SqlCommand(strSQL, scConnection)
        Using objAdapter As SqlDataAdapter = New SqlDataAdapter(objCommand)
          dtblTemp = New clsDbtblBinDetails.clsDttblBinDetails
          ' The rows keep the order the server sorted them in when they are added to the typed
          ' table.
          objAdapter.Fill(dtblTemp)
        End Using
      End Using
    Catch exp As ThreadAbortException
      Throw
    Catch exp As Exception
      Throw New ApplicationException("clsDbtblBinDetails.GetDataTable: Error retrieving data from table ""tblBinDetails"": " & exp.Message, exp)
    End Try

    Return dtblTemp

  End Function
#End Region

#Region " GetDataTable (Overload - Static SQL) "
  ''' <summary>
  ''' Returns an table containing the matching rows in no particular sort order
  ''' </summary>
  ''' <param name="scConnection">SqlConnection - Connection to the database</param>
  ''' <param name="aspParams">SqlParameter(s) - Parameters array</param>
  ''' <returns>Data table of rows from table</returns>
  ''' <remarks></remarks>
  Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, _
                                       ByVal ParamArray aspParams() As SqlParameter) As clsDbtblBinDetails.clsDttblBinDetails

    Dim dtblTemp As clsDbtblBinDetails.clsDttblBinDetails

    Try
      ' Same WHERE construction as the row overload, but every matching row is kept instead of
      ' only the first.
      Dim astWhere As New List(Of String)
      Dim strSQL As String = "SELECT [BinDetailsID], [BinDetailsBoatID], [BinDetailsFishSpeciesID], [BinDetailsBoatCount], [BinDetailsBoatWeight], [BinDetailsDate], [SSMA_TimeStamp] FROM [tblBinDetails]"
      Dim spParam As SqlParameter
      For Each spParam In aspParams
        If (Not spParam.ParameterName.StartsWith("@")) Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If
        ' Each '@' name becomes a bracketed column compared with '=', so a parameter named
        ' @BinDetailsID holding 3 gives "[BinDetailsID] = @BinDetailsID".
        astWhere.Add("[" & spParam.ParameterName.Trim(New Char() {Microsoft.VisualBasic.Chr(64)}) & "] = " & spParam.ParameterName)
      Next spParam
      ' With no parameters this behaves like the unfiltered GetDataTable.
      If (astWhere.Count > 0) Then strSQL &= " WHERE " & Join(astWhere.ToArray, " AND ")
      Using objCommand As SqlCommand = New SqlCommand(strSQL, scConnection)
        ' The parameter objects are attached to this command; pass new ones on each call rather
        ' than reusing ones that another command still holds.
        objCommand.Parameters.AddRange(aspParams)
        Using objAdapter As SqlDataAdapter = New SqlDataAdapter(objCommand)
          dtblTemp = New clsDbtblBinDetails.clsDttblBinDetails
          ' Fills the fresh typed table with every match; zero matches give an empty table.
          objAdapter.Fill(dtblTemp)
        End Using
      End Using
    Catch exp As ThreadAbortException
      Throw
    Catch exp As Exception
      Throw New ApplicationException("clsDbtblBinDetails.GetDataTable: Error retrieving data from table ""tblBinDetails"": " & exp.Message, exp)
    End Try

    Return dtblTemp

  End Function
#End Region

#Region " GetDataTable(Sort)(Overload - Static SQL) "
  ''' <summary>
  ''' Returns an table containing the matching rows in order specified
  ''' </summary>
  ''' <param name="strOrderBy">String - columns to sort by</param>
  ''' <param name="scConnection">SqlConnection - Connection to the database</param>
  ''' <param name="aspParams">SqlParameter(s) - Parameters array</param>
  ''' <returns>Data table of rows from table</returns>
  ''' <remarks>Order clause usage restricted to known safe strings (sort order could be sql-injected)</remarks>
  Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, _
                                           ByVal scConnection As SqlConnection, _
                                            ByVal ParamArray aspParams() As SqlParameter) As clsDbtblBinDetails.clsDttblBinDetails

    Dim dtblTemp As clsDbtblBinDetails.clsDttblBinDetails

    Try
      Dim astWhere As New List(Of String)
      Dim strSQL As String = "SELECT [BinDetailsID], [BinDetailsBoatID], [BinDetailsFishSpeciesID], [BinDetailsBoatCount], [BinDetailsBoatWeight], [BinDetailsDate], [SSMA_TimeStamp] FROM [tblBinDetails]"
      Dim spParam As SqlParameter
      For Each spParam In aspParams
        If (Not spParam.ParameterName.StartsWith("@")) Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If
        ' Equality only; the Like variants are needed for pattern matching on strings.
        astWhere.Add("[" & spParam.ParameterName.Trim(New Char() {Microsoft.VisualBasic.Chr(64)}) & "] = " & spParam.ParameterName)
      Next spParam
      ' The WHERE is added before the ORDER BY because SQL requires that clause order; appending
      ' the sort first would produce invalid SQL.
      If (astWhere.Count > 0) Then strSQL &= " WHERE " & Join(astWhere.ToArray, " AND ")
      ' Appended even when no parameters were passed, which gives a sorted full-table read.
      strSQL &= " ORDER BY " & strOrderBy
      Using objCommand As SqlCommand = New SqlCommand(strSQL, scConnection)
        objCommand.Parameters.AddRange(aspParams)
        Using objAdapter As SqlDataAdapter = New SqlDataAdapter(objCommand)
          dtblTemp = New clsDbtblBinDetails.clsDttblBinDetails
          objAdapter.Fill(dtblTemp)
        End Using
      End Using
    Catch exp As ThreadAbortException
      Throw
    Catch exp As Exception
      Throw New ApplicationException("clsDbtblBinDetails.GetDataTable: Error retrieving data from table ""tblBinDetails"": " & exp.Message, exp)
    End Try

    Return dtblTemp

  End Function
#End Region

#Region " GetDataTableLike (Overload - Static SQL) "
  ''' <summary>
  ''' Returns an table containing the matching rows in no particular sort order
  ''' </summary>
  ''' <param name="scConnection">SqlConnection - Connection to the database</param>
  ''' <param name="aspParams">SqlParameter(s) - Paramters array</param>
  ''' <returns>Data table of rows from table</returns>
  ''' <remarks>Non-string columns (and columns string columns using the '=' operator) use default SQL handling</remarks>
  Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, _
                                       ByVal ParamArray aspParams() As SqlParameter) As clsDbtblBinDetails.clsDttblBinDetails

    Dim dtblTemp As clsDbtblBinDetails.clsDttblBinDetails

    Try
      Dim astWhere As New List(Of String)
      Dim strSQL As String = "SELECT [BinDetailsID], [BinDetailsBoatID], [BinDetailsFishSpeciesID], [BinDetailsBoatCount], [BinDetailsBoatWeight], [BinDetailsDate], [SSMA_TimeStamp] FROM [tblBinDetails]"
      Dim spParam As SqlParameter
      For Each spParam In aspParams
        If (Not spParam.ParameterName.StartsWith("@")) Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If
        ' A String value produces LIKE, and any other value type produces '=', as in
        ' GetDataRowLike.
        If ((TypeOf spParam.Value Is String)) Then
          astWhere.Add("[" & spParam.ParameterName.Trim(New Char() {Microsoft.VisualBasic.Chr(64)}) & "] LIKE " & spParam.ParameterName)
        Else
          astWhere.Add("[" & spParam.ParameterName.Trim(New Char() {Microsoft.VisualBasic.Chr(64)}) & "] = " & spParam.ParameterName)
        End If
      Next spParam
      ' All conditions, LIKE or '=', must hold together because they are joined with AND.
      If (astWhere.Count > 0) Then strSQL &= " WHERE " & Join(astWhere.ToArray, " AND ")
      Using objCommand As SqlCommand = New SqlCommand(strSQL, scConnection)
        objCommand.Parameters.AddRange(aspParams)
        Using objAdapter As SqlDataAdapter = New SqlDataAdapter(objCommand)
          dtblTemp = New clsDbtblBinDetails.clsDttblBinDetails
          ' Every matching row is kept, with no sort applied.
          objAdapter.Fill(dtblTemp)
        End Using
      End Using
    Catch exp As ThreadAbortException
      Throw
    Catch exp As Exception
      Throw New ApplicationException("clsDbtblBinDetails.GetDataTable: Error retrieving data from table ""tblBinDetails"": " & exp.Message, exp)
    End Try

    Return dtblTemp

  End Function
#End Region

#Region " GetDataTableLike(Sort)(Overload - Static SQL) "
  ''' <summary>
  ''' Returns an table containing the matching rows in order specified
  ''' </summary>
  ''' <param name="strOrderBy">String - columns to sort by</param>
  ''' <param name="scConnection">SqlConnection - Connection to the database</param>
  ''' <param name="aspParams">SqlParameter(s) - Parameters array</param>
  ''' <returns>Data table of rows from table</returns>
  ''' <remarks>
  ''' Non-string columns (and columns string columns using the '=' operator) use default SQL handling
  ''' Order clause usage restricted to known safe strings (sort order could be sql-injected)
  ''' </remarks>
  Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, _
                                               ByVal scConnection As SqlConnection, _
                                                ByVal ParamArray aspParams() As SqlParameter) As clsDbtblBinDetails.clsDttblBinDetails

    Dim dtblTemp As clsDbtblBinDetails.clsDttblBinDetails

    Try
      Dim astWhere As New List(Of String)
      Dim strSQL As String = "SELECT [BinDetailsID], [BinDetailsBoatID], [BinDetailsFishSpeciesID], [BinDetailsBoatCount], [BinDetailsBoatWeight], [BinDetailsDate], [SSMA_TimeStamp] FROM [tblBinDetails]"
      Dim spParam As SqlParameter
      For Each spParam In aspParams
        If (Not spParam.ParameterName.StartsWith("@")) Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If
        ' Same operator choice as the unsorted Like method: strings use LIKE, and other values use
        ' '='.
        If ((TypeOf spParam.Value Is String)) Then
          astWhere.Add("[" & spParam.ParameterName.Trim(New Char() {Microsoft.VisualBasic.Chr(64)}) & "] LIKE " & spParam.ParameterName)
        Else
          astWhere.Add("[" & spParam.ParameterName.Trim(New Char() {Microsoft.VisualBasic.Chr(64)}) & "] = " & spParam.ParameterName)
        End If
      Next spParam
      ' The WHERE has to be complete before the ORDER BY text is appended on the next line.
      If (astWhere.Count > 0) Then strSQL &= " WHERE " & Join(astWhere.ToArray, " AND ")
      ' The sort text is placed after every condition, so it sees the filtered rows only.
      strSQL &= " ORDER BY " & strOrderBy
      Using objCommand As SqlCommand = New SqlCommand(strSQL, scConnection)
        objCommand.Parameters.AddRange(aspParams)
        Using objAdapter As SqlDataAdapter = New SqlDataAdapter(objCommand)
          dtblTemp = New clsDbtblBinDetails.clsDttblBinDetails
          objAdapter.Fill(dtblTemp)
        End Using
      End Using
    Catch exp As ThreadAbortException
      Throw
    Catch exp As Exception
      Throw New ApplicationException("clsDbtblBinDetails.GetDataTable: Error retrieving data from table ""tblBinDetails"": " & exp.Message, exp)
    End Try

    Return dtblTemp

  End Function
#End Region

#Region " GetDataTable (Overload - DD SQL) "
  ''' <summary>
  ''' Returns an table containing the matching rows in no particular sort order
  ''' </summary>
  ''' <param name="scConnection">SqlConnection - Connection to the database</param>
  ''' <param name="intBinDetailsID">Int32 - BinDetailsID</param>
  ''' <param name="intBinDetailsBoatID">Int32 - BinDetailsBoatID</param>
  ''' <param name="intBinDetailsFishSpeciesID">Int32 - BinDetailsFishSpeciesID</param>
  ''' <returns>Data table of rows from table</returns>
  ''' <remarks></remarks>
  Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, _
                                          ByVal intBinDetailsID As Integer, _
                                          ByVal intBinDetailsBoatID As Integer, _
                                          ByVal intBinDetailsFishSpeciesID As Integer) As clsDbtblBinDetails.clsDttblBinDetails

    Dim dtblTemp As clsDbtblBinDetails.clsDttblBinDetails

    Try
      ' Filters on the same fixed three-key condition as the key-based GetDataRow, but returns
      ' every matching row in a table instead of just the first.
      Dim strSQL As String = "SELECT [BinDetailsID], [BinDetailsBoatID], [BinDetailsFishSpeciesID], [BinDetailsBoatCount], [BinDetailsBoatWeight], [BinDetailsDate], [SSMA_TimeStamp] FROM [tblBinDetails] WHERE [BinDetailsID] = @BinDetailsID AND [BinDetailsBoatID] = @BinDetailsBoatID AND [BinDetailsFishSpeciesID] = @BinDetailsFishSpeciesID"
      Using objCommand As SqlCommand = New SqlCommand(strSQL, scConnection)
        ' These three names must match the placeholders in the literal above; a mismatch makes the
        ' server report an undeclared variable.
        objCommand.Parameters.AddWithValue("@BinDetailsID", intBinDetailsID)
        objCommand.Parameters.AddWithValue("@BinDetailsBoatID", intBinDetailsBoatID)
        objCommand.Parameters.AddWithValue("@BinDetailsFishSpeciesID", intBinDetailsFishSpeciesID)
        Using objAdapter As SqlDataAdapter = New SqlDataAdapter(objCommand)
          dtblTemp = New clsDbtblBinDetails.clsDttblBinDetails
          ' The caller always gets a table, and it is empty when no row has that key combination.
          objAdapter.Fill(dtblTemp)
        End Using
      End Using
    Catch exp As ThreadAbortException
      Throw
    Catch exp As Exception
      Throw New ApplicationException("clsDbtblBinDetails.GetDataTable: Error retrieving data from table ""tblBinDetails"": " & exp.Message, exp)
    End Try

    Return dtblTemp

  End Function
#End Region

#Region " GetDataTable (Overload - DD SQL) "
  ''' <summary>
  ''' Returns an table containing the matching rows in order specified
  ''' </summary>
  ''' <param name="strOrderBy">String - columns to sort by</param>
  ''' <param name="scConnection">SqlConnection - Connection to the database</param>
  ''' <param name="intBinDetailsID">Int32 - BinDetailsID</param>
  ''' <param name="intBinDetailsBoatID">Int32 - BinDetailsBoatID</param>
  ''' <param name="intBinDetailsFishSpeciesID">Int32 - BinDetailsFishSpeciesID</param>
  ''' <returns>Data table of rows from table</returns>
  ''' <remarks>Restricted (see GetDataTable(Sort))</remarks>
  Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, _
                                          ByVal scConnection As SqlConnection, _
                                          ByVal intBinDetailsID As Integer, _
                                          ByVal intBinDetailsBoatID As Integer, _
                                          ByVal intBinDetailsFishSpeciesID As Integer) As clsDbtblBinDetails.clsDttblBinDetails

    Dim dtblTemp As clsDbtblBinDetails.clsDttblBinDetails

    Try
      ' The key filter and the ORDER BY text sit in one literal, so the sort follows the fixed
      ' WHERE; because all three keys are fixed, the sort only changes the result when several
      ' rows share that combination.
      Dim strSQL As String = "SELECT [BinDetailsID], [BinDetailsBoatID], [BinDetailsFishSpeciesID], [BinDetailsBoatCount], [BinDetailsBoatWeight], [BinDetailsDate], [SSMA_TimeStamp] FROM [tblBinDetails] WHERE [BinDetailsID] = @BinDetailsID AND [BinDetailsBoatID] = @BinDetailsBoatID AND [BinDetailsFishSpeciesID] = @BinDetailsFishSpeciesID ORDER BY " & strOrderBy
      Using objCommand As SqlCommand = New SqlCommand(strSQL, scConnection)
        ' Each Integer argument becomes an int parameter whose type AddWithValue infers from the
        ' value.
        objCommand.Parameters.AddWithValue("@BinDetailsID", intBinDetailsID)
        objCommand.Parameters.AddWithValue("@BinDetailsBoatID", intBinDetailsBoatID)
        objCommand.Parameters.AddWithValue("@BinDetailsFishSpeciesID", intBinDetailsFishSpeciesID)
        Using objAdapter As SqlDataAdapter = New SqlDataAdapter(objCommand)
          dtblTemp = New clsDbtblBinDetails.clsDttblBinDetails
          objAdapter.Fill(dtblTemp)
        End Using
      End Using
    Catch exp As ThreadAbortException
      Throw
    Catch exp As Exception
      Throw New ApplicationException("clsDbtblBinDetails.GetDataTable: Error retrieving data from table ""tblBinDetails"": " & exp.Message, exp)
    End Try

    Return dtblTemp

  End Function
#End Region

#Region " GetDataSet "
  ''' <summary>
  ''' Returns an dataset containing all rows
  ''' </summary>
  ''' <param name="scConnection">SqlConnection - Connection to the database</param>
  ''' <returns>Dataset of rows from table</returns>
  ''' <remarks></remarks>
  Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection) As clsDstblBinDetails

    ' Assigned only inside the Try; the Throw statements cover every other path, so the Return
    ' always sees a filled dataset.
    Dim dsTemp As clsDstblBinDetails

    Try
      ' Every row of the table is loaded, with no filter or ordering.
      Dim strSQL As String = "SELECT [BinDetailsID], [BinDetailsBoatID], [BinDetailsFishSpeciesID], [BinDetailsBoatCount], [BinDetailsBoatWeight], [BinDetailsDate], [SSMA_TimeStamp] FROM [tblBinDetails]"
      Using objCommand As SqlCommand = New SqlCommand(strSQL, scConnection)
        Using objAdapter As SqlDataAdapter = New SqlDataAdapter(objCommand)
          dsTemp = New clsDstblBinDetails
          ' The second argument names the DataTable to fill: if the typed dataset already has a
          ' table called tblBinDetails, the rows go into it, and otherwise the adapter adds a new
          ' table with that name.
          objAdapter.Fill(dsTemp, "tblBinDetails")
        End Using
      End Using
    Catch exp As ThreadAbortException
      Throw
    Catch exp As Exception
      Throw New ApplicationException("clsDbtblBinDetails.GetDataSet: Error retrieving data from table ""tblBinDetails"": " & exp.Message, exp)
    End Try

    Return dsTemp

  End Function
#End Region

#Region " GetDataSetSort "
  ''' <summary>
  ''' Returns an dataset containing all rows, in the SQL order specified
  ''' </summary>
  ''' <param name="strOrderBy">String - columns to sort by</param>
  ''' <param name="scConnection">SqlConnection - Connection to the database</param>
  ''' <returns>Dataset of rows from table</returns>
  ''' <remarks>Usage restricted to known safe strings (sort order could be sql-injected)</remarks>
  Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, _
                                        ByVal scConnection As SqlConnection) As clsDstblBinDetails

    Dim dsTemp As clsDstblBinDetails

    Try
      ' The ORDER BY text is appended word for word, exactly as in GetDataTableSort, and the
      ' sorted rows are loaded into the dataset's tblBinDetails table.
      Dim strSQL As String = "SELECT [BinDetailsID], [BinDetailsBoatID], [BinDetailsFishSpeciesID], [BinDetailsBoatCount], [BinDetailsBoatWeight], [BinDetailsDate], [SSMA_TimeStamp] FROM [tblBinDetails] ORDER BY " & strOrderBy
      Using objCommand As SqlCommand = New SqlCommand(strSQL, scConnection)
        Using objAdapter As SqlDataAdapter = New SqlDataAdapter(objCommand)
          dsTemp = New clsDstblBinDetails
          ' The table name must match the one used by the other dataset methods so callers find
          ' the rows under the same name.
          objAdapter.Fill(dsTemp, "tblBinDetails")
        End Using
      End Using
    Catch exp As ThreadAbortException
      Throw
    Catch exp As Exception
      Throw New ApplicationException("clsDbtblBinDetails.GetDataSet: Error retrieving data from table ""tblBinDetails"": " & exp.Message, exp)
    End Try

    Return dsTemp

  End Function
#End Region

#Region " GetDataSet (Overload - Static SQL) "
  ''' <summary>
  ''' Returns an dataset containing the matching rows in no particular sort order
  ''' </summary>
  ''' <param name="scConnection">SqlConnection - Connection to the database</param>
  ''' <param name="aspParams">SqlParameter(s) - Parameters array</param>
  ''' <returns>Dataset of rows from table</returns>
  ''' <remarks></remarks>
  Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, _
                                      ByVal ParamArray aspParams() As SqlParameter) As clsDstblBinDetails

    Dim dsTemp As clsDstblBinDetails

    Try
      ' WHERE construction follows the same '@'-name-to-column rule as GetDataTable with
      ' parameters.
      Dim astWhere As New List(Of String)
      Dim strSQL As String = "SELECT [BinDetailsID], [BinDetailsBoatID], [BinDetailsFishSpeciesID], [BinDetailsBoatCount], [BinDetailsBoatWeight], [BinDetailsDate], [SSMA_TimeStamp] FROM [tblBinDetails]"
      Dim spParam As SqlParameter
      For Each spParam In aspParams
        If (Not spParam.ParameterName.StartsWith("@")) Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If
        ' With @BinDetailsFishSpeciesID holding 4, this adds "[BinDetailsFishSpeciesID] =
        ' @BinDetailsFishSpeciesID".
        astWhere.Add("[" & spParam.ParameterName.Trim(New Char() {Microsoft.VisualBasic.Chr(64)}) & "] = " & spParam.ParameterName)
      Next spParam
      ' Without parameters the query returns the whole table, the same as the parameterless
      ' GetDataSet.
      If (astWhere.Count > 0) Then strSQL &= " WHERE " & Join(astWhere.ToArray, " AND ")
      Using objCommand As SqlCommand = New SqlCommand(strSQL, scConnection)
        ' The parameter values are sent with the command, separate from the SQL text, and their
        ' names must match the placeholders built above.
        objCommand.Parameters.AddRange(aspParams)
        Using objAdapter As SqlDataAdapter = New SqlDataAdapter(objCommand)
          dsTemp = New clsDstblBinDetails
          ' Rows are filled into the table named tblBinDetails so they sit under the same name as
          ' the unfiltered dataset methods.
          objAdapter.Fill(dsTemp, "tblBinDetails")
        End Using
      End Using
    Catch exp As ThreadAbortException
      Throw
    Catch exp As Exception
      Throw New ApplicationException("clsDbtblBinDetails.GetDataSet: Error retrieving data from table ""tblBinDetails"": " & exp.Message, exp)
    End Try

    ' The caller gets a new dataset on every call and owns it from then on.
    Return dsTemp

  End Function
#End Region

#End Region

End Class
