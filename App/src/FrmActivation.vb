Imports System.ComponentModel
Partial Public Class FrmActivation

    Public Event EventLoadSelectEntityScreen(ByVal argCaller As FrmActivation)
    Dim BoolEnableContinueBttn As Boolean
    Public Property EnableContinueBttn() As Boolean
        Get
            Return BoolEnableContinueBttn
        End Get
        Set(ByVal Value As Boolean)
            BoolEnableContinueBttn = Value
        End Set
    End Property
    '============================================
    'Routine to create Form
    '=============================================
    Sub New(ByVal BoolEnableBttn As Boolean)

        '    'This call is required by the Windows Form Designer.
        InitializeComponent()

        '    'Add any initialization after the InitializeComponent() call.
        EnableContinueBttn = BoolEnableBttn

    End Sub
    '============================================
    'Routine to Handle FrmLoad event
    '=============================================

    Private Sub FrmActivation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Utilities.CascadeHelp(Me, "ActivatingManageInvest.htm")
        ' EnableContinueBttn is read here, so it must be set before the form loads. The
        ' constructor does this.
        btnContinue.Enabled = EnableContinueBttn
        If EnableContinueBttn Then
            ' Remaining trial uses are 200 minus the stored count. For example, 152 recorded uses
            ' shows 48. The integer is implicitly converted to text.
            LblNoOfUses.Text = 200 - ManageInvestRegistry.No_Of_Uses
        Else
            LblNoOfUses.Text = 0
        End If
        LblExpiryDate.Text = ManageInvestRegistry.Expiry_Date.ToShortDateString
        WebBrowserMI.Navigate(New Uri(FileUtility.AppendTerminalBackslash(ManageInvestRegistry.FilesPath) & "WebConnect.html", System.UriKind.Absolute))
        ' This second Navigate is issued straight after the local page request, so the online page
        ' is the one requested last.
        WebBrowserMI.Navigate(New Uri("http://www.portfolio-online.example/side.aspx", System.UriKind.Absolute))

    End Sub

    Private Sub BWInternetChecker_DoWork(ByVal sender As System.Object, _
    ByVal e As System.ComponentModel.DoWorkEventArgs) _
    Handles BWInternetChecker.DoWork

        Dim bw As BackgroundWorker = CType(sender, BackgroundWorker)

        ' Assign the result of the computation 
        ' to the Result property of the DoWorkEventArgs 
        ' object. This is will be available to the  
        ' RunWorkerCompleted eventhandler.
        e.Result = TimeConsumingOperation(bw)

        ' If the operation was canceled by the user,  
        ' set the DoWorkEventArgs.Cancel property to true.
        If bw.CancellationPending Then
            ' When Cancel is set, RunWorkerCompleted must not read e.Result, because it throws for
            ' a cancelled run. That is why Result is only read in the final Else branch.
            e.Cancel = True
        End If

    End Sub 'bw_DoWork
    ' Shows the result of an asynchronous operation 
    ' or any cancellation or error message.
    Private Sub BWInternetChecker_RunWorkerCompleted(ByVal sender As Object, _
    ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) _
    Handles BWInternetChecker.RunWorkerCompleted

        If e.Cancelled Then
            Console.WriteLine("Internet connection checking Operation was canceled")
        ElseIf Not e.Error Is Nothing Then
            Dim errors As String = String.Format("An error occurred: {0}", e.Error.Message)
            Console.WriteLine(errors)
        Else
            If CBool(e.Result) Then
                WebBrowserMI.Navigate(New Uri("http://www.portfolio-online.example/side.aspx", System.UriKind.Absolute))
            End If

        End If

    End Sub

    ' Checks whether an internet connection is available.
    Private Function TimeConsumingOperation(ByVal bw As BackgroundWorker) As Boolean
        Dim boolconnected As Boolean = False
        ' Every branch sets boolEvents, so this runs at most once. If cancellation is already
        ' pending, nothing is pinged and False is returned.
        While Not BWInternetChecker.CancellationPending
            Dim boolEvents As Boolean = False
            If My.Computer.Network.IsAvailable Then
                Try
                    ' The ping waits up to 2000 ms. A failed or thrown ping counts as not
                    ' connected.
                    If My.Computer.Network.Ping("www.google.com", 2000) Then
                        boolconnected = True
                        boolEvents = True
                    Else
                        boolconnected = False
                        boolEvents = True
                    End If
                Catch ex As Exception 'The ping timed out. 
                    boolconnected = False
                    boolEvents = True

                End Try
            Else
                boolconnected = False
                boolEvents = True
            End If
            If boolEvents Then
                Exit While
            End If

        End While
        Return boolconnected
    End Function


    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click

        'When closed, exit the Application
        If BWInternetChecker.IsBusy Then
            BWInternetChecker.CancelAsync()
            While BWInternetChecker.CancellationPending
                Application.DoEvents()
                Threading.Thread.Sleep(100)
            End While
        End If
        Application.Exit()

    End Sub

    Private Sub btnContinue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnContinue.Click

        'As Activation is done - load the next form for selection
        RaiseEvent EventLoadSelectEntityScreen(Me)

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LnkLblActivateNow.LinkClicked
        'Create a new form object to handle activation
        Dim objFrmActualActivator As New FrmActualActivator

        ' The handler is attached before ShowDialog so that activation during the modal dialog
        ' updates this form.
        AddHandler objFrmActualActivator.SoftwareActivatedEvent, AddressOf SoftwareActivatedEventHandler

        objFrmActualActivator.ShowDialog()
    End Sub

    Private Sub SoftwareActivatedEventHandler(ByVal argsVerdict As Boolean)
        'Method is raised by frmActualActivator form
        'Display Notification to user and enable continue button to exit
        _LblActivationNotification.Visible = True
        ' This enables Continue even when the form was created with it disabled.
        btnContinue.Enabled = True
        'hide activations controls 
        Label5.Visible = False
        LblNoOfUses.Visible = False
        Label7.Visible = False
        LblExpiryDate.Visible = False
        LnkLblActivateNow.Visible = False
    End Sub
End Class
