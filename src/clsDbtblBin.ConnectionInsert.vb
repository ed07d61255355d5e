' Writes rows into tblBin through three routines that share one 23-column layout (BinID plus 22
' data columns) and the same @-named parameters. InsertManualKeys takes a row object, opens and
' closes its own connection from g_strConnectionString, and writes every column, including an
' explicit BinID. The Insert function runs on a connection the caller has already opened. It
' leaves BinID out and then reads the generated key back with SELECT @@Identity on that same
' connection. The Insert sub also uses the caller's connection but, like InsertManualKeys, writes
' a given BinID between IDENTITY_INSERT ON and OFF. In the two overloads a Nullable without a
' value or a Nothing string becomes SQL NULL, and every routine rethrows ThreadAbortException
' untouched while wrapping other failures in an ApplicationException.
Option Explicit On
Option Strict On

Imports System.Data.SqlClient
Imports System.Threading

Partial Friend NotInheritable Class clsDbtblBin

#Region "Insert"

#Region "tblBinDataRow"

    ''' <summary>
    ''' Inserts manual keys into the table "tblBin".
    ''' </summary>
    ''' <param name="drRow">tblBinDataRow containing keys and data</param>
    Friend Shared Sub InsertManualKeys( _
            ByVal drRow As clsDbtblBin.clsDrtblBin)

        ' Everything from building the SQL to executing it sits inside this Try. A failure at any
        ' step, including reading a column from drRow, ends up in the handlers at the bottom.
        Try
            ' SQL Server rejects an explicit value for an identity column unless IDENTITY_INSERT
            ' is ON for that table, so the batch switches it on, inserts, and switches it off
            ' again. Only one table per session may have the setting ON at a time. Columns and
            ' VALUES entries pair up by position while parameters bind by name, so a new column
            ' must go at the same place in both lists and get a matching parameter below.
            Dim strSQL As String = _
                "SET IDENTITY_INSERT [tblBin] ON; " & _
                "INSERT INTO [tblBin] (" & _
                    "[BinID], " & _
                    "[BinSheetID], " & _
                    "[BinDate], " & _
                    "[BinTime], " & _
                    "[BinDestinationID], " & _
                    "[BinBoatID], " & _
                    "[BinFishSpeciesID], " & _
                    "[BinProductID], " & _
                    "[BinTotalWeight], " & _
                    "[BinTotalCount], " & _
                    "[BinTemperature], " & _
                    "[BinAccurateWeight], " & _
                    "[BinMix], " & _
                    "[BinSplit], " & _
                    "[BoxSerialNo], " & _
                    "[BinMark], " & _
                    "[BinGradeMaxWeight], " & _
                    "[BinGradeMinWeight], " & _
                    "[BinGraderBay], " & _
                    "[BinPalletID], " & _
                    "[BinPalletIDPart], " & _
                    "[BinNote], " & _
                    "[BinNewWeight]" & _
                ") VALUES (" & _
                    "@BinID, " & _
                    "@BinSheetID, " & _
                    "@BinDate, " & _
                    "@BinTime, " & _
                    "@BinDestinationID, " & _
                    "@BinBoatID, " & _
                    "@BinFishSpeciesID, " & _
                    "@BinProductID, " & _
                    "@BinTotalWeight, " & _
                    "@BinTotalCount, " & _
                    "@BinTemperature, " & _
                    "@BinAccurateWeight, " & _
                    "@BinMix, " & _
                    "@BinSplit, " & _
                    "@BoxSerialNo, " & _
                    "@BinMark, " & _
                    "@BinGradeMaxWeight, " & _
                    "@BinGradeMinWeight, " & _
                    "@BinGraderBay, " & _
                    "@BinPalletID, " & _
                    "@BinPalletIDPart, " & _
                    "@BinNote, " & _
                    "@BinNewWeight" & _
                "); " & _
                "SET IDENTITY_INSERT [tblBin] OFF"

            ' This routine owns its connection. The connection is built from the shared connection
            ' string, opened here, and disposed by End Using even when the insert throws, so
            ' callers need no open connection of their own.
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()

                ' The command runs on the connection just opened, so the IDENTITY_INSERT setting
                ' in the batch applies to this connection's session.
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    With scCommand.Parameters
                        ' Values go in exactly as drRow returns them, with none of the
                        ' Nothing-to-DBNull mapping the overloads below use; a DBNull.Value from
                        ' the row is sent as SQL NULL. The SqlDbType chosen for each parameter
                        ' decides how SqlClient converts the value, so a row value that cannot
                        ' convert to that type fails at execution and is wrapped by the Catch
                        ' below.
                        .Add("@BinID", SqlDbType.Int).Value = drRow("BinID")
                        .Add("@BinSheetID", SqlDbType.Int).Value = drRow("BinSheetID")
                        ' BinDate and BinTime are both sent as DateTime2, so each parameter
                        ' carries the full Date value, time of day included; what is kept depends
                        ' on the column's own type.
                        .Add("@BinDate", SqlDbType.DateTime2).Value = drRow("BinDate")
                        .Add("@BinTime", SqlDbType.DateTime2).Value = drRow("BinTime")
                        .Add("@BinDestinationID", SqlDbType.Int).Value = drRow("BinDestinationID")
                        .Add("@BinBoatID", SqlDbType.Int).Value = drRow("BinBoatID")
                        .Add("@BinFishSpeciesID", SqlDbType.Int).Value = drRow("BinFishSpeciesID")
                        .Add("@BinProductID", SqlDbType.Int).Value = drRow("BinProductID")
                        ' Real is SQL Server's 4-byte float, so weights and temperatures sent this
                        ' way keep about seven significant digits; for example 1234.5678 arrives
                        ' as roughly 1234.568.
                        .Add("@BinTotalWeight", SqlDbType.Real).Value = drRow("BinTotalWeight")
                        .Add("@BinTotalCount", SqlDbType.Int).Value = drRow("BinTotalCount")
                        .Add("@BinTemperature", SqlDbType.Real).Value = drRow("BinTemperature")
                        .Add("@BinAccurateWeight", SqlDbType.Real).Value = drRow("BinAccurateWeight")
                        ' BinMix, BinSplit and BinMark are Bit parameters, so a Boolean True is
                        ' stored as 1 and False as 0.
                        .Add("@BinMix", SqlDbType.Bit).Value = drRow("BinMix")
                        .Add("@BinSplit", SqlDbType.Bit).Value = drRow("BinSplit")
                        ' NVarChar parameters are added without a size, so SqlClient sizes each
                        ' one from the length of the string it is given.
                        .Add("@BoxSerialNo", SqlDbType.NVarChar).Value = drRow("BoxSerialNo")
                        .Add("@BinMark", SqlDbType.Bit).Value = drRow("BinMark")
                        .Add("@BinGradeMaxWeight", SqlDbType.Real).Value = drRow("BinGradeMaxWeight")
                        .Add("@BinGradeMinWeight", SqlDbType.Real).Value = drRow("BinGradeMinWeight")
                        .Add("@BinGraderBay", SqlDbType.Int).Value = drRow("BinGraderBay")
                        .Add("@BinPalletID", SqlDbType.Int).Value = drRow("BinPalletID")
                        .Add("@BinPalletIDPart", SqlDbType.NVarChar).Value = drRow("BinPalletIDPart")
                        .Add("@BinNote", SqlDbType.NVarChar).Value = drRow("BinNote")
                        ' BinNewWeight is sent as NVarChar text, not as Real like the other weight
                        ' columns, matching the String parameter the overloads take for it.
                        .Add("@BinNewWeight", SqlDbType.NVarChar).Value = drRow("BinNewWeight")
                    End With
                    ' ExecuteNonQuery runs the whole batch (the ON, the INSERT and the OFF) in one
                    ' round trip; its affected-row count is not checked.
                    scCommand.ExecuteNonQuery()
                End Using

                ' Closing here hands the connection back before disposal; if an exception skips
                ' this line, End Using still closes it.
                scConnection.Close()
            End Using

        Catch ex As ThreadAbortException
            ' This handler is listed before the general one so a thread abort passes through
            ' unwrapped instead of being turned into an ApplicationException.
            Throw
        Catch ex As Exception
            ' Other errors are wrapped with the table name and the original message, and the
            ' original is kept as InnerException. For a database error with message X, the caller
            ' sees: clsDbtblBin.Insert: Error inserting record to table "tblBin": X.
            Throw New ApplicationException( _
                    "clsDbtblBin.Insert: Error inserting record to table """ & _
                    "tblBin" & """: " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Inserts a record into the table "tblBin", using an existing
    ''' sql connection object, and returns the new identity.
    ''' </summary>
    ''' <param name="scConnection">Open sql connection object</param>
    ''' <param name="intBinSheetID">Data for column "BinSheetID" of type "Int"</param>
    ''' <param name="dtBinDate">Data for column "BinDate" of type "DateTime2"</param>
    ''' <param name="dtBinTime">Data for column "BinTime" of type "DateTime2"</param>
    ''' <param name="intBinDestinationID">Data for column "BinDestinationID" of type "Int"</param>
    ''' <param name="intBinBoatID">Data for column "BinBoatID" of type "Int"</param>
    ''' <param name="intBinFishSpeciesID">Data for column "BinFishSpeciesID" of type "Int"</param>
    ''' <param name="intBinProductID">Data for column "BinProductID" of type "Int"</param>
    ''' <param name="sngBinTotalWeight">Data for column "BinTotalWeight" of type "Real"</param>
    ''' <param name="intBinTotalCount">Data for column "BinTotalCount" of type "Int"</param>
    ''' <param name="sngBinTemperature">Data for column "BinTemperature" of type "Real"</param>
    ''' <param name="sngBinAccurateWeight">Data for column "BinAccurateWeight" of type "Real"</param>
    ''' <param name="blnBinMix">Data for column "BinMix" of type "Bit"</param>
    ''' <param name="blnBinSplit">Data for column "BinSplit" of type "Bit"</param>
    ''' <param name="strBoxSerialNo">Data for column "BoxSerialNo" of type "NVarChar"</param>
    ''' <param name="blnBinMark">Data for column "BinMark" of type "Bit"</param>
    ''' <param name="sngBinGradeMaxWeight">Data for column "BinGradeMaxWeight" of type "Real"</param>
    ''' <param name="sngBinGradeMinWeight">Data for column "BinGradeMinWeight" of type "Real"</param>
    ''' <param name="intBinGraderBay">Data for column "BinGraderBay" of type "Int"</param>
    ''' <param name="intBinPalletID">Data for column "BinPalletID" of type "Int"</param>
    ''' <param name="strBinPalletIDPart">Data for column "BinPalletIDPart" of type "NVarChar"</param>
    ''' <param name="strBinNote">Data for column "BinNote" of type "NVarChar"</param>
    ''' <param name="strBinNewWeight">Data for column "BinNewWeight" of type "NVarChar"</param>
    Friend Shared Function Insert( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal intBinSheetID As Nullable(Of Integer), _
            ByVal dtBinDate As Nullable(Of Date), _
            ByVal dtBinTime As Nullable(Of Date), _
            ByVal intBinDestinationID As Nullable(Of Integer), _
            ByVal intBinBoatID As Nullable(Of Integer), _
            ByVal intBinFishSpeciesID As Nullable(Of Integer), _
            ByVal intBinProductID As Nullable(Of Integer), _
            ByVal sngBinTotalWeight As Nullable(Of Single), _
            ByVal intBinTotalCount As Nullable(Of Integer), _
            ByVal sngBinTemperature As Nullable(Of Single), _
            ByVal sngBinAccurateWeight As Nullable(Of Single), _
            ByVal blnBinMix As Nullable(Of Boolean), _
            ByVal blnBinSplit As Nullable(Of Boolean), _
            ByVal strBoxSerialNo As String, _
            ByVal blnBinMark As Nullable(Of Boolean), _
            ByVal sngBinGradeMaxWeight As Nullable(Of Single), _
            ByVal sngBinGradeMinWeight As Nullable(Of Single), _
            ByVal intBinGraderBay As Nullable(Of Integer), _
            ByVal intBinPalletID As Nullable(Of Integer), _
            ByVal strBinPalletIDPart As String, _
            ByVal strBinNote As String, _
            ByVal strBinNewWeight As String) As Integer

        ' Both the insert and the identity read run inside this Try, so a failure in either one
        ' reaches the same handlers.
        Try
            Dim strSQL As String
            ' BinID is left out of both lists, so the server assigns it from the identity column.
            ' The column order must still match the VALUES order position for position.
            strSQL = _
                "INSERT INTO [tblBin] (" & _
                    "[BinSheetID], " & _
                    "[BinDate], " & _
                    "[BinTime], " & _
                    "[BinDestinationID], " & _
                    "[BinBoatID], " & _
                    "[BinFishSpeciesID], " & _
                    "[BinProductID], " & _
                    "[BinTotalWeight], " & _
                    "[BinTotalCount], " & _
                    "[BinTemperature], " & _
                    "[BinAccurateWeight], " & _
                    "[BinMix], " & _
                    "[BinSplit], " & _
                    "[BoxSerialNo], " & _
                    "[BinMark], " & _
                    "[BinGradeMaxWeight], " & _
                    "[BinGradeMinWeight], " & _
                    "[BinGraderBay], " & _
                    "[BinPalletID], " & _
                    "[BinPalletIDPart], " & _
                    "[BinNote], " & _
                    "[BinNewWeight]" & _
                ") VALUES (" & _
                    "@BinSheetID, " & _
                    "@BinDate, " & _
                    "@BinTime, " & _
                    "@BinDestinationID, " & _
                    "@BinBoatID, " & _
                    "@BinFishSpeciesID, " & _
                    "@BinProductID, " & _
                    "@BinTotalWeight, " & _
                    "@BinTotalCount, " & _
                    "@BinTemperature, " & _
                    "@BinAccurateWeight, " & _
                    "@BinMix, " & _
                    "@BinSplit, " & _
                    "@BoxSerialNo, " & _
                    "@BinMark, " & _
                    "@BinGradeMaxWeight, " & _
                    "@BinGradeMinWeight, " & _
                    "@BinGraderBay, " & _
                    "@BinPalletID, " & _
                    "@BinPalletIDPart, " & _
                    "@BinNote, " & _
                    "@BinNewWeight" & _
                ")"

            ' The command borrows the caller's connection, which must already be open and is left
            ' open afterwards. No transaction is attached to the command, and SqlClient refuses to
            ' execute a command on a connection with a pending local transaction unless the
            ' command's Transaction is set.
            Using cmdInsert As New SqlClient.SqlCommand(strSQL, scConnection)
                ' Each nullable argument is mapped the same way. With no value, the parameter gets
                ' DBNull.Value, because a parameter whose Value is Nothing is treated as not
                ' supplied and the statement fails. With a value, the Nullable boxes to its
                ' underlying type. For example, intBinSheetID = Nothing stores NULL, while
                ' intBinSheetID = 42 stores 42.
                If Not intBinSheetID.HasValue Then
                    cmdInsert.Parameters.Add("@BinSheetID", SqlDbType.Int).Value = DBNull.Value
                Else
                    cmdInsert.Parameters.Add("@BinSheetID", SqlDbType.Int).Value = intBinSheetID
                End If
                ' The date arguments use DateTime2 here as well, so the parameter carries the full
                ' Date, time of day included.
                If Not dtBinDate.HasValue Then
                    cmdInsert.Parameters.Add("@BinDate", SqlDbType.DateTime2).Value = DBNull.Value
                Else
                    cmdInsert.Parameters.Add("@BinDate", SqlDbType.DateTime2).Value = dtBinDate
                End If
                If Not dtBinTime.HasValue Then
                    cmdInsert.Parameters.Add("@BinTime", SqlDbType.DateTime2).Value = DBNull.Value
                Else
                    cmdInsert.Parameters.Add("@BinTime", SqlDbType.DateTime2).Value = dtBinTime
                End If
                If Not intBinDestinationID.HasValue Then
                    cmdInsert.Parameters.Add("@BinDestinationID", SqlDbType.Int).Value = DBNull.Value
                Else
                    cmdInsert.Parameters.Add("@BinDestinationID", SqlDbType.Int).Value = intBinDestinationID
                End If
                If Not intBinBoatID.HasValue Then
                    cmdInsert.Parameters.Add("@BinBoatID", SqlDbType.Int).Value = DBNull.Value
                Else
                    cmdInsert.Parameters.Add("@BinBoatID", SqlDbType.Int).Value = intBinBoatID
                End If
                If Not intBinFishSpeciesID.HasValue Then
                    cmdInsert.Parameters.Add("@BinFishSpeciesID", SqlDbType.Int).Value = DBNull.Value
                Else
                    cmdInsert.Parameters.Add("@BinFishSpeciesID", SqlDbType.Int).Value = intBinFishSpeciesID
                End If
                If Not intBinProductID.HasValue Then
                    cmdInsert.Parameters.Add("@BinProductID", SqlDbType.Int).Value = DBNull.Value
                Else
                    cmdInsert.Parameters.Add("@BinProductID", SqlDbType.Int).Value = intBinProductID
                End If
                ' Single arguments sent as Real keep their four-byte precision end to end, since
                ' the parameter type matches the Visual Basic Single.
                If Not sngBinTotalWeight.HasValue Then
                    cmdInsert.Parameters.Add("@BinTotalWeight", SqlDbType.Real).Value = DBNull.Value
                Else
                    cmdInsert.Parameters.Add("@BinTotalWeight", SqlDbType.Real).Value = sngBinTotalWeight
                End If
                If Not intBinTotalCount.HasValue Then
                    cmdInsert.Parameters.Add("@BinTotalCount", SqlDbType.Int).Value = DBNull.Value
                Else
                    cmdInsert.Parameters.Add("@BinTotalCount", SqlDbType.Int).Value = intBinTotalCount
                End If
                If Not sngBinTemperature.HasValue Then
                    cmdInsert.Parameters.Add("@BinTemperature", SqlDbType.Real).Value = DBNull.Value
                Else
                    cmdInsert.Parameters.Add("@BinTemperature", SqlDbType.Real).Value = sngBinTemperature
                End If
                If Not sngBinAccurateWeight.HasValue Then
                    cmdInsert.Parameters.Add("@BinAccurateWeight", SqlDbType.Real).Value = DBNull.Value
                Else
                    cmdInsert.Parameters.Add("@BinAccurateWeight", SqlDbType.Real).Value = sngBinAccurateWeight
                End If
                ' Bit parameters take the Boolean as 1 or 0, and NULL when the Nullable has no
                ' value, so NULL is a third possible value if the column allows it.
                If Not blnBinMix.HasValue Then
                    cmdInsert.Parameters.Add("@BinMix", SqlDbType.Bit).Value = DBNull.Value
                Else
                    cmdInsert.Parameters.Add("@BinMix", SqlDbType.Bit).Value = blnBinMix
                End If
                If Not blnBinSplit.HasValue Then
                    cmdInsert.Parameters.Add("@BinSplit", SqlDbType.Bit).Value = DBNull.Value
                Else
                    cmdInsert.Parameters.Add("@BinSplit", SqlDbType.Bit).Value = blnBinSplit
                End If
                ' Strings are tested with Is Nothing rather than for emptiness, so an empty string
                ' is stored as an empty string and only Nothing becomes NULL.
                If strBoxSerialNo Is Nothing Then
                    cmdInsert.Parameters.Add("@BoxSerialNo", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdInsert.Parameters.Add("@BoxSerialNo", SqlDbType.NVarChar).Value = strBoxSerialNo
                End If
                If Not blnBinMark.HasValue Then
                    cmdInsert.Parameters.Add("@BinMark", SqlDbType.Bit).Value = DBNull.Value
                Else
                    cmdInsert.Parameters.Add("@BinMark", SqlDbType.Bit).Value = blnBinMark
                End If
                If Not sngBinGradeMaxWeight.HasValue Then
                    cmdInsert.Parameters.Add("@BinGradeMaxWeight", SqlDbType.Real).Value = DBNull.Value
                Else
                    cmdInsert.Parameters.Add("@BinGradeMaxWeight", SqlDbType.Real).Value = sngBinGradeMaxWeight
                End If
                If Not sngBinGradeMinWeight.HasValue Then
                    cmdInsert.Parameters.Add("@BinGradeMinWeight", SqlDbType.Real).Value = DBNull.Value
                Else
                    cmdInsert.Parameters.Add("@BinGradeMinWeight", SqlDbType.Real).Value = sngBinGradeMinWeight
                End If
                If Not intBinGraderBay.HasValue Then
                    cmdInsert.Parameters.Add("@BinGraderBay", SqlDbType.Int).Value = DBNull.Value
                Else
                    cmdInsert.Parameters.Add("@BinGraderBay", SqlDbType.Int).Value = intBinGraderBay
                End If
                If Not intBinPalletID.HasValue Then
                    cmdInsert.Parameters.Add("@BinPalletID", SqlDbType.Int).Value = DBNull.Value
                Else
                    cmdInsert.Parameters.Add("@BinPalletID", SqlDbType.Int).Value = intBinPalletID
                End If
                If strBinPalletIDPart Is Nothing Then
                    cmdInsert.Parameters.Add("@BinPalletIDPart", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdInsert.Parameters.Add("@BinPalletIDPart", SqlDbType.NVarChar).Value = strBinPalletIDPart
                End If
                If strBinNote Is Nothing Then
                    cmdInsert.Parameters.Add("@BinNote", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdInsert.Parameters.Add("@BinNote", SqlDbType.NVarChar).Value = strBinNote
                End If
                ' BinNewWeight follows the same string rule and is sent as text.
                If strBinNewWeight Is Nothing Then
                    cmdInsert.Parameters.Add("@BinNewWeight", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdInsert.Parameters.Add("@BinNewWeight", SqlDbType.NVarChar).Value = strBinNewWeight
                End If

                ' The insert must finish on this connection before the identity query below, since
                ' that query reports the last identity produced in this session.
                cmdInsert.ExecuteNonQuery()
            End Using

            ' Obtain the identity from autonum field in the table:
            Dim intIdentity As Integer
            ' @@Identity returns the last identity value generated anywhere in the current
            ' session, including by a trigger on another table. It therefore has to run on the
            ' same connection straight after the insert, and any other identity-generating
            ' statement in between would change the number returned.
            Using cmdIdentity As New SqlClient.SqlCommand( _
                    "SELECT @@Identity", scConnection)

                ' SQL Server returns @@Identity as a numeric value, which CType converts to
                ' Integer. If no identity was generated in the session the result is NULL, the
                ' cast of DBNull fails, and the failure is wrapped below.
                intIdentity = CType(cmdIdentity.ExecuteScalar, Integer)
            End Using

            ' The caller gets the new BinID; for example, 1001 if the identity had last issued
            ' 1000 with an increment of 1.
            Return intIdentity

        Catch ex As ThreadAbortException
            ' A thread abort is rethrown as-is, so only other errors are wrapped.
            Throw
        Catch ex As Exception
            ' The wrapped error covers failures of both the insert and the identity read, so the
            ' message alone does not tell which one failed; the InnerException does.
            Throw New ApplicationException( _
                    "clsDbtblBin.Insert: Error inserting record to table """ & _
                    "tblBin" & """: " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Inserts manual keys into the table "tblBin", using an existing
    ''' sql connection object.
    ''' </summary>
    ''' <param name="scConnection">Open sql connection object</param>
    ''' <param name="intBinID">Data for column "BinID" of type "Int"</param>
    ''' <param name="intBinSheetID">Data for column "BinSheetID" of type "Int"</param>
    ''' <param name="dtBinDate">Data for column "BinDate" of type "DateTime2"</param>
    ''' <param name="dtBinTime">Data for column "BinTime" of type "DateTime2"</param>
    ''' <param name="intBinDestinationID">Data for column "BinDestinationID" of type "Int"</param>
    ''' <param name="intBinBoatID">Data for column "BinBoatID" of type "Int"</param>
    ''' <param name="intBinFishSpeciesID">Data for column "BinFishSpeciesID" of type "Int"</param>
    ''' <param name="intBinProductID">Data for column "BinProductID" of type "Int"</param>
    ''' <param name="sngBinTotalWeight">Data for column "BinTotalWeight" of type "Real"</param>
    ''' <param name="intBinTotalCount">Data for column "BinTotalCount" of type "Int"</param>
    ''' <param name="sngBinTemperature">Data for column "BinTemperature" of type "Real"</param>
    ''' <param name="sngBinAccurateWeight">Data for column "BinAccurateWeight" of type "Real"</param>
    ''' <param name="blnBinMix">Data for column "BinMix" of type "Bit"</param>
    ''' <param name="blnBinSplit">Data for column "BinSplit" of type "Bit"</param>
    ''' <param name="strBoxSerialNo">Data for column "BoxSerialNo" of type "NVarChar"</param>
    ''' <param name="blnBinMark">Data for column "BinMark" of type "Bit"</param>
    ''' <param name="sngBinGradeMaxWeight">Data for column "BinGradeMaxWeight" of type "Real"</param>
    ''' <param name="sngBinGradeMinWeight">Data for column "BinGradeMinWeight" of type "Real"</param>
    ''' <param name="intBinGraderBay">Data for column "BinGraderBay" of type "Int"</param>
    ''' <param name="intBinPalletID">Data for column "BinPalletID" of type "Int"</param>
    ''' <param name="strBinPalletIDPart">Data for column "BinPalletIDPart" of type "NVarChar"</param>
    ''' <param name="strBinNote">Data for column "BinNote" of type "NVarChar"</param>
    ''' <param name="strBinNewWeight">Data for column "BinNewWeight" of type "NVarChar"</param>
    Friend Shared Sub Insert( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal intBinID As Integer, _
            ByVal intBinSheetID As Nullable(Of Integer), _
            ByVal dtBinDate As Nullable(Of Date), _
            ByVal dtBinTime As Nullable(Of Date), _
            ByVal intBinDestinationID As Nullable(Of Integer), _
            ByVal intBinBoatID As Nullable(Of Integer), _
            ByVal intBinFishSpeciesID As Nullable(Of Integer), _
            ByVal intBinProductID As Nullable(Of Integer), _
            ByVal sngBinTotalWeight As Nullable(Of Single), _
            ByVal intBinTotalCount As Nullable(Of Integer), _
            ByVal sngBinTemperature As Nullable(Of Single), _
            ByVal sngBinAccurateWeight As Nullable(Of Single), _
            ByVal blnBinMix As Nullable(Of Boolean), _
            ByVal blnBinSplit As Nullable(Of Boolean), _
            ByVal strBoxSerialNo As String, _
            ByVal blnBinMark As Nullable(Of Boolean), _
            ByVal sngBinGradeMaxWeight As Nullable(Of Single), _
            ByVal sngBinGradeMinWeight As Nullable(Of Single), _
            ByVal intBinGraderBay As Nullable(Of Integer), _
            ByVal intBinPalletID As Nullable(Of Integer), _
            ByVal strBinPalletIDPart As String, _
            ByVal strBinNote As String, _
            ByVal strBinNewWeight As String)

        ' Both building the SQL and executing it are guarded, with the same two handlers as the
        ' other routines.
        Try
            Dim strSQL As String
            ' This batch matches the one in InsertManualKeys but runs on the caller's session,
            ' which keeps living after this call. The setting is per session and only one table
            ' per session can have it ON, so switching IDENTITY_INSERT OFF at the end keeps later
            ' explicit-key inserts into other tables on the same connection possible. Setting
            ' IDENTITY_INSERT needs ALTER permission on the table, so the caller's login must have
            ' it.
            strSQL = _
                "SET IDENTITY_INSERT [tblBin] ON; INSERT INTO [tblBin] (" & _
                    "[BinID], " & _
                    "[BinSheetID], " & _
                    "[BinDate], " & _
                    "[BinTime], " & _
                    "[BinDestinationID], " & _
                    "[BinBoatID], " & _
                    "[BinFishSpeciesID], " & _
                    "[BinProductID], " & _
                    "[BinTotalWeight], " & _
                    "[BinTotalCount], " & _
                    "[BinTemperature], " & _
                    "[BinAccurateWeight], " & _
                    "[BinMix], " & _
                    "[BinSplit], " & _
                    "[BoxSerialNo], " & _
                    "[BinMark], " & _
                    "[BinGradeMaxWeight], " & _
                    "[BinGradeMinWeight], " & _
                    "[BinGraderBay], " & _
                    "[BinPalletID], " & _
                    "[BinPalletIDPart], " & _
                    "[BinNote], " & _
                    "[BinNewWeight]" & _
                ") VALUES (" & _
                    "@BinID, " & _
                    "@BinSheetID, " & _
                    "@BinDate, " & _
                    "@BinTime, " & _
                    "@BinDestinationID, " & _
                    "@BinBoatID, " & _
                    "@BinFishSpeciesID, " & _
                    "@BinProductID, " & _
                    "@BinTotalWeight, " & _
                    "@BinTotalCount, " & _
                    "@BinTemperature, " & _
                    "@BinAccurateWeight, " & _
                    "@BinMix, " & _
                    "@BinSplit, " & _
                    "@BoxSerialNo, " & _
                    "@BinMark, " & _
                    "@BinGradeMaxWeight, " & _
                    "@BinGradeMinWeight, " & _
                    "@BinGraderBay, " & _
                    "@BinPalletID, " & _
                    "@BinPalletIDPart, " & _
                    "@BinNote, " & _
                    "@BinNewWeight" & _
                "); SET IDENTITY_INSERT [tblBin] OFF"

            ' The caller owns the connection: it must be open before this call and stays open
            ' after it. The pending-transaction rule from the function above applies here too,
            ' since no Transaction is set on the command.
            Using cmdInsert As New SqlClient.SqlCommand(strSQL, scConnection)
                ' BinID is a plain Integer, so it has no NULL branch. Its value is written
                ' straight into the identity column, and any uniqueness check is left to the
                ' table.
                cmdInsert.Parameters.Add("@BinID", SqlDbType.Int).Value = intBinID
                ' The remaining arguments use the same mapping as the function above: no value or
                ' Nothing becomes DBNull.Value, and anything else is sent as given.
                If Not intBinSheetID.HasValue Then
                    cmdInsert.Parameters.Add("@BinSheetID", SqlDbType.Int).Value = DBNull.Value
                Else
                    cmdInsert.Parameters.Add("@BinSheetID", SqlDbType.Int).Value = intBinSheetID
                End If
                If Not dtBinDate.HasValue Then
                    cmdInsert.Parameters.Add("@BinDate", SqlDbType.DateTime2).Value = DBNull.Value
                Else
                    cmdInsert.Parameters.Add("@BinDate", SqlDbType.DateTime2).Value = dtBinDate
                End If
                If Not dtBinTime.HasValue Then
                    cmdInsert.Parameters.Add("@BinTime", SqlDbType.DateTime2).Value = DBNull.Value
                Else
                    cmdInsert.Parameters.Add("@BinTime", SqlDbType.DateTime2).Value = dtBinTime
                End If
                If Not intBinDestinationID.HasValue Then
                    cmdInsert.Parameters.Add("@BinDestinationID", SqlDbType.Int).Value = DBNull.Value
                Else
                    cmdInsert.Parameters.Add("@BinDestinationID", SqlDbType.Int).Value = intBinDestinationID
                End If
                If Not intBinBoatID.HasValue Then
                    cmdInsert.Parameters.Add("@BinBoatID", SqlDbType.Int).Value = DBNull.Value
                Else
                    cmdInsert.Parameters.Add("@BinBoatID", SqlDbType.Int).Value = intBinBoatID
                End If
                If Not intBinFishSpeciesID.HasValue Then
                    cmdInsert.Parameters.Add("@BinFishSpeciesID", SqlDbType.Int).Value = DBNull.Value
                Else
                    cmdInsert.Parameters.Add("@BinFishSpeciesID", SqlDbType.Int).Value = intBinFishSpeciesID
                End If
                If Not intBinProductID.HasValue Then
                    cmdInsert.Parameters.Add("@BinProductID", SqlDbType.Int).Value = DBNull.Value
                Else
                    cmdInsert.Parameters.Add("@BinProductID", SqlDbType.Int).Value = intBinProductID
                End If
                If Not sngBinTotalWeight.HasValue Then
                    cmdInsert.Parameters.Add("@BinTotalWeight", SqlDbType.Real).Value = DBNull.Value
                Else
                    cmdInsert.Parameters.Add("@BinTotalWeight", SqlDbType.Real).Value = sngBinTotalWeight
                End If
                If Not intBinTotalCount.HasValue Then
                    cmdInsert.Parameters.Add("@BinTotalCount", SqlDbType.Int).Value = DBNull.Value
                Else
                    cmdInsert.Parameters.Add("@BinTotalCount", SqlDbType.Int).Value = intBinTotalCount
                End If
                If Not sngBinTemperature.HasValue Then
                    cmdInsert.Parameters.Add("@BinTemperature", SqlDbType.Real).Value = DBNull.Value
                Else
                    cmdInsert.Parameters.Add("@BinTemperature", SqlDbType.Real).Value = sngBinTemperature
                End If
                If Not sngBinAccurateWeight.HasValue Then
                    cmdInsert.Parameters.Add("@BinAccurateWeight", SqlDbType.Real).Value = DBNull.Value
                Else
                    cmdInsert.Parameters.Add("@BinAccurateWeight", SqlDbType.Real).Value = sngBinAccurateWeight
                End If
                If Not blnBinMix.HasValue Then
                    cmdInsert.Parameters.Add("@BinMix", SqlDbType.Bit).Value = DBNull.Value
                Else
                    cmdInsert.Parameters.Add("@BinMix", SqlDbType.Bit).Value = blnBinMix
                End If
                If Not blnBinSplit.HasValue Then
                    cmdInsert.Parameters.Add("@BinSplit", SqlDbType.Bit).Value = DBNull.Value
                Else
                    cmdInsert.Parameters.Add("@BinSplit", SqlDbType.Bit).Value = blnBinSplit
                End If
                ' As above, an empty BoxSerialNo string is stored as empty text; only Nothing
                ' produces NULL.
                If strBoxSerialNo Is Nothing Then
                    cmdInsert.Parameters.Add("@BoxSerialNo", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdInsert.Parameters.Add("@BoxSerialNo", SqlDbType.NVarChar).Value = strBoxSerialNo
                End If
                If Not blnBinMark.HasValue Then
                    cmdInsert.Parameters.Add("@BinMark", SqlDbType.Bit).Value = DBNull.Value
                Else
                    cmdInsert.Parameters.Add("@BinMark", SqlDbType.Bit).Value = blnBinMark
                End If
                If Not sngBinGradeMaxWeight.HasValue Then
                    cmdInsert.Parameters.Add("@BinGradeMaxWeight", SqlDbType.Real).Value = DBNull.Value
                Else
                    cmdInsert.Parameters.Add("@BinGradeMaxWeight", SqlDbType.Real).Value = sngBinGradeMaxWeight
                End If
                If Not sngBinGradeMinWeight.HasValue Then
                    cmdInsert.Parameters.Add("@BinGradeMinWeight", SqlDbType.Real).Value = DBNull.Value
                Else
                    cmdInsert.Parameters.Add("@BinGradeMinWeight", SqlDbType.Real).Value = sngBinGradeMinWeight
                End If
                If Not intBinGraderBay.HasValue Then
                    cmdInsert.Parameters.Add("@BinGraderBay", SqlDbType.Int).Value = DBNull.Value
                Else
                    cmdInsert.Parameters.Add("@BinGraderBay", SqlDbType.Int).Value = intBinGraderBay
                End If
                If Not intBinPalletID.HasValue Then
                    cmdInsert.Parameters.Add("@BinPalletID", SqlDbType.Int).Value = DBNull.Value
                Else
                    cmdInsert.Parameters.Add("@BinPalletID", SqlDbType.Int).Value = intBinPalletID
                End If
                If strBinPalletIDPart Is Nothing Then
                    cmdInsert.Parameters.Add("@BinPalletIDPart", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdInsert.Parameters.Add("@BinPalletIDPart", SqlDbType.NVarChar).Value = strBinPalletIDPart
                End If
                If strBinNote Is Nothing Then
                    cmdInsert.Parameters.Add("@BinNote", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdInsert.Parameters.Add("@BinNote", SqlDbType.NVarChar).Value = strBinNote
                End If
                If strBinNewWeight Is Nothing Then
                    cmdInsert.Parameters.Add("@BinNewWeight", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdInsert.Parameters.Add("@BinNewWeight", SqlDbType.NVarChar).Value = strBinNewWeight
                End If

                ' Nothing is returned because the caller already chose the key, so no @@Identity
                ' query follows, unlike in the function above.
                cmdInsert.ExecuteNonQuery()
            End Using

        Catch ex As ThreadAbortException
            ' Thread aborts again bypass the wrapping.
            Throw
        Catch ex As Exception
            ' Other failures arrive wrapped with the original kept as InnerException, for example
            ' a permission error on IDENTITY_INSERT or a failed value conversion.
            Throw New ApplicationException( _
                    "clsDbtblBin.Insert: Error inserting record to table """ & _
                    "tblBin" & """: " & ex.Message, ex)
        End Try

    End Sub

#End Region

#End Region

End Class
