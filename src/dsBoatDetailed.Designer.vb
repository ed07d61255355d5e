' Typed DataSet dsBoatDetailed, table "BoatDetailed": filled by mdlReports.GetBoatDetailedReport
' Every column allows DBNull.
Public Class dsBoatDetailed
    Inherits DataSet

    Private m_dtBoatDetailed As BoatDetailedDataTable

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "dsBoatDetailed"
        Me.m_dtBoatDetailed = New BoatDetailedDataTable()
        Me.Tables.Add(Me.m_dtBoatDetailed)
    End Sub

    Public ReadOnly Property BoatDetailed() As BoatDetailedDataTable
        Get
            Return Me.m_dtBoatDetailed
        End Get
    End Property

    Public Class BoatDetailedDataTable
        Inherits TypedTableBase(Of BoatDetailedRow)

        Public Sub New()
            Me.TableName = "BoatDetailed"
            Me.Columns.Add("BinDetailsBoatID", GetType(Integer))
            Me.Columns.Add("DestinationName", GetType(String))
            Me.Columns.Add("BinDetailsBoatWeight", GetType(Single))
            Me.Columns.Add("BinDetailsID", GetType(Integer))
            Me.Columns.Add("BinDestinationID", GetType(Integer))
            Me.Columns.Add("FishSpeciesCommonName", GetType(String))
            Me.Columns.Add("BinDetailsFishSpeciesID", GetType(Integer))
            Me.Columns.Add("BinDetailsBoatCount", GetType(Integer))
            Me.Columns.Add("BinDate", GetType(Date))
            Me.Columns.Add("BoatName", GetType(String))
            Me.Columns.Add("BinMix", GetType(Boolean))
            Me.Columns.Add("FishSpeciesKg", GetType(Boolean))
            Me.Columns.Add("BinGradeMaxWeight", GetType(Single))
            Me.Columns.Add("BinGradeMinWeight", GetType(Single))
            Me.Columns.Add("BinSheetID", GetType(Integer))
        End Sub

        Public Function NewBoatDetailedRow() As BoatDetailedRow
            Return CType(Me.NewRow, BoatDetailedRow)
        End Function

        Public Sub AddBoatDetailedRow(ByVal row As BoatDetailedRow)
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New BoatDetailedRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(BoatDetailedRow)
        End Function
    End Class

    Public Class BoatDetailedRow
        Inherits DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

End Class
