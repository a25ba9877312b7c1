''' <summary>
''' Lets the user browse current physical assets that need depreciation and save the current entity.
''' On load the form builds a tree of asset classes and their assets, then switches to View mode,
''' which enables the tree. Selecting an asset node stores its Tag in objCurrentItem and shows an
''' editor control for it in PnlShowGround. Selecting a node without a Tag clears and disables
''' grpMain. Every save path calls Controller.SaveCurrentEntity, and when an asset is selected it
''' first rebuilds the tree and returns to View mode.
''' </summary>
Public Class FrmProcessDepreciation

#Region "Declarations"

    ''' <summary>
    ''' Backing store for Mode; it holds the last value assigned even if that value matched neither
    ''' Edit nor View.
    ''' </summary>
    Private enuMode As FormMode
    ''' <summary>
    ''' Object tagged on the selected tree node, or Nothing when the node has no Tag; cmdSave_Click
    ''' uses it to pick the save path.
    ''' </summary>
    Private objCurrentItem As Object

#End Region

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

#Region "Form Load/Unload"

    Private Sub FrmProcessDepreciation_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Utilities.CascadeHelp(Me, "DepreciationProcessing.htm")
        ' The tree is built before switching to View, which enables it.
        DrawTree()
        Me.Mode = FormMode.View
    End Sub

#End Region

