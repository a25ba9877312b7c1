Partial Class FrmCapitalGainsRulesAndCalculationsEditor
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents grpMain As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents trvItems As System.Windows.Forms.TreeView
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnAddNew As System.Windows.Forms.Button
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents _CombxAppliesTo As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents _TBxNameOfMethod As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents _DecCIndexationToApply As DecimalTextBox
    Friend WithEvents _DecCDiscountPercentage As DecimalTextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents _DecCFixedFee As DecimalTextBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents _CmBxEntityTypeAllowed As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents AttachmentsControl1 As AttachmentsControl
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents _CurrbXCostbaseMinimum As CurrencyBox
    Friend WithEvents _CurrBxCostBasemaximum As CurrencyBox
    Friend WithEvents _DecTbxOwnerShipLengthMaximumdays As DecimalTextBox
    Friend WithEvents _DecTbxOwnerShipLengthMinimumdays As DecimalTextBox
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As ManageInvestToolTip
    Friend WithEvents _DTCInstallReadyForUseControlEarliest As DateControl
    Friend WithEvents _DCSaleEnd As DateControl
    Friend WithEvents _DCSaleStart As DateControl
    Friend WithEvents _DCPurchaseEnd As DateControl
    Friend WithEvents _DCPurchaseStart As DateControl
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents _DTCInstallReadyForUseControlLatest As DateControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCapitalGainsRulesAndCalculationsEditor))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.btnRemove = New System.Windows.Forms.Button()
        Me.btnAddNew = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.trvItems = New System.Windows.Forms.TreeView()
        Me.grpMain = New System.Windows.Forms.GroupBox()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me._DTCInstallReadyForUseControlLatest = New DateControl()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me._DTCInstallReadyForUseControlEarliest = New DateControl()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me._DecTbxOwnerShipLengthMaximumdays = New DecimalTextBox()
        Me._DecTbxOwnerShipLengthMinimumdays = New DecimalTextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me._CurrBxCostBasemaximum = New CurrencyBox()
        Me._CurrbXCostbaseMinimum = New CurrencyBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me._DCSaleEnd = New DateControl()
        Me._DCSaleStart = New DateControl()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me._CmBxEntityTypeAllowed = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me._DecCFixedFee = New DecimalTextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me._DecCDiscountPercentage = New DecimalTextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me._DecCIndexationToApply = New DecimalTextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me._TBxNameOfMethod = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me._CombxAppliesTo = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.AttachmentsControl1 = New AttachmentsControl()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me._DCPurchaseEnd = New DateControl()
        Me._DCPurchaseStart = New DateControl()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New ManageInvestToolTip(Me.components)
        Me.GroupBox1.SuspendLayout
        Me.GroupBox2.SuspendLayout
        Me.GroupBox3.SuspendLayout
        Me.grpMain.SuspendLayout
        Me.GroupBox10.SuspendLayout
        Me.GroupBox8.SuspendLayout
        Me.GroupBox7.SuspendLayout
        Me.GroupBox6.SuspendLayout
        Me.GroupBox5.SuspendLayout
        Me.GroupBox9.SuspendLayout
        Me.GroupBox4.SuspendLayout
        Me.SuspendLayout
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.GroupBox1.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = false
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnSave)
        Me.GroupBox2.Controls.Add(Me.btnExit)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = false
        '
        'btnSave
        '
        Me.btnSave.Image = Global.My.Resources.Resources.Floppy
        resources.ApplyResources(Me.btnSave, "btnSave")
        Me.btnSave.Name = "btnSave"
        '
        'btnExit
        '
        Me.btnExit.Image = Global.My.Resources.Resources.Logout
        resources.ApplyResources(Me.btnExit, "btnExit")
        Me.btnExit.Name = "btnExit"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.btnRemove)
        Me.GroupBox3.Controls.Add(Me.btnAddNew)
        Me.GroupBox3.Controls.Add(Me.btnCancel)
        Me.GroupBox3.Controls.Add(Me.btnAdd)
        Me.GroupBox3.Controls.Add(Me.trvItems)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = false
        '
        'btnRemove
        '
        Me.btnRemove.Image = Global.My.Resources.Resources.Symbol_Delete
        resources.ApplyResources(Me.btnRemove, "btnRemove")
        Me.btnRemove.Name = "btnRemove"
        '
        'btnAddNew
        '
        Me.btnAddNew.Image = Global.My.Resources.Resources.Symbol_Add
        resources.ApplyResources(Me.btnAddNew, "btnAddNew")
        Me.btnAddNew.Name = "btnAddNew"
        '
        'btnCancel
        '
        Me.btnCancel.Image = Global.My.Resources.Resources.Symbol_Stop
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        '
        'btnAdd
        '
        Me.btnAdd.Image = Global.My.Resources.Resources.Symbol_Check
        resources.ApplyResources(Me.btnAdd, "btnAdd")
        Me.btnAdd.Name = "btnAdd"
        '
        'trvItems
        '
        resources.ApplyResources(Me.trvItems, "trvItems")
        Me.trvItems.ItemHeight = 16
        Me.trvItems.Name = "trvItems"
        '
        'grpMain
        '
        Me.grpMain.Controls.Add(Me.GroupBox10)
        Me.grpMain.Controls.Add(Me.GroupBox8)
        Me.grpMain.Controls.Add(Me.GroupBox7)
        Me.grpMain.Controls.Add(Me.GroupBox6)
        Me.grpMain.Controls.Add(Me.GroupBox5)
        Me.grpMain.Controls.Add(Me.GroupBox9)
        Me.grpMain.Controls.Add(Me.GroupBox4)
        resources.ApplyResources(Me.grpMain, "grpMain")
        Me.grpMain.Name = "grpMain"
        Me.grpMain.TabStop = false
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me._DTCInstallReadyForUseControlLatest)
        Me.GroupBox10.Controls.Add(Me.Label23)
        Me.GroupBox10.Controls.Add(Me.Label24)
        Me.GroupBox10.Controls.Add(Me._DTCInstallReadyForUseControlEarliest)
        Me.GroupBox10.Controls.Add(Me.Label22)
        resources.ApplyResources(Me.GroupBox10, "GroupBox10")
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.TabStop = false
        '
        '_DTCInstallReadyForUseControlLatest
        '
        Me._DTCInstallReadyForUseControlLatest.DateValue = New Date(CType(0,Long))
        resources.ApplyResources(Me._DTCInstallReadyForUseControlLatest, "_DTCInstallReadyForUseControlLatest")
        Me._DTCInstallReadyForUseControlLatest.Name = "_DTCInstallReadyForUseControlLatest"
        Me._DTCInstallReadyForUseControlLatest.ReadOnly = false
        Me._DTCInstallReadyForUseControlLatest.SeparatorCharacter = "/"
        Me._DTCInstallReadyForUseControlLatest.ToolTipText = ""
        '
        'Label23
        '
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.Name = "Label23"
        '
        'Label24
        '
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.Name = "Label24"
        '
        '_DTCInstallReadyForUseControlEarliest
        '
        Me._DTCInstallReadyForUseControlEarliest.DateValue = New Date(CType(0,Long))
        resources.ApplyResources(Me._DTCInstallReadyForUseControlEarliest, "_DTCInstallReadyForUseControlEarliest")
        Me._DTCInstallReadyForUseControlEarliest.Name = "_DTCInstallReadyForUseControlEarliest"
        Me._DTCInstallReadyForUseControlEarliest.ReadOnly = false
        Me._DTCInstallReadyForUseControlEarliest.SeparatorCharacter = "/"
        Me._DTCInstallReadyForUseControlEarliest.ToolTipText = ""
        '
        'Label22
        '
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.Name = "Label22"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me._DecTbxOwnerShipLengthMaximumdays)
        Me.GroupBox8.Controls.Add(Me._DecTbxOwnerShipLengthMinimumdays)
        Me.GroupBox8.Controls.Add(Me.Label16)
        Me.GroupBox8.Controls.Add(Me.Label17)
        Me.GroupBox8.Controls.Add(Me.Label18)
        resources.ApplyResources(Me.GroupBox8, "GroupBox8")
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.TabStop = false
        '
        '_DecTbxOwnerShipLengthMaximumdays
        '
        Me._DecTbxOwnerShipLengthMaximumdays.DecimalPlaces = 2
        Me._DecTbxOwnerShipLengthMaximumdays.EnforceDecimalPlaces = false
        resources.ApplyResources(Me._DecTbxOwnerShipLengthMaximumdays, "_DecTbxOwnerShipLengthMaximumdays")
        Me._DecTbxOwnerShipLengthMaximumdays.Name = "_DecTbxOwnerShipLengthMaximumdays"
        Me.ToolTip1.SetToolTip(Me._DecTbxOwnerShipLengthMaximumdays, resources.GetString("_DecTbxOwnerShipLengthMaximumdays.ToolTip"))
        '
        '_DecTbxOwnerShipLengthMinimumdays
        '
        Me._DecTbxOwnerShipLengthMinimumdays.DecimalPlaces = 2
        Me._DecTbxOwnerShipLengthMinimumdays.EnforceDecimalPlaces = false
        resources.ApplyResources(Me._DecTbxOwnerShipLengthMinimumdays, "_DecTbxOwnerShipLengthMinimumdays")
        Me._DecTbxOwnerShipLengthMinimumdays.Name = "_DecTbxOwnerShipLengthMinimumdays"
        Me.ToolTip1.SetToolTip(Me._DecTbxOwnerShipLengthMinimumdays, resources.GetString("_DecTbxOwnerShipLengthMinimumdays.ToolTip"))
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me._CurrBxCostBasemaximum)
        Me.GroupBox7.Controls.Add(Me._CurrbXCostbaseMinimum)
        Me.GroupBox7.Controls.Add(Me.Label13)
        Me.GroupBox7.Controls.Add(Me.Label14)
        Me.GroupBox7.Controls.Add(Me.Label15)
        resources.ApplyResources(Me.GroupBox7, "GroupBox7")
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.TabStop = false
        '
        '_CurrBxCostBasemaximum
        '
        Me._CurrBxCostBasemaximum.DecimalPlaces = 2
        Me._CurrBxCostBasemaximum.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me._CurrBxCostBasemaximum.EnforceDecimalPlaces = false
        resources.ApplyResources(Me._CurrBxCostBasemaximum, "_CurrBxCostBasemaximum")
        Me._CurrBxCostBasemaximum.Name = "_CurrBxCostBasemaximum"
        Me.ToolTip1.SetToolTip(Me._CurrBxCostBasemaximum, resources.GetString("_CurrBxCostBasemaximum.ToolTip"))
        '
        '_CurrbXCostbaseMinimum
        '
        Me._CurrbXCostbaseMinimum.DecimalPlaces = 2
        Me._CurrbXCostbaseMinimum.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me._CurrbXCostbaseMinimum.EnforceDecimalPlaces = false
        resources.ApplyResources(Me._CurrbXCostbaseMinimum, "_CurrbXCostbaseMinimum")
        Me._CurrbXCostbaseMinimum.Name = "_CurrbXCostbaseMinimum"
        Me.ToolTip1.SetToolTip(Me._CurrbXCostbaseMinimum, resources.GetString("_CurrbXCostbaseMinimum.ToolTip"))
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me._DCSaleEnd)
        Me.GroupBox6.Controls.Add(Me._DCSaleStart)
        Me.GroupBox6.Controls.Add(Me.Label5)
        Me.GroupBox6.Controls.Add(Me.Label6)
        Me.GroupBox6.Controls.Add(Me.Label7)
        resources.ApplyResources(Me.GroupBox6, "GroupBox6")
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.TabStop = false
        '
        '_DCSaleEnd
        '
        Me._DCSaleEnd.DateValue = New Date(CType(0,Long))
        resources.ApplyResources(Me._DCSaleEnd, "_DCSaleEnd")
        Me._DCSaleEnd.Name = "_DCSaleEnd"
        Me._DCSaleEnd.ReadOnly = false
        Me._DCSaleEnd.SeparatorCharacter = "/"
        Me._DCSaleEnd.ToolTipText = ""
        '
        '_DCSaleStart
        '
        Me._DCSaleStart.DateValue = New Date(CType(0,Long))
        resources.ApplyResources(Me._DCSaleStart, "_DCSaleStart")
        Me._DCSaleStart.Name = "_DCSaleStart"
        Me._DCSaleStart.ReadOnly = false
        Me._DCSaleStart.SeparatorCharacter = "/"
        Me._DCSaleStart.ToolTipText = ""
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me._CmBxEntityTypeAllowed)
        Me.GroupBox5.Controls.Add(Me.Label19)
        Me.GroupBox5.Controls.Add(Me._DecCFixedFee)
        Me.GroupBox5.Controls.Add(Me.Label12)
        Me.GroupBox5.Controls.Add(Me._DecCDiscountPercentage)
        Me.GroupBox5.Controls.Add(Me.Label11)
        Me.GroupBox5.Controls.Add(Me._DecCIndexationToApply)
        Me.GroupBox5.Controls.Add(Me.Label10)
        Me.GroupBox5.Controls.Add(Me._TBxNameOfMethod)
        Me.GroupBox5.Controls.Add(Me.Label9)
        Me.GroupBox5.Controls.Add(Me._CombxAppliesTo)
        Me.GroupBox5.Controls.Add(Me.Label8)
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.TabStop = false
        '
        '_CmBxEntityTypeAllowed
        '
        Me._CmBxEntityTypeAllowed.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me._CmBxEntityTypeAllowed, "_CmBxEntityTypeAllowed")
        Me._CmBxEntityTypeAllowed.Name = "_CmBxEntityTypeAllowed"
        Me.ToolTip1.SetToolTip(Me._CmBxEntityTypeAllowed, resources.GetString("_CmBxEntityTypeAllowed.ToolTip"))
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        '
        '_DecCFixedFee
        '
        Me._DecCFixedFee.DecimalPlaces = 2
        Me._DecCFixedFee.EnforceDecimalPlaces = false
        resources.ApplyResources(Me._DecCFixedFee, "_DecCFixedFee")
        Me._DecCFixedFee.Name = "_DecCFixedFee"
        Me.ToolTip1.SetToolTip(Me._DecCFixedFee, resources.GetString("_DecCFixedFee.ToolTip"))
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        '_DecCDiscountPercentage
        '
        Me._DecCDiscountPercentage.DecimalPlaces = 6
        Me._DecCDiscountPercentage.EnforceDecimalPlaces = false
        resources.ApplyResources(Me._DecCDiscountPercentage, "_DecCDiscountPercentage")
        Me._DecCDiscountPercentage.Name = "_DecCDiscountPercentage"
        Me.ToolTip1.SetToolTip(Me._DecCDiscountPercentage, resources.GetString("_DecCDiscountPercentage.ToolTip"))
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        '_DecCIndexationToApply
        '
        Me._DecCIndexationToApply.DecimalPlaces = 6
        Me._DecCIndexationToApply.EnforceDecimalPlaces = false
        resources.ApplyResources(Me._DecCIndexationToApply, "_DecCIndexationToApply")
        Me._DecCIndexationToApply.Name = "_DecCIndexationToApply"
        Me.ToolTip1.SetToolTip(Me._DecCIndexationToApply, resources.GetString("_DecCIndexationToApply.ToolTip"))
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        '_TBxNameOfMethod
        '
        resources.ApplyResources(Me._TBxNameOfMethod, "_TBxNameOfMethod")
        Me._TBxNameOfMethod.Name = "_TBxNameOfMethod"
        Me.ToolTip1.SetToolTip(Me._TBxNameOfMethod, resources.GetString("_TBxNameOfMethod.ToolTip"))
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        '_CombxAppliesTo
        '
        Me._CombxAppliesTo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._CombxAppliesTo.DropDownWidth = 250
        resources.ApplyResources(Me._CombxAppliesTo, "_CombxAppliesTo")
        Me._CombxAppliesTo.Name = "_CombxAppliesTo"
        Me.ToolTip1.SetToolTip(Me._CombxAppliesTo, resources.GetString("_CombxAppliesTo.ToolTip"))
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.Label21)
        Me.GroupBox9.Controls.Add(Me.AttachmentsControl1)
        resources.ApplyResources(Me.GroupBox9, "GroupBox9")
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.TabStop = false
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.Name = "Label21"
        '
        'AttachmentsControl1
        '
        resources.ApplyResources(Me.AttachmentsControl1, "AttachmentsControl1")
        Me.AttachmentsControl1.Name = "AttachmentsControl1"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me._DCPurchaseEnd)
        Me.GroupBox4.Controls.Add(Me._DCPurchaseStart)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Controls.Add(Me.Label2)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = false
        '
        '_DCPurchaseEnd
        '
        Me._DCPurchaseEnd.DateValue = New Date(CType(0,Long))
        resources.ApplyResources(Me._DCPurchaseEnd, "_DCPurchaseEnd")
        Me._DCPurchaseEnd.Name = "_DCPurchaseEnd"
        Me._DCPurchaseEnd.ReadOnly = false
        Me._DCPurchaseEnd.SeparatorCharacter = "/"
        Me._DCPurchaseEnd.ToolTipText = ""
        '
        '_DCPurchaseStart
        '
        Me._DCPurchaseStart.DateValue = New Date(CType(0,Long))
        resources.ApplyResources(Me._DCPurchaseStart, "_DCPurchaseStart")
        Me._DCPurchaseStart.Name = "_DCPurchaseStart"
        Me._DCPurchaseStart.ReadOnly = false
        Me._DCPurchaseStart.SeparatorCharacter = "/"
        Me._DCPurchaseStart.ToolTipText = ""
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'ToolTip1
        '
        resources.ApplyResources(Me.ToolTip1, "ToolTip1")
        '
        'FrmCapitalGainsRulesAndCalculationsEditor
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.grpMain)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.MaximizeBox = false
        Me.Name = "FrmCapitalGainsRulesAndCalculationsEditor"
        Me.GroupBox1.ResumeLayout(false)
        Me.GroupBox2.ResumeLayout(false)
        Me.GroupBox3.ResumeLayout(false)
        Me.grpMain.ResumeLayout(false)
        Me.GroupBox10.ResumeLayout(false)
        Me.GroupBox8.ResumeLayout(false)
        Me.GroupBox8.PerformLayout
        Me.GroupBox7.ResumeLayout(false)
        Me.GroupBox7.PerformLayout
        Me.GroupBox6.ResumeLayout(false)
        Me.GroupBox5.ResumeLayout(false)
        Me.GroupBox5.PerformLayout
        Me.GroupBox9.ResumeLayout(false)
        Me.GroupBox4.ResumeLayout(false)
        Me.ResumeLayout(false)

    End Sub

End Class
