' Stand-in for CrystalDecisions.Windows.Forms.CrystalReportViewer (Crystal Reports viewer), written from
' frmReportViewer, which docks it, sets ToolPanelView and ReportSource and calls Refresh. With no
' report engine or templates here it shows what the report would hold: the report's name and template
' path, its parameter values, and a grid of the rows of each data table of the main report and of each
' subreport.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Namespace CrystalDecisions.Windows.Forms

    ''' <summary>
    ''' Only None is defined in this stub; the Crystal Reports enum also has GroupTree and
    ''' ParameterPanel.
    ''' </summary>
    Public Enum ToolPanelViewType
        None = 0
    End Enum

    Public Class CrystalReportViewer
        Inherits UserControl

        Private Const MAX_GRID_HEIGHT As Integer = 400

        Private ReadOnly m_flpPage As New FlowLayoutPanel
        Private m_objReportSource As Object

        ''' <summary>
        ''' Stored only and never read here, unlike Crystal Reports, where it selects the shown
        ''' view.
        ''' </summary>
        Public Property ActiveViewIndex As Integer
        ''' <summary>
        ''' Stored only and never read here, so no tool panel is shown or hidden, unlike Crystal
        ''' Reports, where it picks the side panel beside the report.
        ''' </summary>
        Public Property ToolPanelView As ToolPanelViewType

        Public Sub New()
            m_flpPage.Dock = DockStyle.Fill
            m_flpPage.FlowDirection = FlowDirection.TopDown
            m_flpPage.WrapContents = False
            m_flpPage.AutoScroll = True
            m_flpPage.BackColor = Color.White
            Me.Controls.Add(m_flpPage)
        End Sub

        ''' <summary>
        ''' The report shown: a ReportDocument.
        ''' </summary>
        Public Property ReportSource() As Object
            Get
                Return m_objReportSource
            End Get
            Set(ByVal value As Object)
                m_objReportSource = value
                ShowReport()
            End Set
        End Property

        Public Overrides Sub Refresh()
            ShowReport()
            MyBase.Refresh()
        End Sub

        Private Sub ShowReport()
            m_flpPage.SuspendLayout()
            For Each ctlOld As Control In m_flpPage.Controls.Cast(Of Control)().ToList()
                ctlOld.Dispose()
            Next
            m_flpPage.Controls.Clear()

            Dim rdReport As ReportDocument = TryCast(m_objReportSource, ReportDocument)
            If rdReport Is Nothing Then
                If m_objReportSource IsNot Nothing Then
                    AddText("Report source: " & m_objReportSource.ToString(), True)
                End If
            Else
                AddText("Report: " & rdReport.Name, True)
                If rdReport.FileName IsNot Nothing Then
                    AddText("Template: " & rdReport.FileName, False)
                End If
                AddParameters(rdReport)
                AddData("Main report", rdReport.DataSource)
                For Each rdSubreport As ReportDocument In rdReport.Subreports
                    AddText("Subreport: " & rdSubreport.Name, True)
                    If rdSubreport.ParameterFields.Count > 0 Then
                        AddParameters(rdSubreport)
                    End If
                    AddData("Subreport " & rdSubreport.Name, rdSubreport.DataSource)
                Next
            End If

            m_flpPage.ResumeLayout(True)
            FitWidths()
        End Sub

        Private Sub AddParameters(ByVal rdReport As ReportDocument)
            If rdReport.ParameterFields.Count = 0 Then
                AddText("Parameters: (none)", False)
                Exit Sub
            End If
            Dim lstValues As New List(Of String)
            For Each pfField As ParameterField In rdReport.ParameterFields
                lstValues.Add(pfField.Name & " = " & Convert.ToString(pfField.CurrentValue))
            Next
            AddText("Parameters: " & String.Join(";  ", lstValues), False)
        End Sub

        Private Sub AddData(ByVal strPart As String, ByVal objData As Object)
            If objData Is Nothing Then
                AddText(strPart & ": no data", False)
                Exit Sub
            End If

            If TypeOf objData Is DataSet Then
                For Each dtTable As DataTable In DirectCast(objData, DataSet).Tables
                    AddGrid(strPart, dtTable.TableName, dtTable.DefaultView)
                Next
            ElseIf TypeOf objData Is DataTable Then
                AddGrid(strPart, DirectCast(objData, DataTable).TableName, DirectCast(objData, DataTable).DefaultView)
            ElseIf TypeOf objData Is DataView Then
                AddGrid(strPart, DirectCast(objData, DataView).Table.TableName, DirectCast(objData, DataView))
            Else
                AddText(strPart & ": data of type " & objData.GetType().FullName, False)
            End If
        End Sub

        Private Sub AddGrid(ByVal strPart As String, ByVal strTable As String, ByVal dvRows As DataView)
            AddText(String.Format("{0}, table {1}: {2} row(s)", strPart, strTable, dvRows.Count), False)

            Dim dgvRows As New DataGridView
            dgvRows.Name = strTable
            dgvRows.ReadOnly = True
            dgvRows.AllowUserToAddRows = False
            dgvRows.AllowUserToDeleteRows = False
            dgvRows.RowHeadersVisible = False
            dgvRows.BackgroundColor = Color.White
            dgvRows.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.DisplayedCells
            dgvRows.DataSource = dvRows
            dgvRows.Height = Math.Min(MAX_GRID_HEIGHT, dgvRows.ColumnHeadersHeight + dvRows.Count * dgvRows.RowTemplate.Height + SystemInformation.HorizontalScrollBarHeight + 4)
            m_flpPage.Controls.Add(dgvRows)
        End Sub

        Private Sub AddText(ByVal strText As String, ByVal blnHeading As Boolean)
            Dim lblText As New Label
            lblText.AutoSize = True
            lblText.Text = strText
            If blnHeading Then
                lblText.Font = New Font(Me.Font.FontFamily, Me.Font.Size + 2, FontStyle.Bold)
                lblText.Margin = New Padding(3, 10, 3, 3)
            End If
            m_flpPage.Controls.Add(lblText)
        End Sub

        Protected Overrides Sub OnResize(ByVal e As EventArgs)
            MyBase.OnResize(e)
            FitWidths()
        End Sub

        Private Sub FitWidths()
            Dim intWidth As Integer = m_flpPage.ClientSize.Width - SystemInformation.VerticalScrollBarWidth - 8
            For Each ctlPart As Control In m_flpPage.Controls
                If TypeOf ctlPart Is DataGridView Then
                    ctlPart.Width = Math.Max(100, intWidth)
                End If
            Next
        End Sub

    End Class

End Namespace
