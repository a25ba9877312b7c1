' Shows one watch-list entry as a row of labels inside a FrmWatchList. The constructor copies the
' entry's code, exchange and alert levels, and keeps the WatchListItem itself. RefreshData later
' copies the item's current price figures into the row and may be called from any thread. Most
' property setters store the value and write it to the matching label, so assigning a property is
' how the display changes. The remove button hands the item back to the parent form for removal.
Imports ElsaRexCore
Imports ElsaRexControls
Imports System.Web

''' <summary>
''' A row keeps copies of the item's values, so it shows only what RefreshData last copied.
''' </summary>
Public Class UclWatchListLine

    Private StrCode As String

    Private ObjExchange As Exchange

    Private DecHighAlert As Decimal
    Private DecLowAlert As Decimal

    Private DecLastTradePrice As Decimal

    ''' <summary>
    ''' Stored by RefreshData but not shown in any label.
    ''' </summary>
    Private DtDate As Date

    Private DecChangePercentage As Decimal

    Private DecOpeningPrice As Decimal

    Private DecLowRange As Decimal

    Private DecHighRange As Decimal

    Private DecVolume As Decimal

    Private FrmParentForm As FrmWatchList

    Private ObjWatchListCodeItem As WatchListItem

#Region "Constructors"
    ''' <summary>
    ''' Values go through the property setters, so the labels and alert boxes are filled when the
    ''' row is built.
    ''' </summary>
    Public Sub New(ByVal ArgWatchListItem As WatchListItem)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        With ArgWatchListItem
            Me.Code = .Code
            Me.CodeExchange = .CodeExchange
            Me.HightAlert = .HightAlert
            Me.LowAlert = .LowAlert
        End With

        ' Kept so RefreshData and the remove button can reach the same item later.
        Me.WatchListCodeItem = ArgWatchListItem


    End Sub
#End Region

#Region "Properties"


    Public Property WatchListCodeItem() As WatchListItem
        Get
            Return ObjWatchListCodeItem
        End Get
        Set(ByVal value As WatchListItem)
            ' Replacing the item changes nothing on screen until RefreshData runs.
            ObjWatchListCodeItem = value

        End Set
    End Property

    Public Property Code() As String
        Get
            Return StrCode
        End Get
        Set(ByVal value As String)
            StrCode = value
            Me.LblCode.Text = value
        End Set
    End Property

    Public Property CodeExchange() As Exchange
        Get
            Return ObjExchange
        End Get
        Set(ByVal value As Exchange)
            ' Kept for callers only; the row does not display it.
            ObjExchange = value
        End Set
    End Property

    Public Property HightAlert() As Decimal
        Get
            Return DecHighAlert
        End Get
        Set(ByVal value As Decimal)
            DecHighAlert = value
            ' Uses Decimal.ToString in the current culture, so the scale is kept: a value of 1.50
            ' shows as "1.50".
            Me.DtxHighAlert.Text = value.ToString

        End Set
    End Property


    Public Property LowAlert() As Decimal
        Get
            Return DecLowAlert
        End Get
        Set(ByVal value As Decimal)
            DecLowAlert = value
            Me.DtxLowAlert.Text = value.ToString

        End Set
    End Property


    Public Property LastTradePrice() As Decimal
        Get
            Return DecLastTradePrice
        End Get
        Set(ByVal value As Decimal)
            DecLastTradePrice = value
            Me.LblLast.Text = value.ToString
        End Set
    End Property

    Public Property PriceDate() As Date
        Get
            Return DtDate
        End Get
        Set(ByVal value As Date)
            DtDate = value
        End Set
    End Property

    Public Property ChangePercentage() As Decimal
        Get
            Return DecChangePercentage
        End Get
        Set(ByVal value As Decimal)
            DecChangePercentage = value
            Me.LblChangePercentage.Text = value.ToString
            ' The sign picks the arrow: -0.4 shows price_down, 0.4 shows price_up, and exactly
            ' zero clears the image.
            If value < 0 Then
                LblChangePercentage.Image = My.Resources.price_down
            ElseIf value > 0 Then
                LblChangePercentage.Image = My.Resources.price_up
            Else
                LblChangePercentage.Image = Nothing
            End If
        End Set
    End Property

    Public Property OpeningPrice() As Decimal
        Get
            Return DecOpeningPrice
        End Get
        Set(ByVal value As Decimal)
            DecOpeningPrice = value
            Me.lblOpen.Text = value.ToString
        End Set
    End Property


    Public Property LowRange() As Decimal
        Get
            Return DecLowRange
        End Get
        Set(ByVal value As Decimal)
            DecLowRange = value
            Me.lblLow.Text = value.ToString
        End Set
    End Property

    Public Property HighRange() As Decimal
        Get
            Return DecHighRange
        End Get
        Set(ByVal value As Decimal)
            DecHighRange = value
            Me.LblHigh.Text = value.ToString
        End Set
    End Property

    Public Property Volume() As Decimal
        Get
            Return DecVolume
        End Get
        Set(ByVal value As Decimal)
            DecVolume = value
            Me.LblVolume.Text = value.ToString
        End Set
    End Property

#End Region

#Region "Public Methods"

#Region "Delegates"

    Delegate Sub DelRefreshData()

#End Region

    Public Sub RefreshData()

        ' Label updates must run on the thread that created the control, so a call from another
        ' thread re-enters this method through Invoke. Invoke blocks the caller until the UI
        ' thread has finished.
        If Me.InvokeRequired Then

            Dim DelRefresh As New DelRefreshData(AddressOf RefreshData)

            Me.Invoke(DelRefresh)
        Else
            With WatchListCodeItem

                Me.HightAlert = .HightAlert
                Me.LowAlert = .LowAlert
                Me.LastTradePrice = .LastTradePrice
                ' Fed from the item's DollarChange, so that value's sign chooses the arrow image.
                Me.ChangePercentage = .DollarChange
                Me.OpeningPrice = .OpeningPrice
                Me.HighRange = .HighRange
                Me.LowRange = .LowRange
                Me.Volume = .Volume
                Me.PriceDate = .PriceDate

            End With
        End If

    End Sub
#End Region


    Private Sub BtnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRemove.Click
        ' Requires the control to sit on a FrmWatchList; on any other form the cast throws
        ' InvalidCastException.
        CType(Me.ParentForm, FrmWatchList).RemoveWatchCode(Me.WatchListCodeItem)

    End Sub

End Class
