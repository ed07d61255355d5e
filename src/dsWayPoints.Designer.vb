' Typed DataSet dsWayPoints, table "WayPoints": filled by mdlMapping.GetWayPointReport
' Every column allows DBNull.
Public Class dsWayPoints
    Inherits DataSet

    Private m_dtWayPoints As WayPointsDataTable

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "dsWayPoints"
        Me.m_dtWayPoints = New WayPointsDataTable()
        Me.Tables.Add(Me.m_dtWayPoints)
    End Sub

    Public ReadOnly Property WayPoints() As WayPointsDataTable
        Get
            Return Me.m_dtWayPoints
        End Get
    End Property

    Public Class WayPointsDataTable
        Inherits TypedTableBase(Of WayPointsRow)

        Public Sub New()
            Me.TableName = "WayPoints"
            Me.Columns.Add("ID", GetType(String))
            Me.Columns.Add("Boat", GetType(String))
            Me.Columns.Add("LAT", GetType(String))
            Me.Columns.Add("LON", GetType(String))
            Me.Columns.Add("Date", GetType(String))
            Me.Columns.Add("Depth", GetType(Object))
            Me.Columns.Add("Baskets", GetType(Object))
        End Sub

        Public Function NewWayPointsRow() As WayPointsRow
            Return CType(Me.NewRow, WayPointsRow)
        End Function

        Public Sub AddWayPointsRow(ByVal row As WayPointsRow)
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New WayPointsRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(WayPointsRow)
        End Function
    End Class

    Public Class WayPointsRow
        Inherits DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

End Class
