' Hosts the classic home menu, which swaps one sub-panel at a time into pnlMain and shows a web
' page in wbrMainMenu. Load shows the default menu panel, makes sure the current entity has
' WebPreferences, and then calls LoadPage. LoadPage checks connectivity, builds a query string
' from the user, the preference flags and the DNS server addresses of every network interface, and
' navigates only when connected. The Show… methods are public so the hosted panels can call back
' to switch to one another.
Imports System.Text

Public Class FrmMainMenuClassic

    Public objReference As FrmMain
    Private BlnInternetConnected As Boolean
    Private StrWebAddress As String

    Public Property WebAddressParameters() As String
        Get
            Return StrWebAddress
        End Get
        Set(ByVal Value As String)
            StrWebAddress = Value
        End Set
    End Property

    Public Property InternetConnected() As Boolean
        Get
            Return BlnInternetConnected

        End Get
        Set(ByVal Value As Boolean)
            BlnInternetConnected = Value
        End Set
    End Property

    Private Delegate Sub LabelHandler()


    Private Sub FrmMainMenuClassic_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' Registers this form as the parent's current main menu each time it is activated; the
        ' cast fails unless ParentForm is a FrmMain.
        CType(Me.ParentForm, FrmMain).MainMenu = Me
    End Sub


    Private Sub FrmMainMenuClassic_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Utilities.CascadeHelp(Me, "MainMenu.htm")

        'show the default main menu selection
        Dim objMainMenuPanel As New UclMainMenuPanel(Me)

        ShowSubPanel(objMainMenuPanel)

        ' LoadPage reads four WebPreferences members, so this must run before it.
        If GlobalValues.CurrentEntity.WebPreferences Is Nothing Then
            GlobalValues.CurrentEntity.WebPreferences = New WebPreferences
        End If

        LoadPage()

    End Sub

    ''' <summary>
    ''' Replaces whatever is in pnlMain with argPanel, pinned at the top-left corner.
    ''' </summary>
    Public Sub ShowSubPanel(ByVal argPanel As Control)

        ' Loops backwards because disposing a child control removes it from this collection, which
        ' would make a forward index skip controls.
        For i As Integer = Me.pnlMain.Controls.Count - 1 To 0 Step -1
            Me.pnlMain.Controls(i).Dispose()
        Next
        Me.pnlMain.Controls.Clear()
        argPanel.Location = New Point(0, 0)
        Me.pnlMain.Controls.Add(argPanel)

    End Sub
    Public Sub ShowManageAssetsPanel()
        Dim objManageAssetsPanel As New UclManageAssetsPanel(Me)
        ShowSubPanel(objManageAssetsPanel)

    End Sub

    Public Sub ShowCashJournalPanel()
        Dim objCashJournalPanel As New UclCashJournalPanel(Me)
        ShowSubPanel(objCashJournalPanel)

    End Sub
    Public Sub ShowReportingAnalysisPanel()
        Dim objReportingAnalysisPanel As New UclReportingAnalysisPanel(Me)
        ShowSubPanel(objReportingAnalysisPanel)
    End Sub

    Public Sub ShowStrategyAdminPanel()
        Dim objStrategyAdminPanel As New UclStrategyAdminPanel(Me)
        ShowSubPanel(objStrategyAdminPanel)

    End Sub

    Public Sub ShowSetupPanel()
        Dim objSetupPanel As New UclSetupPanel(Me)
        ShowSubPanel(objSetupPanel)

    End Sub

    Public Sub ShowMainMenuPanel()
        Dim objMainMenuPanel As New UclMainMenuPanel(Me)
        ShowSubPanel(objMainMenuPanel)
    End Sub

    ''' <summary>
    ''' Unlike most panels here, the physical add/sell, sell-financial and taxes panels get no
    ''' reference to this form.
    ''' </summary>
    Public Sub ShowAddPhysicalAssetListPanel()
        Dim objAddPhysicalAssetListPanel As New AddPhysicalAssetPanel
        ShowSubPanel(objAddPhysicalAssetListPanel)
    End Sub

    Public Sub ShowAddFinancialAssetListPanel()
        Dim objAddFinancialAssetListPanel As New UclAddFinancialAssetsListPanel(Me)
        ShowSubPanel(objAddFinancialAssetListPanel)
    End Sub

    Public Sub ShowSellPhysicalAssetListPanel()
        Dim objAddPhysicalAssetListPanel As New SellPhysicalAssetPanel
        ShowSubPanel(objAddPhysicalAssetListPanel)
    End Sub

    Public Sub ShowSellFinancialAssetListPanel()
        Dim objAddFinancialAssetListPanel As New SellFinancialAssetPanel
        ShowSubPanel(objAddFinancialAssetListPanel)
    End Sub

    Public Sub ShowCorporateActionsPanel()
        Dim objCorporateActionsPanel As New UclCorporateActionsPanel(Me)
        ShowSubPanel(objCorporateActionsPanel)
    End Sub

    Public Sub ShowTaxesPanel()
        Dim objTaxesPanel As New TaxesPanel
        ShowSubPanel(objTaxesPanel)
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Public Sub New(ByVal argReference As FrmMain)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        Me.objReference = argReference
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' A failed connectivity check or navigation is swallowed: InternetConnected keeps its last
    ''' value, which starts as False, and no page loads.
    ''' </summary>
    Private Sub LoadPage()

        Dim BlnExit As Boolean
        Dim intCount As Integer

        Try
            BlnExit = InternetConnectionChecker.IsInternetConnected("http://www.google.com.au")
            If (BlnExit = True) Then
                InternetConnected = True

            Else
                InternetConnected = False

            End If

        Catch ex As Exception

        End Try

        ' Cleared first, so the address stays empty whenever the check finds no connection.
        StrWebAddress = String.Empty

        'Populate the querystring
        Dim header As New StringBuilder
        'Start with the parameter
        header.Append("userid=" & ManageInvestRegistry.User_ID & "&")

        'Version
        header.Append("versionnumber=20075&")
        header.Append("versionletter=0&")

        ' The preference values go into the URL as their string forms, without URL encoding.
        header.Append("mnews=" & GlobalValues.CurrentEntity.WebPreferences.ElsaRexNews & "&")
        header.Append("mspec=" & GlobalValues.CurrentEntity.WebPreferences.ElsaRexSpecialOffer & "&")
        header.Append("anews=" & GlobalValues.CurrentEntity.WebPreferences.AffiliateNews & "&")
        header.Append("aspec=" & GlobalValues.CurrentEntity.WebPreferences.AffiliateSpecialOffer)

        ' Adds each DNS server of every interface as a numbered parameter, with one counter shared
        ' across interfaces. For example, one interface with one server and another with two give
        ' ip0, ip1 and ip2. Each entry brings its own leading "&" because the "aspec" parameter
        ' has no trailing one.
        For Each netInterface As System.Net.NetworkInformation.NetworkInterface In System.Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces
            Dim ipProperties As System.Net.NetworkInformation.IPInterfaceProperties = netInterface.GetIPProperties
            Dim dnsAddresses As System.Net.NetworkInformation.IPAddressCollection = ipProperties.DnsAddresses
            If dnsAddresses.Count > 0 Then
                For Each ipAddress As System.Net.IPAddress In dnsAddresses
                    header.Append("&ip" & intCount & "=" & ipAddress.ToString)
                    intCount = intCount + 1
                Next
            End If
        Next

        Try
            If InternetConnected = True Then
                Dim str As String = "http://www.menuportal.example/" & _
                        "miweb.aspx?" & _
                        header.ToString
                WebAddressParameters = str
                wbrMainMenu.Navigate(WebAddressParameters)
                ' A full refresh runs right after the navigation request.
                wbrMainMenu.Refresh(WebBrowserRefreshOption.Completely)

            End If
        Catch ex As Exception

        End Try

    End Sub


End Class
