Public Class SellPhysicalLine
    'This class is used in Sell Physical Asset Form
    'If sale price allocation is changed, then update total sale price

    Private objReferenceForm As FrmSellPhysicalStandard

    ''' <summary>
    ''' The link click handler reads this without a Nothing check, so it must be set first.
    ''' </summary>
    Public Property OwnerForm() As FrmSellPhysicalStandard
        Get
            OwnerForm = objReferenceForm
        End Get
        Set(ByVal value As FrmSellPhysicalStandard)
            objReferenceForm = value
        End Set
    End Property

    Private Sub LinkLabel1_LinkClicked( _
    ByVal sender As System.Object, _
    ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) _
    Handles LinkLabel1.LinkClicked
        'Clicking the distribution label distributes the sale allocation 
        'to the preset percentages directly by amount to make it quicker to
        'allocate directly - i.e. a cost, WDV, accumulated dep of $100
        'if set to 75% would give a sale allocation price of $75

        Dim curSaleAmount As Decimal = Me.curSaleAllocation.DecimalValue
        'Loop around all controls
        For Each myControl As Control In OwnerForm.pnlAssetDetails.Controls
            If TypeOf myControl Is DepreciationItemLine Then
                Dim dilLine As DepreciationItemLine = CType(myControl, DepreciationItemLine)
                If dilLine.OwnerControl.Equals(Me) Then
                    For Each dItem As DepreciationItem In OwnerForm.Asset.DepreciationSchedule.Items
                        If dItem.Name.Equals(dilLine.lblDepreciationName.Text) Then

                            Dim curAllocationPercentage As Decimal = dItem.PercentageOfTotalAssetsWrittenDownValue
                            dilLine.curSaleAllocation.DecimalValue = curAllocationPercentage * curSaleAmount
                        End If
                    Next
                End If
            End If
        Next

        'Update the totals and the windows control for the sell
        OwnerForm.UpdateTotals()
    End Sub
    Private Sub lblAssetName_TextChanged( _
    ByVal sender As System.Object, _
    ByVal e As System.EventArgs) _
    Handles lblAssetName.TextChanged
        'If asset name is substantially long, then shorten it by ellipsis
        'so that window displays correctly

        Const maxCharCount As Integer = 6

        ' Text of 7 or more characters is cut to 6 plus "...", so "Machinery" shows as
        ' "Machin...". Setting Text re-enters this handler, but the 9-character result cuts to the
        ' same text.
        If Not lblAssetName.Text.Length < 7 Then
            lblAssetName.Text = lblAssetName.Text.Substring(0, maxCharCount) & "..."
        End If


    End Sub
    Public Sub curSaleAllocation_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles curSaleAllocation.TextChanged
        'If asset sale allocation has been changed, then update total price allocated
        If Not OwnerForm Is Nothing Then
            Dim curSaleAmount As Decimal = Me.curSaleAllocation.DecimalValue
            'Loop around all lines that have asset type "Physical" and therefore have a depreciation item
            For Each myControl As Control In OwnerForm.pnlAssetDetails.Controls
                If TypeOf myControl Is DepreciationItemLine Then
                    Dim dilLine As DepreciationItemLine = CType(myControl, DepreciationItemLine)
                    Dim mySaleAllocationPriceText As System.Windows.Forms.TextBox = dilLine.curSaleAllocation
                    ' Only lines owned by this row are changed.
                    If dilLine.OwnerControl.Equals(Me) Then
                        For Each dItem As DepreciationItem In OwnerForm.Asset.DepreciationSchedule.Items
                            ' Items are matched to lines by name. If two items share a name, the
                            ' later one's amount is what stays on that line.
                            If dItem.Name.Equals(dilLine.lblDepreciationName.Text) Then

                                Dim curAllocationPercentage As Decimal = dItem.PercentageOfTotalAssetsWrittenDownValue
                                ' Each item gets this row's amount times its share of written-down
                                ' value. For example, shares of 0.25 and 0.75 split $400.00 into
                                ' $100.00 and $300.00.
                                dilLine.curSaleAllocation.DecimalValue = curAllocationPercentage * curSaleAmount
                            End If
                        Next
                    End If
                End If
            Next
            ' Totals are refreshed once, after every line has its new amount.
            OwnerForm.UpdateTotals()
        End If
    End Sub
End Class
