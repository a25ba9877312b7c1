''' <summary>
''' A dialog that lists the current entity's assets in a tree and writes the chosen asset into a
''' linked ListBox or TextBox. DrawTree rebuilds the tree on Load and on every Activated. When the
''' asset class number matches a known class, the tree is filtered by class, status and one excluded
''' asset; otherwise every asset is listed unfiltered. The Use Selected button, the context menu and
''' a double-click all go through UseSelected, which needs a linked control from a constructor or
''' SetReferencedControl. Only the button path then raises selectionComplete and hides the form.
''' </summary>
Public Class FrmAssetPicker

    Public Event Cancel(ByRef Argsform As System.Windows.Forms.Form)
    Public Event selectionComplete(ByRef Argsform As System.Windows.Forms.Form)
    ''' <summary>
    ''' Receives each selection. While it is Nothing, UseSelected only shows an error.
    ''' </summary>
    Dim objReferencedControl As System.Windows.Forms.Control


    ''' <summary>
    ''' Sets no filters and no linked control, so SetReferencedControl must be called before a
    ''' selection can be placed.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private assClassNumber As String

    Property AssetsByAssetClassNumber() As String
        Get
            Return assClassNumber
        End Get
        Set(ByVal Value As String)
            assClassNumber = Value
        End Set
    End Property

    ''' <summary>
    ''' Matched by ID rather than by reference. Nothing turns exclusion off.
    ''' </summary>
    Private _assetToExclude As Asset


    Property AssetToExclude() As Asset
        Get
            Return _assetToExclude
        End Get
        Set(ByVal Value As Asset)
            _assetToExclude = Value
        End Set
    End Property


    ''' <summary>
    ''' When the class is found, an asset is listed only if its Status equals this value exactly.
    ''' </summary>
    Private assetStat As AssetStatus

    Property assStatus() As AssetStatus
        Get
            Return assetStat
        End Get
        Set(ByVal Value As AssetStatus)
            assetStat = Value
        End Set
    End Property


    ''' <summary>
    ''' The filters must be set before the form is shown, because DrawTree reads them on Load. Later
    ''' property changes show up on the next Activated.
    ''' </summary>
    Public Sub New(ByVal argAssetClassNumber As String, ByRef argControl As Control, ByVal argAssettoExclude As Asset, ByVal status As AssetStatus)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        AssetsByAssetClassNumber = argAssetClassNumber
        AssetToExclude = argAssettoExclude
        assStatus = status
        SetReferencedControl(argControl)
    End Sub

    Public Sub New(ByRef argControl As Control)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        SetReferencedControl(argControl)

    End Sub

#Region " Form Level Events"

    Private Sub Frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Manage Cascading Help Via Utilities
        Utilities.CascadeHelp(Me, "Welcome.htm")
        DrawTree()
    End Sub

    Private Sub Frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' Rebuilding on every activation picks up changes to the asset collection, but the old
        ' nodes are removed, so any previous selection is lost.
        DrawTree()
    End Sub

#End Region

#Region " Mehtods "

    Public Sub SetReferencedControl(ByRef argControl As Control)
        objReferencedControl = argControl
    End Sub

#End Region

#Region " Control Events "

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        RaiseEvent Cancel(Me)
        ' The form is hidden rather than closed, so the instance and its settings stay available.
        Me.Visible = False

    End Sub

    Private Sub cmdUseSelected_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUseSelected.Click
        ' The result is reset first, so an OK left over from an earlier pick cannot fire the event
        ' when UseSelected exits early.
        Me.DialogResult = Windows.Forms.DialogResult.None
        UseSelected()
        ' The event fires and the form hides only when UseSelected placed an asset, which it
        ' marks by setting DialogResult to OK.
        If Me.DialogResult = Windows.Forms.DialogResult.OK Then
            RaiseEvent selectionComplete(Me)
            Me.Visible = False
        End If
    End Sub

#End Region

