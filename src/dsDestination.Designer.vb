' Typed DataSet dsDestination, table "dsDestination": filled by mdlReports.GetDestinationReport
' Every column allows DBNull.
Public Class dsDestination
    Inherits DataSet

    Private m_dtdsDestination As dsDestinationDataTable

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "dsDestination"
        Me.m_dtdsDestination = New dsDestinationDataTable()
        Me.Tables.Add(Me.m_dtdsDestination)
    End Sub

    Public ReadOnly Property _dsDestination() As dsDestinationDataTable
        Get
            Return Me.m_dtdsDestination
        End Get
    End Property

    Public Class dsDestinationDataTable
        Inherits TypedTableBase(Of dsDestinationRow)

        Public Sub New()
            Me.TableName = "dsDestination"
            Me.Columns.Add("BinTotalCount", GetType(Integer))
            Me.Columns.Add("BinDate", GetType(Date))
            Me.Columns.Add("BoxSerialNo", GetType(String))
            Me.Columns.Add("FishSpeciesCommonName", GetType(String))
            Me.Columns.Add("DestinationName", GetType(String))
            Me.Columns.Add("BinBoatID", GetType(Integer))
            Me.Columns.Add("BinTotalWeight", GetType(Double))
            Me.Columns.Add("BinMix", GetType(Boolean))
            Me.Columns.Add("BinGradeMinWeight", GetType(Single))
            Me.Columns.Add("BinGradeMaxWeight", GetType(Single))
            Me.Columns.Add("FishSpeciesKg", GetType(Boolean))
        End Sub

        Public Function NewdsDestinationRow() As dsDestinationRow
            Return CType(Me.NewRow, dsDestinationRow)
        End Function

        Public Sub AdddsDestinationRow(ByVal row As dsDestinationRow)
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New dsDestinationRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(dsDestinationRow)
        End Function
    End Class

    Public Class dsDestinationRow
        Inherits DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

End Class
