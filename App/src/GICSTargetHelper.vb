''' <summary>
''' Holds one GICS category's planned target, actual value and actual amount, along with its own
''' number, its parent number and its unit type. The properties only read and write the backing
''' fields, and ToString is the only logic.
''' </summary>
<Serializable()> Public Class GICSTargetHelper

    ''' <summary>
    ''' Because the class is Serializable, these private field names define the serialized shape, so
    ''' renaming them can stop stored instances from loading.
    ''' </summary>
    Private StrGICSCategory As String
    Private DecPlannedTarget As Decimal
    Private DecActualValue As Decimal
    Private DecActualAmount As Decimal
    ''' <summary>
    ''' ParentNumber and Number are plain strings, and nothing here checks that they match one
    ''' another.
    ''' </summary>
    Private StrParentNumber As String
    Private StrNumber As String
    Private EnuGICSType As GICSUnitType

#Region "GICSTargetHelper: Default Constructor"

    Public Sub New()

        MyBase.New()

    End Sub

#End Region

#Region "GICSTargetHelper: Properties"

    Public Property GICSCategory() As String
        Get
            Return StrGICSCategory
        End Get
        Set(ByVal value As String)
            StrGICSCategory = value
        End Set
    End Property

    Public Property PlannedTarget() As Decimal
        Get
            Return DecPlannedTarget
        End Get
        Set(ByVal value As Decimal)
            DecPlannedTarget = value
        End Set
    End Property

    Public Property ActualValue() As Decimal
        Get
            Return DecActualValue
        End Get
        Set(ByVal value As Decimal)
            DecActualValue = value
        End Set
    End Property

    Public Property ActualAmount() As Decimal
        Get
            Return DecActualAmount
        End Get
        Set(ByVal value As Decimal)
            DecActualAmount = value
        End Set
    End Property

    Public Property ParentNumber() As String
        Get
            Return StrParentNumber
        End Get
        Set(ByVal value As String)
            StrParentNumber = value
        End Set
    End Property

    Public Property Number() As String
        Get
            Return StrNumber
        End Get
        Set(ByVal value As String)
            StrNumber = value
        End Set
    End Property

    Public Property GICSType() As GICSUnitType
        Get
            Return EnuGICSType
        End Get
        Set(ByVal value As GICSUnitType)
            EnuGICSType = value
        End Set
    End Property

#End Region

#Region "GICSTargetHelper: ToString Method"

    Public Overrides Function ToString() As String

        ' The "P" format treats the values as fractions, multiplying by 100 and adding the
        ' culture's percent sign, so 0.25 shows as 25.00% under en-US. A Nothing category
        ' concatenates as empty text.
        Return GICSCategory & " " & _
                    "{Planned: " & PlannedTarget.ToString("P") & "  " & _
                    "Actual: " & ActualValue.ToString("P") & "  " & _
                    "Amount: " & FormatAsLocalCurrency(ActualAmount, 2) & "}"

    End Function

#End Region

End Class
