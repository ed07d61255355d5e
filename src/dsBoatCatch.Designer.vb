' Typed DataSet dsBoatCatch, table "BoatCatch": filled by mdlReports.GetBoatCatch
' Every column allows DBNull.
Public Class dsBoatCatch
    Inherits DataSet

    Private m_dtBoatCatch As BoatCatchDataTable

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "dsBoatCatch"
        Me.m_dtBoatCatch = New BoatCatchDataTable()
        Me.Tables.Add(Me.m_dtBoatCatch)
    End Sub

    Public ReadOnly Property BoatCatch() As BoatCatchDataTable
        Get
            Return Me.m_dtBoatCatch
        End Get
    End Property

    Public Class BoatCatchDataTable
        Inherits TypedTableBase(Of BoatCatchRow)

        Public Sub New()
            Me.TableName = "BoatCatch"
            Me.Columns.Add("SheetDate", GetType(Date))
            Me.Columns.Add("fldBoatTripBoatID", GetType(Integer))
            Me.Columns.Add("fldBoatTripMoonPhase", GetType(Single))
            Me.Columns.Add("fldBoatTripTemp", GetType(Single))
            Me.Columns.Add("fldBoatTripLineLAT", GetType(Double))
            Me.Columns.Add("fldBoatTripLineLON", GetType(Double))
            Me.Columns.Add("fldBoatTripLineDepth", GetType(Double))
            Me.Columns.Add("fldBoatTripLineBaskets", GetType(Double))
            Me.Columns.Add("BoatName", GetType(String))
        End Sub

        Public Function NewBoatCatchRow() As BoatCatchRow
            Return CType(Me.NewRow, BoatCatchRow)
        End Function

        Public Sub AddBoatCatchRow(ByVal row As BoatCatchRow)
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New BoatCatchRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(BoatCatchRow)
        End Function
    End Class

    Public Class BoatCatchRow
        Inherits DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

End Class
