''' <summary>
''' Shows a dialog when a watch list item's last trade price has reached its high or low alert. The
''' constructor stores the item and watch list name and sets the title, and Load builds the message
''' using the same high-then-low test that Cancel uses to clear the alert that fired. OK closes with
''' both thresholds left as they are. The cancel-all link zeroes every alert in the current entity's
''' watch lists, saves, and then closes.
''' </summary>
Public Class FrmAlert

    Private ObjWatchList As WatchListItem
    Private StrWatchListName As String


#Region "Main Properties/Methods"

    Public Property WatchListName() As String
        Get
            Return StrWatchListName
        End Get
        Set(ByVal value As String)
            StrWatchListName = value
        End Set
    End Property

    Public Property SelectedWatchListItem() As WatchListItem
        Get
            Return ObjWatchList
        End Get
        Set(ByVal value As WatchListItem)
            ObjWatchList = value
        End Set
    End Property

#End Region


#Region "Event Handlers"

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Only Cancel and the cancel-all link change thresholds, so OK leaves both alert values on
        ' the item unchanged.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' This test matches Load's order, so the high alert is checked first, and when both
        ' conditions hold only the high alert is reset to 0, which is the value the checks treat
        ' as unset.
        If SelectedWatchListItem.HightAlert <> 0 AndAlso SelectedWatchListItem.LastTradePrice >= SelectedWatchListItem.HightAlert Then
            SelectedWatchListItem.HightAlert = 0
        ElseIf SelectedWatchListItem.LowAlert <> 0 AndAlso SelectedWatchListItem.LastTradePrice <= SelectedWatchListItem.LowAlert Then
            SelectedWatchListItem.LowAlert = 0
        End If
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

#End Region


#Region "Constructor"

    ''' <summary>
    ''' The alert type text becomes both the label and the window title.
    ''' </summary>
    Sub New(ByVal ArgWatchList As WatchListItem, ByVal ArgWatchListName As String, ByVal ArgAlertType As String)
        InitializeComponent()
        SelectedWatchListItem = ArgWatchList
        Me.WatchListName = ArgWatchListName
        LblAlertType.Text = ArgAlertType
        Me.Text = ArgAlertType
    End Sub

#End Region

    Private Sub FrmAlert_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim StrHead, StrAlertType, StrDetail As String
        Dim DecAlert As Decimal

        StrHead = "This is an automatic alert for the watchlist '" + WatchListName + "'."

        'If the next Elseif code is True then a condition has been met where the lasttrade price has crossed the high alert or the low alert
        StrAlertType = String.Empty
        ' A threshold of 0 counts as unset and is skipped; with high 10, low 12 and price 11 both
        ' tests pass, and the high alert is the one reported.
        If SelectedWatchListItem.HightAlert <> 0 AndAlso SelectedWatchListItem.LastTradePrice >= SelectedWatchListItem.HightAlert Then
            StrAlertType = "'High Alert'"
            DecAlert = SelectedWatchListItem.HightAlert
        ElseIf SelectedWatchListItem.LowAlert <> 0 AndAlso SelectedWatchListItem.LastTradePrice <= SelectedWatchListItem.LowAlert Then
            StrAlertType = "'Low Alert'"
            DecAlert = SelectedWatchListItem.LowAlert
        End If
        ' If neither branch matched, the type is empty and DecAlert stays 0; values are rounded to
        ' four places, so 12.345678 shows as 12.3457.
        StrDetail = "The share code '" + SelectedWatchListItem.Code + "' has reached/passed the " + StrAlertType + " set at " + Decimal.Round(DecAlert, 4).ToString + ". The last recorded price for this share code is " + Decimal.Round(SelectedWatchListItem.LastTradePrice, 4).ToString + "."


        'Assign alert head info
        Me.lblHead.Text = StrHead
        Me.LblDetail.Text = StrDetail
    End Sub

    Private Sub LnkCancelAll_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LnkCancelAll.LinkClicked
        If GlobalValues.CurrentEntity.WatchListCollection IsNot Nothing Then
            For Each ObjWatchList As WatchList In GlobalValues.CurrentEntity.WatchListCollection.Values
                If ObjWatchList.CodeList IsNot Nothing Then
                    For Each ObjWatchListItem As WatchListItem In ObjWatchList.CodeList
                        ObjWatchListItem.HightAlert = 0
                        ObjWatchListItem.LowAlert = 0
                    Next
                End If
            Next
            ' Saving happens only when the collection exists, but the dialog closes with Cancel
            ' either way.
            Controller.SaveCurrentEntity(False)
        End If

        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub
End Class
