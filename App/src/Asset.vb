Option Strict On
Option Explicit On

Imports System
Imports Microsoft.VisualBasic
Imports System.Collections

''' <summary>
''' Status recognises two subtypes: FinancialBase, judged by its value, and PhysicalAsset, judged by
''' its acquisition and sale dates.
''' </summary>
<Serializable()> Public MustInherit Class Asset
    Inherits ManageInvestObjectBase

    Dim blnActivated As Boolean
    Dim strAssetClassNumber As String
    Dim colRevaliationCollection As RevaluationCollection
    Dim colAssetAllocationTable As AssetAllocationTable
    Dim strAssetShortName As String
    Dim hshAssetUserDefTable As Hashtable
    Dim hshOwnershipTable As Hashtable
    Dim colAssetPartialPayments As PartialPaymentHistory
    Dim strAssetAccountNumber As String
    Dim strAdvsiorID As String
    Dim strBrokerID As String
    Dim strFundManagerID As String
    Dim strBankAccountID As String
    Dim enuTransactionType As TransactionType
    Dim ObjTransactionLock As New Object

#Region "Public Method"
    ''' <summary>
    ''' Get the ownership percentage of the specified entity.
    ''' </summary>
    ''' <param name="ArgsManageInvestObjectBaseID">The ID of the entity.</param>
    ''' <returns>The ownership percentage.</returns>
    Public Function GetOwnershipPercentage(ByVal ArgsManageInvestObjectBaseID As String) As Decimal
        ' This is a linear scan with String.Equals, which is case-sensitive and ordinal. An ID
        ' with no entry returns 0, the same as an owner explicitly set to 0 percent.
        For Each strCurrentInvestObjectBaseID As String In Me.OwnershipTable.Keys
            If strCurrentInvestObjectBaseID.Equals(ArgsManageInvestObjectBaseID) Then
                ' CDec converts whatever the table holds. SetOwnershipPercentage writes Decimal
                ' values, but the whole table can be replaced through OwnershipTable.
                Return CDec(Me.OwnershipTable(strCurrentInvestObjectBaseID))
            End If
        Next

        Return 0D
    End Function

    ''' <summary>
    ''' Set the ownership percentage for the specified entity object.
    ''' </summary>
    ''' <param name="ArgsManageInvestObjectBaseID">The entity ID.</param>
    ''' <param name="argsOwnsershipPctg">Ownership percentage to be set.</param>
    Public Sub SetOwnershipPercentage(ByVal ArgsManageInvestObjectBaseID As String, ByVal argsOwnsershipPctg As Decimal)
        Dim blnExists As Boolean = False
        For Each strCurrentInvestObjectBaseID As String In Me.OwnershipTable.Keys
            If strCurrentInvestObjectBaseID.Equals(ArgsManageInvestObjectBaseID) Then
                Me.OwnershipTable(strCurrentInvestObjectBaseID) = argsOwnsershipPctg
                blnExists = True
                ' Exit For must follow the write directly. Assigning to an existing key changes
                ' the Hashtable's version, and advancing the key enumerator after that throws
                ' InvalidOperationException.
                Exit For
            End If
        Next

        If Not blnExists Then
            ' Reached only when no key matched. A Nothing ID makes Hashtable.Add throw
            ' ArgumentNullException. The percentage is stored as given, with no range check and no
            ' check that the owners total 100.
            Me.OwnershipTable.Add(ArgsManageInvestObjectBaseID, argsOwnsershipPctg)
        End If
    End Sub
#End Region

