' Stand-in for CrystalDecisions.CrystalReports.Engine.ReportDocument and the engine types it hands out
' (Crystal Reports engine: a renderer), written from its callers frmReportViewer, the rpt*.Designer.vb
' classes and the Cached*.vb wrappers. It renders nothing itself: it keeps what the program gives the
' report (template path, main data, subreport data by name, parameter values, print settings) for
' CrystalReportViewer to show. The .rpt templates are not in the repository, so Load records the path
' and reads no file, and the report definition has no sections.
Imports System.ComponentModel
Imports System.IO
Imports CrystalDecisions.Shared

Namespace CrystalDecisions.CrystalReports.Engine

    Public Class ReportDocument
        Inherits Component

        Private m_strFileName As String
        Private m_strName As String
        Private m_objDataSource As Object
        Private ReadOnly m_pfParameterFields As New ParameterFields
        Private ReadOnly m_scSubreports As New SubreportCollection
        Private ReadOnly m_poPrintOptions As New PrintOptions
        Private ReadOnly m_rdReportDefinition As New ReportDefinition
        Private m_intPrintedCopies As Integer

        Public Sub New()
        End Sub

        Friend Sub New(ByVal strSubreportName As String)
            m_strName = strSubreportName
        End Sub

        ''' <summary>
        ''' Records the template path; the file is not read.
        ''' </summary>
        Public Sub Load(ByVal filename As String)
            m_strFileName = filename
            m_strName = Path.GetFileName(filename)
        End Sub

        ''' <summary>
        ''' The path given to Load, or Nothing.
        ''' </summary>
        Public ReadOnly Property FileName() As String
            Get
                Return m_strFileName
            End Get
        End Property

        ''' <summary>
        ''' The template's file name for a loaded report, the subreport's name for a subreport.
        ''' </summary>
        Public Overridable ReadOnly Property Name() As String
            Get
                Return m_strName
            End Get
        End Property

        ''' <summary>
        ''' Takes the report's data: a DataSet, DataTable or DataView.
        ''' </summary>
        Public Sub SetDataSource(ByVal dataSource As Object)
            m_objDataSource = dataSource
        End Sub

        ''' <summary>
        ''' The data given to SetDataSource, or Nothing.
        ''' </summary>
        Public ReadOnly Property DataSource() As Object
            Get
                Return m_objDataSource
            End Get
        End Property

        Public Sub SetParameterValue(ByVal name As String, ByVal val As Object)
            m_pfParameterFields.SetValue(name, val)
        End Sub

        Public ReadOnly Property ParameterFields() As ParameterFields
            Get
                Return m_pfParameterFields
            End Get
        End Property

        ''' <summary>
        ''' The subreports by name; a name not seen before adds an empty subreport of that name.
        ''' </summary>
        Public ReadOnly Property Subreports() As SubreportCollection
            Get
                Return m_scSubreports
            End Get
        End Property

        Public ReadOnly Property PrintOptions() As PrintOptions
            Get
                Return m_poPrintOptions
            End Get
        End Property

        ''' <summary>
        ''' Records a print of nCopies copies to PrintOptions.PrinterName; no printer is driven.
        ''' </summary>
        Public Sub PrintToPrinter(ByVal nCopies As Integer, ByVal collated As Boolean, ByVal startPageN As Integer, ByVal endPageN As Integer)
            m_intPrintedCopies += nCopies
        End Sub

        ''' <summary>
        ''' How many copies PrintToPrinter has been asked for.
        ''' </summary>
        Public ReadOnly Property PrintedCopies() As Integer
            Get
                Return m_intPrintedCopies
            End Get
        End Property

        Public ReadOnly Property ReportDefinition() As ReportDefinition
            Get
                Return m_rdReportDefinition
            End Get
        End Property

        Public ReadOnly Property DataDefinition() As DataDefinition
            Get
                Return New DataDefinition(m_pfParameterFields)
            End Get
        End Property

    End Class

    ''' <summary>
    ''' A report's subreports, each a ReportDocument looked up by name (case-insensitive).
    ''' </summary>
    Public Class SubreportCollection
        Implements IEnumerable(Of ReportDocument)

        Private ReadOnly m_lstSubreports As New List(Of ReportDocument)

        Default Public ReadOnly Property Item(ByVal subreportName As String) As ReportDocument
            Get
                For Each rdSubreport As ReportDocument In m_lstSubreports
                    If String.Equals(rdSubreport.Name, subreportName, StringComparison.OrdinalIgnoreCase) Then
                        Return rdSubreport
                    End If
                Next
                Dim rdNew As New ReportDocument(subreportName)
                m_lstSubreports.Add(rdNew)
                Return rdNew
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return m_lstSubreports.Count
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator(Of ReportDocument) Implements IEnumerable(Of ReportDocument).GetEnumerator
            Return m_lstSubreports.GetEnumerator()
        End Function

        Private Function GetEnumeratorObject() As IEnumerator Implements IEnumerable.GetEnumerator
            Return m_lstSubreports.GetEnumerator()
        End Function

    End Class

    Public Class PrintOptions

        Private m_pmPageMargins As PageMargins

        Public Property PrinterName As String
        Public Property PaperSize As PaperSize

        Public Sub ApplyPageMargins(ByVal margins As PageMargins)
            m_pmPageMargins = margins
        End Sub

        Public ReadOnly Property PageMargins() As PageMargins
            Get
                Return m_pmPageMargins
            End Get
        End Property

    End Class

    ''' <summary>
    ''' The layout of a report: its sections, which come from the template.
    ''' </summary>
    Public Class ReportDefinition

        Private ReadOnly m_scSections As New Sections

        Public ReadOnly Property Sections() As Sections
            Get
                Return m_scSections
            End Get
        End Property

    End Class

    Public Class Sections

        Private ReadOnly m_lstSections As New List(Of Section)

        Default Public ReadOnly Property Item(ByVal index As Integer) As Section
            Get
                Return m_lstSections(index)
            End Get
        End Property

    End Class

    Public Class Section
    End Class

    ''' <summary>
    ''' The data side of a report: its parameter fields.
    ''' </summary>
    Public Class DataDefinition

        Private ReadOnly m_pfParameterFields As ParameterFields

        Friend Sub New(ByVal pfParameterFields As ParameterFields)
            m_pfParameterFields = pfParameterFields
        End Sub

        Public ReadOnly Property ParameterFields() As ParameterFields
            Get
                Return m_pfParameterFields
            End Get
        End Property

    End Class

End Namespace
