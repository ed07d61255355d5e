' Builds typed SqlParameter objects for the columns of tblBin, and runs read and delete queries
' against that table. Each query method opens its own connection from g_strConnectionString, binds
' any key as a named parameter, and fills a new DataTable or runs a non-query. Every failure is
' rethrown as an ApplicationException whose message starts with the class and method name and
' whose InnerException keeps the original error. InsertOrUpdate chooses between the class's Update
' and Insert by first looking the bin up with GetDataRow.
Option Explicit On
Option Strict On

Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDbtblBin


    ''' <summary>
    ''' Maps a Boolean? to a Bit parameter. A new SqlParameter is built on every call because one
    ''' parameter object can belong to only one command's collection at a time.
    ''' </summary>
    Friend Shared Function ParamBinSplit(blnBinSplit As Boolean?) As SqlParameter
        Dim prmParam As New SqlParameter
        With prmParam
            .ParameterName = "@BinSplit"
            .SqlDbType = SqlDbType.Bit
            ' An empty Boolean? becomes DBNull.Value, so the column is written as SQL NULL rather
            ' than as False.
            If blnBinSplit.HasValue = False Then
                .Value = DBNull.Value
            Else
                ' CBool unwraps the nullable. This branch runs only when HasValue is True, so the
                ' conversion cannot fail on an empty value.
                .Value = CBool(blnBinSplit)
            End If
        End With
        Return prmParam
    End Function


    ''' <summary>
    ''' Nothing maps to DBNull, but an empty string is kept as an empty NVarChar value, so "" and
    ''' NULL stay distinct in the database.
    ''' </summary>
    Friend Shared Function ParamBoxSerialNo(strBoxSerialNo As String) As SqlParameter
        Dim prmParam As New SqlParameter
        With prmParam
            .ParameterName = "@BoxSerialNo"
            .SqlDbType = SqlDbType.NVarChar
            If strBoxSerialNo Is Nothing Then
                .Value = DBNull.Value
            Else
                .Value = strBoxSerialNo
            End If
        End With
        Return prmParam
    End Function

    ''' <summary>
    ''' Builds a contains-style LIKE pattern under the same name as ParamBoxSerialNo, so a command
    ''' uses one or the other. The argument must not be Nothing, because Replace is called on it
    ''' directly.
    ''' </summary>
    Friend Shared Function LikeParamBoxSerialNo(strBoxSerialNo As String) As SqlParameter
        Dim prmParam As New SqlParameter
        With prmParam
            .ParameterName = "@BoxSerialNo"
            .SqlDbType = SqlDbType.NVarChar
            ' "[" is escaped first so that the brackets added for % and _ are not escaped again.
            ' For example, A_1% becomes %A[_]1[%]% and matches those characters literally. If "["
            ' were replaced last, [_] would turn into [[]_].
            .Value = "%" & strBoxSerialNo.Replace("[", "[[]").Replace("%", "[%]").Replace("_", "[_]") & "%"
        End With
        Return prmParam
    End Function


    ''' <summary>
    ''' Same null handling as ParamBinSplit: an empty Boolean? becomes SQL NULL and any value is
    ''' sent as a Bit.
    ''' </summary>
    Friend Shared Function ParamBinMark(blnBinMark As Boolean?) As SqlParameter
        Dim prmParam As New SqlParameter
        With prmParam
            .ParameterName = "@BinMark"
            .SqlDbType = SqlDbType.Bit
            If blnBinMark.HasValue = False Then
                .Value = DBNull.Value
            Else
                .Value = CBool(blnBinMark)
            End If
        End With
        Return prmParam
    End Function


    ''' <summary>
    ''' Real is SQL Server's 4-byte float, which matches the width of Single, so the value is sent
    ''' without widening.
    ''' </summary>
    Friend Shared Function ParamBinGradeMaxWeight(sngBinGradeMaxWeight As Single?) As SqlParameter
        Dim prmParam As New SqlParameter
        With prmParam
            .ParameterName = "@BinGradeMaxWeight"
            .SqlDbType = SqlDbType.Real
            If sngBinGradeMaxWeight.HasValue = False Then
                .Value = DBNull.Value
            Else
                ' CSng unwraps the Single? and is reached only when a value is present.
                .Value = CSng(sngBinGradeMaxWeight)
            End If
        End With
        Return prmParam
    End Function


    ''' <summary>
    ''' Mirrors ParamBinGradeMaxWeight for the lower grade bound: an empty Single? becomes NULL and
    ''' any value is sent as Real.
    ''' </summary>
    Friend Shared Function ParamBinGradeMinWeight(sngBinGradeMinWeight As Single?) As SqlParameter
        Dim prmParam As New SqlParameter
        With prmParam
            .ParameterName = "@BinGradeMinWeight"
            .SqlDbType = SqlDbType.Real
            If sngBinGradeMinWeight.HasValue = False Then
                .Value = DBNull.Value
            Else
                .Value = CSng(sngBinGradeMinWeight)
            End If
        End With
        Return prmParam
    End Function


    ''' <summary>
    ''' An Integer? with no value becomes SQL NULL. Otherwise the value is sent as an Int.
    ''' </summary>
    Friend Shared Function ParamBinGraderBay(intBinGraderBay As Integer?) As SqlParameter
        Dim prmParam As New SqlParameter
        With prmParam
            .ParameterName = "@BinGraderBay"
            .SqlDbType = SqlDbType.Int
            If intBinGraderBay.HasValue = False Then
                .Value = DBNull.Value
            Else
                ' Boxing a nullable that has a value stores the plain Integer, so no explicit
                ' unwrap is needed here, unlike the CBool and CSng branches.
                .Value = intBinGraderBay
            End If
        End With
        Return prmParam
    End Function


    ''' <summary>
    ''' Null handling is the same as ParamBinGraderBay: an empty Integer? becomes DBNull and any
    ''' value is sent as Int.
    ''' </summary>
    Friend Shared Function ParamBinPalletID(intBinPalletID As Integer?) As SqlParameter
        Dim prmParam As New SqlParameter
        With prmParam
            .ParameterName = "@BinPalletID"
            .SqlDbType = SqlDbType.Int
            If intBinPalletID.HasValue = False Then
                .Value = DBNull.Value
            Else
                .Value = intBinPalletID
            End If
        End With
        Return prmParam
    End Function

    ''' <summary>
    ''' The part value is text, not a number, so it is bound as NVarChar. Nothing becomes NULL, and
    ''' an empty string is passed through unchanged.
    ''' </summary>
    Friend Shared Function ParamBinPalletIDPart(strBinPalletIDPart As String) As SqlParameter
        Dim prmParam As New SqlParameter
        With prmParam
            .ParameterName = "@BinPalletIDPart"
            .SqlDbType = SqlDbType.NVarChar
            If strBinPalletIDPart Is Nothing Then
                .Value = DBNull.Value
            Else
                .Value = strBinPalletIDPart
            End If
        End With
        Return prmParam
    End Function

    Friend Shared Function LikeParamBinPalletIDPart(strBinPalletIDPart As String) As SqlParameter
        Dim prmParam As New SqlParameter
        With prmParam
            .ParameterName = "@BinPalletIDPart"
            .SqlDbType = SqlDbType.NVarChar
            .Value = "%" & strBinPalletIDPart.Replace("[", "[[]").Replace("%", "[%]").Replace("_", "[_]") & "%"
        End With
        Return prmParam
    End Function

    ''' <summary>
    ''' Plain equality form for the note. Nothing maps to DBNull, and any other string, empty or
    ''' not, is sent as is.
    ''' </summary>
    Friend Shared Function ParamBinNote(strBinNote As String) As SqlParameter
        Dim prmParam As New SqlParameter
        With prmParam
            .ParameterName = "@BinNote"
            .SqlDbType = SqlDbType.NVarChar
            If strBinNote Is Nothing Then
                .Value = DBNull.Value
            Else
                .Value = strBinNote
            End If
        End With
        Return prmParam
    End Function

    ''' <summary>
    ''' LIKE form for the note. Its escaping order matches LikeParamBoxSerialNo, and a Nothing
    ''' argument is not allowed.
    ''' </summary>
    Friend Shared Function LikeParamBinNote(strBinNote As String) As SqlParameter
        Dim prmParam As New SqlParameter
        With prmParam
            .ParameterName = "@BinNote"
            .SqlDbType = SqlDbType.NVarChar
            .Value = "%" & strBinNote.Replace("[", "[[]").Replace("%", "[%]").Replace("_", "[_]") & "%"
        End With
        Return prmParam
    End Function


    ''' <summary>
    ''' The new weight is taken and bound as a string, not a number, so any formatting of the weight
    ''' is done by the caller.
    ''' </summary>
    Friend Shared Function ParamBinNewWeight(strBinNewWeight As String) As SqlParameter
        Dim prmParam As New SqlParameter
        With prmParam
            .ParameterName = "@BinNewWeight"
            .SqlDbType = SqlDbType.NVarChar
            If strBinNewWeight Is Nothing Then
                .Value = DBNull.Value
            Else
                .Value = strBinNewWeight
            End If
        End With
        Return prmParam
    End Function

    ''' <summary>
    ''' Substring search on the new-weight text. % and _ typed by the user are matched literally,
    ''' not as wildcards.
    ''' </summary>
    Friend Shared Function LikeParamBinNewWeight(strBinNewWeight As String) As SqlParameter
        Dim prmParam As New SqlParameter
        With prmParam
            .ParameterName = "@BinNewWeight"
            .SqlDbType = SqlDbType.NVarChar
            .Value = "%" & strBinNewWeight.Replace("[", "[[]").Replace("%", "[%]").Replace("_", "[_]") & "%"
        End With
        Return prmParam
    End Function


    ''' <summary>
    ''' Unlike the other builders, this one has no DBNull mapping. The array is placed in the
    ''' parameter as given and typed as Timestamp.
    ''' </summary>
    Friend Shared Function ParamSSMA_TimeStamp(abytSSMA_TimeStamp() As Byte) As SqlParameter
        Dim prmParam As New SqlParameter
        With prmParam
            .ParameterName = "@SSMA_TimeStamp"
            ' Timestamp corresponds to SQL Server's 8-byte rowversion binary type.
            .SqlDbType = SqlDbType.Timestamp
            .Value = abytSSMA_TimeStamp
        End With
        Return prmParam
    End Function

    Friend Shared Function GetSheetDestTotals(ByVal intSheetID As Integer) As DataTable
        Dim dtbData As DataTable

        Try
            ' Get records from the database
            Const strSQL As String =
                "SELECT tblBin.BinDestinationID, Sum(tblBin.BinTotalWeight) AS SumOfBinTotalWeight, Count(tblBin.BinID) AS CountOfBinID, Avg(tblBin.BinTotalWeight) AS AvgOfBinTotalWeight
                        FROM tblBin
                        GROUP BY tblBin.BinDestinationID, tblBin.BinSheetID
                        HAVING (((tblBin.BinSheetID)=@SheetID));"

            ' Setup the connection and open it
            Using cnnDB As New SqlConnection(g_strConnectionString)
                ' Each call opens its own connection, and the Using blocks dispose the command,
                ' adapter and connection even when an exception is thrown.
                cnnDB.Open()

                ' Setup the command
                Using cmdDB As New SqlCommand(strSQL, cnnDB)
                    ' Create parameters
                    cmdDB.Parameters.Add(New SqlParameter("@SheetID", intSheetID))

                    ' Read the data
                    Using adpData As New SqlDataAdapter(cmdDB)
                        dtbData = New DataTable()
                        ' The connection is already open, so Fill uses it and leaves it open. It
                        ' is closed only when the Using block ends.
                        adpData.Fill(dtbData)
                    End Using
                End Using

                ' Close the database
                cnnDB.Close()
            End Using
        Catch excError As Exception
            ' Any failure, including a failed Open, is wrapped with the method name and the
            ' original message. The original exception is kept as InnerException, so callers only
            ' need to catch ApplicationException.
            Throw New ApplicationException("clsDbtblBin.GetSheetDestTotals: Error retrieving data from table ""tblBin"": " & excError.Message, excError)
        End Try

        ' Return the requested data
        Return dtbData
    End Function

    ''' <summary>
    ''' Returns every bin on a pallet, ordered by BinID. Because tblBin.* repeats BinID and
    ''' BinPalletID, the filled table holds those columns twice, and the adapter gives the repeated
    ''' names a numeric suffix. Code that reads columns by position must allow for this.
    ''' </summary>
    Friend Shared Function GetPalletBins(ByVal lngPalletID As Long) As DataTable
        Dim dtbData As DataTable

        Try
            ' Get records from the database
            Const strSQL As String =
                "SELECT tblBin.BinID, tblBin.*, tblBin.BinPalletID
                        FROM tblBin
                        WHERE (((tblBin.BinPalletID)=@PalletID))
                        ORDER BY tblBin.BinID;"

            ' Setup the connection and open it
            Using cnnDB As New SqlConnection(g_strConnectionString)
                ' The Long argument is bound as a 64-bit parameter and compared against
                ' BinPalletID on the server.
                cnnDB.Open()

                ' Setup the command
                Using cmdDB As New SqlCommand(strSQL, cnnDB)
                    ' Create parameters
                    cmdDB.Parameters.Add(New SqlParameter("@PalletID", lngPalletID))

                    ' Read the data
                    Using adpData As New SqlDataAdapter(cmdDB)
                        dtbData = New DataTable()
                        adpData.Fill(dtbData)
                    End Using
                End Using

                ' Close the database
                cnnDB.Close()
            End Using
        Catch excError As Exception
            ' Uses the same wrapping pattern as GetSheetDestTotals, so the message and
            ' InnerException carry the original cause.
            Throw New ApplicationException("clsDbtblBin.GetPalletBins: Error retrieving data from table ""tblBin"": " & excError.Message, excError)
        End Try

        ' Return the requested data
        Return dtbData
    End Function


    ''' <summary>
    ''' Returns label data for all bins. The inner joins drop any bin that lacks a detail row, a
    ''' matching species or a matching product. Detail rows join on BinDetailsID = BinID, and
    ''' grouping by bin, species and the other bin columns sums the boat counts and weights. For
    ''' example, bin 7 with two detail rows of one species, counts 3 and 4, gives one row with
    ''' SumOfBinDetailsBoatCount 7. A second species gives a second row.
    ''' </summary>
    Friend Shared Function GetMultiLabel() As DataTable
        Dim dtbData As DataTable

        Try
            ' Get records from the database
            Const strSQL As String =
                "SELECT tblBin.BinID, tblProduct.ProductDescription, tblFishSpecies.FishSpeciesCommonName, 
                        tblFishSpecies.FishSpeciesName, Sum(tblBinDetails.BinDetailsBoatCount) AS SumOfBinDetailsBoatCount, 
                        Sum(tblBinDetails.BinDetailsBoatWeight) AS SumOfBinDetailsBoatWeight, tblBin.BoxSerialNo, 
                        tblBin.BinGraderBay, tblBin.BinGradeMaxWeight, 
                        tblBin.BinGradeMinWeight, tblFishSpecies.FishSpeciesKg, 
                        tblBin.BinPalletID, tblBin.BinPalletIDPart, tblProduct.ProductFrozen,
                        tblBin.BinNote, tblBin.BinNewWeight, BinAccurateWeight
                        FROM tblProduct 
                        INNER JOIN (tblFishSpecies 
                        INNER JOIN (tblBin 
                        INNER JOIN tblBinDetails 
                        ON tblBin.BinID = tblBinDetails.BinDetailsID) 
                        ON tblFishSpecies.FishSpeciesID = tblBinDetails.BinDetailsFishSpeciesID) 
                        ON tblProduct.ProductID = tblBin.BinProductID
                        GROUP BY tblBin.BinID, tblProduct.ProductDescription, tblFishSpecies.FishSpeciesCommonName, tblFishSpecies.FishSpeciesName,
                        tblBin.BoxSerialNo, tblBin.BinGraderBay, tblBin.BinGradeMaxWeight, 
                        tblBin.BinGradeMinWeight, tblFishSpecies.FishSpeciesKg, 
                        tblBin.BinPalletID, tblBin.BinPalletIDPart, tblProduct.ProductFrozen, 
                        tblBin.BinNote, tblBin.BinNewWeight, BinAccurateWeight;"

            ' Setup the connection and open it
            Using cnnDB As New SqlConnection(g_strConnectionString)
                ' No parameters are bound, since this overload reads every bin.
                cnnDB.Open()

                ' Setup the command
                Using cmdDB As New SqlCommand(strSQL, cnnDB)

                    ' Read the data
                    Using adpData As New SqlDataAdapter(cmdDB)
                        dtbData = New DataTable()
                        adpData.Fill(dtbData)
                    End Using
                End Using

                ' Close the database
                cnnDB.Close()
            End Using
        Catch excError As Exception
            Throw New ApplicationException("clsDbtblBin.GetMultiLabel: Error retrieving data from table ""tblBin"": " & excError.Message, excError)
        End Try

        ' Return the requested data
        Return dtbData
    End Function

    ''' <summary>
    ''' Single-bin version of the label query. It also returns BinTotalWeight and the destination's
    ''' DestinationWeightResolution, so it joins tblDestination too. A bin whose BinDestinationID
    ''' has no matching destination returns no rows. The WHERE clause filters before grouping, so
    ''' the sums cover only that bin's detail rows.
    ''' </summary>
    Friend Shared Function GetMultiLabel(lngBinNo As Long) As DataTable
        Dim dtbData As DataTable

        Try
            ' Get records from the database
            Const strSQL As String =
                "SELECT tblBin.BinID, tblProduct.ProductDescription, tblFishSpecies.FishSpeciesCommonName, 
                        tblFishSpecies.FishSpeciesName, Sum(tblBinDetails.BinDetailsBoatCount) AS SumOfBinDetailsBoatCount, 
                        Sum(tblBinDetails.BinDetailsBoatWeight) AS SumOfBinDetailsBoatWeight, tblBin.BinTotalWeight, tblBin.BoxSerialNo, 
                        tblBin.BinGraderBay, tblBin.BinGradeMaxWeight, 
                        tblBin.BinGradeMinWeight, tblFishSpecies.FishSpeciesKg, 
                        tblBin.BinPalletID, tblBin.BinPalletIDPart, tblProduct.ProductFrozen,
                        tblBin.BinNote, tblBin.BinNewWeight, BinAccurateWeight, tblDestination.DestinationWeightResolution
                        FROM tblProduct 
						INNER JOIN (tblDestination 
                        INNER JOIN (tblFishSpecies 
                        INNER JOIN (tblBin 
                        INNER JOIN tblBinDetails 
                        ON tblBin.BinID = tblBinDetails.BinDetailsID) 
                        ON tblFishSpecies.FishSpeciesID = tblBinDetails.BinDetailsFishSpeciesID) 
						ON tblDestination.DestinationID = tblBin.BinDestinationID) 
                        ON tblProduct.ProductID = tblBin.BinProductID
                        WHERE BinID = @BinNo
                        GROUP BY tblBin.BinID, tblProduct.ProductDescription, tblFishSpecies.FishSpeciesCommonName, tblFishSpecies.FishSpeciesName,
                        tblBin.BoxSerialNo, tblBin.BinGraderBay, tblBin.BinGradeMaxWeight, 
                        tblBin.BinGradeMinWeight, tblFishSpecies.FishSpeciesKg, 
                        tblBin.BinPalletID, tblBin.BinPalletIDPart, tblProduct.ProductFrozen, 
                        tblBin.BinNote, tblBin.BinNewWeight, BinAccurateWeight, tblBin.BinTotalWeight, tblDestination.DestinationWeightResolution;"

            ' Setup the connection and open it
            Using cnnDB As New SqlConnection(g_strConnectionString)
                cnnDB.Open()

                ' Setup the command
                Using cmdDB As New SqlCommand(strSQL, cnnDB)
                    ' @BinNo is inferred as a 64-bit parameter from the Long and compared to
                    ' BinID.
                    cmdDB.Parameters.Add(New SqlParameter("@BinNo", lngBinNo))
                    ' Read the data
                    Using adpData As New SqlDataAdapter(cmdDB)
                        dtbData = New DataTable()
                        adpData.Fill(dtbData)
                    End Using
                End Using

                ' Close the database
                cnnDB.Close()
            End Using
        Catch excError As Exception
            ' The error prefix is the same as the parameterless overload's, so the message alone
            ' does not show which overload failed.
            Throw New ApplicationException("clsDbtblBin.GetMultiLabel: Error retrieving data from table ""tblBin"": " & excError.Message, excError)
        End Try

        ' Return the requested data
        Return dtbData
    End Function

    ''' <summary>
    ''' The query text matches the parameterless GetMultiLabel word for word, so both return the
    ''' same columns and rows. Only the method name in the error message differs.
    ''' </summary>
    Friend Shared Function GetMultiLabelSmall() As DataTable
        Dim dtbData As DataTable

        Try
            ' Get records from the database
            Const strSQL As String =
                "SELECT tblBin.BinID, tblProduct.ProductDescription, tblFishSpecies.FishSpeciesCommonName, 
                        tblFishSpecies.FishSpeciesName, Sum(tblBinDetails.BinDetailsBoatCount) AS SumOfBinDetailsBoatCount, 
                        Sum(tblBinDetails.BinDetailsBoatWeight) AS SumOfBinDetailsBoatWeight, tblBin.BoxSerialNo, 
                        tblBin.BinGraderBay, tblBin.BinGradeMaxWeight, 
                        tblBin.BinGradeMinWeight, tblFishSpecies.FishSpeciesKg, 
                        tblBin.BinPalletID, tblBin.BinPalletIDPart, tblProduct.ProductFrozen,
                        tblBin.BinNote, tblBin.BinNewWeight, BinAccurateWeight
                        FROM tblProduct 
                        INNER JOIN (tblFishSpecies 
                        INNER JOIN (tblBin 
                        INNER JOIN tblBinDetails 
                        ON tblBin.BinID = tblBinDetails.BinDetailsID) 
                        ON tblFishSpecies.FishSpeciesID = tblBinDetails.BinDetailsFishSpeciesID) 
                        ON tblProduct.ProductID = tblBin.BinProductID
                        GROUP BY tblBin.BinID, tblProduct.ProductDescription, tblFishSpecies.FishSpeciesCommonName, tblFishSpecies.FishSpeciesName,
                        tblBin.BoxSerialNo, tblBin.BinGraderBay, tblBin.BinGradeMaxWeight, 
                        tblBin.BinGradeMinWeight, tblFishSpecies.FishSpeciesKg, 
                        tblBin.BinPalletID, tblBin.BinPalletIDPart, tblProduct.ProductFrozen, 
                        tblBin.BinNote, tblBin.BinNewWeight, BinAccurateWeight;"

            ' Setup the connection and open it
            Using cnnDB As New SqlConnection(g_strConnectionString)
                cnnDB.Open()

                ' Setup the command
                Using cmdDB As New SqlCommand(strSQL, cnnDB)

                    ' Read the data
                    Using adpData As New SqlDataAdapter(cmdDB)
                        dtbData = New DataTable()
                        adpData.Fill(dtbData)
                    End Using
                End Using

                ' Close the database
                cnnDB.Close()
            End Using
        Catch excError As Exception
            Throw New ApplicationException("clsDbtblBin.GetMultiLabelSmall: Error retrieving data from table ""tblBin"": " & excError.Message, excError)
        End Try

        ' Return the requested data
        Return dtbData
    End Function

    ''' <summary>
    ''' The SQL matches GetMultiLabel(lngBinNo) exactly, including the destination join that drops
    ''' bins without a matching destination.
    ''' </summary>
    Friend Shared Function GetMultiLabelSmall(lngBinNo As Long) As DataTable
        Dim dtbData As DataTable

        Try
            ' Get records from the database
            Const strSQL As String =
                "SELECT tblBin.BinID, tblProduct.ProductDescription, tblFishSpecies.FishSpeciesCommonName, 
                        tblFishSpecies.FishSpeciesName, Sum(tblBinDetails.BinDetailsBoatCount) AS SumOfBinDetailsBoatCount, 
                        Sum(tblBinDetails.BinDetailsBoatWeight) AS SumOfBinDetailsBoatWeight, tblBin.BinTotalWeight, tblBin.BoxSerialNo, 
                        tblBin.BinGraderBay, tblBin.BinGradeMaxWeight, 
                        tblBin.BinGradeMinWeight, tblFishSpecies.FishSpeciesKg, 
                        tblBin.BinPalletID, tblBin.BinPalletIDPart, tblProduct.ProductFrozen,
                        tblBin.BinNote, tblBin.BinNewWeight, BinAccurateWeight, tblDestination.DestinationWeightResolution
                        FROM tblProduct 
						INNER JOIN (tblDestination 
                        INNER JOIN (tblFishSpecies 
                        INNER JOIN (tblBin 
                        INNER JOIN tblBinDetails 
                        ON tblBin.BinID = tblBinDetails.BinDetailsID) 
                        ON tblFishSpecies.FishSpeciesID = tblBinDetails.BinDetailsFishSpeciesID) 
						ON tblDestination.DestinationID = tblBin.BinDestinationID) 
                        ON tblProduct.ProductID = tblBin.BinProductID
                        WHERE BinID = @BinNo
                        GROUP BY tblBin.BinID, tblProduct.ProductDescription, tblFishSpecies.FishSpeciesCommonName, tblFishSpecies.FishSpeciesName,
                        tblBin.BoxSerialNo, tblBin.BinGraderBay, tblBin.BinGradeMaxWeight, 
                        tblBin.BinGradeMinWeight, tblFishSpecies.FishSpeciesKg, 
                        tblBin.BinPalletID, tblBin.BinPalletIDPart, tblProduct.ProductFrozen, 
                        tblBin.BinNote, tblBin.BinNewWeight, BinAccurateWeight, tblBin.BinTotalWeight, tblDestination.DestinationWeightResolution;"

            ' Setup the connection and open it
            Using cnnDB As New SqlConnection(g_strConnectionString)
                cnnDB.Open()

                ' Setup the command
                Using cmdDB As New SqlCommand(strSQL, cnnDB)
                    ' Binds @BinNo the same way as the matching GetMultiLabel overload, as a
                    ' 64-bit value from the Long argument.
                    cmdDB.Parameters.Add(New SqlParameter("@BinNo", lngBinNo))
                    ' Read the data
                    Using adpData As New SqlDataAdapter(cmdDB)
                        dtbData = New DataTable()
                        adpData.Fill(dtbData)
                    End Using
                End Using

                ' Close the database
                cnnDB.Close()
            End Using
        Catch excError As Exception
            Throw New ApplicationException("clsDbtblBin.GetMultiLabelSmall: Error retrieving data from table ""tblBin"": " & excError.Message, excError)
        End Try

        ' Return the requested data
        Return dtbData
    End Function


    ''' <summary>
    ''' Writes a bin whether or not it already exists. GetDataRow(intBinID) returning a row sends
    ''' all arguments to Update, and Nothing sends them to Insert with the same order. Adding or
    ''' reordering a column means changing all three signatures together, because the arguments are
    ''' passed by position. The lookup and the write are separate calls.
    ''' </summary>
    Friend Shared Sub InsertOrUpdate(intBinID As Integer, intBinSheetID As Integer?, dtBinDate As Date?, dtBinTime As Date?, intBinDestinationID As Integer?, intBinBoatID As Integer?, intBinFishSpeciesID As Integer?, intBinProductID As Integer?, sngBinTotalWeight As Single?, intBinTotalCount As Integer?, sngBinTemperature As Single?, sngBinAccurateWeight As Single?, blnBinMix As Boolean?, blnBinSplit As Boolean?, strBoxSerialNo As String, blnBinMark As Boolean?, sngBinGradeMaxWeight As Single?, sngBinGradeMinWeight As Single?, intBinGraderBay As Integer?, intBinPalletID As Integer?, strBinPalletIDPart As String, strBinNote As String, strBinNewWeight As String)
        Try
            ' Does the record exist in the database?
            If GetDataRow(intBinID) Is Nothing = False Then
                ' Yes - update the existing record
                Call Update(intBinID, intBinSheetID, dtBinDate, dtBinTime, intBinDestinationID, intBinBoatID, intBinFishSpeciesID, intBinProductID, sngBinTotalWeight, intBinTotalCount, sngBinTemperature, sngBinAccurateWeight, blnBinMix, blnBinSplit, strBoxSerialNo, blnBinMark, sngBinGradeMaxWeight, sngBinGradeMinWeight, intBinGraderBay, intBinPalletID, strBinPalletIDPart, strBinNote, strBinNewWeight)
            Else
                ' No - create a new record
                Call Insert(intBinID, intBinSheetID, dtBinDate, dtBinTime, intBinDestinationID, intBinBoatID, intBinFishSpeciesID, intBinProductID, sngBinTotalWeight, intBinTotalCount, sngBinTemperature, sngBinAccurateWeight, blnBinMix, blnBinSplit, strBoxSerialNo, blnBinMark, sngBinGradeMaxWeight, sngBinGradeMinWeight, intBinGraderBay, intBinPalletID, strBinPalletIDPart, strBinNote, strBinNewWeight)
            End If
        Catch excError As Exception
            ' Errors from the lookup, update or insert are rewrapped with this method's name, and
            ' the original exception is kept as InnerException.
            Throw New ApplicationException("clsDbtblBin.InsertOrUpdate: Error updating record in table ""tblBin"": " & excError.Message, excError)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the bin with the given ID. An ID with no matching row deletes nothing and raises no
    ''' error, because the affected-row count from ExecuteNonQuery is not checked.
    ''' </summary>
    Friend Shared Sub DeleteBin(intBinID As Integer)
        Try
            ' Setup the SQL command
            Const strSQL As String = "DELETE FROM [tblBin] WHERE [BinID] = @BinID"

            ' Setup the connection and open it
            Using cnnDB As New SqlConnection(g_strConnectionString)
                ' A separate connection is opened just for this statement, so the delete commits
                ' on its own.
                cnnDB.Open()

                ' Setup the command
                Using cmdDB As New SqlCommand(strSQL, cnnDB)
                    ' Create any parameters
                    cmdDB.Parameters.AddWithValue("@BinID", intBinID)

                    ' Run the command
                    cmdDB.ExecuteNonQuery()
                End Using

                ' Close the database
                cnnDB.Close()
            End Using
        Catch excError As Exception
            ' The message prefix reads clsDbtblBin.Delete, so searches of logged errors should use
            ' that text.
            Throw New ApplicationException("clsDbtblBin.Delete: Error deleting data from table ""tblBin"": " & excError.Message, excError)
        End Try
    End Sub

End Class
