' Helpers for a seafood processing program: they build SQL filter text from lists of IDs, place
' bins on pallets, read bin details, refresh each pallet's species summary, and drive Infragistics
' grids and WinForms bindings. The report filter functions turn text such as "1-5,7" into
' bracketed SQL terms, and CreateReportSheetsSQLFilter joins them into the HAVING clause of a
' grouped query. Pallet placement runs FindPalletNo, then RollOverPallet, which may call
' ClosePallet, then MakeNewPallet, which numbers the pallet with GetNewPalletNo. Most queries are
' concatenated strings passed to clsDbGeneral.GetDataTable. PalletAggregates and UpdateSqlColumn
' open their own SqlConnection from g_strConnectionString. Most routines report an error in a
' MsgBox and return their default value rather than throwing.
Imports Infragistics.Win.UltraWinGrid
Imports System.Data.SqlClient

''' <summary>
''' Members of a VB Module are shared and can be called without qualification, so forms call these
''' helpers directly by name.
''' </summary>
Module mdlSeafoodManagementSystem
    ' Check for Null object
    Public Function IsNull(ByVal obj As Object) As Boolean
        ' Only a Nothing reference counts as null here; DBNull.Value read from a database field is
        ' a real object and gives False, so database NULLs need IsDBNull instead.
        If obj Is Nothing Then
            Return True
        Else
            Return False
        End If
    End Function

    ' Returns a report filter ID as a numeric literal.
    Private Function ReportFilterNumber(ByVal strValue As String) As String
        ' Trims the text, then parses it as a whole number with NumberStyles.Integer under the
        ' invariant culture and writes it back out, so " 07 " becomes "7". Text that is not a
        ' whole number, or blank text, throws FormatException, and values outside the Long range
        ' throw OverflowException. Inside the filter builders those exceptions land on their On
        ' Error handler, so only digits with an optional sign ever reach the SQL text.
        Return Long.Parse(Trim(strValue), Globalization.NumberStyles.Integer, Globalization.CultureInfo.InvariantCulture).ToString(Globalization.CultureInfo.InvariantCulture)
    End Function

    ' Returns a report filter date as text for a quoted SQL literal.
    Private Function ReportFilterDate(ByVal strDate As String) As String
        ' Doubles each single quote, so "a'b" becomes "a''b" and the text cannot close the quoted
        ' SQL literal it is placed in. The format of the date itself is not checked here; SQL
        ' Server's CONVERT later rejects text it cannot read.
        Return Replace(strDate, "'", "''")
    End Function


    ''' <summary>
    ''' Turns text such as "1-5,7,10-12" into a filter on [SheetID]: ranges become BETWEEN terms,
    ''' single numbers become equality terms, all joined with OR. That input gives "((([SheetID]
    ''' BETWEEN 1 AND 5) OR ([SheetID] BETWEEN 10 AND 12)) OR ([SheetID]=7))". Ranges come before
    ''' single numbers whatever the input order. The ranges are bracketed together, so "1-5,7-9" gives
    ''' "(([SheetID] BETWEEN 1 AND 5) OR ([SheetID] BETWEEN 7 AND 9))" and a date range or boat filter
    ''' joined after it with AND applies to every range. Empty or Nothing input gives no sheet filter. On
    ''' any error a message is shown and Nothing is returned.
    ''' </summary>
    Public Function CreateReportSheetsFilter(ByVal strSheets As String, ByVal strStartDate As String, ByVal strEndDate As String) As String
        ' Any runtime error jumps to L2, including the FormatException that ReportFilterNumber
        ' raises for an empty or non-numeric token such as the missing low bound in "-5" or the
        ' empty item in "7,,9".
        On Error GoTo L2

        ' Declare local variables.
        Dim vntSepChar As Object                            ' Separator index.
        ' vntStr is late-bound (Object), and it serves as the index of the last character when the
        ' forward scan looks for the end of a range.
        Dim vntStr As Object                                ' # of chars in strSheets.
        Dim intHyphenChar As Integer                        ' Hyphen index.
        Dim intIndex As Integer                             ' Search index.
        Dim intNxtSepChar1 As Integer                       ' Next start of number range.
        Dim intNxtSepChar2 As Integer                       ' Next end of number range.
        Dim strRangeFilter As String                        ' Range string.
        Dim strBetween As String                            ' "[intNumbe BETWEEN intNumberLow AND intNumberHigh]".
        Dim blnIsNextRange As Boolean = False               ' Next range check.
        Dim strSheetsFilter As String                       ' Found sheets.
        Dim strSheetDateFilter As String                    ' Found date range.

        ' Initialise 
        strSheetsFilter = ""
        ' Initialise start string.
        strBetween = "([SheetID] BETWEEN "

        ' Find the first hyphen 
        intHyphenChar = InStr(strSheets, "-")
        ' Find the length of the string.
        vntStr = Len(strSheets)

        ' Check for the hyphen 
        If intHyphenChar > 0 Then
            ' Ranges were entered
            blnIsNextRange = True
            ' Each pass handles the range that holds the first hyphen left in the text: it finds
            ' the range's limits, appends a BETWEEN term, then cuts that range out of strSheets.
            ' The loop ends when InStr finds no hyphen, so only single numbers are left
            ' afterwards.
            Do While intHyphenChar > 0

                ' Find the start of the range 
                intIndex = intHyphenChar
                ' Walks left from the hyphen until it meets a comma, and the range then starts
                ' just after it, or until it reaches position 1. For "7,10-12" with the hyphen at
                ' 5, the scan meets the comma at 2, so the start is 3.
                Do
                    If Mid(strSheets, intIndex, 1) = "," Then
                        intNxtSepChar1 = intIndex + 1
                        Exit Do
                    End If
                    If intIndex = 1 Then
                        intNxtSepChar1 = 1
                        Exit Do
                    End If
                    intIndex = intIndex - 1
                Loop

                ' Find the end of the range
                intIndex = intHyphenChar
                ' Walks right from the hyphen until it meets a comma, and the range then ends just
                ' before it, or until it reaches the last character. For "7,10-12" the scan
                ' reaches index 7, which equals the length, so the end is 7.
                Do
                    If Mid(strSheets, intIndex, 1) = "," Then
                        intNxtSepChar2 = intIndex - 1
                        Exit Do
                    End If
                    ' If it is the last number 
                    If intIndex = CInt(vntStr) Then
                        intNxtSepChar2 = vntStr
                        Exit Do
                    End If
                    intIndex = intIndex + 1
                Loop

                ' The low bound is the text from the start up to the hyphen, and the high bound
                ' runs from after the hyphen to the end. For "1-5,…" these are Mid(s,1,1)="1" and
                ' Mid(s,3,1)="5", giving "([SheetID] BETWEEN 1 AND 5)". "1-2-3" yields the high
                ' text "2-3", which fails to parse.
                strBetween = strBetween & ReportFilterNumber(Mid(strSheets, intNxtSepChar1, intHyphenChar - intNxtSepChar1)) _
                      & " AND " & ReportFilterNumber(Mid(strSheets, intHyphenChar + 1, intNxtSepChar2 - intHyphenChar)) & ")"

                ' -------------------------------------------------------------------------------------------------
                ' If it is the first range 
                If intNxtSepChar1 = 1 Then
                    ' Cut off the range 
                    strSheets = Mid(strSheets, intNxtSepChar2 + 2)
                Else
                    ' Cut the range out of the string 
                    strSheets = Mid(strSheets, 1, intNxtSepChar1 - 1) & Mid(strSheets, intNxtSepChar2 + 2)
                End If
                ' --------------------------------------------------------------------------------------------------

                intHyphenChar = InStr(strSheets, "-")
                ' Before the next range is parsed, the OR joiner is appended, and a trailing comma
                ' is dropped. That comma appears when the range just removed was the last item,
                ' because the cut keeps the comma before it: "7,10-12" becomes "7,".
                If intHyphenChar > 0 Then
                    strBetween = strBetween & " OR ([SheetID] BETWEEN "
                    ' The length is read again so that the forward scan for the next range stops
                    ' at the end of the shortened text.
                    vntStr = Len(strSheets)
                    If Mid(strSheets, vntStr, 1) = "," Then
                        strSheets = Mid(strSheets, 1, vntStr - 1)
                    End If
                End If
            Loop

            ' Once every range is gone, only single numbers, or nothing, remain. "1-5" leaves ""
            ' and gives "(([SheetID] BETWEEN 1 AND 5))" with no equality part; "1-5,7" leaves "7".
            vntStr = Len(strSheets)
            If strSheets <> "" Then
                If Mid(strSheets, vntStr, 1) = "," Then
                    strSheets = Mid(strSheets, 1, vntStr - 1)
                End If
            End If
            ' Copy in the ranges to the filter string.
            strSheetsFilter = "(" & strBetween & ")"
        End If

        ' - 09/2003 ----------------------------------------------------------------------
        ' Code switch, moved "Or" from before to after the first condition.

        ' If the sheets text box is not empty. 
        If strSheets <> "" Then
            ' If ranges were entered then use the "Or" filter.
            If blnIsNextRange Then strSheetsFilter = strSheetsFilter & " OR "

            ' --------------------------------------------------------------------------
            ' Make the individual numbers to the filter string

            strRangeFilter = "([SheetID]="

            ' Each pass takes the text before the first comma as one number and keeps the rest.
            ' "7,9" first adds "([SheetID]=7)" and " Or " and keeps "9", then finds no comma, adds
            ' "([SheetID]=9)" and sets vntStr to 0 to end the loop.
            Do
                vntStr = Len(strSheets)
                vntSepChar = InStr(1, strSheets, ",")
                ' No comma left means this is the final number, so the whole remaining text is
                ' parsed. A trailing comma never gets here because earlier passes or the range
                ' cleanup removed it.
                If vntSepChar = 0 Then
                    strSheetsFilter = strSheetsFilter & strRangeFilter & ReportFilterNumber(strSheets) & ")"
                    vntStr = 0
                Else
                    strSheetsFilter = strSheetsFilter & strRangeFilter & ReportFilterNumber(Left(strSheets, vntSepChar - 1)) & ")"
                End If
                ' The joiner " Or " is added only while more text follows. SQL keywords ignore
                ' case, so " Or " here and " OR " in the range part behave alike.
                If vntStr <> 0 Then
                    strSheetsFilter = strSheetsFilter & " Or "
                    strSheets = Mid(strSheets, vntSepChar + 1, vntStr - vntSepChar)
                End If
            Loop Until vntStr = 0

            ' Enclose the individual numbers in brackets
            strSheetsFilter = "(" & strSheetsFilter & ")"
        End If

        ' ---------------------------------------------------------------------------------------

        ' Initialise
        strSheetDateFilter = ""

        ' If the dates aren't both null or empty.
        If Not (strStartDate = "" Or strStartDate Is Nothing) Then

            ' If sheets were entered, then connect the date range with an "And".
            If strSheetsFilter <> "" Then
                ' The date term gets an " AND " prefix only when a sheet term exists, so a
                ' date-only call returns just the bracketed BETWEEN. Only strStartDate is tested,
                ' and in VB Nothing compares equal to "", so both halves of the test agree. Style
                ' 103 in CONVERT reads the text as day/month/year. Adding 00:00:00 and 23:59:59
                ' takes in the whole start day and the whole end day.
                strSheetDateFilter = " AND "
            End If

            ' Make the date range string.
            strSheetDateFilter = strSheetDateFilter _
                                      & "([BinDate] Between CONVERT(datetime, '" & ReportFilterDate(strStartDate) & " 00:00:00', 103) AND CONVERT(datetime, '" & ReportFilterDate(strEndDate) & " 23:59:59', 103))"

        End If

        ' Return all the filters added together 
        Return strSheetsFilter & strSheetDateFilter

' Reached only through On Error, because the normal path returns earlier. After the message the
' function falls off End Function with no result assigned.
L2:     ' An error has occured.
        Dim intErr As Integer
        intErr = Err.Number
        MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "mdlSeafoodManagementSystem.CreateReportSheetsFilter")

    End Function

    ''' <summary>
    ''' Same parsing as CreateReportSheetsFilter, producing terms on [BoatID]: "3-4,9" gives
    ''' "((([BoatID] BETWEEN 3 AND 4)) OR ([BoatID]=9))". Empty or Nothing input gives "".
    ''' </summary>
    Public Function CreateReportBoatsFilter(ByVal strBoats As String) As String
        ' Works like the sheet version: an empty token, a missing bound or other non-numeric text
        ' raises an error that jumps to L2.
        On Error GoTo L2

        ' Declare local variables.
        Dim vntSepChar As Object                            ' Separator index.
        Dim vntStr As Object                                ' # of chars in strBoats.
        Dim intHyphenChar As Integer                        ' Hyphen index.
        Dim intIndex As Integer                             ' Search index.
        Dim intNxtSepChar1 As Integer                       ' Next start of number range.
        Dim intNxtSepChar2 As Integer                       ' Next end of number range.
        Dim strRangeFilter As String                        ' Range string.
        Dim strBetween As String                            ' "[intNumbeni BETWEEN intNumberLow AND intNumberHigh]". 
        Dim blnIsNextRange As Boolean = False               ' Next range check.
        Dim strBoatsFilter As String                        ' Found boats.

        strBoatsFilter = ""

        ' Initialise start string.
        strBetween = "([BoatID] BETWEEN "

        ' Find the first hyphen 
        intHyphenChar = InStr(strBoats, "-")
        ' Find the length of the string.
        vntStr = Len(strBoats)

        ' Check for the hyphen 
        If intHyphenChar > 0 Then
            ' Ranges were entered
            blnIsNextRange = True
            ' Same scan-and-cut loop as in CreateReportSheetsFilter. "3-4,9" gives the range term,
            ' and the cut leaves "9".
            Do While intHyphenChar > 0

                ' Find the start of the range 
                intIndex = intHyphenChar
                Do
                    If Mid(strBoats, intIndex, 1) = "," Then
                        intNxtSepChar1 = intIndex + 1
                        Exit Do
                    End If
                    If intIndex = 1 Then
                        intNxtSepChar1 = 1
                        Exit Do
                    End If
                    intIndex = intIndex - 1
                Loop

                ' Find the end of the range
                intIndex = intHyphenChar
                Do
                    If Mid(strBoats, intIndex, 1) = "," Then
                        intNxtSepChar2 = intIndex - 1
                        Exit Do
                    End If
                    ' If it is the last number 
                    If intIndex = CInt(vntStr) Then
                        intNxtSepChar2 = vntStr
                        Exit Do
                    End If
                    intIndex = intIndex + 1
                Loop

                ' Both bounds pass through ReportFilterNumber, so only parsed whole numbers reach
                ' the SQL text. "3-4" gives "([BoatID] BETWEEN 3 AND 4)".
                strBetween = strBetween & ReportFilterNumber(Mid(strBoats, intNxtSepChar1, intHyphenChar - intNxtSepChar1)) _
                      & " AND " & ReportFilterNumber(Mid(strBoats, intHyphenChar + 1, intNxtSepChar2 - intHyphenChar)) & ")"

                ' -------------------------------------------------------------------------------------------------
                ' If it is the first range 
                If intNxtSepChar1 = 1 Then
                    ' Cut off the range 
                    strBoats = Mid(strBoats, intNxtSepChar2 + 2)
                Else
                    ' Cut the range out of the string 
                    strBoats = Mid(strBoats, 1, intNxtSepChar1 - 1) & Mid(strBoats, intNxtSepChar2 + 2)
                End If
                ' --------------------------------------------------------------------------------------------------

                intHyphenChar = InStr(strBoats, "-")
                ' Appends the OR joiner and drops any trailing comma left after a cut at the end,
                ' as in the sheet version.
                If intHyphenChar > 0 Then
                    strBetween = strBetween & " OR ([BoatID] BETWEEN "
                    vntStr = Len(strBoats)
                    If Mid(strBoats, vntStr, 1) = "," Then
                        strBoats = Mid(strBoats, 1, vntStr - 1)
                    End If
                End If
            Loop

            ' Only single boat numbers remain here. When every item was a range the text is "" and
            ' the equality part is skipped.
            vntStr = Len(strBoats)
            If strBoats <> "" Then
                If Mid(strBoats, vntStr, 1) = "," Then
                    strBoats = Mid(strBoats, 1, vntStr - 1)
                End If
            End If
            ' Copy in the ranges to the filter string.
            strBoatsFilter = "(" & strBetween & ")"
        End If

        ' - 09/2003 ----------------------------------------------------------------------
        ' Code switch, moved "Or" from before to after the first condition.

        ' If the boats text box is not empty. 
        If strBoats <> "" Then
            ' If ranges were entered then use the "Or" filter.
            If blnIsNextRange Then strBoatsFilter = strBoatsFilter & " OR "

            ' --------------------------------------------------------------------------
            ' Copy in the lone numbers to the filter string
            ' Along with the separators
            strRangeFilter = "([BoatID]="

            ' Splits at the first comma on each pass. "9,12" adds "([BoatID]=9) Or ([BoatID]=12)"
            ' before the whole list is bracketed.
            Do
                vntStr = Len(strBoats)
                vntSepChar = InStr(1, strBoats, ",")
                If vntSepChar = 0 Then
                    strBoatsFilter = strBoatsFilter & strRangeFilter & ReportFilterNumber(strBoats) & ")"
                    vntStr = 0
                Else
                    strBoatsFilter = strBoatsFilter & strRangeFilter & ReportFilterNumber(Left(strBoats, vntSepChar - 1)) & ")"
                End If
                If vntStr <> 0 Then
                    strBoatsFilter = strBoatsFilter & " Or "
                    strBoats = Mid(strBoats, vntSepChar + 1, vntStr - vntSepChar)
                End If
            Loop Until vntStr = 0

            ' Enclose the individual numbers in brackets
            strBoatsFilter = "(" & strBoatsFilter & ")"
        End If

        ' ---------------------------------------------------------------------------------------

        ' Return all the filters added together 
        Return strBoatsFilter

' After the message the function ends with no result assigned, so the caller gets Nothing rather
' than "".
L2:     ' An error has occured.
        Dim intErr As Integer
        intErr = Err.Number
        MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "mdlSeafoodManagementSystem.CreateReportBoatsFilter")
    End Function

    ''' <summary>
    ''' Builds a filter on [BinDestinationID] from text such as "2,4-6", by the same rules as the
    ''' sheet and boat builders: BETWEEN terms for ranges come first and are bracketed together,
    ''' then equality terms, all joined with OR. "2,4-6" gives "((([BinDestinationID] BETWEEN 4 AND
    ''' 6)) OR ([BinDestinationID]=2))". Empty text gives "".
    ''' </summary>
    Public Function CreateReportDestinationsFilter(ByVal strDestinations As String) As String
        ' Parse failures in any token jump to L2, which shows a message and returns Nothing.
        On Error GoTo L2

        ' Declare local variables.
        Dim vntSepChar As Object                            ' Separator index.
        Dim vntStr As Object                                ' # of chars in strDestinations.
        Dim intHyphenChar As Integer                        ' Hyphen index.
        Dim intIndex As Integer                             ' Search index.
        Dim intNxtSepChar1 As Integer                       ' Next start of number range.
        Dim intNxtSepChar2 As Integer                       ' Next end of number range.
        Dim strRangeFilter As String                        ' Range string.
        Dim strBetween As String                            ' "[intNumbeni BETWEEN intNumberLow AND intNumberHigh]". 
        Dim blnIsNextRange As Boolean = False               ' Next range check.
        Dim strDestinationsFilter As String                 ' Found destinations.

        ' Initialise 
        strDestinationsFilter = ""
        ' Initialise start string.
        strBetween = "([BinDestinationID] BETWEEN "

        ' Find the first hyphen 
        intHyphenChar = InStr(strDestinations, "-")
        ' Find the length of the string.
        vntStr = Len(strDestinations)

        ' Check for the hyphen 
        If intHyphenChar > 0 Then
            ' Ranges were entered
            blnIsNextRange = True
            Do While intHyphenChar > 0

                ' Find the start of the range 
                intIndex = intHyphenChar
                Do
                    If Mid(strDestinations, intIndex, 1) = "," Then
                        intNxtSepChar1 = intIndex + 1
                        Exit Do
                    End If
                    If intIndex = 1 Then
                        intNxtSepChar1 = 1
                        Exit Do
                    End If
                    intIndex = intIndex - 1
                Loop

                ' Find the end of the range
                intIndex = intHyphenChar
                Do
                    If Mid(strDestinations, intIndex, 1) = "," Then
                        intNxtSepChar2 = intIndex - 1
                        Exit Do
                    End If
                    ' If it is the last number 
                    If intIndex = CInt(vntStr) Then
                        intNxtSepChar2 = vntStr
                        Exit Do
                    End If
                    intIndex = intIndex + 1
                Loop

                ' For "2,4-6" the hyphen is at 4, the backward scan meets the comma at 2 so the
                ' start is 3, and the end is 5. The bounds are "4" and "6", and the cut leaves
                ' "2,", whose trailing comma is removed later.
                strBetween = strBetween & ReportFilterNumber(Mid(strDestinations, intNxtSepChar1, intHyphenChar - intNxtSepChar1)) _
                      & " AND " & ReportFilterNumber(Mid(strDestinations, intHyphenChar + 1, intNxtSepChar2 - intHyphenChar)) & ")"

                ' -------------------------------------------------------------------------------------------------
                ' If it is the first range 
                If intNxtSepChar1 = 1 Then
                    ' Cut off the range 
                    strDestinations = Mid(strDestinations, intNxtSepChar2 + 2)
                Else
                    ' Cut the range out of the string 
                    strDestinations = Mid(strDestinations, 1, intNxtSepChar1 - 1) & Mid(strDestinations, intNxtSepChar2 + 2)
                End If
                ' --------------------------------------------------------------------------------------------------

                intHyphenChar = InStr(strDestinations, "-")
                ' Appends the OR joiner and strips a trailing comma left by cutting out a final
                ' range.
                If intHyphenChar > 0 Then
                    strBetween = strBetween & " OR ([BinDestinationID] BETWEEN "
                    vntStr = Len(strDestinations)
                    If Mid(strDestinations, vntStr, 1) = "," Then
                        strDestinations = Mid(strDestinations, 1, vntStr - 1)
                    End If
                End If
            Loop

            ' Only single destination numbers are left here, or "" if every item was a range.
            vntStr = Len(strDestinations)
            If strDestinations <> "" Then
                If Mid(strDestinations, vntStr, 1) = "," Then
                    strDestinations = Mid(strDestinations, 1, vntStr - 1)
                End If
            End If
            ' Copy in the ranges to the filter string.
            strDestinationsFilter = "(" & strBetween & ")"
        End If

        ' - 09/2003 ----------------------------------------------------------------------
        ' Code switch, moved "Or" from before to after the first condition.

        ' If the destinations text box is not empty. 
        If strDestinations <> "" Then
            ' If ranges were entered then use the "Or" filter.
            If blnIsNextRange Then strDestinationsFilter = strDestinationsFilter & " OR "

            ' --------------------------------------------------------------------------
            ' Make the individual numbers to the filter string

            strRangeFilter = "([BinDestinationID]="

            ' Takes one number per pass up to the next comma. "2" alone is parsed whole and ends
            ' the loop at once.
            Do
                vntStr = Len(strDestinations)
                vntSepChar = InStr(1, strDestinations, ",")
                If vntSepChar = 0 Then
                    strDestinationsFilter = strDestinationsFilter & strRangeFilter & ReportFilterNumber(strDestinations) & ")"
                    vntStr = 0
                Else
                    strDestinationsFilter = strDestinationsFilter & strRangeFilter & ReportFilterNumber(Left(strDestinations, vntSepChar - 1)) & ")"
                End If
                If vntStr <> 0 Then
                    strDestinationsFilter = strDestinationsFilter & " Or "
                    strDestinations = Mid(strDestinations, vntSepChar + 1, vntStr - vntSepChar)
                End If
            Loop Until vntStr = 0

            ' Enclose the individual numbers in brackets
            strDestinationsFilter = "(" & strDestinationsFilter & ")"
        End If

        ' Return all the filters added together 
        Return strDestinationsFilter

' Shows the error, then ends without assigning a result.
L2:     ' An error has occured.
        Dim intErr As Integer
        intErr = Err.Number
        MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "mdlSeafoodManagementSystem.CreateReportDestinationsFilter")

    End Function

    ''' <summary>
    ''' Builds one grouped SELECT over sheets, bins and destinations. The sheet/date, boat and
    ''' destination filters become its HAVING clause. HAVING can only test grouped columns, and
    ''' every column the filters name (SheetID, BinDate, BinBoatID, BinDestinationID) is in the
    ''' GROUP BY list. Empty inputs drop their part; with all inputs empty there is no HAVING at
    ''' all.
    ''' </summary>
    Public Function CreateReportSheetsSQLFilter(ByVal strSheets As String, ByVal strStartDate As String, ByVal strEndDate As String, ByVal strBoats As String, ByVal strDestinations As String) As String
        On Error GoTo L0

        Dim strQueryOutput As String
        Dim strSheetsSQL As String

        ' The sheet builder also adds the [BinDate] range when strStartDate is given. That term
        ' stays unqualified, since only tblBin has BinDate among these tables.
        strSheetsSQL = CreateReportSheetsFilter(strSheets, strStartDate, strEndDate)

        ' OMG I'm replacing the string [SheetID] with 'tblSheets.SheetID' instead of changing the source...
        strSheetsSQL = Replace(strSheetsSQL, "[SheetID]", "tblSheets.SheetID")

        Dim strBoatSQL As String
        strBoatSQL = CreateReportBoatsFilter(strBoats)

        ' [BoatID] is renamed to the grouped column tblBin.BinBoatID, so "3" becomes
        ' "((tblBin.BinBoatID=3))".
        strBoatSQL = Replace(strBoatSQL, "[BoatID]", "tblBin.BinBoatID")

        Dim strDestinationsSQL As String
        ' The destination filter keeps [BinDestinationID] as written, which matches the grouped
        ' tblBin.BinDestinationID column.
        strDestinationsSQL = CreateReportDestinationsFilter(strDestinations)


        ' The sheet/date filter opens the HAVING clause. Boat and destination parts are joined to
        ' it with " And ", or open it themselves when it is empty.
        strQueryOutput = strSheetsSQL
        ' Whether a part is added depends on the raw input, not on the text built from it. A
        ' non-empty input whose builder failed therefore still adds a joiner.
        If Not (strBoats Is Nothing Or strBoats = "") Then
            ' " And " is added only when earlier text exists, so the first non-empty part opens
            ' the clause. With sheets "5" and boats "3" the result is "((tblSheets.SheetID=5)) And
            ' ((tblBin.BinBoatID=3))". IIf evaluates both branches, which is harmless here.
            strQueryOutput = IIf(String.IsNullOrWhiteSpace(strQueryOutput), "", strQueryOutput & " And ") & strBoatSQL
        End If
        ' Destinations are joined the same way, after any sheet/date and boat parts.
        If Not (strDestinations Is Nothing Or strDestinations = "") Then
            strQueryOutput = IIf(String.IsNullOrWhiteSpace(strQueryOutput), "", strQueryOutput & " And ") & strDestinationsSQL
        End If

        ' The filter text is reused as the whole query. IsNullOrWhiteSpace also covers Nothing
        ' returned by a failed builder, in which case the HAVING keyword is left out.
        strQueryOutput = "SELECT tblSheets.SheetID, Count(tblBin.BinID) AS CountOfBinID, " & _
        "tblBin.BinDestinationID, tblDestination.DestinationName, tblDestination.DestinationLocal, " & _
        "Sum(tblBin.BinTotalWeight) AS SumOfBinTotalWeight, " & _
        "Sum(tblBin.BinTotalCount) AS SumOfBinTotalCount, Sum(tblBin.BinAccurateWeight) AS SumOfBinAccurateWeight, " & _
        "tblBin.BinDate, tblBin.BinBoatID " & _
        "FROM tblSheets INNER JOIN (tblDestination INNER JOIN tblBin ON tblDestination.DestinationID = tblBin.BinDestinationID) ON " & _
        "tblSheets.SheetID = tblBin.BinSheetID " & _
        "GROUP BY tblSheets.SheetID, tblBin.BinDestinationID, tblDestination.DestinationName, tblDestination.DestinationLocal, " & _
        "tblBin.BinDate, tblBin.BinBoatID " & _
        IIf(String.IsNullOrWhiteSpace(strQueryOutput), "", "HAVING " & strQueryOutput)

        ' Returns the complete SQL text; the caller runs it.
        Return strQueryOutput

