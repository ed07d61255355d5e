' Reads and writes the SQL Server table tblPalletReport through shared methods and a nested typed
' DataTable. Delete runs inside a connection and transaction supplied by the caller. Its WHERE
' clause is built from parameters made by the Param functions, whose names must match column
' names. Every other database method opens and closes its own connection from
' g_strConnectionString. GetPalletReports reads the whole table, Insert and UpdatePalletReport
' take their values from a DataRow by column name, and GetPalletStockValue joins pallets, bins and
' lookup tables to the matching rows held here. Failures reach the caller as ApplicationException,
' with the original error kept as InnerException.
Partial Friend NotInheritable Class clsDbtblPalletReport

#Region "Methods"

#Region "Delete Methods"

    ''' <summary>
    ''' Delete one row from the table "tblPalletReport".
    ''' </summary>
    ''' <param name="scConnection">A valid, open connection to a Microsoft SQL Server database. [Type: SqlConnection]</param>
    ''' <param name="stTransaction">A valid SqlTransaction instance within the connection provided by scConnection. [Type: SqlTransaction]</param>
    ''' <param name="aspParams">Indicates the WHERE SQL parameters used to identify the row to be deleted. Note: if all parameters are not supplied, all rows in the table will be deleted! [Type: Array of SqlParameter]</param>
    Friend Shared Sub Delete(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter)

        ' Runs on the caller's connection and transaction and never opens, commits or closes them,
        ' so several deletes can share one transaction that the caller finishes.
        Try

            Dim aWhere As New Generic.List(Of String)
            Dim sSQL As String
            Dim sParamName As String

            sSQL = "DELETE " & _
                    "FROM [tblPalletReport]"

            ' Each parameter becomes one equality test on the column named by the parameter
            ' without its '@'. For example, ParamPalletReportID(g) yields @PalletReportID and the
            ' test [PalletReportID] = @PalletReportID, and two parameters give "WHERE [a] = @a AND
            ' [b] = @b".
            For Each spParam As SqlClient.SqlParameter In aspParams

                sParamName = spParam.ParameterName

                ' The parameter name is the only source of the column name, so a name without '@'
                ' is rejected. The ApplicationException thrown here is caught by the generic
                ' handler below and wrapped a second time.
                If Not sParamName.StartsWith("@") Then
                    'Parameter not defined correctly.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sParamName)
                End If

                'Build WHERE clause if param name supplied...
                aWhere.Add("[" & sParamName.Trim("@"c) & "] = " & sParamName)

            Next

            ' Appending WHERE only when at least one condition exists avoids emitting a bare "
            ' WHERE " with nothing after it, which SQL Server would reject.
            If aWhere.Count > 0 Then
                'Assemble WHERE clause...
                sSQL &= " WHERE " & Join(aWhere.ToArray, " AND ")
            End If

            Using scCommand As New SqlClient.SqlCommand(sSQL, scConnection, stTransaction)

                ' The same SqlParameter objects go into the command, so their names line up with
                ' the placeholders written into the WHERE clause. A parameter object already held
                ' by another command's collection cannot be added here.
                scCommand.Parameters.AddRange(aspParams)
                ' The affected-row count is discarded, so a delete that matches nothing is not
                ' reported.
                scCommand.ExecuteNonQuery()

            End Using


        Catch ex As Threading.ThreadAbortException

            ' Thread aborts are rethrown unchanged. This handler has to stay ahead of the generic
            ' one, or the abort would be wrapped like any other error.
            Throw

        Catch ex As Exception

            ' Any other error, including the missing-'@' check above, reaches the caller as
            ' ApplicationException with the original as InnerException.
            Throw New ApplicationException("clsDbtblPalletReport.Delete: Error deleting data from table ""tblPalletReport"": " & ex.Message, ex)

        End Try

    End Sub

#End Region

