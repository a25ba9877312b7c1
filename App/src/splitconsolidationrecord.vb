''' <summary>
''' Describes one split or consolidation of an asset: its class and code, the event date, a ratio,
''' and a list of per-holding lines that the constructor creates empty. ToString shows the code,
''' date and ratio.
''' </summary>
<Serializable()> _
Public Class SplitConsolidationRecord
    Inherits ManageInvestObjectBase

#Region " Private Member Variables "

    Private strAssetClassNumber As String
    Private strAssetCode As String
    Private dteDateOfSplitCosolidation As Date
    Private decRatioOfSplit As Decimal
    Private colSplitLines As ArrayList

    'Transaction Lock object
    Private ObjTransactionLock As New Object

#End Region

#Region " Constructors "

    Public Sub New()
        MyBase.New("SCR")
        SplitConsolidationLines = New ArrayList
    End Sub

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

    ''' <summary>
    ''' Brackets are needed because Date is a Visual Basic keyword; callers still write record.Date.
    ''' </summary>
    Public Property [Date]() As Date
        Get
            Return dteDateOfSplitCosolidation
        End Get
        Set(ByVal Value As Date)
            dteDateOfSplitCosolidation = Value
        End Set
    End Property

    Public Property Ratio() As Decimal
        Get
            Return decRatioOfSplit
        End Get
        Set(ByVal Value As Decimal)
            decRatioOfSplit = Value
        End Set
    End Property

    Public Property SplitConsolidationLines() As ArrayList
        Get
            Return colSplitLines
        End Get
        Set(ByVal Value As ArrayList)
            colSplitLines = Value
        End Set
    End Property

#End Region

#Region " Public Methods "

    Public Overrides Function ToString() As String
        ' The ratio is turned to text by the default Decimal conversion under the current culture,
        ' so 2.5 prints as 2.5 under a culture using a point and as 2,5 under one using a comma.
        ' The date uses the entity's culture instead.
        Return AssetCode & " on " & [Date].ToString("d", GlobalValues.CurrentEntity.CultureInfo) & " ratio 1: " & decRatioOfSplit
    End Function

#End Region

End Class