' On error the message is shown and the function returns Nothing.
L0:     ' An error has occured.
        Dim intErr As Integer
        intErr = Err.Number
        MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "Form_frmReports.CreateReportSheetsSQLFilter")
    End Function

    ''' <summary>
    ''' Returns "([BinDate] Between CONVERT(datetime, 'start 00:00:00', 103) AND CONVERT(datetime,
    ''' 'end 23:59:59', 103))" for strFieldName "BinDate". The field name is placed inside brackets
    ''' unchanged. Only the dates pass through ReportFilterDate.
    ''' </summary>
    Public Function CreateReportDateRangeFilter(ByVal strFieldName As String, ByVal strStartDate As String, ByVal strEndDate As String) As String
        On Error GoTo L0

        ' Day/month/year text is expected (style 103), and the fixed times make the range cover
        ' both end days in full.
        Return "([" & strFieldName & "] Between CONVERT(datetime, '" & ReportFilterDate(strStartDate) & " 00:00:00', 103) AND CONVERT(datetime, '" & ReportFilterDate(strEndDate) & " 23:59:59', 103))"

' Reached only if building the string raises an error; the function then returns Nothing.
L0:     ' An error has occured.
        Dim intErr As Integer
        intErr = Err.Number
        MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "mdlSeafoodManagementSystem.CreateReportDateRangeFilter")
    End Function

    ''' <summary>
    ''' Waits about the given number of seconds while keeping the window responsive, because
    ''' DoEvents processes queued messages between short sleeps. Event handlers can therefore run
    ''' during the wait, including ones that call back into this module.
    ''' </summary>
    Public Sub DelaySeconds(ByVal seconds As Integer)
        Dim intBeforeTicks As Integer
        Dim intAfterTicks As Integer
        intBeforeTicks = 0
        ' Each step sleeps 10 ms, so 100 steps make a second. For 3 seconds the target is 300.
        intAfterTicks = seconds * 100

        ' The loop runs from 0 to 300 inclusive, so 301 steps, about 3.01 s at least; Thread.Sleep
        ' can oversleep. A value of 0 still makes one step, and a negative value makes none.
        For intBeforeTicks = 0 To intAfterTicks
            System.Threading.Thread.Sleep(10)
            ' Pumps the message queue so that paints and clicks are handled during the wait.
            System.Windows.Forms.Application.DoEvents()
        Next intBeforeTicks
    End Sub
    ''' <summary>
    ''' Sets one column of one row, found by its key column, and returns the number of rows changed
    ''' (0 when no key matches). Table and column names are joined into the SQL text as given; only
    ''' the values travel as parameters.
    ''' </summary>
    Public Function UpdateSqlColumn(strTableName As String, strColumnName As String, strFieldKeyName As String, lngKey As Long) As Integer

        Dim rowsAffected As Integer = 0
        Dim command As String = ""

        Try
            ' This SQL statement updates only one field of a record

            command = "UPDATE " & strTableName & " SET " & strColumnName & " = @Column WHERE " & strFieldKeyName & " = @Key;"

            ' The connection is opened per call and disposed by Using even when the command
            ' throws.
            Using connection As New SqlConnection(g_strConnectionString)
                connection.Open()
                Using cmd As New SqlCommand(command, connection)

                    ' Add Parameters to Command Parameters collection and set their values.
                    cmd.Parameters.Add(New SqlParameter("@Key", lngKey))
                    cmd.Parameters.Add(New SqlParameter("@Column", lngKey))


                    ' ExecuteNonQuery executes the command and returns the number of rows affected 
                    rowsAffected = cmd.ExecuteNonQuery()

                End Using
                connection.Close()

            End Using

        Catch ex As Exception
            ' Any failure is rethrown as ApplicationException with the original kept as
            ' InnerException, so callers must catch it; no message box is shown.
            Throw New ApplicationException("UpdateSqlColumn Error: " & ex.Message, ex)
        End Try

        ' Reached only on success, because the Catch always throws.
        Return rowsAffected
    End Function
    ''' <summary>
    ''' Classifies a species list of the shape that GetSpeciesListData writes, such as ",12:4,", by
    ''' counting its colons, one per species entry. No colon gives "", one colon gives the gender
    ''' derived from that species' name, and more than one gives "Mixed".
    ''' </summary>
    Function PalletMixGender(ByVal strSpecies As String) As String
        ' set if mixed or single species, set gender
        PalletMixGender = ""
        Try
            Dim strSex As String

            Dim intSepChar As Integer
            Dim intStart As Integer
            Dim intSeps As Integer

            intSepChar = 0
            intStart = 1
            intSeps = 0

            ' Finds the first colon; intStart then moves past each colon found so the next search
            ' resumes after it.
            intSepChar = InStr(intStart, strSpecies, ":")

            ' When the last search returns 0, intStart becomes 1 again, which is what lets the
            ' single-species branch search from the beginning.
            intStart = intSepChar + 1
            While intSepChar > 0
                intSeps = intSeps + 1
                intSepChar = InStr(intStart, strSpecies, ":")
                intStart = intSepChar + 1
            End While

            ' Example: ",12:4,15:2," has 2 colons and gives "Mixed"; ",12:4," has 1 and goes on to
            ' the lookup.
            Select Case intSeps
                Case 0
                    PalletMixGender = ""
                Case 1
                    ' The search restarts from 1 and finds the only colon; for ",12:4," that is
                    ' position 4.
                    intSepChar = InStr(intStart, strSpecies, ":")
                    ' Takes the characters from position 2 up to the colon, skipping the leading
                    ' comma, so ",12:4," yields "12".
                    strSex = Mid$(strSpecies, 2, intSepChar - 2)
                    ' The extracted ID is concatenated into the criteria unquoted, and the
                    ' [FishSpeciesCommonName] value looked up for it is passed to
                    ' GetFishSpeciesGender.
                    PalletMixGender = GetFishSpeciesGender(DLookup("[FishSpeciesCommonName]", "tblFishSpecies", "[FishSpeciesID] = " & strSex))
                Case Else       ' > 1
                    ' Two or more entries report "Mixed" whatever their genders.
                    PalletMixGender = "Mixed"
            End Select

        Catch ex As Exception
            ' On error the message is shown and the result stays "".
            MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "mdlSeafoodManagementSystem.PalletMixGender")
        End Try
    End Function

    ''' <summary>
    ''' Derives a gender label from a species name by case-insensitive substring search. A name with
    ''' neither word, or Nothing (InStr gives 0), returns "".
    ''' </summary>
    Public Function GetFishSpeciesGender(ByVal strSpeciesName As String) As String
        GetFishSpeciesGender = ""
        Try


            ' "female" must be tested first because it contains "male"; "Female Crab" would
            ' otherwise match the second test.
            If InStr(1, strSpeciesName, "female", CompareMethod.Text) > 0 Then
                GetFishSpeciesGender = "Female"
            ElseIf InStr(1, strSpeciesName, "male", CompareMethod.Text) > 0 Then
                GetFishSpeciesGender = "Male"
            End If

        Catch ex As Exception
            MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "mdlSeafoodManagementSystem.GetFishSpeciesGender")
        End Try
    End Function

    ''' <summary>
    ''' Maps True to 1 and False to 0, for comparing bit columns inside concatenated SQL, as the
    ''' pallet report queries do.
    ''' </summary>
    Public Function BooleanNumber(ByVal blnVal As Boolean) As Integer
        If blnVal Then
            BooleanNumber = 1
        Else
            BooleanNumber = 0
        End If
    End Function

    ''' <summary>
    ''' Lists the pallets for one product, destination, minimum weight, status and finished state,
    ''' with the species on each. Grouped rows are folded per pallet into text such as "10-3:4/5:2,
    ''' 11-3". Empty results and errors give "".
    ''' </summary>
    Public Function GetPalletsReport(ByVal intProduct As Integer, ByVal intDestination As Integer, ByVal sngWeight As Single, ByVal intPalletStatus As Integer, ByVal blnPalletFinished As Boolean) As String

        Dim strSQL As String
        Dim dtTempTable As New DataTable
        Dim strPallets As String = ""
        Dim myDictionary As New Dictionary(Of String, String)

        Try

            ' Status 4 matches pallets whose status is 1 or 2; any other value must match the
            ' status exactly. Weight is compared with =, so only that exact minimum weight
            ' matches.
            If intPalletStatus = 4 Then
                strSQL = "SELECT tblPallets.PalletID, tblPallets.PalletFinished, 
	                        tblBin.BinFishSpeciesID, Count(tblBin.BinFishSpeciesID) AS CountOfBinFishSpeciesID
	                        FROM tblPallets 
	                        INNER JOIN tblDestination ON tblDestination.DestinationID = tblPallets.PalletDestinationID 
	                        INNER JOIN tblProduct ON tblProduct.ProductID = tblPallets.PalletProductID 
	                        INNER JOIN tblBin ON tblBin.BinPalletID = tblPallets.PalletID
	                        WHERE (((tblPallets.PalletProductID)=" & intProduct & ") AND 
	                        ((tblPallets.PalletDestinationID)=" & intDestination & ") AND 
	                        ((tblPallets.PalletMinWeight)=" & sngWeight & ") AND 
	                        ((tblPallets.PalletStatus)=1 OR (tblPallets.PalletStatus)=2) AND 
	                        ((tblPallets.PalletFinished)=" & BooleanNumber(blnPalletFinished) & "))
	                        GROUP BY tblPallets.PalletID, tblPallets.PalletFinished, tblBin.BinFishSpeciesID"
            Else
                strSQL = "SELECT tblPallets.PalletID, tblPallets.PalletFinished, 
	                        tblBin.BinFishSpeciesID, Count(tblBin.BinFishSpeciesID) AS CountOfBinFishSpeciesID
	                        FROM tblPallets 
	                        INNER JOIN tblDestination ON tblDestination.DestinationID = tblPallets.PalletDestinationID 
	                        INNER JOIN tblProduct ON tblProduct.ProductID = tblPallets.PalletProductID 
	                        INNER JOIN tblBin ON tblBin.BinPalletID = tblPallets.PalletID
	                        WHERE (((tblPallets.PalletProductID)=" & intProduct & ") AND 
	                        ((tblPallets.PalletDestinationID)=" & intDestination & ") AND 
	                        ((tblPallets.PalletMinWeight)=" & sngWeight & ") AND 
	                        ((tblPallets.PalletStatus)=" & intPalletStatus & " AND 
	                        ((tblPallets.PalletFinished)=" & BooleanNumber(blnPalletFinished) & ")))
	                        GROUP BY tblPallets.PalletID, tblPallets.PalletFinished, tblBin.BinFishSpeciesID"
            End If

            dtTempTable = clsDbGeneral.GetDataTable(strSQL)

            If dtTempTable.Rows.Count > 0 Then
                ' Each row is one species on one pallet. The finished flag is a WHERE condition,
                ' so every row shares the same finished state.
                For Each drRow As DataRow In dtTempTable.Rows
                    ' The Object PalletID is converted to the String key of the dictionary, so all
                    ' species rows of pallet 10 collect under the key "10".
                    If myDictionary.ContainsKey(drRow("PalletID")) Then
                        ' Finished pallets add "/ID", while open pallets add "/ID:count".
                        If drRow("PalletFinished") = True Then
                            ' pallet is finished so the BinFishSpeciesID is the total bin count for this pallet
                            myDictionary(drRow("PalletID")) = myDictionary(drRow("PalletID")) & "/" & drRow("BinFishSpeciesID")
                        Else
                            ' For open pallets, rows (10,3,4) then (10,5,2) build "3:4", then
                            ' "3:4/5:2".
                            myDictionary(drRow("PalletID")) = myDictionary(drRow("PalletID")) & "/" & drRow("BinFishSpeciesID") & ":" & drRow("CountOfBinFishSpeciesID")
                        End If

                    Else
                        If drRow("PalletFinished") = True Then
                            ' pallet is finished so the BinFishSpeciesID is the total bin count for this pallet
                            myDictionary.Add(drRow("PalletID"), drRow("BinFishSpeciesID"))
                        Else

                            ' The first species of a pallet starts its entry without a "/"
                            ' separator.
                            myDictionary.Add(drRow("PalletID"), drRow("BinFishSpeciesID") & ":" & drRow("CountOfBinFishSpeciesID"))
                        End If
                    End If
                Next


                ' Every pallet entry is prefixed with ", ", so the text begins ", 10-…". The two
                ' later Mid calls remove the comma and then the space. On an empty result, Mid of
                ' "" is still "".
                For Each kvp As KeyValuePair(Of String, String) In myDictionary
                    strPallets = strPallets & ", " & kvp.Key & "-" & kvp.Value
                Next

                ' Strip off initial ","
                strPallets = Mid(strPallets, 2)

            Else
                ' No rows gives "", and the later Mid call leaves it "".
                strPallets = ""
            End If

            ' Strip off the space that followed it
            strPallets = Mid(strPallets, 2)

        Catch ex As Exception
            ' The result is whatever strPallets held when the error occurred, "" if it came before
            ' the loop.
            MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "mdlSeafoodManagementSystem.GetPalletsReport")
        End Try

        Return strPallets
    End Function

    ''' <summary>
    ''' Builds the same query and the same "pallet-species" text as GetPalletsReport, from the same
    ''' arguments and with the same status 4 rule.
    ''' </summary>
    Public Function GetPalletsReport2(ByVal intProduct As Integer, ByVal intDestination As Integer, ByVal sngWeight As Single, ByVal intPalletStatus As Integer, ByVal blnPalletFinished As Boolean, ByVal strMix As String) As String

        Dim strSQL As String
        Dim dtTempTable As New DataTable
        Dim strPallets As String = ""
        Dim myDictionary As New Dictionary(Of String, String)

        Try

            If intPalletStatus = 4 Then
                strSQL = "SELECT tblPallets.PalletID, tblPallets.PalletFinished, 
	                        tblBin.BinFishSpeciesID, Count(tblBin.BinFishSpeciesID) AS CountOfBinFishSpeciesID
	                        FROM tblPallets 
	                        INNER JOIN tblDestination ON tblDestination.DestinationID = tblPallets.PalletDestinationID 
	                        INNER JOIN tblProduct ON tblProduct.ProductID = tblPallets.PalletProductID 
	                        INNER JOIN tblBin ON tblBin.BinPalletID = tblPallets.PalletID
	                        WHERE (((tblPallets.PalletProductID)=" & intProduct & ") AND 
	                        ((tblPallets.PalletDestinationID)=" & intDestination & ") AND 
	                        ((tblPallets.PalletMinWeight)=" & sngWeight & ") AND 
	                        ((tblPallets.PalletStatus)=1 OR (tblPallets.PalletStatus)=2) AND 
	                        ((tblPallets.PalletFinished)=" & BooleanNumber(blnPalletFinished) & "))
	                        GROUP BY tblPallets.PalletID, tblPallets.PalletFinished, tblBin.BinFishSpeciesID"
            Else
                strSQL = "SELECT tblPallets.PalletID, tblPallets.PalletFinished, 
	                        tblBin.BinFishSpeciesID, Count(tblBin.BinFishSpeciesID) AS CountOfBinFishSpeciesID
	                        FROM tblPallets 
	                        INNER JOIN tblDestination ON tblDestination.DestinationID = tblPallets.PalletDestinationID 
	                        INNER JOIN tblProduct ON tblProduct.ProductID = tblPallets.PalletProductID 
	                        INNER JOIN tblBin ON tblBin.BinPalletID = tblPallets.PalletID
	                        WHERE (((tblPallets.PalletProductID)=" & intProduct & ") AND 
	                        ((tblPallets.PalletDestinationID)=" & intDestination & ") AND 
	                        ((tblPallets.PalletMinWeight)=" & sngWeight & ") AND 
	                        ((tblPallets.PalletStatus)=" & intPalletStatus & " AND 
	                        ((tblPallets.PalletFinished)=" & BooleanNumber(blnPalletFinished) & ")))
	                        GROUP BY tblPallets.PalletID, tblPallets.PalletFinished, tblBin.BinFishSpeciesID"
            End If

            dtTempTable = clsDbGeneral.GetDataTable(strSQL)

            If dtTempTable.Rows.Count > 0 Then
                For Each drRow As DataRow In dtTempTable.Rows
                    If myDictionary.ContainsKey(drRow("PalletID")) Then
                        If drRow("PalletFinished") = True Then
                            ' pallet is finished so the BinFishSpeciesID is the total bin count for this pallet
                            myDictionary(drRow("PalletID")) = myDictionary(drRow("PalletID")) & "/" & drRow("BinFishSpeciesID")
                        Else
                            myDictionary(drRow("PalletID")) = myDictionary(drRow("PalletID")) & "/" & drRow("BinFishSpeciesID") & ":" & drRow("CountOfBinFishSpeciesID")
                        End If

                    Else
                        If drRow("PalletFinished") = True Then
                            ' pallet is finished so the BinFishSpeciesID is the total bin count for this pallet
                            myDictionary.Add(drRow("PalletID"), drRow("BinFishSpeciesID"))
                        Else

                            myDictionary.Add(drRow("PalletID"), drRow("BinFishSpeciesID") & ":" & drRow("CountOfBinFishSpeciesID"))
                        End If
                    End If
                Next


                For Each kvp As KeyValuePair(Of String, String) In myDictionary
                    strPallets = strPallets & ", " & kvp.Key & "-" & kvp.Value
                Next

                ' Strip off initial ","
                strPallets = Mid(strPallets, 2)

            Else
                strPallets = ""
            End If

            ' Strip off the space that followed it
            strPallets = Mid(strPallets, 2)

        Catch ex As Exception
            MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "mdlSeafoodManagementSystem.GetPalletsReport")
        End Try

        ' Returns "" on an empty result or an error before the text was built.
        Return strPallets
    End Function
    ''' <summary>
    ''' Lists the species on one pallet as "-3:4/5:2" for an open pallet, or as "-3/5" without
    ''' counts once CheckPalletClose reports it finished. A pallet with no bins gives "".
    ''' </summary>
    Public Function CheckPalletSpeciesOnly(ByVal lngPalletID As Long) As String
        CheckPalletSpeciesOnly = ""

        Dim strPalletSpecies As String
        Dim lngPalletSpeciesCount As Long
        Dim intPalletSpecies As Integer
        Dim dtMixTable As New DataTable

        Try
            ' This finds all species in the selapected pallet irrespective of pallet status (open, painting, maturing, on sale)
            ' If closed do not show the count (Species:0)
            ' Read all the records into a table.
            dtMixTable = clsDbGeneral.GetDataTable("SELECT tblBin.BinPalletID, tblBin.BinFishSpeciesID, Count(tblBin.BinFishSpeciesID) AS CountOfBinFishSpeciesID " & _
                                      "FROM tblBin " & _
                                      "GROUP BY tblBin.BinPalletID, tblBin.BinFishSpeciesID " & _
                                      "HAVING (((tblBin.BinPalletID)=" & lngPalletID & "));")

            ' The leading "-" stays in the result; only the trailing "/" is cut after the loop.
            strPalletSpecies = "-"

            If dtMixTable.Rows.Count > 0 Then
                For Each drMixRow As DataRow In dtMixTable.Rows

                    ' get each species in the Pallet
                    lngPalletSpeciesCount = drMixRow("CountOfBinFishSpeciesID")
                    intPalletSpecies = drMixRow("BinFishSpeciesID")

                    ' CheckPalletClose runs once per species row, so each row costs one more
                    ' query. A lookup error there counts as not closed.
                    If CheckPalletClose(lngPalletID) = True Then
                        strPalletSpecies = strPalletSpecies & intPalletSpecies & "/"
                    Else
                        strPalletSpecies = strPalletSpecies & intPalletSpecies & ":" & lngPalletSpeciesCount & "/"
                    End If
                Next
                ' trim trailing /
                CheckPalletSpeciesOnly = Mid(strPalletSpecies, 1, Len(strPalletSpecies) - 1)

            Else
                ' No bins on the pallet gives "" rather than "-".
                CheckPalletSpeciesOnly = ""
            End If

        Catch ex As Exception
            MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "mdlSeafoodManagementSystem.CheckPalletSpeciesOnly")
        End Try

    End Function

    ''' <summary>
    ''' Returns True only when the pallet row exists and its PalletFinished value is True. A missing
    ''' pallet or an error gives False.
    ''' </summary>
    Public Function CheckPalletClose(ByVal lngPalletID As Long) As Boolean
        Dim dtTestTable As New DataTable
        Dim strSQL As String

        CheckPalletClose = False
        Try

            strSQL = "SELECT tblPallets.PalletID, tblPallets.PalletFinished " & _
                     "FROM tblPallets " & _
                     "WHERE (((tblPallets.PalletID)=" & lngPalletID & "));"

            dtTestTable = clsDbGeneral.GetDataTable(strSQL)
            ' A PalletID with no row counts as not closed.
            If dtTestTable.Rows.Count < 1 Then
                CheckPalletClose = False
            Else
                ' Only the first row is read; PalletID selects a single pallet.
                If dtTestTable.Rows(0)("PalletFinished") = True Then
                    CheckPalletClose = True
                End If
            End If

        Catch ex As Exception
            MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "mdlSeafoodManagementSystem.CheckPalletClose")
        End Try

    End Function

    ''' <summary>
    ''' Lists each species on a pallet with its bin count, in the same ",3:4,5:2," shape that
    ''' GetSpeciesListData stores in PalletFishSpecies, so each entry is enclosed by commas. A
    ''' pallet with no bins gives "".
    ''' </summary>
    Public Function CheckPalletSpecies(ByVal lngPalletID As Long) As String
        CheckPalletSpecies = ""

        Dim strPalletSpecies As String
        Dim lngPalletSpeciesCount As Long
        Dim intPalletSpecies As Integer
        Dim dtMixTable As New DataTable

        Try
            ' This finds all species in the selapected pallet irrespective of pallet status (open, painting, maturing, on sale)
            ' Read all the records into a table.
            dtMixTable = clsDbGeneral.GetDataTable("SELECT tblBin.BinPalletID, tblBin.BinFishSpeciesID, Count(tblBin.BinFishSpeciesID) AS CountOfBinFishSpeciesID " & _
                                      "FROM tblBin " & _
                                      "GROUP BY tblBin.BinPalletID, tblBin.BinFishSpeciesID " & _
                                      "HAVING (((tblBin.BinPalletID)=" & lngPalletID & "));")

            ' The text starts with a comma and each entry adds a trailing one, so the list is
            ' closed on both sides.
            strPalletSpecies = ","

            If dtMixTable.Rows.Count > 0 Then
                For Each drMixRow As DataRow In dtMixTable.Rows

                    ' get each species in the Pallet
                    lngPalletSpeciesCount = drMixRow("CountOfBinFishSpeciesID")
                    intPalletSpecies = drMixRow("BinFishSpeciesID")

                    ' Counts are always written here, whether the pallet is finished or not.
                    strPalletSpecies = strPalletSpecies & intPalletSpecies & ":" & lngPalletSpeciesCount & ","
                Next
                CheckPalletSpecies = strPalletSpecies

            Else
                ' An empty pallet returns "", not ",".
                CheckPalletSpecies = ""
            End If

        Catch ex As Exception
            MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "mdlSeafoodManagementSystem.CheckPalletSpecies")
        End Try


    End Function
    ''' <summary>
    ''' Returns True when the grouped query yields at least one species group for the pallet. A
    ''' pallet holding a single species already yields one group, so True here only tells that the
    ''' pallet has bins.
    ''' </summary>
    Public Function CheckPalletMixedSpecies(ByVal lngPalletID As Long) As Boolean
        Dim dtMixTable As New DataTable
        CheckPalletMixedSpecies = False
        Dim strSQL As String

        Try

            ' Read all the records into a table.

            strSQL = "SELECT tblBin.BinPalletID, tblBin.BinFishSpeciesID " & _
                     "FROM tblBin " & _
                     "GROUP BY tblBin.BinPalletID, tblBin.BinFishSpeciesID " & _
                     "HAVING (((tblBin.BinPalletID)=" & lngPalletID & "));"

            dtMixTable = clsDbGeneral.GetDataTable(strSQL)

            ' The outer and inner tests check the same row count; any row gives True.
            If dtMixTable.Rows.Count > 0 Then
                If dtMixTable.Rows.Count > 0 Then
                    CheckPalletMixedSpecies = True
                End If
            Else
                CheckPalletMixedSpecies = False
            End If

        Catch ex As Exception
            MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "mdlSeafoodManagementSystem.CheckPalletMixedSpecies")
        End Try

    End Function

    ''' <summary>
    ''' Joins each row of the qryrptStockSummerisedPalletSubform query as
    ''' "(PalletID=PalletFishSpecies) ", for example "(10=,3:4,) (11=,5:2,) ", with a trailing
    ''' space. No rows gives "".
    ''' </summary>
    Public Function ListPalletSelectesSpecies() As String
        ListPalletSelectesSpecies = ""
        Dim dtPalletListTable As New DataTable
        Try
            ListPalletSelectesSpecies = ""
            dtPalletListTable = clsDbGeneral.GetDataTable(qryrptStockSummerisedPalletSubform)
            If dtPalletListTable.Rows.Count > 0 Then
                For Each drPalletListRow As DataRow In dtPalletListTable.Rows
                    ' The result is built in the function's own name, so an error midway returns
                    ' the part already built.
                    ListPalletSelectesSpecies = ListPalletSelectesSpecies & "(" & drPalletListRow("PalletID") & "=" & drPalletListRow("PalletFishSpecies") & ") "
                Next

            End If
        Catch ex As Exception
            MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "mdlSeafoodManagementSystem.ListPalletSelectesSpecies")
        End Try
    End Function
    ''' <summary>
    ''' Groups the rows of qryrptStockSummerisedPalletSubform3 by weight class into one line per run
    ''' of equal min/max weights. Each line reads "N Pallets Weight min-max: (id=species)  …" and
    ''' ends with CRLF. Only adjacent rows are grouped, so the query's row order decides the lines.
    ''' </summary>
    Public Function ListPalletSelectesSpeciesSize() As String
        ListPalletSelectesSpeciesSize = ""
        Dim strPalletString As String
        Dim dtPalletListTable As New DataTable
        Dim sngMinWeight As Single
        Dim sngMaxWeight As Single
        Dim blnFirstTime As Boolean
        Dim lngCount As Long

        Try
            ListPalletSelectesSpeciesSize = ""
            strPalletString = ""
            sngMinWeight = 0
            sngMaxWeight = 0
            blnFirstTime = False
            lngCount = 0
            dtPalletListTable = clsDbGeneral.GetDataTable(qryrptStockSummerisedPalletSubform3)
            If dtPalletListTable.Rows.Count > 0 Then
                For Each drPalletListRow As DataRow In dtPalletListTable.Rows
                    ' A change in either weight from the previous row starts a new group. Because
                    ' the weights start at 0, the first row always starts one unless its class is
                    ' 0-0.
                    If sngMinWeight <> drPalletListRow("PalletMinWeight") Or sngMaxWeight <> drPalletListRow("PalletMaxWeight") Then
                        ' blnFirstTime is True once a group has begun, so the pending group is
                        ' written out only from the second group on. For rows
                        ' (1,2-4),(2,2-4),(3,4-6), reaching row 3 writes "2 Pallets Weight 2-4:
                        ' (1=a)  (2=b)  ".
                        If blnFirstTime = True Then
                            ListPalletSelectesSpeciesSize = ListPalletSelectesSpeciesSize & lngCount & " Pallets " & strPalletString & vbCrLf
                            strPalletString = ""
                        End If
                        lngCount = 0
                        sngMinWeight = drPalletListRow("PalletMinWeight")
                        sngMaxWeight = drPalletListRow("PalletMaxWeight")
                        ' Puts the weight header at the start of the new group's text; the pallet
                        ' count is placed before it when the line is written.
                        strPalletString = strPalletString & "Weight " & sngMinWeight & "-" & sngMaxWeight & ": "
                        blnFirstTime = True
                    End If
                    strPalletString = strPalletString & "(" & drPalletListRow("PalletID") & "=" & drPalletListRow("PalletFishSpecies") & ")  "
                    lngCount = lngCount + 1
                Next
                ' Writes the last open group, for example "1 Pallets Weight 4-6: (3=c)  ". An
                ' empty table skips this and returns "".
                ListPalletSelectesSpeciesSize = ListPalletSelectesSpeciesSize & lngCount & " Pallets " & strPalletString & vbCrLf
            End If
        Catch ex As Exception
            MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "mdlSeafoodManagementSystem.ListPalletSelectesSpeciesSize")
        End Try
    End Function
    ''' <summary>
    ''' Returns the count and the IDs of the pallets in qryrptStockSummerisedPalletSubform as one
    ''' line. No rows gives "".
    ''' </summary>
    Public Function ListPalletSelectes() As String
        ListPalletSelectes = ""
        Dim dtPalletListTable As New DataTable
        Try
            ListPalletSelectes = ""
            dtPalletListTable = clsDbGeneral.GetDataTable(qryrptStockSummerisedPalletSubform)
            ' The count prefix is written only when rows exist, so an empty result stays "", and
            ' the later Mid calls keep it "".
            If dtPalletListTable.Rows.Count > 0 Then
                ListPalletSelectes = ListPalletSelectes & dtPalletListTable.Rows.Count & " Pallets: "
                For Each drPalletListRow As DataRow In dtPalletListTable.Rows
                    ListPalletSelectes = ListPalletSelectes & ", " & drPalletListRow("PalletID")
                Next
            End If
            ' remove the duplicated String
            ListPalletSelectes = Mid(ListPalletSelectes, 1, 11) & Mid(ListPalletSelectes, 13)
        Catch ex As Exception
            MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "mdlSeafoodManagementSystem.ListPalletSelectes")
        End Try
    End Function

    ''' <summary>
    ''' Chooses the pallet for a new bin. It collects the open pallets with this destination and
    ''' exact weight class whose species is this one, species 1, or (with blnSex) the matching
    ''' species. RollOverPallet then checks each one for being full. For non-local destinations a
    ''' full pallet, or no candidate at all, leads to a new pallet.
    ''' </summary>
    Public Function FindPalletNo(ByVal intDestination As Integer, ByVal intSpecies As Integer, ByVal intProduct As Integer, ByVal sngBinGradeMinWeight As Single, ByVal sngBinGradeMaxWeight As Single, blnSex As Boolean) As Long
        On Error GoTo L0

        Dim dtPallet As New DataTable
        Dim strSQL As String
        Dim lngPallet As Long
        Dim intMatchSpecies As Integer
        Dim blnLocal As Boolean
        Dim objMatchSpecies As Object

        blnLocal = True
        ' The matching species stays 0 when the lookup gives DBNull, and 0 is then written into
        ' the blnSex query.
        objMatchSpecies = DLookup("[FishSpeciesIDMatch]", "tblFishSpecies", "[FishSpeciesID]=" & intSpecies)
        If Not IsDBNull(objMatchSpecies) Then
            intMatchSpecies = objMatchSpecies
        End If

        ' The [DestinationLocal] value is converted to Boolean; it decides whether a new pallet
        ' may be created.
        blnLocal = DLookup("[DestinationLocal]", "[tblDestination]", "[DestinationID] = " & intDestination)

        ' check if the rollover pallet should be checked for rollover and repaint.

        If blnSex = True Then
            ' With blnSex the species test also accepts the matching species. PalletFinished=0
            ' keeps only open pallets, and both weights must be equal.
            strSQL = "SELECT tblPallets.PalletID, tblPallets.PalletDestinationID, tblPallets.PalletFishSpeciesID, tblPallets.PalletProductID, tblPallets.PalletMinWeight, tblPallets.PalletMaxWeight, tblPallets.PalletDate, tblPallets.PalletTime, tblPallets.PalletFinished " & _
                     "FROM tblPallets " & _
                     "WHERE (((tblPallets.PalletDestinationID)=" & intDestination & ") AND (((tblPallets.PalletFishSpeciesID)=" & intSpecies & ") Or ((tblPallets.PalletFishSpeciesID)=" & intMatchSpecies & ") Or ((tblPallets.PalletFishSpeciesID)=1)) AND ((tblPallets.PalletMinWeight)=" & sngBinGradeMinWeight & ") AND ((tblPallets.PalletMaxWeight)=" & sngBinGradeMaxWeight & ") AND ((tblPallets.PalletFinished)=0));"
        Else
            strSQL = "SELECT tblPallets.PalletID, tblPallets.PalletDestinationID, tblPallets.PalletFishSpeciesID, tblPallets.PalletProductID, tblPallets.PalletMinWeight, tblPallets.PalletMaxWeight, tblPallets.PalletDate, tblPallets.PalletTime, tblPallets.PalletFinished " & _
                     "FROM tblPallets " & _
                     "WHERE (((tblPallets.PalletDestinationID)=" & intDestination & ") AND (((tblPallets.PalletFishSpeciesID)=" & intSpecies & ") Or ((tblPallets.PalletFishSpeciesID)=1)) AND ((tblPallets.PalletMinWeight)=" & sngBinGradeMinWeight & ") AND ((tblPallets.PalletMaxWeight)=" & sngBinGradeMaxWeight & ") AND ((tblPallets.PalletFinished)=0));"
        End If

        dtPallet = clsDbGeneral.GetDataTable(strSQL)

        ' Candidates are handled in the order the query returns them.
        If dtPallet.Rows.Count > 0 Then
            For Each drRow As DataRow In dtPallet.Rows
                ' Each row overwrites lngPallet, so the returned number comes from the last row
                ' processed.
                lngPallet = drRow("PalletID")
                ' RollOverPallet also closes the pallet when its bin count has reached capacity,
                ' so this call changes data even for local destinations.
                If RollOverPallet(drRow("PalletID"), intDestination, intSpecies, intMatchSpecies, blnSex) = True Then
                    If blnLocal = False Then
                        lngPallet = MakeNewPallet(intDestination, intSpecies, intProduct, sngBinGradeMinWeight, sngBinGradeMaxWeight)
                    End If
                End If
            Next
            ' Returns the last candidate's number, or the new pallet made for it when it was full
            ' and the destination is not local.
            Return lngPallet
        Else
            ' With no open candidate, a local destination returns 0 (the default of lngPallet),
            ' and only a non-local one gets a new pallet.
            If blnLocal = True Then
                Return lngPallet
            Else
                lngPallet = MakeNewPallet(intDestination, intSpecies, intProduct, sngBinGradeMinWeight, sngBinGradeMaxWeight)
                Return lngPallet
            End If


        End If

' On error the message is shown and the function returns 0.
L0:     ' An error has occured.
        Dim intErr As Integer
        intErr = Err.Number
        MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "mdlSeafoodManagementSystem.FindPalletNo")
    End Function

    ''' <summary>
    ''' Reports whether a pallet has reached the bin capacity set for its species and destination in
    ''' tblPalletSetup, and closes it when it has. Capacity 20 with 20 bins returns True and closes;
    ''' 19 bins returns False. With no setup row, 5 bins returns True without closing, and 0 bins
    ''' returns False.
    ''' </summary>
    Public Function RollOverPallet(ByVal lngPalletID As Long, ByVal intDestination As Integer, ByVal intSpecies As Integer, ByVal intMatchingSpecies As Integer, ByVal blnSex As Boolean) As Boolean
        On Error GoTo L0

        Dim dtBin As New DataTable
        Dim dtPalletSetup As DataTable
        Dim lngBins As Long
        Dim intSetupBins As Integer
        Dim strSQL As String

        lngBins = 0
        intSetupBins = 0

        ' Counts the bins already on the pallet; only the row count is used.
        strSQL = "SELECT tblBin.BinID, tblBin.BinPalletID " & _
                 "FROM tblBin " & _
                 "WHERE (((tblBin.BinPalletID)=" & lngPalletID & "));"

        dtBin = clsDbGeneral.GetDataTable(strSQL)
        lngBins = dtBin.Rows.Count

        ' Retrieve the number of Bins that should be in the Pallet.
        ' need to add the sex ("1" or "3" or "4") or the species to the Pallet
        ' a pallet is deemed full when the number of bins has reached the PalletSetupBins number
        If blnSex = True Then
            ' With blnSex the capacity may come from the setup row of either the species or its
            ' matching species.
            strSQL = "SELECT tblPalletSetup.PalletSetupID, tblPalletSetup.PalletSetupSpecies, " & _
                           " tblPalletSetup.PalletSetupDestination, tblPalletSetup.PalletSetupBins " & _
                           "FROM tblPalletSetup " & _
                           "WHERE (((tblPalletSetup.PalletSetupSpecies)=" & intSpecies & " or (tblPalletSetup.PalletSetupSpecies)=" & intMatchingSpecies & ") AND ((tblPalletSetup.PalletSetupDestination)=" & intDestination & "));"
        Else
            strSQL = "SELECT tblPalletSetup.PalletSetupID, tblPalletSetup.PalletSetupSpecies, " & _
                                " tblPalletSetup.PalletSetupDestination, tblPalletSetup.PalletSetupBins " & _
                                "FROM tblPalletSetup " & _
                                "WHERE (((tblPalletSetup.PalletSetupSpecies)=" & intSpecies & ") AND ((tblPalletSetup.PalletSetupDestination)=" & intDestination & "));"
        End If
        dtPalletSetup = clsDbGeneral.GetDataTable(strSQL)

        ' When several setup rows match, the first one returned supplies the capacity; none means
        ' 0.
        If dtPalletSetup.Rows.Count > 0 Then
            intSetupBins = dtPalletSetup.Rows(0)("PalletSetupBins")
        Else
            intSetupBins = 0
        End If

        ' Bins equal to capacity count as full. Capacity 0 also gives True for any number of bins.
        If intSetupBins > lngBins Then
            RollOverPallet = False
        Else
            RollOverPallet = True
        End If

        ' Closing needs a real capacity and at least one bin, so a pallet with no setup row is
        ' never closed here.
        If intSetupBins <= lngBins And intSetupBins <> 0 And lngBins <> 0 Then
            ' close the Pallet here
            ClosePallet(lngPalletID)

        End If
        ' Overrides the True that 0 >= 0 produced above, so an empty pallet without a setup row is
        ' not treated as full.
        If intSetupBins = 0 And lngBins = 0 Then
            Return False
        End If

        ' Stops before the L0 handler; the function value set above is returned.
        Exit Function

' On error the message is shown and the function returns the value assigned so far, False if none.
L0:     ' An error has occured.
        Dim intErr As Integer
        intErr = Err.Number
        MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "mdlSeafoodManagementSystem.RollOverPallet")

    End Function
    ''' <summary>
    ''' Marks a pallet finished through clsDbtblPallets.Update. Declared without a return type, it
    ''' returns Nothing.
    ''' </summary>
    Public Function ClosePallet(ByVal lngPalletID As Long)
        On Error GoTo L0
        ' close the Pallet here
        ' Update pallet record Finished
        clsDbtblPallets.Update(lngPalletID, New SqlParameter("@PalletFinished", True))

        ' Skips the handler on success.
        Exit Function
L0:     ' An error has occured.
        Dim intErr As Integer
        intErr = Err.Number
        MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "mdlSeafoodManagementSystem.ClosePallet")

    End Function

    ' Creates a new pallet.
    ' args = Destination, Species, Product, Weightclass.
    ' returns PalletNo.
    Public Function MakeNewPallet(ByVal intDestination As Integer, ByVal intSpecies As Integer, ByVal intProduct As Integer, ByVal sngBinGradeMinWeight As Single, ByVal sngBinGradeMaxWeight As Single) As Long
        On Error GoTo L0
        Dim lngPallet As Long

        ' The number is the current highest PalletID plus 1, fetched just before the insert.
        lngPallet = GetNewPalletNo()
        ' The pallet is created open (False) with the current time; the meaning of the other
        ' literal arguments lies with clsDbtblPallets.Insert.
        clsDbtblPallets.Insert(lngPallet, intDestination, intSpecies, "", intProduct, sngBinGradeMinWeight, sngBinGradeMaxWeight, Date.Now, Date.Now, False, 1, False)

        Return lngPallet

' On error the message is shown and 0 is returned, which FindPalletNo passes on as the pallet
' number.
L0:     ' An error has occured.
        Dim intErr As Integer
        intErr = Err.Number
        MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "mdlSeafoodManagementSystem.MakeNewPallet")
    End Function

    ' Find a new Pallet No. (the highest one +1).
    ' Returns the new Pallet No.
    Public Function GetNewPalletNo() As Long
        On Error GoTo L0
        Dim dtTemp As New DataTable

        ' An aggregate without GROUP BY returns one row, so the value read is the highest
        ' PalletID; a highest of 41 gives 42.
        dtTemp = clsDbGeneral.GetDataTable("SELECT Max(tblPallets.PalletID) AS MaxOfPalletID FROM tblPallets;")
        If dtTemp.Rows.Count > 0 Then
            ' The addition is late-bound on the Object field value.
            Return dtTemp.Rows(0)("MaxOfPalletID") + 1
        End If

        Return 0

' On error the message is shown and the function returns 0.
L0:     ' An error has occured.
        Dim intErr As Integer
        intErr = Err.Number
        MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "mdlSeafoodManagementSystem.GetNewPalletNo")

    End Function

    ' Find a new Bin No. (the highest one +1).
    ' returns the new Bin No.
    Public Function GetNewBinNo() As Long
        Dim dtTemp As New DataTable
        Dim lngBinID As Long
        lngBinID = 0

        Try

            ' Same max-plus-one numbering as GetNewPalletNo, for bins; a highest BinID of 150
            ' gives 151.
            dtTemp = clsDbGeneral.GetDataTable("SELECT MAX(tblBin.BinID) AS MaxOfBinID FROM tblBin;")
            If dtTemp.Rows.Count > 0 Then
                ' lngBinID stays 0 unless this line runs.
                lngBinID = dtTemp.Rows(0)("MaxOfBinID") + 1
            End If

        Catch ex As Exception
            ' Errors are caught here, so the caller receives 0 after the message.
            MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "mdlSeafoodManagementSystem.GetNewBinNo")
        End Try


        Return lngBinID
    End Function

    ''' <summary>
    ''' Sets BinSplit to 1 for one bin. Declared without a return type, it returns Nothing.
    ''' </summary>
    Public Function MarkBinSplit(ByVal lngBinID As Long)
        On Error GoTo L0
        ' Update Bin record mark Split
        RunSql("UPDATE tblBin SET tblBin.BinSplit = 1 WHERE (((tblBin.BinID)=" & lngBinID & "));")
        Exit Function