#Region "Public Property"
    ''' <summary>
    ''' Gets or sets partial payment history of the products who don't have to fully reimbursed at once
    ''' </summary>
    Public Property PartialPayments() As PartialPaymentHistory
        Get
            Return Me.colAssetPartialPayments
        End Get
        Set(ByVal Value As PartialPaymentHistory)
            Me.colAssetPartialPayments = Value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets Asset Account Number used for quoting the ledger.
    ''' </summary>
    Public Property AccountNumber() As String
        Get
            Return Me.strAssetAccountNumber
        End Get
        Set(ByVal Value As String)
            Me.strAssetAccountNumber = Value
        End Set
    End Property

    ''' <summary>
    ''' Gets status of the asset.
    ''' </summary>
    Public ReadOnly Property Status() As AssetStatus
        Get
            ' The sign of today's value decides the status: positive is Current, zero is Sold,
            ' negative is Short. NumberOfUnitsOwned may be evaluated up to three times. A subtype that
            ' is neither FinancialBase nor PhysicalAsset falls through and returns the zero value
            ' of AssetStatus.
            If TypeOf Me Is FinancialBase Then
                If CType(Me, FinancialBase).NumberOfUnitsOwned(Today) > 0D Then
                    Return AssetStatus.Current
                ElseIf CType(Me, FinancialBase).NumberOfUnitsOwned(Today) = 0D Then
                    Return AssetStatus.Sold
                ElseIf CType(Me, FinancialBase).NumberOfUnitsOwned(Today) < 0D Then
                    Return AssetStatus.Short
                End If
            ElseIf TypeOf Me Is PhysicalAsset Then
                Dim PAsset As PhysicalAsset = CType(Me, PhysicalAsset)
                ' Current.
                If PAsset.AcquisitionDate <= Today() Then
                    ' DateTime.MinValue means no sale date is set. A sale dated today is not after
                    ' Today, so it counts as Sold.
                    If PAsset.SaleDate = DateTime.MinValue OrElse PAsset.SaleDate > Today() Then
                        Return AssetStatus.Current
                    Else
                        Return AssetStatus.Sold
                    End If
                Else
                    ' An asset whose acquisition date is after today is reported as Sold, not
                    ' Current. Today carries no time part, so an acquisition stamped later today
                    ' also lands here.
                    Return AssetStatus.Sold
                End If
            End If
        End Get
    End Property

    ''' <summary>
    ''' Gets status of the asset as of the pass date.
    ''' </summary>
    Public ReadOnly Property Status(ByVal argDate As DateTime) As AssetStatus
        Get
            ' These are the same rules as Status, measured at argDate instead of Today. The time
            ' part of argDate takes part in every comparison.
            If TypeOf Me Is FinancialBase Then
                Dim FinAsset As FinancialBase = CType(Me, FinancialBase)
                If FinAsset.NumberOfUnitsOwned(argDate) > 0D Then
                    Return AssetStatus.Current
                ElseIf FinAsset.NumberOfUnitsOwned(argDate) = 0D Then
                    Return AssetStatus.Sold
                ElseIf FinAsset.NumberOfUnitsOwned(argDate) < 0D Then
                    Return AssetStatus.Short
                End If
            ElseIf TypeOf Me Is PhysicalAsset Then
                Dim PAsset As PhysicalAsset = CType(Me, PhysicalAsset)
                ' Current.
                If PAsset.AcquisitionDate <= argDate Then
                    If PAsset.SaleDate = DateTime.MinValue OrElse PAsset.SaleDate > argDate Then
                        Return AssetStatus.Current
                    Else
                        Return AssetStatus.Sold
                    End If
                Else
                    ' An asset not yet acquired by argDate is reported as Sold.
                    Return AssetStatus.Sold
                End If
            End If
        End Get
    End Property

    ''' <summary>
    ''' Gets shortname of the Asset (optional).
    ''' </summary>
    Overridable Property ShortName() As String
        Get
            Return Me.strAssetShortName
        End Get
        Set(ByVal Value As String)
            Me.strAssetShortName = Value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the user defined fields.
    ''' </summary>
    Property UserDefinedTable() As Hashtable
        Get
            Return Me.hshAssetUserDefTable
        End Get
        Set(ByVal Value As Hashtable)
            Me.hshAssetUserDefTable = Value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the ownership table.
    ''' </summary>
    Property OwnershipTable() As Hashtable
        Get
            Return Me.hshOwnershipTable
        End Get
        Set(ByVal Value As Hashtable)
            Me.hshOwnershipTable = Value
        End Set
    End Property

    ''' <summary>
    ''' Get or set if the asset is active.
    ''' </summary>
    Property Active() As Boolean
        Set(ByVal value As Boolean)
            Me.blnActivated = value
        End Set
        Get
            Return Me.blnActivated
        End Get
    End Property

    ''' <summary>
    ''' Gets or sets the revaluation collection of the asset.
    ''' </summary>
    Overridable Property RevaluationCollection() As RevaluationCollection
        Set(ByVal Value As RevaluationCollection)
            colRevaliationCollection = Value
        End Set
        Get
            Return colRevaliationCollection
        End Get
    End Property

    ''' <summary>
    ''' Gets or sets the valuation indicator. This defines the process of  
    ''' re-evaluation in pricing and future values.
    ''' </summary>
    ''' <remarks>1 is Open Ended, 2 is Fixed To Maturity, and 3 is for perishable (Securities).</remarks>
    Property AssetClassNumber() As String
        Set(ByVal Value As String)
            Me.strAssetClassNumber = Value
        End Set
        Get
            Return Me.strAssetClassNumber
        End Get
    End Property

    ''' <summary>
    ''' Gets or sets the allocation table of the asset.
    ''' </summary>
    Overridable Property AssetAllocationTable() As AssetAllocationTable
        Set(ByVal Value As AssetAllocationTable)
            colAssetAllocationTable = Value
        End Set
        Get
            Return Me.colAssetAllocationTable
        End Get
    End Property

    ''' <summary>
    ''' Get or set the assets transaction generated.
    ''' </summary>
    Public Property TransactionGenerated() As TransactionType
        Get
            Return Me.enuTransactionType
        End Get
        Set(ByVal Value As TransactionType)
            Me.enuTransactionType = Value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets bank account ID in Clients ledger used for custody
    ''' </summary>
    Public Property BankAccountID() As String
        Get
            Return Me.strBankAccountID
        End Get
        Set(ByVal Value As String)
            Me.strBankAccountID = Value
        End Set
    End Property

    ''' <summary>
    ''' Gets the Advisor ID
    ''' </summary>
    Public Property AdvisorID() As String
        Get
            Return Me.strAdvsiorID
        End Get
        Set(ByVal Value As String)
            Me.strAdvsiorID = Value
        End Set
    End Property

    ''' <summary>
    ''' Gets the broker ID
    ''' </summary>
    Public Property BrokerID() As String
        Get
            Return Me.strBrokerID
        End Get
        Set(ByVal Value As String)
            Me.strBrokerID = Value
        End Set
    End Property

    ''' <summary>
    ''' Gets the Fund Manager ID
    ''' </summary>
    Public Property FundManagerID() As String
        Get
            Return Me.strFundManagerID
        End Get
        Set(ByVal Value As String)
            Me.strFundManagerID = Value
        End Set
    End Property
