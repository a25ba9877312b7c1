''' <summary>
''' Runs the product activation form, which offers two routes: a web check by default, or an
''' override code with a chosen expiration date once the user clicks the activation label. The
''' Activate button validates input through IsInputValid. In override mode it compares the typed
''' code with one generated from the same customer, email and date. In web mode it runs
''' CheckForActivationByWsOnAnotherThread on a background thread, which sets EligibleToActivate for
''' the UI thread to read afterwards. Either route then calls ProductActivationManager.Activate, and
''' on success closes the form and raises SoftwareActivatedEvent(True).
''' </summary>
Public Class FrmActualActivator

#Region " VARIABLES "

  Private Delegate Function GetEmailAddressDelagate() As String
  Private Delegate Function GetUserIDDelagate() As String
  Public Event SoftwareActivatedEvent(ByVal argsVerdict As Boolean)
  Private _DateExpiration As DateTime
  Private Property ExpirationDate() As DateTime
    Get
      Return _DateExpiration

    End Get
    Set(ByVal value As DateTime)
      _DateExpiration = value

    End Set
  End Property

  ''' <summary>
  ''' Starts False and is written only by the background check, then read on the UI thread once that
  ''' thread has finished.
  ''' </summary>
  Private _boolEligibleToActivate As Boolean = False
  Private Property EligibleToActivate() As Boolean
    Get
      Return _boolEligibleToActivate
    End Get
    Set(ByVal value As Boolean)
      _boolEligibleToActivate = value
    End Set
  End Property

  ''' <summary>
  ''' Load resets this to WebService, and only the activation label click switches it to
  ''' OverrideCode.
  ''' </summary>
  Private ObjActivationMode As ActivationMode = ActivationMode.WebService
  Private Property ActivationMode() As ActivationMode
    Get
      Return ObjActivationMode

    End Get
    Set(ByVal value As ActivationMode)
      ObjActivationMode = value

    End Set
  End Property

  Private LockObject As New Object
  ''' <summary>
  ''' Returns the text unchanged, spaces included; the background check reads the email and user ID
  ''' through these two functions.
  ''' </summary>
  Private Function GetEmailAddress() As String

    Return _TxbEmailAddress.Text

  End Function

  Private Function GetUserID() As String

    Return _UserIDTbx.Text

  End Function

#End Region

#Region " EVENTS HANDLERS "

  Private Sub BttnActivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BttnActivate.Click

    If IsInputValid() = True Then
      Dim newCust As String
      Dim newEmail As String
      ' Spaces are stripped the same way IsInputValid strips them, so "12 34" is checked and
      ' activated as "1234".
      newCust = _UserIDTbx.Text.Replace(" ", "")
      newEmail = _TxbEmailAddress.Text.Replace(" ", "")

      If Me.ActivationMode = ActivationMode.OverrideCode Then
        Dim newDate As Date

        newDate = _DcExpDate.DateValue

        Dim authCode As String = ProductActivationManager.GenerateOverrideCode(newCust, newEmail, newDate)

        ' The comparison ignores case, so a code typed in lower case still matches the generated
        ' one.
        If txtOverrideCode.Text.ToUpper.Equals(authCode.ToUpper) Then
          'Override code valid execute override code and then activate
          Dim boolActivatedSuccess As Boolean

          ' In override mode the expiration date is the one the user picked, which is also an
          ' input to the generated code.
          boolActivatedSuccess = ProductActivationManager.Activate(newCust, Today(), MIActivationLevel.Activated, newDate) 'Activating
          If boolActivatedSuccess = True Then
            MessageBox.Show("Congratulations, you have successfully activated your copy of ElsaRex.", "Software Activated", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' The form closes and pending messages are processed before listeners receive the
            ' success event.
            Me.Close()
            Application.DoEvents()
            RaiseEvent SoftwareActivatedEvent(True)
          Else
            MessageBox.Show("The software encountered an error while trying to activate your copy. Please contact ElsaRex support.", "Software Activation Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
          End If
        Else
          MessageBox.Show("Invalid Override code supplied. Please check the key and try again.", "Invalid Key Supplied Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
      ElseIf Me.ActivationMode = ActivationMode.WebService Then
        'Do any checking here
        If IsInputValid() = True Then
          ' Input controls are disabled because the DoEvents loop below keeps processing clicks,
          ' which could otherwise start a second activation while the first is running.
          _UserIDTbx.Enabled = False
          _TxbEmailAddress.Enabled = False
          BttnActivate.Enabled = False
          BttnExit.Enabled = False
          txtOverrideCode.Enabled = False
          'Contact website and execute code and activate
          Dim testThread As New Threading.Thread(AddressOf CheckForActivationByWsOnAnotherThread)
          testThread.IsBackground = True
          testThread.Start()
          ' Pumping messages keeps the form responsive while the worker runs; by the time the loop
          ' ends the thread is dead, so Join returns at once.
          While testThread.IsAlive
            Application.DoEvents()
          End While
          testThread.Join()

          _UserIDTbx.Enabled = True
          _TxbEmailAddress.Enabled = True
          BttnActivate.Enabled = True
          BttnExit.Enabled = True
          txtOverrideCode.Enabled = True
          ' EligibleToActivate is read only here, after the worker has set it from the service
          ' reply or cleared it on failure.
          If EligibleToActivate = True Then

            ' Web activation uses a fixed far-future expiry instead of a date picked by the user.
            Dim ImportDate As New DateTime(9999, 12, 12)

            Dim boolActivatedSuccess As Boolean

            boolActivatedSuccess = ProductActivationManager.Activate(GetUserID(), Today(), MIActivationLevel.Activated, ImportDate) 'Activating
            If boolActivatedSuccess = True Then
              MessageBox.Show("Congratulations, you have successfully activated your copy of ElsaRex.", "Software Activated", MessageBoxButtons.OK, MessageBoxIcon.Information)
              Me.Close()
              Application.DoEvents()
              RaiseEvent SoftwareActivatedEvent(True)
            Else
              MessageBox.Show("The software encountered an error while trying to activate your copy. Please contact ElsaRex support at help@vendor.example.", "Software Activation Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
          Else
            MessageBox.Show("Invalid details supplied. Please correct the information and try again or alternatively contact ElsaRex support at help@vendor.example.", "Failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
          End If


        End If

      End If
    End If

  End Sub

  Private Sub _LblProductActivation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _LblProductActivation.Click
    ' Only this click reveals the override code and expiration date fields that the override route
    ' needs.
    ActivationMode = ActivationMode.OverrideCode
    _lblOcode.Visible = True
    txtOverrideCode.Visible = True
    _lblExpDate.Visible = True
    _DcExpDate.Visible = True

  End Sub

  Private Sub BttnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BttnExit.Click

    Me.Close()

  End Sub

#End Region

  Function IsInputValid() As Boolean

    ' Each early Exit Function leaves this False after showing one message, so the user sees one
    ' error at a time.
    IsInputValid = False

    Dim newCust As String = _UserIDTbx.Text.Replace(" ", "")
    Dim newEmail As String = _TxbEmailAddress.Text.Replace(" ", "")

    If newCust.Length <= 0 Then

      MessageBox.Show("Customer number may not be blank. Please try again.", "Invalid Data", MessageBoxButtons.OK, MessageBoxIcon.Error)
      Exit Function
    Else

      '' Get int values of the account name
      Dim CustomerNumber As Integer
      Try
        ' Implicit conversion from the string to Integer; if it throws, CustomerNumber keeps its
        ' default of 0.
        CustomerNumber = newCust
      Catch ex As Exception

      End Try

      ' Both a failed conversion and a literal zero end up here: "abc", "12a" and "0" are all
      ' rejected, and so is "99999999999", which overflows Integer.
      If CustomerNumber = 0 Then

        ''This means the input cannot be converted to an int.
        MessageBox.Show("Customer number must be numeric. Please try again.", "Invalid Data", MessageBoxButtons.OK, MessageBoxIcon.Error)

        Exit Function

      End If

      If newEmail.Length <= 0 Then

        MessageBox.Show("Email address must not be blank. Please try again.", "Invalid Data", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Exit Function
      End If

      ' The date is checked only in override mode, since web activation never reads it.
      If Me.ActivationMode = ActivationMode.OverrideCode Then
        ' Both branches reject the default minimum date with the same message, so any other picked
        ' value passes.
        If _DcExpDate.DateValue <> Date.MinValue Then
          If _DcExpDate.DateValue = New Date(1, 1, 1) Then
            'when date field shows null then send message to the user
            MessageBox.Show("Please supply a valid expiration date.", "Invalid Date Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Function
          End If
        Else
          MessageBox.Show("Please supply a valid expiration date.", "Invalid Date Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
          Exit Function
        End If
      End If

      'Everything is good
      IsInputValid = True
    End If
  End Function

  Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    ' Shows the override code generated from the current customer, email and date, once a
    ' non-default date is chosen.
    If _DcExpDate.DateValue <> Date.MinValue AndAlso _DcExpDate.DateValue <> New Date(1, 1, 1) Then
      Dim newCust As String
      Dim newEmail As String
      Dim newDate As DateTime
      newCust = _UserIDTbx.Text.Replace(" ", "")

      newEmail = _TxbEmailAddress.Text.Replace(" ", "")
      newDate = _DcExpDate.DateValue
      Dim authCode As String = ProductActivationManager.GenerateOverrideCode(newCust, newEmail, newDate)
      MessageBox.Show(authCode)

    Else
      MessageBox.Show("Expiration date must be supplied before accessing this")

    End If

  End Sub

  Private Sub CheckForActivationByWsOnAnotherThread()

    Dim objReturnValue As Object()
    Try
      Dim objMIAccess As New IxviFen.ActivateManageInvest
      ' The request array holds the user ID, the email and a fixed product string, in that order.
      objReturnValue = objMIAccess.CheckValidity(New Object() {GetUserID(), GetEmailAddress, "ElsaRex Beta"})
    Catch ex As Exception
      MessageBox.Show("The software has encountered a problem while attempting to connect to ElsaRex Online." & vbCrLf & vbCrLf & "This is normally due to no internet connection," & vbCrLf & "or security software blocking this software from connecting to ElsaRex Online.", "Failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
      EligibleToActivate = False
      Exit Sub
    End Try

    ' A False first element means the details were rejected. Otherwise the second element decides,
    ' and only a value equal to True grants eligibility; anything else, including a non-Boolean,
    ' leaves the flag False.
    If objReturnValue(0).Equals(False) Then
      EligibleToActivate = False
    ElseIf objReturnValue(1).Equals(True) Then
      EligibleToActivate = True
    Else
      EligibleToActivate = False
    End If

  End Sub

  Private Sub FrmActualActivator_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Utilities.CascadeHelp(Me, "ActivatingElsaRex.htm")

    ActivationMode = ActivationMode.WebService
  End Sub

End Class
