Imports System.Threading

''' <summary>
''' Builds the chart-of-accounts tree off the UI thread and hands back the top-level nodes through
''' NodesReady.
''' </summary>
Public Class TreeViewMaker
    Inherits System.ComponentModel.Component

    ''' <summary>
    ''' Raised on the worker thread, so handlers must marshal to the UI thread before touching any
    ''' control.
    ''' </summary>
    Public Event NodesReady(ByVal colTopNodes As ArrayList)

    Dim objCreatorThread As Thread
    Public blnIncludeInactive As Boolean
    Dim objTreeView As TreeView


#Region " Component Designer generated code "

    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        MyClass.New()

        'Required for Windows.Forms Class Composition Designer support
        Container.Add(Me)
    End Sub

    Public Sub New()
        MyBase.New()

        'This call is required by the Component Designer.
        InitializeComponent()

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

#End Region

    ' Creates the treeview on a seperate thread so as not to piss off the user
    Public Sub CreateTreeView()

        ' Every call starts a new thread and overwrites the previous thread reference.
        objCreatorThread = New Thread(New ThreadStart(AddressOf DrawTreeView))
        objCreatorThread.Start()

    End Sub

    ' Fired on a seperate thread to draw the treeview
    Private Sub DrawTreeView()

        Dim objTreeViewNew As New System.Windows.Forms.TreeView
        ' With 40 accounts this gives 2.5. An empty account collection is treated as one
        ' account here, giving 100.
        Dim intNodeCount As Decimal = 100D / Math.Max(1, GlobalValues.CurrentEntity.AccountCollection.Items.Count)

        'Clear the nodes
        objTreeViewNew.Nodes.Clear()

        'Instantiate all of the objects you'll need for this to work
        Dim colNodesInOrder As ArrayList
        Dim colLoadedNodes As New ArrayList

        ' Put the accounts in order
        colNodesInOrder = New ArrayList(GlobalValues.CurrentEntity.AccountCollection.Items)
        ' Parent lookup searches only nodes already created, so this order must put each parent
        ' before its sub-accounts. Otherwise the sub-account lands at the root.
        colNodesInOrder.Sort()

        ' Now we've got them in order, let's process them.
        For Each objAccount As Account In colNodesInOrder
            ' A skipped inactive account never enters colLoadedNodes, so its sub-accounts are
            ' added at the root.
            If (Not blnIncludeInactive) AndAlso Not objAccount.Active Then GoTo NextItem
            Dim objCreatedNode As TreeNode
            Dim tnDestNode As TreeNode = Nothing
            For Each objNode As TreeNode In colLoadedNodes
                ' The match is exact and case-sensitive after trimming both numbers. If numbers
                ' are duplicated, the first loaded node wins.
                If DirectCast(objNode.Tag, Account).Number.Trim.Equals(objAccount.ParentNumber.Trim) Then
                    tnDestNode = objNode
                    Exit For
                End If
            Next

            ' Create the node
            objCreatedNode = New TreeNode(objAccount.Number & " :: " & objAccount.Name)
            objCreatedNode.Tag = objAccount
            ' Image 0 is shown while a node is selected and image 1 otherwise.
            objCreatedNode.SelectedImageIndex = 0
            objCreatedNode.ImageIndex = 1

            ' Set the colouring
            If objAccount.IsSummary Then objCreatedNode.BackColor = Color.Lavender
            If Not objAccount.Active Then objCreatedNode.ForeColor = Color.Gray

            ' Well, did we get one
            If (Not tnDestNode Is Nothing) Then
                ' Let's graft it on and move on!
                tnDestNode.Nodes.Add(objCreatedNode)
                ' Every created node is recorded so that later accounts can attach beneath it.
                colLoadedNodes.Add(objCreatedNode)
            Else
                ' Insert it
                objTreeViewNew.Nodes.Add(objCreatedNode)
                ' Root nodes are recorded too, so their sub-accounts can find them.
                colLoadedNodes.Add(objCreatedNode)
            End If

NextItem:
        Next

        'Set the original
        objTreeView = objTreeViewNew

        ' Fire the event
        RaiseEvent NodesReady(New ArrayList(objTreeViewNew.Nodes))

    End Sub

End Class
