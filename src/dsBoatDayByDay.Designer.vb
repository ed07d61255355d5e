' Typed DataSet dsBoatDayByDay, table "BoatDayByDay": filled by mdlReports.GetBoatDayByDayReport
' Every column allows DBNull.
Public Class dsBoatDayByDay
    Inherits DataSet

    Private m_dtBoatDayByDay As BoatDayByDayDataTable

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "dsBoatDayByDay"
        Me.m_dtBoatDayByDay = New BoatDayByDayDataTable()
        Me.Tables.Add(Me.m_dtBoatDayByDay)
    End Sub

    Public ReadOnly Property BoatDayByDay() As BoatDayByDayDataTable
        Get
            Return Me.m_dtBoatDayByDay
        End Get
    End Property

    Public Class BoatDayByDayDataTable
        Inherits TypedTableBase(Of BoatDayByDayRow)

        Public Sub New()
            Me.TableName = "BoatDayByDay"
            Me.Columns.Add("BoatName", GetType(String))
            Me.Columns.Add("BinBoatID", GetType(Integer))
            Me.Columns.Add("BinDate", GetType(Date))
            Me.Columns.Add("FishSpeciesCommonName", GetType(String))
            Me.Columns.Add("BinDetailsBoatWeight", GetType(Single))
            Me.Columns.Add("FishSpeciesKg", GetType(Boolean))
            Me.Columns.Add("BinGradeMaxWeight", GetType(Single))
            Me.Columns.Add("BinGradeMinWeight", GetType(Single))
            Me.Columns.Add("BinSheetID", GetType(Integer))
        End Sub

        Public Function NewBoatDayByDayRow() As BoatDayByDayRow
            Return CType(Me.NewRow, BoatDayByDayRow)
        End Function

        Public Sub AddBoatDayByDayRow(ByVal row As BoatDayByDayRow)
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New BoatDayByDayRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(BoatDayByDayRow)
        End Function
    End Class

    Public Class BoatDayByDayRow
        Inherits DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

End Class
