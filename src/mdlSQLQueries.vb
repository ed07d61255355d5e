''' <summary>
''' Builds SQL Server statement text for bins, pallets, destinations, species, boats and products;
''' nothing here executes it. Fixed statements are read-only-style properties holding string
''' literals, and parameterised ones are functions that splice their arguments into the text.
''' Several statements share state through flag columns: PalletSelect = 1 defines the pallets that
''' the bulk pallet updates and the subform queries act on, and BinMark flags bins. Running
''' qryMarkBinFalse before qryUpdatePalletBinsSelected leaves marks only on bins of currently
''' selected pallets, and the two snapshot functions together copy one sheet's bins and their
''' details.
''' </summary>
Module mdlSQLQueries


    ''' <summary>
    ''' The serial is 'L' or 'E' plus the BinID text, chosen by the bin's destination: bin 42 whose
    ''' destination has DestinationLocal = 1 gets L42, and any other value, NULL included, gives
    ''' E42. Only bins on the given sheet change, and the inner join skips bins with no matching
    ''' destination row.
    ''' </summary>
    Function qrySetBoxSerialNo(intBinSheetID As Long) As Object

        Return "UPDATE b SET b.BoxSerialNo = IIF(d.DestinationLocal = 1, 'L', 'E') + CAST(b.BinID AS varchar) FROM tblBin b INNER JOIN tblDestination d ON b.BinDestinationID = d.DestinationID WHERE b.BinSheetID = " & intBinSheetID

    End Function

    ''' <summary>
    ''' Removes one bin row by its ID; this statement does not touch tblBinDetails rows for that
    ''' bin.
    ''' </summary>
    Function qryDeleteBin(intBinNo As Integer) As String

        Return "DELETE FROM [tblBin] WHERE [BinID] = " & intBinNo

    End Function

    ''' <summary>
    ''' All three keys must match, so this removes one boat and species line of a bin's details
    ''' rather than every detail row with that BinDetailsID, which holds the bin's BinID as the join
    ''' in qryTakeSheetDetailsSnapshot shows.
    ''' </summary>
    Function qryDeleteBinDetails(intBinDetailsID As Integer, intBinDetailsBoatID As Integer, intBinDetailsFishSpeciesID As Integer) As String

        Return "DELETE FROM [tblBinDetails] WHERE [BinDetailsID] = " & intBinDetailsID & " AND [BinDetailsBoatID] = " & intBinDetailsBoatID & " AND [BinDetailsFishSpeciesID] = " & intBinDetailsFishSpeciesID

    End Function

    ''' <summary>
    ''' Deletes every pallet report row for that destination, species and product combination.
    ''' </summary>
    Function qryDeletePalletReport(intfldPalletReportDestinationID As Integer, intfldPalletReportSpeciesID As Integer, intfldPalletReportProductID As Integer) As String

        Return "DELETE FROM [tblPalletReport] WHERE fldPalletReportDestinationID = " & intfldPalletReportDestinationID & " AND fldPalletReportSpeciesID = " & intfldPalletReportSpeciesID & " AND fldPalletReportProductID = " & intfldPalletReportProductID & ";"

    End Function

    ''' <summary>
    ''' Has no WHERE clause, so every bin's mark is cleared.
    ''' </summary>
    Public Property qryMarkBinFalse As Object = "UPDATE tblBin SET tblBin.BinMark = 0;"

    ''' <summary>
    ''' Has no WHERE clause, so every pallet is deselected, leaving the later PalletSelect = 1
    ''' updates and subform queries with nothing to act on.
    ''' </summary>
    Public Property qryPalletsUnSelect As Object = "UPDATE tblPallets SET tblPallets.PalletSelect = 0;"

    ''' <summary>
    ''' Sets marks only and never clears them; bins not on a selected pallet keep whatever mark they
    ''' had.
    ''' </summary>
    Public Property qryUpdatePalletBinsSelected As Object = "UPDATE b SET b.BinMark = 1 FROM tblBin b INNER JOIN tblPallets p ON b.BinPalletID = p.PalletID WHERE (((p.PalletSelect)=1));"


    ''' <summary>
    ''' Lists selected pallets with destination name and product description; the inner joins drop
    ''' any pallet whose destination or product has no matching row, and grouping on every listed
    ''' column collapses identical rows.
    ''' </summary>
    Public Property qryrptStockSummerisedPalletSubform As Object = "SELECT tblPallets.PalletSelect, tblPallets.PalletID, tblPallets.PalletDestinationID, tblDestination.DestinationName, tblPallets.PalletFishSpecies, tblPallets.PalletProductID, tblProduct.ProductDescription, tblPallets.PalletMinWeight, tblPallets.PalletMaxWeight, tblPallets.PalletDate, tblPallets.PalletTime, tblPallets.PalletFinished, tblPallets.PalletStatus, tblPallets.PalletSelect
                                                            FROM tblDestination INNER JOIN (tblProduct INNER JOIN tblPallets ON tblProduct.ProductID = tblPallets.PalletProductID) ON tblDestination.DestinationID = tblPallets.PalletDestinationID
                                                            GROUP BY tblPallets.PalletSelect, tblPallets.PalletID, tblPallets.PalletDestinationID, tblDestination.DestinationName, tblPallets.PalletFishSpecies, tblPallets.PalletProductID, tblProduct.ProductDescription, tblPallets.PalletMinWeight, tblPallets.PalletMaxWeight, tblPallets.PalletDate, tblPallets.PalletTime, tblPallets.PalletFinished, tblPallets.PalletStatus, tblPallets.PalletSelect
                                                            HAVING (((tblPallets.PalletSelect)=1));"

    ''' <summary>
    ''' Returns the same rows as qryrptStockSummerisedPalletSubform, sorted by minimum weight and
    ''' then maximum weight.
    ''' </summary>
    Public Property qryrptStockSummerisedPalletSubform3 As Object = "SELECT tblPallets.PalletSelect, tblPallets.PalletID, tblPallets.PalletDestinationID, tblDestination.DestinationName, 
                                                            tblPallets.PalletFishSpecies, tblPallets.PalletProductID, tblProduct.ProductDescription, tblPallets.PalletMinWeight, 
                                                            tblPallets.PalletMaxWeight, tblPallets.PalletDate, tblPallets.PalletTime, tblPallets.PalletFinished, tblPallets.PalletStatus, tblPallets.PalletSelect
                                                            FROM tblDestination 
                                                            INNER JOIN (tblProduct 
                                                            INNER JOIN tblPallets 
                                                            ON tblProduct.ProductID = tblPallets.PalletProductID) 
                                                            ON tblDestination.DestinationID = tblPallets.PalletDestinationID
                                                            GROUP BY tblPallets.PalletSelect, tblPallets.PalletID, tblPallets.PalletDestinationID, 
                                                            tblDestination.DestinationName, tblPallets.PalletFishSpecies, tblPallets.PalletProductID, 
                                                            tblProduct.ProductDescription, tblPallets.PalletMinWeight, tblPallets.PalletMaxWeight, 
                                                            tblPallets.PalletDate, tblPallets.PalletTime, tblPallets.PalletFinished, tblPallets.PalletStatus, 
                                                            tblPallets.PalletSelect
                                                            HAVING (((tblPallets.PalletSelect)=1))
                                                            ORDER BY tblPallets.PalletMinWeight, tblPallets.PalletMaxWeight;"

    ''' <summary>
    ''' Changes the destination of every selected pallet; qryPalletBinUpdate applies the same value
    ''' to the bins on those pallets.
    ''' </summary>
    Function qryPalletDestinationUpdate(lngDestinationID As Long) As Object

        Return "UPDATE tblPallets SET tblPallets.PalletDestinationID = " & lngDestinationID & " WHERE (((tblPallets.PalletSelect)=1));"

    End Function

    ''' <summary>
    ''' Joins bins to their pallets so each bin on a selected pallet takes the given destination.
    ''' </summary>
    Function qryPalletBinUpdate(lngDestinationID As Long) As Object

        Return "UPDATE b SET b.BinDestinationID = " & lngDestinationID & " FROM tblBin b INNER JOIN tblPallets ON b.BinPalletID = tblPallets.PalletID  WHERE (((tblPallets.PalletSelect)=1));"

    End Function

    ''' <summary>
    ''' strStatusUpdate is placed into the SQL without quotes, so it must already be valid SQL value
    ''' text, such as 3 for a numeric status.
    ''' </summary>
    Function qryPalletStatusUpdate(strStatusUpdate As String) As Object

        Return "UPDATE tblPallets SET tblPallets.PalletStatus = " & strStatusUpdate & " WHERE (((tblPallets.PalletSelect)=1));"

    End Function

    ''' <summary>
    ''' strFishSpecies is inserted exactly as passed, with no quotes added, so text values must
    ''' arrive already quoted.
    ''' </summary>
    Function qrySetFishSpecies(intPalletID As Integer, strFishSpecies As String) As Object

        Return "UPDATE tblPallets SET PalletFishSpecies = " & strFishSpecies & " WHERE tblPallets.PalletID = " & intPalletID & ";"

    End Function

    ''' <summary>
    ''' Appends a copy of each bin on the sheet; the insert and select column lists pair by
    ''' position, so a new tblBin column must be added to both in the same place. Nothing here
    ''' checks for an earlier snapshot of the same sheet.
    ''' </summary>
    Function qryTakeSheetSnapshot(lngSheetID As Long) As Object

        Return "INSERT INTO tblBinSnapshot ( BinID, BinSheetID, BinDate, BinTime, BinDestinationID, 
                BinBoatID, BinFishSpeciesID, BinProductID, BinTotalWeight, BinTotalCount, BinTemperature, 
                BinAccurateWeight, BinMix, BinSplit, BoxSerialNo, BinMark, BinGradeMaxWeight, 
                BinGradeMinWeight, BinGraderBay, BinPalletID )
                SELECT tblBin.BinID, tblBin.BinSheetID, tblBin.BinDate, tblBin.BinTime, 
                tblBin.BinDestinationID, tblBin.BinBoatID, tblBin.BinFishSpeciesID, tblBin.BinProductID, 
                tblBin.BinTotalWeight, tblBin.BinTotalCount, tblBin.BinTemperature, tblBin.BinAccurateWeight, 
                tblBin.BinMix, tblBin.BinSplit, tblBin.BoxSerialNo, tblBin.BinMark, tblBin.BinGradeMaxWeight, 
                tblBin.BinGradeMinWeight, tblBin.BinGraderBay, tblBin.BinPalletID
                FROM tblBin
                WHERE (((tblBin.BinSheetID)=" & lngSheetID & "));"

    End Function

    ''' <summary>
    ''' Picks the detail rows belonging to the sheet's bins by joining BinID to BinDetailsID,
    ''' complementing qryTakeSheetSnapshot.
    ''' </summary>
    Function qryTakeSheetDetailsSnapshot(lngSheetID As Long) As Object

        Return "INSERT INTO tblBinDetailsSnapshot ( BinDetailsID, BinDetailsDate, BinDetailsBoatID, 
                BinDetailsFishSpeciesID, BinDetailsBoatCount, BinDetailsBoatWeight )
                SELECT tblBinDetails.BinDetailsID, tblBinDetails.BinDetailsDate, tblBinDetails.BinDetailsBoatID, 
                tblBinDetails.BinDetailsFishSpeciesID, tblBinDetails.BinDetailsBoatCount, 
                tblBinDetails.BinDetailsBoatWeight
                FROM tblBin INNER JOIN tblBinDetails ON tblBin.BinID = tblBinDetails.BinDetailsID
                WHERE (((tblBin.BinSheetID)=" & lngSheetID & "));"

    End Function

    Public Property qryPalletStatus As Object = "SELECT tblPalletStatus.PalletStatus, tblPalletStatus.PalletstatusDescription FROM tblPalletStatus;"

    ''' <summary>
    ''' PalletSetupID is not supplied here; qryLatestPalletSetup reads back the highest
    ''' PalletSetupID afterwards.
    ''' </summary>
    Function qryInsertPalletSetup(intSpeciesID As Integer, intDestinationID As Integer, intBins As Integer) As Object

        Return "INSERT INTO [tblPalletSetup] ([PalletSetupSpecies], [PalletSetupDestination], [PalletSetupBins]) VALUES (" & intSpeciesID & ", " & intDestinationID & ", " & intBins & ")"

    End Function

    ''' <summary>
    ''' All destination lists leave out DestinationID 1; qryDestinations2 renames the columns to ID
    ''' and Destination, and qryDestinations3 sorts by name.
    ''' </summary>
    Public Property qryDestinations As Object = "SELECT tblDestination.DestinationID, tblDestination.DestinationName, tblDestination.DestinationLocal, tblDestination.DestinationStock FROM tblDestination WHERE (((tblDestination.DestinationID)<>1));"

    Public Property qryDestinations2 As Object = "SELECT tblDestination.DestinationID AS ID, tblDestination.DestinationName AS Destination FROM tblDestination WHERE (((tblDestination.DestinationID)<>1));"


    Public Property qryDestinations3 As Object = "SELECT tblDestination.DestinationID, tblDestination.DestinationName, tblDestination.DestinationLocal FROM tblDestination WHERE (((tblDestination.DestinationID)<>1)) ORDER BY tblDestination.DestinationName;"


    ''' <summary>
    ''' Species with ID 1 are left out here and in qrySpecies2, which adds display aliases.
    ''' </summary>
    Public Property qrySpecies As Object = "SELECT tblFishSpecies.FishSpeciesID, tblFishSpecies.FishSpeciesCommonName, tblFishSpecies.FishSpeciesName FROM tblFishSpecies WHERE (((tblFishSpecies.FishSpeciesID)<>1));"

    Public Property qrySpecies2 As Object = "SELECT tblFishSpecies.FishSpeciesID AS ID, tblFishSpecies.FishSpeciesCommonName AS [Common Name], tblFishSpecies.FishSpeciesName AS [Fish Species] FROM tblFishSpecies WHERE (((tblFishSpecies.FishSpeciesID)<>1));"


    ''' <summary>
    ''' Unlike the other species queries, this one keeps ID 1 and sorts by common name.
    ''' </summary>
    Public Property qrySpecies3 As Object = "SELECT tblFishSpecies.FishSpeciesID, tblFishSpecies.FishSpeciesCommonName FROM tblFishSpecies ORDER BY tblFishSpecies.FishSpeciesCommonName;"


    ''' <summary>
    ''' All boat queries exclude BoatID 1; qryBoats2 drops the aliases and qryBoats3 adds the
    ''' licence number.
    ''' </summary>
    Public Property qryBoats As Object = "SELECT tblBoat.BoatID AS ID, tblBoat.BoatName AS Boat FROM tblBoat WHERE (((tblBoat.BoatID)<>1));"

    Public Property qryBoats2 As Object = "SELECT tblBoat.BoatID, tblBoat.BoatName FROM tblBoat WHERE (((tblBoat.BoatID)<>1));"


    ''' <summary>
    ''' Both product queries exclude ProductID 1; qryProducts2 adds ProductFrozen and sorts by
    ''' description.
    ''' </summary>
    Public Property qryProducts As Object = "SELECT tblProduct.ProductID AS ID, tblProduct.ProductDescription AS Product FROM tblProduct WHERE (((tblProduct.ProductID)<>1));"


    Public Property qryProducts2 As Object = "SELECT tblProduct.ProductID, tblProduct.ProductDescription, tblProduct.ProductFrozen FROM tblProduct WHERE (((tblProduct.ProductID)<>1)) ORDER BY tblProduct.ProductDescription;"


    ''' <summary>
    ''' Returns the five bins with the highest BinID, highest first.
    ''' </summary>
    Public Property qryBinGraderData As Object = "SELECT TOP 5 tblBin.BinGraderBay, tblBin.BinID, tblBin.BinTotalCount, tblBin.BinPalletID FROM tblBin ORDER BY tblBin.BinID DESC;"

    ''' <summary>
    ''' GROUP BY yields each distinct minimum weight once; with no ORDER BY the row order is not
    ''' fixed.
    ''' </summary>
    Public Property qryPalletWeights As Object = "SELECT tblPallets.PalletMinWeight FROM tblPallets GROUP BY tblPallets.PalletMinWeight;"

    ''' <summary>
    ''' Treats both BinPalletID 0 and NULL as unassigned, so bins in either state appear, sorted by
    ''' species and then count.
    ''' </summary>
    Public Property qryPalletsBins As Object = "SELECT tblBin.BoxSerialNo, tblBin.BinSheetID, tblBin.BinDate, 
                                    tblBin.BinTime, tblBin.BinDestinationID, tblBin.BinBoatID, tblBin.BinFishSpeciesID, tblBin.BinProductID, 
                                    tblBin.BinTotalWeight, tblBin.BinTotalCount, tblBin.BinTemperature, tblBin.BinAccurateWeight, tblBin.BinMix, 
                                    tblBin.BinSplit, tblBin.BinGradeMaxWeight, tblBin.BinGradeMinWeight, tblBin.BinPalletID, tblBin.BinMark 
                                    FROM tblBin WHERE (((tblBin.BinPalletID)=0 Or (tblBin.BinPalletID) Is Null)) 
                                    ORDER BY tblBin.BinFishSpeciesID, tblBin.BinTotalCount;"

    Public Property qryBoats3 As Object = "SELECT tblBoat.BoatID AS ID, tblBoat.BoatName AS Name, tblBoat.BoatLicenseNo AS License FROM tblBoat WHERE (((tblBoat.BoatID)<>1));"

    Public Property qryPalletSetup As Object = "SELECT tblPalletSetup.PalletSetupID AS ID, tblPalletSetup.PalletSetupSpecies AS Species, tblPalletSetup.PalletSetupDestination AS Destination, tblPalletSetup.PalletSetupBins AS Bins FROM tblPalletSetup ORDER BY tblPalletSetup.PalletSetupID;"

    ''' <summary>
    ''' Returns only the newest setup ID, the highest one present.
    ''' </summary>
    Public Property qryLatestPalletSetup As Object = "SELECT TOP(1) PalletSetupID FROM tblPalletSetup ORDER BY tblPalletSetup.PalletSetupID DESC;"

    ''' <summary>
    ''' Counts bins of each species on each pallet: pallet 7 holding three bins of species 2 and one
    ''' of species 5 yields rows (7, 2, 3) and (7, 5, 1). Pallet 0 and pallets with no bins are
    ''' excluded.
    ''' </summary>
    Public Property qrySelectPalletFishSpecies As Object = "SELECT tblPallets.PalletID, tblBin.BinFishSpeciesID, Count(tblBin.BinFishSpeciesID) AS CountOfBinFishSpeciesID FROM tblPallets 
                                                    INNER JOIN tblBin ON tblBin.BinPalletID = tblPallets.PalletID
                                                    WHERE tblPallets.PalletID <> 0
                                                    GROUP BY tblPallets.PalletID, tblBin.BinFishSpeciesID
                                                    ORDER BY tblPallets.PalletID"


End Module
