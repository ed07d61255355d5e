' Stand-in for Existco.ExLabel.SDK.ExLabelPrinting (the ExLabel label printer SDK: a device), written
' from its caller mdlReports.PrintExLabel. Instead of sending labels to a printer it writes each label
' it is asked to print (template, printer, copy number and the row's field values) to a plain text
' file, one file per print job, in the folder named by the environment variable EXLABEL_OUTPUT, or
' else in the folder "printed-labels" under the system temp folder. It checks no licence.
Imports System.IO
Imports System.Text

Namespace Existco.ExLabel.SDK

    Public Class ExLabelPrinting

        Private Const OUTPUT_FOLDER_VARIABLE As String = "EXLABEL_OUTPUT"
        Private Const DEFAULT_OUTPUT_FOLDER As String = "printed-labels"

        Private Shared s_intJobNumber As Integer

        Public Property ExLabelFilePath As String
        Public Property PrinterName As String
        Public Property NumberOfCopies As Integer = 1

        Public Sub New(ByVal strLicenseOwner As String, ByVal strLicenseKey As String)
        End Sub

        ''' <summary>
        ''' The folder the printed labels are written to.
        ''' </summary>
        Public Shared ReadOnly Property OutputFolder() As String
            Get
                Dim strFolder As String = Environment.GetEnvironmentVariable(OUTPUT_FOLDER_VARIABLE)
                If String.IsNullOrEmpty(strFolder) Then
                    strFolder = Path.Combine(Path.GetTempPath(), DEFAULT_OUTPUT_FOLDER)
                End If
                Return strFolder
            End Get
        End Property

        ''' <summary>
        ''' Prints one label per row of dtData, NumberOfCopies times each, and returns nothing.
        ''' </summary>
        Public Sub PrintLabel(ByVal dtData As DataTable)
            Dim sbJob As New StringBuilder
            Dim intLabel As Integer = 0

            sbJob.AppendLine("Template: " & ExLabelFilePath)
            sbJob.AppendLine("Printer: " & PrinterName)
            sbJob.AppendLine("Copies: " & NumberOfCopies.ToString())
            sbJob.AppendLine("Rows: " & dtData.Rows.Count.ToString())

            For Each drRow As DataRow In dtData.Rows
                For intCopy As Integer = 1 To NumberOfCopies
                    intLabel += 1
                    sbJob.AppendLine()
                    sbJob.AppendLine(String.Format("Label {0}: row {1}, copy {2} of {3}", intLabel, dtData.Rows.IndexOf(drRow) + 1, intCopy, NumberOfCopies))
                    For Each dcColumn As DataColumn In dtData.Columns
                        sbJob.AppendLine(dcColumn.ColumnName & " = " & FieldText(drRow(dcColumn)))
                    Next
                Next
            Next

            Directory.CreateDirectory(OutputFolder)
            Dim intJob As Integer = Threading.Interlocked.Increment(s_intJobNumber)
            Dim strFile As String = Path.Combine(OutputFolder, String.Format("label-{0:yyyyMMdd-HHmmss-fff}-{1}-{2}.txt", Date.Now, Diagnostics.Process.GetCurrentProcess().Id, intJob))
            File.WriteAllText(strFile, sbJob.ToString())
        End Sub

        Private Shared Function FieldText(ByVal objValue As Object) As String
            If objValue Is Nothing OrElse IsDBNull(objValue) Then
                Return "(null)"
            End If
            Return Convert.ToString(objValue, Globalization.CultureInfo.InvariantCulture)
        End Function

    End Class

End Namespace
