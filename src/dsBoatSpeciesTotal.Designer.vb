' Typed DataSet dsBoatSpeciesTotal, table "BoatSpeciesTotal": filled by mdlReports.GetBoatSpeciesTotalReport
' Every column allows DBNull.
Public Class dsBoatSpeciesTotal
    Inherits DataSet

    Private m_dtBoatSpeciesTotal As BoatSpeciesTotalDataTable

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "dsBoatSpeciesTotal"
        Me.m_dtBoatSpeciesTotal = New BoatSpeciesTotalDataTable()
        Me.Tables.Add(Me.m_dtBoatSpeciesTotal)
    End Sub

    Public ReadOnly Property BoatSpeciesTotal() As BoatSpeciesTotalDataTable
        Get
            Return Me.m_dtBoatSpeciesTotal
        End Get
    End Property

    Public Class BoatSpeciesTotalDataTable
        Inherits TypedTableBase(Of BoatSpeciesTotalRow)

        Public Sub New()
            Me.TableName = "BoatSpeciesTotal"
            Me.Columns.Add("BinDetailsBoatID", GetType(Integer))
            Me.Columns.Add("BoatName", GetType(String))
            Me.Columns.Add("FishSpeciesCommonName", GetType(String))
            Me.Columns.Add("BinDetailsBoatWeight", GetType(Single))
            Me.Columns.Add("BinDetailsFishSpeciesID", GetType(Integer))
            Me.Columns.Add("FishSpeciesKg", GetType(Boolean))
            Me.Columns.Add("BinGradeMaxWeight", GetType(Single))
            Me.Columns.Add("BinGradeMinWeight", GetType(Single))
        End Sub

        Public Function NewBoatSpeciesTotalRow() As BoatSpeciesTotalRow
            Return CType(Me.NewRow, BoatSpeciesTotalRow)
        End Function

        Public Sub AddBoatSpeciesTotalRow(ByVal row As BoatSpeciesTotalRow)
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New BoatSpeciesTotalRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(BoatSpeciesTotalRow)
        End Function
    End Class

    Public Class BoatSpeciesTotalRow
        Inherits DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

End Class
