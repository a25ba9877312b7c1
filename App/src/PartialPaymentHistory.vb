' Stores the partial payments made on one liability in a Hashtable keyed by PartialPaymentKey.
' Each payment gets its date plus a sequence number, so several payments can share one date.
' AddPartialPayment picks the key, and ContainsKey checks it against the keys already held by
' stored payments, compared by value. Remove deletes payments by date and transaction ID, and
' GetTotalPayments adds up their amounts.
Option Explicit On 
Option Strict On
Imports Microsoft.VisualBasic

''' <summary>
''' class to keep track of partial payments on a liability
''' </summary>
''' <remarks></remarks>
<Serializable()> _
Public Class PartialPaymentHistory

    'hashTable of partialpayments
    'key is a PartialPaymentKey object, value is PartialPayment
    Private hshTable As Hashtable

    'lock object for transactions
    Private ObjTransactionLock As New Object

    Public Sub New()
        hshTable = New Hashtable
    End Sub

    ''' <summary>
    ''' Tries sequence numbers 0 to 100 for the date and stops at the first one no stored payment
    ''' uses. For example, with two payments already on a date, the new one gets number 2. The key
    ''' is given to the payment on each pass, so the payment leaves the loop holding its final key.
    ''' </summary>
    Public Sub AddPartialPayment(ByVal ArgDate As Date, ByVal ArgPayment As PartialPayment)

        Dim PartialPaymentKey As New PartialPaymentKey
        Dim intCounter As Integer
        For intCounter = 0 To 100
            PartialPaymentKey.KeyDate = ArgDate
            PartialPaymentKey.KeyNumber = intCounter
            ArgPayment.Key = PartialPaymentKey
            If Not ContainsKey(PartialPaymentKey) Then
                Exit For
            End If
        Next

        hshTable.Add(PartialPaymentKey, ArgPayment)

    End Sub

    ''' <summary>
    ''' Adds up Amount only; fees and taxes are not included, and an empty history gives 0.
    ''' </summary>
    Public Function GetTotalPayments() As Decimal
        Dim decReturn As Decimal

        For Each PartialPayment As PartialPayment In hshTable.Values
            decReturn += PartialPayment.Amount
        Next

        Return decReturn
    End Function

    Public Property FullTable() As Hashtable
        Get
            Return hshTable
        End Get
        Set(ByVal Value As Hashtable)
            hshTable = Value
        End Set
    End Property

    ''' <summary>
    ''' Scans the stored payments and compares their keys with PartialPaymentKey.Equals, which
    ''' matches on date and number. A Hashtable key lookup would not use that overload.
    ''' </summary>
    Public Function ContainsKey(ByVal ArgKey As PartialPaymentKey) As Boolean
        For Each ObjPartialPayment As PartialPayment In hshTable.Values
            If ObjPartialPayment.Key.Equals(ArgKey) Then
                Return True
            End If
        Next

        Return False
    End Function

    Public Sub Remove(ByVal ArgPaymentDate As Date, ByVal ArgsTransactionID As String)

        ' The keys are gathered first because removing from a Hashtable while looping over its
        ' keys would break the loop.
        Dim ArrKeys As New ArrayList


        For Each Key As PartialPaymentKey In hshTable.Keys
            If Key.KeyDate = ArgPaymentDate Then
                ArrKeys.Add(Key)
            End If
        Next

        For Each KeyToDelete As PartialPaymentKey In ArrKeys
            Dim ObjPartialPayment As PartialPayment = CType(hshTable(KeyToDelete), PartialPayment)
            ' A payment is removed only when both its date and its TransactionID match; a Nothing
            ' ID removes nothing.
            If ArgsTransactionID IsNot Nothing AndAlso ObjPartialPayment.TransactionID.Equals(ArgsTransactionID) Then
                hshTable.Remove(KeyToDelete)
            End If
        Next

    End Sub

End Class
