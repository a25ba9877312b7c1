' Shared pass-through front over DataController and SharePriceDataController, which do the actual
' loading and saving, with most members forwarding their arguments unchanged. LoadEntity always
' passes True as the second argument, so its callers cannot choose that value.
' GetPricesForTechnicalAnalysis turns a Nothing result into an empty table. LoadCurrencyCodes is
' the one member with logic of its own, building a lookup table from a CSV file under the
' application's startup folder.
Imports System.Security.Cryptography

<Serializable()> _
Public Class Controller

	Public Shared Sub SaveCurrentEntity(Optional ByVal argExitAfter As Boolean = False)
		DataController.SaveCurrentEntity(argExitAfter)
		Return
	End Sub

	Public Shared Function LoadEntity(ByVal argDefinition As EntityDefinition) As Entity
		Return DataController.LoadEntity(argDefinition, True)
	End Function

	Public Shared Sub SaveCurrentEntityAs(ByVal argFolder As String, ByVal argFileName As String)
		DataController.SaveCurrentEntityAs(argFolder, argFileName)
		Return
	End Sub

	Public Shared Sub SaveEntityRegistry()
		DataController.SaveEntityRegistry()
		Return
	End Sub

	Public Shared Function SafeToExit() As Boolean
		Return DataController.SafeToExit()
	End Function

	Public Shared Function LoadEntityRegistry() As EntityRegistry
		Return DataController.LoadEntityRegistry()
	End Function

	Public Shared Function LoadEntityTypes(ByVal argCulture As Globalization.CultureInfo) As ArrayList
		Return DataController.LoadEntityTypes(argCulture)
	End Function

	Public Shared Function LoadAllUSStates(ByVal argCulture As Globalization.CultureInfo) As ArrayList
		Return DataController.LoadAllUSStates(argCulture)
	End Function

	Public Shared Function CultureHasDirectory(ByVal argCulture As Globalization.CultureInfo) As Boolean
		Return DataController.CultureHasDirectory(argCulture)
	End Function

	Public Shared Function LastSaveTime() As DateTime
		Return DataController.LastSaveTime()
	End Function

	Public Shared Function GetStockPriceTable(ByVal argCode As String, ByVal argSuffix As String, ByVal argStartDate As Date, ByVal argEndDate As Date) As Hashtable
		Return SharePriceDataController.GetClosingPrices(argCode, argSuffix, argStartDate, argEndDate)
	End Function

	''' <summary>
	''' Date -> TechnicalData for the chart; empty when nothing came back. Every row carries both closes, so argUseAdjusted
	''' changes nothing here: the chart's file writer picks the close.
	''' </summary>
	Public Shared Function GetPricesForTechnicalAnalysis(ByVal argCode As String, ByVal argSuffix As String, ByVal argStartDate As Date, ByVal argEndDate As Date, ByVal argUseAdjusted As Boolean) As Hashtable
		Dim hshPrices As Hashtable = SharePriceDataController.GetClosingPrices(argCode, argSuffix, argStartDate, argEndDate, True)
		If hshPrices Is Nothing Then hshPrices = New Hashtable
		Return hshPrices
	End Function

	Public Shared Function LoadCurrencyCodes() As Hashtable
		Dim hshReturn As New Hashtable

		Dim colRecords As ArrayList = CSVLoader.LoadCSVFile(Application.StartupPath & "\files\ISO_currencycodes.csv", "#")

		For Each objRecord As String In colRecords
			' A plain comma split with no quote handling, so every record needs at least three
			' fields or strRow(2) throws.
			Dim strRow() As String = objRecord.Split(",".ToCharArray)
			' Column 2 becomes the key and column 1 the value, and when two rows share a key the
			' first row's value is kept.
			If Not hshReturn.ContainsKey(strRow(2)) Then hshReturn.Add(strRow(2), strRow(1))
		Next

		Return hshReturn

	End Function

End Class
