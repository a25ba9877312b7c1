' Holds a named list of watch-list items together with a default exchange, an asset class and a
' portfolio flag, and is marked serializable so it can be stored whole. The constructor sets the
' name and creates an empty list, so lookups, adds and removes work on a new instance. Replacing
' CodeList through its setter swaps the one list that every other member reads. Items are found by
' matching code plus exchange suffix (IsCodeInWatchlist), by the item's own equality (RemoveItem)
' or by code, exchange name and both alert levels (RemoveWatchListItem).
Option Strict On
Option Explicit On
Imports System
Imports System.Collections.Generic

<Serializable()> _
Public Class WatchList
    Private DictCodeList As List(Of WatchListItem)
    Private StrWatchListName As String
    Private ObjDefaultExchange As Exchange
    Private BlnIsPortfolioWatchList As Boolean
    Private ObjAssetClass As AssetClass

    Public Property WatchlistAssetClass() As AssetClass
        Get
            Return Me.ObjAssetClass
        End Get
        Set(ByVal Value As AssetClass)
            Me.ObjAssetClass = Value
        End Set
    End Property

    Public Property IsPortfolioWatchList() As Boolean
        Get
            Return Me.BlnIsPortfolioWatchList
        End Get
        Set(ByVal Value As Boolean)
            Me.BlnIsPortfolioWatchList = Value
        End Set
    End Property

    Public Property DefaultExchange() As Exchange
        Get
            Return Me.ObjDefaultExchange
        End Get
        Set(ByVal Value As Exchange)
            Me.ObjDefaultExchange = Value
        End Set
    End Property

    Public Property CodeList() As List(Of WatchListItem)
        Get
            Return DictCodeList
        End Get
        Set(ByVal Value As List(Of WatchListItem))
            DictCodeList = Value
        End Set
    End Property

    Public Property WatchListName() As String
        Get
            Return StrWatchListName
        End Get
        Set(ByVal Value As String)
            StrWatchListName = Value
        End Set
    End Property

    ''' <summary>
    ''' Builds each item's key by joining its code and exchange suffix, so code "ABC" with suffix
    ''' ".X" matches only "ABC.X". The comparison is case-sensitive, and an empty list returns
    ''' False.
    ''' </summary>
    Public Function IsCodeInWatchlist(ByVal ArgCodeEx As String) As Boolean
        Dim WlItem As WatchListItem
        Dim CodeEx As String

        For Each WlItem In CodeList
            CodeEx = WlItem.Code + WlItem.CodeExchange.Suffix
            If ArgCodeEx.Equals(CodeEx) = True Then
                Return True
            End If
        Next

        Return False
    End Function

    ''' <summary>
    ''' Adds a ticker to the watchlist
    ''' </summary>
    Public Sub AddItem(ByVal ArgWatchListItem As WatchListItem)
        ' Nothing checks for duplicates, so the same ticker can be added more than once.
        CodeList.Add(ArgWatchListItem)
    End Sub
    ''' <summary>
    ''' Removes a ticker from the watchlist
    ''' </summary>
    Public Sub RemoveItem(ByVal ArgWatchListItem As WatchListItem)
        ' List.Remove uses the item's equality, removes only the first match and does nothing if
        ' the item is absent.
        CodeList.Remove(ArgWatchListItem)
    End Sub

    Public Sub RemoveWatchListItem(ByVal ArgWatchListItem As WatchListItem)
        Dim bFound As Boolean = False
        Dim WatchItem As WatchListItem = Nothing
        For Each Item As WatchListItem In CodeList
            ' An item matches only when its code, exchange name and both alert values all equal
            ' the argument's, so the same ticker with different alerts stays in the list.
            If (Item.Code.Equals(ArgWatchListItem.Code)) AndAlso _
               (Item.CodeExchange.Name.Equals(ArgWatchListItem.CodeExchange.Name) AndAlso _
                Item.HightAlert = ArgWatchListItem.HightAlert AndAlso Item.LowAlert = ArgWatchListItem.LowAlert) Then
                bFound = True
                WatchItem = Item
                Exit For
            End If
        Next
        If bFound = True Then
            ' The removal waits until after the loop because changing a list inside For Each over
            ' it throws.
            CodeList.Remove(WatchItem)
        End If
    End Sub

    Public Sub New(ByVal ArgWatchListName As String)
        Me.WatchListName = ArgWatchListName
        Me.CodeList = New List(Of WatchListItem)
    End Sub

    Public Overrides Function ToString() As String
        Return WatchListName
    End Function
End Class
