Public Class uclInvestorLine

    ' Field for new investor property
    Private blnNewInvestor As Boolean
    ''' <summary>
    ''' The setter touches the designer controls, so call it only after InitializeComponent. The
    ''' title is disabled rather than made read-only because a combo box has no ReadOnly.
    ''' </summary>
    Public Property IsNewInvestor() As Boolean
        Get
            Return blnNewInvestor
        End Get
        Set(ByVal value As Boolean)
            blnNewInvestor = value
            ' If the Investor is not a new investor then do not allow updates
            If value = False Then
                cboTitle.Enabled = False
                txtFirstName.ReadOnly = True
                txtSurname.ReadOnly = True
            Else
                cboTitle.Enabled = True
                txtFirstName.ReadOnly = False
                txtSurname.ReadOnly = False
            End If
        End Set
    End Property

    ' Constuctor for a new investor object
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Set the Is New Investor property
        Me.IsNewInvestor = True
    End Sub

    ' Constuctor for an existing investor
    Public Sub New(ByVal argInvestor As BusinessCard)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Any card that is not an Individual must be a Company, or the cast throws.
        If argInvestor.CardType = BusinessCardType.Individual Then
            ' Set the controls for an individual
            cboTitle.SelectedItem = DirectCast(argInvestor, Individual).Title
            txtFirstName.Text = DirectCast(argInvestor, Individual).Firstname
            txtSurname.Text = DirectCast(argInvestor, Individual).Surname
        Else
            ' Set the controls the Investor is a company
            cboTitle.SelectedItem = "NA"
            ' A company shows its name as the first name, with title NA.
            txtFirstName.Text = DirectCast(argInvestor, Company).CardName
            txtSurname.Text = ""
        End If
        ' Set the Is New Investor property
        Me.IsNewInvestor = False

    End Sub

End Class
