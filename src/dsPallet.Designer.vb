' Typed DataSet dsPallet, table "Pallet": filled by mdlReports.GetPalletSelected
' Every column allows DBNull.
Public Class dsPallet
    Inherits DataSet

    Private m_dtPallet As PalletDataTable

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "dsPallet"
        Me.m_dtPallet = New PalletDataTable()
        Me.Tables.Add(Me.m_dtPallet)
    End Sub

    Public ReadOnly Property Pallet() As PalletDataTable
        Get
            Return Me.m_dtPallet
        End Get
    End Property

    Public Class PalletDataTable
        Inherits TypedTableBase(Of PalletRow)

        Public Sub New()
            Me.TableName = "Pallet"
            Me.Columns.Add("PalletID", GetType(Integer))
        End Sub

        Public Function NewPalletRow() As PalletRow
            Return CType(Me.NewRow, PalletRow)
        End Function

        Public Sub AddPalletRow(ByVal row As PalletRow)
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New PalletRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(PalletRow)
        End Function
    End Class

    Public Class PalletRow
        Inherits DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

End Class
