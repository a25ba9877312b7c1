' Defines one row of the opening-balance entry screen: a control that shows an account label, its
' current balance, and debit and credit boxes. It also defines two serializable holders for saved
' opening amounts. The loader sets each row's properties once, and those setters push values into
' the child controls. The DR and CR boxes clear each other, so only one side holds a nonzero
' amount. Ticking auto-calculate suggests an opening amount from the account's asset at the
' entity's start of period, less the account's balance on that date.
Imports System.Data.SqlClient

Public Class LoadOpeningBalanceLine

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Utilities.SetToLocal(Me)

    End Sub

    Private blnBoldFont As Boolean
    Private blnShowCheckbox As Boolean
    Private strAccountNumber As String
    Private strAssetID As String
    Private blnShowDRCR As Boolean
    Private decIndent As Decimal
    Private strBalanceText As String
    Private enuAccountType As AccountType

    Public Property BoldFont() As Boolean
        Get
            Return blnBoldFont
        End Get
        Set(ByVal Value As Boolean)
            blnBoldFont = Value
            ' Only True changes the font; setting False after True leaves the label bold.
            If Value Then
                lblInfo.Font = New Font(lblInfo.Font.FontFamily, lblInfo.Font.SizeInPoints, FontStyle.Bold)
            End If
        End Set
    End Property

    Public Property ShowCheckbox() As Boolean
        Get
            Return blnShowCheckbox
        End Get
        Set(ByVal Value As Boolean)
            blnShowCheckbox = Value
            If Value Then
                chkAutoCalculate.Visible = True
            Else
                chkAutoCalculate.Visible = False
            End If
        End Set
    End Property

    Public Property AccountNumber() As String
        Get
            Return strAccountNumber
        End Get
        Set(ByVal Value As String)
            strAccountNumber = Value
            ' The tooltips embed the account number, so the number must be set for the hover text
            ' to identify the account.
            ToolTip1.SetToolTip(ctxDR, "Total Debit amount for Account: " & Value)
            ToolTip1.SetToolTip(ctxCR, "Total Credit amount for Account: " & Value)
        End Set
    End Property

    Public Property AssetID() As String
        Get
            Return strAssetID
        End Get
        Set(ByVal Value As String)
            strAssetID = Value
        End Set
    End Property

    Public Property ShowDRCR() As Boolean
        Get
            Return blnShowDRCR
        End Get
        Set(ByVal Value As Boolean)
            blnShowDRCR = Value
            ' Only hiding is done here; True leaves the boxes at whatever visibility they already
            ' have.
            If Not Value Then
                ctxCR.Visible = False
                ctxDR.Visible = False
            End If
        End Set
    End Property

    Public Property Indent() As Decimal
        Get
            Return decIndent
        End Get
        Set(ByVal Value As Decimal)
            ' Negative indents are ignored and leave both the field and the label unchanged.
            If Value >= 0 Then
                decIndent = Value
                lblInfo.Location = New Point(Convert.ToInt32(Value), 0)
                ' Indent reads decIndent, which is already updated above, so the label narrows by
                ' the new indent, e.g. a 300 px label set to 50 becomes 250; each further set
                ' narrows it again.
                lblInfo.Width = lblInfo.Width - Indent
            End If
        End Set
    End Property

    Public Property BalanceText() As String
        Get
            Return strBalanceText
        End Get
        Set(ByVal Value As String)
            strBalanceText = Value
            lblBalance.Text = Value
        End Set
    End Property

    Public Property AccountType() As AccountType
        Get
            Return enuAccountType
        End Get
        Set(ByVal Value As AccountType)
            enuAccountType = Value
        End Set
    End Property

    Private Sub ctxDR_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxDR.TextChanged
        ' Keeps a row one-sided: a nonzero debit zeroes the credit. The nonzero test also stops
        ' the two handlers from bouncing, since writing 0 to the other box fails that box's own
        ' test.
        If ctxDR.DecimalValue <> 0 Then
            ctxCR.DecimalValue = 0
        End If
    End Sub

    Private Sub ctxCR_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxCR.TextChanged
        If ctxCR.DecimalValue <> 0 Then
            ctxDR.DecimalValue = 0
        End If
    End Sub

    ''' <summary>
    ''' Ticking suggests an amount for one side; unticking clears both boxes.
    ''' </summary>
    Private Sub chkAutoCalculate_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAutoCalculate.CheckedChanged
        Dim decBalance, decAssetValueToDate, decCurrentBalance As Decimal
        If chkAutoCalculate.Checked Then

            ' strAccountNumber must already be set so the lookup finds this row's account.
            Dim objAcc As Account = GlobalValues.CurrentEntity.AccountCollection.GetAccount(strAccountNumber)
            If Not objAcc.Asset Is Nothing Then
                ' When the asset's indexed value at the start of period is zero, nothing is
                ' suggested and the boxes keep their contents.
                If TypeOf objAcc.Asset Is FinancialStandard AndAlso ctype(objAcc.Asset , FinancialStandard)(GlobalValues.CurrentEntity.StartOfPeriod) = 0 Then
                    Return
                ElseIf TypeOf objAcc.Asset Is FinancialStandard AndAlso ctype(objAcc.Asset , FinancialStandard).PurchaseDate >= GlobalValues.CurrentEntity.StartOfPeriod AndAlso ctype(objAcc.Asset , FinancialStandard).PurchaseDate <= GlobalValues.CurrentEntity.EndOfPeriod Then
                    ctxDR.DecimalValue = 0
                    Return
                End If
                ' Derivatives go through the same two checks, using the date taken or written
                ' instead of a purchase date.
                If TypeOf objAcc.Asset Is FinancialDerivative AndAlso CType(objAcc.Asset, FinancialDerivative)(GlobalValues.CurrentEntity.StartOfPeriod) = 0 Then
                    Return
                ElseIf TypeOf objAcc.Asset Is FinancialDerivative AndAlso CType(objAcc.Asset, FinancialDerivative).DateTakenOrWritten >= GlobalValues.CurrentEntity.StartOfPeriod AndAlso CType(objAcc.Asset, FinancialDerivative).DateTakenOrWritten <= GlobalValues.CurrentEntity.EndOfPeriod Then
                    ctxDR.DecimalValue = 0
                    Return
                End If

                If objAcc.DebitLines.Count > 0 OrElse objAcc.CreditLines.Count > 0 Then
                    ' Answering No unticks the box, which re-enters this handler through
                    ' CheckedChanged and clears both amounts.
                    If MessageBox.Show("Warning. Account: " & objAcc.Number & " " & objAcc.Name & " has a previous transaction history." & Environment.NewLine & "Are you sure you want to continue loading opening balances.", "Warning", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.No Then
                        chkAutoCalculate.Checked = False
                        Return
                    End If
                End If

                If TypeOf objAcc.Asset Is FinancialBase Then
                    ' Worked example: an indexed value of 10 at start of period times a cost base
                    ' of 5.00 is 50; with a balance of 30 on that date the difference of 20 goes
                    ' to DR, while a balance of 70 gives -20 and puts 20 in CR.
                    decAssetValueToDate = CType(objAcc.Asset, FinancialBase)(GlobalValues.CurrentEntity.StartOfPeriod) * CType(objAcc.Asset, FinancialBase).CostBasePerUnit
                    decCurrentBalance = objAcc.BalanceOn(GlobalValues.CurrentEntity.StartOfPeriod, True)
                    decBalance = decAssetValueToDate - decCurrentBalance

                    ' A zero difference falls to the credit branch and writes 0 there.
                    If decBalance > 0 Then
                        ctxDR.DecimalValue = decBalance
                    Else
                        ctxCR.DecimalValue = Math.Abs(decBalance)
                    End If

                Else
                    ' Any asset that is not FinancialBase is cast to PhysicalAsset; the loader
                    ' shows the checkbox only for these two kinds. The indexed value is used
                    ' directly, with no per-unit multiplier.
                    Dim objPhysical As PhysicalAsset = CType(objAcc.Asset, PhysicalAsset)
                    decBalance = objPhysical(GlobalValues.CurrentEntity.StartOfPeriod) - objAcc.BalanceOn(GlobalValues.CurrentEntity.StartOfPeriod, True)
                    If decBalance > 0 Then
                        ctxDR.DecimalValue = decBalance
                    Else
                        ctxCR.Text = Math.Abs(decBalance)
                    End If
                End If
            Else

            End If

        Else
            If Not chkAutoCalculate.Checked Then
                ctxDR.DecimalValue = 0
                ctxCR.DecimalValue = 0
            End If
        End If
    End Sub
End Class

''' <summary>
''' Serializable record of a saved opening-balance entry: a date, a memo, and per-account amounts
''' keyed by account number.
''' </summary>
<Serializable()> Public Class OpeningBalanceSavedInfo

    Private dteDate As Date
    Private strMemo As String
    ''' <summary>
    ''' Not created by this class; Accounts must be given a Hashtable before AddAccount is called.
    ''' </summary>
    Private hshAccounts As Hashtable

    Public Property SaveDate() As Date
        Get
            Return dteDate
        End Get
        Set(ByVal Value As Date)
            dteDate = Value
        End Set
    End Property

    Public Property Memo() As String
        Get
            Return strMemo
        End Get
        Set(ByVal Value As String)
            strMemo = Value
        End Set
    End Property

    Public Property Accounts() As Hashtable
        Get
            Return hshAccounts
        End Get
        Set(ByVal Value As Hashtable)
            hshAccounts = Value
        End Set
    End Property

    Public Sub AddAccount(ByVal argAccNum As String, ByVal argCRAmount As Decimal, ByVal argDRAmount As Decimal)
        Dim objAccAmount As New OpeningBalanceSavedAmount
        objAccAmount.CR = argCRAmount
        objAccAmount.DR = argDRAmount
        ' Hashtable.Add throws ArgumentException if the account number is already a key, so each
        ' account can be added only once.
        hshAccounts.Add(argAccNum, objAccAmount)

    End Sub

End Class

''' <summary>
''' Debit and credit pair stored as the value for one account in OpeningBalanceSavedInfo.Accounts.
''' </summary>
<Serializable()> Public Class OpeningBalanceSavedAmount
    Private decCR, decDR As Decimal

    Public Property CR() As Decimal
        Get
            Return decCR
        End Get
        Set(ByVal Value As Decimal)
            decCR = Value
        End Set
    End Property
    Public Property DR() As Decimal
        Get
            Return decDR
        End Get
        Set(ByVal Value As Decimal)
            decDR = Value
        End Set
    End Property

End Class
