' Holds one serializable line of asset detail: an identifier, display text, last renewal date,
' total value and a sorted allocation table. Each property reads or writes only its private
' backing field. Both constructors fill the fields through those properties rather than setting
' the fields directly.
Imports System.Collections.SortedList
Imports System.Collections.Generic
''' <summary>
''' The Serializable mark lets a formatter store every private field, including the SortedList,
''' whose keys and values must also be serializable for that to succeed.
''' </summary>
<Serializable()> _
Public Class AssetDetailLine
    Public Property AssetID() As String
        Get
            AssetID = StrAssetID
        End Get
        Set(ByVal value As String)
            StrAssetID = value
        End Set
    End Property
    Public Property Display() As String
        Get
            Display = StrDisplay
        End Get
        Set(ByVal value As String)
            StrDisplay = value
        End Set
    End Property
    Public Property LastRenewalDate() As Date
        Get
            LastRenewalDate = DtLastRenewalDate
        End Get
        Set(ByVal value As Date)
            DtLastRenewalDate = value
        End Set
    End Property
    Public Property TotalValue() As Decimal
        Get
            TotalValue = DecTotalValue
        End Get
        Set(ByVal value As Decimal)
            DecTotalValue = value
        End Set
    End Property
    ''' <summary>
    ''' The setter keeps the caller's own SortedList reference, not a copy, so later edits to that
    ''' list show through here, and Nothing is stored unchecked.
    ''' </summary>
    Public Property AllocationData() As SortedList
        Get
            AllocationData = SLAssetAllocationTable
        End Get
        Set(ByVal value As SortedList)
            SLAssetAllocationTable = value
        End Set
    End Property

    Private StrAssetID As String
    Private StrDisplay As String
    Private DtLastRenewalDate As Date
    Private DecTotalValue As Decimal
    Private SLAssetAllocationTable As SortedList

    Public Sub New(ByVal ArgAssetID As String, _
    ByVal ArgDisplay As String, _
    ByVal ArgLastRenewalDate As Date, _
    ByVal ArgTotalvalue As Decimal, _
    ByVal ArgAllocationData As SortedList)
        AssetID = ArgAssetID
        Display = ArgDisplay
        LastRenewalDate = ArgLastRenewalDate
        TotalValue = ArgTotalvalue
        AllocationData = ArgAllocationData
    End Sub
    ''' <summary>
    ''' This constructor never sets AssetID or LastRenewalDate, so they keep their defaults: Nothing
    ''' for the string and Date.MinValue for the date.
    ''' </summary>
    Public Sub New(ByVal ArgDisplay As String, _
    ByVal ArgTotalvalue As Decimal, _
    ByVal ArgAllocationData As SortedList)
        Display = ArgDisplay
        TotalValue = ArgTotalvalue
        AllocationData = ArgAllocationData
    End Sub
End Class
