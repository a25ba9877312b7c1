' Carries one analysed amount tied to a type, an account, a transaction and a line item, along
' with display texts, a full amount, a percentage and the actual amount. The constructor sets all
' nine values at once. CompareTo gives instances a natural order, so an ArrayList of them can be
' sorted with its plain Sort.
Imports System.Data.SqlClient

<Serializable()> Public Class TypeAnalysisUnit
    Implements IComparable

#Region "Properties"
    Private strType As String
    Public Property [Type]() As String
        Get
            Return strType
        End Get
        Set(ByVal value As String)
            strType = value
        End Set
    End Property

    Private strTypeDisplay As String
    Public Property TypeDisplay() As String
        Get
            Return strTypeDisplay
        End Get
        Set(ByVal value As String)
            strTypeDisplay = value
        End Set
    End Property

#End Region

#Region "Properties"
    Private strAccountNumber As String
    Public Property AccountNumber() As String
        Get
            Return strAccountNumber
        End Get
        Set(ByVal value As String)
            strAccountNumber = value
        End Set
    End Property

    Private strTransactionID As String
    Public Property TransactionID() As String
        Get
            Return strTransactionID
        End Get
        Set(ByVal value As String)
            strTransactionID = value
        End Set
    End Property

    Private strLineItemID As String
    Public Property LineItemID() As String
        Get
            Return strLineItemID
        End Get
        Set(ByVal value As String)
            strLineItemID = value
        End Set
    End Property
#End Region

#Region "Properties"
    Private strDisplay As String
    Public Property Display() As String
        Get
            Return strDisplay
        End Get
        Set(ByVal value As String)
            strDisplay = value
        End Set
    End Property

    Private decFullAmount As Decimal
    Public Property FullAmount() As Decimal
        Get
            Return decFullAmount
        End Get
        Set(ByVal value As Decimal)
            decFullAmount = value
        End Set
    End Property

    Private decPercentage As Decimal
    Public Property Percentage() As Decimal
        Get
            Return decPercentage
        End Get
        Set(ByVal value As Decimal)
            decPercentage = value
        End Set
    End Property

    Private decActualAmount As Decimal
    Public Property ActualAmount() As Decimal
        Get
            Return decActualAmount
        End Get
        Set(ByVal value As Decimal)
            decActualAmount = value
        End Set
    End Property

#End Region

#Region "New"

    ''' <summary>
    ''' Arguments map one-to-one onto the properties in the order given; nothing here derives
    ''' ActualAmount from FullAmount and Percentage, so callers must pass consistent values.
    ''' </summary>
    Public Sub New(ByVal argType As String, ByVal argTypeDisplay As String, ByVal argAccountNumber As String, ByVal argTransactionID As String, ByVal argLineItemID As String, ByVal argDisplay As String, ByVal argFullAmount As Decimal, ByVal argPercentage As Decimal, ByVal argActualAmount As Decimal)
        [Type] = argType
        TypeDisplay = argTypeDisplay
        AccountNumber = argAccountNumber
        TransactionID = argTransactionID
        LineItemID = argLineItemID
        Display = argDisplay
        FullAmount = argFullAmount
        Percentage = argPercentage
        ActualAmount = argActualAmount
    End Sub

#End Region

#Region "ICompare interface method"
    ''' <summary>
    ''' Orders by Type, then AccountNumber, then TransactionID, each by String.CompareTo, and last
    ''' by ActualAmount; LineItemID, the display texts, FullAmount and Percentage are ignored, so
    ''' units differing only there compare equal.
    ''' </summary>
    Public Function CompareTo(ByVal obj As Object) As Integer Implements IComparable.CompareTo
        ' CType throws InvalidCastException for an argument that is not a TypeAnalysisUnit; a
        ' Nothing key on this instance throws, while a Nothing key on obj makes this instance sort
        ' after it.
        If Not [Type].CompareTo((CType(obj, TypeAnalysisUnit)).[Type]) = 0 Then
            Return ([Type].CompareTo((CType(obj, TypeAnalysisUnit)).[Type]))
        ElseIf Not AccountNumber.CompareTo((CType(obj, TypeAnalysisUnit)).AccountNumber) = 0 Then
            Return (AccountNumber.CompareTo((CType(obj, TypeAnalysisUnit)).AccountNumber))
        ElseIf Not TransactionID.CompareTo((CType(obj, TypeAnalysisUnit)).TransactionID) = 0 Then
            Return (TransactionID.CompareTo((CType(obj, TypeAnalysisUnit)).TransactionID))
        Else
            ' Example: equal Type, account and transaction with amounts 50 and 120 give
            ' 50.CompareTo(120) = -1, so the 50 unit sorts first.
            Return (ActualAmount.CompareTo((CType(obj, TypeAnalysisUnit)).ActualAmount))
        End If
    End Function

#End Region

End Class
