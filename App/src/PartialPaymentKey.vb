' Identifies a partial payment by its date plus a sequence number within that date. CompareTo
' orders keys by date and then by number, and the Equals overload treats two keys with the same
' date and number as equal. PartialPaymentHistory relies on that equality to find an unused
' number.
Option Explicit On 
Option Strict On
Imports Microsoft.VisualBasic

''' <summary>
''' hashtable key for keeping track of partial payments
''' </summary>
''' <remarks></remarks>
<Serializable()> _
Public Class PartialPaymentKey

    Implements IComparable

    Private ObjDate As Date
    Private ObjNumber As Integer

    'lock object for transactions
    Private ObjTransactionLock As New Object

    Public Sub New()

    End Sub

    Public Property KeyDate() As Date
        Get
            Return ObjDate
        End Get
        Set(ByVal Value As Date)
            ObjDate = Value
        End Set
    End Property

    Public Property KeyNumber() As Integer
        Get
            Return ObjNumber
        End Get
        Set(ByVal Value As Integer)
            ObjNumber = Value
        End Set
    End Property

    Public Sub New(ByVal ArgDate As Date, ByVal ArgNumber As Integer)
        KeyDate = ArgDate
        KeyNumber = ArgNumber
    End Sub

    ''' <summary>
    ''' For example, 1 March #0 sorts before 1 March #1, which sorts before 2 March #0. Passing
    ''' anything other than a PartialPaymentKey makes the cast fail.
    ''' </summary>
    Public Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
        If KeyDate.Equals(CType(obj, PartialPaymentKey).KeyDate) Then
            Return KeyNumber.CompareTo(CType(obj, PartialPaymentKey).KeyNumber)
        Else
            Return KeyDate.CompareTo(CType(obj, PartialPaymentKey).KeyDate)
        End If
    End Function

    ''' <summary>
    ''' This overloads rather than overrides Object.Equals, so it is used only when the argument is
    ''' typed as PartialPaymentKey.
    ''' </summary>
    Public Function Equals(ByVal ArgKey As PartialPaymentKey) As Boolean
        If KeyDate.Equals(ArgKey.KeyDate) And KeyNumber.Equals(ArgKey.KeyNumber) Then
            Return True
        Else
            Return False
        End If
    End Function

End Class
