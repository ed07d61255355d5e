' Turns query results into typed report datasets and sends them to a report viewer, a printer, a
' label printer or an Excel workbook. Each Get function takes one source DataTable, copies named
' columns row by row into a fresh typed DataSet and returns it. A few functions also derive
' values: label weights, pallet stock values and per-pallet text from helper functions. The filled
' datasets go to GenerateReport, or for labels through the Print routines to PrintExLabel.
' DataSetWorkBook exports any DataSet to an Excel workbook with one sheet per table.
Imports Seafood_Management_System.dsDestinationSummary
Imports Seafood_Management_System.dsDestination
Imports Seafood_Management_System.dsDestinationMix
Imports Seafood_Management_System.dsDestinationSpecies
Imports Seafood_Management_System.dsDestinationPercentageMix
Imports Seafood_Management_System.dsDestinationPercentage

Imports Seafood_Management_System.dsSheets
Imports Seafood_Management_System.dsSheetsSubreport
Imports Seafood_Management_System.dsSummary
Imports Seafood_Management_System.dsProductionSummery
Imports Seafood_Management_System.dsDPISheets
Imports Seafood_Management_System.dsBoat
Imports Seafood_Management_System.dsBoatSpecies
Imports Seafood_Management_System.dsBoatDetailed
Imports Seafood_Management_System.dsBoatDetailedSpecies
Imports Seafood_Management_System.dsBoatDayByDay
Imports Seafood_Management_System.dsBoatDayByDayTotal
Imports Seafood_Management_System.dsBoatTotal
Imports Seafood_Management_System.dsBoatSpeciesTotal

Imports Seafood_Management_System.dsBoatCatch
Imports Seafood_Management_System.dsBoatCatchAll

Imports Seafood_Management_System.dsPalletBins

Imports Seafood_Management_System.dsPalletSummarised
Imports Seafood_Management_System.dsPalletsListing
Imports Seafood_Management_System.dsPalletStockOnHand

Imports Seafood_Management_System.dsStockSummarisedPallet
Imports Seafood_Management_System.dsStockPallet
Imports Seafood_Management_System.dsStockSummarisedPalletSubform

Imports Seafood_Management_System.dstMultiLabel
Imports Seafood_Management_System.dsMultiLabelSmall

Imports Seafood_Management_System.dsPalletStockValue
Imports Seafood_Management_System.dsPalletStockValueSell

Imports Seafood_Management_System.dsEmployees

Imports Infragistics.Documents.Excel
Imports Existco.ExLabel.SDK

