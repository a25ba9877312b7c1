''' <summary>
''' Wraps one income tax schedule in a checkbox row. The constructor captions the checkbox with the
''' schedule's Name and stores the schedule, while Checked reads and writes the checkbox state
''' directly.
''' </summary>
Public Class IncomeTaxScheduleLine

    Private StrTaxScheduleName As String
    Private ObjIncomeTaxSchedule As IncomeTaxSchedule

    Public Property TaxScheduleName() As String
        Get
            Return StrTaxScheduleName
        End Get
        Set(ByVal value As String)
            StrTaxScheduleName = value
        End Set
    End Property


    Public Property TaxSchedule() As IncomeTaxSchedule
        Get
            Return ObjIncomeTaxSchedule
        End Get
        Set(ByVal value As IncomeTaxSchedule)
            ObjIncomeTaxSchedule = value
        End Set
    End Property

    Public Property Checked() As Boolean
        Get
            ' Checked has no backing field, so its state lives only in ChkTaxSchedule.
            Return ChkTaxSchedule.Checked
        End Get
        Set(ByVal value As Boolean)
            ChkTaxSchedule.Checked = value
        End Set
    End Property


    Sub New(ByVal ArgtaxSchedule As IncomeTaxSchedule, Optional ByVal ArgChecked As Boolean = False)
        InitializeComponent()
        ChkTaxSchedule.Checked = ArgChecked
        ' ArgtaxSchedule must not be Nothing, because its Name is read here before the schedule is
        ' stored.
        ChkTaxSchedule.Text = ArgtaxSchedule.Name
        TaxSchedule = ArgtaxSchedule
    End Sub


End Class
