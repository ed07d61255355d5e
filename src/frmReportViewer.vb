' Loads a Crystal Reports file, binds data and parameter values to it, then shows it in a
' maximized viewer or sends it to a printer. The constructor stores the file name, data set and
' printer, then calls LoadReport, so the ReportDocument is ready before the Load handler gives it
' to the viewer or PrintReport is called. The document is shared state: PrintReport disposes it
' after printing, and the Disposed handler disposes it if it is still set.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

Public Class frmReportViewer

    Private m_rdReport As ReportDocument
    Private m_dsSource As DataSet
    Private m_strPrinter As String = "Printer Name Here" 'Put Printer Name Here
    Private m_strReportPath As String = ""
    Private m_intNoOfCopies As Int32 = 1
    Private m_strReportFile As String

    ''' <summary>
    ''' Prints to the printer named in the constructor, with zero margins and the default paper
    ''' size; page range 0 to 0 prints the whole report, uncollated.
    ''' </summary>
    Public Sub PrintReport()
        m_rdReport.PrintOptions.PrinterName = m_strPrinter
        m_rdReport.PrintOptions.ApplyPageMargins(New PageMargins(0, 0, 0, 0))
        m_rdReport.PrintOptions.PaperSize = PaperSize.DefaultPaperSize
        ' The Finally block releases the report even if printing throws, so the document should
        ' not be used again after this call.
        Try
            m_rdReport.PrintToPrinter(m_intNoOfCopies, False, 0, 0)
        Finally
            m_rdReport.Dispose()
        End Try
    End Sub

    Private Sub LoadReport(ByVal dcSubReports As Dictionary(Of String, DataSet), _
                                ByVal dcParameters As Dictionary(Of String, String))

        m_rdReport = New ReportDocument
        m_strReportPath = _
                  System.IO.Path.Combine(Settings.ReportPath, m_strReportFile)

        m_rdReport.Load(m_strReportPath)

        ' With no data source, the main report uses its own connection.
        If m_dsSource IsNot Nothing Then
            ' Set Main Report
            m_rdReport.SetDataSource(m_dsSource.Tables(0).DefaultView)
        End If

        ' Each key must name a subreport in the loaded file; the whole DataSet is bound, while the
        ' main report gets only the first table's default view.
        For Each kvpSubReport As KeyValuePair(Of String, DataSet) In dcSubReports
            m_rdReport.Subreports(kvpSubReport.Key).SetDataSource(kvpSubReport.Value)
        Next

        For Each kvpParam As KeyValuePair(Of String, String) In dcParameters
            m_rdReport.SetParameterValue(kvpParam.Key, kvpParam.Value)
        Next

    End Sub

    Public Sub New(ByVal strReportFile As String, _
                   ByVal dsDataSource As DataSet, _
                   ByVal dcSubReports As Dictionary(Of String, DataSet), _
                   ByVal dcParameters As Dictionary(Of String, String), _
                   Optional ByVal strPrinter As String = "")

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_strPrinter = strPrinter
        Me.m_strReportFile = strReportFile
        m_dsSource = dsDataSource
        ' The report is built here, before the form is shown, so PrintReport works without the
        ' form ever being displayed.
        LoadReport(dcSubReports, dcParameters)

    End Sub

    Private Sub frmReportViewer_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Hiding the tool panel gives the report the full viewer area.
        crvReport.ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.None
        crvReport.ReportSource = m_rdReport
        crvReport.Refresh()
        Me.WindowState = FormWindowState.Maximized
    End Sub

    Private Sub frmReportViewer_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        If m_rdReport IsNot Nothing Then
            m_rdReport.Dispose()
        End If
    End Sub
End Class
