''' <summary>
''' Keeps the SaleRecord items and filters them into new ArrayLists by asset class, and optionally
''' by asset code, limited by default to sales inside the current entity period.
''' </summary>
<Serializable()> Public Class SaleRecordCollection
    Inherits ManageInvestCollectionBase

    Sub New()
        MyBase.New("SAL")
    End Sub
    ''' <summary>
    ''' Both keys are matched with ordinal, case-sensitive Equals; a record whose AssetClassNumber
    ''' is Nothing throws here.
    ''' </summary>
    Public Function GetByAssetClassAndCode(ByVal argAssetClassNumber As String, ByVal argCode As String, Optional ByVal argCurrentPeriodOnly As Boolean = True) As ArrayList
        Dim Tempcol As New ArrayList
        Dim objSale As SaleRecord

        For Each objSale In Items
            ' Both period bounds are inclusive, so a sale dated exactly on StartOfPeriod or
            ' EndOfPeriod is included; passing False skips the date test entirely.
            If argCurrentPeriodOnly = False OrElse (objSale.SaleDate <= CurrentEntity.EndOfPeriod AndAlso objSale.SaleDate >= CurrentEntity.StartOfPeriod) Then
                If objSale.AssetClassNumber.Equals(argAssetClassNumber) AndAlso objSale.AssetCode.Equals(argCode) Then
                    Tempcol.Add(objSale)
                End If
            End If
        Next
        Return Tempcol
    End Function

    Public Function GetByAssetClass(ByVal argAssetClassNumber As String, Optional ByVal argCurrentPeriodOnly As Boolean = True) As ArrayList
        Dim Tempcol As New ArrayList
        Dim objSale As SaleRecord

        For Each objSale In Items
            If argCurrentPeriodOnly = False OrElse (objSale.SaleDate <= CurrentEntity.EndOfPeriod AndAlso objSale.SaleDate >= CurrentEntity.StartOfPeriod) Then
                If objSale.AssetClassNumber.Equals(argAssetClassNumber) Then
                    Tempcol.Add(objSale)
                End If
            End If
        Next
        Return Tempcol
    End Function

End Class
