''' <summary>
''' Exports the current entity's transactions for a chosen date range to a CSV file, filtered by
''' asset class, by asset code and by which transaction kinds are ticked. The Browse button fills in
''' the output path. The Export button checks the dates and path, then three builders gather data as
''' TransactionImportExport objects: purchases and reinvestments from the asset collection, sales
''' from the sale records, and cash dividends and distributions from the dividend collection.
''' ExportToFile merges these lists, sorts them with TransactionImportExportComparer and writes one
''' row per transaction under a fixed header. On load the class combo gets the string "All Financial
''' Assets" followed by AssetClass items. The builders treat any selection that is not an AssetClass
''' as no class filter, and they read the asset combo only when a class is selected, because
''' LoadAssetCodes clears and disables it otherwise.
''' </summary>
Public Class FrmExportTransactions

    ''' <summary>
    ''' Hands straight to ExportToFile, which does its own checks and reports the outcome in message
    ''' boxes.
    ''' </summary>
    Private Sub BtnExport_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) Handles BtnExport.Click
        ExportToFile()
    End Sub


    ''' <summary>
    ''' Builds BUY, DVR and DSR rows from FinancialStandard assets whose purchase date falls in the
    ''' inclusive From–To range. Each asset adds at most one row, tagged by its PurchaseType, and
    ''' only if the matching check box is ticked. The three nested branches differ only in
    ''' filtering: a chosen class plus a specific code, a chosen class with "All Assets", or no
    ''' class filter at all.
    ''' </summary>
    Private Function GetAssetPurchaseTransactions() As ArrayList
        Dim aPurchases As New ArrayList
        ' Returns an empty list without scanning any assets when none of the three purchase-type
        ' boxes is ticked.
        If (ChkPurchases.Checked _
            Or ChkDividendReinvestments.Checked _
            Or ChkDistributionReinvestments.Checked) Then

            ' The scan reads GlobalValues.CurrentEntity, so the export reflects whichever entity
            ' is current when Export is pressed.
            For Each objAsset As Asset In GlobalValues.CurrentEntity.AssetCollection.Items
                ' Only FinancialStandard assets carry the PurchaseType, unit and cost fields used
                ' below; every other asset kind is passed over.
                If TypeOf objAsset Is FinancialStandard Then
                    Dim FSAsset As FinancialStandard = CType(objAsset, FinancialStandard)

                    ' The first combo entry is the plain string "All Financial Assets", so this
                    ' test fails for it and control falls to the unfiltered Else branch.
                    If TypeOf CmbAssetClass.SelectedItem Is AssetClass Then
                        If FSAsset.AssetClassNumber.Equals(DirectCast(CmbAssetClass.SelectedItem, AssetClass).Number) Then
                            ' LoadAssetCodes selects its "All Assets" entry whenever an AssetClass
                            ' is chosen; leaving that entry selected skips the code match and
                            ' takes the Else branch below.
                            If Not CmbAssets.SelectedItem.ToString.Equals("All Assets") Then

                                ' Codes are matched case-insensitively by upper-casing both sides,
                                ' so "abc" in the combo matches an asset coded "ABC".
                                If FSAsset.Code.ToUpper.Equals(CmbAssets.SelectedItem.ToString.ToUpper) Then
                                    ' Both ends of the range are inclusive, so a purchase dated
                                    ' exactly on DctTo's value is exported.
                                    If ((FSAsset.PurchaseDate >= DctFrom.DateValue) AndAlso (FSAsset.PurchaseDate <= DctTo.DateValue)) Then

                                        If TypeOf FSAsset Is FinancialStandard Then

                                            Dim objPurchase As TransactionImportExport = Nothing
                                            ' Assets of type Cash are excluded in every branch, so
                                            ' they never appear as trades.
                                            If Not (TypeOf FSAsset Is Cash) Then
                                                ' The ElseIf chain picks one tag per asset: BUY for
                                                ' NewPurchase, DVR for DividendReinvestment and DSR
                                                ' for DistributionReinvestment. If that kind's box
                                                ' is unticked, or the PurchaseType is anything else,
                                                ' nothing is added. All three pass TotalPurchaseCost
                                                ' as the trade value and BrokerageFee as brokerage.
                                                If ((FSAsset.PurchaseType = FinancialStandardPurchaseType.NewPurchase) _
                                               AndAlso ChkPurchases.Checked) Then
                                                    objPurchase = New TransactionImportExport(FSAsset.Code, _
                                                            FSAsset.TotalPurchaseCost, _
                                                            FSAsset.NumberOfUnitsPurchased, _
                                                            FSAsset.CostPerUnit, _
                                                            FSAsset.BrokerageFee, _
                                                            FSAsset.PurchaseDate, _
                                                            "BUY")
                                                    aPurchases.Add(objPurchase)

                                                ElseIf ((FSAsset.PurchaseType = FinancialStandardPurchaseType.DividendReinvestment) _
                                                   AndAlso ChkDividendReinvestments.Checked) Then
                                                    objPurchase = New TransactionImportExport(FSAsset.Code, _
                                                              FSAsset.TotalPurchaseCost, _
                                                              FSAsset.NumberOfUnitsPurchased, _
                                                              FSAsset.CostPerUnit, _
                                                              FSAsset.BrokerageFee, _
                                                              FSAsset.PurchaseDate, _
                                                              "DVR")
                                                    aPurchases.Add(objPurchase)

                                                ElseIf ((FSAsset.PurchaseType = FinancialStandardPurchaseType.DistributionReinvestment) _
                                                  AndAlso ChkDistributionReinvestments.Checked) Then
                                                    objPurchase = New TransactionImportExport(FSAsset.Code, _
                                                              FSAsset.TotalPurchaseCost, _
                                                              FSAsset.NumberOfUnitsPurchased, _
                                                              FSAsset.CostPerUnit, _
                                                              FSAsset.BrokerageFee, _
                                                              FSAsset.PurchaseDate, _
                                                              "DSR")
                                                    aPurchases.Add(objPurchase)
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            Else
                                ' Class chosen with "All Assets": the same date, type and
                                ' check-box rules apply as above, and every code in the class is
                                ' accepted.
                                If ((FSAsset.PurchaseDate >= DctFrom.DateValue) AndAlso (FSAsset.PurchaseDate <= DctTo.DateValue)) Then

                                    If TypeOf FSAsset Is FinancialStandard Then

                                        Dim objPurchase As TransactionImportExport = Nothing
                                        If Not (TypeOf FSAsset Is Cash) Then
                                            If ((FSAsset.PurchaseType = FinancialStandardPurchaseType.NewPurchase) _
                                           AndAlso ChkPurchases.Checked) Then
                                                objPurchase = New TransactionImportExport(FSAsset.Code, _
                                                        FSAsset.TotalPurchaseCost, _
                                                        FSAsset.NumberOfUnitsPurchased, _
                                                        FSAsset.CostPerUnit, _
                                                        FSAsset.BrokerageFee, _
                                                        FSAsset.PurchaseDate, _
                                                        "BUY")
                                                aPurchases.Add(objPurchase)

                                            ElseIf ((FSAsset.PurchaseType = FinancialStandardPurchaseType.DividendReinvestment) _
                                               AndAlso ChkDividendReinvestments.Checked) Then
                                                objPurchase = New TransactionImportExport(FSAsset.Code, _
                                                          FSAsset.TotalPurchaseCost, _
                                                          FSAsset.NumberOfUnitsPurchased, _
                                                          FSAsset.CostPerUnit, _
                                                          FSAsset.BrokerageFee, _
                                                          FSAsset.PurchaseDate, _
                                                          "DVR")
                                                aPurchases.Add(objPurchase)

                                            ElseIf ((FSAsset.PurchaseType = FinancialStandardPurchaseType.DistributionReinvestment) _
                                              AndAlso ChkDistributionReinvestments.Checked) Then
                                                objPurchase = New TransactionImportExport(FSAsset.Code, _
                                                          FSAsset.TotalPurchaseCost, _
                                                          FSAsset.NumberOfUnitsPurchased, _
                                                          FSAsset.CostPerUnit, _
                                                          FSAsset.BrokerageFee, _
                                                          FSAsset.PurchaseDate, _
                                                          "DSR")
                                                aPurchases.Add(objPurchase)
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    Else
                        ' No class filter: every FinancialStandard asset in the entity is
                        ' considered whatever its class, and CmbAssets is not read because it is
                        ' cleared and disabled in this state.
                        If ((FSAsset.PurchaseDate >= DctFrom.DateValue) AndAlso (FSAsset.PurchaseDate <= DctTo.DateValue)) Then

                            If TypeOf FSAsset Is FinancialStandard Then

                                Dim objPurchase As TransactionImportExport = Nothing
                                If Not (TypeOf FSAsset Is Cash) Then
                                    If ((FSAsset.PurchaseType = FinancialStandardPurchaseType.NewPurchase) _
                                     AndAlso ChkPurchases.Checked) Then
                                        objPurchase = New TransactionImportExport(FSAsset.Code, _
                                                            FSAsset.TotalPurchaseCost, _
                                                            FSAsset.NumberOfUnitsPurchased, _
                                                            FSAsset.CostPerUnit, _
                                                            FSAsset.BrokerageFee, _
                                                            FSAsset.PurchaseDate, _
                                                            "BUY")
                                        aPurchases.Add(objPurchase)

                                    ElseIf ((FSAsset.PurchaseType = FinancialStandardPurchaseType.DividendReinvestment) _
                                       AndAlso ChkDividendReinvestments.Checked) Then
                                        objPurchase = New TransactionImportExport(FSAsset.Code, _
                                                  FSAsset.TotalPurchaseCost, _
                                                  FSAsset.NumberOfUnitsPurchased, _
                                                  FSAsset.CostPerUnit, _
                                                  FSAsset.BrokerageFee, _
                                                  FSAsset.PurchaseDate, _
                                                  "DVR")
                                        aPurchases.Add(objPurchase)

                                    ElseIf ((FSAsset.PurchaseType = FinancialStandardPurchaseType.DistributionReinvestment) _
                                      AndAlso ChkDistributionReinvestments.Checked) Then
                                        objPurchase = New TransactionImportExport(FSAsset.Code, _
                                                  FSAsset.TotalPurchaseCost, _
                                                  FSAsset.NumberOfUnitsPurchased, _
                                                  FSAsset.CostPerUnit, _
                                                  FSAsset.BrokerageFee, _
                                                  FSAsset.PurchaseDate, _
                                                  "DSR")
                                        aPurchases.Add(objPurchase)
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            Next
        End If
        Return aPurchases
    End Function

    ''' <summary>
    ''' Builds SELL rows from the entity's sale records dated within the inclusive range, keeping
    ''' only sales whose asset class has type StandardFinancial, with the same class and code
    ''' filters as the purchase builder. The trade value is net of sale costs, and the same
    ''' CostOfSaleExTax is also written as the brokerage column.
    ''' </summary>
    Private Function GetAssetSaleTransactions() As ArrayList
        Dim aTransSales As New ArrayList
        ' Only the Sales box controls this list; if it is unticked the result is empty.
        If ChkSales.Checked Then
            For Each objSaleRecord As SaleRecord In GlobalValues.CurrentEntity.SaleRecordCollection.Items
                If ((objSaleRecord.SaleDate >= DctFrom.DateValue) _
                AndAlso (objSaleRecord.SaleDate <= DctTo.DateValue)) Then

                    ' The class is looked up from the record's AssetClassNumber so that its type
                    ' can be tested and its Number compared with the selected class.
                    Dim SaleAssetClass As AssetClass = _
                        GlobalValues.CurrentEntity.AssetClassCollection.GetByTypeNumber(objSaleRecord.AssetClassNumber)

                    If TypeOf CmbAssetClass.SelectedItem Is AssetClass Then
                        If SaleAssetClass.Number.Equals(DirectCast(CmbAssetClass.SelectedItem, AssetClass).Number) Then

                            If Not CmbAssets.SelectedItem.ToString.Equals("All Assets") Then

                                If objSaleRecord.AssetCode.ToUpper.Equals(CmbAssets.SelectedItem.ToString.ToUpper) Then
                                    ' Sales in classes that are not StandardFinancial are never
                                    ' exported, whichever filter is chosen.
                                    If SaleAssetClass.AssetClassType = AssetClassType.StandardFinancial Then

                                        Dim decTotalSalePrice As Decimal = 0.0
                                        ' Worked example: 100 units sold at 2.50 with 20.00 in
                                        ' costs gives 250.00 − 20.00 = 230.00 as the exported
                                        ' trade value.
                                        decTotalSalePrice = (objSaleRecord.SalePricePerUnit _
                                                            * objSaleRecord.TotalNumberOfUnitsSold) _
                                                            - (objSaleRecord.CostOfSaleExTax)

                                        Dim objSale As TransactionImportExport = Nothing

                                        objSale = New TransactionImportExport(objSaleRecord.AssetCode, _
                                                                  decTotalSalePrice, _
                                                                  objSaleRecord.TotalNumberOfUnitsSold, _
                                                                  objSaleRecord.SalePricePerUnit, _
                                                                  objSaleRecord.CostOfSaleExTax, _
                                                                  objSaleRecord.SaleDate, _
                                                                  "SELL")

                                        aTransSales.Add(objSale)
                                    End If
                                End If
                            Else
                                ' Class chosen with "All Assets": any asset code in that class
                                ' passes.
                                If SaleAssetClass.AssetClassType = AssetClassType.StandardFinancial Then

                                    Dim decTotalSalePrice As Decimal = 0.0
                                    decTotalSalePrice = (objSaleRecord.SalePricePerUnit _
                                                        * objSaleRecord.TotalNumberOfUnitsSold) _
                                                        - (objSaleRecord.CostOfSaleExTax)

                                    Dim objSale As TransactionImportExport = Nothing

                                    objSale = New TransactionImportExport(objSaleRecord.AssetCode, _
                                                              decTotalSalePrice, _
                                                              objSaleRecord.TotalNumberOfUnitsSold, _
                                                              objSaleRecord.SalePricePerUnit, _
                                                              objSaleRecord.CostOfSaleExTax, _
                                                              objSaleRecord.SaleDate, _
                                                              "SELL")

                                    aTransSales.Add(objSale)
                                End If
                            End If
                        End If
                    Else
                        ' No class filter: any in-range sale from a StandardFinancial class is
                        ' exported, including classes the combo leaves out because they are marked
                        ' Undefined.
                        If SaleAssetClass.AssetClassType = AssetClassType.StandardFinancial Then

                            Dim decTotalSalePrice As Decimal = 0.0
                            decTotalSalePrice = (objSaleRecord.SalePricePerUnit _
                                                * objSaleRecord.TotalNumberOfUnitsSold) _
                                                - (objSaleRecord.CostOfSaleExTax)

                            Dim objSale As TransactionImportExport = Nothing

                            objSale = New TransactionImportExport(objSaleRecord.AssetCode, _
                                                      decTotalSalePrice, _
                                                      objSaleRecord.TotalNumberOfUnitsSold, _
                                                      objSaleRecord.SalePricePerUnit, _
                                                      objSaleRecord.CostOfSaleExTax, _
                                                      objSaleRecord.SaleDate, _
                                                      "SELL")

                            aTransSales.Add(objSale)
                        End If
                    End If
                End If
            Next
        End If

        Return aTransSales
    End Function

    ''' <summary>
    ''' Builds DV and DS rows from dividends and distributions in the inclusive range, with the same
    ''' class and code filters as the other builders. Dividends flagged IsReinvestment are skipped
    ''' here. Reinvestment purchases are produced as DVR or DSR rows by GetAssetPurchaseTransactions
    ''' instead.
    ''' </summary>
    Private Function GetDivDistTransactions() As ArrayList
        Dim aTransDivsDists As New ArrayList
        ' Either box turns on the scan; which rows survive is decided for each dividend further
        ' down.
        If ChkDividends.Checked Or ChkDistributions.Checked Then
            For Each objDividend As Dividend In GlobalValues.CurrentEntity.DividendCollection.Items
                If ((objDividend.Date >= DctFrom.DateValue) _
                        AndAlso (objDividend.Date <= DctTo.DateValue)) Then

                    ' Dividends carry their own AssetClassNumber and AssetCode, so no class lookup
                    ' is needed here, unlike with sales.
                    If TypeOf CmbAssetClass.SelectedItem Is AssetClass Then
                        If objDividend.AssetClassNumber.Equals( _
                            DirectCast(CmbAssetClass.SelectedItem, AssetClass).Number) Then
                            If Not CmbAssets.SelectedItem.ToString.Equals("All Assets") Then

                                If objDividend.AssetCode.ToUpper.Equals(CmbAssets.SelectedItem.ToString.ToUpper) Then
                                    ' Dividends flagged IsReinvestment produce no row in any of
                                    ' the three branches.
                                    If Not (objDividend.IsReinvestment) Then
                                        Dim decNoOfUnits As Decimal = 0.0
                                        ' Units are summed over every asset ID the dividend
                                        ' covers, each counted as the holding on the dividend
                                        ' date. Each ID is cast to FinancialStandard, so the
                                        ' dividend's assets are expected to be of that kind.
                                        For Each id As String In objDividend.AssetIDs
                                            Dim FSAsset As FinancialStandard = CType(GlobalValues.CurrentEntity.AssetCollection.GetObjectById(id), FinancialStandard)

                                            decNoOfUnits += FSAsset.NumberOfUnitsOwned(objDividend.Date)
                                        Next

                                        ' The per-unit amount is TotalComponents divided by the
                                        ' summed units. It stays zero when no units were held,
                                        ' which avoids dividing by zero. Example: 150.00 over
                                        ' holdings of 300 and 200 units gives 150 / 500 = 0.30.
                                        Dim decDivDistPPU As Decimal = Decimal.Zero
                                        If decNoOfUnits <> 0 Then
                                            decDivDistPPU = objDividend.TotalComponents / decNoOfUnits
                                        End If

                                        Dim objTransDivDist As TransactionImportExport = Nothing

                                        ' The trade value is the whole TotalComponents and
                                        ' brokerage is always zero. The row is DV or DS according
                                        ' to DividendDistributionType, and it stays Nothing if
                                        ' that kind's box is unticked or the type is neither.
                                        If objDividend.DividendDistributionType = DividendDistributionType.Dividend AndAlso ChkDividends.Checked Then

                                            objTransDivDist = New TransactionImportExport(objDividend.AssetCode, _
                                                                  objDividend.TotalComponents, _
                                                                  decNoOfUnits, _
                                                                  decDivDistPPU, _
                                                                  Decimal.Zero, _
                                                                  objDividend.Date, _
                                                                  "DV")

                                        ElseIf objDividend.DividendDistributionType = DividendDistributionType.Distribution AndAlso ChkDistributions.Checked Then
                                            objTransDivDist = New TransactionImportExport(objDividend.AssetCode, _
                                                                  objDividend.TotalComponents, _
                                                                  decNoOfUnits, _
                                                                  decDivDistPPU, _
                                                                  Decimal.Zero, _
                                                                  objDividend.Date, _
                                                                  "DS")
                                        End If
                                        ' Adds the row only when one of the two tags applied.
                                        If objTransDivDist IsNot Nothing Then aTransDivsDists.Add(objTransDivDist)

                                    End If
                                End If
                            Else
                                If Not (objDividend.IsReinvestment) Then
                                    Dim decNoOfUnits As Decimal = 0.0
                                    For Each id As String In objDividend.AssetIDs
                                        Dim FSAsset As FinancialStandard = CType(GlobalValues.CurrentEntity.AssetCollection.GetObjectById(id), FinancialStandard)

                                        decNoOfUnits += FSAsset.NumberOfUnitsOwned(objDividend.Date)
                                    Next

                                    Dim decDivDistPPU As Decimal = Decimal.Zero
                                    If decNoOfUnits <> 0 Then
                                        decDivDistPPU = objDividend.TotalComponents / decNoOfUnits
                                    End If

                                    Dim objTransDivDist As TransactionImportExport = Nothing

                                    If objDividend.DividendDistributionType = DividendDistributionType.Dividend AndAlso ChkDividends.Checked Then

                                        objTransDivDist = New TransactionImportExport(objDividend.AssetCode, _
                                                              objDividend.TotalComponents, _
                                                              decNoOfUnits, _
                                                              decDivDistPPU, _
                                                              Decimal.Zero, _
                                                              objDividend.Date, _
                                                              "DV")

                                    ElseIf objDividend.DividendDistributionType = DividendDistributionType.Distribution AndAlso ChkDistributions.Checked Then
                                        objTransDivDist = New TransactionImportExport(objDividend.AssetCode, _
                                                              objDividend.TotalComponents, _
                                                              decNoOfUnits, _
                                                              decDivDistPPU, _
                                                              Decimal.Zero, _
                                                              objDividend.Date, _
                                                              "DS")
                                    End If
                                    If objTransDivDist IsNot Nothing Then aTransDivsDists.Add(objTransDivDist)

                                End If
                            End If
                        End If
                    Else
                        ' No class filter: every non-reinvestment dividend in range is considered,
                        ' whatever its asset class.
                        If Not (objDividend.IsReinvestment) Then
                            Dim decNoOfUnits As Decimal = 0.0
                            For Each id As String In objDividend.AssetIDs
                                Dim FSAsset As FinancialStandard = CType(GlobalValues.CurrentEntity.AssetCollection.GetObjectById(id), FinancialStandard)

                                decNoOfUnits += FSAsset.NumberOfUnitsOwned(objDividend.Date)
                            Next

                            Dim decDivDistPPU As Decimal = Decimal.Zero
                            If decNoOfUnits <> 0 Then
                                decDivDistPPU = objDividend.TotalComponents / decNoOfUnits
                            End If

                            Dim objTransDivDist As TransactionImportExport = Nothing

                            If objDividend.DividendDistributionType = DividendDistributionType.Dividend AndAlso ChkDividends.Checked Then

                                objTransDivDist = New TransactionImportExport(objDividend.AssetCode, _
                                                      objDividend.TotalComponents, _
                                                      decNoOfUnits, _
                                                      decDivDistPPU, _
                                                      Decimal.Zero, _
                                                      objDividend.Date, _
                                                      "DV")

                            ElseIf objDividend.DividendDistributionType = DividendDistributionType.Distribution AndAlso ChkDistributions.Checked Then
                                objTransDivDist = New TransactionImportExport(objDividend.AssetCode, _
                                                      objDividend.TotalComponents, _
                                                      decNoOfUnits, _
                                                      decDivDistPPU, _
                                                      Decimal.Zero, _
                                                      objDividend.Date, _
                                                      "DS")
                            End If
                            If objTransDivDist IsNot Nothing Then aTransDivsDists.Add(objTransDivDist)

                        End If
                    End If
                End If
            Next
        End If

        Return aTransDivsDists
    End Function

    ''' <summary>
    ''' Checks the inputs in order and stops at the first problem, showing one error box and
    ''' focusing the control at fault. Both dates must be set, with Date.MinValue taken as empty; To
    ''' must not come before From; and the output path must not be blank. Equal From and To dates
    ''' pass.
    ''' </summary>
    Private Function ValidateDate() As Boolean
        If DctFrom.DateValue = Date.MinValue Then
            MessageBox.Show("Please enter a valid date to export transactions.", "Error: Invalid Date", MessageBoxButtons.OK, MessageBoxIcon.Error)
            DctFrom.Focus()
            Return False
        ElseIf DctTo.DateValue = Date.MinValue Then
            MessageBox.Show("Please enter a valid date to export transactions.", "Error: Invalid Date", MessageBoxButtons.OK, MessageBoxIcon.Error)
            DctTo.Focus()
            Return False
        ElseIf DctTo.DateValue < DctFrom.DateValue Then
            MessageBox.Show("Export end date can not be less than start date." & vbCrLf & _
                            "Please enter a valid date to export", "Error: Invalid Date", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)

            DctTo.Focus()
            Return False
        ElseIf TxtFile.Text.Trim.Length = 0 Then
            MessageBox.Show("Please select the file location for the export.", "File Location Not Selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TxtFile.Focus()
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Runs the export: validate, gather the three transaction lists, merge and sort them, build
    ''' the CSV text in memory, then write it to the path in TxtFile.Text in one go. The wait cursor
    ''' is reset on success, on failure and again in Finally.
    ''' </summary>
    Private Sub ExportToFile()
        If Not (ValidateDate()) Then
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        Dim aTransactions As New ArrayList

        ' Purchases are appended first, then sales, then dividends; the final row order comes from
        ' the comparer sort, not from this append order.
        Dim aPurchases As ArrayList = GetAssetPurchaseTransactions()

        If aPurchases.Count > 0 Then
            aTransactions.AddRange(aPurchases.ToArray)
        End If

        ' ToArray copied the items into aTransactions, so clearing the builder's own list
        ' afterwards leaves the merged list intact.
        aPurchases.Clear()

        Dim aSales As ArrayList = GetAssetSaleTransactions()
        If aSales.Count > 0 Then
            aTransactions.AddRange(aSales.ToArray)
        End If

        aSales.Clear()

        Dim aDivDist As ArrayList = GetDivDistTransactions()
        If aDivDist.Count > 0 Then
            aTransactions.AddRange(aDivDist.ToArray)
        End If

        ' Row order is whatever TransactionImportExportComparer defines; if nothing matched, the
        ' file holds only the header line.
        aTransactions.Sort(New TransactionImportExportComparer)

        Dim objStringBuilder As New System.Text.StringBuilder
        ' The header columns map in order to Type, Code, TotalValue, Quantity, Price, Brokerage
        ' and TransactionDate, as written in the loop below.
        objStringBuilder.AppendLine("Type, Code, Trade Value, Trade Qty, Trade Price, " & _
                                    "Brokerage, Transaction Time")

        For Each objTrans As TransactionImportExport In aTransactions
            ' Type is compared with EnuTransType members below, so ToString writes the member
            ' name, such as BUY or DV.
            objStringBuilder.Append(objTrans.Type.ToString & ",")
            objStringBuilder.Append(objTrans.Code & ",")
            ' BUY trade values get a leading minus inside the quotes, so purchase costs and other
            ' values carry opposite signs; every other type's value is written positive.
            If objTrans.Type = EnuTransType.BUY Then
                objStringBuilder.Append("""-" & Utilities.FormatAsLocalCurrency(objTrans.TotalValue, 2) & """,")
            Else
                objStringBuilder.Append("""" & Utilities.FormatAsLocalCurrency(objTrans.TotalValue, 2) & """,")
            End If

            ' SELL quantities are written negative and unquoted, so units sold carry the opposite
            ' sign to units bought. Quantity uses its default ToString, not currency formatting.
            If objTrans.Type = EnuTransType.SELL Then
                objStringBuilder.Append("-" & objTrans.Quantity.ToString & ",")
            Else
                objStringBuilder.Append(objTrans.Quantity.ToString & ",")
            End If

            ' Money columns are formatted to two places and wrapped in double quotes, keeping any
            ' comma the local currency format produces inside one CSV field.
            objStringBuilder.Append("""" & Utilities.FormatAsLocalCurrency(objTrans.Price, 2) & """,")
            objStringBuilder.Append("""" & Utilities.FormatAsLocalCurrency(objTrans.Brokerage, 2) & """,")
            ' The date uses the current culture's short date format in quotes, and AppendLine ends
            ' the row.
            objStringBuilder.AppendLine("""" & objTrans.TransactionDate.ToShortDateString & """")

        Next

        Dim objStreamWriter As System.IO.StreamWriter = Nothing
        Try
            ' This StreamWriter constructor creates the file, or overwrites an existing one at
            ' that path. A bad path or denied access raises an exception that is caught below.
            objStreamWriter = New System.IO.StreamWriter(TxtFile.Text)
            objStreamWriter.Write(objStringBuilder.ToString)

            Me.Cursor = Cursors.Default

            MessageBox.Show("Data has been successfully exported to: " & vbCrLf & TxtFile.Text, _
                                                "Export Completed", MessageBoxButtons.OK, _
                                                MessageBoxIcon.Information)
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            ' The exception message is shown as is and the method returns normally; nothing is
            ' rethrown.
            MessageBox.Show(ex.Message, "Export Failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Me.Cursor = Cursors.Default
            ' The writer is still Nothing if its constructor threw, so only a writer that was
            ' opened gets flushed and closed.
            If objStreamWriter IsNot Nothing Then
                objStreamWriter.Flush()
                objStreamWriter.Close()
                objStreamWriter.Dispose()
            End If
        End Try
    End Sub

    Private Sub BtnBrowse_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) Handles BtnBrowse.Click
        If FlbDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The dialog picks only a folder; the file name is built from today's long date, as
            ' SelectedPath\Export Transaction - <long date>.csv, so a second export on the same
            ' day targets the same file.
            TxtFile.Text = FlbDialog.SelectedPath & "\Export Transaction - " & Today.ToLongDateString & ".csv"
        End If
    End Sub

    ''' <summary>
    ''' The leading string entry stands for no class filter; after it, only StandardFinancial
    ''' classes not marked Undefined are listed.
    ''' </summary>
    Private Sub LoadAssetClasses()
        CmbAssetClass.Items.Clear()
        CmbAssetClass.Items.Add("All Financial Assets")
        For Each objAssetClass As AssetClass In GlobalValues.CurrentEntity.AssetClassCollection.Items
            If ((objAssetClass.AssetClassType = AssetClassType.StandardFinancial) _
                And Not (objAssetClass.Undefined)) Then

                CmbAssetClass.Items.Add(objAssetClass)
            End If
        Next
        ' After Clear the index is −1, so setting it to 0 raises SelectedIndexChanged. That calls
        ' LoadAssetCodes with the string entry, which leaves CmbAssets cleared and disabled on
        ' load.
        CmbAssetClass.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Fills CmbAssets for a chosen AssetClass, or empties and disables it when the string entry is
    ''' chosen. Codes come from FinancialBase.Code or PhysicalAsset.ShortName. Blanks are dropped
    ''' and duplicates are removed by exact, case-sensitive comparison. The rest are sorted and
    ''' listed after "All Assets".
    ''' </summary>
    Private Sub LoadAssetCodes(ByVal ArgSelectedObject As Object)
        If TypeOf ArgSelectedObject Is AssetClass Then

            CmbAssets.Enabled = True
            CmbAssets.Items.Clear()
            CmbAssets.Items.Add("All Assets")
            Dim aCodes As New ArrayList
            For Each objAsset As Asset In GlobalValues.CurrentEntity.AssetCollection.Items
                If objAsset.AssetClassNumber.Equals(DirectCast(ArgSelectedObject, AssetClass).Number) Then
                    Dim Code As String = ""
                    ' Assets of neither kind keep an empty code and are dropped by the length
                    ' check below.
                    If TypeOf objAsset Is FinancialBase Then
                        Code = CType(objAsset, FinancialBase).Code
                    ElseIf TypeOf objAsset Is PhysicalAsset Then
                        Code = CType(objAsset, PhysicalAsset).ShortName
                    End If

                    ' Contains compares strings exactly, so "ABC" and "abc" would both be listed,
                    ' although the filters match them the same way.
                    If (Code.Trim.Length > 0) AndAlso Not (aCodes.Contains(Code)) Then
                        aCodes.Add(Code)
                    End If
                End If
            Next
            If (aCodes.Count > 0) Then
                ' ArrayList.Sort orders the codes with the default string comparison.
                aCodes.Sort()
                CmbAssets.Items.AddRange(aCodes.ToArray)
            End If
            ' Index 0 is "All Assets", so each change of class resets the code filter.
            CmbAssets.SelectedIndex = 0
        Else
            ' With no class selected the builders never read CmbAssets, so clearing and disabling
            ' it is enough.
            CmbAssets.Items.Clear()
            CmbAssets.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Defaults the range to the entity's current period; the user may change it before exporting.
    ''' </summary>
    Private Sub LoadDateRanges()
        DctFrom.DateValue = GlobalValues.CurrentEntity.StartOfPeriod
        DctTo.DateValue = GlobalValues.CurrentEntity.EndOfPeriod
    End Sub

    ''' <summary>
    ''' Help is attached first. The classes are loaded next, which also sets up CmbAssets through
    ''' the selection event. Then the dates get their defaults.
    ''' </summary>
    Private Sub FrmExportTransactions_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Utilities.CascadeHelp(Me, "ExportingData.htm")
        LoadAssetClasses()
        LoadDateRanges()
    End Sub

    Private Sub CmbAssetClass_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbAssetClass.SelectedIndexChanged
        ' Keeps the code list in step with the chosen class.
        LoadAssetCodes(CmbAssetClass.SelectedItem)
    End Sub

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        ' Closes the form without exporting.
        Me.Close()
    End Sub
End Class