#Region "Parameter creation functions"

    ''' <summary>
    ''' Each Param function names its parameter '@' plus the exact column name, which is what Delete
    ''' relies on to turn it into a column test. The SqlDbType is set explicitly rather than
    ''' inferred from the value.
    ''' </summary>
    Friend Shared Function ParamPalletReportID(ByVal guidPalletReportID As Guid) As SqlClient.SqlParameter

        Return New SqlClient.SqlParameter With {.ParameterName = "@PalletReportID", .SqlDbType = SqlDbType.UniqueIdentifier, .Value = guidPalletReportID}

    End Function

    ''' <summary>
    ''' ID, size, count and weight values are all sent as BigInt to match their Long arguments,
    ''' while the two price functions below use Decimal.
    ''' </summary>
    Friend Shared Function ParamfldPalletReportDestinationID(ByVal lngfldPalletReportDestinationID As Long) As SqlClient.SqlParameter

        Return New SqlClient.SqlParameter With {.ParameterName = "@fldPalletReportDestinationID", .SqlDbType = SqlDbType.BigInt, .Value = lngfldPalletReportDestinationID}

    End Function

    Friend Shared Function ParamfldPalletReportSpeciesID(ByVal lngfldPalletReportSpeciesID As Long) As SqlClient.SqlParameter

        Return New SqlClient.SqlParameter With {.ParameterName = "@fldPalletReportSpeciesID", .SqlDbType = SqlDbType.BigInt, .Value = lngfldPalletReportSpeciesID}

    End Function

    Friend Shared Function ParamfldPalletReportProductID(ByVal lngfldPalletReportProductID As Long) As SqlClient.SqlParameter

        Return New SqlClient.SqlParameter With {.ParameterName = "@fldPalletReportProductID", .SqlDbType = SqlDbType.BigInt, .Value = lngfldPalletReportProductID}

    End Function

    Friend Shared Function ParamfldPalletReportMinSize(ByVal lngfldPalletReportMinSize As Long) As SqlClient.SqlParameter

        Return New SqlClient.SqlParameter With {.ParameterName = "@fldPalletReportMinSize", .SqlDbType = SqlDbType.BigInt, .Value = lngfldPalletReportMinSize}

    End Function

    Friend Shared Function ParamfldPalletReportMaxSize(ByVal lngfldPalletReportMaxSize As Long) As SqlClient.SqlParameter

        Return New SqlClient.SqlParameter With {.ParameterName = "@fldPalletReportMaxSize", .SqlDbType = SqlDbType.BigInt, .Value = lngfldPalletReportMaxSize}

    End Function

    Friend Shared Function ParamfldPalletReportBinCount(ByVal lngfldPalletReportBinCount As Long) As SqlClient.SqlParameter

        Return New SqlClient.SqlParameter With {.ParameterName = "@fldPalletReportBinCount", .SqlDbType = SqlDbType.BigInt, .Value = lngfldPalletReportBinCount}

    End Function

    Friend Shared Function ParamfldPalletReportBinKG(ByVal lngfldPalletReportBinKG As Long) As SqlClient.SqlParameter

        Return New SqlClient.SqlParameter With {.ParameterName = "@fldPalletReportBinKG", .SqlDbType = SqlDbType.BigInt, .Value = lngfldPalletReportBinKG}

    End Function

    Friend Shared Function ParamfldPalletReportCostPriceKG(ByVal decfldPalletReportCostPriceKG As Decimal) As SqlClient.SqlParameter

        Return New SqlClient.SqlParameter With {.ParameterName = "@fldPalletReportCostPriceKG", .SqlDbType = SqlDbType.Decimal, .Value = decfldPalletReportCostPriceKG}

    End Function

    Friend Shared Function ParamfldPalletReportSellPriceKG(ByVal decfldPalletReportSellPriceKG As Decimal) As SqlClient.SqlParameter

        Return New SqlClient.SqlParameter With {.ParameterName = "@fldPalletReportSellPriceKG", .SqlDbType = SqlDbType.Decimal, .Value = decfldPalletReportSellPriceKG}

    End Function

#End Region

#Region "Select Methods"


    ''' <summary>
    ''' Reads every row of tblPalletReport into a new DataTable named after the table, with no
    ''' filter or ordering. Each call opens and disposes its own connection.
    ''' </summary>
    Friend Shared Function GetPalletReports() As DataTable

        Try

            Dim sbSQL As New Text.StringBuilder
            Dim dt As DataTable

            ' Columns are listed explicitly, so the result's column names and order follow this
            ' list rather than the table's definition.
            sbSQL.Append("SELECT [PalletReportID], [fldPalletReportDestinationID], [fldPalletReportSpeciesID], [fldPalletReportProductID], ")
            sbSQL.Append("[fldPalletReportMinSize], [fldPalletReportMaxSize], [fldPalletReportBinCount], [fldPalletReportBinKG], [fldPalletReportCostPriceKG], ")
            sbSQL.Append("[fldPalletReportSellPriceKG] FROM [tblPalletReport]")

            Using scConn As New SqlClient.SqlConnection(g_strConnectionString)

                scConn.Open()

                Using scComm As New SqlClient.SqlCommand(sbSQL.ToString, scConn)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scComm)

                        dt = New DataTable
                        dt.TableName = "tblPalletReport"
                        ' Fill finds the connection already open and leaves it open. The outer
                        ' Using disposes it even if Fill throws.
                        sdaAdapter.Fill(dt)

                    End Using
                End Using

                scConn.Close()

            End Using

            Return dt

        Catch ex As Exception

            Throw New ApplicationException("clsDbtblPalletReport.GetDataTable: Error retrieving data from table ""tblPalletReport"": " & ex.Message, ex)

        End Try

    End Function

#End Region

#Region "Delete Methods"


    ''' <summary>
    ''' Deletes the rows whose PalletReportID equals gPalletReportID, on its own connection and
    ''' outside any transaction. A key with no matching row deletes nothing and raises no error.
    ''' </summary>
    Friend Shared Sub DeletePalletReport(ByVal gPalletReportID As Guid)

        Try

            Dim sql As String = "DELETE FROM [tblPalletReport] WHERE [PalletReportID] = @PalletReportID;"

            Using SQLConn As New SqlClient.SqlConnection(g_strConnectionString)

                SQLConn.Open()
                Using SQLComm As New SqlClient.SqlCommand(sql, SQLConn)
                    SQLComm.Parameters.Add("@PalletReportID", SqlDbType.UniqueIdentifier).Value = gPalletReportID
                    SQLComm.ExecuteNonQuery()
                End Using
                SQLConn.Close()

            End Using

        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPalletReport.Delete: Error deleting data from table ""tblPalletReport"": " & ex.Message, ex)
        End Try

    End Sub

#End Region


#Region "Insert Method"

    ''' <summary>
    ''' Insert one row into the table "tblPalletReport".
    ''' </summary>
    ''' <param name="drRow">A valid DataRow to be inserted into the table "tblPalletReport". [Type: DataRow]</param>
    Friend Shared Sub Insert(ByVal drRow As DataRow)

        ' PalletReportID is not in the column list, so the new row's key is left to the table's
        ' own definition rather than taken from drRow.
        Try

            Dim sSQL As String

            sSQL = "INSERT INTO [tblPalletReport] ([fldPalletReportDestinationID], [fldPalletReportSpeciesID], [fldPalletReportProductID], [fldPalletReportMinSize], [fldPalletReportMaxSize], " & _
                    "[fldPalletReportBinCount], [fldPalletReportBinKG], [fldPalletReportCostPriceKG], [fldPalletReportSellPriceKG]) " & _
                    "VALUES (@fldPalletReportDestinationID, @fldPalletReportSpeciesID, @fldPalletReportProductID, @fldPalletReportMinSize, @fldPalletReportMaxSize, @fldPalletReportBinCount, @fldPalletReportBinKG, @fldPalletReportCostPriceKG, @fldPalletReportSellPriceKG)"

            Using SQLConn As New SqlClient.SqlConnection(g_strConnectionString)

                SQLConn.Open()
                Using SQLComm As New SqlClient.SqlCommand(sSQL, SQLConn)
                    ' Values are read from drRow by column name, so the row must contain every
                    ' column used here, or the lookup throws and is wrapped below. A DBNull value
                    ' in the row is sent as SQL NULL.
                    SQLComm.Parameters.Add("@fldPalletReportDestinationID", SqlDbType.BigInt).Value = drRow("fldPalletReportDestinationID")
                    SQLComm.Parameters.Add("@fldPalletReportSpeciesID", SqlDbType.BigInt).Value = drRow("fldPalletReportSpeciesID")
                    SQLComm.Parameters.Add("@fldPalletReportProductID", SqlDbType.BigInt).Value = drRow("fldPalletReportProductID")
                    SQLComm.Parameters.Add("@fldPalletReportMinSize", SqlDbType.BigInt).Value = drRow("fldPalletReportMinSize")
                    SQLComm.Parameters.Add("@fldPalletReportMaxSize", SqlDbType.BigInt).Value = drRow("fldPalletReportMaxSize")
                    SQLComm.Parameters.Add("@fldPalletReportBinCount", SqlDbType.BigInt).Value = drRow("fldPalletReportBinCount")
                    SQLComm.Parameters.Add("@fldPalletReportBinKG", SqlDbType.BigInt).Value = drRow("fldPalletReportBinKG")
                    SQLComm.Parameters.Add("@fldPalletReportCostPriceKG", SqlDbType.Decimal).Value = drRow("fldPalletReportCostPriceKG")
                    SQLComm.Parameters.Add("@fldPalletReportSellPriceKG", SqlDbType.Decimal).Value = drRow("fldPalletReportSellPriceKG")

                    SQLComm.ExecuteNonQuery()
                End Using
                SQLConn.Close()

            End Using

        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPalletReport.Insert: Error inserting record to table ""tblPalletReport"": " & ex.Message, ex)
        End Try

    End Sub

#End Region

#Region "Update Method"


    ''' <summary>
    ''' Overwrites all nine value columns of the row whose PalletReportID equals drRow's
    ''' PalletReportID; the key itself is never changed. drRow must therefore carry PalletReportID
    ''' as well as every value column.
    ''' </summary>
    Friend Shared Sub UpdatePalletReport(ByVal drRow As DataRow)

        Try


            Dim sSQL As String

            sSQL = "UPDATE [tblPalletReport] " & _
                    "SET [fldPalletReportDestinationID] = @fldPalletReportDestinationID, [fldPalletReportSpeciesID] = @fldPalletReportSpeciesID, [fldPalletReportProductID] = @fldPalletReportProductID, [fldPalletReportMinSize] = @fldPalletReportMinSize, " & _
                    "[fldPalletReportMaxSize] = @fldPalletReportMaxSize, [fldPalletReportBinCount] = @fldPalletReportBinCount, [fldPalletReportBinKG] = @fldPalletReportBinKG, " & _
                    "[fldPalletReportCostPriceKG] = @fldPalletReportCostPriceKG, [fldPalletReportSellPriceKG] = @fldPalletReportSellPriceKG " & _
                    "WHERE [PalletReportID] = @PalletReportID;"

            Using SQLConn As New SqlClient.SqlConnection(g_strConnectionString)

                SQLConn.Open()
                Using SQLComm As New SqlClient.SqlCommand(sSQL, SQLConn)
                    SQLComm.Parameters.Add("@PalletReportID", SqlDbType.UniqueIdentifier).Value = drRow("PalletReportID")
                    SQLComm.Parameters.Add("@fldPalletReportDestinationID", SqlDbType.BigInt).Value = drRow("fldPalletReportDestinationID")
                    SQLComm.Parameters.Add("@fldPalletReportSpeciesID", SqlDbType.BigInt).Value = drRow("fldPalletReportSpeciesID")
                    SQLComm.Parameters.Add("@fldPalletReportProductID", SqlDbType.BigInt).Value = drRow("fldPalletReportProductID")
                    SQLComm.Parameters.Add("@fldPalletReportMinSize", SqlDbType.BigInt).Value = drRow("fldPalletReportMinSize")
                    SQLComm.Parameters.Add("@fldPalletReportMaxSize", SqlDbType.BigInt).Value = drRow("fldPalletReportMaxSize")
                    SQLComm.Parameters.Add("@fldPalletReportBinCount", SqlDbType.BigInt).Value = drRow("fldPalletReportBinCount")
                    SQLComm.Parameters.Add("@fldPalletReportBinKG", SqlDbType.BigInt).Value = drRow("fldPalletReportBinKG")
                    SQLComm.Parameters.Add("@fldPalletReportCostPriceKG", SqlDbType.Decimal).Value = drRow("fldPalletReportCostPriceKG")
                    SQLComm.Parameters.Add("@fldPalletReportSellPriceKG", SqlDbType.Decimal).Value = drRow("fldPalletReportSellPriceKG")

                    ' The affected-row count is ignored, so an update that matches no row
                    ' completes without error.
                    SQLComm.ExecuteNonQuery()
                End Using
                SQLConn.Close()

            End Using


        Catch ex As Exception

            Throw New ApplicationException("clsDbtblPalletReport.Update: Error updating record in table ""tblPalletReport"": " & ex.Message, ex)

        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Returns one row per pallet whose PalletStatus is 1 or 2, with its product, species,
    ''' destination and status descriptions. Each row also carries the bin count, the summed bin
    ''' weight, and the BinKG and price values from a matching tblPalletReport row.
    ''' </summary>
    Friend Shared Function GetPalletStockValue() As DataTable

        Try

            Dim sbSQL As String
            Dim dt As DataTable

            ' If two settings rows match the same pallet, every bin is joined twice. With
            ' identical prices, a pallet of 5 bins then reports BinCount 10 and double weight.
            ' With different prices, the pallet appears once per price set. Destination is
            ' part of the match. Pallets without bins still appear with BinCount 0 and a NULL
            ' PalletWeight, because tblBin is outer-joined. Pallets without a matching settings
            ' row still appear with NULL bin kg and prices. The inner joins drop any pallet whose
            ' status, destination, product or species row is missing. Every non-aggregated SELECT
            ' column has to be repeated in GROUP BY. The unqualified fld and Pallet column names
            ' resolve only while no other joined table has a column of the same name.
            sbSQL = "SELECT tblPallets.PalletID, tblPallets.PalletProductID, tblProduct.ProductDescription, tblPallets.PalletDestinationID, 
                        tblPallets.PalletFishSpecies, tblPallets.PalletFishSpeciesID, tblFishSpecies.FishSpeciesCommonName, tblDestination.DestinationName, 
                        tblPallets.PalletMinWeight, tblPallets.PalletMaxWeight, tblPallets.PalletStatus, tblPallets.PalletFinished, COUNT(tblBin.BinID) AS BinCount,
                        SUM(tblBin.BinTotalWeight) AS PalletWeight, fldPalletReportBinKG, fldPalletReportCostPriceKG, fldPalletReportSellPriceKG, tblPalletStatus.PalletstatusDescription
                        FROM tblPallets
                        INNER JOIN tblPalletStatus ON tblPalletStatus.PalletStatus = tblPallets.PalletStatus
                        INNER JOIN tblDestination ON tblDestination.DestinationID = tblPallets.PalletDestinationID
                        LEFT JOIN tblBin ON tblBin.BinPalletID = tblPallets.PalletID
                        INNER JOIN tblProduct ON tblProduct.ProductID = tblPallets.PalletProductID
                        INNER JOIN tblFishSpecies ON tblFishSpecies.FishSpeciesID = tblPallets.PalletFishSpeciesID
                        LEFT JOIN tblPalletReport ON fldPalletReportSpeciesID = PalletFishSpeciesID AND 
                        fldPalletReportProductID = PalletProductID AND 
                        fldPalletReportMinSize = PalletMinWeight AND
                        fldPalletReportMaxSize = PalletMaxWeight AND
                        fldPalletReportDestinationID = PalletDestinationID
                        WHERE tblPallets.PalletStatus = 1 OR tblPallets.PalletStatus = 2
                        GROUP BY tblPallets.PalletID, tblPallets.PalletProductID, tblProduct.ProductDescription, tblPallets.PalletDestinationID, 
                        tblPallets.PalletFishSpecies, tblPallets.PalletFishSpeciesID, tblFishSpecies.FishSpeciesCommonName, tblDestination.DestinationName, 
                        tblPallets.PalletMinWeight, tblPallets.PalletMaxWeight, tblPallets.PalletStatus, tblPallets.PalletFinished, fldPalletReportBinKG, 
                        fldPalletReportCostPriceKG, fldPalletReportSellPriceKG, tblPalletStatus.PalletstatusDescription;"

            ' Each call uses its own connection. The result table is given no TableName, unlike
            ' the one from GetPalletReports.
            Using scConn As New SqlClient.SqlConnection(g_strConnectionString)
                scConn.Open()
                Using scComm As New SqlClient.SqlCommand(sbSQL, scConn)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scComm)
                        dt = New DataTable
                        sdaAdapter.Fill(dt)
                    End Using
                End Using
                scConn.Close()
            End Using

            Return dt

        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPalletReport.GetPalletStockValue: Error retrieving data from table ""tblPalletReport"": " & ex.Message, ex)
        End Try

    End Function


#End Region

    Partial Friend Class clsDttblPalletReport : Inherits TypedTableBase(Of clsDrtblPalletReport)

#Region "Members"

#End Region

#Region "Constructors"

        ''' <summary>
        ''' Creates an empty table named tblPalletReport. BeginInit and EndInit bracket InitClass so
        ''' its setup is applied as one initialization.
        ''' </summary>
        Public Sub New()

            TableName = "tblPalletReport"

            BeginInit()
            InitClass()
            EndInit()

        End Sub

        ''' <summary>
        ''' Copies only table-level settings from an existing table, not its columns or rows.
        ''' CaseSensitive, Locale and Namespace are copied only when they differ from the owning
        ''' DataSet's values, so matching ones stay inherited, and table.DataSet must not be
        ''' Nothing.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)

            TableName = table.TableName
            If table.CaseSensitive <> table.DataSet.CaseSensitive Then CaseSensitive = table.CaseSensitive
            ' Locales are compared by their ToString name, not by reference.
            If table.Locale.ToString <> table.DataSet.Locale.ToString Then Locale = table.Locale
            If table.Namespace <> table.DataSet.Namespace Then Me.Namespace = table.Namespace
            Prefix = table.Prefix
            MinimumCapacity = table.MinimumCapacity

        End Sub

        ''' <summary>
        ''' Used when the table is deserialized. The base constructor first restores the table from
        ''' info, and InitVars runs only after that state exists.
        ''' </summary>
        Protected Sub New(ByVal info As Runtime.Serialization.SerializationInfo, ByVal context As Runtime.Serialization.StreamingContext)

            MyBase.New(info, context)
            InitVars()

        End Sub

