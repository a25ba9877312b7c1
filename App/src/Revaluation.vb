' A Revaluation records a new value for an asset on a given day, holding the asset by ID and
' looking it up in the current entity's asset collection when needed. Revaluations sort by date,
' through CompareTo or RevaluationComparer. ToString builds the display text, showing local
' currency for physical assets and a plain number otherwise.
Imports System.Globalization

<Serializable()> Public Class Revaluation
	Inherits ManageInvestObjectBase
	Implements IComparable

#Region "Class variable declarations for this class.  Not exposed to outside world."

	Private RevDate As Date
	Private RevAssetID As String
	Private RevNewValue As Decimal
	Private RevBy As BusinessCard

#End Region 'end class level variable declarations

#Region "Threadsafe coderevision"
	Private ObjTransactionLock As New Object()
#End Region 'thread safety

#Region "Class Properties"
	Public Property RevaluationDate() As Date
		Get
			Return RevDate
		End Get
		Set(ByVal Value As Date)
			RevDate = Value
		End Set
	End Property

	'The asset that this change in value is recorded against
	Public Property AssetID() As String
		Get
			Return RevAssetID
		End Get
		Set(ByVal Value As String)
			RevAssetID = Value
		End Set
	End Property

	''' <summary>
	''' Looked up again on every read, so it follows the current entity and is Nothing when no asset
	''' there has this ID.
	''' </summary>
	Friend ReadOnly Property Asset() As Asset
		Get
			Return GlobalValues.CurrentEntity.AssetCollection.GetObjectById(AssetID)
		End Get

	End Property

	Public Property NewValue() As Decimal
		Get
			Return RevNewValue
		End Get
		Set(ByVal Value As Decimal)
			RevNewValue = Value
		End Set
	End Property
	Public Property RevaluedBy() As BusinessCard
		Get
			Return RevBy
		End Get
		Set(ByVal Value As BusinessCard)
			RevBy = Value
		End Set
	End Property
#End Region 'end class properties

#Region "Class Constructors and Overloads"
	'no overload version ever called directly
	'calls an inherited base class constructor

	Public Sub New(ByVal argDate As Date, ByVal argAsset As Asset, ByVal argNewValue As Decimal, ByVal argRevaluedBy As BusinessCard)
		'prefix is REV
		MyBase.New("REV")
		' Only the date part is kept, so revaluations on one day compare equal whatever time of
		' day was passed in.
		Me.RevaluationDate = argDate.Date
		Me.AssetID = argAsset.ID
		Me.NewValue = argNewValue
		Me.RevaluedBy = argRevaluedBy
	End Sub

#End Region ' constructors and overloads


#Region "Standard method overides and other functions"

	'required for combobox
	Public Overrides Function ToString() As String
		' A missing asset fails this TypeOf test and falls through to the plain-number branch
		' below.
		If TypeOf (Me.Asset) Is PhysicalAsset Then
			If RevBy Is Nothing Then
				Return " On: " & RevDate.Date & _
				" Revalued To: " & Utilities.FormatAsLocalCurrency(NewValue, 2)
			Else
				Return " On: " & RevDate.Date & _
				" Revalued To: " & Utilities.FormatAsLocalCurrency(NewValue, 2) & " By " & RevaluedBy.CardName
			End If
		Else

			If Me.Asset Is Nothing Then
				MessageBox.Show("asset of the revalutaion is nohthing: " & AssetID)
			End If
			Dim d As Decimal = NewValue
			Dim numstring As String = d.ToString(GlobalValues.CurrentEntity.CultureInfo)
			' The number of decimal places shown comes from the digits after the culture's decimal
			' separator. None gives 0, one or two give 2, three to eight keep their count, and
			' more are cut to 8; e.g. 1.23456 shows 5 places and 100 shows 0.
			Dim where As Integer = numstring.IndexOf(GlobalValues.CurrentEntity.CultureInfo.NumberFormat.NumberDecimalSeparator)
			Dim decimals As String = String.Empty
			If where > -1 Then
				decimals = numstring.Substring(where + 1)
			End If
			Dim DecimalPlaces As Integer = 0
			If decimals <> String.Empty Then
				If decimals.Length > 2 Then
					If decimals.Length <= 8 Then
						DecimalPlaces = decimals.Length
					Else
						DecimalPlaces = 8
					End If
				Else
					DecimalPlaces = 2
				End If
			End If
			If RevBy Is Nothing Then
				Return " On: " & RevDate.Date & _
				" Revalued To: " & Utilities.FormatNumber(NewValue, CShort(DecimalPlaces), True)
			Else

				Return " On: " & RevDate.Date & _
				" Revalued To: " & Utilities.FormatNumber(NewValue, CShort(DecimalPlaces), True) & " By " & RevaluedBy.CardName
			End If
		End If
	End Function

	''' <summary>
	''' Orders by date only; an argument that is not a Revaluation makes DirectCast throw.
	''' </summary>
	Public Function CompareTo(ByVal Obj As Object) As Integer Implements IComparable.CompareTo
		Return RevaluationDate.CompareTo(DirectCast(Obj, Revaluation).RevaluationDate)
	End Function

#End Region 'end method overrides

End Class

''' <summary>
''' Applies the same date ordering as CompareTo, for sorting through an IComparer.
''' </summary>
Public Class RevaluationComparer
	Implements IComparer

	Public Function Compare(ByVal X As Object, ByVal Y As Object) As Integer Implements IComparer.Compare
		Dim XRev As Revaluation = DirectCast(x, Revaluation)
		Dim YRev As Revaluation = DirectCast(y, Revaluation)
		Return XRev.RevaluationDate.CompareTo(YRev.RevaluationDate)

	End Function
End Class
