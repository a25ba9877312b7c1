Imports System.Collections
'-------------------------------------------------
' Class: FinancialAssetHelper
'
' Description : Helper class to help managing Financial objects
'
'--------------------------------------------------
<Serializable()> Public Class FinancialAssetHelper

    ' ----------------------------------------------------------------
    ' Function: FinancialAssetBlock
    '
    ' Aim: Returns the financial block for a given class & code. 
    '
    ' Date/Time: 13/08/2002, 9:19:00 AM
    '
    ' Parameters: ClassNumber Identifier, Code number, as at date
    '            and an optional comparer
    '
    ' Returns: A block of Assets with additional properties
    '          
    ' ----------------------------------------------------------------

    Public Shared Function FinancialBlock(ByVal argClassNumber As String, ByVal argCode As String, ByVal argDate As DateTime, Optional ByVal argComparer As IComparer = Nothing) As FinancialBlock
        ' Starts with an empty asset list. The raw code given here is replaced by its trimmed
        ' upper-case form a few lines down.
        Dim FinBlock As New FinancialBlock(New ArrayList, argCode, GlobalValues.CurrentEntity.AssetClassCollection.GetByTypeNumber(argClassNumber).Name, argClassNumber, argDate)
        Dim strClassName As String
        Dim decValue, decNbOfUnits As Decimal
        Dim AvgUnitPrice As Decimal
        Dim strIdCash As String
        Dim objClass As AssetClass

        ' Sets classname
        strClassName = GlobalValues.CurrentEntity.AssetClassCollection.GetByTypeNumber(argClassNumber).Name

        decValue = Decimal.Zero
        decNbOfUnits = Decimal.Zero


        ' Standardising string entered
        FinBlock.Code = argCode.Trim.ToUpper
        ' ClassNumber and AssetClassNo share one field, so this also sets AssetClassNo.
        FinBlock.ClassNumber = argClassNumber
        FinBlock.ClassName = strClassName

        ' Get Shares that were purchased before date and still owned on AsAtDate
        objClass = GlobalValues.CurrentEntity.AssetClassCollection.GetByTypeNumber(argClassNumber)

        Dim objFi As FinancialBase


        ' Scans every asset of the current entity. Codes match ignoring case and outer spaces.
        ' Class numbers are compared as decimals, so "05" matches "5", and a non-numeric class
        ' number throws InvalidCastException.
        For Each objAsset As Asset In GlobalValues.CurrentEntity.AssetCollection.Items

            ' Picking Assets out of Financial Assets and with the current code
            If TypeOf objAsset Is FinancialBase Then

                ' Only StandardFinancial and DerivativeFinancial classes add assets. For any other
                ' class type the block stays empty with zero units.
                objFi = CType(objAsset, FinancialBase)

                ' Founds Asset of the same code, same class and not sold before the date
                If objFi.Code.Trim.ToUpper.Equals(argCode.Trim.ToUpper) And CType(objFi.AssetClassNumber, Decimal) = CType(argClassNumber, Decimal) Then

                    ' Manages Financial Asset Which is a Share or a Bond
                    If objClass.AssetClassType = AssetClassType.StandardFinancial Then

                        ' Now deal with purchase date
                        If CType(objAsset, FinancialStandard).PurchaseDate <= argDate Then

                            ' Included when purchased on or before argDate. Whether it was sold
                            ' later is not checked here.
                            FinBlock.Add(objFi)

                            decNbOfUnits += CType(objAsset, FinancialStandard).NumberOfUnitsPurchased
                        End If


                        ' Manages Derivative where Records represent options or warrants holder
                        ' Maybe this can be extended to convertible notes for instance
                    ElseIf objClass.AssetClassType = AssetClassType.DerivativeFinancial Then

                        ' Now deal with Date Taken
                        If CType(objAsset, FinancialDerivative).DateTakenOrWritten <= argDate Then
                            decNbOfUnits += CType(objAsset, FinancialDerivative).NumberOfUnitsPurchased
                            FinBlock.Add(objFi)
                        End If


                    End If
                End If ' Asset ID )
            End If
        Next


        ' Sum of purchased units of every included asset, sold or not: 100 and 50 bought before
        ' argDate give 150. The block is then sorted oldest first unless argComparer is given.
        FinBlock.NumberOfUnitsPurchased = decNbOfUnits

        ' Sorts the ArrayList based on the date ranging from Oldest to most recent.
        If argComparer Is Nothing Then FinBlock.Sort(New FinancialAssetDateComparer) Else FinBlock.Sort(argComparer)

        Return FinBlock

    End Function

    ' ----------------------------------------------------------------
    Public Shared Function BlocksInClass(ByVal argClassNumber As String, ByVal argDate As DateTime, Optional ByVal argComparer As IComparer = Nothing) As ArrayList
        ' ----------------------------------------------------------------
        Dim Temp As New ArrayList
        Dim NewFinBlock As FinancialBlock
        Dim myColl As New ArrayList
        Dim strBlock As String

        ' Temp contains a list of uniques codes in a given asset class

        For Each objAsset As Asset In GlobalValues.CurrentEntity.AssetCollection.Items

            ' Count the codes in the class which are financial assets
            If (TypeOf objAsset Is FinancialBase) AndAlso objAsset.AssetClassNumber.Equals(argClassNumber) Then

                ' Codes are deduplicated by trimming and upper-casing. Here the class number must equal
                ' argClassNumber as an exact string.
                If Not Temp.Contains(CType(objAsset, FinancialBase).Code.Trim.ToUpper) Then
                    ' Add code to list if not yet in the collection!
                    Temp.Add(CType(objAsset, FinancialBase).Code.Trim.ToUpper)
                End If
            End If

        Next

        For Each strBlock In Temp

            ' Gather replaces the block's assets with those not sold at argDate, in collection
            ' order. NumberOfUnitsPurchased from FinancialBlock stays as computed.
            NewFinBlock = FinancialAssetHelper.FinancialBlock(argClassNumber, strBlock, argDate, argComparer)
            NewFinBlock.Gather(argDate)
            myColl.Add(NewFinBlock)
        Next

        ' One block per distinct code, in order of first appearance. The list is empty when the
        ' class holds no financial assets.
        Return myColl

    End Function

    ''' <summary>
    ''' x and y must be the same type. A FinancialStandard paired with a FinancialDerivative makes
    ''' the cast throw InvalidCastException.
    ''' </summary>
    Public Class FinancialAssetDateComparer
        Implements IComparer


        ' ----------------------------------------------------------------
        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
            ' ----------------------------------------------------------------

            If TypeOf x Is FinancialStandard Then
                Return CType(x, FinancialStandard).PurchaseDate.CompareTo(CType(y, FinancialStandard).PurchaseDate)
            ElseIf TypeOf x Is FinancialDerivative Then
                Return CType(x, FinancialDerivative).DateTakenOrWritten.CompareTo(CType(y, FinancialDerivative).DateTakenOrWritten)
            Else
                ' Any other types compare equal, and ArrayList.Sort is not stable, so their
                ' relative order is not kept.
                Return 0
            End If

        End Function
    End Class

End Class