#End Region

#Region "Properties"

        ''' <summary>
        ''' Each ...Column property returns its stored DataColumn field directly, with no lookup by
        ''' column name.
        ''' </summary>
        Public ReadOnly Property PalletReportIDColumn As DataColumn

            Get
                Return m_dcPalletReportID
            End Get

        End Property

        Public ReadOnly Property fldPalletReportDestinationIDColumn As DataColumn

            Get
                Return m_dcfldPalletReportDestinationID
            End Get

        End Property

        Public ReadOnly Property fldPalletReportSpeciesIDColumn As DataColumn

            Get
                Return m_dcfldPalletReportSpeciesID
            End Get

        End Property

        Public ReadOnly Property fldPalletReportProductIDColumn As DataColumn

            Get
                Return m_dcfldPalletReportProductID
            End Get

        End Property

        Public ReadOnly Property fldPalletReportMinSizeColumn As DataColumn

            Get
                Return m_dcfldPalletReportMinSize
            End Get

        End Property

        Public ReadOnly Property fldPalletReportMaxSizeColumn As DataColumn

            Get
                Return m_dcfldPalletReportMaxSize
            End Get

        End Property

        Public ReadOnly Property fldPalletReportBinCountColumn As DataColumn

            Get
                Return m_dcfldPalletReportBinCount
            End Get

        End Property

        Public ReadOnly Property fldPalletReportBinKGColumn As DataColumn

            Get
                Return m_dcfldPalletReportBinKG
            End Get

        End Property

        Public ReadOnly Property fldPalletReportCostPriceKGColumn As DataColumn

            Get
                Return m_dcfldPalletReportCostPriceKG
            End Get

        End Property

        Public ReadOnly Property fldPalletReportSellPriceKGColumn As DataColumn

            Get
                Return m_dcfldPalletReportSellPriceKG
            End Get

        End Property

        ''' <summary>
        ''' Counts every entry in Rows, including rows marked deleted until their changes are
        ''' accepted.
        ''' </summary>
        Public ReadOnly Property Count As Integer

            Get
                Return Rows.Count
            End Get

        End Property

        ''' <summary>
        ''' Indexes Rows by position. DirectCast throws InvalidCastException for a row that is not a
        ''' clsDrtblPalletReport, and an out-of-range index throws from Rows.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As clsDrtblPalletReport

            Get
                Return DirectCast(Rows(index), clsDrtblPalletReport)
            End Get

        End Property

#End Region

#Region "Events"

#End Region

#Region "Methods"

        ''' <summary>
        ''' Adds an existing row object. Rows.Add throws if that row already belongs to a table.
        ''' </summary>
        Public Overloads Sub AddtblPalletReportRow(ByVal row As clsDrtblPalletReport)

            Rows.Add(row)

        End Sub

        ''' <summary>
        ''' Creates a row through NewRow, fills it in one step and adds it in the Added state.
        ''' Nothing here writes to the database; Insert and UpdatePalletReport are the methods that
        ''' do.
        ''' </summary>
        Public Overloads Function AddtblPalletReportRow(ByVal PalletReportID As Guid, ByVal fldPalletReportDestinationID As Long, ByVal fldPalletReportSpeciesID As Long, ByVal fldPalletReportProductID As Long, ByVal fldPalletReportMinSize As Long, ByVal fldPalletReportMaxSize As Long, ByVal fldPalletReportBinCount As Long, ByVal fldPalletReportBinKG As Long, ByVal fldPalletReportCostPriceKG As Decimal, ByVal fldPalletReportSellPriceKG As Decimal) As clsDrtblPalletReport

            Dim drRow As clsDrtblPalletReport = DirectCast(Me.NewRow, clsDrtblPalletReport)

            ' Values are assigned by position, so their order must match the table's column order:
            ' the first value goes to column 0 and the tenth to column 9.
            Dim aoRowData() As Object = New Object() {PalletReportID, fldPalletReportDestinationID, fldPalletReportSpeciesID, fldPalletReportProductID, fldPalletReportMinSize, fldPalletReportMaxSize, fldPalletReportBinCount, fldPalletReportBinKG, fldPalletReportCostPriceKG, fldPalletReportSellPriceKG}

            ' ItemArray sets all columns at once. A value that cannot be converted to its column's
            ' type throws before the row is added.
            drRow.ItemArray = aoRowData
            Rows.Add(drRow)

            Return drRow

        End Function

#End Region

    End Class

End Class
