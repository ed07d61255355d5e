' Typed DataSet dsDPISheets, table "DPISheets": filled by mdlReports.GetDPISheetsReport
' Every column allows DBNull.
Public Class dsDPISheets
    Inherits DataSet

    Private m_dtDPISheets As DPISheetsDataTable

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "dsDPISheets"
        Me.m_dtDPISheets = New DPISheetsDataTable()
        Me.Tables.Add(Me.m_dtDPISheets)
    End Sub

    Public ReadOnly Property DPISheets() As DPISheetsDataTable
        Get
            Return Me.m_dtDPISheets
        End Get
    End Property

    Public Class DPISheetsDataTable
        Inherits TypedTableBase(Of DPISheetsRow)

        Public Sub New()
            Me.TableName = "DPISheets"
            Me.Columns.Add("BoxSerialNo", GetType(String))
            Me.Columns.Add("FishSpeciesCommonName", GetType(String))
            Me.Columns.Add("DestinationName", GetType(String))
            Me.Columns.Add("ProductDescription", GetType(String))
            Me.Columns.Add("BinTemperature", GetType(Single))
            Me.Columns.Add("BinAccurateWeight", GetType(Single))
            Me.Columns.Add("BinDetailsBoatWeight", GetType(Single))
            Me.Columns.Add("BinDetailsBoatCount", GetType(Integer))
            Me.Columns.Add("SheetDate", GetType(Date))
            Me.Columns.Add("BinSheetID", GetType(Integer))
            Me.Columns.Add("FishSpeciesKg", GetType(Boolean))
            Me.Columns.Add("BinGradeMaxWeight", GetType(Single))
            Me.Columns.Add("BinGradeMinWeight", GetType(Single))
        End Sub

        Public Function NewDPISheetsRow() As DPISheetsRow
            Return CType(Me.NewRow, DPISheetsRow)
        End Function

        Public Sub AddDPISheetsRow(ByVal row As DPISheetsRow)
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New DPISheetsRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(DPISheetsRow)
        End Function
    End Class

    Public Class DPISheetsRow
        Inherits DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

End Class
