' Shows one watch-list entry as a row of labels and alert boxes, kept in step with a
' WatchListItem. The constructor copies the item's code, exchange and alert levels, and
' RefreshData later copies its price fields into the property setters, which store each value and
' update the matching label. RefreshData can be called from any thread because it moves itself
' onto the UI thread first. The links and the remove button pass this row's code, exchange or item
' to the parent form or the main MDI form.
Imports System.Drawing.SystemIcons

Public Class UclWatchListItemLine

  Private StrCode As String
  Private ObjExchange As Exchange
  Private DecHighAlert As Decimal
  Private DecLowAlert As Decimal
  Private DecLastTradePrice As Decimal
  Private DtDate As Date
  Private DecDollarChange As Decimal
  Private DecOpeningPrice As Decimal
  Private DecLowRange As Decimal
  Private DecHighRange As Decimal
  Private DecVolume As Decimal
  Private FrmParentForm As FrmWatchList
  ''' <summary>
  ''' The item this row shows; RefreshData reads it and the remove button passes it back to the
  ''' parent form.
  ''' </summary>
  Private ObjWatchListCodeItem As WatchListItem

  Public Property WatchListCodeItem() As WatchListItem
    Get
      Return ObjWatchListCodeItem
    End Get
    Set(ByVal value As WatchListItem)
      ObjWatchListCodeItem = value
    End Set
  End Property

  Public Property Code() As String
    Get
      Return Me.StrCode
    End Get
    Set(ByVal value As String)
      StrCode = value
      lblCode.Text = value
    End Set
  End Property

  Public Property CodeExchange() As Exchange
    Get
      Return Me.ObjExchange
    End Get
    Set(ByVal value As Exchange)
      ObjExchange = value
    End Set
  End Property

  Public Property HightAlert() As Decimal
    Get
      ' Reads the text box rather than the stored field, so a value typed by the user is returned,
      ' and text that is not a decimal makes CType throw.
      Return CType(Me.DtxHighAlert.Text, Decimal)
    End Get
    Set(ByVal value As Decimal)
      Me.DecHighAlert = value
      Me.DtxHighAlert.Text = value.ToString()
    End Set
  End Property

  Public Property LowAlert() As Decimal
    Get
      ' Like HightAlert, this parses the text box on each read.
      Return CType(Me.DtxLowAlert.Text, Decimal)
    End Get
    Set(ByVal value As Decimal)
      Me.DecLowAlert = value
      Me.DtxLowAlert.Text = value.ToString()
    End Set
  End Property

  Public Property LastTradePrice() As Decimal
    Get
      Return Me.DecLastTradePrice
    End Get
    Set(ByVal value As Decimal)
      Me.DecLastTradePrice = value
      Me.LblLast.Text = value.ToString()
    End Set
  End Property

  Public Property PriceDate() As Date
    Get
      Return Me.DtDate
    End Get
    Set(ByVal value As Date)
      Me.DtDate = value
    End Set
  End Property

  Public Property DollarChange() As Decimal
    Get
      Return Me.DecDollarChange
    End Get
    Set(ByVal value As Decimal)
      Me.DecDollarChange = value
      Dim DecPercentageChange As Decimal
      ' The previous close is worked back from the last price, so LastTradePrice must already be
      ' set. RefreshData keeps that order.
      Dim DecClosePrice As Decimal = Me.LastTradePrice - value
      DecPercentageChange = 0
      If DecClosePrice <> 0 Then
        ' For example, a last price of 10.50 and a change of 0.50 give a close of 10.00 and a
        ' change of 5.00%. A close of zero leaves the percentage at 0 and avoids dividing by zero.
        DecPercentageChange = Decimal.Round(((value / DecClosePrice) * 100), 2)
      End If
      Me.LblChangePercentage.Text = value.ToString() & "  " & "[" & DecPercentageChange.ToString() & "%]"
      ' The sign of the change sets the arrow and the colour of the code, last price and change
      ' labels together, and no change resets them to black with no image.
      If (value < 0) Then
        Me.LblChangePercentage.Image = My.Resources.price_down
        Me.LblChangePercentage.ForeColor = Color.Red
        lblCode.ForeColor = Color.Red
        lblLast.ForeColor = Color.Red
      ElseIf (value > 0) Then
        Me.LblChangePercentage.Image = My.Resources.price_up
        Me.LblChangePercentage.ForeColor = Color.Green
        lblCode.ForeColor = Color.Green
        lblLast.ForeColor = Color.Green
      Else
        Me.LblChangePercentage.Image = Nothing
        Me.LblChangePercentage.ForeColor = Color.Black
        lblCode.ForeColor = Color.Black
        lblLast.ForeColor = Color.Black
      End If

    End Set
  End Property

  Public Property OpeningPrice() As Decimal
    Get
      Return Me.DecOpeningPrice
    End Get
    Set(ByVal value As Decimal)
      Me.DecOpeningPrice = value
      Me.lblOpen.Text = value.ToString()
    End Set
  End Property

  Public Property LowRange() As Decimal
    Get
      Return Me.DecLowRange
    End Get
    Set(ByVal value As Decimal)
      Me.DecLowRange = value
      Me.lblLow.Text = value.ToString()
    End Set
  End Property

  Public Property HighRange() As Decimal
    Get
      Return Me.DecHighRange
    End Get
    Set(ByVal value As Decimal)
      Me.DecHighRange = value
      Me.LblHigh.Text = value.ToString()
    End Set
  End Property

  Public Property Volume() As Decimal
    Get
      Return Me.DecVolume
    End Get
    Set(ByVal value As Decimal)
      Me.DecVolume = value
      ' Shows the volume as a whole number with no decimal places.
      Me.LblVolume.Text = FormatNumber(value, 0, True)
    End Set
  End Property

  Public Sub New(ByVal ArgWatchListItem As WatchListItem)
    InitializeComponent()
    With ArgWatchListItem
      Me.Code = .Code
      Me.CodeExchange = .CodeExchange
      ' The alerts go through the property setters so the text boxes show the starting values.
      Me.HightAlert = .HightAlert
      Me.LowAlert = .LowAlert
    End With
    Me.WatchListCodeItem = ArgWatchListItem
  End Sub

  Public Sub RefreshData()
    ' Controls may only be touched on the thread that created them, so a call from another thread
    ' is sent back through Invoke, which waits until the UI thread has run it.
    If Me.InvokeRequired Then
      Dim DelRefresh As New DelRefreshData(AddressOf RefreshData)
      Me.Invoke(DelRefresh)
    Else
      With Me.WatchListCodeItem
        Me.HightAlert = .HightAlert
        Me.LowAlert = .LowAlert
        Me.LastTradePrice = .LastTradePrice
        ' Must stay after LastTradePrice because the percentage is worked out from the last price.
        Me.DollarChange = .DollarChange
        Me.OpeningPrice = .OpeningPrice
        Me.HighRange = .HighRange
        Me.LowRange = .LowRange
        Me.Volume = .Volume
        Me.PriceDate = .PriceDate
      End With
    End If
  End Sub

  Delegate Sub DelRefreshData()

  Private Sub BtnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRemove.Click
    ' Assumes the control sits on an FrmWatchList, and the cast fails on any other parent form.
    CType(Me.ParentForm, FrmWatchList).RemoveWatchCode(WatchListCodeItem)
  End Sub

  Private Sub LnkNews_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LnkNews.LinkClicked
    Dim StrNewsUrl As String = "http://au.finance.yahoo.com/q/h?s=" & Me.Code & CodeExchange.Suffix
    System.Diagnostics.Process.Start(StrNewsUrl)
  End Sub

  Private Sub Lnk12M_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles Lnk12M.LinkClicked
    Dim FrmTech As FrmTechAnalysis
    ' Opens technical analysis for the year up to today, using this row's code and exchange.
    FrmTech = New FrmTechAnalysis(StrCode, ObjExchange, Today.AddYears(-1), Today)
    ' The chart form is shown as a child of the main MDI form that holds this control's form.
    CType(Me.FindForm.MdiParent, FrmMain).ShowChild(FrmTech)
  End Sub

  Private Sub Lnk3M_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles Lnk3M.LinkClicked
    Dim FrmTech As FrmTechAnalysis
    ' Same as the 12-month link but covers the last three months.
    FrmTech = New FrmTechAnalysis(StrCode, ObjExchange, Today.AddMonths(-3), Today)
    CType(Me.FindForm.MdiParent, FrmMain).ShowChild(FrmTech)
  End Sub

End Class
