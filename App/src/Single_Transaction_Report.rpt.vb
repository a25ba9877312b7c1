' Wraps an embedded Crystal Reports .rpt file as a typed report class, and adds a component that a
' report cache uses to build copies of it. SingleTransactionReport reaches its sections and
' parameter fields only by fixed position in the loaded report definition.
' CachedSingleTransactionReport implements ICachedReport and hands out a new
' SingleTransactionReport from CreateReport each time one is needed. Every index here must match
' the order of sections and parameters stored in the .rpt. If the layout is reordered, the
' properties return different objects with no error.
Imports System.ComponentModel
Imports CrystalDecisions.ReportSource

Public Class SingleTransactionReport
	Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

	''' <summary>
	''' The getter returns a fixed name, and the setter throws away any value assigned to it. So the
	''' engine always loads the embedded resource "SingleTransactionReport.rpt", and renaming that
	''' resource stops the report from loading.
	''' </summary>
	Public Overrides Property ResourceName() As String
		Get
			Return "SingleTransactionReport.rpt"
		End Get
		Set
			'Do nothing
		End Set
	End Property


	''' <summary>
	''' Section1 through Section5 return Sections(0) through Sections(4) by position alone. The
	''' attributes hide them from the property grid and from designer serialization. If the report
	''' defines fewer than five sections, the higher-numbered properties throw an indexing error
	''' instead of returning Nothing.
	''' </summary>
	<Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(0)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Section2() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(1)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Section3() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(2)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(3)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(4)
		End Get
	End Property

	''' <summary>
	''' Each Parameter_ property indexes ParameterFields by position, running from 0 here up to 16
	''' for CreditTotal. The property name is only a label: what it returns depends entirely on the
	''' parameter order saved in the .rpt file.
	''' </summary>
	<Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Parameter_DateCreated() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(0)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Parameter_DateMarked() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(1)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Parameter_Reversed() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(2)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Parameter_IsReversal() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(3)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Parameter_Memo() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(4)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Parameter_ReferenceNumber() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(5)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Parameter_BankAccount() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(6)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Parameter_BusinessCard() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(7)
		End Get
	End Property

	''' <summary>
	''' This property and Parameter_PaymentReceiptJournalTypePrompt read separate slots, 8 and 11.
	''' Each one therefore returns its own parameter field, and a value set on one is not seen
	''' through the other.
	''' </summary>
	<Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Parameter_PaymentReceiptJournalType() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(8)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Parameter_Header() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(9)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Parameter_SubHeader() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(10)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Parameter_PaymentReceiptJournalTypePrompt() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(11)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Parameter_TotalAmount() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(12)
		End Get
	End Property

	''' <summary>
	''' The bank account and business card parameters also come in pairs, slots 6 with 13 and 7 with
	''' 14. The same rule applies: each property returns a distinct field.
	''' </summary>
	<Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Parameter_BankAccountPrompt() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(13)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Parameter_BusinessCardPrompt() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(14)
		End Get
	End Property

	<Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Parameter_DebitTotal() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(15)
		End Get
	End Property

	''' <summary>
	''' CreditTotal takes the last index, 16. If a parameter is inserted anywhere earlier in the
	''' report, this index and every later one point at the wrong field.
	''' </summary>
	<Browsable(False), DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Parameter_CreditTotal() As CrystalDecisions.Shared.IParameterField
		Get
			Return Me.DataDefinition.ParameterFields(16)
		End Get
	End Property

End Class

''' <summary>
''' This component can sit on a designer surface. It gives the Crystal caching layer a factory for
''' SingleTransactionReport plus fixed cache settings.
''' </summary>
<ToolboxBitmap(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedSingleTransactionReport
	Inherits Component
	Implements ICachedReport

	''' <summary>
	''' The getter always returns True, so the report always reports itself as cacheable.
	''' Assignments are silently ignored.
	''' </summary>
	Public Overridable Overloads Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
		Get
			Return True
		End Get
		Set

		End Set
	End Property

	''' <summary>
	''' The getter always returns False, which tells the cache not to share database logon
	''' information. The setter discards any value.
	''' </summary>
	Public Overridable Overloads Property ShareDBLogonInfo() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
		Get
			Return False
		End Get
		Set

		End Set
	End Property

	''' <summary>
	''' The timeout is always the library's default constant. Setting a different value has no
	''' effect, because the setter is empty.
	''' </summary>
	Public Overridable Overloads Property CacheTimeOut() As TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
		Get
			Return CachedReportConstants.DEFAULT_TIMEOUT
		End Get
		Set

		End Set
	End Property

	''' <summary>
	''' Each call builds a brand-new report instance, so callers never share one document. The
	''' component's Site is copied onto the report, and Site is Nothing when the component has not
	''' been sited in a container.
	''' </summary>
	Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
		Dim tempReport as SingleTransactionReport
		tempReport = New SingleTransactionReport
		tempReport.Site = Site
		Return tempReport
	End Function

	''' <summary>
	''' No custom key is built from the request. The function returns Nothing for every request
	''' context, so the caching layer works out any key itself.
	''' </summary>
	Public Overridable Function GetCustomizedCacheKey(request as CrystalDecisions.Shared.RequestContext) As string Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
		Dim cacheKey as String = Nothing
		GetCustomizedCacheKey = cacheKey
	End Function

End Class