#Region " Private "

    Private Sub DrawTree()
        trvCards.Nodes.Clear()
        ' If no class matches, the Else branch lists all assets and ignores status and the
        ' excluded asset.
        Dim assetClass As AssetClass = GlobalValues.CurrentEntity.AssetClassCollection.GetByTypeNumber(AssetsByAssetClassNumber)

        If Not assetClass Is Nothing Then
            'Get All Card Types
            Dim nodeAllCardsType As New System.Windows.Forms.TreeNode(" All " & assetClass.Name)
            For Each oAsset As Asset In GlobalValues.CurrentEntity.AssetCollection.Items
                ' Both the class number and the status must match. The exclusion check comes after
                ' these.
                If oAsset.AssetClassNumber.Equals(AssetsByAssetClassNumber) AndAlso oAsset.Status = assStatus Then
                    'Exclude object
                    If Not AssetToExclude Is Nothing Then
                        If Not oAsset.ID.Equals(AssetToExclude.ID) Then
                            Dim nodeCardName As New System.Windows.Forms.TreeNode(oAsset.ShortName)
                            ' The Asset object is kept in Tag. The root node has no Tag, which is
                            ' how UseSelected and the menu popup reject it.
                            nodeCardName.Tag = oAsset
                            nodeAllCardsType.Nodes.Add(nodeCardName)
                        End If
                    Else
                        Dim nodeCardName As New System.Windows.Forms.TreeNode(oAsset.ShortName)
                        nodeCardName.Tag = oAsset
                        nodeAllCardsType.Nodes.Add(nodeCardName)
                    End If
                End If
            Next
            trvCards.Nodes.Add(nodeAllCardsType)

        Else
            Dim nodeAllCardsType As New System.Windows.Forms.TreeNode(" All ")
            For Each oAsset As Asset In GlobalValues.CurrentEntity.AssetCollection.Items
                Dim nodeCardName As New System.Windows.Forms.TreeNode(oAsset.ShortName)
                nodeCardName.Tag = oAsset
                nodeAllCardsType.Nodes.Add(nodeCardName)
            Next
            trvCards.Nodes.Add(nodeAllCardsType)
        End If

        Me.trvCards.ExpandAll()
    End Sub

    ''' <summary>
    ''' The checks run in order: a linked control, then a node with an Asset. Each failure returns
    ''' before DialogResult becomes OK.
    ''' </summary>
    Private Sub UseSelected()

        If objReferencedControl Is Nothing Then
            MessageBox.Show("This Asset Selector does not link to any screen.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        'Check if Node is selected
        If Me.trvCards.SelectedNode Is Nothing OrElse Me.trvCards.SelectedNode.Tag Is Nothing Then
            MessageBox.Show("Please select an Asset.", "None Selected.", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        'List Box:
        'If there is already one, don't add the same one again
        If TypeOf objReferencedControl Is ListBox Then
            Dim listBox As ListBox = objReferencedControl
            ' For a duplicate, the message is shown and the method returns without OK, so the
            ' button path neither raises the event nor hides the form.
            If listBox.Items.Contains(Me.trvCards.SelectedNode.Tag) Then
                If MessageBox.Show("The list already contains " & CType(Me.trvCards.SelectedNode.Tag, Asset).ShortName, "Duplicate.", MessageBoxButtons.OK, MessageBoxIcon.Error) = Windows.Forms.DialogResult.OK Then
                    Exit Sub
                End If

            Else
                listBox.Items.Add(Me.trvCards.SelectedNode.Tag)
            End If
        End If

        'Text Box:
        If TypeOf objReferencedControl Is TextBox Then
            Dim textBox As TextBox = objReferencedControl
            ' Tag holds the Asset itself, while Text shows only its short name.
            textBox.Tag = CType(Me.trvCards.SelectedNode.Tag, Asset)
            textBox.Text = CType(Me.trvCards.SelectedNode.Tag, Asset).ShortName
        End If

        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

#End Region

#Region " TreeView Events "

    Private Sub ctxMenuForTreeView_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxMenuForTreeView.Popup
        ' The item is disabled when nothing is selected or when the root node is selected.
        If trvCards.SelectedNode Is Nothing OrElse trvCards.SelectedNode.Tag Is Nothing Then
            MenuItem2.Text = "Select"
            MenuItem2.Enabled = False
            Exit Sub
        End If

        Dim cardName As String = (CType(trvCards.SelectedNode.Tag, Asset)).ShortName
        MenuItem2.Text = "Select " & cardName
        MenuItem2.Enabled = True
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        ' This path and double-click never reset DialogResult, raise selectionComplete or hide the
        ' form.
        UseSelected()

    End Sub

    Private Sub trvCards_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles trvCards.DoubleClick
        ' Double-clicking the root node reaches the "Please select an Asset." message, because
        ' that node has no Tag.
        UseSelected()
    End Sub

#End Region

End Class
