''' <summary>
''' Defines two contracts: a collection that can also report its largest ID as a 16-bit integer, and
''' a report source that validates its input form, supplies data objects and report datasets, names
''' its report, supplies empty parameter fields and accepts default dates and batch-inclusion
''' settings.
''' </summary>
Public Interface ICallaVanCollection
    Inherits ICollection

    Function MaxID() As System.Int16

End Interface

''' <summary>
''' Implementers feed report generation; GetReportObject receives the progress form ByRef so it can
''' report progress on the caller's form.
''' </summary>
Public Interface ValidateAndReturnDataSet

    Function ValidateUserInterface() As Boolean
    Function GetReportObject(ByVal ArgEntity As Entity, ByVal ArgObject() As Object, ByRef ArgFrmPrg As FrmReportProgress, ByVal ArrEntity As ArrayList) As SubReportDataSetFields
    Function GetDataObject() As Object()
    Function CheckReportToInclude() As Boolean
    Function GetReportName() As String
    Function GetEmptyReportParaFields() As CrystalDecisions.Shared.ParameterFields
    Sub SetDefaultOptions(ByVal ArgDateFrom As DateTime, ByVal ArgDateTo As DateTime, ByVal ArgDateAsAt As DateTime, Optional ByVal ArgBlnHideAccountNumber As String = "", Optional ByVal ArgBlnIncludeCash As String = "", Optional ByVal ArgBlnIncludeNotes As String = "")
    Sub SetIncludeInBatchReport(ByVal ArgBlnInclude As Boolean)

End Interface
