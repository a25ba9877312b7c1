' Holds the stored results of a mark-to-market run. A record carries a date range, total start,
' end and change values, a reversal flag, and two lists of lines. MarkToMarketInvestorLine holds
' one investor's share as a percentage and an amount, and has no base class or prefix of its own.
' No code here computes the totals or checks that the change equals end minus start or that the
' percentages add up; callers set every value.
#Region "Mark to Market Classes"

#Region "Mark to Market Investor Parts"
<Serializable()> Public Class MarkToMarketInvestorLine

#Region "Local Variables"

    Private objInvestor As BusinessCard
    Private decPercentage As Decimal
    Private decAmount As Decimal

#End Region

#Region "Properties"

    Public Property Investor() As BusinessCard
        Get
            Return Me.objInvestor
        End Get
        Set(ByVal Value As BusinessCard)
            Me.objInvestor = Value
        End Set
    End Property

    Public Property PercentageAllocated() As Decimal
        Get
            Return Me.decPercentage
        End Get
        Set(ByVal Value As Decimal)
            Me.decPercentage = Value
        End Set
    End Property


    ''' <summary>
    ''' Stored separately from PercentageAllocated; it is not derived from the percentage here.
    ''' </summary>
    Public Property Amount() As Decimal
        Get
            Return Me.decAmount
        End Get
        Set(ByVal Value As Decimal)
            Me.decAmount = Value
        End Set
    End Property

#End Region


#Region "Transaction Managment"

    Private objTransactionLock As New Object

#End Region

End Class
#End Region

#Region "Mark to Market Part"
<Serializable()> Public Class MarkToMarketRecord : Inherits ManageInvestObjectBase

#Region "Local Variables"

    Private strTransactionID As String
    Private dteStartDate As Date
    Private dteEndDate As Date
    Private decTotalSummaryStart As Decimal
    Private decTotalSummaryEnd As Decimal
    Private decTotalSummaryChange As Decimal
    Private blnReversed As Boolean
    Private colAssetLines As ArrayList
    Private colInvestors As ArrayList

#End Region

#Region "Properties"

    Public Property TransactionID() As String
        Get
            Return strTransactionID
        End Get
        Set(ByVal Value As String)
            strTransactionID = Value
        End Set
    End Property

    Public Property StartDate() As Date
        Get
            Return dteStartDate
        End Get
        Set(ByVal Value As Date)
            dteStartDate = Value
        End Set
    End Property

    Public Property EndDate() As Date
        Get
            Return dteEndDate
        End Get
        Set(ByVal Value As Date)
            dteEndDate = Value
        End Set
    End Property

    Public Property TotalSummaryStartValue() As Decimal
        Get
            Return decTotalSummaryStart
        End Get
        Set(ByVal Value As Decimal)
            decTotalSummaryStart = Value
        End Set
    End Property

    Public Property TotalSummaryEndValue() As Decimal
        Get
            Return decTotalSummaryEnd
        End Get
        Set(ByVal Value As Decimal)
            decTotalSummaryEnd = Value
        End Set
    End Property

    Public Property TotalSummaryChangeValue() As Decimal
        Get
            Return decTotalSummaryChange
        End Get
        Set(ByVal Value As Decimal)
            decTotalSummaryChange = Value
        End Set
    End Property

    ''' <summary>
    ''' Only a stored flag. Setting it does not change the totals or the lines.
    ''' </summary>
    Public Property IsReversed() As Boolean
        Get
            Return blnReversed
        End Get
        Set(ByVal Value As Boolean)
            blnReversed = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns the live list, so callers add and remove investor lines on it directly. The untyped
    ''' ArrayList accepts any object.
    ''' </summary>
    Public Property InvestorLines() As ArrayList
        Get
            Return colInvestors

        End Get
        Set(ByVal Value As ArrayList)
            colInvestors = Value
        End Set
    End Property

    ''' <summary>
    ''' The same kind of live, untyped list as InvestorLines. No asset line type is fixed in this
    ''' file.
    ''' </summary>
    Public Property AssetLines() As ArrayList
        Get
            Return colAssetLines
        End Get
        Set(ByVal Value As ArrayList)
            colAssetLines = Value
        End Set
    End Property
#End Region


    ''' <summary>
    ''' Both lists start empty rather than Nothing, so callers can add lines straight after
    ''' construction. Assigning Nothing through the properties would undo that.
    ''' </summary>
    Sub New()
        MyBase.New("MTM")
        Me.AssetLines = New ArrayList
        Me.InvestorLines = New ArrayList
    End Sub

#Region "Transaction Managment"

    Private objTransactionLock As New Object

#End Region
End Class
#End Region

#End Region
