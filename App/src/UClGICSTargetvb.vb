''' <summary>
''' One target row with a category label and an editable percentage. Parent, number, level and child
''' flag are only stored here; the owner sets them.
''' </summary>
Public Class UClGICSTargetvb

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub UClGICSTargetvb_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub


    Public Event TargetChanged(ByVal sender As Object, ByVal e As EventArgs)
    Public Event Testing()

    Private ParentCtrl As UClGICSTargetvb = Nothing   'Stores the parent control of this control.
    Private strNumber As String                        'Stores the GICS Number of this control
    Private hasKids As Boolean = False                'Stoes whether this objects has children.
    ''' <summary>
    ''' Holds the zero value of GICSUnitType until the owner sets it.
    ''' </summary>
    Private Level As GICSUnitType = 0                'Stores the GICS_Units type for this object

    'Fires when the target value for the control has been changed.
    Public Sub dtxPercentage_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dtxPercentage.TextChanged
        ' The sender passed on is the percentage text box, not this row, so handlers needing the
        ' row must find it another way. It fires on every text change, including text set in code.
        RaiseEvent TargetChanged(sender, e)
    End Sub

    'Fires when the tolerance value for the control has been changed.
    Private Sub dtxTolerance_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        RaiseEvent Testing()
    End Sub

    'This is the parent control
    Public Property ParentCntrl() As UClGICSTargetvb
        Get
            Return ParentCtrl
        End Get
        Set(ByVal Value As UClGICSTargetvb)
            ParentCtrl = Value
        End Set
    End Property

    'Get and Set the GICS Identitfier for this control
    Public Property Number() As String
        Get
            Return strNumber
        End Get
        Set(ByVal Value As String)
            strNumber = Value
        End Set
    End Property

    'Represents a true or false value to indicate whether the control has children.
    Public Property HasChildrenCntrls() As Boolean
        Get
            Return hasKids
        End Get
        Set(ByVal Value As Boolean)
            hasKids = Value
        End Set
    End Property

    'Get and Set the level of this control
    Public Property GICSUnitType() As GICSUnitType
        Get
            Return Level
        End Get
        Set(ByVal Value As GICSUnitType)
            Level = Value
        End Set
    End Property


End Class
