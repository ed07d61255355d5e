' Typed DataSet dsBoatTotal, table "BoatTotal": filled by mdlReports.GetBoatTotalReport
' Every column allows DBNull.
Public Class dsBoatTotal
    Inherits DataSet

    Private m_dtBoatTotal As BoatTotalDataTable

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "dsBoatTotal"
        Me.m_dtBoatTotal = New BoatTotalDataTable()
        Me.Tables.Add(Me.m_dtBoatTotal)
    End Sub

    Public ReadOnly Property BoatTotal() As BoatTotalDataTable
        Get
            Return Me.m_dtBoatTotal
        End Get
    End Property

    Public Class BoatTotalDataTable
        Inherits TypedTableBase(Of BoatTotalRow)

        Public Sub New()
            Me.TableName = "BoatTotal"
            Me.Columns.Add("BinDetailsBoatWeight", GetType(Single))
            Me.Columns.Add("BinDetailsID", GetType(Integer))
            Me.Columns.Add("DestinationName", GetType(String))
            Me.Columns.Add("BinDestinationID", GetType(Integer))
        End Sub

        Public Function NewBoatTotalRow() As BoatTotalRow
            Return CType(Me.NewRow, BoatTotalRow)
        End Function

        Public Sub AddBoatTotalRow(ByVal row As BoatTotalRow)
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New BoatTotalRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(BoatTotalRow)
        End Function
    End Class

    Public Class BoatTotalRow
        Inherits DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

End Class
