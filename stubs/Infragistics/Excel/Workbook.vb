' Stand-in for Infragistics.Documents.Excel (Infragistics Documents): Workbook, its worksheets, rows and
' cells, handing on to NPOI's HSSF workbook, so that Save writes a real Excel 97-2003 (.xls) file.
Imports NPOI.SS.UserModel

Namespace Infragistics.Documents.Excel

    Public Class Workbook

        Private ReadOnly m_Workbook As New NPOI.HSSF.UserModel.HSSFWorkbook()
        Private ReadOnly m_Worksheets As WorksheetCollection
        Private m_DateStyle As ICellStyle

        Public Sub New()
            m_Worksheets = New WorksheetCollection(Me)
        End Sub

        Public ReadOnly Property Worksheets As WorksheetCollection
            Get
                Return m_Worksheets
            End Get
        End Property

        Friend ReadOnly Property NpoiWorkbook As NPOI.HSSF.UserModel.HSSFWorkbook
            Get
                Return m_Workbook
            End Get
        End Property

        ' The style given to cells holding a date (Excel's built-in "m/d/yy h:mm").
        Friend ReadOnly Property DateStyle As ICellStyle
            Get
                If m_DateStyle Is Nothing Then
                    m_DateStyle = m_Workbook.CreateCellStyle()
                    m_DateStyle.DataFormat = NPOI.HSSF.UserModel.HSSFDataFormat.GetBuiltinFormat("m/d/yy h:mm")
                End If
                Return m_DateStyle
            End Get
        End Property

        ' Writes the workbook to fileName as an .xls file, replacing any file there.
        Public Sub Save(fileName As String)
            Using stream As New IO.FileStream(fileName, IO.FileMode.Create, IO.FileAccess.Write)
                m_Workbook.Write(stream)
            End Using
        End Sub

    End Class

    Public Class WorksheetCollection
        Inherits System.Collections.ObjectModel.ReadOnlyCollection(Of Worksheet)

        Private ReadOnly m_Workbook As Workbook

        Friend Sub New(workbook As Workbook)
            MyBase.New(New List(Of Worksheet)())
            m_Workbook = workbook
        End Sub

        ' Adds a sheet named name at the end (NPOI refuses a name already used or not allowed by Excel).
        Public Function Add(name As String) As Worksheet
            Dim ws As New Worksheet(m_Workbook, m_Workbook.NpoiWorkbook.CreateSheet(name))
            MyBase.Items.Add(ws)
            Return ws
        End Function

    End Class

    Public Class Worksheet

        Private ReadOnly m_Rows As WorksheetRowCollection

        Friend Sub New(workbook As Workbook, sheet As ISheet)
            m_Rows = New WorksheetRowCollection(workbook, sheet)
        End Sub

        Public ReadOnly Property Rows As WorksheetRowCollection
            Get
                Return m_Rows
            End Get
        End Property

    End Class

    Public Class WorksheetRowCollection

        Private ReadOnly m_Workbook As Workbook
        Private ReadOnly m_Sheet As ISheet

        Friend Sub New(workbook As Workbook, sheet As ISheet)
            m_Workbook = workbook
            m_Sheet = sheet
        End Sub

        ' The row at index (from 0), made when first asked for.
        Default Public ReadOnly Property Item(index As Integer) As WorksheetRow
            Get
                Dim row As IRow = m_Sheet.GetRow(index)
                If row Is Nothing Then row = m_Sheet.CreateRow(index)
                Return New WorksheetRow(m_Workbook, row)
            End Get
        End Property

    End Class

    Public Class WorksheetRow

        Private ReadOnly m_Cells As WorksheetCellCollection

        Friend Sub New(workbook As Workbook, row As IRow)
            m_Cells = New WorksheetCellCollection(workbook, row)
        End Sub

        Public ReadOnly Property Cells As WorksheetCellCollection
            Get
                Return m_Cells
            End Get
        End Property

    End Class

    Public Class WorksheetCellCollection

        Private ReadOnly m_Workbook As Workbook
        Private ReadOnly m_Row As IRow

        Friend Sub New(workbook As Workbook, row As IRow)
            m_Workbook = workbook
            m_Row = row
        End Sub

        Default Public ReadOnly Property Item(index As Integer) As WorksheetCell
            Get
                Return New WorksheetCell(m_Workbook, m_Row, index)
            End Get
        End Property

    End Class

    Public Class WorksheetCell

        Private ReadOnly m_Workbook As Workbook
        Private ReadOnly m_Row As IRow
        Private ReadOnly m_intIndex As Integer

        Friend Sub New(workbook As Workbook, row As IRow, index As Integer)
            m_Workbook = workbook
            m_Row = row
            m_intIndex = index
        End Sub

        ' Nothing and DBNull leave the cell blank; numbers are stored as numbers, dates as dates,
        ' booleans as booleans and anything else as its text.
        Public Property Value As Object
            Get
                Dim cell As ICell = m_Row.GetCell(m_intIndex)
                If cell Is Nothing Then Return Nothing
                Select Case cell.CellType
                    Case CellType.Numeric
                        If DateUtil.IsCellDateFormatted(cell) Then Return cell.DateCellValue
                        Return cell.NumericCellValue
                    Case CellType.String
                        Return cell.StringCellValue
                    Case CellType.Boolean
                        Return cell.BooleanCellValue
                    Case Else
                        Return Nothing
                End Select
            End Get
            Set(value As Object)
                Dim cell As ICell = m_Row.GetCell(m_intIndex)
                If cell Is Nothing Then cell = m_Row.CreateCell(m_intIndex)
                If value Is Nothing OrElse TypeOf value Is DBNull Then
                    cell.SetBlank()
                ElseIf TypeOf value Is Date Then
                    cell.SetCellValue(CDate(value))
                    cell.CellStyle = m_Workbook.DateStyle
                ElseIf TypeOf value Is Boolean Then
                    cell.SetCellValue(CBool(value))
                ElseIf TypeOf value Is Single Then
                    ' Through its shortest text, so that a real 12.3 is written as 12.3.
                    cell.SetCellValue(Double.Parse(CSng(value).ToString("R", Globalization.CultureInfo.InvariantCulture), Globalization.CultureInfo.InvariantCulture))
                ElseIf TypeOf value Is Byte OrElse TypeOf value Is SByte OrElse TypeOf value Is Short OrElse TypeOf value Is UShort OrElse
                       TypeOf value Is Integer OrElse TypeOf value Is UInteger OrElse TypeOf value Is Long OrElse TypeOf value Is ULong OrElse
                       TypeOf value Is Double OrElse TypeOf value Is Decimal Then
                    cell.SetCellValue(Convert.ToDouble(value))
                Else
                    ' Any other type is stored here as its ToString text, whereas Infragistics'
                    ' WorksheetCell throws NotSupportedException for a value type it does not
                    ' support.
                    cell.SetCellValue(value.ToString())
                End If
            End Set
        End Property

    End Class

End Namespace
