' Reads rows of the SQL Server table tblPallets into a typed dataset, a typed table or a single
' typed row, and every query selects the same thirteen columns in the same order. The overloads
' differ in three ways: the filter they apply, whether string values are compared with LIKE, and
' whether a validated ORDER BY clause or a transaction goes onto the command. The filter can be
' none, a single PalletID, or SqlParameter objects whose names double as column names. Each method
' builds its SQL text, fills the result through a SqlDataAdapter, and wraps any failure except a
' thread abort in an ApplicationException with a class and method label. Calls share no state
' other than the read-only column list that CheckOrderBy consults.
Option Strict On
Option Explicit On
Option Infer Off

Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDbtblPallets

#Region " tblPallets Methods "

    ''' <summary>
    ''' Whitelist of the thirteen column names that may appear in an ORDER BY clause, matching the
    ''' SELECT lists below; a column added to those lists must also be added here before callers can
    ''' sort by it.
    ''' </summary>
    Private Shared ReadOnly astrOrderByColumns() As String = {
     "PalletID", "PalletDestinationID", "PalletFishSpeciesID", "PalletFishSpecies",
     "PalletProductID", "PalletMinWeight", "PalletMaxWeight", "PalletDate",
     "PalletTime", "PalletFinished", "PalletStatus", "PalletSelect", "SSMA_TimeStamp"}

    '''<summary>
    '''Checks that the ORDER BY clause only names columns of "tblPallets",
    '''each optionally followed by ASC or DESC.
    '''</summary>
    Private Shared Function CheckOrderBy(ByVal strOrderBy As String) As String
        ' Appending an empty string turns a Nothing argument into an empty string, so a missing
        ' clause reaches the checks below instead of failing here; it then yields one empty part
        ' and is rejected.
        For Each strPart As String In (strOrderBy & "").Split(","c)
            ' Each comma-separated part is split only on spaces, with empty entries dropped, so
            ' "PalletDate   DESC" gives two words while a tab inside a part stays inside a word
            ' and makes it fail the match.
            Dim astrWords() As String = strPart.Trim().Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            ' A part passes only with one or two words: a listed column, compared
            ' case-insensitively after any square brackets are stripped from both ends, then
            ' optionally ASC or DESC in any case. For example, "PalletDate desc, [PalletID]"
            ' passes both parts. "PalletDate DESC NULLS" has three words and fails, and a trailing
            ' comma produces an empty part that fails.
            If astrWords.Length = 0 OrElse astrWords.Length > 2 OrElse
             Not astrOrderByColumns.Contains(astrWords(0).Trim("["c, "]"c), StringComparer.OrdinalIgnoreCase) OrElse
             (astrWords.Length = 2 AndAlso Not (astrWords(1).Equals("ASC", StringComparison.OrdinalIgnoreCase) OrElse
             astrWords(1).Equals("DESC", StringComparison.OrdinalIgnoreCase))) Then
                ' When called from the query methods below, this exception is raised inside their
                ' Try blocks, so callers receive it wrapped in a further ApplicationException.
                Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
            End If
        Next
        ' The caller's text is returned unchanged, brackets and spacing included, because
        ' validation only inspects it and never rewrites it.
        Return strOrderBy
    End Function

    '''<summary>
    '''Allows the user to retrieve data from the table "tblPallets" using the
    '''specified SQL WHERE clause, with possible parameterization.
    '''</summary>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection,
     ByVal ParamArray aspParams() As SqlParameter) As clsDstblPallets

        ' Returns a typed dataset filtered by the given parameters and sorted by the validated
        ' clause. String values are matched with LIKE and all other values with equality.
        Try
            Dim strSQL As String
            Dim astrWhere As New List(Of String)
            Dim dstReturn As clsDstblPallets

            ' The SELECT list and the FROM clause carry no filter yet; WHERE and ORDER BY are
            ' appended below in that order, because SQL requires WHERE to come first.
            strSQL = "SELECT " & _
             "[PalletID], " & _
             "[PalletDestinationID], " & _
             "[PalletFishSpeciesID], " & _
             "[PalletFishSpecies], " & _
             "[PalletProductID], " & _
             "[PalletMinWeight], " & _
             "[PalletMaxWeight], " & _
             "[PalletDate], " & _
             "[PalletTime], " & _
             "[PalletFinished], " & _
             "[PalletStatus], " & _
             "[PalletSelect], " & _
             "[SSMA_TimeStamp] " & _
           "FROM [tblPallets]"
            ' Each parameter name, minus its "@", is used as the column it filters on, so a
            ' parameter for PalletStatus must be named "@PalletStatus".
            For Each spParam As SqlParameter In aspParams
                ' A name without the leading "@" would not match the placeholder placed in the SQL
                ' text, so it is rejected before any SQL runs.
                If (Not spParam.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Only values that are actually String take the LIKE branch. Nothing, DBNull and
                ' numeric or date values use "=".
                If TypeOf spParam.Value Is String Then
                    ' Trim removes every leading and trailing "@", so "@PalletFishSpecies" becomes
                    ' the column [PalletFishSpecies]. The caller supplies any "%" or "_" wildcards
                    ' inside the value, because none are added here.
                    astrWhere.Add("[" & spParam.ParameterName.Trim(New Char() {CChar("@")}) & "] LIKE " &
                     spParam.ParameterName)
                Else
                    ' Non-string values are compared by equality against the same bracketed
                    ' column.
                    astrWhere.Add("[" & spParam.ParameterName.Trim(New Char() {CChar("@")}) & "] = " &
                     spParam.ParameterName)
                End If
            Next
            ' With no parameters the WHERE clause is left out and the whole table is returned;
            ' with several, every condition must hold because they are joined with AND.
            If (astrWhere.Count > 0) Then
                strSQL &= " WHERE " & String.Join(" AND ", astrWhere.ToArray())
            End If
            ' The clause is checked while the SQL is built, so an invalid sort fails before any
            ' connection work is done.
            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)

            Using cmdCommand As New SqlCommand(strSQL, scConnection)
                ' The same SqlParameter objects are attached to this command, and SqlClient lets a
                ' parameter belong to only one command's collection at a time, so callers pass
                ' fresh parameter objects for each call.
                cmdCommand.Parameters.AddRange(aspParams)

                Using adpAdapter As New SqlDataAdapter(cmdCommand)
                    dstReturn = New clsDstblPallets
                    ' Fill opens the connection if it is closed and closes it again afterwards,
                    ' and leaves an already open connection open. Rows go into the dataset's
                    ' DataTable named tblPallets, which the adapter creates if none by that name
                    ' exists.
                    adpAdapter.Fill(dstReturn, "tblPallets")
                End Using
            End Using

            Return (dstReturn)
        Catch exc As System.Threading.ThreadAbortException
            ' A thread abort is passed on unchanged instead of being wrapped like other errors.
            Throw
        Catch exc As Exception
            ' The inner exception is kept, so the original SqlException or validation message
            ' stays available to callers.
            Throw New ApplicationException("clsDbtblPallets.GetDataSet: " &
             "Error retrieving data from table ""tblPallets"": " & exc.Message, exc)
        End Try

    End Function

    '''<summary>
    '''Allows the user to retrieve data from the table "tblPallets" using the
    '''specified SQL WHERE clause.
    '''</summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal intPalletID As Integer
     ) As clsDstblPallets

        ' Returns a typed dataset holding the row whose PalletID equals the argument; if no row
        ' matches, the table is empty.
        Try
            Dim strSQL As String
            Dim dstReturn As clsDstblPallets

            strSQL = "SELECT " & _
             "[PalletID], " & _
             "[PalletDestinationID], " & _
             "[PalletFishSpeciesID], " & _
             "[PalletFishSpecies], " & _
             "[PalletProductID], " & _
             "[PalletMinWeight], " & _
             "[PalletMaxWeight], " & _
             "[PalletDate], " & _
             "[PalletTime], " & _
             "[PalletFinished], " & _
             "[PalletStatus], " & _
             "[PalletSelect], " & _
             "[SSMA_TimeStamp] " & _
           "FROM [tblPallets] " & _
           "WHERE [PalletID] = @PalletID"

            Using cmdCommand As New SqlCommand(strSQL, scConnection)
                ' AddWithValue infers an Int parameter type from the Integer argument, and the
                ' value is sent as a parameter rather than spliced into the SQL text.
                cmdCommand.Parameters.AddWithValue("@PalletID", intPalletID)

                Using adpAdapter As New SqlDataAdapter(cmdCommand)
                    dstReturn = New clsDstblPallets
                    ' This dataset overload builds its command without a transaction, so it suits
                    ' connections with no local transaction pending.
                    adpAdapter.Fill(dstReturn, "tblPallets")
                End Using
            End Using

            Return (dstReturn)
        Catch exc As System.Threading.ThreadAbortException
            Throw
        Catch exc As Exception
            Throw New ApplicationException("clsDbtblPallets.GetDataSet: " &
             "Error retrieving data from table ""tblPallets"": " & exc.Message, exc)
        End Try

    End Function
    '''<summary>
    '''Allows the user to retrieve data from the table "tblPallets" using the
    '''specified SQL WHERE clause and ORDER BY clause.
    '''</summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal intPalletID As Integer
     ) As clsDstblPallets

        Try
            Dim strSQL As String
            Dim dstReturn As clsDstblPallets

            ' Filters by PalletID and then sorts. Because PalletID equality selects the rows, the
            ' validated ORDER BY only affects the order when several rows share that PalletID.
            strSQL = "SELECT " & _
             "[PalletID], " & _
             "[PalletDestinationID], " & _
             "[PalletFishSpeciesID], " & _
             "[PalletFishSpecies], " & _
             "[PalletProductID], " & _
             "[PalletMinWeight], " & _
             "[PalletMaxWeight], " & _
             "[PalletDate], " & _
             "[PalletTime], " & _
             "[PalletFinished], " & _
             "[PalletStatus], " & _
             "[PalletSelect], " & _
             "[SSMA_TimeStamp] " & _
           "FROM [tblPallets] " & _
           "WHERE [PalletID] = @PalletID ORDER BY " & CheckOrderBy(strOrderBy)

            ' CheckOrderBy has already run while the string above was built, so an invalid clause
            ' is raised inside the Try block and is wrapped by the handler below.
            Using cmdCommand As New SqlCommand(strSQL, scConnection)
                cmdCommand.Parameters.AddWithValue("@PalletID", intPalletID)

                Using adpAdapter As New SqlDataAdapter(cmdCommand)
                    dstReturn = New clsDstblPallets
                    adpAdapter.Fill(dstReturn, "tblPallets")
                End Using
            End Using

            Return (dstReturn)
        Catch exc As System.Threading.ThreadAbortException
            Throw
        Catch exc As Exception
            Throw New ApplicationException("clsDbtblPallets.GetDataSet: " &
             "Error retrieving data from table ""tblPallets"": " & exc.Message, exc)
        End Try

    End Function

    '''<summary>
    '''Allows the user to retrieve data from the table "tblPallets" using the
    '''specified SQL WHERE clause.
    '''</summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal intPalletID As Integer
     ) As clsDstblPallets

        ' Builds the same PalletID query as the GetDataSet overload that takes an Integer,
        ' returning a typed dataset. Failures are labelled GetRecord.
        Try
            Dim strSQL As String
            Dim dstReturn As clsDstblPallets

            strSQL = "SELECT " & _
             "[PalletID], " & _
             "[PalletDestinationID], " & _
             "[PalletFishSpeciesID], " & _
             "[PalletFishSpecies], " & _
             "[PalletProductID], " & _
             "[PalletMinWeight], " & _
             "[PalletMaxWeight], " & _
             "[PalletDate], " & _
             "[PalletTime], " & _
             "[PalletFinished], " & _
             "[PalletStatus], " & _
             "[PalletSelect], " & _
             "[SSMA_TimeStamp] " & _
           "FROM [tblPallets] " & _
           "WHERE [PalletID] = @PalletID"

            Using cmdCommand As New SqlCommand(strSQL, scConnection)
                cmdCommand.Parameters.AddWithValue("@PalletID", intPalletID)

                Using adpAdapter As New SqlDataAdapter(cmdCommand)
                    dstReturn = New clsDstblPallets
                    adpAdapter.Fill(dstReturn, "tblPallets")
                End Using
            End Using

            Return (dstReturn)
        Catch exc As System.Threading.ThreadAbortException
            Throw
        Catch exc As Exception
            Throw New ApplicationException("clsDbtblPallets.GetRecord: " &
             "Error retrieving data from table ""tblPallets"": " & exc.Message, exc)
        End Try

    End Function

    '''<summary>
    '''Allows the user to retrieve data from the table "tblPallets" using the
    '''specified SQL WHERE clause, with possible parameterization.
    '''</summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection,
     ByVal ParamArray aspParams() As SqlParameter) As clsDstblPallets

        ' Equality-only variant: every parameter, including string values, is compared with "=",
        ' so wildcards in a string value are matched literally.
        Try
            Dim strSQL As String
            Dim astrWhere As New List(Of String)
            Dim dstReturn As clsDstblPallets

            strSQL = "SELECT " & _
             "[PalletID], " & _
             "[PalletDestinationID], " & _
             "[PalletFishSpeciesID], " & _
             "[PalletFishSpecies], " & _
             "[PalletProductID], " & _
             "[PalletMinWeight], " & _
             "[PalletMaxWeight], " & _
             "[PalletDate], " & _
             "[PalletTime], " & _
             "[PalletFinished], " & _
             "[PalletStatus], " & _
             "[PalletSelect], " & _
             "[SSMA_TimeStamp] " & _
           "FROM [tblPallets]"
            For Each spParam As SqlParameter In aspParams
                If (Not spParam.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Each condition has the form "[Column] = @Column", with the column name taken
                ' from the parameter name after the "@" is trimmed off.
                astrWhere.Add("[" & spParam.ParameterName.Trim(New Char() {CChar("@")}) & "] = " &
                 spParam.ParameterName)
            Next
            If (astrWhere.Count > 0) Then
                strSQL &= " WHERE " & String.Join(" AND ", astrWhere.ToArray())
            End If

            Using cmdCommand As New SqlCommand(strSQL, scConnection)
                ' Parameters are attached after the WHERE text is finalized; the placeholders in
                ' the text and the names in this collection must match one for one.
                cmdCommand.Parameters.AddRange(aspParams)

                Using adpAdapter As New SqlDataAdapter(cmdCommand)
                    dstReturn = New clsDstblPallets
                    adpAdapter.Fill(dstReturn, "tblPallets")
                End Using
            End Using

            Return (dstReturn)
        Catch exc As System.Threading.ThreadAbortException
            Throw
        Catch exc As Exception
            Throw New ApplicationException("clsDbtblPallets.GetRecord: " &
             "Error retrieving data from table ""tblPallets"": " & exc.Message, exc)
        End Try

    End Function

    '''<summary>
    '''Allows the user to retrieve data from the table "tblPallets" using the
    '''specified SQL WHERE clause, with possible parameterization.
    '''</summary>
    Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection,
     ByVal ParamArray aspParams() As SqlParameter) As clsDstblPallets

        ' Same construction as GetDataSetLikeSort but without ORDER BY, so rows come back in
        ' whatever order the server chooses.
        Try
            Dim strSQL As String
            Dim astrWhere As New List(Of String)
            Dim dstReturn As clsDstblPallets

            strSQL = "SELECT " & _
             "[PalletID], " & _
             "[PalletDestinationID], " & _
             "[PalletFishSpeciesID], " & _
             "[PalletFishSpecies], " & _
             "[PalletProductID], " & _
             "[PalletMinWeight], " & _
             "[PalletMaxWeight], " & _
             "[PalletDate], " & _
             "[PalletTime], " & _
             "[PalletFinished], " & _
             "[PalletStatus], " & _
             "[PalletSelect], " & _
             "[SSMA_TimeStamp] " & _
           "FROM [tblPallets]"
            For Each spParam As SqlParameter In aspParams
                If (Not spParam.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' For example, "@PalletFishSpecies" = "Cod%" and "@PalletDestinationID" = 3
                ' produce WHERE [PalletFishSpecies] LIKE @PalletFishSpecies AND
                ' [PalletDestinationID] = @PalletDestinationID.
                If TypeOf spParam.Value Is String Then
                    astrWhere.Add("[" & spParam.ParameterName.Trim(New Char() {CChar("@")}) & "] LIKE " &
                     spParam.ParameterName)
                Else
                    astrWhere.Add("[" & spParam.ParameterName.Trim(New Char() {CChar("@")}) & "] = " &
                     spParam.ParameterName)
                End If
            Next
            If (astrWhere.Count > 0) Then
                strSQL &= " WHERE " & String.Join(" AND ", astrWhere.ToArray())
            End If

            Using cmdCommand As New SqlCommand(strSQL, scConnection)
                cmdCommand.Parameters.AddRange(aspParams)

                Using adpAdapter As New SqlDataAdapter(cmdCommand)
                    dstReturn = New clsDstblPallets
                    adpAdapter.Fill(dstReturn, "tblPallets")
                End Using
            End Using

            Return (dstReturn)
        Catch exc As System.Threading.ThreadAbortException
            Throw
        Catch exc As Exception
            Throw New ApplicationException("clsDbtblPallets.GetRecord: " &
             "Error retrieving data from table ""tblPallets"": " & exc.Message, exc)
        End Try

    End Function

    '''<summary>
    '''Allows the user to retrieve the first row of the table "tblPallets".
    '''</summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection,
     ByVal stTransaction As SqlTransaction) As clsDbtblPallets.clsDrtblPallets

        ' Starts as Nothing so that an empty table, or a path that skips the assignment, returns
        ' Nothing to the caller instead of failing.
        Dim drReturn As clsDbtblPallets.clsDrtblPallets = Nothing
        Try
            Dim strSQL As String

            strSQL = "SELECT " & _
             "[PalletID], " & _
             "[PalletDestinationID], " & _
             "[PalletFishSpeciesID], " & _
             "[PalletFishSpecies], " & _
             "[PalletProductID], " & _
             "[PalletMinWeight], " & _
             "[PalletMaxWeight], " & _
             "[PalletDate], " & _
             "[PalletTime], " & _
             "[PalletFinished], " & _
             "[PalletStatus], " & _
             "[PalletSelect], " & _
             "[SSMA_TimeStamp] " & _
           "FROM [tblPallets]"

            ' The transaction is attached because SqlClient rejects commands on a connection with
            ' a pending local transaction unless they carry it; Nothing is accepted when no
            ' transaction is open.
            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                Using adpAdapter As New SqlDataAdapter(cmdCommand)
                    Using dttReturn As New clsDbtblPallets.clsDttblPallets
                        ' Fill without a table name loads straight into this typed table, whose
                        ' columns receive the thirteen selected fields.
                        adpAdapter.Fill(dttReturn)
                        ' With no WHERE and no ORDER BY, "first row" is whichever row the server
                        ' returns first, which SQL does not define.
                        If (dttReturn.Rows.Count > 0) Then
                            ' The DirectCast relies on clsDttblPallets creating clsDrtblPallets
                            ' rows; if it does not, the InvalidCastException is wrapped by the
                            ' handler below.
                            drReturn = DirectCast(dttReturn.Rows(0), clsDbtblPallets.clsDrtblPallets)
                        End If
                    End Using
                End Using
            End Using
        Catch exc As System.Threading.ThreadAbortException
            Throw
        Catch exc As Exception
            Throw New ApplicationException("clsDbtblPallets.GetDataRow: " &
             "Error retrieving data from table ""tblPallets"": " & exc.Message, exc)
        End Try

        ' The return happens after the Try block, so callers get Nothing when no rows exist and an
        ' exception only when an error occurs.
        Return (drReturn)

    End Function

    '''<summary>
    '''Allows the user to retrieve data from the table "tblPallets" using the
    '''specified SQL WHERE clause, with possible parameterization.
    '''</summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection,
     ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter
     ) As clsDbtblPallets.clsDrtblPallets

        ' Equality-filtered single-row lookup. Its result is the first matching row, or Nothing
        ' when no row satisfies every parameter.
        Dim drReturn As clsDbtblPallets.clsDrtblPallets = Nothing
        Try
            Dim strSQL As String
            Dim astrWhere As New List(Of String)

            strSQL = "SELECT " & _
             "[PalletID], " & _
             "[PalletDestinationID], " & _
             "[PalletFishSpeciesID], " & _
             "[PalletFishSpecies], " & _
             "[PalletProductID], " & _
             "[PalletMinWeight], " & _
             "[PalletMaxWeight], " & _
             "[PalletDate], " & _
             "[PalletTime], " & _
             "[PalletFinished], " & _
             "[PalletStatus], " & _
             "[PalletSelect], " & _
             "[SSMA_TimeStamp] " & _
           "FROM [tblPallets]"
            ' The "@" check runs before any SQL is sent, so a misnamed parameter fails without
            ' touching the database.
            For Each spParam As SqlParameter In aspParams
                If (Not spParam.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Each parameter adds one AND-joined equality condition. Two parameters naming the
                ' same column must both hold, so two different values for that column match no
                ' rows.
                astrWhere.Add("[" & spParam.ParameterName.Trim(New Char() {CChar("@")}) & "] = " &
                 spParam.ParameterName)
            Next
            If (astrWhere.Count > 0) Then
                strSQL &= " WHERE " & String.Join(" AND ", astrWhere.ToArray())
            End If

            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' The parameters go onto a command that also carries the transaction, so the read
                ' sees uncommitted changes made earlier in that same transaction.
                cmdCommand.Parameters.AddRange(aspParams)

                Using adpAdapter As New SqlDataAdapter(cmdCommand)
                    Using dttReturn As New clsDbtblPallets.clsDttblPallets
                        adpAdapter.Fill(dttReturn)
                        If (dttReturn.Rows.Count > 0) Then
                            drReturn = DirectCast(dttReturn.Rows(0), clsDbtblPallets.clsDrtblPallets)
                        End If
                    End Using
                End Using
            End Using
        Catch exc As System.Threading.ThreadAbortException
            Throw
        Catch exc As Exception
            Throw New ApplicationException("clsDbtblPallets.GetDataRow: " &
             "Error retrieving data from table ""tblPallets"": " & exc.Message, exc)
        End Try

        Return (drReturn)

    End Function

    '''<summary>
    '''Allows the user to retrieve data from the table "tblPallets" using the
    '''specified SQL WHERE clause, with possible parameterization.
    '''</summary>
    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection,
     ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter
     ) As clsDbtblPallets.clsDrtblPallets

        ' Single-row lookup that uses LIKE for string values and equality otherwise. Its failures
        ' carry the GetDataRow label.
        Dim drReturn As clsDbtblPallets.clsDrtblPallets = Nothing
        Try
            Dim strSQL As String
            Dim astrWhere As New List(Of String)

            strSQL = "SELECT " & _
             "[PalletID], " & _
             "[PalletDestinationID], " & _
             "[PalletFishSpeciesID], " & _
             "[PalletFishSpecies], " & _
             "[PalletProductID], " & _
             "[PalletMinWeight], " & _
             "[PalletMaxWeight], " & _
             "[PalletDate], " & _
             "[PalletTime], " & _
             "[PalletFinished], " & _
             "[PalletStatus], " & _
             "[PalletSelect], " & _
             "[SSMA_TimeStamp] " & _
           "FROM [tblPallets]"
            For Each spParam As SqlParameter In aspParams
                If (Not spParam.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Whether LIKE is used depends on the runtime type of each value, so the same
                ' parameter name can be matched either way depending on what the caller assigns.
                If TypeOf spParam.Value Is String Then
                    astrWhere.Add("[" & spParam.ParameterName.Trim(New Char() {CChar("@")}) & "] LIKE " &
                     spParam.ParameterName)
                Else
                    astrWhere.Add("[" & spParam.ParameterName.Trim(New Char() {CChar("@")}) & "] = " &
                     spParam.ParameterName)
                End If
            Next
            If (astrWhere.Count > 0) Then
                strSQL &= " WHERE " & String.Join(" AND ", astrWhere.ToArray())
            End If

            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdCommand.Parameters.AddRange(aspParams)

                Using adpAdapter As New SqlDataAdapter(cmdCommand)
                    Using dttReturn As New clsDbtblPallets.clsDttblPallets
                        adpAdapter.Fill(dttReturn)
                        If (dttReturn.Rows.Count > 0) Then
                            ' Only the first matching row is returned, even when the LIKE pattern
                            ' matches several, and with no ORDER BY which row comes first is not
                            ' defined.
                            drReturn = DirectCast(dttReturn.Rows(0), clsDbtblPallets.clsDrtblPallets)
                        End If
                    End Using
                End Using
            End Using
        Catch exc As System.Threading.ThreadAbortException
            Throw
        Catch exc As Exception
            Throw New ApplicationException("clsDbtblPallets.GetDataRow: " &
             "Error retrieving data from table ""tblPallets"": " & exc.Message, exc)
        End Try

        Return (drReturn)

    End Function


    ''' <summary>
    ''' Transaction-aware lookup by PalletID. It returns the first row with that ID, or Nothing when
    ''' none exists.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal intPalletID As Integer) As clsDbtblPallets.clsDrtblPallets

        Dim drReturn As clsDbtblPallets.clsDrtblPallets = Nothing
        Try
            Dim strSQL As String

            strSQL = "SELECT " & _
             "[PalletID], " & _
             "[PalletDestinationID], " & _
             "[PalletFishSpeciesID], " & _
             "[PalletFishSpecies], " & _
             "[PalletProductID], " & _
             "[PalletMinWeight], " & _
             "[PalletMaxWeight], " & _
             "[PalletDate], " & _
             "[PalletTime], " & _
             "[PalletFinished], " & _
             "[PalletStatus], " & _
             "[PalletSelect], " & _
             "[SSMA_TimeStamp] " & _
           "FROM [tblPallets] " & _
           "WHERE [PalletID] = @PalletID"

            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' The PalletID placeholder in the WHERE text is bound here as an Int parameter
                ' inferred from the Integer argument.
                cmdCommand.Parameters.AddWithValue("@PalletID", intPalletID)

                Using adpAdapter As New SqlDataAdapter(cmdCommand)
                    Using dttReturn As New clsDbtblPallets.clsDttblPallets
                        adpAdapter.Fill(dttReturn)
                        ' An unknown PalletID leaves the table empty, so the method returns
                        ' Nothing rather than throwing.
                        If (dttReturn.Rows.Count > 0) Then
                            drReturn = DirectCast(dttReturn.Rows(0), clsDbtblPallets.clsDrtblPallets)
                        End If
                    End Using
                End Using
            End Using
        Catch exc As System.Threading.ThreadAbortException
            Throw
        Catch exc As Exception
            Throw New ApplicationException("clsDbtblPallets.GetDataRow: " &
             "Error retrieving data from table ""tblPallets"": " & exc.Message, exc)
        End Try

        Return (drReturn)

    End Function

    '''<summary>
    '''Allows the user to retrieve all data from the table "tblPallets".
    '''</summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection,
     ByVal stTransaction As SqlTransaction) As clsDbtblPallets.clsDttblPallets

        ' Returns every row of tblPallets in a typed table, with no filter or sort, inside the
        ' caller's transaction when one is given.
        Try
            Dim strSQL As String
            Dim dttReturn As clsDbtblPallets.clsDttblPallets

            strSQL = "SELECT " & _
             "[PalletID], " & _
             "[PalletDestinationID], " & _
             "[PalletFishSpeciesID], " & _
             "[PalletFishSpecies], " & _
             "[PalletProductID], " & _
             "[PalletMinWeight], " & _
             "[PalletMaxWeight], " & _
             "[PalletDate], " & _
             "[PalletTime], " & _
             "[PalletFinished], " & _
             "[PalletStatus], " & _
             "[PalletSelect], " & _
             "[SSMA_TimeStamp] " & _
           "FROM [tblPallets]"

            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                Using adpAdapter As New SqlDataAdapter(cmdCommand)
                    dttReturn = New clsDbtblPallets.clsDttblPallets
                    ' An empty table yields an empty clsDttblPallets rather than Nothing, so
                    ' callers can check Rows.Count without a null test.
                    adpAdapter.Fill(dttReturn)
                End Using
            End Using

            Return (dttReturn)
        Catch exc As System.Threading.ThreadAbortException
            Throw
        Catch exc As Exception
            Throw New ApplicationException("clsDbtblPallets.GetDataTable: " &
             "Error retrieving data from table ""tblPallets"": " & exc.Message, exc)
        End Try

    End Function
    '''<summary>
    '''Allows the user to retrieve all data from the table "tblPallets" using the
    '''specified ORDER BY clause.
    '''</summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection,
     ByVal stTransaction As SqlTransaction) As clsDbtblPallets.clsDttblPallets

        ' Returns all rows sorted by the validated clause. A Nothing or empty clause fails in
        ' CheckOrderBy, so callers that want no sort use GetDataTable instead.
        Try
            Dim strSQL As String
            Dim dttReturn As clsDbtblPallets.clsDttblPallets

            ' ORDER BY follows FROM directly because there is no WHERE clause in this overload.
            strSQL = "SELECT " & _
             "[PalletID], " & _
             "[PalletDestinationID], " & _
             "[PalletFishSpeciesID], " & _
             "[PalletFishSpecies], " & _
             "[PalletProductID], " & _
             "[PalletMinWeight], " & _
             "[PalletMaxWeight], " & _
             "[PalletDate], " & _
             "[PalletTime], " & _
             "[PalletFinished], " & _
             "[PalletStatus], " & _
             "[PalletSelect], " & _
             "[SSMA_TimeStamp] " & _
           "FROM [tblPallets] ORDER BY " & CheckOrderBy(strOrderBy)

            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                Using adpAdapter As New SqlDataAdapter(cmdCommand)
                    dttReturn = New clsDbtblPallets.clsDttblPallets
                    adpAdapter.Fill(dttReturn)
                End Using
            End Using

            Return (dttReturn)
        Catch exc As System.Threading.ThreadAbortException
            Throw
        Catch exc As Exception
            Throw New ApplicationException("clsDbtblPallets.GetDataTable: " &
             "Error retrieving data from table ""tblPallets"": " & exc.Message, exc)
        End Try

    End Function

    '''<summary>
    '''Allows the user to retrieve data from the table "tblPallets" using the
    '''specified SQL WHERE clause, with possible parameterization.
    '''</summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection,
     ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter
     ) As clsDbtblPallets.clsDttblPallets

        ' Returns every row in which each parameter's column equals its value. With no parameters
        ' this behaves like the unfiltered GetDataTable.
        Try
            Dim strSQL As String
            Dim astrWhere As New List(Of String)
            Dim dttReturn As clsDbtblPallets.clsDttblPallets

            strSQL = "SELECT " & _
             "[PalletID], " & _
             "[PalletDestinationID], " & _
             "[PalletFishSpeciesID], " & _
             "[PalletFishSpecies], " & _
             "[PalletProductID], " & _
             "[PalletMinWeight], " & _
             "[PalletMaxWeight], " & _
             "[PalletDate], " & _
             "[PalletTime], " & _
             "[PalletFinished], " & _
             "[PalletStatus], " & _
             "[PalletSelect], " & _
             "[SSMA_TimeStamp] " & _
           "FROM [tblPallets]"
            For Each spParam As SqlParameter In aspParams
                If (Not spParam.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' String values also use "=" here, so "%" inside a value is matched as a literal
                ' character rather than a wildcard.
                astrWhere.Add("[" & spParam.ParameterName.Trim(New Char() {CChar("@")}) & "] = " &
                 spParam.ParameterName)
            Next
            If (astrWhere.Count > 0) Then
                strSQL &= " WHERE " & String.Join(" AND ", astrWhere.ToArray())
            End If

            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdCommand.Parameters.AddRange(aspParams)

                Using adpAdapter As New SqlDataAdapter(cmdCommand)
                    dttReturn = New clsDbtblPallets.clsDttblPallets
                    adpAdapter.Fill(dttReturn)
                End Using
            End Using

            Return (dttReturn)
        Catch exc As System.Threading.ThreadAbortException
            Throw
        Catch exc As Exception
            Throw New ApplicationException("clsDbtblPallets.GetDataTable: " &
             "Error retrieving data from table ""tblPallets"": " & exc.Message, exc)
        End Try

    End Function

    '''<summary>
    '''Allows the user to retrieve data from the table "tblPallets" using the
    '''specified SQL WHERE clause, with possible parameterization.
    '''</summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection,
     ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter
     ) As clsDbtblPallets.clsDttblPallets

        ' Combines equality filtering with a sort: conditions come from the parameters and
        ' ordering from the validated clause.
        Try
            Dim strSQL As String
            Dim astrWhere As New List(Of String)
            Dim dttReturn As clsDbtblPallets.clsDttblPallets

            strSQL = "SELECT " & _
             "[PalletID], " & _
             "[PalletDestinationID], " & _
             "[PalletFishSpeciesID], " & _
             "[PalletFishSpecies], " & _
             "[PalletProductID], " & _
             "[PalletMinWeight], " & _
             "[PalletMaxWeight], " & _
             "[PalletDate], " & _
             "[PalletTime], " & _
             "[PalletFinished], " & _
             "[PalletStatus], " & _
             "[PalletSelect], " & _
             "[SSMA_TimeStamp] " & _
           "FROM [tblPallets]"
            For Each spParam As SqlParameter In aspParams
                If (Not spParam.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                astrWhere.Add("[" & spParam.ParameterName.Trim(New Char() {CChar("@")}) & "] = " &
                 spParam.ParameterName)
            Next
            If (astrWhere.Count > 0) Then
                strSQL &= " WHERE " & String.Join(" AND ", astrWhere.ToArray())
            End If
            ' ORDER BY is appended only after the optional WHERE clause, giving for example "...
            ' WHERE [PalletStatus] = @PalletStatus ORDER BY PalletDate DESC".
            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)

            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' The parameter objects become owned by this command's collection, so reusing them
                ' in a later call requires new SqlParameter instances.
                cmdCommand.Parameters.AddRange(aspParams)

                Using adpAdapter As New SqlDataAdapter(cmdCommand)
                    dttReturn = New clsDbtblPallets.clsDttblPallets
                    adpAdapter.Fill(dttReturn)
                End Using
            End Using

            Return (dttReturn)
        Catch exc As System.Threading.ThreadAbortException
            Throw
        Catch exc As Exception
            Throw New ApplicationException("clsDbtblPallets.GetDataTable: " &
             "Error retrieving data from table ""tblPallets"": " & exc.Message, exc)
        End Try

    End Function

    '''<summary>
    '''Allows the user to retrieve data from the table "tblPallets" using the
    '''specified SQL WHERE clause, with possible parameterization.
    '''</summary>
    Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection,
     ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter
     ) As clsDbtblPallets.clsDttblPallets

        ' Returns a typed table of rows matching every parameter, using LIKE for string values and
        ' equality for all others, in server order.
        Try
            Dim strSQL As String
            Dim astrWhere As New List(Of String)
            Dim dttReturn As clsDbtblPallets.clsDttblPallets

            strSQL = "SELECT " & _
             "[PalletID], " & _
             "[PalletDestinationID], " & _
             "[PalletFishSpeciesID], " & _
             "[PalletFishSpecies], " & _
             "[PalletProductID], " & _
             "[PalletMinWeight], " & _
             "[PalletMaxWeight], " & _
             "[PalletDate], " & _
             "[PalletTime], " & _
             "[PalletFinished], " & _
             "[PalletStatus], " & _
             "[PalletSelect], " & _
             "[SSMA_TimeStamp] " & _
           "FROM [tblPallets]"
            For Each spParam As SqlParameter In aspParams
                If (Not spParam.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' A string value with no wildcard still goes through LIKE, so it matches like an
                ' exact string comparison except where it contains "%", "_" or "[".
                If TypeOf spParam.Value Is String Then
                    astrWhere.Add("[" & spParam.ParameterName.Trim(New Char() {CChar("@")}) & "] LIKE " &
                     spParam.ParameterName)
                Else
                    astrWhere.Add("[" & spParam.ParameterName.Trim(New Char() {CChar("@")}) & "] = " &
                     spParam.ParameterName)
                End If
            Next
            If (astrWhere.Count > 0) Then
                strSQL &= " WHERE " & String.Join(" AND ", astrWhere.ToArray())
            End If

            ' The command carries the caller's transaction, and Fill leaves the connection open if
            ' it was already open, as it must be while a transaction is active.
            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdCommand.Parameters.AddRange(aspParams)

                Using adpAdapter As New SqlDataAdapter(cmdCommand)
                    dttReturn = New clsDbtblPallets.clsDttblPallets
                    adpAdapter.Fill(dttReturn)
                End Using
            End Using

            Return (dttReturn)
        Catch exc As System.Threading.ThreadAbortException
            Throw
        Catch exc As Exception
            ' Any error, including a bad parameter name, is wrapped with the GetDataTable label
            ' and keeps the original exception as the inner exception.
            Throw New ApplicationException("clsDbtblPallets.GetDataTable: " &
             "Error retrieving data from table ""tblPallets"": " & exc.Message, exc)
        End Try

    End Function

#End Region

End Class
