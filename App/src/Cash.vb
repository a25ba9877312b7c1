''' <summary>
''' Presents the current entity's bank accounts as a single holding that acts like a one-unit asset.
''' Its value, cost and revaluations are not stored but recomputed on each read from
''' GlobalValues.CurrentEntity, so they follow whichever entity is current at the time. Code, name,
''' short name, purchase date and per-unit cost base are fixed or derived, and their setters throw.
''' The unit-count, purchase-cost and revaluation setters accept values but discard them.
''' </summary>
<Serializable()> _
Public Class Cash
    Inherits FinancialStandard

#Region " Private Member Variables "

    'Transaction Lock object
    Private ObjTransactionLock As New Object

#End Region

#Region " Constructors "

    Public Sub New()
        MyBase.New("000", True)
        ' Assigning through the overridden property sends the table to the base setter, but the
        ' overridden getter never reads it back, so this table is not what callers of
        ' AssetAllocationTable see.
        AssetAllocationTable = New AssetAllocationTable
        AssetAllocationTable.Add(New AssetAllocationUnit("Cash", 100D))
    End Sub

#End Region

#Region " Public Properties "

    Public Overrides Property PurchaseDate() As System.DateTime
        Get
            ' The purchase date is the entity's formation date, which TotalPurchaseCost and
            ' RevaluationCollection use as their reference date.
            Return GlobalValues.CurrentEntity.DateFormed
        End Get
        Set(ByVal Value As System.DateTime)
            Throw New Exception("Purchase Date for Cash may not be changed")
        End Set
    End Property

    Default Public ReadOnly Property Value(ByVal ArgDate As Date) As Decimal
        Get
            'Purpose: Return the balance of all accounts on the given date  for the current entity.
            Dim accumulator As Decimal

            For Each account As BankAccount In GlobalValues.CurrentEntity.BankAccountCollection.Items
                ' Sums each account's default indexed value for the date. For example, accounts at
                ' 100 and 250 give 350, and an entity with no accounts gives 0 because the Decimal
                ' starts at zero.
                accumulator += account(ArgDate)
            Next
            Return accumulator
        End Get
    End Property

    Public Overrides Property AssetAllocationTable() As AssetAllocationTable
        Get
            Dim allocationTable As New AssetAllocationTable
            For Each allocationUnit As AssetAllocationUnit In GlobalValues.CurrentEntity.AssetAllocationTable.FullTable.Values

                ' Every entity allocation unit except the one named "Cash" is copied over by
                ' reference, and then a new Cash unit at 100 is added. An entity table holding
                ' Shares and Cash therefore yields Shares plus a new Cash at 100, whatever the
                ' entity's own Cash figure was.
                If Not allocationUnit.Name.Equals("Cash") Then allocationTable.Add(allocationUnit)
            Next
            allocationTable.Add(New AssetAllocationUnit("Cash", 100D))
            Return allocationTable
        End Get
        Set(ByVal Value As AssetAllocationTable)
            MyBase.AssetAllocationTable = Value
        End Set
    End Property

    Public Overrides Property ShortName() As String
        Get
            Return "Cash"
        End Get
        Set(ByVal Value As String)
            Throw New Exception("Shortname for Cash may not be changed")
        End Set
    End Property

    Public Overrides Property CostBasePerUnit() As Decimal
        Get
            ' Recomputed on each read from today's summed ledger balances via GetValueOn.
            Return GetValueOn(Today).NewValue
        End Get
        Set(ByVal Value As Decimal)
            Throw New Exception("CostBasePerUnit for Cash may not be changed")
        End Set
    End Property

    Public Overrides Property Name() As String
        Get
            Return GlobalValues.CurrentEntity.Name & " Cash"
        End Get
        Set(ByVal Value As String)
            Throw New Exception("Name for Cash may not be changed")
        End Set
    End Property

    Public Overrides Property Code() As String
        Get
            Return "CASH"
        End Get
        Set(ByVal Value As String)
            Throw New Exception("Code for Cash may not be changed")
        End Set
    End Property

#End Region

#Region " Public Methods "

    Public Overrides Function GetValueOn(ByVal ArgDate As DateTime) As Revaluation

        'Purpose: Return the balance of all cash accounts on the given date for the current entity.
        Dim accumulator As Decimal

        For Each account As BankAccount In GlobalValues.CurrentEntity.BankAccountCollection.Items
            ' Unlike the default Value property, this goes through each bank account's ledger
            ' account, found by GLAccountNumber, and adds its BalanceOn for the date.
            accumulator += GlobalValues.CurrentEntity.AccountCollection.GetAccount(account.GLAccountNumber).BalanceOn(ArgDate, True)
        Next

        Return New Revaluation(ArgDate, Me, accumulator, Nothing)

    End Function

#End Region

#Region " Public Properties "

    Public Overloads ReadOnly Property NumberOfUnitsOwned() As Decimal
        Get
            Return 1
        End Get
    End Property

    Public Overrides Property NumberOfUnitsPurchased() As Decimal
        Get
            Return 1
        End Get
        Set(ByVal Value As Decimal)

        End Set
    End Property

    Public Overrides Property NumberOfUnitsOwned(ByVal Dte As Date) As Decimal
        Get
            ' Returning 1 for every date makes the inherited Status report Current on any date.
            ' The empty setter silently drops assigned counts.
            Return 1
        End Get
        Set(ByVal Value As Decimal)

        End Set
    End Property

    Public Overrides Property RevaluationCollection() As RevaluationCollection
        Get
            ' A new collection is built on each read, holding one revaluation at the purchase date
            ' valued by Value. Anything added to the returned collection is lost on the next read.
            Dim revaluations As New RevaluationCollection(Me)

            'just return a revaluation for the purchase date
            revaluations.AddRevaluation(New Revaluation(Me.PurchaseDate, Me, Me.Value(Me.PurchaseDate), Nothing))

            Return revaluations
        End Get
        Set(ByVal Value As RevaluationCollection)

        End Set
    End Property

    Public Overrides Property TotalPurchaseCost() As Decimal
        Get
            ' Cash's purchase cost is its summed balance on the entity formation date.
            Return Value(PurchaseDate)
        End Get
        Set(ByVal Value As Decimal)

        End Set
    End Property

    Public ReadOnly Property MorningBalance(ByVal argDate As Date) As Decimal
        Get
            Dim accumulator As Decimal

            ' Same summing pattern as Value, but using each account's MorningBalance; with no
            ' accounts the result is 0.
            For Each account As BankAccount In GlobalValues.CurrentEntity.BankAccountCollection.Items
                accumulator += account.MorningBalance(argDate)
            Next
            Return accumulator
        End Get
    End Property

#End Region

End Class
