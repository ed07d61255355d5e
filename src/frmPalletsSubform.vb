Imports System.Windows.Forms

Public Class frmPalletsSubform

#Region "Declarations"
    'TO HOLD THE DATASOURCE 
    ''' Datasource of dataset
    Private _DataSource As New DataSet
#End Region

#Region "Properties"
    ''' <summary>
    ''' Gets or sets the Dataset
    ''' </summary>
    ''' <value>
    ''' Dataset
    ''' </value>
    ''' <returns>
    ''' Dataset
    ''' </returns>
    Property DataSource() As DataSet
        Get
            Return _DataSource
        End Get
        Set(ByVal value As DataSet)
            ' Stores the reference as given, Nothing included.
            _DataSource = value
        End Set
    End Property

#End Region

#Region "Events"
    ''' <summary>
    ''' Form Load Event 
    ''' </summary>
    ''' <param name="sender">
    ''' Form
    ''' </param>
    ''' <param name="e">
    ''' Form Load event
    ''' </param>
    ''' <remarks></remarks>
    Private Sub frmPalletsSubform_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The grid is bound only here, at Load, so DataSource must be set before the control is
        ' first shown; later assignments do not reach the grid.
        dgGrid.DataSource = DataSource
        dgGrid.Invalidate()
    End Sub
#End Region

End Class
