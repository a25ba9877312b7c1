''' <summary>
''' This class basically stores all the start-up settings and defaults for the technical analysis charting area.
''' </summary>
<Serializable()> _
Public Class TechnicalAnalysisDefaults
    ''' <summary>
    ''' All fields are kept by binary serialization under their private names, so renaming a field
    ''' stops earlier saved defaults from being read back.
    ''' </summary>
    Private strExchangeID As String
    Public Property ExchangeID() As String
        Get
            Return strExchangeID
        End Get
        Set(ByVal value As String)
            strExchangeID = value
        End Set
    End Property
    Private strCode As String
    Public Property Code() As String
        Get
            Return strCode
        End Get
        Set(ByVal value As String)
            strCode = value
        End Set
    End Property
    Private dteAbsoluteStartDate As System.DateTime
    Public Property AbsoluteStartDate() As System.DateTime
        Get
            Return dteAbsoluteStartDate
        End Get
        Set(ByVal value As System.DateTime)
            dteAbsoluteStartDate = value
        End Set
    End Property
    Private dteAbsoluteEndDate As System.DateTime
    Public Property AbsoluteEnddate() As System.DateTime
        Get
            Return dteAbsoluteEndDate
        End Get
        Set(ByVal value As System.DateTime)
            dteAbsoluteEndDate = value
        End Set
    End Property
    Private strRelativeEndDate As String
    Public Property RelativeEndDate() As String
        Get
            Return strRelativeEndDate
        End Get
        Set(ByVal value As String)
            strRelativeEndDate = value
        End Set
    End Property
    Private intStartNumberOfDaysBeforeEnd As System.Int32
    ''' <summary>
    ''' No range check is made here, so zero or a negative count is stored as given.
    ''' </summary>
    Public Property StartNumberOfDaysBeforeEnd() As Int32
        Get
            Return intStartNumberOfDaysBeforeEnd
        End Get
        Set(ByVal value As Int32)
            intStartNumberOfDaysBeforeEnd = value
        End Set
    End Property
    Private blnUseAdjustedClosingPrice As System.Boolean
    Public Property UseAdjustedClosingPrice() As Boolean
        Get
            Return blnUseAdjustedClosingPrice
        End Get
        Set(ByVal value As Boolean)
            blnUseAdjustedClosingPrice = value
        End Set
    End Property
    Private strPalette As String
    Public Property Palette() As String
        Get
            Return strPalette
        End Get
        Set(ByVal value As String)
            strPalette = value
        End Set
    End Property
    Private strShowPricesAs As String
    Public Property ShowPricesAs() As String
        Get
            Return strShowPricesAs
        End Get
        Set(ByVal value As String)
            strShowPricesAs = value
        End Set
    End Property
    Private strCompression As String
    Public Property Compression() As String
        Get
            Return strCompression
        End Get
        Set(ByVal value As String)
            strCompression = value
        End Set
    End Property
    Private blnShowLegendBox As System.Boolean
    Public Property ShowLegendBox() As Boolean
        Get
            Return blnShowLegendBox
        End Get
        Set(ByVal value As Boolean)
            blnShowLegendBox = value
        End Set
    End Property
    Private strLegendBoxDocking As String
    Public Property LegendBoxDocking() As String
        Get
            Return strLegendBoxDocking
        End Get
        Set(ByVal value As String)
            strLegendBoxDocking = value
        End Set
    End Property
    Private blnShowFinancialLegendsAndTools As System.Boolean
    Public Property ShowFinancialLegendsAndTools() As Boolean
        Get
            Return blnShowFinancialLegendsAndTools
        End Get
        Set(ByVal value As Boolean)
            blnShowFinancialLegendsAndTools = value
        End Set
    End Property
    ''' <summary>
    ''' Sets the default values for the analysis area.
    ''' </summary>
    Public Sub New()
        ' set default values
        Me.AbsoluteEnddate = System.DateTime.MinValue
        ' Both absolute dates start at DateTime.MinValue until the calling form assigns real
        ' dates.
        Me.AbsoluteStartDate = System.DateTime.MinValue
        Me.Code = "" ' code needs to be set by the calling parent form with the correct code ID
        Me.Compression = "Daily"
        Me.ExchangeID = "" ' exchange needs to be set by the calling parent form with the correct exchange ID
        ' Enum-backed settings are stored as the member's name text rather than its value, so
        ' renaming a DravoTec or DateConstants member leaves older saved text that no longer
        ' matches.
        Me.LegendBoxDocking = DravoTec.WinForms.DockArea.Far.ToString
        Me.Palette = "Default"
        ' This holds the name of DateConstants.Today, not a calendar date.
        Me.RelativeEndDate = DateConstants.Today.ToString
        Me.ShowFinancialLegendsAndTools = True
        Me.ShowLegendBox = True
        Me.ShowPricesAs = DravoTec.WinForms.Financial.PriceDisplay.Close.ToString
        ' 365 is the default length, in days, of the starting span.
        Me.StartNumberOfDaysBeforeEnd = 365
        Me.UseAdjustedClosingPrice = True
    End Sub
End Class
