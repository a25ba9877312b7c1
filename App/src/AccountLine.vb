''' <summary>
''' Lets the user choose one Account, either by typing in the atxAccount box or through the picker
''' opened by the lnkBrowse link. The chosen Account is kept in atxAccount.Tag and copied into the
''' control's own Tag, and AccountChanged reports it to listeners. An initial account number can be
''' passed to the constructor or to SetInitialAccount, but it is only looked up during Load, in
''' GlobalValues.CurrentEntity's AccountCollection. The Account and AccountNumber setters and the
''' browse and Leave handlers all raise AccountChanged, passing Nothing when no account is held.
''' </summary>
Public Class AccountLine

#Region "Delegates"

    Delegate Sub AccountChangedEventHandler(ByVal argAccount As Account)

#End Region

#Region "Events"

    Public Event AccountChanged As AccountChangedEventHandler

#End Region

#Region " Private variables "

    Private enuFilter As AccountPickerFilter
    ''' <summary>
    ''' Holds only the number. Load turns it into an Account, so setting it after Load has no
    ''' visible effect.
    ''' </summary>
    Private strInitialAccountNumber As String

#End Region

#Region " Microsoft Generated "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Public Sub New(ByVal argInitialAccountNumber As String)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        strInitialAccountNumber = argInitialAccountNumber
    End Sub

#End Region

#Region " Overloads "


    Public Sub SetInitialAccount(ByVal argAccountNumber As String)
        strInitialAccountNumber = argAccountNumber
    End Sub

    Private Sub AccountLine_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize

        ' Keeps a 52-pixel strip to the right of the box and puts the link 8 pixels into it. For
        ' example, a width of 300 gives a 248-wide box and a link at x = 256.
        atxAccount.Width = Me.Size.Width - 52
        lnkBrowse.Location = New System.Drawing.Point(Me.Width - 52 + 8, lnkBrowse.Location.Y)
    End Sub

#End Region

#Region " Properties "

    Public Property Filter() As AccountPickerFilter
        Get
            Return (enuFilter)
        End Get
        Set(ByVal Value As AccountPickerFilter)
            enuFilter = Value
        End Set
    End Property

#End Region

#Region " User-Control-Event Handlers "

    Private Sub lnkBrowse_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkBrowse.LinkClicked
        ' The picker gets the text box itself. The result is read back from atxAccount.Tag after
        ' the dialog closes, not from a return value.
        Dim objAccountPickerform As New FrmAccountPicker(CType(atxAccount, Control))

        objAccountPickerform.Filter = Me.Filter

        objAccountPickerform.ShowDialog()

        ' Keeps Me.Tag in step with atxAccount.Tag, because the Leave handler raises
        ' AccountChanged from Me.Tag.
        Me.Tag = atxAccount.Tag

        If Me.Tag IsNot Nothing Then
            RaiseEvent AccountChanged(Me.Tag)
        Else
            RaiseEvent AccountChanged(Nothing)
        End If
    End Sub


#End Region

#Region " Other "

    Private Sub AccountLine_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim objThisAccount As Account

        ' With no current entity there is no collection to resolve against, so the box keeps its
        ' designer state.
        If GlobalValues.CurrentEntity IsNot Nothing Then
            atxAccount.InitializeValues()

            If strInitialAccountNumber IsNot Nothing Then
                objThisAccount = GlobalValues.CurrentEntity.AccountCollection.GetAccount(strInitialAccountNumber)
                ' Going through the Account property sets the text and raises AccountChanged. An
                ' unknown number yields Nothing, which shows "-- None --" and skips the block
                ' below.
                Me.Account = objThisAccount
            End If

            If Me.Account IsNot Nothing Then
                ' Replaces the ToString text set by the Account setter with just the number.
                atxAccount.Text = Me.Account.Number

                'Put the cursor at the start of the string.
                atxAccount.Select(0, 1)
            End If

        End If
    End Sub

    Public Property Account() As Account
        Get
            ' DirectCast throws if Tag holds anything other than an Account or Nothing.
            Return DirectCast(atxAccount.Tag, Account)
        End Get
        Set(ByVal value As Account)
            atxAccount.Tag = value
            Me.Tag = value

            If value IsNot Nothing Then
                atxAccount.Text = value.ToString
                RaiseEvent AccountChanged(value)
            Else
                atxAccount.Text = "-- None --"
                RaiseEvent AccountChanged(Nothing)
            End If

            ' For a read-only box, moving the caret to 0 scrolls long text back to its start.
            If atxAccount.ReadOnly AndAlso value IsNot Nothing AndAlso atxAccount.Text.Length > 0 Then
                atxAccount.SelectionStart = 0
            End If
        End Set
    End Property

    Public Property AccountNumber() As String
        Get
            If atxAccount.Tag IsNot Nothing Then
                Return DirectCast(atxAccount.Tag, Account).Number
            Else
                ' Returns an empty string, not Nothing, when no account is held.
                Return ""
            End If

        End Get
        Set(ByVal value As String)
            Dim objThisAccount As Account

            ' Without a current entity the setter does nothing at all: no Tag change, no text
            ' change and no event.
            If GlobalValues.CurrentEntity IsNot Nothing Then
                ' A number that is not found stores Nothing and shows "-- None --".
                objThisAccount = GlobalValues.CurrentEntity.AccountCollection.GetAccount(value)
                atxAccount.Tag = objThisAccount
                Me.Tag = objThisAccount

                If objThisAccount IsNot Nothing Then
                    atxAccount.Text = objThisAccount.ToString
                    RaiseEvent AccountChanged(objThisAccount)
                Else
                    atxAccount.Text = "-- None --"
                    RaiseEvent AccountChanged(Nothing)
                End If

                If atxAccount.ReadOnly AndAlso value IsNot Nothing AndAlso atxAccount.Text.Length > 0 Then
                    atxAccount.SelectionStart = 0
                End If

            End If
        End Set
    End Property

    Public Property ToolTip_Browse() As String
        Get
            Return ToolTip1.GetToolTip(lnkBrowse)
        End Get
        Set(ByVal Value As String)
            ToolTip1.SetToolTip(lnkBrowse, Value)
        End Set
    End Property

    Public Property ToolTip_TextBox() As String
        Get
            Return ToolTip1.GetToolTip(atxAccount)
        End Get
        Set(ByVal value As String)
            ToolTip1.SetToolTip(atxAccount, value)
        End Set
    End Property

    Private Sub atxAccount_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles atxAccount.Enter
        atxAccount.SelectAll()
    End Sub

    Private Sub atxAccount_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles atxAccount.Leave
        ' Leave raises AccountChanged every time, even if the account did not change, so listeners
        ' must tolerate repeats.
        atxAccount.SelectionStart = 0

        If Me.Tag IsNot Nothing Then
            RaiseEvent AccountChanged(DirectCast(Me.Tag, Account))
        Else
            RaiseEvent AccountChanged(Nothing)
        End If
    End Sub
#End Region

End Class
