' Builds the grader form, giving it a new data form and four empty tables before its controls are
' created.
Partial Public Class frmGraderInterface

    Private m_fGraderDataForm As New frmGraderData

    Public Sub New()
        ' The tables are assigned before InitializeComponent, so they already exist while the
        ' controls are built.
        Destinations = New DataTable()
        Products = New DataTable()
        Boats = New DataTable()
        Species = New DataTable()
        InitializeComponent()
    End Sub

End Class
