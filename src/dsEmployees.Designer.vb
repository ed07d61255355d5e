' Typed DataSet dsEmployees, table "Employees": filled by mdlReports.GetEmployeeReport
' Every column allows DBNull.
Public Class dsEmployees
    Inherits DataSet

    Private m_dtEmployees As EmployeesDataTable

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "dsEmployees"
        Me.m_dtEmployees = New EmployeesDataTable()
        Me.Tables.Add(Me.m_dtEmployees)
    End Sub

    Public ReadOnly Property Employees() As EmployeesDataTable
        Get
            Return Me.m_dtEmployees
        End Get
    End Property

    Public Class EmployeesDataTable
        Inherits TypedTableBase(Of EmployeesRow)

        Public Sub New()
            Me.TableName = "Employees"
            Me.Columns.Add("EmployeeID", GetType(Integer))
            Me.Columns.Add("FirstName", GetType(String))
            Me.Columns.Add("LastName", GetType(String))
            Me.Columns.Add("Address", GetType(String))
            Me.Columns.Add("Suburb", GetType(String))
            Me.Columns.Add("Post_Code", GetType(String))
            Me.Columns.Add("State", GetType(String))
            Me.Columns.Add("Country", GetType(String))
            Me.Columns.Add("DateOfBirth", GetType(Date))
            Me.Columns.Add("HomePhone", GetType(String))
            Me.Columns.Add("WorkPhone", GetType(String))
            Me.Columns.Add("MobilePhone", GetType(String))
            Me.Columns.Add("Email", GetType(String))
            Me.Columns.Add("UserName", GetType(String))
            Me.Columns.Add("Password", GetType(String))
            Me.Columns.Add("Master", GetType(Boolean))
            Me.Columns.Add("Logged", GetType(Boolean))
            Me.Columns.Add("SSMA_TimeStamp", GetType(Byte()))
        End Sub

        Public Function NewEmployeesRow() As EmployeesRow
            Return CType(Me.NewRow, EmployeesRow)
        End Function

        Public Sub AddEmployeesRow(ByVal row As EmployeesRow)
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New EmployeesRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(EmployeesRow)
        End Function
    End Class

    Public Class EmployeesRow
        Inherits DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

End Class
