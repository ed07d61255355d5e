' Typed DataSet dsSheets, table "Sheets": filled by mdlReports.GetSheets
' Every column allows DBNull.
Public Class dsSheets
    Inherits DataSet

    Private m_dtSheets As SheetsDataTable

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "dsSheets"
        Me.m_dtSheets = New SheetsDataTable()
        Me.Tables.Add(Me.m_dtSheets)
    End Sub

    Public ReadOnly Property Sheets() As SheetsDataTable
        Get
            Return Me.m_dtSheets
        End Get
    End Property

    Public Class SheetsDataTable
        Inherits TypedTableBase(Of SheetsRow)

        Public Sub New()
            Me.TableName = "Sheets"
            Me.Columns.Add("SheetID", GetType(Integer))
            Me.Columns.Add("SheetDate", GetType(Date))
            Me.Columns.Add("FirstName", GetType(String))
            Me.Columns.Add("LastName", GetType(String))
            Me.Columns.Add("BinProductID", GetType(Integer))
            Me.Columns.Add("ProductDescription", GetType(String))
            Me.Columns.Add("BinFishSpeciesID", GetType(Integer))
            Me.Columns.Add("FishSpeciesCommonName", GetType(String))
            Me.Columns.Add("FishSpeciesName", GetType(String))
            Me.Columns.Add("BinID", GetType(Integer))
            Me.Columns.Add("BinDestinationID", GetType(Integer))
            Me.Columns.Add("DestinationName", GetType(String))
            Me.Columns.Add("DestinationLocal", GetType(Boolean))
            Me.Columns.Add("BinMix", GetType(Boolean))
            Me.Columns.Add("ProductFrozen", GetType(Boolean))
            Me.Columns.Add("BoxSerialNo", GetType(String))
            Me.Columns.Add("BinTotalWeight", GetType(Single))
            Me.Columns.Add("BinTotalCount", GetType(Integer))
            Me.Columns.Add("BinTemperature", GetType(Single))
            Me.Columns.Add("BinAccurateWeight", GetType(Single))
            Me.Columns.Add("BoatLicenseNo", GetType(String))
            Me.Columns.Add("BinDetailsFishSpeciesID", GetType(Integer))
            Me.Columns.Add("BinDetailsBoatCount", GetType(Integer))
            Me.Columns.Add("BinDetailsBoatWeight", GetType(Single))
            Me.Columns.Add("BinDetailsBoatID", GetType(Integer))
            Me.Columns.Add("BoatName", GetType(String))
        End Sub

        Public Function NewSheetsRow() As SheetsRow
            Return CType(Me.NewRow, SheetsRow)
        End Function

        Public Sub AddSheetsRow(ByVal row As SheetsRow)
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New SheetsRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(SheetsRow)
        End Function
    End Class

    Public Class SheetsRow
        Inherits DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

End Class
