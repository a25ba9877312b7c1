Imports System.Windows.Forms

''' <summary>
''' Has only shared members, so callers use it without creating an instance.
''' </summary>
<Serializable()> Public Class JournalCreator

    ''' <summary>
    ''' Creates entries when a new asset of physical nature is added to the journal
    ''' </summary>
    ''' <param name="ArgAsset">Physical Asset object</param>
    ''' <param name="ArgDate">Da</param>
    ''' <param name="ArgPayment"></param>
    ''' <param name="ArgTax"></param>
    ''' <param name="StrTaxCodeOnPurchase"></param>
    ''' <param name="ArgCost"></param>
    ''' <param name="StrTaxCodeOnCost"></param>
    ''' <param name="ArgTaxAmountOnCost"></param>
    ''' <param name="ArgBankAccount"></param>
    ''' <param name="ArgShowMessageBox"></param>
    ''' <remarks></remarks>
    Public Shared Sub CreateJournalPhysicalAssetAdd(ByVal ArgAsset As PhysicalAsset, ByVal ArgDate As Date, ByVal ArgPayment As Decimal, ByVal ArgTax As Decimal, ByVal StrTaxCodeOnPurchase As String, ByVal ArgCost As Decimal, ByVal StrTaxCodeOnCost As String, ByVal ArgTaxAmountOnCost As Decimal, ByVal ArgBankAccount As BankAccount, Optional ByVal ArgShowMessageBox As Boolean = True)
    End Sub

    ''' <summary>
    ''' Takes the same purchase, tax and cost values as CreateJournalPhysicalAssetAdd, without the
    ''' message box flag.
    ''' </summary>
    Public Shared Sub CreateCashPaymentPhysicalAssetAdd(ByVal ArgAsset As PhysicalAsset, ByVal ArgDate As Date, ByVal ArgPayment As Decimal, ByVal ArgTax As Decimal, ByVal StrTaxCodeOnPurchase As String, ByVal ArgCost As Decimal, ByVal StrTaxCodeOnCost As String, ByVal ArgTaxAmountOnCost As Decimal, ByVal ArgBankAccount As BankAccount)
    End Sub

    ''' <summary>
    ''' ArgShowMessageBox is optional and defaults to True.
    ''' </summary>
    Public Shared Sub CreateJournalEntriesFinancialAssetAdd(ByVal ObjArgAsset As FinancialBase, ByVal ArgBankAccount As BankAccount, Optional ByVal ArgShowMessageBox As Boolean = True)
    End Sub

    ''' <summary>
    ''' Financial counterpart of CreateCashPaymentPhysicalAssetAdd, taking only the asset and the
    ''' bank account.
    ''' </summary>
    Public Shared Sub CreateCashPaymentFinancialAssetAdd(ByVal ObjArgAsset As FinancialBase, ByVal ArgBankAccount As BankAccount)

    End Sub

End Class
