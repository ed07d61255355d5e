Imports Infragistics.Documents.Excel

''' <summary>
''' Report launcher form. Most report buttons read the same filter boxes (sheet numbers, start and
''' end dates, boats, destinations) and turn them into SQL condition text through the
''' CreateReport...Filter helpers. A data class uses that text to return a DataTable, and an
''' mdlReports method converts the table. The result goes to frmReportViewer together with subreport
''' data keyed by .rpt file name and a dictionary of display values. Each report handler uses On
''' Error GoTo, so a failure ends in a message box instead of an unhandled exception.
''' </summary>
Public Class frmReports

    ''' <summary>
    ''' Opens the form maximized when it loads, giving the buttons and filter boxes the whole
    ''' screen.
    ''' </summary>
    Private Sub frmReports_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized
    End Sub

    Private Sub frmReports_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint

    End Sub


    ''' <summary>
    ''' Destination report with mix and species subreports. It checks the guard, builds one combined
    ''' filter, runs three queries with that filter and packages the two subreport tables by .rpt
    ''' name. It then shows the main destination report modally. All three queries receive the
    ''' filter behind a HAVING prefix.
    ''' </summary>
    Private Sub btnrptSheetsDestination_Click(sender As Object, e As EventArgs) Handles btnrptSheetsDestination.Click
        ' Any runtime error after this point jumps to the label at the end of the method,
        ' including errors inside the data calls or the viewer. The Exit Sub just before the label
        ' keeps the normal path from running into the error code.
        On Error GoTo cmdrptSheetsDestination_Click_Error

        Dim strReportFilter As String
        Dim strBoatFilter As String
        Dim strNewBoatFilter As String
        Dim strDestinationsFilter As String
        Dim objDestinationMix As DataTable
        Dim objDestinationSpecies As DataTable
        Dim objDestination As DataTable
        Dim dicDataSets As Dictionary(Of String, DataSet)
        Dim dicUserDetails As Dictionary(Of String, String)


        ' The guard exits only when both the sheet-number text and the start-date text are
        ' Nothing. An empty string is not Nothing, so empty boxes pass the check and the filter
        ' helpers receive empty strings.
        If txtSheets.Text Is Nothing And txtStartDate.Text Is Nothing Then
            blnPrompt = MsgBox("You did not select any sheet numbers or date range, Please select sheet numbers or date range.", vbCritical, "Sheet Number Error")
            Exit Sub
        End If

        ' Sheet-number and date-range conditions form the base filter. The boat and destination
        ' helpers are always called, but their output is used below only when the matching text
        ' box has text.
        strReportFilter = CreateReportSheetsFilter(txtSheets.Text, txtStartDate.Text, txtEndDate.Text)
        strBoatFilter = CreateReportBoatsFilter(txtBoats.Text)
        ' Rewrites each bracketed [BoatID] in the boat condition to [BinBoatID]. Only the exact
        ' bracketed form matches, so unbracketed BoatID text is left as it is.
        strNewBoatFilter = Replace(strBoatFilter, "[BoatID]", "[BinBoatID]")
        strDestinationsFilter = CreateReportDestinationsFilter(txtDestinations.Text)

        ' Join rule used throughout the form. When the filter so far is blank, IIf yields "" and
        ' the new clause stands alone; otherwise " And " is put between them. For example, sheets
        ' filter "S" and boats clause "B" give "S And B", while a blank sheets filter gives just
        ' "B". VB's IIf evaluates both branches, which costs nothing here because both are plain
        ' concatenations.
        If Not (txtBoats.Text Is Nothing Or txtBoats.Text = "") Then
            strReportFilter = IIf(String.IsNullOrWhiteSpace(strReportFilter), "", strReportFilter & " And ") & strNewBoatFilter
        End If

        ' Destinations are appended last, so with all three filters present the text reads "S And
        ' B And D".
        If Not (txtDestinations.Text Is Nothing Or txtDestinations.Text = "") Then
            strReportFilter = IIf(String.IsNullOrWhiteSpace(strReportFilter), "", strReportFilter & " And ") & strDestinationsFilter
        End If

        ' The mix query gets a fixed condition on tblBin.BinMix = 1 in front of the user filter,
        ' for example "HAVING (((tblBin.BinMix)=1)) AND S And B". A blank user filter sends an
        ' empty string, so the BinMix condition is dropped as well and no HAVING text is sent.
        objDestinationMix = clsDbtblDestination.GetDestinationMix(IIf(String.IsNullOrWhiteSpace(strReportFilter), "", "HAVING (((tblBin.BinMix)=1)) AND " & strReportFilter))
        ' The species query and the main destination query get the same user filter with only
        ' "HAVING " in front.
        objDestinationSpecies = clsDbtblDestination.GetDestinationSpecies(IIf(String.IsNullOrWhiteSpace(strReportFilter), "", "HAVING " & strReportFilter))

        objDestination = clsDbtblDestination.GetDestination(IIf(String.IsNullOrWhiteSpace(strReportFilter), "", "HAVING " & strReportFilter))

        ' Subreport data is keyed by the subreport's .rpt file name and passed to the viewer
        ' beside the main report's data. Each key is added only once, because Dictionary.Add
        ' throws on a duplicate key.
        dicDataSets = New Dictionary(Of String, DataSet)
        dicDataSets.Add("rptDestinationMix.rpt", GetDestinationMixReport(objDestinationMix))
        dicDataSets.Add("rptDestinationSpecies.rpt", GetDestinationSpeciesReport(objDestinationSpecies))

        ' The raw text-box values are stored under the keys Sheets, StartDate and EndDate, not
        ' parsed dates.
        dicUserDetails = New Dictionary(Of String, String)
        dicUserDetails.Add("Sheets", txtSheets.Text)
        dicUserDetails.Add("StartDate", txtStartDate.Text)
        dicUserDetails.Add("EndDate", txtEndDate.Text)

        ' The viewer is shown modally and disposed when the Using block ends. All queries have
        ' already run by then, and nothing in this handler uses the dialog after it closes.
        Using InputForm As frmReportViewer = New frmReportViewer("rptDestination.rpt", mdlReports.GetDestinationReport(objDestination), dicDataSets, dicUserDetails, "")
            InputForm.ShowDialog()
        End Using

        Exit Sub

' Error path: shows the error number and description with a caption naming the handler, then
' returns without retrying.
cmdrptSheetsDestination_Click_Error:

        Dim intErrNum As Integer
        intErrNum = Err.Number
        MsgBox("Error " & Err.Number & ": " & Err.Description, vbCritical, "Form_frmReports.cmdrptSheetsDestination_Click")

    End Sub

    ''' <summary>
    ''' Summarised destination report. It builds the filter and the mix and species subreports in
    ''' the same way as the destination report. The main table comes from GetDestinationSummary and
    ''' is shown through rptDestinationSummary.rpt.
    ''' </summary>
    Private Sub btnrptSheetsDestinationSummerised_Click(sender As Object, e As EventArgs) Handles btnrptSheetsDestinationSummerised.Click
        On Error GoTo cmdrptSheetsDestinationSummerise_Click_Error

        Dim strReportFilter As String
        Dim strBoatFilter As String
        Dim strNewBoatFilter As String
        Dim strDestinationsFilter As String
        Dim objDestinationMix As DataTable
        Dim objDestinationSpecies As DataTable
        Dim objDestinationSummary As DataTable
        Dim dicDataSets As Dictionary(Of String, DataSet)
        Dim dicUserDetails As Dictionary(Of String, String)


        If txtSheets.Text Is Nothing And txtStartDate.Text Is Nothing Then
            blnPrompt = MsgBox("You did not select any sheet numbers or date range, Please select sheet numbers or date range.", vbCritical, "Sheet Number Error")
            Exit Sub
        End If

        strReportFilter = CreateReportSheetsFilter(txtSheets.Text, txtStartDate.Text, txtEndDate.Text)
        strBoatFilter = CreateReportBoatsFilter(txtBoats.Text)
        strNewBoatFilter = Replace(strBoatFilter, "[BoatID]", "[BinBoatID]")
        strDestinationsFilter = CreateReportDestinationsFilter(txtDestinations.Text)

        If Not (txtBoats.Text Is Nothing Or txtBoats.Text = "") Then
            strReportFilter = IIf(String.IsNullOrWhiteSpace(strReportFilter), "", strReportFilter & " And ") & strNewBoatFilter
        End If

        If Not (txtDestinations.Text Is Nothing Or txtDestinations.Text = "") Then
            strReportFilter = IIf(String.IsNullOrWhiteSpace(strReportFilter), "", strReportFilter & " And ") & strDestinationsFilter
        End If

        objDestinationMix = clsDbtblDestination.GetDestinationMix(IIf(String.IsNullOrWhiteSpace(strReportFilter), "", "HAVING (((tblBin.BinMix)=1)) AND " & strReportFilter))
        objDestinationSpecies = clsDbtblDestination.GetDestinationSpecies(IIf(String.IsNullOrWhiteSpace(strReportFilter), "", "HAVING " & strReportFilter))
        ' The summary query gets the plain HAVING prefix, like the species query, without the
        ' BinMix condition.
        objDestinationSummary = clsDbtblDestination.GetDestinationSummary(IIf(String.IsNullOrWhiteSpace(strReportFilter), "", "HAVING " & strReportFilter))

        dicDataSets = New Dictionary(Of String, DataSet)
        dicDataSets.Add("rptDestinationMix.rpt", GetDestinationMixReport(objDestinationMix))
        dicDataSets.Add("rptDestinationSpecies.rpt", GetDestinationSpeciesReport(objDestinationSpecies))

        dicUserDetails = New Dictionary(Of String, String)
        dicUserDetails.Add("Sheets", txtSheets.Text)
        dicUserDetails.Add("StartDate", txtStartDate.Text)
        dicUserDetails.Add("EndDate", txtEndDate.Text)

        ' Only the main report file and the data conversion method differ from the destination
        ' report. The display dictionary holds the same three keys.
        Using InputForm As frmReportViewer = New frmReportViewer("rptDestinationSummary.rpt", mdlReports.GetDestinationSummaryReport(objDestinationSummary), dicDataSets, dicUserDetails, "")
            InputForm.ShowDialog()
        End Using

        Exit Sub

cmdrptSheetsDestinationSummerise_Click_Error:

        Dim intErrNum As Integer
        intErrNum = Err.Number
        MsgBox("Error " & Err.Number & ": " & Err.Description, vbCritical, "Form_frmReports.cmdrptSheetsDestinationSummerised_Click")

    End Sub

    ''' <summary>
    ''' Percentage report. It first asks the user for a bin count, then runs the percentage versions
    ''' of the mix and destination queries. It registers only one subreport, the percentage mix, and
    ''' passes the bin count to the viewer under BinsReq.
    ''' </summary>
    Private Sub btnrptSheetsDestinationPercentage_Click(sender As Object, e As EventArgs) Handles btnrptSheetsDestinationPercentage.Click
        On Error GoTo cmdrptSheetsDestinationPercentage_Click_Error
        Dim strReportFilter As String
        Dim strBoatFilter As String
        Dim strNewBoatFilter As String
        Dim strDestinationsFilter As String
        Dim objDestinationMix As DataTable
        Dim objDestinationPercentage As DataTable
        Dim dicDataSets As Dictionary(Of String, DataSet)
        Dim dicUserDetails As Dictionary(Of String, String)
        ' Holds the InputBox reply after VB converts it to a number.
        Dim intBinsReq As Long


        If txtSheets.Text Is Nothing And txtStartDate.Text Is Nothing Then
            blnPrompt = MsgBox("You did not select any sheet numbers or date range, Please select sheet numbers or date range.", vbCritical, "Sheet Number Error")
            Exit Sub
        End If

        ' InputBox returns text, which VB converts to Long when it is assigned here. A non-numeric
        ' reply, or Cancel, fails the conversion and jumps to the error label, so no report opens.
        ' The prompt comes before any filter building or query.
        intBinsReq = InputBox("Please enter number of bins : ", "Percentage bins calculation")

        strReportFilter = CreateReportSheetsFilter(txtSheets.Text, txtStartDate.Text, txtEndDate.Text)
        strBoatFilter = CreateReportBoatsFilter(txtBoats.Text)
        strNewBoatFilter = Replace(strBoatFilter, "[BoatID]", "[BinBoatID]")
        strDestinationsFilter = CreateReportDestinationsFilter(txtDestinations.Text)

        If Not (txtBoats.Text Is Nothing Or txtBoats.Text = "") Then
            strReportFilter = IIf(String.IsNullOrWhiteSpace(strReportFilter), "", strReportFilter & " And ") & strNewBoatFilter
        End If

        If Not (txtDestinations.Text Is Nothing Or txtDestinations.Text = "") Then
            strReportFilter = IIf(String.IsNullOrWhiteSpace(strReportFilter), "", strReportFilter & " And ") & strDestinationsFilter
        End If

        ' Uses the same BinMix prefix as the other mix queries, but calls
        ' GetDestinationPercentageMix.
        objDestinationMix = clsDbtblDestination.GetDestinationPercentageMix(IIf(String.IsNullOrWhiteSpace(strReportFilter), "", "HAVING (((tblBin.BinMix)=1)) AND " & strReportFilter))
        objDestinationPercentage = clsDbtblDestination.GetDestinationPercentage(IIf(String.IsNullOrWhiteSpace(strReportFilter), "", "HAVING " & strReportFilter))

        dicDataSets = New Dictionary(Of String, DataSet)
        dicDataSets.Add("rptDestinationPercentageMix.rpt", GetDestinationPercentageMixReport(objDestinationMix))

        dicUserDetails = New Dictionary(Of String, String)
        dicUserDetails.Add("Sheets", txtSheets.Text)
        dicUserDetails.Add("StartDate", txtStartDate.Text)
        dicUserDetails.Add("EndDate", txtEndDate.Text)
        ' The Long is stored as text in the String dictionary, so a reply of 40 is passed as "40".
        dicUserDetails.Add("BinsReq", intBinsReq)

        Using InputForm As frmReportViewer = New frmReportViewer("rptDestinationPercentage.rpt", mdlReports.GetDestinationPercentageReport(objDestinationPercentage), dicDataSets, dicUserDetails, "")
            InputForm.ShowDialog()
        End Using

        Exit Sub

cmdrptSheetsDestinationPercentage_Click_Error:

        Dim intErrNum As Integer
        intErrNum = Err.Number
        MsgBox("Error " & Err.Number & ": " & Err.Description, vbCritical, "Form_frmReports.cmdrptSheetsDestinationPercentage_Click")

    End Sub

    ''' <summary>
    ''' Detailed sheets report, which builds two different filters. The first, from
    ''' CreateReportSheetsSQLFilter, feeds the subreport. The second is assembled the usual way and
    ''' feeds the main GetSheets query with a WHERE prefix. strReportFilter holds both in turn, so
    ''' the subreport query must run before the variable is rebuilt.
    ''' </summary>
    Private Sub btnrptSheetsDetailed_Click(sender As Object, e As EventArgs) Handles btnrptSheetsDetailed.Click
        On Error GoTo cmdrptSheetsDetailed_Click_Error

        Dim strReportFilter As String
        Dim objSheetsSubreport As DataTable
        Dim dicDataSets As Dictionary(Of String, DataSet)
        Dim dicUserDetails As Dictionary(Of String, String)
        Dim strSheetsFilter As String
        Dim strBoatFilter As String
        Dim strDestinationFilter As String

        If txtSheets.Text Is Nothing And txtStartDate.Text Is Nothing Then
            blnPrompt = MsgBox("You did not select any sheet numbers or date range, Please select sheet numbers or date range.", vbCritical, "Sheet Number Error")
            Exit Sub
        End If

        ' All five text boxes go into one helper here, and its result is passed to
        ' GetSheetsSubreport with no prefix added in this handler.
        strReportFilter = CreateReportSheetsSQLFilter(txtSheets.Text, txtStartDate.Text, txtEndDate.Text, txtBoats.Text, txtDestinations.Text)
        objSheetsSubreport = clsDbtblSheets.GetSheetsSubreport(strReportFilter)
        dicDataSets = New Dictionary(Of String, DataSet)
        ' The subreport table is converted and registered under rptSheetsSubreport.rpt while the
        ' first filter is still the one in use.
        dicDataSets.Add("rptSheetsSubreport.rpt", GetSheetsSubreport(objSheetsSubreport))

        dicUserDetails = New Dictionary(Of String, String)
        dicUserDetails.Add("Sheets", txtSheets.Text)
        dicUserDetails.Add("StartDate", txtStartDate.Text)
        dicUserDetails.Add("EndDate", txtEndDate.Text)
        ' This report and the later sheet and boat reports also pass the boats text under the key
        ' Boats.
        dicUserDetails.Add("Boats", txtBoats.Text)

        ' Builds the second filter for the main report. From here strReportFilter is rebuilt from
        ' the sheets filter and replaces the subreport filter, which has already been used.
        strSheetsFilter = CreateReportSheetsFilter(txtSheets.Text, txtStartDate.Text, txtEndDate.Text)
        ' Unbracketed Replace: each occurrence of the text BoatID becomes BinDetailsBoatID with
        ' the brackets kept, so "[BoatID]" turns into "[BinDetailsBoatID]". Any other name
        ' containing BoatID would be rewritten as well.
        strBoatFilter = Replace(CreateReportBoatsFilter(txtBoats.Text), "BoatID", "BinDetailsBoatID")
        strDestinationFilter = CreateReportDestinationsFilter(txtDestinations.Text)

        strReportFilter = strSheetsFilter
        If Not (txtBoats.Text Is Nothing Or txtBoats.Text = "") Then
            strReportFilter = IIf(String.IsNullOrWhiteSpace(strReportFilter), "", strReportFilter & " And ") & strBoatFilter
        End If
        If Not (txtDestinations.Text Is Nothing Or txtDestinations.Text = "") Then
            strReportFilter = IIf(String.IsNullOrWhiteSpace(strReportFilter), "", strReportFilter & " And ") & strDestinationFilter
        End If

        ' The main data is fetched inline while the viewer is constructed, with a WHERE prefix
        ' instead of HAVING. A blank filter sends an empty string, so GetSheets receives no
        ' condition.
        Using InputForm As frmReportViewer = New frmReportViewer("rptSheets.rpt", mdlReports.GetSheets(clsDbtblSheets.GetSheets(IIf(String.IsNullOrWhiteSpace(strReportFilter), "", "WHERE " & strReportFilter))), dicDataSets, dicUserDetails, "")
            InputForm.ShowDialog()
        End Using

        Exit Sub

cmdrptSheetsDetailed_Click_Error:

        Dim intErrNum As Integer
        intErrNum = Err.Number
        MsgBox("Error " & Err.Number & ": " & Err.Description, vbCritical, "Form_frmReports.cmdrptSheetsDetailed_Click")

    End Sub

    ''' <summary>
    ''' Sheet summary report. The filter is built like the others, including the BinDetailsBoatID
    ''' rename, and sent to GetSummary with "AND " in front and a trailing space. An empty subreport
    ''' dictionary is still created, because the viewer's constructor takes one.
    ''' </summary>
    Private Sub btnrptSheetsSum_Click(sender As Object, e As EventArgs) Handles btnrptSheetsSum.Click
        On Error GoTo cmdrptSheetsSum_Click_Error

        Dim strReportFilter As String
        Dim strBoatFilter As String
        Dim strDestinationsFilter As String
        Dim objSummary As DataTable
        Dim dicDataSets As Dictionary(Of String, DataSet)
        Dim dicUserDetails As Dictionary(Of String, String)

        ' This guard and the guards after it test the end-date box instead of the start-date box.
        ' It still exits only when both values are Nothing.
        If txtSheets.Text Is Nothing And txtEndDate.Text Is Nothing Then
            blnPrompt = MsgBox("You did not select any sheet numbers or date range, Please select sheet numbers or date range.", vbCritical, "Sheet Number or Date Range Error")
            Exit Sub
        End If

        strReportFilter = CreateReportSheetsFilter(txtSheets.Text, txtStartDate.Text, txtEndDate.Text)
        strBoatFilter = Replace(CreateReportBoatsFilter(txtBoats.Text), "BoatID", "BinDetailsBoatID")
        strDestinationsFilter = CreateReportDestinationsFilter(txtDestinations.Text)

        If Not (txtBoats.Text Is Nothing Or txtBoats.Text = "") Then
            strReportFilter = IIf(String.IsNullOrWhiteSpace(strReportFilter), "", strReportFilter & " And ") & strBoatFilter
        End If

        If Not (txtDestinations.Text Is Nothing Or txtDestinations.Text = "") Then
            strReportFilter = IIf(String.IsNullOrWhiteSpace(strReportFilter), "", strReportFilter & " And ") & strDestinationsFilter
        End If

        ' A filter "S And B" is sent as "AND S And B ", and a blank filter is sent as an empty
        ' string.
        objSummary = clsDbtblSheets.GetSummary(IIf(String.IsNullOrWhiteSpace(strReportFilter), "", "AND " & strReportFilter & " "))
        dicDataSets = New Dictionary(Of String, DataSet)

        dicUserDetails = New Dictionary(Of String, String)
        dicUserDetails.Add("Sheets", txtSheets.Text)
        dicUserDetails.Add("StartDate", txtStartDate.Text)
        dicUserDetails.Add("EndDate", txtEndDate.Text)
        dicUserDetails.Add("Boats", txtBoats.Text)

        ' The summary table is shown through rptSummary.rpt after conversion by GetSummaryReport.
        Using InputForm As frmReportViewer = New frmReportViewer("rptSummary.rpt", mdlReports.GetSummaryReport(objSummary), dicDataSets, dicUserDetails, "")
            InputForm.ShowDialog()
        End Using

        Exit Sub

cmdrptSheetsSum_Click_Error:

        Dim intErrNum As Integer
        intErrNum = Err.Number
        MsgBox("Error " & Err.Number & ": " & Err.Description, vbCritical, "Form_frmReports.cmdrptSheetsSum_Click")

    End Sub

    ''' <summary>
    ''' Production summary. It runs the same GetSummary query with the same AND-prefixed filter as
    ''' the sheet summary. Only the conversion method and the report file differ, so a change to
    ''' GetSummary affects both reports.
    ''' </summary>
    Private Sub btnrptProduction_Click(sender As Object, e As EventArgs) Handles btnrptProduction.Click
        On Error GoTo cmdrptProduction_Click_Error

        Dim strReportFilter As String
        Dim strBoatFilter As String
        Dim strDestinationsFilter As String
        Dim objSummary As DataTable
        Dim dicDataSets As Dictionary(Of String, DataSet)
        Dim dicUserDetails As Dictionary(Of String, String)

        If txtSheets.Text Is Nothing And txtEndDate.Text Is Nothing Then
            blnPrompt = MsgBox("You did not select any sheet numbers or date range, Please select sheet numbers or date range.", vbCritical, "Sheet Number or Date Range Error")
            Exit Sub
        End If

        strReportFilter = CreateReportSheetsFilter(txtSheets.Text, txtStartDate.Text, txtEndDate.Text)
        strBoatFilter = Replace(CreateReportBoatsFilter(txtBoats.Text), "BoatID", "BinDetailsBoatID")
        strDestinationsFilter = CreateReportDestinationsFilter(txtDestinations.Text)

        If Not (txtBoats.Text Is Nothing Or txtBoats.Text = "") Then
            strReportFilter = IIf(String.IsNullOrWhiteSpace(strReportFilter), "", strReportFilter & " And ") & strBoatFilter
        End If

        If Not (txtDestinations.Text Is Nothing Or txtDestinations.Text = "") Then
            strReportFilter = IIf(String.IsNullOrWhiteSpace(strReportFilter), "", strReportFilter & " And ") & strDestinationsFilter
        End If

        objSummary = clsDbtblSheets.GetSummary(IIf(String.IsNullOrWhiteSpace(strReportFilter), "", "AND " & strReportFilter & " "))
        dicDataSets = New Dictionary(Of String, DataSet)

        dicUserDetails = New Dictionary(Of String, String)
        dicUserDetails.Add("Sheets", txtSheets.Text)
        dicUserDetails.Add("StartDate", txtStartDate.Text)
        dicUserDetails.Add("EndDate", txtEndDate.Text)
        dicUserDetails.Add("Boats", txtBoats.Text)

        Using InputForm As frmReportViewer = New frmReportViewer("rptProductionSummery.rpt", mdlReports.GetProductionSummaryReport(objSummary), dicDataSets, dicUserDetails, "")
            InputForm.ShowDialog()
        End Using

        Exit Sub

cmdrptProduction_Click_Error:

        Dim intErrNum As Integer
        intErrNum = Err.Number
        MsgBox("Error " & Err.Number & ": " & Err.Description, vbCritical, "Form_frmReports.cmdrptProduction_Click")

    End Sub

    ''' <summary>
    ''' DPI sheets report. It uses only the sheet-number and date-range filter, so the boats and
    ''' destinations boxes do not affect the query, although the boats text is still passed for
    ''' display.
    ''' </summary>
    Private Sub btnrptDPISheets_Click(sender As Object, e As EventArgs) Handles btnrptDPISheets.Click
        On Error GoTo cmdrptDPISheets_Click_Error

        Dim strReportFilter As String
        Dim objSheetNumbers As DataTable
        Dim dicDataSets As Dictionary(Of String, DataSet)
        Dim dicUserDetails As Dictionary(Of String, String)

        If txtSheets.Text Is Nothing And txtEndDate.Text Is Nothing Then
            blnPrompt = MsgBox("You did not select any sheet numbers or date range, Please select sheet numbers or date range.", vbCritical, "Sheet Number or Date Range Error")
            Exit Sub
        End If

        strReportFilter = CreateReportSheetsFilter(txtSheets.Text, txtStartDate.Text, txtEndDate.Text)
        ' The filter is sent with the same "AND " prefix and trailing space as GetSummary uses.
        objSheetNumbers = clsDbtblSheets.GetDPISheets(IIf(String.IsNullOrWhiteSpace(strReportFilter), "", "AND " & strReportFilter & " "))
        dicDataSets = New Dictionary(Of String, DataSet)

        dicUserDetails = New Dictionary(Of String, String)
        dicUserDetails.Add("Sheets", txtSheets.Text)
        dicUserDetails.Add("StartDate", txtStartDate.Text)
        dicUserDetails.Add("EndDate", txtEndDate.Text)
        dicUserDetails.Add("Boats", txtBoats.Text)

        Using InputForm As frmReportViewer = New frmReportViewer("rptDPISheets.rpt", mdlReports.GetDPISheetsReport(objSheetNumbers), dicDataSets, dicUserDetails, "")
            InputForm.ShowDialog()
        End Using

        Exit Sub

cmdrptDPISheets_Click_Error:

        Dim intErrNum As Integer
        intErrNum = Err.Number
        MsgBox("Error " & Err.Number & ": " & Err.Description, vbCritical, "Form_frmReports.cmdrptDPISheets_Click")

    End Sub

    ''' <summary>
    ''' Boat report: the usual filter with the BinDetailsBoatID rename, sent to clsDbtblBoat.GetBoat
    ''' with a HAVING prefix.
    ''' </summary>
    Private Sub btnrptSheetsBoat_Click(sender As Object, e As EventArgs) Handles btnrptSheetsBoat.Click
        On Error GoTo cmdrptSheetsBoat_Click_Error

        Dim strReportFilter As String
        Dim strBoatFilter As String
        Dim strDestinationsFilter As String
        Dim objSheetsBoat As DataTable
        Dim dicDataSets As Dictionary(Of String, DataSet)
        Dim dicUserDetails As Dictionary(Of String, String)

        If txtSheets.Text Is Nothing And txtEndDate.Text Is Nothing Then
            blnPrompt = MsgBox("You did not select any sheet numbers or date range, Please select sheet numbers or date range.", vbCritical, "Sheet Number or Date Range Error")
            Exit Sub
        End If

        strReportFilter = CreateReportSheetsFilter(txtSheets.Text, txtStartDate.Text, txtEndDate.Text)
        strBoatFilter = Replace(CreateReportBoatsFilter(txtBoats.Text), "BoatID", "BinDetailsBoatID")
        ' When the destinations box has text, destination conditions are also applied to the boat
        ' query.
        strDestinationsFilter = CreateReportDestinationsFilter(txtDestinations.Text)

        If Not (txtBoats.Text Is Nothing Or txtBoats.Text = "") Then
            strReportFilter = IIf(String.IsNullOrWhiteSpace(strReportFilter), "", strReportFilter & " And ") & strBoatFilter
        End If

        If Not (txtDestinations.Text Is Nothing Or txtDestinations.Text = "") Then
            strReportFilter = IIf(String.IsNullOrWhiteSpace(strReportFilter), "", strReportFilter & " And ") & strDestinationsFilter
        End If

        objSheetsBoat = clsDbtblBoat.GetBoat(IIf(String.IsNullOrWhiteSpace(strReportFilter), "", "HAVING " & strReportFilter))
        dicDataSets = New Dictionary(Of String, DataSet)

        dicUserDetails = New Dictionary(Of String, String)
        dicUserDetails.Add("Sheets", txtSheets.Text)
        dicUserDetails.Add("StartDate", txtStartDate.Text)
        dicUserDetails.Add("EndDate", txtEndDate.Text)
        dicUserDetails.Add("Boats", txtBoats.Text)

        Using InputForm As frmReportViewer = New frmReportViewer("rptBoat.rpt", mdlReports.GetBoatReport(objSheetsBoat), dicDataSets, dicUserDetails, "")
            InputForm.ShowDialog()
        End Using

        Exit Sub

cmdrptSheetsBoat_Click_Error:

        Dim intErrNum As Integer
        intErrNum = Err.Number
        MsgBox("Error " & Err.Number & ": " & Err.Description, vbCritical, "Form_frmReports.cmdrptSheetsBoat_Click")

    End Sub

    ''' <summary>
    ''' Boat-species report. It runs the same GetBoat query with the same filter as the boat report,
    ''' and only the conversion method and report file differ. A change to GetBoat therefore affects
    ''' both reports.
    ''' </summary>
    Private Sub btnrptSheetsBoatSpecies_Click(sender As Object, e As EventArgs) Handles btnrptSheetsBoatSpecies.Click
        On Error GoTo cmdrptSheetsBoatSpecies_Click_Error

        Dim strReportFilter As String
        Dim strBoatFilter As String
        Dim strDestinationsFilter As String
        Dim objSheetsBoat As DataTable
        Dim dicDataSets As Dictionary(Of String, DataSet)
        Dim dicUserDetails As Dictionary(Of String, String)

        If txtSheets.Text Is Nothing And txtEndDate.Text Is Nothing Then
            blnPrompt = MsgBox("You did not select any sheet numbers or date range, Please select sheet numbers or date range.", vbCritical, "Sheet Number or Date Range Error")
            Exit Sub
        End If

        strReportFilter = CreateReportSheetsFilter(txtSheets.Text, txtStartDate.Text, txtEndDate.Text)
        strBoatFilter = Replace(CreateReportBoatsFilter(txtBoats.Text), "BoatID", "BinDetailsBoatID")
        strDestinationsFilter = CreateReportDestinationsFilter(txtDestinations.Text)

        If Not (txtBoats.Text Is Nothing Or txtBoats.Text = "") Then
            strReportFilter = IIf(String.IsNullOrWhiteSpace(strReportFilter), "", strReportFilter & " And ") & strBoatFilter
        End If

        If Not (txtDestinations.Text Is Nothing Or txtDestinations.Text = "") Then
            strReportFilter = IIf(String.IsNullOrWhiteSpace(strReportFilter), "", strReportFilter & " And ") & strDestinationsFilter
        End If

        objSheetsBoat = clsDbtblBoat.GetBoat(IIf(String.IsNullOrWhiteSpace(strReportFilter), "", "HAVING " & strReportFilter))
        dicDataSets = New Dictionary(Of String, DataSet)

        dicUserDetails = New Dictionary(Of String, String)
        dicUserDetails.Add("Sheets", txtSheets.Text)
        dicUserDetails.Add("StartDate", txtStartDate.Text)
        dicUserDetails.Add("EndDate", txtEndDate.Text)
        dicUserDetails.Add("Boats", txtBoats.Text)

        Using InputForm As frmReportViewer = New frmReportViewer("rptBoatSpecies.rpt", mdlReports.GetBoatSpeciesReport(objSheetsBoat), dicDataSets, dicUserDetails, "")
            InputForm.ShowDialog()
        End Using
        Exit Sub

cmdrptSheetsBoatSpecies_Click_Error:

        Dim intErrNum As Integer
        intErrNum = Err.Number
        MsgBox("Error " & Err.Number & ": " & Err.Description, vbCritical, "Form_frmReports.cmdrptSheetsBoatSpecies_Click")

    End Sub

    ''' <summary>
    ''' Detailed boat report. It uses the same GetBoat data with the HAVING filter, converted by
    ''' GetBoatDetailedReport for rptBoatDetailed.rpt.
    ''' </summary>
    Private Sub btnrptSheetsBoatDtl_Click(sender As Object, e As EventArgs) Handles btnrptSheetsBoatDtl.Click
        On Error GoTo cmdrptSheetsBoatDtl_Click_Error

        Dim strReportFilter As String
        Dim strBoatFilter As String
        Dim strDestinationsFilter As String
        Dim objSheetsBoatDetailed As DataTable
        Dim dicDataSets As Dictionary(Of String, DataSet)
        Dim dicUserDetails As Dictionary(Of String, String)

        If txtSheets.Text Is Nothing And txtEndDate.Text Is Nothing Then
            blnPrompt = MsgBox("You did not select any sheet numbers or date range, Please select sheet numbers or date range.", vbCritical, "Sheet Number or Date Range Error")
            Exit Sub
        End If

        strReportFilter = CreateReportSheetsFilter(txtSheets.Text, txtStartDate.Text, txtEndDate.Text)
        strBoatFilter = Replace(CreateReportBoatsFilter(txtBoats.Text), "BoatID", "BinDetailsBoatID")
        strDestinationsFilter = CreateReportDestinationsFilter(txtDestinations.Text)

        If Not (txtBoats.Text Is Nothing Or txtBoats.Text = "") Then
            strReportFilter = IIf(String.IsNullOrWhiteSpace(strReportFilter), "", strReportFilter & " And ") & strBoatFilter
        End If

        If Not (txtDestinations.Text Is Nothing Or txtDestinations.Text = "") Then
            strReportFilter = IIf(String.IsNullOrWhiteSpace(strReportFilter), "", strReportFilter & " And ") & strDestinationsFilter
        End If

        objSheetsBoatDetailed = clsDbtblBoat.GetBoat(IIf(String.IsNullOrWhiteSpace(strReportFilter), "", "HAVING " & strReportFilter))

        dicDataSets = New Dictionary(Of String, DataSet)

        dicUserDetails = New Dictionary(Of String, String)
        dicUserDetails.Add("Sheets", txtSheets.Text)
        dicUserDetails.Add("StartDate", txtStartDate.Text)
        dicUserDetails.Add("EndDate", txtEndDate.Text)
        dicUserDetails.Add("Boats", txtBoats.Text)

        Using InputForm As frmReportViewer = New frmReportViewer("rptBoatDetailed.rpt", mdlReports.GetBoatDetailedReport(objSheetsBoatDetailed), dicDataSets, dicUserDetails, "")
            InputForm.ShowDialog()
        End Using

        Exit Sub

cmdrptSheetsBoatDtl_Click_Error:

        Dim intErrNum As Integer
        intErrNum = Err.Number
        MsgBox("Error " & Err.Number & ": " & Err.Description, vbCritical, "Form_frmReports.cmdrptSheetsBoatDtl_Click")

    End Sub

    ''' <summary>
    ''' Detailed boat-species report. It uses the same GetBoat data as the detailed boat report,
    ''' converted by GetBoatDetailedSpeciesReport.
    ''' </summary>
    Private Sub btnrptSheetsBoatDtlSpecies_Click(sender As Object, e As EventArgs) Handles btnrptSheetsBoatDtlSpecies.Click
        On Error GoTo cmdrptSheetsBoatDtlSpecies_Click_Error

        Dim strReportFilter As String
        Dim strBoatFilter As String
        Dim strDestinationsFilter As String
        Dim objSheetsBoatDetailed As DataTable
        Dim dicDataSets As Dictionary(Of String, DataSet)
        Dim dicUserDetails As Dictionary(Of String, String)

        If txtSheets.Text Is Nothing And txtEndDate.Text Is Nothing Then
            blnPrompt = MsgBox("You did not select any sheet numbers or date range, Please select sheet numbers or date range.", vbCritical, "Sheet Number or Date Range Error")
            Exit Sub
        End If

        strReportFilter = CreateReportSheetsFilter(txtSheets.Text, txtStartDate.Text, txtEndDate.Text)
        strBoatFilter = Replace(CreateReportBoatsFilter(txtBoats.Text), "BoatID", "BinDetailsBoatID")
        strDestinationsFilter = CreateReportDestinationsFilter(txtDestinations.Text)

        If Not (txtBoats.Text Is Nothing Or txtBoats.Text = "") Then
            strReportFilter = IIf(String.IsNullOrWhiteSpace(strReportFilter), "", strReportFilter & " And ") & strBoatFilter
        End If

        If Not (txtDestinations.Text Is Nothing Or txtDestinations.Text = "") Then
            strReportFilter = IIf(String.IsNullOrWhiteSpace(strReportFilter), "", strReportFilter & " And ") & strDestinationsFilter
        End If

        objSheetsBoatDetailed = clsDbtblBoat.GetBoat(IIf(String.IsNullOrWhiteSpace(strReportFilter), "", "HAVING " & strReportFilter))

        dicDataSets = New Dictionary(Of String, DataSet)

        dicUserDetails = New Dictionary(Of String, String)
        dicUserDetails.Add("Sheets", txtSheets.Text)
        dicUserDetails.Add("StartDate", txtStartDate.Text)
        dicUserDetails.Add("EndDate", txtEndDate.Text)
        dicUserDetails.Add("Boats", txtBoats.Text)

        Using InputForm As frmReportViewer = New frmReportViewer("rptBoatDetailedSpecies.rpt", mdlReports.GetBoatDetailedSpeciesReport(objSheetsBoatDetailed), dicDataSets, dicUserDetails, "")
            InputForm.ShowDialog()
        End Using

        Exit Sub

cmdrptSheetsBoatDtlSpecies_Click_Error:

        Dim intErrNum As Integer
        intErrNum = Err.Number
        MsgBox("Error " & Err.Number & ": " & Err.Description, vbCritical, "Form_frmReports.cmdrptSheetsBoatDtlSpecies_Click")

    End Sub

    ''' <summary>
    ''' Day-by-day boat report. The filter goes to GetBoatDayByDay with a WHERE prefix instead of
    ''' HAVING. When both dates are filled in, the viewer also receives a FishingDays value.
    ''' </summary>
    Private Sub btnrptBoatDayByDay_Click(sender As Object, e As EventArgs) Handles btnrptBoatDayByDay.Click
        On Error GoTo cmdrptBoatDayByDay_Click_Error

        Dim strReportFilter As String
        Dim strBoatFilter As String
        Dim strDestinationsFilter As String
        Dim objBoatDayByDay As DataTable
        Dim dicDataSets As Dictionary(Of String, DataSet)
        Dim dicUserDetails As Dictionary(Of String, String)

        If txtSheets.Text Is Nothing And txtEndDate.Text Is Nothing Then
            blnPrompt = MsgBox("You did not select any sheet numbers or date range, Please select sheet numbers or date range.", vbCritical, "Sheet Number or Date Range Error")
            Exit Sub
        End If

        strReportFilter = CreateReportSheetsFilter(txtSheets.Text, txtStartDate.Text, txtEndDate.Text)
        strBoatFilter = Replace(CreateReportBoatsFilter(txtBoats.Text), "BoatID", "BinDetailsBoatID")
        strDestinationsFilter = CreateReportDestinationsFilter(txtDestinations.Text)

        If Not (txtBoats.Text Is Nothing Or txtBoats.Text = "") Then
            strReportFilter = IIf(String.IsNullOrWhiteSpace(strReportFilter), "", strReportFilter & " And ") & strBoatFilter
        End If

        If Not (txtDestinations.Text Is Nothing Or txtDestinations.Text = "") Then
            strReportFilter = IIf(String.IsNullOrWhiteSpace(strReportFilter), "", strReportFilter & " And ") & strDestinationsFilter
        End If

        ' A blank filter sends an empty string, so GetBoatDayByDay receives no WHERE text.
        objBoatDayByDay = clsDbtblBoat.GetBoatDayByDay(IIf(String.IsNullOrWhiteSpace(strReportFilter), "", "WHERE " & strReportFilter))

        dicDataSets = New Dictionary(Of String, DataSet)

        dicUserDetails = New Dictionary(Of String, String)
        dicUserDetails.Add("Sheets", txtSheets.Text)
        dicUserDetails.Add("StartDate", txtStartDate.Text)
        dicUserDetails.Add("EndDate", txtEndDate.Text)
        dicUserDetails.Add("Boats", txtBoats.Text)
        ' Both parsed dates are needed, so the day count is added only when neither box is empty
        ' or whitespace; otherwise the FishingDays key is absent. VB's And does not short-circuit,
        ' which does no harm here because IsNullOrWhiteSpace accepts Nothing.
        If Not String.IsNullOrWhiteSpace(txtStartDate.Text) And Not String.IsNullOrWhiteSpace(txtEndDate.Text) Then
            ' ParseExact accepts only a two-digit day, two-digit month and four-digit year
            ' separated by slashes. InvariantInfo makes the slash a literal slash whatever the
            ' machine culture is. Any other text throws and goes to the error label, so the report
            ' does not open.
            Dim objStartDate As Date = Date.ParseExact(txtStartDate.Text, "dd/MM/yyyy", System.Globalization.DateTimeFormatInfo.InvariantInfo)
            Dim objEndDate As Date = Date.ParseExact(txtEndDate.Text, "dd/MM/yyyy", System.Globalization.DateTimeFormatInfo.InvariantInfo)
            ' The GetWorkDays result is converted to text when it is stored in the String
            ' dictionary.
            dicUserDetails.Add("FishingDays", GetWorkDays(objStartDate, objEndDate))
        End If

        Using InputForm As frmReportViewer = New frmReportViewer("rptBoatDayByDay.rpt", mdlReports.GetBoatDayByDayReport(objBoatDayByDay), dicDataSets, dicUserDetails, "")
            InputForm.ShowDialog()
        End Using

        Exit Sub

cmdrptBoatDayByDay_Click_Error:

        Dim intErrNum As Integer
        intErrNum = Err.Number
        MsgBox("Error " & Err.Number & ": " & Err.Description, vbCritical, "Form_frmReports.cmdrptBoatDayByDay_Click")

    End Sub

    ''' <summary>
    ''' Boat total report: GetBoat data with the HAVING filter, converted by GetBoatTotalReport.
    ''' </summary>
    Private Sub btnrptSheetsBoatTotal_Click(sender As Object, e As EventArgs) Handles btnrptSheetsBoatTotal.Click
        On Error GoTo cmdrptSheetsBoatTotal_Click_Error

        Dim strReportFilter As String
        Dim strBoatFilter As String
        Dim strDestinationsFilter As String
        Dim objSheetsBoat As DataTable
        Dim dicDataSets As Dictionary(Of String, DataSet)
        Dim dicUserDetails As Dictionary(Of String, String)

        If txtSheets.Text Is Nothing And txtEndDate.Text Is Nothing Then
            blnPrompt = MsgBox("You did not select any sheet numbers or date range, Please select sheet numbers or date range.", vbCritical, "Sheet Number or Date Range Error")
            Exit Sub
        End If

        strReportFilter = CreateReportSheetsFilter(txtSheets.Text, txtStartDate.Text, txtEndDate.Text)
        strBoatFilter = Replace(CreateReportBoatsFilter(txtBoats.Text), "BoatID", "BinDetailsBoatID")
        strDestinationsFilter = CreateReportDestinationsFilter(txtDestinations.Text)

        If Not (txtBoats.Text Is Nothing Or txtBoats.Text = "") Then
            strReportFilter = IIf(String.IsNullOrWhiteSpace(strReportFilter), "", strReportFilter & " And ") & strBoatFilter
        End If

        If Not (txtDestinations.Text Is Nothing Or txtDestinations.Text = "") Then
            strReportFilter = IIf(String.IsNullOrWhiteSpace(strReportFilter), "", strReportFilter & " And ") & strDestinationsFilter
        End If

        objSheetsBoat = clsDbtblBoat.GetBoat(IIf(String.IsNullOrWhiteSpace(strReportFilter), "", "HAVING " & strReportFilter))
        dicDataSets = New Dictionary(Of String, DataSet)

        dicUserDetails = New Dictionary(Of String, String)
        dicUserDetails.Add("Sheets", txtSheets.Text)
        dicUserDetails.Add("StartDate", txtStartDate.Text)
        dicUserDetails.Add("EndDate", txtEndDate.Text)
        dicUserDetails.Add("Boats", txtBoats.Text)

        Using InputForm As frmReportViewer = New frmReportViewer("rptBoatTotal.rpt", mdlReports.GetBoatTotalReport(objSheetsBoat), dicDataSets, dicUserDetails, "")
            InputForm.ShowDialog()
        End Using

        Exit Sub

cmdrptSheetsBoatTotal_Click_Error:

        Dim intErrNum As Integer
        intErrNum = Err.Number
        MsgBox("Error " & Err.Number & ": " & Err.Description, vbCritical, "Form_frmReports.cmdrptSheetsBoatTotal_Click")

    End Sub

    ''' <summary>
    ''' Boat species total report: the same GetBoat data, converted by GetBoatSpeciesTotalReport for
    ''' its own report file.
    ''' </summary>
    Private Sub btnrptSheetsBoatSpeciesTotal_Click(sender As Object, e As EventArgs) Handles btnrptSheetsBoatSpeciesTotal.Click
        On Error GoTo cmdrptSheetsBoatSpeciesTotal_Click_Error

        Dim strReportFilter As String
        Dim strBoatFilter As String
        Dim strDestinationsFilter As String
        Dim objSheetsBoat As DataTable
        Dim dicDataSets As Dictionary(Of String, DataSet)
        Dim dicUserDetails As Dictionary(Of String, String)

        If txtSheets.Text Is Nothing And txtEndDate.Text Is Nothing Then
            blnPrompt = MsgBox("You did not select any sheet numbers or date range, Please select sheet numbers or date range.", vbCritical, "Sheet Number or Date Range Error")
            Exit Sub
        End If

        strReportFilter = CreateReportSheetsFilter(txtSheets.Text, txtStartDate.Text, txtEndDate.Text)
        strBoatFilter = Replace(CreateReportBoatsFilter(txtBoats.Text), "BoatID", "BinDetailsBoatID")
        strDestinationsFilter = CreateReportDestinationsFilter(txtDestinations.Text)

        If Not (txtBoats.Text Is Nothing Or txtBoats.Text = "") Then
            strReportFilter = IIf(String.IsNullOrWhiteSpace(strReportFilter), "", strReportFilter & " And ") & strBoatFilter
        End If

        If Not (txtDestinations.Text Is Nothing Or txtDestinations.Text = "") Then
            strReportFilter = IIf(String.IsNullOrWhiteSpace(strReportFilter), "", strReportFilter & " And ") & strDestinationsFilter
        End If

        objSheetsBoat = clsDbtblBoat.GetBoat(IIf(String.IsNullOrWhiteSpace(strReportFilter), "", "HAVING " & strReportFilter))
        dicDataSets = New Dictionary(Of String, DataSet)

        dicUserDetails = New Dictionary(Of String, String)
        dicUserDetails.Add("Sheets", txtSheets.Text)
        dicUserDetails.Add("StartDate", txtStartDate.Text)
        dicUserDetails.Add("EndDate", txtEndDate.Text)
        dicUserDetails.Add("Boats", txtBoats.Text)

        Using InputForm As frmReportViewer = New frmReportViewer("rptBoatSpeciesTotal.rpt", mdlReports.GetBoatSpeciesTotalReport(objSheetsBoat), dicDataSets, dicUserDetails, "")
            InputForm.ShowDialog()
        End Using

        Exit Sub

cmdrptSheetsBoatSpeciesTotal_Click_Error:

        Dim intErrNum As Integer
        intErrNum = Err.Number
        MsgBox("Error " & Err.Number & ": " & Err.Description, vbCritical, "Form_frmReports.cmdrptSheetsBoatSpeciesTotal_Click")

    End Sub

    ''' <summary>
    ''' Day-by-day total report. It runs the same GetBoatDayByDay WHERE query as the day-by-day
    ''' report, but adds no FishingDays entry.
    ''' </summary>
    Private Sub btnrptBoatDayByDayTotal_Click(sender As Object, e As EventArgs) Handles btnrptBoatDayByDayTotal.Click
        On Error GoTo cmdrptBoatDayByDayTotal_Click_Error

        Dim strReportFilter As String
        Dim strBoatFilter As String
        Dim strDestinationsFilter As String
        Dim objSheetsBoatDayByDay As DataTable
        Dim dicDataSets As Dictionary(Of String, DataSet)
        Dim dicUserDetails As Dictionary(Of String, String)

        If txtSheets.Text Is Nothing And txtEndDate.Text Is Nothing Then
            blnPrompt = MsgBox("You did not select any sheet numbers or date range, Please select sheet numbers or date range.", vbCritical, "Sheet Number or Date Range Error")
            Exit Sub
        End If

        strReportFilter = CreateReportSheetsFilter(txtSheets.Text, txtStartDate.Text, txtEndDate.Text)
        strBoatFilter = Replace(CreateReportBoatsFilter(txtBoats.Text), "BoatID", "BinDetailsBoatID")
        strDestinationsFilter = CreateReportDestinationsFilter(txtDestinations.Text)

        If Not (txtBoats.Text Is Nothing Or txtBoats.Text = "") Then
            strReportFilter = IIf(String.IsNullOrWhiteSpace(strReportFilter), "", strReportFilter & " And ") & strBoatFilter
        End If

        If Not (txtDestinations.Text Is Nothing Or txtDestinations.Text = "") Then
            strReportFilter = IIf(String.IsNullOrWhiteSpace(strReportFilter), "", strReportFilter & " And ") & strDestinationsFilter
        End If

        ' The same WHERE prefix as the day-by-day report; a blank filter sends an empty string.
        objSheetsBoatDayByDay = clsDbtblBoat.GetBoatDayByDay(IIf(String.IsNullOrWhiteSpace(strReportFilter), "", "WHERE " & strReportFilter))

        dicDataSets = New Dictionary(Of String, DataSet)


        dicUserDetails = New Dictionary(Of String, String)
        dicUserDetails.Add("Sheets", txtSheets.Text)
        dicUserDetails.Add("StartDate", txtStartDate.Text)
        dicUserDetails.Add("EndDate", txtEndDate.Text)
        dicUserDetails.Add("Boats", txtBoats.Text)
        Using InputForm As frmReportViewer = New frmReportViewer("rptBoatDayByDayTotal.rpt", mdlReports.GetBoatDayByDayTotalReport(objSheetsBoatDayByDay), dicDataSets, dicUserDetails, "")
            InputForm.ShowDialog()
        End Using

        Exit Sub

cmdrptBoatDayByDayTotal_Click_Error:

        Dim intErrNum As Integer
        intErrNum = Err.Number
        MsgBox("Error " & Err.Number & ": " & Err.Description, vbCritical, "Form_frmReports.cmdrptBoatDayByDayTotal_Click")

    End Sub

    ''' <summary>
    ''' Boat catch report, with a filter built differently from the reports above. There are no
    ''' sheet-number or destination conditions, only a date-range condition on SheetDate and an
    ''' optional boat condition. The text goes to GetBoatCatch without a prefix. The viewer receives
    ''' only the dates and, when both are set, FishingDays.
    ''' </summary>
    Private Sub btnrptBoatCatch_Click(sender As Object, e As EventArgs) Handles btnrptBoatCatch.Click
        On Error GoTo cmdrptBoatCatch_Click_Error

        Dim strReportFilter As String
        Dim strBoatFilter As String
        Dim strDateRangeFilter As String
        Dim objBoatCatch As DataTable
        Dim dicDataSets As Dictionary(Of String, DataSet)
        Dim dicUserDetails As Dictionary(Of String, String)

        If txtSheets.Text Is Nothing And txtEndDate.Text Is Nothing Then
            blnPrompt = MsgBox("You did not select any sheet numbers or date range, Please select sheet numbers or date range.", vbCritical, "Sheet Number or Date Range Error")
            Exit Sub
        End If

        strReportFilter = ""
        ' Bracketed Replace, so only "[BoatID]" is rewritten, here to the table-qualified column
        ' [tblBoatTrip].[fldBoatTripBoatID].
        strBoatFilter = Replace(CreateReportBoatsFilter(txtBoats.Text), "[BoatID]", "[tblBoatTrip].[fldBoatTripBoatID]")
        strDateRangeFilter = CreateReportDateRangeFilter("SheetDate", txtStartDate.Text, txtEndDate.Text)

        ' The date range is the base filter, and the boat clause follows " And " with no blank
        ' check: range "R" and boats "B" give "R And B".
        strReportFilter = strDateRangeFilter

        If Not (txtBoats.Text Is Nothing Or txtBoats.Text = "") Then
            strReportFilter = strReportFilter & " And " & strBoatFilter
        End If

        objBoatCatch = clsDbtblBoat.GetBoatCatch(IIf(String.IsNullOrWhiteSpace(strReportFilter), "", strReportFilter))
        dicDataSets = New Dictionary(Of String, DataSet)

        dicUserDetails = New Dictionary(Of String, String)
        ' This report has no Sheets or Boats entries.
        dicUserDetails.Add("StartDate", txtStartDate.Text)
        dicUserDetails.Add("EndDate", txtEndDate.Text)
        If Not String.IsNullOrWhiteSpace(txtStartDate.Text) And Not String.IsNullOrWhiteSpace(txtEndDate.Text) Then
            Dim objStartDate As Date = Date.ParseExact(txtStartDate.Text, "dd/MM/yyyy", System.Globalization.DateTimeFormatInfo.InvariantInfo)
            Dim objEndDate As Date = Date.ParseExact(txtEndDate.Text, "dd/MM/yyyy", System.Globalization.DateTimeFormatInfo.InvariantInfo)
            dicUserDetails.Add("FishingDays", GetWorkDays(objStartDate, objEndDate))
        End If
        Using InputForm As frmReportViewer = New frmReportViewer("rptBoatCatch.rpt", mdlReports.GetBoatCatch(objBoatCatch), dicDataSets, dicUserDetails, "")
            InputForm.ShowDialog()
        End Using

        Exit Sub

cmdrptBoatCatch_Click_Error:

        Dim intErrNum As Integer
        intErrNum = Err.Number
        MsgBox("Error " & Err.Number & ": " & Err.Description, vbCritical, "Form_frmReports.cmdrptBoatCatch_Click")

    End Sub

    ''' <summary>
    ''' Boat catch-all report. It uses the same filter and display values as the boat catch report,
    ''' with GetBoatCatchAll for both the query and the conversion.
    ''' </summary>
    Private Sub btnrptBoatCatchAll_Click(sender As Object, e As EventArgs) Handles btnrptBoatCatchAll.Click
        On Error GoTo cmdrptBoatCatchAll_Click_Error

        Dim strReportFilter As String
        Dim strBoatFilter As String
        Dim strDateRangeFilter As String
        Dim objBoatCatchAll As DataTable
        Dim dicDataSets As Dictionary(Of String, DataSet)
        Dim dicUserDetails As Dictionary(Of String, String)

        If txtSheets.Text Is Nothing And txtEndDate.Text Is Nothing Then
            blnPrompt = MsgBox("You did not select any sheet numbers or date range, Please select sheet numbers or date range.", vbCritical, "Sheet Number or Date Range Error")
            Exit Sub
        End If

        strReportFilter = ""
        strBoatFilter = Replace(CreateReportBoatsFilter(txtBoats.Text), "[BoatID]", "[tblBoatTrip].[fldBoatTripBoatID]")
        ' The date-range condition is on SheetDate, as in the boat catch report.
        strDateRangeFilter = CreateReportDateRangeFilter("SheetDate", txtStartDate.Text, txtEndDate.Text)

        strReportFilter = strDateRangeFilter

        If Not (txtBoats.Text Is Nothing Or txtBoats.Text = "") Then
            strReportFilter = strReportFilter & " And " & strBoatFilter
        End If

        objBoatCatchAll = clsDbtblBoat.GetBoatCatchAll(IIf(String.IsNullOrWhiteSpace(strReportFilter), "", strReportFilter))
        dicDataSets = New Dictionary(Of String, DataSet)

        dicUserDetails = New Dictionary(Of String, String)
        dicUserDetails.Add("StartDate", txtStartDate.Text)
        dicUserDetails.Add("EndDate", txtEndDate.Text)
        If Not String.IsNullOrWhiteSpace(txtStartDate.Text) And Not String.IsNullOrWhiteSpace(txtEndDate.Text) Then
            Dim objStartDate As Date = Date.ParseExact(txtStartDate.Text, "dd/MM/yyyy", System.Globalization.DateTimeFormatInfo.InvariantInfo)
            Dim objEndDate As Date = Date.ParseExact(txtEndDate.Text, "dd/MM/yyyy", System.Globalization.DateTimeFormatInfo.InvariantInfo)
            dicUserDetails.Add("FishingDays", GetWorkDays(objStartDate, objEndDate))
        End If
        Using InputForm As frmReportViewer = New frmReportViewer("rptBoatCatchAll.rpt", mdlReports.GetBoatCatchAll(objBoatCatchAll), dicDataSets, dicUserDetails, "")
            InputForm.ShowDialog()
        End Using

        Exit Sub

cmdrptBoatCatchAll_Click_Error:

        Dim intErrNum As Integer
        intErrNum = Err.Number
        MsgBox("Error " & Err.Number & ": " & Err.Description, vbCritical, "Form_frmReports.cmdrptBoatCatchAll_Click")

    End Sub

    ''' <summary>
    ''' Exports way points to an Excel workbook file instead of opening a viewer, and only the date
    ''' range drives the query. The steps are: build the file name from the dates, make sure the
    ''' folder exists, remove any earlier file of that name, query, fill a new Infragistics
    ''' Workbook, save it, then confirm.
    ''' </summary>
    Private Sub btnrptExportMapping_Click(sender As Object, e As EventArgs) Handles btnrptExportMapping.Click
        On Error GoTo cmdrptExportMapping_Click_Error

        Dim strReportFilter As String
        Dim objBoatCatchAll As DataTable

        ' The message mentions only a date range, but the test is the same as in the reports
        ' above: the sheets and end-date values must both be Nothing.
        If txtSheets.Text Is Nothing And txtEndDate.Text Is Nothing Then
            blnPrompt = MsgBox("You did not select any date range, Please select a date range.", vbCritical, "Date Range Error")
            Exit Sub
        End If

        Dim varFilename As String
        Dim objWorkbook As Workbook
        ' Both dates are parsed as dd/MM/yyyy and written back as dd-MM-yyyy, because a slash is a
        ' path separator and cannot appear in a Windows file name. The result has the form "Boats
        ' Way Points dd-MM-yyyy Till dd-MM-yyyy.xls". Parsing happens before the folder or file is
        ' touched, so a blank or badly formatted date aborts through the error label with nothing
        ' changed on disk.
        varFilename = "Boats Way Points " & Format(Date.ParseExact(txtStartDate.Text, "dd/MM/yyyy", System.Globalization.DateTimeFormatInfo.InvariantInfo), "dd-MM-yyyy") & " Till " & Format(Date.ParseExact(txtEndDate.Text, "dd/MM/yyyy", System.Globalization.DateTimeFormatInfo.InvariantInfo), "dd-MM-yyyy") & ".xls"

        'if forlder doen not exist create new folder
        If FolderExists("C:\SMS Map Data\") = False Then
            ' The folder must exist before the workbook is saved into it further down.
            CreateFolder("C:\SMS Map Data\")
        End If

        'if file already exists delete
        If FileExists("C:\SMS Map Data\" & varFilename) = True Then
            ' Removes the earlier export for the same range. Because this runs before the query, a
            ' query that then fails leaves no file for that range.
            Kill("C:\SMS Map Data\" & varFilename)
        End If

        ' The same SheetDate range helper as the catch reports, here used with a WHERE prefix.
        strReportFilter = CreateReportDateRangeFilter("SheetDate", txtStartDate.Text, txtEndDate.Text)

        objBoatCatchAll = clsDbtblSheets.GetWayPoints(IIf(String.IsNullOrWhiteSpace(strReportFilter), "", "WHERE " & strReportFilter))
        objWorkbook = New Workbook
        ' The way-point table is converted by mdlMapping.GetWayPointReport and passed with the new
        ' workbook to DataSetWorkBook before the save on the next line.
        DataSetWorkBook(objWorkbook, mdlMapping.GetWayPointReport(objBoatCatchAll))
        objWorkbook.Save("C:\SMS Map Data\" & varFilename)

        ' Reached only if Save returned without error, and shows the full path that was written.
        MsgBox("Boat Catch Map Data Exported To The Following File: " & vbCrLf & vbCrLf & "C:\SMS Map Data\" & varFilename, vbInformation, "Export Map Data Completed")

        Exit Sub

cmdrptExportMapping_Click_Error:

        Dim intErrNum As Integer
        intErrNum = Err.Number
        MsgBox("Error " & Err.Number & ": " & Err.Description, vbCritical, "Form_frmReports.cmdrptExportMapping_Click")

    End Sub

    ''' <summary>
    ''' Opens the date-range picker. Only an OK result copies its StartDate and EndDate into the
    ''' text boxes and sets blnPrompt and blnAction to True; Cancel leaves the boxes and flags
    ''' unchanged. This text is what the report handlers later parse as dd/MM/yyyy.
    ''' </summary>
    Private Sub btnDateRange_Click(sender As Object, e As EventArgs) Handles btnDateRange.Click
        Using InputForm As frmDateRange = New frmDateRange()
            If InputForm.ShowDialog = DialogResult.OK Then
                txtStartDate.Text = InputForm.StartDate
                txtEndDate.Text = InputForm.EndDate
                blnPrompt = True
                blnAction = True
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Opens the destinations form modally. Nothing is read back from it, so the destinations text
    ''' box does not change here.
    ''' </summary>
    Private Sub btnViewDestinations_Click(sender As Object, e As EventArgs) Handles btnViewDestinations.Click
        Using InputForm As frmDestination = New frmDestination()
            InputForm.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' Opens the boats form modally. Nothing is read back, so the boats text box stays as it was.
    ''' </summary>
    Private Sub btnViewBoats_Click(sender As Object, e As EventArgs) Handles btnViewBoats.Click
        Using InputForm As frmBoat = New frmBoat()
            InputForm.ShowDialog()
        End Using
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens Pallet.doc through OpenWordDocumentNoOle. Inside a Catch block VB also fills the Err
    ''' object, so Err.Number and Err.Description describe the caught exception.
    ''' </summary>
    Private Sub btnMemo_Click(sender As Object, e As EventArgs) Handles btnMemo.Click
        Try
            OpenWordDocumentNoOle("Pallet.doc")
        Catch ex As Exception
            MsgBox("Error " & Err.Number & ": " & Err.Description, vbCritical, "Form_frmReports.btnMemo_Click")
        End Try
    End Sub

End Class
