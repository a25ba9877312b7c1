' Declares two callback signatures: an integer with a step, and a watch-list alert.
Imports ElsaRexCore

Public Delegate Sub SetMaxValue(ByVal ArgValue As Integer, ByVal ArgStepValue As Integer)

#Region "WatchLists Updates"
Public Delegate Sub ShowAlertBox(ByVal ArgWatchListItem As WatchListItem, ByVal ArgWatchListName As String, ByVal ArgType As String)
#End Region
