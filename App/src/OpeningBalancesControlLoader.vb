' Builds the opening-balance rows for the current entity's asset, liability and equity accounts on
' a background thread and returns them through the ArrayListsReady event. CreateLists starts a new
' thread that runs CreateControlCollections. That method sorts the accounts and creates one
' LoadOpeningBalanceLine for each active account of those three types, setting each row's indent,
' shading and position. It then stores the three lists in fields and raises the event. The event
' is raised on the worker thread, so handlers that touch the form must marshal back to the UI
' thread themselves.
Imports System.Threading

Public Class OpeningBalancesControlLoader
    Inherits System.ComponentModel.Component

    ''' <summary>
    ''' Registers with the designer container so the container disposes this component with its
    ''' other components.
    ''' </summary>
    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        MyClass.New()

        'Required for Windows.Forms Class Composition Designer support
        Container.Add(Me)
    End Sub

    Public Sub New()
        MyBase.New()

        'This call is required by the Component Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    'Component overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.  Do not modify it
    'using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        components = New System.ComponentModel.Container
    End Sub

#Region " Events "

    ''' <summary>
    ''' Each list holds LoadOpeningBalanceLine controls in sorted account order, already positioned
    ''' to stack top to bottom in a panel.
    ''' </summary>
    Public Event ArrayListsReady(ByVal argAsset As ArrayList, ByVal argLiability As ArrayList, ByVal argEquity As ArrayList)

#End Region

    Private objCreatorThread As Thread
    Private colTopAsset, colTopLiability, colTopEquity As ArrayList

    ''' <summary>
    ''' Returns at once; results arrive only through ArrayListsReady. Each call starts another
    ''' thread and replaces the stored thread reference.
    ''' </summary>
    Public Sub CreateLists()
        objCreatorThread = New Thread(AddressOf CreateControlCollections)
        objCreatorThread.Start()
    End Sub

    Private Sub CreateControlCollections()
        Dim colAsset As New ArrayList
        Dim colLiability As New ArrayList
        Dim colEquity As New ArrayList

        ' The copy is sorted so the entity's own collection keeps its order; ArrayList.Sort uses
        ' the default comparer, so Account must implement IComparable.
        Dim sortedAccounts As New ArrayList(GlobalValues.CurrentEntity.AccountCollection.Items)
        sortedAccounts.Sort()
        For Each acc As Account In sortedAccounts
            ' Inactive accounts and accounts of any other type get no row.
            If acc.Active AndAlso (acc.Type = AccountType.Asset OrElse acc.Type = AccountType.Equity OrElse acc.Type = AccountType.Liability) Then
                Select Case acc.Type
                    Case AccountType.Asset
                        Dim line As New LoadOpeningBalanceLine
                        line.AccountNumber = acc.Number
                        line.lblInfo.Text = acc.Number & " - " & acc.Name
                        ' Summary accounts become bold headings with no DR/CR boxes and an empty
                        ' balance.
                        If acc.IsSummary Then
                            line.BoldFont = True
                            line.ShowDRCR = False
                            line.BalanceText = ""
                        Else
                            line.BoldFont = False
                            line.ShowDRCR = True
                            line.BalanceText = Utilities.FormatAsLocalCurrency(acc.CurrentBalance, 2)
                        End If
                        ' Auto-calculate is offered for financial assets and for physical assets.
                        ' A physical asset's accumulated depreciation account does not get it;
                        ' that account is recognised by its number matching this account's number.
                        If Not acc.Asset Is Nothing Then
                            If TypeOf acc.Asset Is FinancialBase Then
                                line.AssetID = acc.Asset.ID
                                line.ShowCheckbox = True
                            ElseIf TypeOf acc.Asset Is PhysicalAsset AndAlso Not (CType(acc.Asset, PhysicalAsset).AccumulatedDepreciationAccountNumber.Equals(acc.Number)) Then
                                line.AssetID = acc.Asset.ID
                                line.ShowCheckbox = True
                            Else
                                line.AssetID = acc.Asset.ID
                                line.ShowCheckbox = False
                            End If
                        Else
                            line.AssetID = ""
                            line.ShowCheckbox = False
                        End If
                        ' Each level adds 25 px of indent, e.g. level 2 gives 50.
                        line.Indent = acc.Level * 25
                        line.AccountType = AccountType.Asset
                        ' Count before Add is this row's index, so rows 0, 2, 4 and so on are
                        ' shaded.
                        If colAsset.Count Mod 2 = 0 Then line.BackColor = SystemColors.ControlLight

                        ' Rows are 24 px apart, so index 3 lands at y = 72.
                        line.Location = New Point(0, colAsset.Count * 24)

                        colAsset.Add(line)

                    Case AccountType.Liability
                        Dim line As New LoadOpeningBalanceLine
                        line.AccountNumber = acc.Number
                        line.lblInfo.Text = acc.Number & " - " & acc.Name
                        If acc.IsSummary Then
                            line.BoldFont = True
                            line.ShowDRCR = False
                            line.BalanceText = ""
                        Else
                            line.BoldFont = False
                            line.ShowDRCR = True
                            line.BalanceText = Utilities.FormatAsLocalCurrency(acc.CurrentBalance, 2)
                        End If
                        ' Liability and equity rows never offer auto-calculate, and their AssetID
                        ' is left unset.
                        line.ShowCheckbox = False
                        line.Indent = acc.Level * 25
                        line.AccountType = AccountType.Liability
                        If colLiability.Count Mod 2 = 0 Then line.BackColor = SystemColors.ControlLight
                        line.Location = New Point(0, colLiability.Count * 24)
                        colLiability.Add(line)

                    Case AccountType.Equity
                        Dim line As New LoadOpeningBalanceLine
                        line.AccountNumber = acc.Number
                        line.lblInfo.Text = acc.Number & " - " & acc.Name
                        If acc.IsSummary Then
                            line.BoldFont = True
                            line.ShowDRCR = False
                            line.BalanceText = ""
                        Else
                            line.BoldFont = False
                            line.ShowDRCR = True
                            line.BalanceText = Utilities.FormatAsLocalCurrency(acc.CurrentBalance, 2)
                        End If
                        line.ShowCheckbox = False
                        line.Indent = acc.Level * 25
                        line.AccountType = AccountType.Equity
                        If colEquity.Count Mod 2 = 0 Then line.BackColor = SystemColors.ControlLight
                        line.Location = New Point(0, colEquity.Count * 24)
                        colEquity.Add(line)

                End Select
            End If
        Next
        ' The finished lists are kept in fields as well as passed to the event handlers.
        colTopAsset = colAsset
        colTopLiability = colLiability
        colTopEquity = colEquity

        RaiseEvent ArrayListsReady(colTopAsset, colTopLiability, colTopEquity)

    End Sub
End Class