''' <summary>
''' The module keeps no state of its own. Each report builder is a function from a source DataTable
''' to a new typed DataSet, and the printing routines read the shared PrinterName and Settings
''' values when they are called.
''' </summary>
Module mdlReports

#Region "Destination Management Reports"

    'Destination Summary page 27
    Public Function GetDestinationSummaryReport(ByVal dtSource As DataTable) As dsDestinationSummary
        'create a new report
        Dim rptData As New dsDestinationSummary
        ' dRow is declared once, but each pass of the loop gives it a fresh row from
        ' NewDestinationSummaryRow, so no values carry over from one source row to the next.
        Dim dRow As dsDestinationSummary.DestinationSummaryRow

        'add data
        If (Not dtSource Is Nothing) AndAlso (dtSource.Rows.Count > 0) Then
            ' A Nothing or empty source skips this loop and returns an empty dsDestinationSummary
            ' rather than Nothing, so callers can always bind the result. Every Get function in
            ' this module follows the same guard and return rule.
            For Each row As DataRow In dtSource.Rows
                dRow = rptData.DestinationSummary.NewDestinationSummaryRow
                ' Columns are copied by name, so the source query must supply every column listed
                ' here. A missing name makes the DataRow indexer throw ArgumentException, which
                ' aborts the whole report. DBNull values are copied through unchanged.
                dRow("BinTotalCount") = row("BinTotalCount")
                dRow("FishSpeciesCommonName") = row("FishSpeciesCommonName")
                dRow("DestinationName") = row("DestinationName")
                dRow("BinTotalWeight") = row("BinTotalWeight")
                dRow("BinGradeMinWeight") = row("BinGradeMinWeight")
                dRow("BinGradeMaxWeight") = row("BinGradeMaxWeight")
                dRow("FishSpeciesKg") = row("FishSpeciesKg")
                ' NewDestinationSummaryRow only creates a detached row that has the table's
                ' schema. The row joins the table at this call, so leaving the Add out would
                ' produce an empty report.
                rptData.DestinationSummary.AddDestinationSummaryRow(dRow)
            Next
        End If

        ' Output rows keep the order of the source rows. Nothing is sorted, grouped or totalled
        ' here, so any grouping or totals in the printed report come from the source query or the
        ' report layout.
        Return rptData
        'end
    End Function

    'Destination page 52
    Public Function GetDestinationReport(ByVal dtSource As DataTable) As dsDestination
        'create a new report
        Dim rptData As New dsDestination
        ' In dsDestination the table has the same name as the dataset. That is why the generated
        ' members used below are _dsDestination, NewdsDestinationRow and AdddsDestinationRow, and
        ' renaming the table in the designer changes all three.
        Dim dRow As dsDestination.dsDestinationRow

        'add data
        If (Not dtSource Is Nothing) AndAlso (dtSource.Rows.Count > 0) Then
            For Each row As DataRow In dtSource.Rows
                dRow = rptData._dsDestination.NewdsDestinationRow
                ' Compared with the summary report, this adds the per-bin fields BinDate,
                ' BoxSerialNo, BinBoatID and BinMix, so each output row matches one source row at
                ' bin level.
                dRow("BinTotalCount") = row("BinTotalCount")
                dRow("BinDate") = row("BinDate")
                dRow("BoxSerialNo") = row("BoxSerialNo")
                dRow("FishSpeciesCommonName") = row("FishSpeciesCommonName")
                dRow("DestinationName") = row("DestinationName")
                dRow("BinBoatID") = row("BinBoatID")
                dRow("BinTotalWeight") = row("BinTotalWeight")
                dRow("BinMix") = row("BinMix")
                dRow("BinGradeMinWeight") = row("BinGradeMinWeight")
                dRow("BinGradeMaxWeight") = row("BinGradeMaxWeight")
                dRow("FishSpeciesKg") = row("FishSpeciesKg")
                ' The row is added through the underscore-prefixed table accessor; the plain table
                ' name is the dataset class itself.
                rptData._dsDestination.AdddsDestinationRow(dRow)
            Next
        End If

        Return rptData
        'end
    End Function

    'Destinations Mix page 53
    Public Function GetDestinationMixReport(ByVal dtSource As DataTable) As dsDestinationMix
        'create a new report
        Dim rptData As New dsDestinationMix
        ' Same copy-and-add pattern as above; only the column set and the typed table differ.
        Dim dRow As dsDestinationMix.DestinationMixRow

        'add data
        If (Not dtSource Is Nothing) AndAlso (dtSource.Rows.Count > 0) Then
            For Each row As DataRow In dtSource.Rows
                dRow = rptData.DestinationMix.NewDestinationMixRow
                ' The source must expose both BinDestinationID and DestinationName, and also
                ' BinSheetID and BinBoatID, because each is read by name.
                dRow("BoxSerialNo") = row("BoxSerialNo")
                dRow("BinDate") = row("BinDate")
                dRow("BinSheetID") = row("BinSheetID")
                dRow("FishSpeciesCommonName") = row("FishSpeciesCommonName")
                dRow("BinTotalCount") = row("BinTotalCount")
                dRow("BinTotalWeight") = row("BinTotalWeight")
                dRow("BinDestinationID") = row("BinDestinationID")
                dRow("BinMix") = row("BinMix")
                dRow("BinBoatID") = row("BinBoatID")
                dRow("DestinationName") = row("DestinationName")
                dRow("FishSpeciesKg") = row("FishSpeciesKg")
                ' Rows are appended in source order. Any mix or percentage figures in the output
                ' come from the report layout or the source query, because none are calculated in
                ' this function.
                rptData.DestinationMix.AddDestinationMixRow(dRow)
            Next
        End If

        Return rptData
        'end
    End Function

    'Destination Species page 54
    Public Function GetDestinationSpeciesReport(ByVal dtSource As DataTable) As dsDestinationSpecies
        'create a new report
        Dim rptData As New dsDestinationSpecies
        ' The column list here is shorter than in the other destination reports, with no counts
        ' and no bin identifiers.
        Dim dRow As dsDestinationSpecies.DestinationSpeciesRow

        'add data
        If (Not dtSource Is Nothing) AndAlso (dtSource.Rows.Count > 0) Then
            For Each row As DataRow In dtSource.Rows
                dRow = rptData.DestinationSpecies.NewDestinationSpeciesRow
                dRow("FishSpeciesCommonName") = row("FishSpeciesCommonName")
                ' This report takes its weight from BinDetailsBoatWeight rather than
                ' BinTotalWeight, so the source must expose the bin-details weight column instead.
                dRow("BinDetailsBoatWeight") = row("BinDetailsBoatWeight")
                dRow("DestinationName") = row("DestinationName")
                dRow("BinGradeMinWeight") = row("BinGradeMinWeight")
                dRow("BinGradeMaxWeight") = row("BinGradeMaxWeight")
                dRow("FishSpeciesKg") = row("FishSpeciesKg")
                rptData.DestinationSpecies.AddDestinationSpeciesRow(dRow)
            Next
        End If

        Return rptData
        'end
    End Function

    'Destinations Percentage Mix page 55
    Public Function GetDestinationPercentageMixReport(ByVal dtSource As DataTable) As dsDestinationPercentageMix
        'create a new report
        Dim rptData As New dsDestinationPercentageMix
        ' The column set is the one used by GetDestinationMixReport without BinBoatID and
        ' FishSpeciesKg. A source built for the mix report therefore also has every column this
        ' function reads, but not the other way round.
        Dim dRow As dsDestinationPercentageMix.DestinationPercentageMixRow

        'add data
        If (Not dtSource Is Nothing) AndAlso (dtSource.Rows.Count > 0) Then
            For Each row As DataRow In dtSource.Rows
                dRow = rptData.DestinationPercentageMix.NewDestinationPercentageMixRow
                ' As in the other functions, a missing or misspelled column name throws at the
                ' first source row, before any row has been added.
                dRow("BoxSerialNo") = row("BoxSerialNo")
                dRow("BinDate") = row("BinDate")
                dRow("BinSheetID") = row("BinSheetID")
                dRow("FishSpeciesCommonName") = row("FishSpeciesCommonName")
                dRow("BinTotalCount") = row("BinTotalCount")
                dRow("BinTotalWeight") = row("BinTotalWeight")
                dRow("BinDestinationID") = row("BinDestinationID")
                dRow("BinMix") = row("BinMix")
                dRow("DestinationName") = row("DestinationName")
                rptData.DestinationPercentageMix.AddDestinationPercentageMixRow(dRow)
            Next
        End If

        Return rptData
        'end
    End Function

    'Destination Percentage page 56
    Public Function GetDestinationPercentageReport(ByVal dtSource As DataTable) As dsDestinationPercentage
        'create a new report
        Dim rptData As New dsDestinationPercentage
        ' The columns are the same seven that GetDestinationSummaryReport reads, in a different
        ' order. Order does not matter, because each assignment is made by name.
        Dim dRow As dsDestinationPercentage.DestinationPercentageRow

        'add data
        If (Not dtSource Is Nothing) AndAlso (dtSource.Rows.Count > 0) Then
            For Each row As DataRow In dtSource.Rows
                dRow = rptData.DestinationPercentage.NewDestinationPercentageRow
                dRow("DestinationName") = row("DestinationName")
                dRow("BinTotalCount") = row("BinTotalCount")
                dRow("BinTotalWeight") = row("BinTotalWeight")
                dRow("FishSpeciesCommonName") = row("FishSpeciesCommonName")
                dRow("FishSpeciesKg") = row("FishSpeciesKg")
                dRow("BinGradeMinWeight") = row("BinGradeMinWeight")
                dRow("BinGradeMaxWeight") = row("BinGradeMaxWeight")
                rptData.DestinationPercentage.AddDestinationPercentageRow(dRow)
            Next
        End If

        Return rptData
        'end
    End Function

#End Region

    'Sheets page 62
    Public Function GetSheets(ByVal dtSource As DataTable) As dsSheets
        'create a new report
        Dim rptData As New dsSheets
        ' Builds the sheets report from a wide joined source.
        Dim dRow As dsSheets.SheetsRow

        'add data
        If (Not dtSource Is Nothing) AndAlso (dtSource.Rows.Count > 0) Then
            For Each row As DataRow In dtSource.Rows
                dRow = rptData.Sheets.NewSheetsRow
                ' This copies 26 columns covering sheet, person name, product, species,
                ' destination, bin, bin-detail and boat fields. The source must provide all of
                ' them, even ones the report layout may not show, because each indexer lookup
                ' throws if the column is absent.
                dRow("SheetID") = row("SheetID")
                dRow("SheetDate") = row("SheetDate")
                dRow("FirstName") = row("FirstName")
                dRow("LastName") = row("LastName")
                dRow("BinProductID") = row("BinProductID")
                dRow("ProductDescription") = row("ProductDescription")
                dRow("BinFishSpeciesID") = row("BinFishSpeciesID")
                dRow("FishSpeciesCommonName") = row("FishSpeciesCommonName")
                dRow("FishSpeciesName") = row("FishSpeciesName")
                dRow("BinID") = row("BinID")
                dRow("BinDestinationID") = row("BinDestinationID")
                dRow("DestinationName") = row("DestinationName")
                dRow("DestinationLocal") = row("DestinationLocal")
                dRow("BinMix") = row("BinMix")
                dRow("ProductFrozen") = row("ProductFrozen")
                dRow("BoxSerialNo") = row("BoxSerialNo")
                dRow("BinTotalWeight") = row("BinTotalWeight")
                dRow("BinTotalCount") = row("BinTotalCount")
                dRow("BinTemperature") = row("BinTemperature")
                dRow("BinAccurateWeight") = row("BinAccurateWeight")
                dRow("BoatLicenseNo") = row("BoatLicenseNo")
                dRow("BinDetailsFishSpeciesID") = row("BinDetailsFishSpeciesID")
                dRow("BinDetailsBoatCount") = row("BinDetailsBoatCount")
                dRow("BinDetailsBoatWeight") = row("BinDetailsBoatWeight")
                dRow("BinDetailsBoatID") = row("BinDetailsBoatID")
                dRow("BoatName") = row("BoatName")

                ' The row is added only after all 26 assignments succeed. An exception part-way
                ' through leaves that row detached and stops the loop.
                rptData.Sheets.AddSheetsRow(dRow)
            Next
        End If

        Return rptData
        'end
    End Function

    'Sheets page 62 - Subreport
    Public Function GetSheetsSubreport(ByVal dtSource As DataTable) As dsSheetsSubreport
        'create a new report
        Dim rptData As New dsSheetsSubreport
        ' Fills the subreport that goes with GetSheets, from an already aggregated source.
        Dim dRow As dsSheetsSubreport.SheetsSubreportRow

        'add data
        If (Not dtSource Is Nothing) AndAlso (dtSource.Rows.Count > 0) Then
            For Each row As DataRow In dtSource.Rows
                dRow = rptData.SheetsSubreport.NewSheetsSubreportRow
                dRow("BinDestinationID") = row("BinDestinationID")
                dRow("DestinationName") = row("DestinationName")
                ' CountOfBinID and the two SumOf columns arrive already aggregated. They are
                ' copied as given, and this function computes nothing.
                dRow("CountOfBinID") = row("CountOfBinID")
                dRow("SumOfBinTotalCount") = row("SumOfBinTotalCount")
                dRow("SumOfBinTotalWeight") = row("SumOfBinTotalWeight")
                ' This is the one renamed column in the function: the source column SheetID is
                ' stored in BinSheetID. Renaming either side breaks this line.
                dRow("BinSheetID") = row("SheetID")

                rptData.SheetsSubreport.AddSheetsSubreportRow(dRow)
            Next
        End If

        Return rptData
        'end
    End Function

    'Summary page 63
    Public Function GetSummaryReport(ByVal dtSource As DataTable) As dsSummary
        'create a new report
        Dim rptData As New dsSummary
        ' The summary table mixes sheet, bin, bin-detail, boat, product and destination columns,
        ' so the source must be a join that provides all of them.
        Dim dRow As dsSummary.SummaryRow

        'add data
        If (Not dtSource Is Nothing) AndAlso (dtSource.Rows.Count > 0) Then
            For Each row As DataRow In dtSource.Rows
                dRow = rptData.Summary.NewSummaryRow
                dRow("BoxSerialNo") = row("BoxSerialNo")
                dRow("BinDetailsBoatWeight") = row("BinDetailsBoatWeight")
                dRow("BinAccurateWeight") = row("BinAccurateWeight")
                dRow("BinDetailsBoatCount") = row("BinDetailsBoatCount")
                ' BinSplit and BinMix are copied as stored, next to both weight figures: the
                ' bin-detail weight BinDetailsBoatWeight and BinAccurateWeight.
                dRow("BinSplit") = row("BinSplit")
                dRow("BinMix") = row("BinMix")
                dRow("FishSpeciesCommonName") = row("FishSpeciesCommonName")
                dRow("DestinationName") = row("DestinationName")
                dRow("BoatName") = row("BoatName")
                dRow("ProductDescription") = row("ProductDescription")
                dRow("BinTemperature") = row("BinTemperature")
                dRow("SheetID") = row("SheetID")
                dRow("SheetDate") = row("SheetDate")
                dRow("BinDate") = row("BinDate")
                dRow("BinDestinationID") = row("BinDestinationID")
                dRow("BinDetailsBoatID") = row("BinDetailsBoatID")
                ' FishSpeciesKg and the two grade weights come last. Like every other value here,
                ' they are copied without null substitution.
                dRow("FishSpeciesKg") = row("FishSpeciesKg")
                dRow("BinGradeMinWeight") = row("BinGradeMinWeight")
                dRow("BinGradeMaxWeight") = row("BinGradeMaxWeight")
                rptData.Summary.AddSummaryRow(dRow)
            Next
        End If

        Return rptData
        'end
    End Function

    'Production Summary page 64
    Public Function GetProductionSummaryReport(ByVal dtSource As DataTable) As dsProductionSummery
        'create a new report
        Dim rptData As New dsProductionSummery
        ' The dataset, table and generated members use the spelling Summery, while this function's
        ' name uses Summary. Use the dataset spelling when calling the generated members.
        Dim dRow As dsProductionSummery.ProductionSummeryRow

        'add data
        If (Not dtSource Is Nothing) AndAlso (dtSource.Rows.Count > 0) Then
            For Each row As DataRow In dtSource.Rows
                dRow = rptData.ProductionSummery.NewProductionSummeryRow
                dRow("BinDestinationID") = row("BinDestinationID")
                dRow("DestinationName") = row("DestinationName")
                ' BinID and BinPalletID are carried at bin level here, so one output row
                ' corresponds to one source row, not to one destination.
                dRow("BinID") = row("BinID")
                dRow("BinPalletID") = row("BinPalletID")
                dRow("BinDetailsBoatID") = row("BinDetailsBoatID")
                dRow("BoxSerialNo") = row("BoxSerialNo")
                dRow("BinDetailsBoatWeight") = row("BinDetailsBoatWeight")
                dRow("BinDetailsBoatCount") = row("BinDetailsBoatCount")
                dRow("FishSpeciesCommonName") = row("FishSpeciesCommonName")
                dRow("FishSpeciesKg") = row("FishSpeciesKg")
                dRow("BinGradeMaxWeight") = row("BinGradeMaxWeight")
                dRow("BinGradeMinWeight") = row("BinGradeMinWeight")
                rptData.ProductionSummery.AddProductionSummeryRow(dRow)
            Next
        End If

        Return rptData
        'end
    End Function

    'All Sheets page 65
    Public Function GetDPISheetsReport(ByVal dtSource As DataTable) As dsDPISheets
        'create a new report
        Dim rptData As New dsDPISheets
        ' Copies the all-sheets data into dsDDISheets-style rows of the dsDPISheets table, using
        ' the same pattern.
        Dim dRow As dsDPISheets.DPISheetsRow

        'add data
        If (Not dtSource Is Nothing) AndAlso (dtSource.Rows.Count > 0) Then
            For Each row As DataRow In dtSource.Rows
                dRow = rptData.DPISheets.NewDPISheetsRow
                dRow("BoxSerialNo") = row("BoxSerialNo")
                dRow("FishSpeciesCommonName") = row("FishSpeciesCommonName")
                dRow("DestinationName") = row("DestinationName")
                dRow("ProductDescription") = row("ProductDescription")
                dRow("BinTemperature") = row("BinTemperature")
                dRow("BinAccurateWeight") = row("BinAccurateWeight")
                dRow("BinDetailsBoatWeight") = row("BinDetailsBoatWeight")
                dRow("BinDetailsBoatCount") = row("BinDetailsBoatCount")
                dRow("SheetDate") = row("SheetDate")
                ' This reads BinSheetID, whereas GetSheets reads SheetID, so the two functions
                ' cannot share a source query without aliasing that column.
                dRow("BinSheetID") = row("BinSheetID")
                dRow("FishSpeciesKg") = row("FishSpeciesKg")
                dRow("BinGradeMaxWeight") = row("BinGradeMaxWeight")
                dRow("BinGradeMinWeight") = row("BinGradeMinWeight")
                rptData.DPISheets.AddDPISheetsRow(dRow)
            Next
        End If

        Return rptData
        'end
    End Function

#Region "Boat Management Reports"

    'Boats page 77
    Public Function GetBoatReport(ByVal dtSource As DataTable) As dsBoat
        'create a new report
        Dim rptData As New dsBoat
        ' A six-column copy that pairs boat and destination with the bin-detail weight.
        Dim dRow As dsBoat.BoatRow

        'add data
        If (Not dtSource Is Nothing) AndAlso (dtSource.Rows.Count > 0) Then
            For Each row As DataRow In dtSource.Rows
                dRow = rptData.Boat.NewBoatRow
                ' Boat identity comes from BinDetailsBoatID, the bin-details column, and not from
                ' BinBoatID as in the destination and day-by-day reports.
                dRow("BinDetailsBoatID") = row("BinDetailsBoatID")
                dRow("BoatName") = row("BoatName")
                dRow("BinDetailsBoatWeight") = row("BinDetailsBoatWeight")
                dRow("BinDetailsID") = row("BinDetailsID")
                dRow("DestinationName") = row("DestinationName")
                dRow("BinDestinationID") = row("BinDestinationID")
                rptData.Boat.AddBoatRow(dRow)
            Next
        End If

        Return rptData
        'end
    End Function

    'Boats Species page 78
    Public Function GetBoatSpeciesReport(ByVal dtSource As DataTable) As dsBoatSpecies
        'create a new report
        Dim rptData As New dsBoatSpecies
        ' Copies per-boat, per-species weights.
        Dim dRow As dsBoatSpecies.BoatSpeciesRow

        'add data
        If (Not dtSource Is Nothing) AndAlso (dtSource.Rows.Count > 0) Then
            For Each row As DataRow In dtSource.Rows
                dRow = rptData.BoatSpecies.NewBoatSpeciesRow
                ' The column set is the same as in GetBoatSpeciesTotalReport, so both functions
                ' accept the same source shape and differ only in the typed dataset they fill.
                dRow("BinDetailsBoatID") = row("BinDetailsBoatID")
                dRow("BoatName") = row("BoatName")
                dRow("FishSpeciesCommonName") = row("FishSpeciesCommonName")
                dRow("BinDetailsBoatWeight") = row("BinDetailsBoatWeight")
                dRow("BinDetailsFishSpeciesID") = row("BinDetailsFishSpeciesID")
                dRow("FishSpeciesKg") = row("FishSpeciesKg")
                dRow("BinGradeMaxWeight") = row("BinGradeMaxWeight")
                dRow("BinGradeMinWeight") = row("BinGradeMinWeight")
                rptData.BoatSpecies.AddBoatSpeciesRow(dRow)
            Next
        End If

        Return rptData
        'end
    End Function

    'Boats Detailed page 79
    Public Function GetBoatDetailedReport(ByVal dtSource As DataTable) As dsBoatDetailed
        'create a new report
        Dim rptData As New dsBoatDetailed
        ' Fills the detailed boat report with 15 columns.
        Dim dRow As dsBoatDetailed.BoatDetailedRow

        'add data
        If (Not dtSource Is Nothing) AndAlso (dtSource.Rows.Count > 0) Then
            For Each row As DataRow In dtSource.Rows
                dRow = rptData.BoatDetailed.NewBoatDetailedRow
                ' Fifteen columns are copied. GetBoatDetailedSpeciesReport reads the same set
                ' except for DestinationName and BinDestinationID.
                dRow("BinDetailsBoatID") = row("BinDetailsBoatID")
                dRow("DestinationName") = row("DestinationName")
                dRow("BinDetailsBoatWeight") = row("BinDetailsBoatWeight")
                dRow("BinDetailsID") = row("BinDetailsID")
                dRow("BinDestinationID") = row("BinDestinationID")
                dRow("FishSpeciesCommonName") = row("FishSpeciesCommonName")
                dRow("BinDetailsFishSpeciesID") = row("BinDetailsFishSpeciesID")
                dRow("BinDetailsBoatCount") = row("BinDetailsBoatCount")
                dRow("BinDate") = row("BinDate")
                dRow("BoatName") = row("BoatName")
                dRow("BinMix") = row("BinMix")
                dRow("FishSpeciesKg") = row("FishSpeciesKg")
                dRow("BinGradeMaxWeight") = row("BinGradeMaxWeight")
                dRow("BinGradeMinWeight") = row("BinGradeMinWeight")
                dRow("BinSheetID") = row("BinSheetID")
                rptData.BoatDetailed.AddBoatDetailedRow(dRow)
            Next
        End If

        Return rptData
        'end
    End Function

    'Boats Detailed page 79
    Public Function GetBoatDetailedSpeciesReport(ByVal dtSource As DataTable) As dsBoatDetailedSpecies
        'create a new report
        Dim rptData As New dsBoatDetailedSpecies
        ' Fills the detailed species table with 13 columns.
        Dim dRow As dsBoatDetailedSpecies.BoatDetailedSpeciesRow

        'add data
        If (Not dtSource Is Nothing) AndAlso (dtSource.Rows.Count > 0) Then
            For Each row As DataRow In dtSource.Rows
                dRow = rptData.BoatDetailedSpecies.NewBoatDetailedSpeciesRow
                ' Without the destination columns, a source built for GetBoatDetailedReport also
                ' has every column this function reads.
                dRow("BinDetailsBoatID") = row("BinDetailsBoatID")
                dRow("BoatName") = row("BoatName")
                dRow("BinDetailsBoatWeight") = row("BinDetailsBoatWeight")
                dRow("BinDetailsID") = row("BinDetailsID")
                dRow("BinDetailsBoatCount") = row("BinDetailsBoatCount")
                dRow("BinDetailsFishSpeciesID") = row("BinDetailsFishSpeciesID")
                dRow("FishSpeciesCommonName") = row("FishSpeciesCommonName")
                dRow("BinDate") = row("BinDate")
                dRow("BinMix") = row("BinMix")
                dRow("BinSheetID") = row("BinSheetID")
                dRow("FishSpeciesKg") = row("FishSpeciesKg")
                dRow("BinGradeMaxWeight") = row("BinGradeMaxWeight")
                dRow("BinGradeMinWeight") = row("BinGradeMinWeight")
                rptData.BoatDetailedSpecies.AddBoatDetailedSpeciesRow(dRow)
            Next
        End If

        Return rptData
        'end
    End Function

    'Boats Day By Day page 81
    Public Function GetBoatDayByDayReport(ByVal dtSource As DataTable) As dsBoatDayByDay
        'create a new report
        Dim rptData As New dsBoatDayByDay
        ' Copies boat rows by day.
        Dim dRow As dsBoatDayByDay.BoatDayByDayRow

        'add data
        If (Not dtSource Is Nothing) AndAlso (dtSource.Rows.Count > 0) Then
            For Each row As DataRow In dtSource.Rows
                dRow = rptData.BoatDayByDay.NewBoatDayByDayRow
                ' Boat identity here is BinBoatID, and BinDate is included. The total variant
                ' below reads the same columns apart from BoatName.
                dRow("BoatName") = row("BoatName")
                dRow("BinBoatID") = row("BinBoatID")
                dRow("BinDate") = row("BinDate")
                dRow("FishSpeciesCommonName") = row("FishSpeciesCommonName")
                dRow("BinDetailsBoatWeight") = row("BinDetailsBoatWeight")
                dRow("FishSpeciesCommonName") = row("FishSpeciesCommonName")
                dRow("FishSpeciesKg") = row("FishSpeciesKg")
                dRow("BinGradeMaxWeight") = row("BinGradeMaxWeight")
                dRow("BinGradeMinWeight") = row("BinGradeMinWeight")
                dRow("BinSheetID") = row("BinSheetID")
                rptData.BoatDayByDay.AddBoatDayByDayRow(dRow)
            Next
        End If

        Return rptData
        'end
    End Function

    'Boats Day By Day Total page 82
    Public Function GetBoatDayByDayTotalReport(ByVal dtSource As DataTable) As dsBoatDayByDayTotal
        'create a new report
        Dim rptData As New dsBoatDayByDayTotal
        ' Fills the day-by-day totals table.
        Dim dRow As dsBoatDayByDayTotal.BoatDayByDayTotalRow

        'add data
        If (Not dtSource Is Nothing) AndAlso (dtSource.Rows.Count > 0) Then
            For Each row As DataRow In dtSource.Rows
                dRow = rptData.BoatDayByDayTotal.NewBoatDayByDayTotalRow
                ' BoatName is not read, so a source for this report does not need the boat name
                ' column.
                dRow("BinBoatID") = row("BinBoatID")
                dRow("BinDate") = row("BinDate")
                dRow("FishSpeciesCommonName") = row("FishSpeciesCommonName")
                dRow("BinDetailsBoatWeight") = row("BinDetailsBoatWeight")
                dRow("FishSpeciesCommonName") = row("FishSpeciesCommonName")
                dRow("FishSpeciesKg") = row("FishSpeciesKg")
                dRow("BinGradeMaxWeight") = row("BinGradeMaxWeight")
                dRow("BinGradeMinWeight") = row("BinGradeMinWeight")
                dRow("BinSheetID") = row("BinSheetID")
                rptData.BoatDayByDayTotal.AddBoatDayByDayTotalRow(dRow)
            Next
        End If

        Return rptData
        'end
    End Function

    'Boats Total page 83
    Public Function GetBoatTotalReport(ByVal dtSource As DataTable) As dsBoatTotal
        'create a new report
        Dim rptData As New dsBoatTotal
        ' A four-column copy.
        Dim dRow As dsBoatTotal.BoatTotalRow

        'add data
        If (Not dtSource Is Nothing) AndAlso (dtSource.Rows.Count > 0) Then
            For Each row As DataRow In dtSource.Rows
                dRow = rptData.BoatTotal.NewBoatTotalRow
                ' No boat identifier or name is copied, only the bin-detail weight, the bin-detail
                ' ID and destination fields, so boat grouping cannot come from this table.
                dRow("BinDetailsBoatWeight") = row("BinDetailsBoatWeight")
                dRow("BinDetailsID") = row("BinDetailsID")
                dRow("DestinationName") = row("DestinationName")
                dRow("BinDestinationID") = row("BinDestinationID")
                rptData.BoatTotal.AddBoatTotalRow(dRow)
            Next
        End If

        Return rptData
        'end
    End Function

    'Boats Species Total page 84
    Public Function GetBoatSpeciesTotalReport(ByVal dtSource As DataTable) As dsBoatSpeciesTotal
        'create a new report
        Dim rptData As New dsBoatSpeciesTotal
        ' Copies per-boat, per-species totals.
        Dim dRow As dsBoatSpeciesTotal.BoatSpeciesTotalRow

        'add data
        If (Not dtSource Is Nothing) AndAlso (dtSource.Rows.Count > 0) Then
            For Each row As DataRow In dtSource.Rows
                dRow = rptData.BoatSpeciesTotal.NewBoatSpeciesTotalRow
                ' Same eight columns and order as GetBoatSpeciesReport.
                dRow("BinDetailsBoatID") = row("BinDetailsBoatID")
                dRow("BoatName") = row("BoatName")
                dRow("FishSpeciesCommonName") = row("FishSpeciesCommonName")
                dRow("BinDetailsBoatWeight") = row("BinDetailsBoatWeight")
                dRow("BinDetailsFishSpeciesID") = row("BinDetailsFishSpeciesID")
                dRow("FishSpeciesKg") = row("FishSpeciesKg")
                dRow("BinGradeMaxWeight") = row("BinGradeMaxWeight")
                dRow("BinGradeMinWeight") = row("BinGradeMinWeight")
                rptData.BoatSpeciesTotal.AddBoatSpeciesTotalRow(dRow)
            Next
        End If

        Return rptData
        'end
    End Function

#End Region

    ''' <summary>
    ''' Copies per-trip catch data.
    ''' </summary>
    Public Function GetBoatCatch(ByVal dtSource As DataTable) As dsBoatCatch
        'create a new report
        Dim rptData As New dsBoatCatch
        ' Same copy pattern, into the BoatCatch table.
        Dim dRow As dsBoatCatch.BoatCatchRow

        'add data
        If (Not dtSource Is Nothing) AndAlso (dtSource.Rows.Count > 0) Then
            For Each row As DataRow In dtSource.Rows
                dRow = rptData.BoatCatch.NewBoatCatchRow
                ' The trip columns keep their fld prefix in both the source and the typed table.
                ' Latitude, longitude and depth are copied as raw values, with no conversion or
                ' range check.
                dRow("SheetDate") = row("SheetDate")
                dRow("fldBoatTripBoatID") = row("fldBoatTripBoatID")
                dRow("fldBoatTripMoonPhase") = row("fldBoatTripMoonPhase")
                dRow("fldBoatTripTemp") = row("fldBoatTripTemp")
                dRow("fldBoatTripLineLAT") = row("fldBoatTripLineLAT")
                dRow("fldBoatTripLineLON") = row("fldBoatTripLineLON")
                dRow("fldBoatTripLineDepth") = row("fldBoatTripLineDepth")
                dRow("fldBoatTripLineBaskets") = row("fldBoatTripLineBaskets")
                dRow("BoatName") = row("BoatName")
                rptData.BoatCatch.AddBoatCatchRow(dRow)
            Next
        End If

        Return rptData
        'end
    End Function

    ''' <summary>
    ''' Copies the same trip catch data for the all-trips report.
    ''' </summary>
    Public Function GetBoatCatchAll(ByVal dtSource As DataTable) As dsBoatCatchAll
        'create a new report
        Dim rptData As New dsBoatCatchAll
        Dim dRow As dsBoatCatchAll.BoatCatchAllRow

        'add data
        If (Not dtSource Is Nothing) AndAlso (dtSource.Rows.Count > 0) Then
            For Each row As DataRow In dtSource.Rows
                dRow = rptData.BoatCatchAll.NewBoatCatchAllRow
                ' This mapping is identical to GetBoatCatch; only the target dataset and table
                ' differ.
                dRow("SheetDate") = row("SheetDate")
                dRow("fldBoatTripBoatID") = row("fldBoatTripBoatID")
                dRow("fldBoatTripMoonPhase") = row("fldBoatTripMoonPhase")
                dRow("fldBoatTripTemp") = row("fldBoatTripTemp")
                dRow("fldBoatTripLineLAT") = row("fldBoatTripLineLAT")
                dRow("fldBoatTripLineLON") = row("fldBoatTripLineLON")
                dRow("fldBoatTripLineDepth") = row("fldBoatTripLineDepth")
                dRow("fldBoatTripLineBaskets") = row("fldBoatTripLineBaskets")
                dRow("BoatName") = row("BoatName")
                rptData.BoatCatchAll.AddBoatCatchAllRow(dRow)
            Next
        End If

        Return rptData
        'end
    End Function

    'Pallet Bins
    Public Function GetPalletBins(ByVal dtSource As DataTable) As dsPalletBins
        'create a new report
        Dim rptData As New dsPalletBins
        ' The dataset is named dsPalletBins, but its table and row type are singular: PalletBin.
        Dim dRow As dsPalletBins.PalletBinRow

        'add data
        If (Not dtSource Is Nothing) AndAlso (dtSource.Rows.Count > 0) Then
            For Each row As DataRow In dtSource.Rows
                dRow = rptData.PalletBin.NewPalletBinRow
                ' Twenty-three bin columns are copied as IDs and raw values, with no joined names.
                ' The report therefore shows destination, boat, species and product only as IDs
                ' unless its layout looks them up.
                dRow("BinID") = row("BinID")
                dRow("BinSheetID") = row("BinSheetID")
                dRow("BinDate") = row("BinDate")
                dRow("BinTime") = row("BinTime")
                dRow("BinDestinationID") = row("BinDestinationID")
                dRow("BinBoatID") = row("BinBoatID")
                dRow("BinFishSpeciesID") = row("BinFishSpeciesID")
                dRow("BinProductID") = row("BinProductID")
                dRow("BinTotalWeight") = row("BinTotalWeight")
                dRow("BinTotalCount") = row("BinTotalCount")
                dRow("BinTemperature") = row("BinTemperature")
                dRow("BinAccurateWeight") = row("BinAccurateWeight")
                dRow("BinMix") = row("BinMix")
                dRow("BinSplit") = row("BinSplit")
                dRow("BoxSerialNo") = row("BoxSerialNo")
                dRow("BinMark") = row("BinMark")
                dRow("BinGradeMaxWeight") = row("BinGradeMaxWeight")
                dRow("BinGradeMinWeight") = row("BinGradeMinWeight")
                dRow("BinGraderBay") = row("BinGraderBay")
                dRow("BinPalletID") = row("BinPalletID")
                ' BinPalletIDPart is copied next to BinPalletID.
                dRow("BinPalletIDPart") = row("BinPalletIDPart")
                dRow("BinNote") = row("BinNote")
                dRow("BinNewWeight") = row("BinNewWeight")
                rptData.PalletBin.AddPalletBinRow(dRow)
            Next
        End If

        Return rptData
        'end
    End Function

#Region "Pallet Management Reports"

    Public Function GetPalletSummarised(ByVal dtSource As DataTable) As dsPalletSummarised
        'create a new report
        Dim rptData As New dsPalletSummarised
        ' Fills the summarised pallet table.
        Dim dRow As dsPalletSummarised.PalletSummarisedRow

        'add data
        If (Not dtSource Is Nothing) AndAlso (dtSource.Rows.Count > 0) Then
            For Each row As DataRow In dtSource.Rows
                dRow = rptData.PalletSummarised.NewPalletSummarisedRow
                ' Ten columns are copied directly. The last two output fields are set below rather
                ' than read from the source.
                dRow("PalletID") = row("PalletID")
                dRow("PalletProductID") = row("PalletProductID")
                dRow("ProductDescription") = row("ProductDescription")
                dRow("PalletDestinationID") = row("PalletDestinationID")
                dRow("DestinationName") = row("DestinationName")
                dRow("PalletMinWeight") = row("PalletMinWeight")
                dRow("PalletMaxWeight") = row("PalletMaxWeight")
                dRow("PalletStatus") = row("PalletStatus")
                dRow("PalletFinished") = row("PalletFinished")
                dRow("PalletFishSpecies") = row("PalletFishSpecies")

                ' Mix is always the empty string here; no source column feeds it.
                dRow("Mix") = ""
                dRow("PalletsReport") = ""
                ' GetPalletsReport runs once for each source row, so its cost grows with the
                ' number of pallets. It receives the product, destination, minimum weight, status
                ' and finished values as raw objects, which may be DBNull. PalletMaxWeight and
                ' PalletFishSpecies are not passed.
                dRow("PalletsReport") = GetPalletsReport(row("PalletProductID"), row("PalletDestinationID"), row("PalletMinWeight"), row("PalletStatus"), row("PalletFinished"))
                rptData.PalletSummarised.AddPalletSummarisedRow(dRow)

            Next
        End If

        Return rptData
        'end
    End Function

    Public Function GetPalletStockOnHand(ByVal dtSource As DataTable) As dsPalletStockOnHand
        'create a new report
        Dim rptData As New dsPalletStockOnHand
        ' Fills the stock-on-hand table.
        Dim dRow As dsPalletStockOnHand.PalletStockOnHandRow
        ' strMix is never reassigned, so every row's Mix value is the empty string.
        Dim strMix As String = ""

        'add data
        If (Not dtSource Is Nothing) AndAlso (dtSource.Rows.Count > 0) Then
            For Each row As DataRow In dtSource.Rows
                dRow = rptData.PalletStockOnHand.NewPalletStockOnHandRow
                ' Fourteen pallet columns are copied directly.
                dRow("PalletID") = row("PalletID")
                dRow("PalletDate") = row("PalletDate")
                dRow("PalletTime") = row("PalletTime")
                dRow("PalletDestinationID") = row("PalletDestinationID")
                dRow("PalletFishSpeciesID") = row("PalletFishSpeciesID")
                dRow("PalletFishSpecies") = row("PalletFishSpecies")
                dRow("PalletProductID") = row("PalletProductID")
                dRow("PalletMinWeight") = row("PalletMinWeight")
                dRow("PalletMaxWeight") = row("PalletMaxWeight")
                dRow("PalletFinished") = row("PalletFinished")
                dRow("PalletStatus") = row("PalletStatus")
                dRow("PalletSelect") = row("PalletSelect")
                dRow("DestinationName") = row("DestinationName")
                dRow("ProductDescription") = row("ProductDescription")

                dRow("Mix") = strMix
                ' This is the If operator, not IIf, so only the chosen branch is evaluated. A
                ' DBNull PalletFishSpecies becomes the empty string before it reaches
                ' GetPalletsReport2. The other five arguments match the call in
                ' GetPalletSummarised and are passed raw.
                dRow("PalletsReport2") = GetPalletsReport2(row("PalletProductID"), row("PalletDestinationID"), row("PalletMinWeight"), row("PalletStatus"), row("PalletFinished"), If(IsDBNull(row("PalletFishSpecies")), "", row("PalletFishSpecies")))
                rptData.PalletStockOnHand.AddPalletStockOnHandRow(dRow)
            Next
        End If

        Return rptData
        'end
    End Function

    Public Function GetPalletSelected(ByVal dtSource As DataTable) As dsPallet
        'create a new report
        Dim rptData As New dsPallet
        ' Returns a dsPallet containing only PalletID, one row per source row.
        Dim dRow As dsPallet.PalletRow

        'add data
        If (Not dtSource Is Nothing) AndAlso (dtSource.Rows.Count > 0) Then
            For Each row As DataRow In dtSource.Rows
                dRow = rptData.Pallet.NewPalletRow
                ' Only PalletID is read, so the source can have any other columns and needs only
                ' this one.
                dRow("PalletID") = row("PalletID")
                rptData.Pallet.AddPalletRow(dRow)
            Next
        End If

        Return rptData
        'end
    End Function

    Public Function GetPalletsListing(ByVal dtSource As DataTable) As dsPalletsListing
        'create a new report
        Dim rptData As New dsPalletsListing
        ' Fills the pallets listing table.
        Dim dRow As dsPalletsListing.PalletsListingRow

        'add data
        If (Not dtSource Is Nothing) AndAlso (dtSource.Rows.Count > 0) Then
            For Each row As DataRow In dtSource.Rows
                dRow = rptData.PalletsListing.NewPalletsListingRow

                ' Fifteen columns are copied, with no null substitution, so DBNull values reach
                ' the typed row as they are.
                dRow("PalletID") = row("PalletID")
                dRow("PalletDestinationID") = row("PalletDestinationID")
                dRow("PalletFishSpeciesID") = row("PalletFishSpeciesID")
                dRow("PalletFishSpecies") = row("PalletFishSpecies")
                dRow("PalletProductID") = row("PalletProductID")
                dRow("PalletMinWeight") = row("PalletMinWeight")
                dRow("PalletMaxWeight") = row("PalletMaxWeight")
                dRow("PalletDate") = row("PalletDate")
                dRow("PalletTime") = row("PalletTime")
                dRow("PalletFinished") = row("PalletFinished")
                dRow("PalletStatus") = row("PalletStatus")
                dRow("PalletSelect") = row("PalletSelect")
                dRow("DestinationName") = row("DestinationName")
                dRow("ProductDescription") = row("ProductDescription")
                ' The column name is spelled with a lower-case s, as in the source and the typed
                ' table; keep the spelling if either side changes.
                dRow("PalletstatusDescription") = row("PalletstatusDescription")
                rptData.PalletsListing.AddPalletsListingRow(dRow)
            Next
        End If

        Return rptData
        'end
    End Function

#End Region

    'Stock Summarised Summarised page 91
    Public Function GetStockSummarisedPallet(ByVal dtSource As DataTable) As dsStockSummarisedPallet
        'create a new report
        Dim rptData As New dsStockSummarisedPallet
        ' Fills the summarised stock table.
        Dim dRow As dsStockSummarisedPallet.StockSummarisedPalletRow

        'add data
        If (Not dtSource Is Nothing) AndAlso (dtSource.Rows.Count > 0) Then
            For Each row As DataRow In dtSource.Rows
                dRow = rptData.StockSummarisedPallet.NewStockSummarisedPalletRow
                ' The same 27 columns, in the same order, as GetStockPallet. The two functions
                ' accept the same source shape and differ only in the typed dataset they fill.
                dRow("BinID") = row("BinID")
                dRow("BoxSerialNo") = row("BoxSerialNo")
                dRow("BinDate") = row("BinDate")
                dRow("BinDestinationID") = row("BinDestinationID")
                dRow("DestinationName") = row("DestinationName")
                dRow("DestinationLocal") = row("DestinationLocal")
                dRow("BinBoatID") = row("BinBoatID")
                dRow("BoatName") = row("BoatName")
                dRow("BinFishSpeciesID") = row("BinFishSpeciesID")
                dRow("FishSpeciesCommonName") = row("FishSpeciesCommonName")
                dRow("FishSpeciesName") = row("FishSpeciesName")
                dRow("BinProductID") = row("BinProductID")
                dRow("ProductDescription") = row("ProductDescription")
                dRow("ProductFrozen") = row("ProductFrozen")
                dRow("BinTotalWeight") = row("BinTotalWeight")
                dRow("BinTotalCount") = row("BinTotalCount")
                dRow("BinTemperature") = row("BinTemperature")
                dRow("BinAccurateWeight") = row("BinAccurateWeight")
                dRow("BinMix") = row("BinMix")
                dRow("BinSplit") = row("BinSplit")
                dRow("DestinationStock") = row("DestinationStock")
                dRow("BinGradeMaxWeight") = row("BinGradeMaxWeight")
                dRow("BinGradeMinWeight") = row("BinGradeMinWeight")
                dRow("FishSpeciesKg") = row("FishSpeciesKg")
                dRow("BinMark") = row("BinMark")
                dRow("BinPalletID") = row("BinPalletID")
                ' PalletSelect is copied as stored.
                dRow("PalletSelect") = row("PalletSelect")
                rptData.StockSummarisedPallet.AddStockSummarisedPalletRow(dRow)
            Next
        End If

        Return rptData
        'end
    End Function

    'Stock Summarised Pallets page 92
    'Stock page 93
    Public Function GetStockPallet(ByVal dtSource As DataTable) As dsStockPallet
        'create a new report
        Dim rptData As New dsStockPallet
        ' Fills the stock pallet table.
        Dim dRow As dsStockPallet.StockPalletRow

        'add data
        If (Not dtSource Is Nothing) AndAlso (dtSource.Rows.Count > 0) Then
            For Each row As DataRow In dtSource.Rows
                dRow = rptData.StockPallet.NewStockPalletRow
                ' This mirrors GetStockSummarisedPallet column for column; a change to one mapping
                ' usually has to be repeated in the other.
                dRow("BinID") = row("BinID")
                dRow("BoxSerialNo") = row("BoxSerialNo")
                dRow("BinDate") = row("BinDate")
                dRow("BinDestinationID") = row("BinDestinationID")
                dRow("DestinationName") = row("DestinationName")
                dRow("DestinationLocal") = row("DestinationLocal")
                dRow("BinBoatID") = row("BinBoatID")
                dRow("BoatName") = row("BoatName")
                dRow("BinFishSpeciesID") = row("BinFishSpeciesID")
                dRow("FishSpeciesCommonName") = row("FishSpeciesCommonName")
                dRow("FishSpeciesName") = row("FishSpeciesName")
                dRow("BinProductID") = row("BinProductID")
                dRow("ProductDescription") = row("ProductDescription")
                dRow("ProductFrozen") = row("ProductFrozen")
                dRow("BinTotalWeight") = row("BinTotalWeight")
                dRow("BinTotalCount") = row("BinTotalCount")
                dRow("BinTemperature") = row("BinTemperature")
                dRow("BinAccurateWeight") = row("BinAccurateWeight")
                dRow("BinMix") = row("BinMix")
                dRow("BinSplit") = row("BinSplit")
                dRow("DestinationStock") = row("DestinationStock")
                dRow("BinGradeMaxWeight") = row("BinGradeMaxWeight")
                dRow("BinGradeMinWeight") = row("BinGradeMinWeight")
                dRow("FishSpeciesKg") = row("FishSpeciesKg")
                dRow("BinMark") = row("BinMark")
                dRow("BinPalletID") = row("BinPalletID")
                dRow("PalletSelect") = row("PalletSelect")
                rptData.StockPallet.AddStockPalletRow(dRow)
            Next
        End If

        Return rptData
        'end
    End Function

    'Stock Summarised Pallets page 122 - Subreport
    Public Function GetStockSummarisedPalletSubform(ByVal dtSource As DataTable) As dsStockSummarisedPalletSubform
        'create a new report
        Dim rptData As New dsStockSummarisedPalletSubform
        ' Fills the subform table with species columns.
        Dim dRow As dsStockSummarisedPalletSubform.StockSummarisedPalletSubformRow

        'add data
        If (Not dtSource Is Nothing) AndAlso (dtSource.Rows.Count > 0) Then
            For Each row As DataRow In dtSource.Rows
                dRow = rptData.StockSummarisedPalletSubform.NewStockSummarisedPalletSubformRow
                ' Only the three species columns come from the source row.
                dRow("BinFishSpeciesID") = row("BinFishSpeciesID")
                dRow("FishSpeciesCommonName") = row("FishSpeciesCommonName")
                dRow("FishSpeciesName") = row("FishSpeciesName")

                ' ListPalletSelectes and ListPalletSelectesSpeciesSize take no argument from the
                ' row and are called once per source row, so both run as many times as there are
                ' species rows.
                dRow("ListPalletSelectes") = ListPalletSelectes()
                dRow("ListPalletSelectesSpeciesSize") = ListPalletSelectesSpeciesSize()
                rptData.StockSummarisedPalletSubform.AddStockSummarisedPalletSubformRow(dRow)
            Next
        End If

        Return rptData
        'end
    End Function

    ''' <summary>
    ''' When blnSumOfBinDetailsBoatWeightDec is True (the default), the label weight goes through
    ''' RoundDown at the destination's weight resolution. When it is False, the weight is cut to a
    ''' whole number with Math.Floor.
    ''' </summary>
    Public Function GetMultiLabel(ByVal dtSource As DataTable, Optional ByVal blnSumOfBinDetailsBoatWeightDec As Boolean = True) As dstMultiLabel
        'create a new report
        Dim rptData As New dstMultiLabel
        Dim dRow As dstMultiLabel.MultiLabelRow

        'add data
        If (Not dtSource Is Nothing) AndAlso (dtSource.Rows.Count > 0) Then
            For Each row As DataRow In dtSource.Rows
                dRow = rptData.MultiLabel.NewMultiLabelRow
                dRow("BinID") = row("BinID")
                ' Text fields go through IIf with DBNull replaced by the empty string, so the
                ' label never shows a null. IIf evaluates both branches, which is harmless here
                ' because both are plain reads.
                dRow("ProductDescription") = IIf(IsDBNull(row("ProductDescription")), "", row("ProductDescription"))
                dRow("FishSpeciesCommonName") = IIf(IsDBNull(row("FishSpeciesCommonName")), "", row("FishSpeciesCommonName"))
                dRow("FishSpeciesName") = IIf(IsDBNull(row("FishSpeciesName")), "", row("FishSpeciesName"))
                ' SumOfBinDetailsBoatCount also has DBNull replaced by the empty string.
                dRow("SumOfBinDetailsBoatCount") = IIf(IsDBNull(row("SumOfBinDetailsBoatCount")), "", row("SumOfBinDetailsBoatCount"))

                If blnSumOfBinDetailsBoatWeightDec Then
                    ' Despite the target column's name, the weight is read from BinTotalWeight,
                    ' with DBNull treated as 0. CInt of DestinationWeightResolution throws
                    ' InvalidCastException when that column is DBNull, so it must be set whenever
                    ' this branch runs.
                    dRow("SumOfBinDetailsBoatWeight") = RoundDown(CDec(IIf(IsDBNull(row("BinTotalWeight")), 0, row("BinTotalWeight"))), CInt(row("DestinationWeightResolution")))
                Else
                    ' Math.Floor keeps only the whole part, rounding down: 12.7 becomes 12 and
                    ' -0.5 becomes -1. This branch never reads DestinationWeightResolution, so
                    ' that column may be null here.
                    dRow("SumOfBinDetailsBoatWeight") = Math.Floor(IIf(IsDBNull(row("BinTotalWeight")), 0, row("BinTotalWeight")))
                End If

                dRow("BoxSerialNo") = IIf(IsDBNull(row("BoxSerialNo")), "", row("BoxSerialNo"))
                dRow("BinGraderBay") = IIf(IsDBNull(row("BinGraderBay")), "", row("BinGraderBay"))
                ' The grade weights, FishSpeciesKg, pallet IDs, ProductFrozen and
                ' BinAccurateWeight are copied without null substitution, unlike the text fields
                ' above.
                dRow("BinGradeMaxWeight") = row("BinGradeMaxWeight")
                dRow("BinGradeMinWeight") = row("BinGradeMinWeight")
                dRow("FishSpeciesKg") = row("FishSpeciesKg")
                dRow("BinPalletID") = row("BinPalletID")
                dRow("BinPalletIDPart") = row("BinPalletIDPart")
                dRow("ProductFrozen") = row("ProductFrozen")
                dRow("BinAccurateWeight") = row("BinAccurateWeight")
                ' BinNote also has DBNull replaced by the empty string, so an empty note prints as
                ' blank.
                dRow("BinNote") = IIf(IsDBNull(row("BinNote")), "", row("BinNote"))
                rptData.MultiLabel.AddMultiLabelRow(dRow)
            Next
        End If

        Return rptData
        'end
    End Function


    ''' <summary>
    ''' Same as GetMultiLabel except for the weight source column.
    ''' </summary>
    Public Function GetMultiLabelSmall(ByVal dtSource As DataTable, Optional ByVal blnSumOfBinDetailsBoatWeightDec As Boolean = True) As dsMultiLabelSmall
        'create a new report
        Dim rptData As New dsMultiLabelSmall
        ' The typed dataset is a different class from GetMultiLabel's, so the two results are not
        ' interchangeable even though their columns match.
        Dim dRow As dsMultiLabelSmall.MultiLabelSmallRow

        'add data
        If (Not dtSource Is Nothing) AndAlso (dtSource.Rows.Count > 0) Then
            For Each row As DataRow In dtSource.Rows
                dRow = rptData.MultiLabelSmall.NewMultiLabelSmallRow
                dRow("BinID") = row("BinID")
                ' The text fields have DBNull replaced by the empty string, exactly as in
                ' GetMultiLabel.
                dRow("ProductDescription") = IIf(IsDBNull(row("ProductDescription")), "", row("ProductDescription"))
                dRow("FishSpeciesCommonName") = IIf(IsDBNull(row("FishSpeciesCommonName")), "", row("FishSpeciesCommonName"))
                dRow("FishSpeciesName") = IIf(IsDBNull(row("FishSpeciesName")), "", row("FishSpeciesName"))
                dRow("SumOfBinDetailsBoatCount") = IIf(IsDBNull(row("SumOfBinDetailsBoatCount")), "", row("SumOfBinDetailsBoatCount"))
                If blnSumOfBinDetailsBoatWeightDec Then
                    ' Unlike GetMultiLabel, the small label reads the summed
                    ' SumOfBinDetailsBoatWeight column, with 0 when it is missing, before
                    ' rounding. DestinationWeightResolution must again be non-null for CInt.
                    dRow("SumOfBinDetailsBoatWeight") = RoundDown(CDec(IIf(IsDBNull(row("SumOfBinDetailsBoatWeight")), 0, row("SumOfBinDetailsBoatWeight"))), CInt(row("DestinationWeightResolution")))
                Else
                    ' Math.Floor is applied to the summed column, with DBNull treated as 0; for
                    ' example 8.99 becomes 8, and the weight resolution is not read.
                    dRow("SumOfBinDetailsBoatWeight") = Math.Floor(IIf(IsDBNull(row("SumOfBinDetailsBoatWeight")), 0, row("SumOfBinDetailsBoatWeight")))
                End If

                dRow("BoxSerialNo") = IIf(IsDBNull(row("BoxSerialNo")), "", row("BoxSerialNo"))
                dRow("BinGraderBay") = IIf(IsDBNull(row("BinGraderBay")), "", row("BinGraderBay"))
                ' The remaining columns match GetMultiLabel one for one, including which of them
                ' get empty-string substitution.
                dRow("BinGradeMaxWeight") = row("BinGradeMaxWeight")
                dRow("BinGradeMinWeight") = row("BinGradeMinWeight")
                dRow("FishSpeciesKg") = row("FishSpeciesKg")
                dRow("BinPalletID") = row("BinPalletID")
                dRow("BinPalletIDPart") = row("BinPalletIDPart")
                dRow("ProductFrozen") = row("ProductFrozen")
                dRow("BinAccurateWeight") = row("BinAccurateWeight")
                dRow("BinNote") = IIf(IsDBNull(row("BinNote")), "", row("BinNote"))
                rptData.MultiLabelSmall.AddMultiLabelSmallRow(dRow)
            Next
        End If

        Return rptData
        'end
    End Function

    Public Function GetEmployeeReport(ByVal dtSource As DataTable) As dsEmployees
        'create a new report
        Dim rptData As New dsEmployees
        ' Fills the employees table.
        Dim dRow As dsEmployees.EmployeesRow

        'add data
        If (Not dtSource Is Nothing) AndAlso (dtSource.Rows.Count > 0) Then
            For Each row As DataRow In dtSource.Rows
                dRow = rptData.Employees.NewEmployeesRow
                ' Eighteen columns are copied exactly as stored, including SSMA_TimeStamp. Values
                ' are not formatted, trimmed or null-substituted.
                dRow("EmployeeID") = row("EmployeeID")
                dRow("FirstName") = row("FirstName")
                dRow("LastName") = row("LastName")
                dRow("Address") = row("Address")
                dRow("Suburb") = row("Suburb")
                dRow("Post_Code") = row("Post_Code")
                dRow("State") = row("State")
                dRow("Country") = row("Country")
                dRow("DateOfBirth") = row("DateOfBirth")
                dRow("HomePhone") = row("HomePhone")
                dRow("WorkPhone") = row("WorkPhone")
                dRow("MobilePhone") = row("MobilePhone")
                dRow("Email") = row("Email")
                dRow("UserName") = row("UserName")
                dRow("Password") = row("Password")
                dRow("Master") = row("Master")
                dRow("Logged") = row("Logged")
                dRow("SSMA_TimeStamp") = row("SSMA_TimeStamp")

                rptData.Employees.AddEmployeesRow(dRow)
            Next
        End If

        Return rptData
        'end
    End Function

    Public Function GetPalletStockValueReport(ByVal dtSource As DataTable) As dsPalletStockValue
        'create a new report
        Dim rptData As New dsPalletStockValue
        ' Fills the stock value table using cost prices.
        Dim dRow As dsPalletStockValue.PalletStockValueRow

        'add data
        If (Not dtSource Is Nothing) AndAlso (dtSource.Rows.Count > 0) Then
            For Each row As DataRow In dtSource.Rows
                dRow = rptData.PalletStockValue.NewPalletStockValueRow
                dRow("PalletID") = row("PalletID")
                dRow("PalletProductID") = row("PalletProductID")
                dRow("ProductDescription") = row("ProductDescription")
                dRow("PalletDestinationID") = row("PalletDestinationID")
                ' PalletFishSpecies, FishSpeciesCommonName and DestinationName have DBNull
                ' replaced by the empty string. The other copied columns keep DBNull.
                dRow("PalletFishSpecies") = IIf(IsDBNull(row("PalletFishSpecies")), "", row("PalletFishSpecies"))
                dRow("PalletFishSpeciesID") = row("PalletFishSpeciesID")
                dRow("FishSpeciesCommonName") = IIf(IsDBNull(row("FishSpeciesCommonName")), "", row("FishSpeciesCommonName"))
                dRow("DestinationName") = IIf(IsDBNull(row("DestinationName")), "", row("DestinationName"))
                dRow("PalletMinWeight") = row("PalletMinWeight")
                dRow("PalletMaxWeight") = row("PalletMaxWeight")
                dRow("PalletStatus") = row("PalletStatus")
                dRow("PalletstatusDescription") = row("PalletstatusDescription")
                dRow("PalletFinished") = row("PalletFinished")

                ' PalletMixGender receives the same null-substituted PalletFishSpecies string, so
                ' it never sees DBNull.
                dRow("Mix") = PalletMixGender(IIf(IsDBNull(row("PalletFishSpecies")), "", row("PalletFishSpecies")))
                ' BinCount is stored as given, so it can be DBNull in the output even though the
                ' Value line below treats a null count as 0.
                dRow("BinCount") = row("BinCount")

                ' Value is bin count times kilograms per bin times cost price per kilogram, with
                ' any null factor becoming 0 and the product then being 0. For example, 10 bins at
                ' 20 kg and 5.5 per kg gives 10 × 20 × 5.5 = 1100. The Object operands are
                ' multiplied with late binding.
                dRow("Value") = IIf(IsDBNull(row("BinCount")), 0, row("BinCount")) * IIf(IsDBNull(row("fldPalletReportBinKG")), 0, row("fldPalletReportBinKG")) * IIf(IsDBNull(row("fldPalletReportCostPriceKG")), 0, row("fldPalletReportCostPriceKG"))
                ' PalletWeightRate holds the cost price per kilogram used in Value, with null
                ' turned into 0.
                dRow("PalletWeightRate") = IIf(IsDBNull(row("fldPalletReportCostPriceKG")), 0, row("fldPalletReportCostPriceKG"))
                ' PalletWeight is read directly, with null turned into 0; it does not enter Value.
                dRow("PalletWeight") = IIf(IsDBNull(row("PalletWeight")), 0, row("PalletWeight"))

                rptData.PalletStockValue.AddPalletStockValueRow(dRow)
            Next
        End If

        Return rptData
        'end
    End Function

    Public Function GetPalletStockValueSellReport(ByVal dtSource As DataTable) As dsPalletStockValueSell
        'create a new report
        Dim rptData As New dsPalletStockValueSell
        ' Fills the stock value table using sell prices.
        Dim dRow As dsPalletStockValueSell.PalletStockValueSellRow

        'add data
        If (Not dtSource Is Nothing) AndAlso (dtSource.Rows.Count > 0) Then
            For Each row As DataRow In dtSource.Rows
                dRow = rptData.PalletStockValueSell.NewPalletStockValueSellRow
                ' The copied columns and null handling are the same as in
                ' GetPalletStockValueReport.
                dRow("PalletID") = row("PalletID")
                dRow("PalletProductID") = row("PalletProductID")
                dRow("ProductDescription") = row("ProductDescription")
                dRow("PalletDestinationID") = row("PalletDestinationID")
                dRow("PalletFishSpecies") = IIf(IsDBNull(row("PalletFishSpecies")), "", row("PalletFishSpecies"))
                dRow("PalletFishSpeciesID") = row("PalletFishSpeciesID")
                dRow("FishSpeciesCommonName") = IIf(IsDBNull(row("FishSpeciesCommonName")), "", row("FishSpeciesCommonName"))
                dRow("DestinationName") = IIf(IsDBNull(row("DestinationName")), "", row("DestinationName"))
                dRow("PalletMinWeight") = row("PalletMinWeight")
                dRow("PalletMaxWeight") = row("PalletMaxWeight")
                dRow("PalletStatus") = row("PalletStatus")
                dRow("PalletstatusDescription") = row("PalletstatusDescription")
                dRow("PalletFinished") = row("PalletFinished")

                dRow("Mix") = PalletMixGender(IIf(IsDBNull(row("PalletFishSpecies")), "", row("PalletFishSpecies")))
                dRow("BinCount") = row("BinCount")

                ' This is the same formula using the sell price per kilogram. For example, 10 bins
                ' at 20 kg and 12 per kg gives 10 × 20 × 12 = 2400, and a null sell price gives 0.
                dRow("Value") = IIf(IsDBNull(row("BinCount")), 0, row("BinCount")) * IIf(IsDBNull(row("fldPalletReportBinKG")), 0, row("fldPalletReportBinKG")) * IIf(IsDBNull(row("fldPalletReportSellPriceKG")), 0, row("fldPalletReportSellPriceKG"))
                ' PalletWeightRate holds the sell rate here, so the same report column shows a
                ' different price depending on which builder filled it.
                dRow("PalletWeightRate") = IIf(IsDBNull(row("fldPalletReportSellPriceKG")), 0, row("fldPalletReportSellPriceKG"))
                dRow("PalletWeight") = IIf(IsDBNull(row("PalletWeight")), 0, row("PalletWeight"))

                rptData.PalletStockValueSell.AddPalletStockValueSellRow(dRow)
            Next
        End If

        Return rptData
        'end
    End Function

#Region "Excel"

    'ExcelConvert
    Public Sub DataSetWorkBook(ByRef workbook As Workbook, ByVal ds As DataSet)
        ' Each table in the DataSet gets its own worksheet, named after TableName, in the order
        ' the tables appear in ds.Tables.
        For Each dt As DataTable In ds.Tables
            Dim workSheet As Worksheet = workbook.Worksheets.Add(dt.TableName)

            ' Row 0 receives the column names as a header, so the data must start at row 1.
            For col As Integer = 0 To dt.Columns.Count - 1
                workSheet.Rows(0).Cells(col).Value = dt.Columns(col).ColumnName
            Next
            ' i tracks the next worksheet row. It starts at 1 because row 0 holds the header; a
            ' table with 3 rows fills worksheet rows 1 to 3.
            Dim i As Integer = 1
            For Each row As DataRow In dt.Rows
                Dim workSheetRow As WorksheetRow = workSheet.Rows(i)
                i = i + 1
                ' Cells are filled by position from ItemArray, in the same column order as the
                ' header, with each value written as the raw object.
                For currentColIndex As Integer = 0 To row.ItemArray.Length - 1
                    workSheetRow.Cells(currentColIndex).Value = row.ItemArray(currentColIndex)
                Next
            Next
        Next
    End Sub

#End Region

#Region "Generate Report"

    ''' <summary>
    ''' Opens the named report in the report viewer form, or sends it straight to the printer, with
    ''' optional subreport datasets and parameters.
    ''' </summary>
    Public Sub GenerateReport(ByVal strReportName As String, ByVal dsData As DataSet, Optional ByVal dcSubReports As Dictionary(Of String, DataSet) = Nothing, Optional ByVal dcParams As Dictionary(Of String, String) = Nothing, Optional ByVal blnPrint As Boolean = False)
        'optional params

        'optional subreports
        Dim subreps As New Dictionary(Of String, DataSet)
        ' Both dictionaries start empty, so the viewer always receives a non-null collection even
        ' when the caller passes Nothing.
        Dim rpars As New Dictionary(Of String, String)

        ' A supplied dictionary replaces the empty one by reference, so the viewer works on the
        ' caller's own dictionary.
        If dcSubReports IsNot Nothing Then
            subreps = dcSubReports
        End If

        ' The same substitution is made for the report parameters.
        If dcParams IsNot Nothing Then
            rpars = dcParams
        End If
        'end

        Using rpt As New frmReportViewer(strReportName, dsData, subreps, rpars, PrinterName)

            ' blnPrint chooses printing to the shared PrinterName without showing anything;
            ' otherwise the report opens as a modal dialog and the sub waits until it closes.
            If blnPrint Then
                ' The Using block disposes the form after either path finishes, including when
                ' PrintReport or ShowDialog throws.
                rpt.PrintReport()
            Else
                rpt.ShowDialog()
            End If


        End Using

    End Sub

    ''' <summary>
    ''' Prints a label by passing the DataTable to ExLabelPrinting together with a label file and a
    ''' copy count.
    ''' </summary>
    Public Sub PrintExLabel(ByVal dtTable As DataTable, ByVal strLabelFile As String, Optional ByVal intQty As Integer = 1)
        ' The license owner and key come from Settings each time the sub is called.
        Dim myReportObj As New ExLabelPrinting(Settings.ThermalLabelLicenseOwner, Settings.ThermalLabelLicenseKey)
        ' Path.Combine joins the configured label folder and the file name. If strLabelFile is a
        ' rooted path, Path.Combine returns it and the folder is ignored.
        myReportObj.ExLabelFilePath = System.IO.Path.Combine(Settings.ExLabelPath, strLabelFile)
        ' When PrinterName is Nothing, the empty string is passed instead of a null.
        myReportObj.PrinterName = IIf(PrinterName IsNot Nothing, PrinterName, String.Empty)
        ' intQty defaults to 1; the label routines below always pass 1 explicitly.
        myReportObj.NumberOfCopies = intQty

        ' The table is handed over as it is; its column names must be the ones the label file
        ' expects.
        myReportObj.PrintLabel(dtTable)
    End Sub

    'mdlReports.PrintMultiLabelGraderReport
    Public Sub PrintMultiLabelGraderReport(ByVal dsData As dstMultiLabel)
        ' Looks up the MultiLabel table by name, so the dataset should come from GetMultiLabel,
        ' and prints one copy using the label file set in Settings.MultiLabel.
        PrintExLabel(dsData.Tables("MultiLabel"), Settings.MultiLabel, 1)
    End Sub

    'mdlReports.PrintMultiLabelSmallGraderReport
    Public Sub PrintMultiLabelSmallGraderReport(ByVal dsData As dsMultiLabelSmall)
        ' Looks up the MultiLabelSmall table and uses the label file set in
        ' Settings.MultiLabelSmall; everything else is the same as in the sub above.
        PrintExLabel(dsData.Tables("MultiLabelSmall"), Settings.MultiLabelSmall, 1)
    End Sub

#End Region

End Module
