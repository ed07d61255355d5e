' Typed DataSet dsPalletBins, table "PalletBin": filled by mdlReports.GetPalletBins; used by dsPalletBinsTableAdapters.PalletBinTableAdapter
' Every column allows DBNull.
Public Class dsPalletBins
    Inherits DataSet

    Private m_dtPalletBin As PalletBinDataTable

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "dsPalletBins"
        Me.m_dtPalletBin = New PalletBinDataTable()
        Me.Tables.Add(Me.m_dtPalletBin)
    End Sub

    Public ReadOnly Property PalletBin() As PalletBinDataTable
        Get
            Return Me.m_dtPalletBin
        End Get
    End Property

    Public Class PalletBinDataTable
        Inherits TypedTableBase(Of PalletBinRow)

        Public Sub New()
            Me.TableName = "PalletBin"
            Me.Columns.Add("BinID", GetType(Integer))
            Me.Columns.Add("BinSheetID", GetType(Integer))
            Me.Columns.Add("BinDate", GetType(Date))
            Me.Columns.Add("BinTime", GetType(Date))
            Me.Columns.Add("BinDestinationID", GetType(Integer))
            Me.Columns.Add("BinBoatID", GetType(Integer))
            Me.Columns.Add("BinFishSpeciesID", GetType(Integer))
            Me.Columns.Add("BinProductID", GetType(Integer))
            Me.Columns.Add("BinTotalWeight", GetType(Single))
            Me.Columns.Add("BinTotalCount", GetType(Integer))
            Me.Columns.Add("BinTemperature", GetType(Single))
            Me.Columns.Add("BinAccurateWeight", GetType(Single))
            Me.Columns.Add("BinMix", GetType(Boolean))
            Me.Columns.Add("BinSplit", GetType(Boolean))
            Me.Columns.Add("BoxSerialNo", GetType(String))
            Me.Columns.Add("BinMark", GetType(Boolean))
            Me.Columns.Add("BinGradeMaxWeight", GetType(Single))
            Me.Columns.Add("BinGradeMinWeight", GetType(Single))
            Me.Columns.Add("BinGraderBay", GetType(Integer))
            Me.Columns.Add("BinPalletID", GetType(Integer))
            Me.Columns.Add("BinPalletIDPart", GetType(String))
            Me.Columns.Add("BinNote", GetType(String))
            Me.Columns.Add("BinNewWeight", GetType(String))
            Me.Columns.Add("SSMA_TimeStamp", GetType(Byte()))
        End Sub

        Public Function NewPalletBinRow() As PalletBinRow
            Return CType(Me.NewRow, PalletBinRow)
        End Function

        Public Sub AddPalletBinRow(ByVal row As PalletBinRow)
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New PalletBinRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(PalletBinRow)
        End Function
    End Class

    Public Class PalletBinRow
        Inherits DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

End Class