#Region "Properties And Methods"

    ''' <summary>
    ''' Get/Set, show form in edit/View mode
    ''' </summary>
    Public Property Mode() As FormMode
        Get
            Return enuMode
        End Get
        Set(ByVal Value As FormMode)
            ' View shows Save and Exit and enables the tree to pick an asset. Edit hides them,
            ' disables the tree and clears grpMain. Any other value changes no controls but is
            ' still stored.
            Select Case Value
                Case FormMode.Edit
                    btnExit.Visible = False
                    btnSave.Visible = False
                    trvItems.Enabled = False
                    Utilities.ClearControls(CType(grpMain, Control))
                    grpMain.Enabled = True
                Case FormMode.View
                    btnSave.Visible = True
                    btnExit.Visible = True
                    trvItems.Enabled = True
                    grpMain.Enabled = False
            End Select
            enuMode = Value
        End Set
    End Property

#End Region

#Region "Private Helper Functions "

    ''' <summary>
    ''' Fill Up Items details in a Tree i.e Depreciation items details
    ''' </summary>
    Private Sub DrawTree()
        ' Clearing first lets SaveChanges rebuild the tree without duplicating nodes.
        trvItems.Nodes.Clear()
        Dim objDepreciationParentNode As New TreeNode("Depreciation")
        For Each objAssetClass As AssetClass In GlobalValues.CurrentEntity.AssetClassCollection.Items
            ' Only Physical classes are listed, and the name test upper-cases first, so both
            ' "Undefined" and "UNDEFINED" are skipped.
            If objAssetClass.AssetClassType = AssetClassType.Physical AndAlso _
                Not objAssetClass.Name.ToUpper.Equals("UNDEFINED") Then
                Dim objAssetClassTreeNode As New TreeNode(objAssetClass.Name)
                ' Every asset of the entity is scanned once per class, so the work grows with
                ' classes times assets.
                For Each objAsset As Asset In GlobalValues.CurrentEntity.AssetCollection.Items
                    If objAsset.AssetClassNumber.Equals(objAssetClass.Number) AndAlso _
                       TypeOf (objAsset) Is PhysicalAsset Then
                        Dim objPhysicalAsset As PhysicalAsset = CType(objAsset, PhysicalAsset)
                        ' An asset is listed only if it is a PhysicalAsset, is Current and has
                        ' DepreciationRequired set; its node's Tag holds the asset so AfterSelect
                        ' can show it.
                        If objPhysicalAsset.Status = AssetStatus.Current Then
                            If objPhysicalAsset.DepreciationRequired Then
                                Dim objAssetTreeNode As New TreeNode(objPhysicalAsset.ShortName)
                                objAssetTreeNode.Tag = objPhysicalAsset
                                objAssetClassTreeNode.Nodes.Add(objAssetTreeNode)
                            End If
                        End If
                    End If
                Next
                ' Class nodes are added even when no asset qualified, so empty classes still
                ' appear under the root.
                objDepreciationParentNode.Nodes.Add(objAssetClassTreeNode)
            End If
        Next
        trvItems.Nodes.Add(objDepreciationParentNode)
        trvItems.ExpandAll()
    End Sub

    ''' <summary>
    ''' This function will fill the value in user controls according to Node that is being selected and show current 
    ''' Item details on screen
    ''' </summary>
    Private Sub ShowItem(ByRef ArgCurrentItem As Object)
        Dim objCurrentItem As Object = ArgCurrentItem
        ' A DepreciationItem gets a records control and a PhysicalAsset an items control, and any
        ' other object leaves the panel as it was. The tree only tags PhysicalAsset objects, so a
        ' tree selection reaches the second branch.
        If TypeOf (ArgCurrentItem) Is DepreciationItem Then
            Me.PnlShowGround.Controls.Clear()
            Dim objUclDepr As New UclDepreciationRecords(CType(ArgCurrentItem, DepreciationItem))
            objUclDepr.Location = New Point(0, 0)
            PnlShowGround.Controls.Add(objUclDepr)
        ElseIf TypeOf (ArgCurrentItem) Is PhysicalAsset Then
            Me.PnlShowGround.Controls.Clear()
            Dim objUclPhyAsser As New UclDepreciationItems(CType(ArgCurrentItem, PhysicalAsset))
            objUclPhyAsser.Location = New Point(0, 0)
            PnlShowGround.Controls.Add(objUclPhyAsser)
        End If
        objCurrentItem = Nothing
    End Sub

    Private Function ValidateInformation() As Boolean
        Return True
    End Function

    Private Function FillUpItemFromScreen(ByRef ArgsDepreciationItemObj As DepreciationItem) As DepreciationItem
        With ArgsDepreciationItemObj
        End With
        Return ArgsDepreciationItemObj
    End Function

    Private Sub SaveChanges()
        ' ValidateInformation returns True, so this branch is always taken.
        If ValidateInformation() Then
            If Not objCurrentItem Is Nothing Then
                ' Rebuilding the tree lists the entity's assets as they now stand, so an asset
                ' that is no longer Current or no longer needs depreciation drops out.
                Utilities.ClearControls(grpMain)
                DrawTree()
                Me.Mode = FormMode.View
            End If
            ' Runs whether or not an item is selected; unlike the other path in cmdSave_Click, no
            ' confirmation message is shown here.
            Controller.SaveCurrentEntity(False)
        End If
    End Sub

#End Region

#Region "Control Events"

    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Close()
    End Sub

    Private Sub trvItems_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvItems.AfterSelect
        objCurrentItem = Nothing
        ' The root and class nodes have no Tag, so picking one clears and disables grpMain and
        ' leaves objCurrentItem as Nothing.
        If Not trvItems.SelectedNode.Tag Is Nothing Then
            grpMain.Enabled = True
            Me.ShowItem(trvItems.SelectedNode.Tag)
            objCurrentItem = trvItems.SelectedNode.Tag
        Else
            Utilities.ClearControls(grpMain)
            grpMain.Enabled = False
        End If
    End Sub

    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' All three checks must pass to go through SaveChanges; otherwise the entity is still
        ' saved directly and a message confirms it.
        If Not trvItems.SelectedNode Is Nothing AndAlso Not trvItems.SelectedNode.Tag Is Nothing AndAlso Not objCurrentItem Is Nothing Then
            SaveChanges()
        Else
            Controller.SaveCurrentEntity(False)
            MessageBox.Show("Entity file has been updated and saved.", "Entity Saved", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

#End Region

End Class
