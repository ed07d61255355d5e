' Typed DataSet dsBoatCatchAll, table "BoatCatchAll": filled by mdlReports.GetBoatCatchAll
' Every column allows DBNull.
Public Class dsBoatCatchAll
    Inherits DataSet

    Private m_dtBoatCatchAll As BoatCatchAllDataTable

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "dsBoatCatchAll"
        Me.m_dtBoatCatchAll = New BoatCatchAllDataTable()
        Me.Tables.Add(Me.m_dtBoatCatchAll)
    End Sub

    Public ReadOnly Property BoatCatchAll() As BoatCatchAllDataTable
        Get
            Return Me.m_dtBoatCatchAll
        End Get
    End Property

    Public Class BoatCatchAllDataTable
        Inherits TypedTableBase(Of BoatCatchAllRow)

        Public Sub New()
            Me.TableName = "BoatCatchAll"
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

        Public Function NewBoatCatchAllRow() As BoatCatchAllRow
            Return CType(Me.NewRow, BoatCatchAllRow)
        End Function

        Public Sub AddBoatCatchAllRow(ByVal row As BoatCatchAllRow)
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New BoatCatchAllRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(BoatCatchAllRow)
        End Function
    End Class

    Public Class BoatCatchAllRow
        Inherits DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

End Class
