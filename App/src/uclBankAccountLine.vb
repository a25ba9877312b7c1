''' <summary>
''' One editable row of bank account fields. The parameterless constructor gives a blank, writable
''' row for a new account. The BankAccount constructor fills the row from an existing account and
''' locks its identifying text boxes. IsNewBankAccount both stores the flag and switches those boxes
''' between read-only and writable.
''' </summary>
Public Class uclBankAccountLine

    Private blnNewBankAccount As Boolean

    Public Property IsNewBankAccount() As Boolean
        Get
            Return blnNewBankAccount
        End Get
        Set(ByVal value As Boolean)
            blnNewBankAccount = value

            ' Only the four text boxes are toggled, so the opening balance stays editable for
            ' existing accounts too.
            If value = False Then

                txtFinancialInstitutionName.ReadOnly = True
                txtBranch.ReadOnly = True
                txtAccountNumber.ReadOnly = True
                txtAccountName.ReadOnly = True
            Else

                txtFinancialInstitutionName.ReadOnly = False
                txtBranch.ReadOnly = False
                txtAccountNumber.ReadOnly = False
                txtAccountName.ReadOnly = False
            End If
        End Set
    End Property

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        Me.IsNewBankAccount = True
    End Sub

    Public Sub New(ByVal argBankAccount As BankAccount)
        InitializeComponent()

        With argBankAccount
            txtFinancialInstitutionName.Text = .FinancialInstitution
            txtBranch.Text = .Branch
            txtAccountNumber.Text = .AccountNumber
            txtAccountName.Text = .Name
            ' Reads the balance at the entity's StartOfPeriod, the same date shown in the form's
            ' opening balance heading.
            ctxOpeningBalance.DecimalValue = .MorningBalance(GlobalValues.CurrentEntity.StartOfPeriod)
        End With

        ' Set after the text boxes are filled, so the loaded values end up read-only.
        Me.IsNewBankAccount = False

    End Sub

End Class
