''' <summary>
''' Describes one receipt of bonus units for an asset: its asset class number, asset code, date,
''' number of units received and a list of inner lines. The constructor passes "BON" to
''' ManageInvestObjectBase, the same string BonusUnitsCollection passes to its base. It also starts
''' InnerLines as an empty ArrayList, so callers can add to it straight away without a null check.
''' </summary>
<Serializable()> Public Class BonusUnitsRecord
    Inherits ManageInvestObjectBase

    Private strAssetClassNumber As String
    Private strAssetCode As String
    Private dteDate As Date
    Private decNumberOfBonusUnitsReceived As Decimal
    Private colInnerLines As ArrayList
    Dim ObjTransactionLock As New Object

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

    Public Property [Date]() As Date
        Get
            Return dteDate
        End Get
        Set(ByVal Value As Date)
            dteDate = Value
        End Set
    End Property

    Public Property NumberOfBonusUnitsReceived() As Decimal
        Get
            Return decNumberOfBonusUnitsReceived
        End Get
        Set(ByVal Value As Decimal)
            decNumberOfBonusUnitsReceived = Value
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

    Public Overrides Function ToString() As String
        ' Formats the date with the short date pattern of CurrentEntity.CultureInfo, so
        ' CurrentEntity must be set. An asset ABC with 100 units gives "ABC on <short date> 100
        ' units received."
        Return Me.AssetCode & " on " & Me.Date.ToString("d", CurrentEntity.CultureInfo) & " " & Me.NumberOfBonusUnitsReceived & " units received."
    End Function

    Public Sub New()
        MyBase.New("BON")
        Me.InnerLines = New ArrayList
    End Sub
End Class
