Partial Friend NotInheritable Class clsDbtblDestination

#Region " Public Functions "

    ''' <summary>
    ''' Returns one row per bin, product, species, destination and boat group, with count and weight
    ''' summed from tblBinDetails rather than read from tblBin. strHaving is appended verbatim right
    ''' after the GROUP BY list, so it must be empty or a clause that is valid in that position,
    ''' such as a HAVING on a grouped column. tblSheets.SheetID is grouped but not selected, so such
    ''' a filter can test it. An empty string returns every group.
    ''' </summary>
    Friend Shared Function GetDestinationPercentageMix(ByVal strHaving As String) As DataTable
        'PURPOSE: Load DataTable using a Query

        Dim dtblTemp As DataTable

        ' Detail rows join on BinDetailsID = BinID, and species and boat come from each detail
        ' row, so a bin holding two species or two boats yields separate rows. For example, two
        ' detail rows of 4 fish/10 kg and 6 fish/15 kg for the same boat and species collapse into
        ' one row with BinTotalCount 10 and BinTotalWeight 25.
        Try
            'Define Query for retrieval of data
            Dim strSQL As String = "SELECT tblBin.BinID, tblBin.BinSheetID, tblProduct.ProductDescription, tblFishSpecies.FishSpeciesCommonName, 
                        tblFishSpecies.FishSpeciesName, tblFishSpecies.FishSpeciesName, Sum(tblBinDetails.BinDetailsBoatCount) AS BinTotalCount, 
                        Sum(tblBinDetails.BinDetailsBoatWeight) AS BinTotalWeight, tblBin.BoxSerialNo, 
                        tblBin.BinDestinationID, tblDestination.DestinationName, tblBin.BinMix, tblBin.BinDate, 
                        tblBinDetails.BinDetailsBoatID, tblBin.BinBoatID
                        FROM tblProduct 
                        INNER JOIN (tblFishSpecies 
                        INNER JOIN (tblSheets 
                        INNER JOIN (tblDestination 
                        INNER JOIN (tblBin 
                        INNER JOIN tblBinDetails 
                        ON tblBin.BinID = tblBinDetails.BinDetailsID) 
                        ON tblDestination.DestinationID = tblBin.BinDestinationID) 
                        ON tblSheets.SheetID = tblBin.BinSheetID)
                        ON tblFishSpecies.FishSpeciesID = tblBinDetails.BinDetailsFishSpeciesID)
                         ON tblProduct.ProductID = tblBin.BinProductID
                        GROUP BY tblBin.BinID, tblBin.BinSheetID, tblProduct.ProductDescription, tblFishSpecies.FishSpeciesCommonName, 
                        tblFishSpecies.FishSpeciesName, tblFishSpecies.FishSpeciesName, tblBin.BoxSerialNo, 
                        tblBin.BinDestinationID, tblDestination.DestinationName, tblBin.BinMix, tblBin.BinDate, tblBinDetails.BinDetailsBoatID, 
                        tblBin.BinBoatID, tblSheets.SheetID " & strHaving

            'Open Connection to the database
            Using conTemp As New SqlClient.SqlConnection(g_strConnectionString)
                ' The connection is opened inside Using, so it is disposed even when Fill throws;
                ' the explicit Close further down runs only on success.
                conTemp.Open()

                'Set up command object
                Using cmdTemp As New SqlClient.SqlCommand(strSQL, conTemp)
                    'Execute query
                    Using drTemp As New SqlClient.SqlDataAdapter(cmdTemp)
                        'Load Data into temporary table
                        dtblTemp = New DataTable
                        ' Fill runs the query on the already open connection and leaves it open
                        ' for the Using block to dispose. A query that matches nothing still
                        ' returns a table, with no rows.
                        drTemp.Fill(dtblTemp)
                    End Using
                End Using

                'Close the database connection
                conTemp.Close()
            End Using

            ' This line is reached only after Fill succeeds, so dtblTemp is always assigned here.
            Return dtblTemp

        Catch ex As Exception
            ' The original exception is kept as InnerException and the message is prefixed with
            ' the method name. Callers therefore receive an ApplicationException but can still
            ' reach the underlying database error.
            Throw New ApplicationException("clsDbtblDestination.GetDestinationPercentageMix: Error " & _
                                                       "retrieving data from table ""tblDestination"": " & ex.Message, ex)

        End Try


    End Function

    ''' <summary>
    ''' Count, weight and species come straight from tblBin columns (BinTotalCount, BinTotalWeight,
    ''' BinFishSpeciesID) with no detail join, so there is no per-boat split as in the mix query.
    ''' Grade min/max weights and FishSpeciesKg are added.
    ''' </summary>
    Friend Shared Function GetDestinationPercentage(ByVal strHaving As String) As DataTable
        'PURPOSE: Load DataTable using a Query

        Dim dtblTemp As DataTable

        ' The GROUP BY lists every selected column plus tblSheets.SheetID, with no aggregate. It
        ' therefore only merges identical rows, while letting the HAVING text in strHaving filter
        ' on grouped columns. Inner joins drop any bin whose destination, sheet, species or
        ' product ID has no match.
        Try
            'Define Query for retrieval of data
            Dim strSQL As String = "SELECT tblBin.BinID, tblBin.BinSheetID, tblProduct.ProductDescription, tblFishSpecies.FishSpeciesName, 
                        tblBin.BinTotalCount, tblBin.BinTotalWeight, tblBin.BoxSerialNo, 
                        tblBin.BinDestinationID, tblDestination.DestinationName, tblBin.BinMix, tblBin.BinDate, tblBin.BinBoatID, 
                        tblFishSpecies.FishSpeciesCommonName, 
                        tblBin.BinGradeMaxWeight, tblBin.BinGradeMinWeight, tblFishSpecies.FishSpeciesKg
                        FROM tblProduct 
                        INNER JOIN (tblFishSpecies 
                        INNER JOIN (tblSheets 
                        INNER JOIN (tblDestination 
                        INNER JOIN tblBin 
                        ON tblDestination.DestinationID = tblBin.BinDestinationID) 
                        ON tblSheets.SheetID = tblBin.BinSheetID)
                        ON tblFishSpecies.FishSpeciesID = tblBin.BinFishSpeciesID) 
                        ON tblProduct.ProductID = tblBin.BinProductID
                        GROUP BY tblBin.BinID, tblBin.BinSheetID, tblProduct.ProductDescription, tblFishSpecies.FishSpeciesName, tblBin.BinTotalCount, 
                        tblBin.BinTotalWeight, tblBin.BoxSerialNo, tblBin.BinDestinationID, tblDestination.DestinationName, 
                        tblBin.BinMix, tblBin.BinDate, tblBin.BinBoatID, tblFishSpecies.FishSpeciesCommonName, 
                        tblBin.BinGradeMaxWeight, tblBin.BinGradeMinWeight, tblFishSpecies.FishSpeciesKg, tblSheets.SheetID " & strHaving

            'Open Connection to the database
            Using conTemp As New SqlClient.SqlConnection(g_strConnectionString)
                ' Uses the same open, fill and dispose sequence as GetDestinationPercentageMix.
                conTemp.Open()

                'Set up command object
                Using cmdTemp As New SqlClient.SqlCommand(strSQL, conTemp)
                    'Execute query
                    Using drTemp As New SqlClient.SqlDataAdapter(cmdTemp)
                        'Load Data into temporary table
                        dtblTemp = New DataTable
                        drTemp.Fill(dtblTemp)
                    End Using
                End Using

                'Close the database connection
                conTemp.Close()
            End Using

            ' This line is reached only after Fill succeeds.
            Return dtblTemp

        Catch ex As Exception
            Throw New ApplicationException("clsDbtblDestination.GetDestinationPercentage: Error " & _
                                                       "retrieving data from table ""tblDestination"": " & ex.Message, ex)

        End Try


    End Function

    ''' <summary>
    ''' Columns are aliased to ID, Destination, Local, Stock and WeightResolution, so callers must
    ''' read those names, not the tblDestination names. There is no WHERE or ORDER BY, so every
    ''' destination is returned in whatever order the server produces.
    ''' </summary>
    Friend Shared Function GetDestinationList() As DataTable
        'PURPOSE: Load DataTable using a Query

        Dim dtblTemp As DataTable

        Try
            'Define Query for retrieval of data
            Dim strSQL As String = "SELECT DestinationID AS ID, DestinationName AS Destination, DestinationLocal AS Local, DestinationStock AS Stock, DestinationWeightResolution AS WeightResolution
                    FROM tblDestination;"

            'Open Connection to the database
            Using conTemp As New SqlClient.SqlConnection(g_strConnectionString)
                conTemp.Open()

                'Set up command object
                Using cmdTemp As New SqlClient.SqlCommand(strSQL, conTemp)
                    'Execute query
                    Using drTemp As New SqlClient.SqlDataAdapter(cmdTemp)
                        'Load Data into temporary table
                        dtblTemp = New DataTable
                        ' With no destinations the table still comes back, with zero rows.
                        drTemp.Fill(dtblTemp)
                    End Using
                End Using

                'Close the database connection
                conTemp.Close()
            End Using

            Return dtblTemp

        Catch ex As Exception
            Throw New ApplicationException("clsDbtblDestination.GetDestinationList: Error " & _
                                                       "retrieving data from table ""tblDestination"": " & ex.Message, ex)

        End Try


    End Function

    Friend Shared Function GetBinListing(ByVal intBinSheetID As Integer) As DataTable
        'PURPOSE: Load DataTable using a Query

        Dim dtblTemp As DataTable

        Try
            'Define Query for retrieval of data
            Dim strSQL As String = "SELECT tblBin.BinID, tblBin.BinSheetID, tblBin.BinDate, tblBin.BinTime, tblBin.BinDestinationID, 
                        tblBin.BinBoatID, tblBin.BinFishSpeciesID, tblBin.BinProductID, tblBin.BinTotalWeight, 
                        tblBin.BinTotalCount, tblBin.BinTemperature, tblBin.BinAccurateWeight, tblBin.BinMix, 
                        tblBin.BoxSerialNo, tblDestination.DestinationStock, tblBin.BinSplit, tblBin.BinGradeMaxWeight, 
                        tblBin.BinGradeMinWeight, tblBin.BinPalletID, tblBin.BinGraderBay, tblBin.BinPalletIDPart, 
                        tblBin.BinNote, tblBin.BinNewWeight, tblBin.BinMark
                        FROM tblDestination 
                        INNER JOIN tblBin ON tblDestination.DestinationID = tblBin.BinDestinationID
                        WHERE BinSheetID = @SheetID
                        ORDER BY tblBin.BinID;"

            'Open Connection to the database
            Using conTemp As New SqlClient.SqlConnection(g_strConnectionString)
                ' The parameter is added after opening; it must be in place before the adapter
                ' executes the command in Fill.
                conTemp.Open()

                'Set up command object
                Using cmdTemp As New SqlClient.SqlCommand(strSQL, conTemp)
                    'Create parameter for SheetID
                    cmdTemp.Parameters.Add(New SqlClient.SqlParameter("@SheetID", intBinSheetID))
                    'Execute query
                    Using drTemp As New SqlClient.SqlDataAdapter(cmdTemp)
                        'Load Data into temporary table
                        dtblTemp = New DataTable
                        ' The table is named before Fill so the returned table carries "tblBin" as
                        ' its TableName; none of the other methods here set a name.
                        dtblTemp.TableName = "tblBin"
                        drTemp.Fill(dtblTemp)
                    End Using
                End Using

                'Close the database connection
                conTemp.Close()
            End Using

            Return dtblTemp

        Catch ex As Exception
            Throw New ApplicationException("clsDbtblDestination.GetBinListing: Error " & _
                                                       "retrieving data from table ""tblDestination"": " & ex.Message, ex)

        End Try


    End Function

    Friend Shared Function GetTotalSheetWeightNonStock(ByVal intBinSheetID As Integer) As DataTable
        'PURPOSE: Load DataTable using a Query

        Dim dtblTemp As DataTable

        Try
            'Define Query for retrieval of data
            Dim strSQL As String = "SELECT Sum(tblBin.BinTotalWeight) AS SumOfBinTotalWeight, Count(tblBin.BinID) AS CountOfBinID
                        FROM tblDestination 
                        INNER JOIN tblBin ON tblDestination.DestinationID = tblBin.BinDestinationID
                        WHERE (((tblDestination.DestinationStock)=0))
                        GROUP BY tblBin.BinSheetID
                        HAVING (((tblBin.BinSheetID)=@SheetID));"

            'Open Connection to the database
            Using conTemp As New SqlClient.SqlConnection(g_strConnectionString)
                ' Uses the same connection handling as the other queries; the sheet ID is bound as
                ' @SheetID below.
                conTemp.Open()

                'Set up command object
                Using cmdTemp As New SqlClient.SqlCommand(strSQL, conTemp)
                    'Create parameter for SheetID
                    cmdTemp.Parameters.Add(New SqlClient.SqlParameter("@SheetID", intBinSheetID))
                    'Execute query
                    Using drTemp As New SqlClient.SqlDataAdapter(cmdTemp)
                        'Load Data into temporary table
                        dtblTemp = New DataTable
                        drTemp.Fill(dtblTemp)
                    End Using
                End Using

                'Close the database connection
                conTemp.Close()
            End Using

            Return dtblTemp

        Catch ex As Exception
            Throw New ApplicationException("clsDbtblDestination.GetTotalSheetWeightNonStock: Error " & _
                                                       "retrieving data from table ""tblDestination"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Identical to the non-stock total except the filter is DestinationStock = 1. Example: a sheet
    ''' with 10 kg and 20 kg bins at stock destinations and a 5 kg bin at a non-stock one gives 30/2
    ''' here and 5/1 from GetTotalSheetWeightNonStock. A NULL DestinationStock matches neither 0 nor
    ''' 1.
    ''' </summary>
    Friend Shared Function GetTotalSheetWeightStock(ByVal intBinSheetID As Integer) As DataTable
        'PURPOSE: Load DataTable using a Query

        Dim dtblTemp As DataTable

        Try
            'Define Query for retrieval of data
            Dim strSQL As String = "SELECT Sum(tblBin.BinTotalWeight) AS SumOfBinTotalWeight, Count(tblBin.BinID) AS CountOfBinID
                        FROM tblDestination INNER JOIN tblBin ON tblDestination.DestinationID = tblBin.BinDestinationID
                        WHERE (((tblDestination.DestinationStock)=1))
                        GROUP BY tblBin.BinSheetID
                        HAVING (((tblBin.BinSheetID)=@SheetID));"

            'Open Connection to the database
            Using conTemp As New SqlClient.SqlConnection(g_strConnectionString)
                conTemp.Open()

                'Set up command object
                Using cmdTemp As New SqlClient.SqlCommand(strSQL, conTemp)
                    'Create parameter for SheetID
                    cmdTemp.Parameters.Add(New SqlClient.SqlParameter("@SheetID", intBinSheetID))
                    'Execute query
                    Using drTemp As New SqlClient.SqlDataAdapter(cmdTemp)
                        'Load Data into temporary table
                        dtblTemp = New DataTable
                        ' If the sheet has no stock bins, the table is empty rather than holding a
                        ' zero row.
                        drTemp.Fill(dtblTemp)
                    End Using
                End Using

                'Close the database connection
                conTemp.Close()
            End Using

            Return dtblTemp

        Catch ex As Exception
            Throw New ApplicationException("clsDbtblDestination.GetTotalSheetWeightStock: Error " & _
                                                       "retrieving data from table ""tblDestination"": " & ex.Message, ex)

        End Try


    End Function

    ''' <summary>
    ''' There is no stock filter, so this counts every bin on the sheet that has a matching
    ''' destination. With the example above it gives 35/3. It equals the stock and non-stock results
    ''' added together only when no matched destination has a NULL DestinationStock.
    ''' </summary>
    Friend Shared Function GetTotalSheetWeightAll(ByVal intBinSheetID As Integer) As DataTable
        'PURPOSE: Load DataTable using a Query

        Dim dtblTemp As DataTable

        Try
            'Define Query for retrieval of data
            Dim strSQL As String = "SELECT Sum(tblBin.BinTotalWeight) AS SumOfBinTotalWeight, Count(tblBin.BinID) AS CountOfBinID
                        FROM tblDestination INNER JOIN tblBin ON tblDestination.DestinationID = tblBin.BinDestinationID
                        GROUP BY tblBin.BinSheetID
                        HAVING (((tblBin.BinSheetID)=@SheetID));"

            'Open Connection to the database
            Using conTemp As New SqlClient.SqlConnection(g_strConnectionString)
                conTemp.Open()

                'Set up command object
                Using cmdTemp As New SqlClient.SqlCommand(strSQL, conTemp)
                    'Create parameter for SheetID
                    cmdTemp.Parameters.Add(New SqlClient.SqlParameter("@SheetID", intBinSheetID))
                    'Execute query
                    Using drTemp As New SqlClient.SqlDataAdapter(cmdTemp)
                        'Load Data into temporary table
                        dtblTemp = New DataTable
                        drTemp.Fill(dtblTemp)
                    End Using
                End Using

                'Close the database connection
                conTemp.Close()
            End Using

            Return dtblTemp

        Catch ex As Exception
            Throw New ApplicationException("clsDbtblDestination.GetTotalSheetWeightAll: Error " & _
                                                       "retrieving data from table ""tblDestination"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Returns DestinationID, DestinationName and DestinationLocal for all destinations, under
    ''' their table names, unaliased and unordered.
    ''' </summary>
    Friend Shared Function GetComboBoxList() As DataTable
        'PURPOSE: Load DataTable using a Query

        Dim dtblTemp As DataTable

        Try
            'Define Query for retrieval of data
            Dim strSQL As String = "SELECT [DestinationID], [DestinationName], [DestinationLocal] FROM [tblDestination]"

            'Open Connection to the database
            Using conTemp As New SqlClient.SqlConnection(g_strConnectionString)
                conTemp.Open()

                'Set up command object
                Using cmdTemp As New SqlClient.SqlCommand(strSQL, conTemp)
                    'Execute query
                    Using drTemp As New SqlClient.SqlDataAdapter(cmdTemp)
                        'Load Data into temporary table
                        dtblTemp = New DataTable
                        drTemp.Fill(dtblTemp)
                    End Using
                End Using

                'Close the database connection
                conTemp.Close()
            End Using

            Return dtblTemp

        Catch ex As Exception
            Throw New ApplicationException("clsDbtblDestination.GetComboBoxList: Error " & _
                                                       "retrieving data from table ""tblDestination"": " & ex.Message, ex)

        End Try


    End Function

    ''' <summary>
    ''' Returns only ID and name for every destination, with no ordering.
    ''' </summary>
    Friend Shared Function GetDestinationCombo() As DataTable
        'PURPOSE: Load DataTable using a Query

        Dim dtblTemp As DataTable

        Try
            'Define Query for retrieval of data
            Dim strSQL As String = "SELECT tblDestination.DestinationID, tblDestination.DestinationName
                        FROM tblDestination;"

            'Open Connection to the database
            Using conTemp As New SqlClient.SqlConnection(g_strConnectionString)
                conTemp.Open()

                'Set up command object
                Using cmdTemp As New SqlClient.SqlCommand(strSQL, conTemp)
                    'Execute query
                    Using drTemp As New SqlClient.SqlDataAdapter(cmdTemp)
                        'Load Data into temporary table
                        dtblTemp = New DataTable
                        drTemp.Fill(dtblTemp)
                    End Using
                End Using

                'Close the database connection
                conTemp.Close()
            End Using

            Return dtblTemp

        Catch ex As Exception
            Throw New ApplicationException("clsDbtblDestination.GetComboBoxList: Error " & _
                                                       "retrieving data from table ""tblDestination"": " & ex.Message, ex)

        End Try


    End Function

#End Region

End Class
