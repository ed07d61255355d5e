' Typed DataSet dsBoat, table "Boat": filled by mdlReports.GetBoatReport
' Every column allows DBNull.
Public Class dsBoat
    Inherits DataSet

    Private m_dtBoat As BoatDataTable

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "dsBoat"
        Me.m_dtBoat = New BoatDataTable()
        Me.Tables.Add(Me.m_dtBoat)
    End Sub

    Public ReadOnly Property Boat() As BoatDataTable
        Get
            Return Me.m_dtBoat
        End Get
    End Property

    Public Class BoatDataTable
        Inherits TypedTableBase(Of BoatRow)

        Public Sub New()
            Me.TableName = "Boat"
            Me.Columns.Add("BinDetailsBoatID", GetType(Integer))
            Me.Columns.Add("BoatName", GetType(String))
            Me.Columns.Add("BinDetailsBoatWeight", GetType(Single))
            Me.Columns.Add("BinDetailsID", GetType(Integer))
            Me.Columns.Add("DestinationName", GetType(String))
            Me.Columns.Add("BinDestinationID", GetType(Integer))
        End Sub

        Public Function NewBoatRow() As BoatRow
            Return CType(Me.NewRow, BoatRow)
        End Function

        Public Sub AddBoatRow(ByVal row As BoatRow)
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New BoatRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(BoatRow)
        End Function
    End Class

    Public Class BoatRow
        Inherits DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

End Class
