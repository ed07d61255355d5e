' Typed DataSet dsPalletSummarised, table "PalletSummarised": filled by mdlReports.GetPalletSummarised
' Every column allows DBNull.
Public Class dsPalletSummarised
    Inherits DataSet

    Private m_dtPalletSummarised As PalletSummarisedDataTable

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "dsPalletSummarised"
        Me.m_dtPalletSummarised = New PalletSummarisedDataTable()
        Me.Tables.Add(Me.m_dtPalletSummarised)
    End Sub

    Public ReadOnly Property PalletSummarised() As PalletSummarisedDataTable
        Get
            Return Me.m_dtPalletSummarised
        End Get
    End Property

    Public Class PalletSummarisedDataTable
        Inherits TypedTableBase(Of PalletSummarisedRow)

        Public Sub New()
            Me.TableName = "PalletSummarised"
            Me.Columns.Add("PalletID", GetType(Integer))
            Me.Columns.Add("PalletProductID", GetType(Integer))
            Me.Columns.Add("ProductDescription", GetType(String))
            Me.Columns.Add("PalletDestinationID", GetType(Integer))
            Me.Columns.Add("DestinationName", GetType(String))
            Me.Columns.Add("PalletMinWeight", GetType(Single))
            Me.Columns.Add("PalletMaxWeight", GetType(Single))
            Me.Columns.Add("PalletStatus", GetType(Integer))
            Me.Columns.Add("PalletFinished", GetType(Boolean))
            Me.Columns.Add("PalletFishSpecies", GetType(String))
            Me.Columns.Add("Mix", GetType(String))
            Me.Columns.Add("PalletsReport", GetType(String))
        End Sub

        Public Function NewPalletSummarisedRow() As PalletSummarisedRow
            Return CType(Me.NewRow, PalletSummarisedRow)
        End Function

        Public Sub AddPalletSummarisedRow(ByVal row As PalletSummarisedRow)
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New PalletSummarisedRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(PalletSummarisedRow)
        End Function
    End Class

    Public Class PalletSummarisedRow
        Inherits DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

End Class