L0:     ' An error has occured.
        ' Error number 3160 is passed over without a message; all others are shown.
        Select Case Err.Number
            ' Left empty, so that error code produces no message.
            Case 3160

            Case Else
                MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "mdlSeafoodManagementSystem.MarkBinSplit")
        End Select

        ' Resumes at the statement after the failing one, which is Exit Function, so the routine
        ' ends either way.
        Resume Next

    End Function
    ' Open the help file (Word document) in Microsoft Word without using OLE
    Public Function OpenWordDocumentNoOle(ByVal strFileName As String)
        On Error GoTo L0

        Dim strHelpPath As String
        ' The path starts from a registry value read by RetrieveRegValue.
        strHelpPath = RetrieveRegValue("Valtatia", "Seafood Management System", "ServerPath")
        ' Drops the last 18 characters of that value. A value shorter than 18 characters makes the
        ' length negative, and Mid then raises an error handled below.
        strHelpPath = Mid(strHelpPath, 1, Len(strHelpPath) - 18)
        strHelpPath = strHelpPath & "\Help\"

        strHelpPath = strHelpPath & strFileName
        ' Process.Start opens the file with the application registered for its type through the
        ' shell.
        System.Diagnostics.Process.Start(strHelpPath)

        Exit Function

L0:
        Dim intErr As Integer
        intErr = Err.Number
        Select Case intErr
            ' Error 490 gets a message naming the full path that was tried; every other error gets
            ' the generic message.
            Case 490
                MsgBox("Word document does not exists! Please create one and place it in the following location:" & vbCrLf & vbCrLf & strHelpPath, MsgBoxStyle.Exclamation, "File Error")
            Case Else
                MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "mdlSeafoodManagementSystem.OpenWordDocumentNoOle")
        End Select
    End Function

    ' Finds the note of the bin 
    Public Function GetBinNoteStored(ByVal lngBinID As Long) As String
        Dim dtLoad As New DataTable
        GetBinNoteStored = ""
        Try

            ' Reads the whole bin row just to return BinNote; a missing bin, a NULL note or an
            ' error gives "".
            dtLoad = clsDbGeneral.GetDataTable("SELECT * FROM tblBin WHERE (BinID=" & lngBinID & ");")
            If dtLoad.Rows.Count > 0 Then
                ' NULL is tested first, because assigning DBNull to the String result would fail.
                If Not IsDBNull(dtLoad.Rows(0)("BinNote")) Then
                    GetBinNoteStored = dtLoad.Rows(0)("BinNote")
                End If
            End If

        Catch ex As Exception
            MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "mdlSeafoodManagementSystem.GetBinNoteStored")
        End Try


        Return GetBinNoteStored
    End Function
    ' Finds the new weight of the split bin 
    Public Function GetBinNewWeightStored(ByVal lngBinID As Long) As String
        Dim dtLoad As New DataTable
        GetBinNewWeightStored = ""
        Try

            dtLoad = clsDbGeneral.GetDataTable("SELECT * FROM tblBin WHERE (BinID=" & lngBinID & ");")
            If dtLoad.Rows.Count > 0 Then
                If Not IsDBNull(dtLoad.Rows(0)("BinNewWeight")) Then
                    ' Only a positive BinNewWeight is returned, as text; NULL, zero, negative, a
                    ' missing bin and errors all give "".
                    If dtLoad.Rows(0)("BinNewWeight") > 0 Then
                        GetBinNewWeightStored = dtLoad.Rows(0)("BinNewWeight")
                    End If
                End If
            End If

        Catch ex As Exception
            MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "mdlSeafoodManagementSystem.GetBinNoteStored")
        End Try


        Return GetBinNewWeightStored
    End Function

    ''' <summary>
    ''' Fills tblPalletAuto requests: each row asks for a quantity of pallets of one weight class.
    ''' Matching unselected pallets are marked selected until the quantity is met, and the request
    ''' is then marked completed. Returns True only when no uncompleted request remains afterwards;
    ''' otherwise, or on error, False.
    ''' </summary>
    Public Function AutoMarkPallets() As Boolean
        Dim dtPalletTable As New DataTable
        Dim dtPalletAutoTable As New DataTable
        Dim lngQTY As Long
        Try
            dtPalletTable = clsDbtblPallets.GetDataTable
            dtPalletAutoTable = clsDbtblPalletAuto.GetDataTable
            ' Both tables are read once before the loops, so pallets are tested against the
            ' PalletSelect values loaded at the start.
            For Each drAutoRow As Object In dtPalletAutoTable.Rows
                lngQTY = drAutoRow("fldPalletAutoQTY")

                For Each drPalletRow As Object In dtPalletTable.Rows
                    ' A request whose quantity is already 0 leaves the loop at once, with no
                    ' selections and no completion update.
                    If lngQTY = 0 Then
                        Exit For
                    End If
                    ' A pallet qualifies by equal min and max weight and not being selected;
                    ' species does not enter the test. For quantity 2 over pallets A, B (selected)
                    ' and C, all of that class, A and C are marked.
                    If drPalletRow("PalletMinWeight") = drAutoRow("fldPalletAutoMinSize") And
                                drPalletRow("PalletMaxWeight") = drAutoRow("fldPalletAutoMaxSize") And
                                drPalletRow("PalletSelect") = False Then
                        'The pallet is found and not selected.
                        clsDbtblPallets.Update(drPalletRow("PalletID"), New SqlParameter("@PalletSelect", True))
                        ' Counts down the pallets still needed; reaching 0 closes the request, and
                        ' the next pass exits the loop.
                        lngQTY = lngQTY - 1
                        If lngQTY = 0 Then
                            ' Close the Auto select entyry. tblPalletAuto has no key, so the entry
                            ' is found by its values.
                            clsDbGeneral.RunSql("UPDATE [tblPalletAuto] SET [fldPalletAutoCompleted] = 1 WHERE [fldPalletAutoQTY] = @fldPalletAutoQTY AND [fldPalletAutoMinSize] = @fldPalletAutoMinSize AND [fldPalletAutoMaxSize] = @fldPalletAutoMaxSize AND [fldPalletAutoSpeciesID] = @fldPalletAutoSpeciesID",
                                                New List(Of SqlParameter) From {New SqlParameter("@fldPalletAutoQTY", drAutoRow("fldPalletAutoQTY")),
                                                                                New SqlParameter("@fldPalletAutoMinSize", drAutoRow("fldPalletAutoMinSize")),
                                                                                New SqlParameter("@fldPalletAutoMaxSize", drAutoRow("fldPalletAutoMaxSize")),
                                                                                New SqlParameter("@fldPalletAutoSpeciesID", drAutoRow("fldPalletAutoSpeciesID"))})
                        End If
                    End If
                Next
            Next


            ' Check for completness, tblPalletAuto should be empty or completed 
            If DCount("[fldPalletAutoQTY]", "tblPalletAuto", "[fldPalletAutoCompleted]=0") = 0 Then
                ' OK Auto selection was found exactly, no pallets missing.
                AutoMarkPallets = True
            End If

        Catch ex As Exception
            ' On error the message is shown and the result stays False.
            MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "mdlSeafoodManagementSystem.AutoMarkPallets")
        End Try

    End Function


    ' Rounds down a decimal Number to the required "places"
    Public Function RoundDown(ByVal decVal As Decimal, ByVal intPlaces As Integer) As Decimal
        ' Scales, floors with Int, then scales back: 1.239 with 2 places gives Int(123.9)=123, so
        ' 1.23. Int rounds toward negative infinity, so -1.234 gives Int(-123.4)=-124, so -1.24.
        ' The value passes through Double on the way.
        RoundDown = Int(CDbl(decVal) * 10 ^ intPlaces) / 10 ^ intPlaces

    End Function

    ''' <summary>
    ''' Serial numbers are the bin number prefixed with "L" for a local destination or "E"
    ''' otherwise; bin 57 gives "L57" or "E57".
    ''' </summary>
    Public Function CreateSerialNo(ByVal intBinNo As Integer, ByVal intDestinationID As Integer) As String
        ' The [DestinationLocal] lookup result is used directly as the If condition, so it must
        ' convert to Boolean.
        If DLookup("[DestinationLocal]", "tblDestination", "[DestinationID] = " & intDestinationID) Then
            CreateSerialNo = "L" & intBinNo

        Else
            CreateSerialNo = "E" & intBinNo

        End If
    End Function
    ' Focus/activate data grid
    ' Activates the column with the specified name for the currently active row.
    Public Sub FocusUltraGridOnActiveCell(ByRef ugGrid As Infragistics.Win.UltraWinGrid.UltraGrid, ByVal strColumnName As String)

        ' Focus comes first, so that the cell activation and edit mode below happen in the grid
        ' holding the focus.
        ugGrid.Focus()
        If ugGrid.ActiveRow IsNot Nothing Then
            ' Without an active row the active cell is left as it is, and edit mode below applies
            ' to whatever cell is active.
            ugGrid.ActiveCell = ugGrid.ActiveRow.Cells(strColumnName)
        End If

        If ugGrid.ActiveCell IsNot Nothing Then
            With ugGrid.ActiveCell
                .Selected = True
                .Activate()
            End With
        End If

        ' Enters edit mode in the active cell; with no active cell the grid has no cell to edit.
        ugGrid.PerformAction(UltraGridAction.EnterEditMode)
    End Sub

    ' Focus/activate data grid 
    ' Activates the column with the specified name of the first row, if rows exist. If no row exists, a row is added.
    Public Sub FocusUltraGridOnCell(ByRef ugGrid As Infragistics.Win.UltraWinGrid.UltraGrid, ByVal strColumnName As String)
        Dim aCell As Infragistics.Win.UltraWinGrid.UltraGridCell = Nothing

        With ugGrid.Rows
            ' An empty grid gets a new row in band 0, so calling this on an empty grid always adds
            ' a row.
            If .Count > 0 Then
                aCell = .Item(0).Cells(strColumnName)
            Else
                ' AddNew returns the new row, whose named cell becomes the target.
                aCell = ugGrid.DisplayLayout.Bands(0).AddNew.Cells(strColumnName)
            End If
        End With

        If aCell IsNot Nothing Then
            ugGrid.ActiveCell = aCell
        End If

        ' The active cell is set before focus, and selection and activation happen after it.
        ugGrid.Focus()

        If aCell IsNot Nothing AndAlso ugGrid.ActiveCell IsNot Nothing Then
            With ugGrid.ActiveCell
                .Selected = True
                .Activate()
            End With
        End If

        ' Ends in edit mode on the chosen cell, ready for typing.
        ugGrid.PerformAction(UltraGridAction.EnterEditMode)
    End Sub

    ' Focus/activate data grid 
    ' Activates the column with the specified name for the specified row, if rows exist. If no row exists, a row is added. If no row is specified, the first row is used.
    ' modified to fix the null row 15/09/2003
    Public Sub FocusUltraGridOnCell(ByRef ugGrid As Infragistics.Win.UltraWinGrid.UltraGrid, ByVal aRow As Infragistics.Win.UltraWinGrid.UltraGridRow, ByVal strColumnName As String)
        Dim aCell As Infragistics.Win.UltraWinGrid.UltraGridCell = Nothing

        With ugGrid.Rows
            If .Count > 0 Then
                ' A given row is used only when the grid has rows; on an empty grid a new row is
                ' added even if aRow was passed.
                If aRow IsNot Nothing Then
                    aCell = aRow.Cells(strColumnName)
                Else
                    aCell = .Item(0).Cells(strColumnName)
                End If
            Else
                ' As in the other overloads, an empty grid gains a new row in band 0.
                aCell = ugGrid.DisplayLayout.Bands(0).AddNew.Cells(strColumnName)
            End If
        End With

        If aCell IsNot Nothing Then
            ugGrid.ActiveCell = aCell
        End If

        ugGrid.Focus()

        If aCell IsNot Nothing AndAlso ugGrid.ActiveCell IsNot Nothing Then
            With ugGrid.ActiveCell
                .Selected = True
                .Activate()
            End With
        End If

        ugGrid.PerformAction(UltraGridAction.EnterEditMode)
    End Sub

    ' Focus/activate data grid 
    ' Activates the column with the specified name for the row at the specified index, if it exists. Otherwise a row is added.
    Public Sub FocusUltraGridOnCell(ByRef ugGrid As Infragistics.Win.UltraWinGrid.UltraGrid, ByVal intIndex As Integer, ByVal strColumnName As String)
        Dim aCell As Infragistics.Win.UltraWinGrid.UltraGridCell = Nothing

        With ugGrid.Rows
            ' The index must lie in 0..Count-1. Anything else, such as 5 in a 5-row grid or -1,
            ' adds a new row instead of failing.
            If .Count > 0 And intIndex < .Count And intIndex > -1 Then
                aCell = .Item(intIndex).Cells(strColumnName)
            Else
                ' Because of this fallback, an out-of-range index changes the grid's data by
                ' adding a row.
                aCell = ugGrid.DisplayLayout.Bands(0).AddNew.Cells(strColumnName)
            End If
        End With


        If aCell IsNot Nothing Then
            ugGrid.ActiveCell = aCell
        End If

        ugGrid.Focus()

        If aCell IsNot Nothing AndAlso ugGrid.ActiveCell IsNot Nothing Then
            With ugGrid.ActiveCell
                .Selected = True
                .Activate()
            End With
        End If

        ugGrid.PerformAction(UltraGridAction.EnterEditMode)
    End Sub

    ' Sets UltraLabel to combobox field 
    Public Sub SetComboLabel(ByRef uCombo As Infragistics.Win.UltraWinGrid.UltraCombo, ByRef lblLabel As Infragistics.Win.Misc.UltraLabel, ByVal strColumnName As String)

        ' No selected row, or a NULL cell value, clears the label.
        If uCombo.SelectedRow IsNot Nothing Then
            If IsDBNull(uCombo.SelectedRow.Cells(strColumnName).Value) Then
                lblLabel.Text = ""                                       ' set label to NULL
            Else
                ' The cell value is converted to String implicitly when assigned to Text.
                lblLabel.Text = uCombo.SelectedRow.Cells(strColumnName).Value    ' set label from ComboBox linked table
            End If
        Else
            lblLabel.Text = ""
        End If

    End Sub

    ' Sets TextBox to combobox field 
    Public Sub SetComboLabel(ByRef uCombo As Infragistics.Win.UltraWinGrid.UltraCombo, ByRef txtLabel As System.Windows.Forms.TextBox, ByVal strColumnName As String)

        If uCombo.SelectedRow IsNot Nothing Then
            If IsDBNull(uCombo.SelectedRow.Cells(strColumnName).Value) Then
                txtLabel.Text = ""                                       ' set label to NULL
            Else
                ' Same rules as the label overload, applied to a TextBox.
                txtLabel.Text = uCombo.SelectedRow.Cells(strColumnName).Value    ' set label from ComboBox linked table
            End If
        Else
            txtLabel.Text = ""
        End If

    End Sub

    ' Sets a string to a TextBox 
    Public Sub SetTextBox(ByRef txtTextBox As System.Windows.Forms.TextBox, ByVal objData As Object)

        ' DBNull clears the box; any other value is converted to String on assignment.
        If IsDBNull(objData) Then
            txtTextBox.Text = ""
        Else
            ' Implicit conversion, so numbers and dates appear in their default text form.
            txtTextBox.Text = objData
        End If

    End Sub

    ' Sets a string to a CheckBox 
    Public Sub SetCheckBox(ByRef chkCheckBox As System.Windows.Forms.CheckBox, ByVal objData As Object)

        If IsDBNull(objData) Then
            chkCheckBox.Checked = False
        Else
            ' Non-NULL values are converted to Boolean on assignment, so the field must hold
            ' something convertible, such as a bit column.
            chkCheckBox.Checked = objData
        End If

    End Sub

    ''' <summary>
    ''' Unbinds the control, so it neither shows nor writes the row it showed. Under Mono
    ''' DataBindings.Clear only empties the list and each Binding still moves values between
    ''' the control and its row, so each is first set to move none.
    ''' </summary>
    Public Sub ClearBindings(ByVal ctlControl As System.Windows.Forms.Control)

        For Each bndBinding As System.Windows.Forms.Binding In ctlControl.DataBindings
            bndBinding.DataSourceUpdateMode = DataSourceUpdateMode.Never
            bndBinding.ControlUpdateMode = ControlUpdateMode.Never
        Next
        ctlControl.DataBindings.Clear()
    End Sub

    ' Sets a Data field to a TextBox 
    Public Sub BindTextBox(ByRef txtTextBox As System.Windows.Forms.TextBox, ByVal dtBindingTable As DataTable, ByVal strColumn As String, Optional ByVal blnReadOnly As Boolean = False)

        ' Clear all previous bindings
        txtTextBox.DataBindings.Clear()
        ' Create new binding
        txtTextBox.DataBindings.Add("Text", dtBindingTable, strColumn)
        ' Read-only is shown by disabling the control, which also blocks focus and editing.
        txtTextBox.Enabled = Not blnReadOnly
    End Sub

    ''' <summary>
    ''' Binds the combo's Text property to a column of the table, replacing any earlier bindings,
    ''' and disables it when read-only.
    ''' </summary>
    Public Sub BindUltraCombo(ByRef ucCombo As Infragistics.Win.UltraWinGrid.UltraCombo, ByVal dtBindingTable As DataTable, ByVal strColumn As String, Optional ByVal blnReadOnly As Boolean = False)

        ' Clear all previous bindings
        ucCombo.DataBindings.Clear()
        ' Create new binding
        ucCombo.DataBindings.Add("Text", dtBindingTable, strColumn)
        ' Read-only is again shown by disabling the control.
        ucCombo.Enabled = Not blnReadOnly
    End Sub

    ' Sets a Data field to a CheckBox 
    Public Sub BindCheckBox(ByRef chkCheckBox As System.Windows.Forms.CheckBox, ByVal dtBindingTable As DataTable, ByVal strColumn As String, Optional ByVal blnReadOnly As Boolean = False)

        ' Clear all previous bindings
        chkCheckBox.DataBindings.Clear()
        ' Create new binding
        chkCheckBox.DataBindings.Add("Checked", dtBindingTable, strColumn)
        ' Read-only disables the check box, so the user cannot toggle the bound value.
        chkCheckBox.Enabled = Not blnReadOnly

    End Sub

    ' Sets a Data field to a DateTimeEditor 
    Public Sub BindDateTimeEditor(ByRef dteEditor As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor, ByVal dtBindingTable As DataTable, ByVal strColumn As String, Optional ByVal blnReadOnly As Boolean = False)

        ' Clear all previous bindings
        dteEditor.DataBindings.Clear()
        ' Create new binding
        dteEditor.DataBindings.Add("Value", dtBindingTable, strColumn)
        ' The Value property is bound, so the editor writes the date back to the column.
        dteEditor.Enabled = Not blnReadOnly

    End Sub

    ' Find a row that matches a specified value in the spselected column
    Public Function GetRow(ByRef dtTable As DataTable, ByVal strColumn As String, ByVal objData As Object) As DataRow
        ' Scans the rows in order with a late-bound = comparison and takes the first match, or
        ' Nothing. For example GetRow(dt, "PalletID", 10) returns the first row whose PalletID
        ' equals 10.
        Dim result As Object = (From column As Object In dtTable.Rows
                               Where column(strColumn) = objData).FirstOrDefault

        ' FirstOrDefault gives Nothing when no row matches, and that is passed on to the caller.
        If result IsNot Nothing Then
            Return CType(result, DataRow)
        Else
            Return Nothing
        End If
    End Function

    ' Select a row that matches a specified value in the spselected column
    Public Sub SelectRow(ByRef ugGrid As Infragistics.Win.UltraWinGrid.UltraGrid, ByVal strColumn As String, ByVal objData As Object)

        ' Only the grid's top-level Rows collection is searched.
        For Each aRow As UltraGridRow In ugGrid.Rows
            ' The first row whose cell equals objData is focused and put into edit mode on that
            ' same column; no match leaves the grid as it was.
            If aRow.Cells(strColumn).Value = objData Then
                ' the row is found so focus on it.
                FocusUltraGridOnCell(ugGrid, aRow, strColumn)
                Exit Sub
            End If
        Next

    End Sub

    ' Select a row that matches a specified value in the spselected column
    Public Sub ActiveRow(ByRef ugGrid As Infragistics.Win.UltraWinGrid.UltraGrid, ByVal strColumn As String, ByVal strColumnID As String, ByVal objData As Object)

        For Each aRow As UltraGridRow In ugGrid.Rows
            ' Matches on the ID column but focuses the cell in strColumn, so a row can be found by
            ' its key and then edited in another column.
            If aRow.Cells(strColumnID).Value = objData Then
                ' the row is found so focus on it.
                FocusUltraGridOnCell(ugGrid, aRow, strColumn)
                Exit Sub
            End If
        Next

    End Sub

    ' Check a TextBox's value and return the text if 
    ' not NULL or an optional default value if NULL 
    Public Function DefaultTextBox(ByRef txtBox As System.Windows.Forms.TextBox, ByVal objDefault As Object)

        ' Blank or whitespace-only text returns objDefault, so "  " counts as empty. With no
        ' declared return type the result is Object, either the default or the original text
        ' untrimmed.
        Return IIf(String.IsNullOrWhiteSpace(txtBox.Text), objDefault, txtBox.Text)

    End Function

    ' Check a string's value and return the string if 
    ' not NULL or an optional default value if NULL or empty 
    Public Function DefaultString(ByVal strText As String, ByVal objDefault As Object) As Object

        ' DefaultString("", DBNull.Value) returns DBNull.Value, and DefaultString("ab", 0) returns
        ' "ab". Nothing and whitespace also give the default.
        Return IIf(String.IsNullOrWhiteSpace(strText), objDefault, strText)

    End Function
    ' Does this % calculation as a % of the original
    Function MinusPercent(ByVal sngVal As Single, ByVal intPerc As Integer) As Single

        ' The VB "/" operator always divides in floating point, so 15/100 is 0.15, not 0; 200
        ' minus 15 percent gives 200 - 30 = 170.
        MinusPercent = sngVal - (sngVal * (intPerc / 100))

    End Function

    ''' <summary>
    ''' Holds, per pallet, the species found in its bins with a bin count for each, built by Load
    ''' from one grouped query and written back by UpdateSpeciesList. Instances exist only inside
    ''' UpdatePalletSpecies.
    ''' </summary>
    Private Class PalletAggregates

        ''' <summary>
        ''' Set once from column 0 of the first reader row seen for the pallet.
        ''' </summary>
        Public ReadOnly PalletID As Integer
        ''' <summary>
        ''' Filled by Load in the order the grouped rows arrive.
        ''' </summary>
        Public ReadOnly Species As New List(Of PalletSpeciesAggregate)

        Public Class PalletSpeciesAggregate
            Public ReadOnly SpeciesID As Integer
            Public ReadOnly Count As Integer

            ''' <summary>
            ''' Reads columns 1 and 2 of the current row, the species ID and its bin count.
            ''' </summary>
            Public Sub New(drReader As SqlDataReader)
                SpeciesID = CInt(drReader(1))
                Count = CInt(drReader(2))
            End Sub
        End Class

        ''' <summary>
        ''' Private, so only Load creates pallets, always from a reader row whose column 0 was
        ''' already checked.
        ''' </summary>
        Private Sub New(drReader As SqlDataReader)
            PalletID = CInt(drReader(0))
        End Sub

        ''' <summary>
        ''' Needs an already open connection and leaves it open. Rows (10,3,4), (10,5,2) and
        ''' (11,3,6) give two aggregates: pallet 10 with species 3 and 5, and pallet 11 with species
        ''' 3.
        ''' </summary>
        Public Shared Function Load(scConnection As SqlConnection) As List(Of PalletAggregates)
            ' Declarations
            Dim strSQL As String

            ' The dictionary keyed by pallet ID gathers all species rows of a pallet into one
            ' aggregate, whatever order the rows come in.
            Dim lstPallets As New Dictionary(Of Integer, PalletAggregates)
            strSQL = "SELECT [BinPalletID], [BinFishSpeciesID], COUNT([BinFishSpeciesID]) FROM [tblBin] GROUP BY [BinPalletID], [BinFishSpeciesID]"

            ' Command and load data
            Dim pAggregate As PalletAggregates
            Using cmdCommand As New SqlCommand(strSQL, scConnection)
                Using drReader = cmdCommand.ExecuteReader()
                    Try
                        While drReader.Read()
                            ' NULL pallet or species IDs are skipped before CInt could fail on
                            ' them; pallet IDs of 0 or below are skipped as well.
                            If Not drReader.IsDBNull(0) AndAlso Not drReader.IsDBNull(1) AndAlso drReader(0) > 0 Then
                                ' The Object key is converted to Integer for the lookup.
                                If Not lstPallets.ContainsKey(drReader(0)) Then
                                    pAggregate = New PalletAggregates(drReader)
                                    lstPallets.Add(drReader(0), pAggregate)
                                Else
                                    pAggregate = lstPallets(drReader(0))
                                End If

                                pAggregate.Species.Add(New PalletSpeciesAggregate(drReader))
                            End If
                        End While
                    Finally
                        drReader.Close()
                    End Try
                End Using
            End Using

            ' Pallets without bins produce no rows and so no aggregate, which UpdateSpeciesList
            ' later handles by clearing their text.
            Return lstPallets.Values.ToList()
        End Function

        ''' <summary>
        ''' Writes each aggregate's species text into tblPallets.PalletFishSpecies. The rows are
        ''' bulk-copied into a session temp table, then joined in a single UPDATE. Pallets absent
        ''' from the list get an empty string. All steps must use the same open connection, because
        ''' #Source exists only in that session.
        ''' </summary>
        Public Shared Sub UpdateSpeciesList(scConnection As SqlConnection, lstAggregates As List(Of PalletAggregates))
            Using dtSource As New DataTable
                dtSource.Columns.Add("PalletID", GetType(Integer))
                dtSource.Columns.Add("PalletFishSpecies", GetType(String))

                For Each pAggregate In lstAggregates
                    Dim strSpecies = pAggregate.GetSpeciesListData()
                    ' Cut to 200 characters to fit the NVARCHAR(200) column of #Source.
                    If strSpecies.Length > 200 Then strSpecies = strSpecies.Substring(0, 200)

                    Dim drRow = dtSource.NewRow()
                    drRow(0) = pAggregate.PalletID
                    drRow(1) = strSpecies
                    dtSource.Rows.Add(drRow)
                Next

                ' Created outside the Try; if this fails there is no table to drop.
                Dim strCreate = "CREATE TABLE #Source ([PalletID] INT NOT NULL, [PalletFishSpecies] NVARCHAR(200))"
                Using cmdCreate = New SqlCommand(strCreate, scConnection)
                    cmdCreate.ExecuteNonQuery()
                End Using

                Try
                    ' Without explicit mappings, SqlBulkCopy maps columns by position, so PalletID
                    ' and PalletFishSpecies must keep this order.
                    Using bcInsertDatatable = New SqlBulkCopy(scConnection)
                        bcInsertDatatable.DestinationTableName = "#Source"
                        bcInsertDatatable.WriteToServer(dtSource)
                    End Using

                    ' Overwrites the species text of every pallet present in #Source.
                    Dim strUpdate = "UPDATE d SET d.[PalletFishSpecies] = s.[PalletFishSpecies] FROM [tblPallets] d INNER JOIN #Source s ON d.[PalletID] = s.[PalletID]"
                    Using cmdUpdate = New SqlCommand(strUpdate, scConnection)
                        cmdUpdate.ExecuteNonQuery()
                    End Using

                    ' Pallets with no row in #Source, such as pallets without bins, are set to ''
                    ' rather than keeping stale text.
                    Dim strClear = "UPDATE d SET d.[PalletFishSpecies] = '' FROM [tblPallets] d LEFT JOIN #Source s ON d.[PalletID] = s.[PalletID] WHERE s.[PalletID] IS NULL;"
                    Using cmdClear = New SqlCommand(strClear, scConnection)
                        cmdClear.ExecuteNonQuery()
                    End Using
                Finally
                    ' Runs even when the copy or an update fails, so the temp table is removed
                    ' from the session.
                    Dim strDrop = "DROP TABLE #Source"
                    Using cmdDrop = New SqlCommand(strDrop, scConnection)
                        cmdDrop.ExecuteNonQuery()
                    End Using
                End Try
            End Using
        End Sub

        ''' <summary>
        ''' Species with counts 3:4 and 5:2 give ",3:4,5:2,". The surrounding commas enclose every
        ''' entry, and PalletMixGender's parsing relies on this shape.
        ''' </summary>
        Public Function GetSpeciesListData() As String
            Dim lstString As New List(Of String)
            For Each pSpecies In Species
                lstString.Add(pSpecies.SpeciesID & ":" & pSpecies.Count)
            Next

            ' With no species the result is ",,", but Load only creates an aggregate when it also
            ' adds a species.
            Return "," & String.Join(",", lstString) & ","
        End Function

    End Class

    ' Update the species field on the pallet table with the species in the pallet
    Public Sub UpdatePalletSpecies()
        ' Rewrites PalletFishSpecies for every pallet in one pass; errors are shown in a message
        ' and not rethrown.
        Try
            Dim lstAggregates As List(Of PalletAggregates)
            Using scConnection = New SqlConnection(g_strConnectionString)
                scConnection.Open()

                ' Both steps share this connection, which the temp table in UpdateSpeciesList
                ' requires.
                lstAggregates = PalletAggregates.Load(scConnection)
                ' Must follow Load on the same connection; pallets that Load did not return are
                ' cleared.
                PalletAggregates.UpdateSpeciesList(scConnection, lstAggregates)

                scConnection.Close()
            End Using

        Catch ex As Exception
            MsgBox("Error " & Err.Number & ": " & Err.Description, MsgBoxStyle.Critical, "mdlSeafoodManagementSystem.UpdatePalletSpecies")
        End Try
    End Sub

    ' Generic handles the detailing of the arrow key
    Public Sub ArrowKeysUltraGridHandle(ByRef ugGrid As Infragistics.Win.UltraWinGrid.UltraGrid, ByVal e As System.Windows.Forms.KeyEventArgs, Optional ByVal ugSecondGrid As Infragistics.Win.UltraWinGrid.UltraGrid = Nothing, Optional ByVal intJumpPosition As Integer = -1)
        ' Only the four arrows and Tab are handled; other keys reach the grid unchanged.
        Select Case e.KeyValue
            Case Keys.Up
                ' Edit mode is left first so the current cell's edit is finished before moving.
                ugGrid.PerformAction(UltraGridAction.ExitEditMode)
                ugGrid.PerformAction(UltraGridAction.AboveCell)
                ' Marking the key handled stops the grid from also acting on it, then edit mode
                ' resumes in the new cell.
                e.Handled = True
                ugGrid.PerformAction(UltraGridAction.EnterEditMode)
            Case Keys.Down
                ugGrid.PerformAction(UltraGridAction.ExitEditMode)
                ugGrid.PerformAction(UltraGridAction.BelowCell)
                e.Handled = True
                ugGrid.PerformAction(UltraGridAction.EnterEditMode)
            Case Keys.Right
                ugGrid.PerformAction(UltraGridAction.ExitEditMode)
                ' Right and Left move by tab order across bands, not strictly within the row.
                ugGrid.PerformAction(UltraGridAction.NextCellByTabAcrossBands)
                e.Handled = True
                ugGrid.PerformAction(UltraGridAction.EnterEditMode)
            Case Keys.Left
                ugGrid.PerformAction(UltraGridAction.ExitEditMode)
                ugGrid.PerformAction(UltraGridAction.PrevCellByTabAcrossBands)
                e.Handled = True
                ugGrid.PerformAction(UltraGridAction.EnterEditMode)
            Case Keys.Tab
                ' Default functionality unless the last  cell is used, then this cell has no more column, but a new grid -
                ' we specify a move to the second grid and the operator column, pressing just tab without this function
                ' will bring up a new line.
                If Not ugSecondGrid Is Nothing Then
                    ' Tab is handled only when a second grid is given. Without one, e.Handled
                    ' stays False and the grid's own Tab handling applies.
                    If Not ugGrid.ActiveCell Is Nothing Then
                        ' only performs the function on last column, otherwise let it use the default column move sequence.
                        If ugGrid.ActiveCell.Column.Header.VisiblePosition = intJumpPosition Then
                            ' exit cell
                            ugGrid.PerformAction(UltraGridAction.ExitEditMode)
                            ' At the column whose visible position equals intJumpPosition, focus
                            ' jumps to row 0, column "BinDetailsBoatID", of the second grid. If
                            ' that grid is empty, the index overload adds a row there.
                            e.Handled = True
                            ' switch to second grid
                            FocusUltraGridOnCell(ugSecondGrid, 0, "BinDetailsBoatID")
                        Else
                            ' move in the grid.
                            ugGrid.PerformAction(UltraGridAction.ExitEditMode)
                            ugGrid.PerformAction(UltraGridAction.NextCellByTabAcrossBands)
                            e.Handled = True
                            ugGrid.PerformAction(UltraGridAction.EnterEditMode)
                        End If
                    Else
                        ' move in the grid.
                        ugGrid.PerformAction(UltraGridAction.ExitEditMode)
                        ugGrid.PerformAction(UltraGridAction.NextCellByTabAcrossBands)
                        e.Handled = True
                        ugGrid.PerformAction(UltraGridAction.EnterEditMode)
                    End If

                End If
        End Select

    End Sub

    ''' <summary>
    ''' Moves into the named column of the active row and starts editing; with no active row nothing
    ''' happens.
    ''' </summary>
    Public Sub SelectFirstCell(ByRef ugGrid As Infragistics.Win.UltraWinGrid.UltraGrid, ByVal strColumnName As String)

        ' AndAlso stops the Cells check from running when there is no active row.
        If ugGrid.ActiveRow IsNot Nothing AndAlso ugGrid.ActiveRow.Cells.Count > 0 Then
            ugGrid.ActiveCell = ugGrid.ActiveRow.Cells(strColumnName)
            ugGrid.PerformAction(UltraGridAction.EnterEditMode)
        End If
    End Sub

    ''' <summary>
    ''' Activates and selects the last row, then performs EnterEditMode and LastRowInGrid. For 5
    ''' rows the index is 4.
    ''' </summary>
    Public Sub SelectLastRow(ByRef ugGrid As Infragistics.Win.UltraWinGrid.UltraGrid)
        Dim intIndex As Integer

        intIndex = 0

        With ugGrid.Rows
            If .Count > -1 Then
                ' An empty grid gives -1, which the check below handles.
                intIndex = .Count - 1
                ' ElementAtOrDefault returns Nothing for an out-of-range index such as -1 instead
                ' of throwing.
                If .ElementAtOrDefault(intIndex) IsNot Nothing Then
                    ugGrid.ActiveRow = .Item(intIndex)
                    ugGrid.ActiveRow.Selected = True
                    ugGrid.ActiveRow.Activated = True
                End If
                ' These actions run even when no row was activated.
                ugGrid.PerformAction(UltraGridAction.EnterEditMode)
                ugGrid.PerformAction(UltraGridAction.LastRowInGrid)
            End If
        End With
    End Sub
    ''' <summary>
    ''' Activates the row just before intIndex, so index 3 activates row 2; index 0 gives -1, no row
    ''' changes, but the grid actions still run.
    ''' </summary>
    Public Sub SelectPreviousRow(ByRef ugGrid As Infragistics.Win.UltraWinGrid.UltraGrid, ByVal intIndex As Integer)
        Dim intNewIndex As Integer

        intNewIndex = 0

        With ugGrid.Rows
            If intIndex > -1 Then
                ' A negative intIndex skips everything, including the grid actions.
                intNewIndex = intIndex - 1
                ' An out-of-range index leaves the active row unchanged.
                If .ElementAtOrDefault(intNewIndex) IsNot Nothing Then
                    ugGrid.ActiveRow = .Item(intNewIndex)
                    ugGrid.ActiveRow.Selected = True
                    ugGrid.ActiveRow.Activated = True
                End If
                ugGrid.PerformAction(UltraGridAction.EnterEditMode)
                ugGrid.PerformAction(UltraGridAction.LastRowInGrid)
            End If
        End With
    End Sub


    ''' <summary>
    ''' Chooses a row to land on, for instance after a deletion: the row at intIndex, else the next,
    ''' else the previous, else the first. With rows 0-3 and intIndex 4, rows 4 and 5 do not exist,
    ''' so row 3 is chosen.
    ''' </summary>
    Public Sub SelectNextOrPreviousRow(ByRef ugGrid As Infragistics.Win.UltraWinGrid.UltraGrid, ByVal intIndex As Integer)
        Dim intUpIndex As Integer
        Dim intDownIndex As Integer

        intUpIndex = 0
        intDownIndex = 0

        With ugGrid.Rows
            If intIndex > -1 Then
                intUpIndex = intIndex - 1
                intDownIndex = intIndex + 1

                ' The row at the same index comes first; after a deletion this is the row that
                ' moved up.
                If .ElementAtOrDefault(intIndex) IsNot Nothing Then
                    ugGrid.ActiveRow = .Item(intIndex)
                    ugGrid.ActiveRow.Selected = True
                    ugGrid.ActiveRow.Activated = True
                Else
                    ' Next the row after it is tried.
                    If .ElementAtOrDefault(intDownIndex) IsNot Nothing Then
                        ugGrid.ActiveRow = .Item(intDownIndex)
                        ugGrid.ActiveRow.Selected = True
                        ugGrid.ActiveRow.Activated = True
                    Else
                        ' Then the row before it, which covers removal of the last row.
                        If .ElementAtOrDefault(intUpIndex) IsNot Nothing Then
                            ugGrid.ActiveRow = .Item(intUpIndex)
                            ugGrid.ActiveRow.Selected = True
                            ugGrid.ActiveRow.Activated = True
                        Else
                            ' Finally the first row; an empty grid activates nothing, but the
                            ' actions below still run.
                            If .ElementAtOrDefault(0) IsNot Nothing Then
                                ugGrid.ActiveRow = .Item(0)
                                ugGrid.ActiveRow.Selected = True
                                ugGrid.ActiveRow.Activated = True
                            End If
                        End If
                    End If
                End If
                ugGrid.PerformAction(UltraGridAction.EnterEditMode)
                ugGrid.PerformAction(UltraGridAction.LastRowInGrid)
            End If
        End With
    End Sub


    ''' <summary>
    ''' Cost value of a pallet: bin count × kg per bin × cost price per kg, from the tblPalletReport
    ''' row matching the pallet's species, product, weight range and destination. For example 12
    ''' bins × 400 kg × 5.5 gives 26400. No matching report row gives 0. There is no error handling,
    ''' so database errors reach the caller.
    ''' </summary>
    Public Function PalletValue(ByVal lngPalletID As Long) As Single
        PalletValue = 0
        Dim dtTable As DataTable
        ' LEFT JOIN keeps a pallet without bins as one row with COUNT(BinID) = 0, so its value is
        ' 0. The INNER JOIN drops pallets with no matching report row.
        dtTable = clsDbGeneral.GetDataTable("SELECT fldPalletReportBinKG, fldPalletReportCostPriceKG, COUNT(BinID) AS CountPalletBins 
                        FROM tblPallets 
                        LEFT JOIN tblBin ON BinPalletID = PalletID
                        INNER JOIN tblPalletReport ON fldPalletReportSpeciesID = PalletFishSpeciesID AND 
                        fldPalletReportProductID = PalletProductID AND 
                        fldPalletReportMinSize = PalletMinWeight AND
                        fldPalletReportMaxSize = PalletMaxWeight AND
                        fldPalletReportDestinationID = PalletDestinationID
                        WHERE PalletID = " & lngPalletID & "
                        GROUP BY PalletID, fldPalletReportBinKG, fldPalletReportCostPriceKG;")


        ' Several matching report rows with different prices would form separate groups; only the
        ' first row returned is used.
        If dtTable.Rows.Count > 0 Then
            ' The late-bound product of the three fields is converted to Single on assignment.
            PalletValue = dtTable.Rows(0)("CountPalletBins") * dtTable.Rows(0)("fldPalletReportBinKG") * dtTable.Rows(0)("fldPalletReportCostPriceKG")
        End If

    End Function

    ''' <summary>
    ''' Same calculation as PalletValue using the sell price per kg; for example 12 × 400 × 6 gives
    ''' 28800.
    ''' </summary>
    Public Function PalletValueSell(ByVal lngPalletID As Long) As Single
        PalletValueSell = 0
        Dim dtTable As DataTable
        dtTable = clsDbGeneral.GetDataTable("SELECT fldPalletReportBinKG, fldPalletReportSellPriceKG, COUNT(BinID) AS CountPalletBins 
                        FROM tblPallets 
                        LEFT JOIN tblBin ON BinPalletID = PalletID
                        INNER JOIN tblPalletReport ON fldPalletReportSpeciesID = PalletFishSpeciesID AND 
                        fldPalletReportProductID = PalletProductID AND 
                        fldPalletReportMinSize = PalletMinWeight AND
                        fldPalletReportMaxSize = PalletMaxWeight AND
                        fldPalletReportDestinationID = PalletDestinationID
                        WHERE PalletID = " & lngPalletID & "
                        GROUP BY PalletID, fldPalletReportBinKG, fldPalletReportSellPriceKG;")


        If dtTable.Rows.Count > 0 Then
            ' 0 remains when no report row matches the pallet.
            PalletValueSell = dtTable.Rows(0)("CountPalletBins") * dtTable.Rows(0)("fldPalletReportBinKG") * dtTable.Rows(0)("fldPalletReportSellPriceKG")
        End If

    End Function
    ''' <summary>
    ''' Returns the cost price per kg from the report row that matches the pallet, or 0 when none
    ''' matches. Exceptions propagate to the caller.
    ''' </summary>
    Public Function PalletWeightRate(ByVal lngPalletID As Long) As Decimal
        PalletWeightRate = 0
        Dim dtTable As DataTable
        ' Without GROUP BY, the LEFT JOIN to tblBin returns one row per bin, all carrying the same
        ' price, so taking the first row is enough.
        dtTable = clsDbGeneral.GetDataTable("SELECT fldPalletReportCostPriceKG
                        FROM tblPallets 
                        LEFT JOIN tblBin ON BinPalletID = PalletID
                        INNER JOIN tblPalletReport ON fldPalletReportSpeciesID = PalletFishSpeciesID AND 
                        fldPalletReportProductID = PalletProductID AND 
                        fldPalletReportMinSize = PalletMinWeight AND
                        fldPalletReportMaxSize = PalletMaxWeight AND
                        fldPalletReportDestinationID = PalletDestinationID
                        WHERE PalletID = " & lngPalletID & ";")

        If dtTable.Rows.Count > 0 Then
            ' The field value is converted to Decimal on assignment.
            PalletWeightRate = dtTable.Rows(0)("fldPalletReportCostPriceKG")
        End If

    End Function

    ''' <summary>
    ''' Sell-price counterpart of PalletWeightRate, built the same way.
    ''' </summary>
    Public Function PalletWeightRateSell(ByVal lngPalletID As Long) As Decimal
        PalletWeightRateSell = 0
        Dim dtTable As DataTable
        dtTable = clsDbGeneral.GetDataTable("SELECT fldPalletReportSellPriceKG
                        FROM tblPallets 
                        LEFT JOIN tblBin ON BinPalletID = PalletID
                        INNER JOIN tblPalletReport ON fldPalletReportSpeciesID = PalletFishSpeciesID AND 
                        fldPalletReportProductID = PalletProductID AND 
                        fldPalletReportMinSize = PalletMinWeight AND
                        fldPalletReportMaxSize = PalletMaxWeight AND
                        fldPalletReportDestinationID = PalletDestinationID
                        WHERE PalletID = " & lngPalletID & ";")

        If dtTable.Rows.Count > 0 Then
            ' First row's sell price per kg; 0 when the pallet has no matching report row.
            PalletWeightRateSell = dtTable.Rows(0)("fldPalletReportSellPriceKG")
        End If

    End Function

End Module