#End Region

#Region "Constructors"
    ''' <summary>
    ''' Creates new instance of Asset.
    ''' </summary>
    Public Sub New(ByVal argAssetClassNumber As String, ByVal Active As Boolean)
        ' Every table is created here, so a new asset starts with empty collections rather than
        ' Nothing.
        MyBase.New("AST")
        ' RevaluationCollection and AssetAllocationTable are Overridable, so a subclass override
        ' runs here before the subclass constructor body has run.
        Me.RevaluationCollection = New RevaluationCollection(Me)
        Me.AssetClassNumber = argAssetClassNumber
        Me.Active = Active
        Me.AssetAllocationTable() = New AssetAllocationTable
        Me.UserDefinedTable = New Hashtable
        Me.OwnershipTable = New Hashtable
        Me.PartialPayments = New PartialPaymentHistory
    End Sub
#End Region
#Region "Public Functions"
    ''' <summary>
    ''' Adds a revaluation to the revaluation collection of the asset.
    ''' </summary>
    Public Sub AddRevaluation(ByVal Rev As Revaluation)
        Me.RevaluationCollection.AddRevaluation(Rev)
    End Sub

    ''' <summary>
    ''' Gets the revaluation of the asset on the given date.
    ''' </summary>
    Public Overridable Function GetValueOn(ByVal argDate As DateTime) As Revaluation
        Dim tmpRevLocal As Revaluation

        ' Returns whatever the collection holds for argDate, and Nothing when it holds none.
        tmpRevLocal = Me.RevaluationCollection.GetRevaluation(argDate)
        If Not tmpRevLocal Is Nothing Then
            ' Get the first one and stop.
            Return tmpRevLocal
        End If

        Return Nothing

    End Function

    ''' <summary>
    ''' Gets the string value of the asset.
    ''' </summary>
    Public Overrides Function ToString() As String
        ' The ID alone is the text form, so two assets with equal IDs print the same.
        Return Me.ID.ToString
    End Function

#End Region

End Class
