<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMainMenu
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents pnlMainMenuBrowser As System.Windows.Forms.Panel
    Friend WithEvents wbrMainMenu As System.Windows.Forms.WebBrowser
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tbpAssetAllocations As System.Windows.Forms.TabPage
    Friend WithEvents tbpMktValues As System.Windows.Forms.TabPage
    Friend WithEvents tbpIncomeSpending As System.Windows.Forms.TabPage
    Friend WithEvents tbpAssetAllocCashFlow As System.Windows.Forms.TabPage
    Friend WithEvents tbpMainMenu As System.Windows.Forms.TabPage
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents lblDestinations As System.Windows.Forms.Label
    Friend WithEvents lblSources As System.Windows.Forms.Label
    Friend WithEvents lnkMoreDetailSpending As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkMoreDetailIncome As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkMoreDetailMarketValues As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkMoreDetailAssetAllocations As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkRevalueAssets As System.Windows.Forms.LinkLabel
    Private WithEvents chrtPlannedvsActual As DravoTec.WinForms.Chart
    Private WithEvents chrtAssetValues As DravoTec.WinForms.Chart
    Private WithEvents chrtIncome As DravoTec.WinForms.Chart
    Private WithEvents chrtSpending As DravoTec.WinForms.Chart
    Friend WithEvents dtgAssetCategories As System.Windows.Forms.DataGridView
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents dtgCashMovement As System.Windows.Forms.DataGridView
    Friend WithEvents pnlMain As System.Windows.Forms.Panel

    '''<summary>
    ''' Required method for Designer support - do not modify
    ''' the contents of this method with the code editor.
    '''</summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMainMenu))
        Dim GradientBackground16 As DravoTec.WinForms.Adornments.GradientBackground = New DravoTec.WinForms.Adornments.GradientBackground
        Dim TitleDockable10 As DravoTec.WinForms.TitleDockable = New DravoTec.WinForms.TitleDockable
        Dim GradientBackground17 As DravoTec.WinForms.Adornments.GradientBackground = New DravoTec.WinForms.Adornments.GradientBackground
        Dim TitleDockable11 As DravoTec.WinForms.TitleDockable = New DravoTec.WinForms.TitleDockable
        Dim GradientBackground18 As DravoTec.WinForms.Adornments.GradientBackground = New DravoTec.WinForms.Adornments.GradientBackground
        Dim TitleDockable12 As DravoTec.WinForms.TitleDockable = New DravoTec.WinForms.TitleDockable
        Dim GradientBackground19 As DravoTec.WinForms.Adornments.GradientBackground = New DravoTec.WinForms.Adornments.GradientBackground
        Dim TitleDockable13 As DravoTec.WinForms.TitleDockable = New DravoTec.WinForms.TitleDockable
        Me.pnlMainMenuBrowser = New System.Windows.Forms.Panel()
        Me.wbrMainMenu = New System.Windows.Forms.WebBrowser()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tbpAssetAllocations = New System.Windows.Forms.TabPage()
        Me.lnkMoreDetailAssetAllocations = New System.Windows.Forms.LinkLabel()
        Me.chrtPlannedvsActual = New DravoTec.WinForms.Chart()
        Me.tbpMktValues = New System.Windows.Forms.TabPage()
        Me.lnkRevalueAssets = New System.Windows.Forms.LinkLabel()
        Me.lnkMoreDetailMarketValues = New System.Windows.Forms.LinkLabel()
        Me.chrtAssetValues = New DravoTec.WinForms.Chart()
        Me.tbpIncomeSpending = New System.Windows.Forms.TabPage()
        Me.lblDestinations = New System.Windows.Forms.Label()
        Me.lblSources = New System.Windows.Forms.Label()
        Me.lnkMoreDetailSpending = New System.Windows.Forms.LinkLabel()
        Me.lnkMoreDetailIncome = New System.Windows.Forms.LinkLabel()
        Me.chrtSpending = New DravoTec.WinForms.Chart()
        Me.chrtIncome = New DravoTec.WinForms.Chart()
        Me.tbpAssetAllocCashFlow = New System.Windows.Forms.TabPage()
        Me.tbpMainMenu = New System.Windows.Forms.TabPage()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.dtgCashMovement = New System.Windows.Forms.DataGridView()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.dtgAssetCategories = New System.Windows.Forms.DataGridView()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.pnlMainMenuBrowser.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.tbpAssetAllocations.SuspendLayout()
        CType(Me.chrtPlannedvsActual, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpMktValues.SuspendLayout()
        CType(Me.chrtAssetValues, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpIncomeSpending.SuspendLayout()
        CType(Me.chrtSpending, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chrtIncome, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpAssetAllocCashFlow.SuspendLayout()
        Me.tbpMainMenu.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        CType(Me.dtgCashMovement, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtgAssetCategories, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlMainMenuBrowser
        '
        Me.pnlMainMenuBrowser.Controls.Add(Me.wbrMainMenu)
        Me.pnlMainMenuBrowser.Location = New System.Drawing.Point(9, 69)
        Me.pnlMainMenuBrowser.Name = "pnlMainMenuBrowser"
        Me.pnlMainMenuBrowser.Size = New System.Drawing.Size(275, 500)
        Me.pnlMainMenuBrowser.TabIndex = 19
        '
        'wbrMainMenu
        '
        Me.wbrMainMenu.Location = New System.Drawing.Point(-2, -2)
        Me.wbrMainMenu.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wbrMainMenu.Name = "wbrMainMenu"
        Me.wbrMainMenu.ScrollBarsEnabled = False
        Me.wbrMainMenu.Size = New System.Drawing.Size(275, 500)
        Me.wbrMainMenu.TabIndex = 16
        Me.wbrMainMenu.Url = New System.Uri("", System.UriKind.Relative)
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(31, 6)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(221, 57)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox1.TabIndex = 22
        Me.PictureBox1.TabStop = False
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Location = New System.Drawing.Point(66, 571)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(139, 13)
        Me.LinkLabel2.TabIndex = 26
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "Configure Dynamic Content"
        Me.LinkLabel2.Visible = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tbpAssetAllocations)
        Me.TabControl1.Controls.Add(Me.tbpMktValues)
        Me.TabControl1.Controls.Add(Me.tbpIncomeSpending)
        Me.TabControl1.Location = New System.Drawing.Point(283, 302)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(680, 276)
        Me.TabControl1.TabIndex = 1
        '
        'tbpAssetAllocations
        '
        Me.tbpAssetAllocations.Controls.Add(Me.lnkMoreDetailAssetAllocations)
        Me.tbpAssetAllocations.Controls.Add(Me.chrtPlannedvsActual)
        Me.tbpAssetAllocations.Location = New System.Drawing.Point(4, 22)
        Me.tbpAssetAllocations.Name = "tbpAssetAllocations"
        Me.tbpAssetAllocations.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpAssetAllocations.Size = New System.Drawing.Size(672, 250)
        Me.tbpAssetAllocations.TabIndex = 0
        Me.tbpAssetAllocations.Text = "Asset Allocations"
        Me.tbpAssetAllocations.UseVisualStyleBackColor = True
        '
        'lnkMoreDetailAssetAllocations
        '
        Me.lnkMoreDetailAssetAllocations.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lnkMoreDetailAssetAllocations.Location = New System.Drawing.Point(580, 3)
        Me.lnkMoreDetailAssetAllocations.Name = "lnkMoreDetailAssetAllocations"
        Me.lnkMoreDetailAssetAllocations.Size = New System.Drawing.Size(82, 13)
        Me.lnkMoreDetailAssetAllocations.TabIndex = 4
        Me.lnkMoreDetailAssetAllocations.TabStop = True
        Me.lnkMoreDetailAssetAllocations.Text = "more detail..."
        Me.lnkMoreDetailAssetAllocations.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chrtPlannedvsActual
        '
        Me.chrtPlannedvsActual.AllSeries.BarShape = DravoTec.WinForms.BarShape.Bar
        Me.chrtPlannedvsActual.AllSeries.Gallery = DravoTec.WinForms.Gallery.Bar
        Me.chrtPlannedvsActual.AllSeries.PointLabels.BackColor = System.Drawing.Color.Transparent
        Me.chrtPlannedvsActual.AllSeries.PointLabels.BorderColor = System.Drawing.Color.Transparent
        Me.chrtPlannedvsActual.AllSeries.PointLabels.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.chrtPlannedvsActual.AllSeries.PointLabels.Visible = True
        Me.chrtPlannedvsActual.AxisX.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.chrtPlannedvsActual.AxisX.Title.Text = ""
        Me.chrtPlannedvsActual.AxisY.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.chrtPlannedvsActual.AxisY.LabelsFormat.Decimals = 2
        Me.chrtPlannedvsActual.AxisY.LabelsFormat.Format = DravoTec.WinForms.AxisFormat.Percentage
        Me.chrtPlannedvsActual.AxisY.Title.Text = ""
        GradientBackground16.ColorFrom = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.chrtPlannedvsActual.Background = GradientBackground16
        Me.chrtPlannedvsActual.Border = New DravoTec.WinForms.Adornments.SimpleBorder(DravoTec.WinForms.Adornments.SimpleBorderType.None, System.Drawing.Color.FromArgb(CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(138, Byte), Integer)))
        Me.chrtPlannedvsActual.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chrtPlannedvsActual.Location = New System.Drawing.Point(3, 3)
        Me.chrtPlannedvsActual.Name = "chrtPlannedvsActual"
        Me.chrtPlannedvsActual.RandomData.Series = 2
        Me.chrtPlannedvsActual.Size = New System.Drawing.Size(666, 244)
        Me.chrtPlannedvsActual.TabIndex = 0
        TitleDockable10.Font = New System.Drawing.Font("Tahoma", 8.0!)
        TitleDockable10.Text = "Asset Allocations by Category (based on most recent revaluations)"
        Me.chrtPlannedvsActual.Titles.AddRange(New DravoTec.WinForms.TitleDockable() {TitleDockable10})
        Me.chrtPlannedvsActual.View3D.Enabled = True
        '
        'tbpMktValues
        '
        Me.tbpMktValues.Controls.Add(Me.lnkRevalueAssets)
        Me.tbpMktValues.Controls.Add(Me.lnkMoreDetailMarketValues)
        Me.tbpMktValues.Controls.Add(Me.chrtAssetValues)
        Me.tbpMktValues.Location = New System.Drawing.Point(4, 22)
        Me.tbpMktValues.Name = "tbpMktValues"
        Me.tbpMktValues.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpMktValues.Size = New System.Drawing.Size(672, 250)
        Me.tbpMktValues.TabIndex = 1
        Me.tbpMktValues.Text = "Market Values of Assets"
        Me.tbpMktValues.UseVisualStyleBackColor = True
        '
        'lnkRevalueAssets
        '
        Me.lnkRevalueAssets.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lnkRevalueAssets.Location = New System.Drawing.Point(570, 12)
        Me.lnkRevalueAssets.Name = "lnkRevalueAssets"
        Me.lnkRevalueAssets.Size = New System.Drawing.Size(89, 13)
        Me.lnkRevalueAssets.TabIndex = 4
        Me.lnkRevalueAssets.TabStop = True
        Me.lnkRevalueAssets.Text = "revalue assets..."
        Me.lnkRevalueAssets.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lnkMoreDetailMarketValues
        '
        Me.lnkMoreDetailMarketValues.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lnkMoreDetailMarketValues.Location = New System.Drawing.Point(482, 12)
        Me.lnkMoreDetailMarketValues.Name = "lnkMoreDetailMarketValues"
        Me.lnkMoreDetailMarketValues.Size = New System.Drawing.Size(82, 13)
        Me.lnkMoreDetailMarketValues.TabIndex = 3
        Me.lnkMoreDetailMarketValues.TabStop = True
        Me.lnkMoreDetailMarketValues.Text = "more detail..."
        Me.lnkMoreDetailMarketValues.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chrtAssetValues
        '
        Me.chrtAssetValues.AllSeries.MarkerShape = DravoTec.WinForms.MarkerShape.None
        Me.chrtAssetValues.AxisX.Title.Text = ""
        Me.chrtAssetValues.AxisY.LabelsFormat.Format = DravoTec.WinForms.AxisFormat.Currency
        Me.chrtAssetValues.AxisY.Title.Text = ""
        GradientBackground17.ColorFrom = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.chrtAssetValues.Background = GradientBackground17
        Me.chrtAssetValues.Border = New DravoTec.WinForms.Adornments.SimpleBorder(DravoTec.WinForms.Adornments.SimpleBorderType.None, System.Drawing.Color.FromArgb(CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(138, Byte), Integer)))
        Me.chrtAssetValues.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chrtAssetValues.Location = New System.Drawing.Point(3, 3)
        Me.chrtAssetValues.Name = "chrtAssetValues"
        Me.chrtAssetValues.RandomData.Style = DravoTec.WinForms.RandomDataStyles.StockMarket
        Me.chrtAssetValues.Size = New System.Drawing.Size(666, 244)
        Me.chrtAssetValues.TabIndex = 0
        TitleDockable11.Text = "Market Value of Assets (including Cash)"
        Me.chrtAssetValues.Titles.AddRange(New DravoTec.WinForms.TitleDockable() {TitleDockable11})
        Me.chrtAssetValues.Visible = False
        '
        'tbpIncomeSpending
        '
        Me.tbpIncomeSpending.Controls.Add(Me.lblDestinations)
        Me.tbpIncomeSpending.Controls.Add(Me.lblSources)
        Me.tbpIncomeSpending.Controls.Add(Me.lnkMoreDetailSpending)
        Me.tbpIncomeSpending.Controls.Add(Me.lnkMoreDetailIncome)
        Me.tbpIncomeSpending.Controls.Add(Me.chrtSpending)
        Me.tbpIncomeSpending.Controls.Add(Me.chrtIncome)
        Me.tbpIncomeSpending.Location = New System.Drawing.Point(4, 22)
        Me.tbpIncomeSpending.Name = "tbpIncomeSpending"
        Me.tbpIncomeSpending.Size = New System.Drawing.Size(672, 250)
        Me.tbpIncomeSpending.TabIndex = 2
        Me.tbpIncomeSpending.Text = "Income vs Expenses"
        Me.tbpIncomeSpending.UseVisualStyleBackColor = True
        '
        'lblDestinations
        '
        Me.lblDestinations.Location = New System.Drawing.Point(335, 12)
        Me.lblDestinations.Name = "lblDestinations"
        Me.lblDestinations.Size = New System.Drawing.Size(333, 13)
        Me.lblDestinations.TabIndex = 5
        Me.lblDestinations.Text = "Destinations of Spending"
        Me.lblDestinations.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblSources
        '
        Me.lblSources.Location = New System.Drawing.Point(3, 12)
        Me.lblSources.Name = "lblSources"
        Me.lblSources.Size = New System.Drawing.Size(334, 13)
        Me.lblSources.TabIndex = 4
        Me.lblSources.Text = "Sources of Income"
        Me.lblSources.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lnkMoreDetailSpending
        '
        Me.lnkMoreDetailSpending.AutoSize = True
        Me.lnkMoreDetailSpending.Location = New System.Drawing.Point(489, 230)
        Me.lnkMoreDetailSpending.Name = "lnkMoreDetailSpending"
        Me.lnkMoreDetailSpending.Size = New System.Drawing.Size(72, 13)
        Me.lnkMoreDetailSpending.TabIndex = 3
        Me.lnkMoreDetailSpending.TabStop = True
        Me.lnkMoreDetailSpending.Text = "more detail..."
        '
        'lnkMoreDetailIncome
        '
        Me.lnkMoreDetailIncome.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lnkMoreDetailIncome.Location = New System.Drawing.Point(149, 230)
        Me.lnkMoreDetailIncome.Name = "lnkMoreDetailIncome"
        Me.lnkMoreDetailIncome.Size = New System.Drawing.Size(82, 13)
        Me.lnkMoreDetailIncome.TabIndex = 2
        Me.lnkMoreDetailIncome.TabStop = True
        Me.lnkMoreDetailIncome.Text = "more detail..."
        Me.lnkMoreDetailIncome.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chrtSpending
        '
        Me.chrtSpending.AllSeries.Gallery = DravoTec.WinForms.Gallery.Pie
        GradientBackground18.ColorFrom = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.chrtSpending.Background = GradientBackground18
        Me.chrtSpending.Border = New DravoTec.WinForms.Adornments.SimpleBorder(DravoTec.WinForms.Adornments.SimpleBorderType.None, System.Drawing.Color.FromArgb(CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(138, Byte), Integer)))
        Me.chrtSpending.Dock = System.Windows.Forms.DockStyle.Right
        Me.chrtSpending.Location = New System.Drawing.Point(335, 0)
        Me.chrtSpending.Name = "chrtSpending"
        Me.chrtSpending.RandomData.Series = 2
        Me.chrtSpending.Size = New System.Drawing.Size(337, 250)
        Me.chrtSpending.TabIndex = 1
        TitleDockable12.Text = ""
        Me.chrtSpending.Titles.AddRange(New DravoTec.WinForms.TitleDockable() {TitleDockable12})
        Me.chrtSpending.View3D.Enabled = True
        '
        'chrtIncome
        '
        Me.chrtIncome.AllSeries.Gallery = DravoTec.WinForms.Gallery.Pie
        GradientBackground19.ColorFrom = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.chrtIncome.Background = GradientBackground19
        Me.chrtIncome.Border = New DravoTec.WinForms.Adornments.SimpleBorder(DravoTec.WinForms.Adornments.SimpleBorderType.None, System.Drawing.Color.FromArgb(CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(138, Byte), Integer)))
        Me.chrtIncome.Dock = System.Windows.Forms.DockStyle.Left
        Me.chrtIncome.Location = New System.Drawing.Point(0, 0)
        Me.chrtIncome.Name = "chrtIncome"
        Me.chrtIncome.RandomData.Series = 2
        Me.chrtIncome.Size = New System.Drawing.Size(337, 250)
        Me.chrtIncome.TabIndex = 0
        TitleDockable13.Text = ""
        Me.chrtIncome.Titles.AddRange(New DravoTec.WinForms.TitleDockable() {TitleDockable13})
        Me.chrtIncome.View3D.Enabled = True
        '
        'tbpAssetAllocCashFlow
        '
        Me.tbpAssetAllocCashFlow.Controls.Add(Me.dtgAssetCategories)
        Me.tbpAssetAllocCashFlow.Controls.Add(Me.Label8)
        Me.tbpAssetAllocCashFlow.Controls.Add(Me.Label9)
        Me.tbpAssetAllocCashFlow.Controls.Add(Me.dtgCashMovement)
        Me.tbpAssetAllocCashFlow.Location = New System.Drawing.Point(4, 22)
        Me.tbpAssetAllocCashFlow.Name = "tbpAssetAllocCashFlow"
        Me.tbpAssetAllocCashFlow.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpAssetAllocCashFlow.Size = New System.Drawing.Size(674, 258)
        Me.tbpAssetAllocCashFlow.TabIndex = 1
        Me.tbpAssetAllocCashFlow.Text = "Asset Allocations && Cash Flow"
        Me.tbpAssetAllocCashFlow.UseVisualStyleBackColor = True
        '
        'tbpMainMenu
        '
        Me.tbpMainMenu.Controls.Add(Me.pnlMain)
        Me.tbpMainMenu.Location = New System.Drawing.Point(4, 22)
        Me.tbpMainMenu.Name = "tbpMainMenu"
        Me.tbpMainMenu.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpMainMenu.Size = New System.Drawing.Size(674, 258)
        Me.tbpMainMenu.TabIndex = 0
        Me.tbpMainMenu.Text = "Main Menu"
        Me.tbpMainMenu.UseVisualStyleBackColor = True
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.tbpMainMenu)
        Me.TabControl2.Controls.Add(Me.tbpAssetAllocCashFlow)
        Me.TabControl2.Location = New System.Drawing.Point(282, 12)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(682, 284)
        Me.TabControl2.TabIndex = 0
        '
        'dtgCashMovement
        '
        Me.dtgCashMovement.AllowUserToAddRows = False
        Me.dtgCashMovement.AllowUserToOrderColumns = True
        Me.dtgCashMovement.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dtgCashMovement.BackgroundColor = System.Drawing.Color.GhostWhite
        Me.dtgCashMovement.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dtgCashMovement.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgCashMovement.GridColor = System.Drawing.SystemColors.ControlLight
        Me.dtgCashMovement.Location = New System.Drawing.Point(358, 35)
        Me.dtgCashMovement.Name = "dtgCashMovement"
        Me.dtgCashMovement.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dtgCashMovement.RowHeadersVisible = False
        Me.dtgCashMovement.Size = New System.Drawing.Size(305, 217)
        Me.dtgCashMovement.TabIndex = 2
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(355, 12)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(101, 13)
        Me.Label9.TabIndex = 14
        Me.Label9.Text = "Movement of Cash:"
        '
        'dtgAssetCategories
        '
        Me.dtgAssetCategories.AllowUserToAddRows = False
        Me.dtgAssetCategories.AllowUserToOrderColumns = True
        Me.dtgAssetCategories.BackgroundColor = System.Drawing.Color.GhostWhite
        Me.dtgAssetCategories.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dtgAssetCategories.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgAssetCategories.GridColor = System.Drawing.SystemColors.ControlLight
        Me.dtgAssetCategories.Location = New System.Drawing.Point(6, 35)
        Me.dtgAssetCategories.Name = "dtgAssetCategories"
        Me.dtgAssetCategories.ReadOnly = True
        Me.dtgAssetCategories.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dtgAssetCategories.RowHeadersVisible = False
        Me.dtgAssetCategories.Size = New System.Drawing.Size(346, 217)
        Me.dtgAssetCategories.TabIndex = 15
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 12)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(132, 13)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "Current Asset Allocations:"
        '
        'pnlMain
        '
        Me.pnlMain.AutoScroll = True
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain.Location = New System.Drawing.Point(3, 3)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(668, 252)
        Me.pnlMain.TabIndex = 0
        '
        'FrmMainMenu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ClientSize = New System.Drawing.Size(972, 591)
        Me.ControlBox = False
        Me.Controls.Add(Me.TabControl2)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.LinkLabel2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.pnlMainMenuBrowser)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "FrmMainMenu"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ElsaRex"
        Me.pnlMainMenuBrowser.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.tbpAssetAllocations.ResumeLayout(False)
        Me.tbpAssetAllocations.PerformLayout()
        CType(Me.chrtPlannedvsActual, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpMktValues.ResumeLayout(False)
        Me.tbpMktValues.PerformLayout()
        CType(Me.chrtAssetValues, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpIncomeSpending.ResumeLayout(False)
        Me.tbpIncomeSpending.PerformLayout()
        CType(Me.chrtSpending, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chrtIncome, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpAssetAllocCashFlow.ResumeLayout(False)
        Me.tbpAssetAllocCashFlow.PerformLayout()
        Me.tbpMainMenu.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        CType(Me.dtgCashMovement, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtgAssetCategories, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
