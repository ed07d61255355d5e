Imports System.Data.SqlClient
Partial Friend NotInheritable Class clsDbtblPallets

    ''' <summary>
    ''' Returns every tblPallets row whose PalletStatus is 1, 2 or 4, with no joins, so pallets
    ''' whose destination or product IDs match no lookup row are still included. Each query method
    ''' in this class opens its own connection, fills a new DataTable through a SqlDataAdapter and
    ''' disposes everything before returning, so the caller owns a disconnected table.
    ''' </summary>
    Friend Shared Function GetPalletSummarised2() As DataTable
        Dim dt As DataTable
        Try
            Dim strSQL As String = "SELECT tblPallets.PalletID, tblPallets.PalletDate, tblPallets.PalletTime, " & vbCrLf &
                "                        tblPallets.PalletDestinationID, tblPallets.PalletFishSpeciesID, " & vbCrLf &
                "                        tblPallets.PalletFishSpecies, tblPallets.PalletProductID, tblPallets.PalletMinWeight, " & vbCrLf &
                "                        tblPallets.PalletMaxWeight, tblPallets.PalletFinished, tblPallets.PalletStatus, " & vbCrLf &
                "                        tblPallets.PalletSelect" & vbCrLf &
                "                        FROM tblPallets" & vbCrLf &
                "                        WHERE (((tblPallets.PalletStatus)=1 Or (tblPallets.PalletStatus)=2 Or (tblPallets.PalletStatus)=4));"
            ' The connection is created and disposed per call; the Using blocks release the
            ' command, adapter and connection even when Fill throws.
            Using cn As New SqlConnection(g_strConnectionString)
                cn.Open()
                Using cmd As New SqlCommand(strSQL, cn)
                    Using da As New SqlDataAdapter(cmd)
                        dt = New DataTable()
                        ' Fill creates the table's columns from the result set, so the column
                        ' names match the aliases in the SELECT list above.
                        da.Fill(dt)
                    End Using
                End Using
                cn.Close()
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPallets.GetPalletSummarised2: Error retrieving data from table ""tblPallets"": " & ex.Message, ex)
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' strWhere is appended as-is after the last JOIN's ON clause with a single space, so it must
    ''' either be empty or start with its own WHERE keyword, for example "WHERE
    ''' tblPallets.PalletStatus = 1". An empty string returns every pallet that has both a matching
    ''' destination and a matching product.
    ''' </summary>
    Friend Shared Function GetPalletStockOnHand(ByVal strWhere As String) As DataTable
        Dim dt As DataTable
        Try
            ' The INNER JOINs drop any pallet whose PalletDestinationID or PalletProductID has no
            ' row in tblDestination or tblProduct, so the result can be smaller than the pallet
            ' table even with no filter.
            Dim strSQL As String = "SELECT tblPallets.PalletID, tblPallets.PalletDate, tblPallets.PalletTime, tblPallets.PalletDestinationID, tblDestination.DestinationName," & vbCrLf &
                "                        tblPallets.PalletFishSpeciesID, tblPallets.PalletFishSpecies, tblPallets.PalletProductID, tblProduct.ProductDescription," & vbCrLf &
                "                        tblPallets.PalletMinWeight, tblPallets.PalletMaxWeight, tblPallets.PalletFinished, " & vbCrLf &
                "                        tblPallets.PalletStatus, tblPallets.PalletSelect, PalletFishSpecies" & vbCrLf &
                "                        FROM tblPallets" & vbCrLf &
                "                        INNER JOIN tblDestination ON tblDestination.DestinationID = tblPallets.PalletDestinationID" & vbCrLf &
                "                        INNER JOIN tblProduct ON tblProduct.ProductID = tblPallets.PalletProductID " & strWhere & ";"
            Using cn As New SqlConnection(g_strConnectionString)
                cn.Open()
                Using cmd As New SqlCommand(strSQL, cn)
                    Using da As New SqlDataAdapter(cmd)
                        dt = New DataTable()
                        da.Fill(dt)
                    End Using
                End Using
                cn.Close()
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPallets.GetPalletStockOnHand: Error retrieving data from table ""tblPallets"": " & ex.Message, ex)
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Looks up one pallet by ID and returns its product description and weight range; the table is
    ''' empty when the ID is absent or the pallet's product has no tblProduct row.
    ''' </summary>
    Friend Shared Function GetPalletSelected(ByVal lngPalletID As Long) As DataTable
        Dim dt As DataTable
        Try
            Dim strSQL As String = "SELECT tblPallets.PalletID, tblProduct.ProductDescription, tblPallets.PalletMinWeight, " & vbCrLf &
                "                        tblPallets.PalletMaxWeight" & vbCrLf &
                "                        FROM tblProduct INNER JOIN tblPallets ON tblProduct.ProductID = tblPallets.PalletProductID" & vbCrLf &
                "                        WHERE (((tblPallets.PalletID)=@PalletID));"
            Using cn As New SqlConnection(g_strConnectionString)
                cn.Open()
                Using cmd As New SqlCommand(strSQL, cn)
                    ' CObj boxes the Long so the call binds to the SqlParameter(name, value)
                    ' overload, and the parameter type is inferred from the boxed Int64 rather
                    ' than being set explicitly.
                    cmd.Parameters.Add(New SqlParameter("@PalletID", CObj(lngPalletID)))
                    Using da As New SqlDataAdapter(cmd)
                        dt = New DataTable()
                        da.Fill(dt)
                    End Using
                End Using
                cn.Close()
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPallets.GetPalletSelected: Error retrieving data from table ""tblPallets"": " & ex.Message, ex)
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Lists pallets with PalletStatus 1, excluding the row with PalletID 0, and joins three lookup
    ''' tables to add the destination name, product description and status description. A pallet is
    ''' left out if its destination, product or status has no matching lookup row.
    ''' </summary>
    Friend Shared Function GetPalletsListing() As DataTable
        Dim dt As DataTable
        Try
            Dim strSQL As String = "SELECT tblPallets.PalletID, tblPallets.PalletDestinationID, tblPallets.PalletFishSpeciesID, tblPallets.PalletFishSpecies, " & vbCrLf &
                "                        tblPallets.PalletProductID, tblPallets.PalletMinWeight, tblPallets.PalletMaxWeight, tblPallets.PalletDate, " & vbCrLf &
                "                        tblPallets.PalletTime, tblPallets.PalletFinished, tblPallets.PalletStatus, tblPallets.PalletSelect, " & vbCrLf &
                "                        tblPallets.SSMA_TimeStamp, tblDestination.DestinationName, tblProduct.ProductDescription, " & vbCrLf &
                "                        tblPalletStatus.PalletstatusDescription" & vbCrLf &
                "                        FROM tblPallets " & vbCrLf &
                "                        INNER JOIN tblDestination ON tblPallets.PalletDestinationID = tblDestination.DestinationID " & vbCrLf &
                "                        INNER JOIN tblPalletStatus ON tblPallets.PalletStatus = tblPalletStatus.PalletStatus " & vbCrLf &
                "                        INNER JOIN tblProduct ON tblPallets.PalletProductID = tblProduct.ProductID" & vbCrLf &
                "                        WHERE tblPallets.PalletStatus = 1 AND tblPallets.PalletID <> 0"
            Using cn As New SqlConnection(g_strConnectionString)
                cn.Open()
                Using cmd As New SqlCommand(strSQL, cn)
                    Using da As New SqlDataAdapter(cmd)
                        dt = New DataTable()
                        da.Fill(dt)
                    End Using
                End Using
                cn.Close()
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPallets.GetPalletListing: Error retrieving data from table ""tblPallets"": " & ex.Message, ex)
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Returns at most one row for the given PalletID, joined to destination, fish species and
    ''' product, so a pallet whose species ID has no tblFishSpecies row yields an empty table.
    ''' Callers should check Rows.Count before reading the first row.
    ''' </summary>
    Friend Shared Function GetPallet(ByVal lngPalletID As Long) As DataTable
        Dim dt As DataTable
        Try
            ' TOP (1) caps the result at a single row even if the joins produce more than one
            ' match.
            Dim strSQL As String = "SELECT TOP (1) tblPallets.PalletID, tblPallets.PalletDestinationID, tblPallets.PalletFishSpeciesID, tblPallets.PalletFishSpecies, " & vbCrLf &
                "                        tblPallets.PalletProductID, tblPallets.PalletMinWeight, tblPallets.PalletMaxWeight, tblPallets.PalletDate, " & vbCrLf &
                "                        tblPallets.PalletTime, tblPallets.PalletFinished, tblPallets.PalletStatus, tblPallets.PalletSelect, " & vbCrLf &
                "                        tblPallets.SSMA_TimeStamp, tblDestination.DestinationName, tblFishSpecies.FishSpeciesCommonName, " & vbCrLf &
                "                        tblProduct.ProductDescription" & vbCrLf &
                "                        FROM tblPallets " & vbCrLf &
                "                        INNER JOIN tblDestination ON tblPallets.PalletDestinationID = tblDestination.DestinationID " & vbCrLf &
                "                        INNER JOIN tblFishSpecies ON tblPallets.PalletFishSpeciesID = tblFishSpecies.FishSpeciesID " & vbCrLf &
                "                        INNER JOIN tblProduct ON tblPallets.PalletProductID = tblProduct.ProductID" & vbCrLf &
                "                        WHERE (tblPallets.PalletID = @PalletID)"
            Using cn As New SqlConnection(g_strConnectionString)
                cn.Open()
                Using cmd As New SqlCommand(strSQL, cn)
                    ' The parameter is typed from the boxed Long, in the same way as in
                    ' GetPalletSelected.
                    cmd.Parameters.Add(New SqlParameter("@PalletID", CObj(lngPalletID)))
                    Using da As New SqlDataAdapter(cmd)
                        dt = New DataTable()
                        da.Fill(dt)
                    End Using
                End Using
                cn.Close()
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPallets.GetPallet: Error retrieving data from table ""tblPallets"": " & ex.Message, ex)
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Returns bin-level rows, with boat, destination, species, product and pallet details, for
    ''' bins whose BinMark is 1 and which also match strWhere. strWhere is wrapped in parentheses
    ''' and ANDed, so it must be a complete boolean expression such as "tblPallets.PalletSelect =
    ''' 1"; an empty string produces "AND ()", which does not parse and surfaces as the
    ''' ApplicationException below.
    ''' </summary>
    Friend Shared Function GetStockSummarisedPallet(ByVal strWhere As String) As DataTable
        Dim dt As DataTable
        Try
            Dim strSQL As String = "SELECT tblBin.BinID, tblBin.BoxSerialNo, tblBin.BinDate, tblBin.BinDestinationID, tblDestination.DestinationName, " & vbCrLf &
                "                        tblDestination.DestinationLocal, tblBin.BinBoatID, tblBoat.BoatName, tblBin.BinFishSpeciesID, tblFishSpecies.FishSpeciesCommonName, " & vbCrLf &
                "                        tblFishSpecies.FishSpeciesName, tblBin.BinProductID, tblProduct.ProductDescription, tblProduct.ProductFrozen, " & vbCrLf &
                "                        tblBin.BinTotalWeight, tblBin.BinTotalCount, tblBin.BinTemperature, tblBin.BinAccurateWeight, tblBin.BinMix, " & vbCrLf &
                "                        tblBin.BinSplit, tblDestination.DestinationStock, tblBin.BinGradeMaxWeight, tblBin.BinGradeMinWeight, " & vbCrLf &
                "                        tblFishSpecies.FishSpeciesKg, tblBin.BinMark, tblBin.BinPalletID, tblPallets.PalletSelect" & vbCrLf &
                "                        FROM tblProduct " & vbCrLf &
                "                        INNER JOIN (tblFishSpecies " & vbCrLf &
                "                        INNER JOIN (tblDestination " & vbCrLf &
                "                        INNER JOIN ((tblBoat " & vbCrLf &
                "                        INNER JOIN tblBin ON tblBoat.BoatID = tblBin.BinBoatID) " & vbCrLf &
                "                        INNER JOIN tblPallets ON tblBin.BinPalletID = tblPallets.PalletID) " & vbCrLf &
                "                        ON tblDestination.DestinationID = tblBin.BinDestinationID) " & vbCrLf &
                "                        ON tblFishSpecies.FishSpeciesID = tblBin.BinFishSpeciesID) " & vbCrLf &
                "                        ON tblProduct.ProductID = tblBin.BinProductID" & vbCrLf &
                "                        WHERE ( ((tblBin.BinMark)=1) AND (" & strWhere & "))"
            Using cn As New SqlConnection(g_strConnectionString)
                cn.Open()
                Using cmd As New SqlCommand(strSQL, cn)
                    Using da As New SqlDataAdapter(cmd)
                        dt = New DataTable()
                        da.Fill(dt)
                    End Using
                End Using
                cn.Close()
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPallets.GetStockSummarisedPallet: Error retrieving data from table ""tblPallets"": " & ex.Message, ex)
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Uses the same column list and joins as GetStockSummarisedPallet but adds DestinationStock =
    ''' 1, so it returns a subset of what that method returns for the same strWhere. For example, a
    ''' marked bin whose destination has DestinationStock 0 appears there but not here.
    ''' </summary>
    Friend Shared Function GetStockPallet(ByVal strWhere As String) As DataTable
        Dim dt As DataTable
        Try
            Dim strSQL As String = "SELECT tblBin.BinID, tblBin.BoxSerialNo, tblBin.BinDate, tblBin.BinDestinationID, tblDestination.DestinationName, " & vbCrLf &
                "                        tblDestination.DestinationLocal, tblBin.BinBoatID, tblBoat.BoatName, tblBin.BinFishSpeciesID, tblFishSpecies.FishSpeciesCommonName, " & vbCrLf &
                "                        tblFishSpecies.FishSpeciesName, tblBin.BinProductID, tblProduct.ProductDescription, tblProduct.ProductFrozen, " & vbCrLf &
                "                        tblBin.BinTotalWeight, tblBin.BinTotalCount, tblBin.BinTemperature, tblBin.BinAccurateWeight, tblBin.BinMix, " & vbCrLf &
                "                        tblBin.BinSplit, tblDestination.DestinationStock, tblBin.BinGradeMaxWeight, tblBin.BinGradeMinWeight, " & vbCrLf &
                "                        tblFishSpecies.FishSpeciesKg, tblBin.BinMark, tblBin.BinPalletID, tblPallets.PalletSelect" & vbCrLf &
                "                        FROM tblProduct " & vbCrLf &
                "                        INNER JOIN (tblFishSpecies " & vbCrLf &
                "                        INNER JOIN (tblDestination " & vbCrLf &
                "                        INNER JOIN ((tblBoat " & vbCrLf &
                "                        INNER JOIN tblBin ON tblBoat.BoatID = tblBin.BinBoatID) " & vbCrLf &
                "                        INNER JOIN tblPallets ON tblBin.BinPalletID = tblPallets.PalletID) " & vbCrLf &
                "                        ON tblDestination.DestinationID = tblBin.BinDestinationID) " & vbCrLf &
                "                        ON tblFishSpecies.FishSpeciesID = tblBin.BinFishSpeciesID) " & vbCrLf &
                "                        ON tblProduct.ProductID = tblBin.BinProductID" & vbCrLf &
                "                        WHERE ( ((tblDestination.DestinationStock)=1) AND ((tblBin.BinMark)=1) AND (" & strWhere & "))"
            Using cn As New SqlConnection(g_strConnectionString)
                cn.Open()
                Using cmd As New SqlCommand(strSQL, cn)
                    Using da As New SqlDataAdapter(cmd)
                        dt = New DataTable()
                        da.Fill(dt)
                    End Using
                End Using
                cn.Close()
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPallets.GetStockPallet: Error retrieving data from table ""tblPallets"": " & ex.Message, ex)
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Yields one row per distinct species ID, common name and scientific name among bins sitting
    ''' on pallets whose PalletSelect is 1. Because PalletSelect is a grouping column, the HAVING
    ''' filter works like a WHERE, and the groups with PalletSelect 0 are discarded.
    ''' </summary>
    Friend Shared Function GetStockSummarisedPalletSubform() As DataTable
        Dim dt As DataTable
        Try
            Dim strSQL As String = "SELECT tblBin.BinFishSpeciesID, tblFishSpecies.FishSpeciesCommonName, tblFishSpecies.FishSpeciesName" & vbCrLf &
                "                        FROM tblFishSpecies " & vbCrLf &
                "                        INNER JOIN (tblBin " & vbCrLf &
                "                        INNER JOIN tblPallets " & vbCrLf &
                "                        ON tblBin.BinPalletID = tblPallets.PalletID) " & vbCrLf &
                "                        ON tblFishSpecies.FishSpeciesID = tblBin.BinFishSpeciesID" & vbCrLf &
                "                        GROUP BY tblBin.BinFishSpeciesID, tblFishSpecies.FishSpeciesCommonName, " & vbCrLf &
                "                        tblFishSpecies.FishSpeciesName, tblPallets.PalletSelect" & vbCrLf &
                "                        HAVING (((tblPallets.PalletSelect)=1));"
            Using cn As New SqlConnection(g_strConnectionString)
                cn.Open()
                Using cmd As New SqlCommand(strSQL, cn)
                    Using da As New SqlDataAdapter(cmd)
                        dt = New DataTable()
                        da.Fill(dt)
                    End Using
                End Using
                cn.Close()
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPallets.GetStockSummarisedPalletSubform: Error retrieving data from table ""tblPallets"": " & ex.Message, ex)
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Returns bins not yet assigned to a pallet, meaning BinPalletID is 0 or Null, ordered by
    ''' species and then by total count. strFilters is appended directly after the parenthesised
    ''' base condition, so it must be empty or begin with a connector, for example " AND
    ''' tblBin.BinFishSpeciesID = 3", which keeps only unassigned bins of species 3.
    ''' </summary>
    Friend Shared Function GetPalletBins(ByVal strFilters As String) As DataTable
        Dim dt As DataTable
        Try
            Dim strSQL As String = "SELECT tblBin.BoxSerialNo, tblBin.BinSheetID, tblBin.BinDate, " & vbCrLf &
                "                                    tblBin.BinTime, tblBin.BinDestinationID, tblBin.BinBoatID, tblBin.BinFishSpeciesID, tblBin.BinProductID, " & vbCrLf &
                "                                    tblBin.BinTotalWeight, tblBin.BinTotalCount, tblBin.BinTemperature, tblBin.BinAccurateWeight, tblBin.BinMix, " & vbCrLf &
                "                                    tblBin.BinSplit, tblBin.BinGradeMaxWeight, tblBin.BinGradeMinWeight, tblBin.BinPalletID, tblBin.BinMark " & vbCrLf &
                "                                    FROM tblBin WHERE (((tblBin.BinPalletID)=0 Or (tblBin.BinPalletID) Is Null)) " & strFilters & " ORDER BY tblBin.BinFishSpeciesID, tblBin.BinTotalCount;"
            Using cn As New SqlConnection(g_strConnectionString)
                cn.Open()
                Using cmd As New SqlCommand(strSQL, cn)
                    Using da As New SqlDataAdapter(cmd)
                        dt = New DataTable()
                        da.Fill(dt)
                    End Using
                End Using
                cn.Close()
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPallets.GetPalletBins: Error retrieving data from table ""tblPallets"": " & ex.Message, ex)
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Writes every editable pallet column from drRow back to the row with the same PalletID. drRow
    ''' must contain all twelve named columns, or the indexer throws and the error is wrapped below.
    ''' SSMA_TimeStamp is neither sent nor checked, so the update does not detect concurrent
    ''' changes.
    ''' </summary>
    Friend Shared Sub Update(ByVal drRow As DataRow)
        Try
            Dim strSQL As String = "UPDATE [tblPallets] SET [PalletDestinationID] = @PalletDestinationID, [PalletFishSpeciesID] = @PalletFishSpeciesID, [PalletFishSpecies] = @PalletFishSpecies, [PalletProductID] = @PalletProductID, [PalletMinWeight] = @PalletMinWeight, [PalletMaxWeight] = @PalletMaxWeight, [PalletDate] = @PalletDate, [PalletTime] = @PalletTime, [PalletFinished] = @PalletFinished, [PalletStatus] = @PalletStatus, [PalletSelect] = @PalletSelect WHERE [PalletID] = @PalletID"
            Using cn As New SqlConnection(g_strConnectionString)
                cn.Open()
                Using cmd As New SqlCommand(strSQL, cn)
                    ' Each parameter is given an explicit SqlDbType so the value from the DataRow
                    ' is converted to the column's server type. A DBNull in the row is sent as SQL
                    ' NULL.
                    cmd.Parameters.Add("@PalletID", SqlDbType.Int).Value = drRow("PalletID")
                    cmd.Parameters.Add("@PalletDestinationID", SqlDbType.Int).Value = drRow("PalletDestinationID")
                    cmd.Parameters.Add("@PalletFishSpeciesID", SqlDbType.Int).Value = drRow("PalletFishSpeciesID")
                    cmd.Parameters.Add("@PalletFishSpecies", SqlDbType.NVarChar).Value = drRow("PalletFishSpecies")
                    cmd.Parameters.Add("@PalletProductID", SqlDbType.Int).Value = drRow("PalletProductID")
                    ' Real maps to a single-precision float, so weights are stored with about
                    ' seven significant digits.
                    cmd.Parameters.Add("@PalletMinWeight", SqlDbType.Real).Value = drRow("PalletMinWeight")
                    cmd.Parameters.Add("@PalletMaxWeight", SqlDbType.Real).Value = drRow("PalletMaxWeight")
                    ' PalletDate and PalletTime are both sent as DateTime2, carrying full
                    ' date-time values even though they are separate columns.
                    cmd.Parameters.Add("@PalletDate", SqlDbType.DateTime2).Value = drRow("PalletDate")
                    cmd.Parameters.Add("@PalletTime", SqlDbType.DateTime2).Value = drRow("PalletTime")
                    cmd.Parameters.Add("@PalletFinished", SqlDbType.Bit).Value = drRow("PalletFinished")
                    cmd.Parameters.Add("@PalletStatus", SqlDbType.Int).Value = drRow("PalletStatus")
                    cmd.Parameters.Add("@PalletSelect", SqlDbType.Bit).Value = drRow("PalletSelect")
                    ' The affected-row count is discarded; if no pallet has this PalletID, nothing
                    ' changes and no exception is raised.
                    cmd.ExecuteNonQuery()
                End Using
                cn.Close()
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPallets.Update: Error updating record in table ""tblPallets"": " & ex.Message, ex)
        End Try
    End Sub

    Partial Friend Class clsDttblPallets
        Inherits Global.System.Data.TypedTableBase(Of clsDrtblPallets)

        ''' <summary>
        ''' The parameterless constructor names the table tblPallets and runs InitClass between
        ''' BeginInit and EndInit, so that initialization is applied as a single batch.
        ''' </summary>
        Public Sub New()
            Me.TableName = "tblPallets"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Copies table-level settings from an existing DataTable without copying its columns or
        ''' rows. CaseSensitive, Locale and Namespace are set only when they differ from the owning
        ''' DataSet's values, so that otherwise they stay inherited from whichever DataSet this
        ''' table joins. The comparisons dereference table.DataSet, so the source table must belong
        ''' to a DataSet.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)
            Me.TableName = table.TableName
            If table.CaseSensitive <> table.DataSet.CaseSensitive Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared by their string names, so two CultureInfo instances with the
            ' same name count as equal and Locale is left unset.
            If table.Locale.ToString <> table.DataSet.Locale.ToString Then
                Me.Locale = table.Locale
            End If
            If table.Namespace <> table.DataSet.Namespace Then
                Me.Namespace = table.Namespace
            End If
            ' Prefix and MinimumCapacity are copied unconditionally because they are not inherited
            ' from a DataSet.
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub

        ''' <summary>
        ''' Used during deserialization: the base constructor restores the schema and data from
        ''' info, and InitVars then runs on the restored table.
        ''' </summary>
        Protected Sub New(ByVal info As Runtime.Serialization.SerializationInfo, ByVal context As Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        ''' <summary>
        ''' Each column property returns its cached field, which is Nothing until it has been
        ''' assigned. This lets callers reach a column without a name lookup in Columns.
        ''' </summary>
        Public ReadOnly Property PalletIDColumn() As DataColumn
            Get
                Return Me.m_dcPalletID
            End Get
        End Property

        Public ReadOnly Property PalletDestinationIDColumn() As DataColumn
            Get
                Return Me.m_dcPalletDestinationID
            End Get
        End Property

        Public ReadOnly Property PalletFishSpeciesIDColumn() As DataColumn
            Get
                Return Me.m_dcPalletFishSpeciesID
            End Get
        End Property

        Public ReadOnly Property PalletFishSpeciesColumn() As DataColumn
            Get
                Return Me.m_dcPalletFishSpecies
            End Get
        End Property

        Public ReadOnly Property PalletProductIDColumn() As DataColumn
            Get
                Return Me.m_dcPalletProductID
            End Get
        End Property

        Public ReadOnly Property PalletMinWeightColumn() As DataColumn
            Get
                Return Me.m_dcPalletMinWeight
            End Get
        End Property

        Public ReadOnly Property PalletMaxWeightColumn() As DataColumn
            Get
                Return Me.m_dcPalletMaxWeight
            End Get
        End Property

        Public ReadOnly Property PalletDateColumn() As DataColumn
            Get
                Return Me.m_dcPalletDate
            End Get
        End Property

        Public ReadOnly Property PalletTimeColumn() As DataColumn
            Get
                Return Me.m_dcPalletTime
            End Get
        End Property

        Public ReadOnly Property PalletFinishedColumn() As DataColumn
            Get
                Return Me.m_dcPalletFinished
            End Get
        End Property

        Public ReadOnly Property PalletStatusColumn() As DataColumn
            Get
                Return Me.m_dcPalletStatus
            End Get
        End Property

        Public ReadOnly Property PalletSelectColumn() As DataColumn
            Get
                Return Me.m_dcPalletSelect
            End Get
        End Property

        Public ReadOnly Property SSMA_TimeStampColumn() As DataColumn
            Get
                Return Me.m_dcSSMA_TimeStamp
            End Get
        End Property

        ''' <summary>
        ''' Counts the rows in Rows, including rows marked Deleted that have not yet been accepted.
        ''' </summary>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Casts the row at the given position to the typed row class; an out-of-range index throws
        ''' from Rows, and a row of any other class throws InvalidCastException.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As clsDrtblPallets
            Get
                Return CType(Me.Rows(index), clsDrtblPallets)
            End Get
        End Property

        ''' <summary>
        ''' The three row events share one handler delegate type; listeners attach through Handles
        ''' or AddHandler, and each event fires only when something in this class raises it.
        ''' </summary>
        Public Event tblPalletsRowChanging As tblPalletsRowChangeEventHandler

        Public Event tblPalletsRowChanged As tblPalletsRowChangeEventHandler

        Public Event tblPalletsRowDeleting As tblPalletsRowChangeEventHandler

    End Class

End Class
