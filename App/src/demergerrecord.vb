''' <summary>
''' Describes one demerger event: the source asset's class, code and date, a quantity given either
''' as a ratio or as a number of units, the details of the new asset, a transaction identifier, a
''' VDEP amount and a list of per-holding lines. It only stores these values. The constructor
''' supplies an empty line list, and ToString builds a display label from the codes and date.
''' </summary>
<Serializable()> _
Public Class DemergerRecord
    Inherits ManageInvestObjectBase

#Region " Private Member Variables "

    Private strAssetClassNumber As String
    Private strAssetCode As String
    Private dteDateOfEvent As Date
    ''' <summary>
    ''' The ratio and number-of-units selections are separate flags, each with its own amount.
    ''' Nothing here stops both or neither being set, so readers must check the flags themselves.
    ''' </summary>
    Private blnRatioSelected As Boolean
    Private decRatio As Decimal
    Private blnNumberOfUnitsSelected As Boolean
    Private decNumberOfUnits As Decimal
    ''' <summary>
    ''' These five fields describe the asset that results from the event. They are stored only as
    ''' text, and no lookup or validation happens here.
    ''' </summary>
    Private strNewAssetExchangeID As String
    Private strNewAssetAssetClass As String
    Private strNewAssetCode As String
    Private strNewAssetName As String
    Private strNewAssetShortName As String
    Private strTransactionID As String
    Private decVDEP As Decimal
    ''' <summary>
    ''' Untyped list. The setter accepts any ArrayList, including Nothing, which would replace the
    ''' one made in the constructor.
    ''' </summary>
    Private colInnerLines As ArrayList
    Private objTransactionLock As New Object()

#End Region

#Region " Public Properties "

    Public Property AssetClassNumber() As String
        Get
            Return strAssetClassNumber
        End Get
        Set(ByVal Value As String)
            strAssetClassNumber = Value
        End Set
    End Property

    Public Property AssetCode() As String
        Get
            Return strAssetCode
        End Get
        Set(ByVal Value As String)
            strAssetCode = Value
        End Set
    End Property

    Public Property DateOfEvent() As Date
        Get
            Return dteDateOfEvent
        End Get
        Set(ByVal Value As Date)
            dteDateOfEvent = Value
        End Set
    End Property

    Public Property RatioSelected() As Boolean
        Get
            Return blnRatioSelected
        End Get
        Set(ByVal Value As Boolean)
            blnRatioSelected = Value
        End Set
    End Property

    Public Property Ratio() As Decimal
        Get
            Return decRatio
        End Get
        Set(ByVal Value As Decimal)
            decRatio = Value
        End Set
    End Property

    Public Property NumberOfUnitsSelected() As Boolean
        Get
            Return blnNumberOfUnitsSelected
        End Get
        Set(ByVal Value As Boolean)
            blnNumberOfUnitsSelected = Value
        End Set
    End Property

    Public Property NumberOfUnits() As Decimal
        Get
            Return decNumberOfUnits
        End Get
        Set(ByVal Value As Decimal)
            decNumberOfUnits = Value
        End Set
    End Property

    Public Property NewAssetExchangeID() As String
        Get
            Return strNewAssetExchangeID
        End Get
        Set(ByVal Value As String)
            strNewAssetExchangeID = Value
        End Set
    End Property

    Public Property NewAssetAssetClassNumber() As String
        Get
            Return strNewAssetAssetClass
        End Get
        Set(ByVal Value As String)
            strNewAssetAssetClass = Value
        End Set
    End Property

    Public Property NewAssetCode() As String
        Get
            Return strNewAssetCode
        End Get
        Set(ByVal Value As String)
            strNewAssetCode = Value
        End Set
    End Property

    Public Property NewAssetName() As String
        Get
            Return strNewAssetName
        End Get
        Set(ByVal Value As String)
            strNewAssetName = Value
        End Set
    End Property

    Public Property NewAssetShortName() As String
        Get
            Return strNewAssetShortName
        End Get
        Set(ByVal Value As String)
            strNewAssetShortName = Value
        End Set
    End Property

    Public Property TransactionID() As String
        Get
            Return strTransactionID
        End Get
        Set(ByVal Value As String)
            strTransactionID = Value
        End Set
    End Property

    Public Property VDEP() As Decimal
        Get
            Return decVDEP
        End Get
        Set(ByVal Value As Decimal)
            decVDEP = Value
        End Set
    End Property

    Public Property InnerLines() As ArrayList
        Get
            Return colInnerLines
        End Get
        Set(ByVal Value As ArrayList)
            colInnerLines = Value
        End Set
    End Property

#End Region

#Region " Constructors "

    Public Sub New()
        MyBase.New("SFS")
        ' Set through the property so the record starts with an empty, non-Nothing line list.
        InnerLines = New ArrayList()
    End Sub

#End Region

#Region " Public Methods "

    Public Overrides Function ToString() As String
        ' Formats the date with the short-date pattern "d" of the current entity's CultureInfo, so
        ' the label depends on which entity is current. Codes ABC and XYZ give From: ABC To: XYZ
        ' On: followed by that short date, and a Nothing code is joined as an empty string.
        Return "From: " & AssetCode & " To: " & NewAssetCode & " On: " & DateOfEvent.ToString("d", GlobalValues.CurrentEntity.CultureInfo)
    End Function

#End Region

End Class
