' Typed DataSet dsBoatDayByDayTotal, table "BoatDayByDayTotal": filled by mdlReports.GetBoatDayByDayTotalReport
' Every column allows DBNull.
Public Class dsBoatDayByDayTotal
    Inherits DataSet

    Private m_dtBoatDayByDayTotal As BoatDayByDayTotalDataTable

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "dsBoatDayByDayTotal"
        Me.m_dtBoatDayByDayTotal = New BoatDayByDayTotalDataTable()
        Me.Tables.Add(Me.m_dtBoatDayByDayTotal)
    End Sub

    Public ReadOnly Property BoatDayByDayTotal() As BoatDayByDayTotalDataTable
        Get
            Return Me.m_dtBoatDayByDayTotal
        End Get
    End Property

    Public Class BoatDayByDayTotalDataTable
        Inherits TypedTableBase(Of BoatDayByDayTotalRow)

        Public Sub New()
            Me.TableName = "BoatDayByDayTotal"
            Me.Columns.Add("BinBoatID", GetType(Integer))
            Me.Columns.Add("BinDate", GetType(Date))
            Me.Columns.Add("FishSpeciesCommonName", GetType(String))
            Me.Columns.Add("BinDetailsBoatWeight", GetType(Single))
            Me.Columns.Add("FishSpeciesKg", GetType(Boolean))
            Me.Columns.Add("BinGradeMaxWeight", GetType(Single))
            Me.Columns.Add("BinGradeMinWeight", GetType(Single))
            Me.Columns.Add("BinSheetID", GetType(Integer))
        End Sub

        Public Function NewBoatDayByDayTotalRow() As BoatDayByDayTotalRow
            Return CType(Me.NewRow, BoatDayByDayTotalRow)
        End Function

        Public Sub AddBoatDayByDayTotalRow(ByVal row As BoatDayByDayTotalRow)
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New BoatDayByDayTotalRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(BoatDayByDayTotalRow)
        End Function
    End Class

    Public Class BoatDayByDayTotalRow
        Inherits DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

End Class
