<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ManageCashPanel
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim GradientBackground1 As DravoTec.WinForms.Adornments.GradientBackground = New DravoTec.WinForms.Adornments.GradientBackground
        Dim TitleDockable1 As DravoTec.WinForms.TitleDockable = New DravoTec.WinForms.TitleDockable
        Dim GradientBackground4 As DravoTec.WinForms.Adornments.GradientBackground = New DravoTec.WinForms.Adornments.GradientBackground
        Dim TitleDockable2 As DravoTec.WinForms.TitleDockable = New DravoTec.WinForms.TitleDockable
        Me.lnkCashPayments = New System.Windows.Forms.LinkLabel
        Me.lnkCashReceipts = New System.Windows.Forms.LinkLabel
        Me.lnkJournalProcessing = New System.Windows.Forms.LinkLabel
        Me.lnkBatchJournals = New System.Windows.Forms.LinkLabel
        Me.lnkRegularTransactions = New System.Windows.Forms.LinkLabel
        Me.lnkBankReconciliation = New System.Windows.Forms.LinkLabel
        Me.chrtSpending = New DravoTec.WinForms.Chart
        Me.chrtIncome = New DravoTec.WinForms.Chart
        Me.lnkMoreDetailIncome = New System.Windows.Forms.LinkLabel
        Me.lnkMoreDetailSpending = New System.Windows.Forms.LinkLabel
        Me.ToolTip1 = New ManageInvestToolTip(Me.components)
        Me.lblSources = New System.Windows.Forms.Label
        Me.lblDestinations = New System.Windows.Forms.Label
        CType(Me.chrtSpending, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chrtIncome, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lnkCashPayments
        '
        Me.lnkCashPayments.ActiveLinkColor = System.Drawing.Color.DarkSlateBlue
        Me.lnkCashPayments.AutoSize = True
        Me.lnkCashPayments.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkCashPayments.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lnkCashPayments.LinkBehavior = System.Windows.Forms.LinkBehavior.AlwaysUnderline
        Me.lnkCashPayments.LinkColor = System.Drawing.Color.Navy
        Me.lnkCashPayments.Location = New System.Drawing.Point(50, 19)
        Me.lnkCashPayments.Name = "lnkCashPayments"
        Me.lnkCashPayments.Size = New System.Drawing.Size(110, 18)
        Me.lnkCashPayments.TabIndex = 0
        Me.lnkCashPayments.TabStop = True
        Me.lnkCashPayments.Text = "Cash Payments"
        Me.ToolTip1.SetToolTip(Me.lnkCashPayments, "Click here to view or process Cash Payments")
        '
        'lnkCashReceipts
        '
        Me.lnkCashReceipts.ActiveLinkColor = System.Drawing.Color.DarkSlateBlue
        Me.lnkCashReceipts.AutoSize = True
        Me.lnkCashReceipts.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkCashReceipts.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lnkCashReceipts.LinkBehavior = System.Windows.Forms.LinkBehavior.AlwaysUnderline
        Me.lnkCashReceipts.LinkColor = System.Drawing.Color.Navy
        Me.lnkCashReceipts.Location = New System.Drawing.Point(50, 58)
        Me.lnkCashReceipts.Name = "lnkCashReceipts"
        Me.lnkCashReceipts.Size = New System.Drawing.Size(99, 18)
        Me.lnkCashReceipts.TabIndex = 1
        Me.lnkCashReceipts.TabStop = True
        Me.lnkCashReceipts.Text = "Cash Receipts"
        Me.ToolTip1.SetToolTip(Me.lnkCashReceipts, "Click here to view or process Cash Receipts")
        '
        'lnkJournalProcessing
        '
        Me.lnkJournalProcessing.ActiveLinkColor = System.Drawing.Color.DarkSlateBlue
        Me.lnkJournalProcessing.AutoSize = True
        Me.lnkJournalProcessing.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkJournalProcessing.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lnkJournalProcessing.LinkBehavior = System.Windows.Forms.LinkBehavior.AlwaysUnderline
        Me.lnkJournalProcessing.LinkColor = System.Drawing.Color.Navy
        Me.lnkJournalProcessing.Location = New System.Drawing.Point(50, 99)
        Me.lnkJournalProcessing.Name = "lnkJournalProcessing"
        Me.lnkJournalProcessing.Size = New System.Drawing.Size(126, 18)
        Me.lnkJournalProcessing.TabIndex = 2
        Me.lnkJournalProcessing.TabStop = True
        Me.lnkJournalProcessing.Text = "Journal Processing"
        Me.ToolTip1.SetToolTip(Me.lnkJournalProcessing, "Click here to view or process General Journals")
        '
        'lnkBatchJournals
        '
        Me.lnkBatchJournals.ActiveLinkColor = System.Drawing.Color.DarkSlateBlue
        Me.lnkBatchJournals.AutoSize = True
        Me.lnkBatchJournals.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkBatchJournals.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lnkBatchJournals.LinkBehavior = System.Windows.Forms.LinkBehavior.AlwaysUnderline
        Me.lnkBatchJournals.LinkColor = System.Drawing.Color.Navy
        Me.lnkBatchJournals.Location = New System.Drawing.Point(263, 19)
        Me.lnkBatchJournals.Name = "lnkBatchJournals"
        Me.lnkBatchJournals.Size = New System.Drawing.Size(102, 18)
        Me.lnkBatchJournals.TabIndex = 3
        Me.lnkBatchJournals.TabStop = True
        Me.lnkBatchJournals.Text = "Batch Journals"
        Me.ToolTip1.SetToolTip(Me.lnkBatchJournals, "Click here to process Batch Journals")
        '
        'lnkRegularTransactions
        '
        Me.lnkRegularTransactions.ActiveLinkColor = System.Drawing.Color.DarkSlateBlue
        Me.lnkRegularTransactions.AutoSize = True
        Me.lnkRegularTransactions.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkRegularTransactions.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lnkRegularTransactions.LinkBehavior = System.Windows.Forms.LinkBehavior.AlwaysUnderline
        Me.lnkRegularTransactions.LinkColor = System.Drawing.Color.Navy
        Me.lnkRegularTransactions.Location = New System.Drawing.Point(263, 58)
        Me.lnkRegularTransactions.Name = "lnkRegularTransactions"
        Me.lnkRegularTransactions.Size = New System.Drawing.Size(144, 18)
        Me.lnkRegularTransactions.TabIndex = 4
        Me.lnkRegularTransactions.TabStop = True
        Me.lnkRegularTransactions.Text = "Regular Transactions"
        Me.ToolTip1.SetToolTip(Me.lnkRegularTransactions, "Click here to view or schedule Regular Transactions")
        '
        'lnkBankReconciliation
        '
        Me.lnkBankReconciliation.ActiveLinkColor = System.Drawing.Color.DarkSlateBlue
        Me.lnkBankReconciliation.AutoSize = True
        Me.lnkBankReconciliation.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkBankReconciliation.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lnkBankReconciliation.LinkBehavior = System.Windows.Forms.LinkBehavior.AlwaysUnderline
        Me.lnkBankReconciliation.LinkColor = System.Drawing.Color.Navy
        Me.lnkBankReconciliation.Location = New System.Drawing.Point(263, 99)
        Me.lnkBankReconciliation.Name = "lnkBankReconciliation"
        Me.lnkBankReconciliation.Size = New System.Drawing.Size(129, 18)
        Me.lnkBankReconciliation.TabIndex = 5
        Me.lnkBankReconciliation.TabStop = True
        Me.lnkBankReconciliation.Text = "Bank Reconciliation"
        Me.ToolTip1.SetToolTip(Me.lnkBankReconciliation, "Click here to view or process Bank Reconciliations")
        '
        'chrtSpending
        '
        Me.chrtSpending.AllSeries.Gallery = DravoTec.WinForms.Gallery.Pie
        GradientBackground1.ColorFrom = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chrtSpending.Background = GradientBackground1
        Me.chrtSpending.Border = New DravoTec.WinForms.Adornments.SimpleBorder(DravoTec.WinForms.Adornments.SimpleBorderType.None, System.Drawing.Color.FromArgb(CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(138, Byte), Integer)))
        CType(Me.chrtSpending.GalleryAttributes, DravoTec.WinForms.Galleries.Pie).ExplodingMode = DravoTec.WinForms.Galleries.ExplodingMode.First
        CType(Me.chrtSpending.GalleryAttributes, DravoTec.WinForms.Galleries.Pie).SliceSeparation = 10
        Me.chrtSpending.LegendBox.Visible = False
        Me.chrtSpending.Location = New System.Drawing.Point(310, 165)
        Me.chrtSpending.Name = "chrtSpending"
        Me.chrtSpending.RandomData.Series = 2
        Me.chrtSpending.Size = New System.Drawing.Size(305, 258)
        Me.chrtSpending.TabIndex = 7
        TitleDockable1.Text = ""
        Me.chrtSpending.Titles.AddRange(New DravoTec.WinForms.TitleDockable() {TitleDockable1})
        Me.chrtSpending.View3D.Enabled = True
        '
        'chrtIncome
        '
        Me.chrtIncome.AllSeries.Gallery = DravoTec.WinForms.Gallery.Pie
        GradientBackground4.ColorFrom = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chrtIncome.Background = GradientBackground4
        Me.chrtIncome.Border = New DravoTec.WinForms.Adornments.SimpleBorder(DravoTec.WinForms.Adornments.SimpleBorderType.None, System.Drawing.Color.FromArgb(CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(138, Byte), Integer)))
        CType(Me.chrtIncome.GalleryAttributes, DravoTec.WinForms.Galleries.Pie).ExplodingMode = DravoTec.WinForms.Galleries.ExplodingMode.First
        CType(Me.chrtIncome.GalleryAttributes, DravoTec.WinForms.Galleries.Pie).SliceSeparation = 10
        Me.chrtIncome.LegendBox.Visible = False
        Me.chrtIncome.Location = New System.Drawing.Point(4, 165)
        Me.chrtIncome.Name = "chrtIncome"
        Me.chrtIncome.RandomData.Series = 2
        Me.chrtIncome.Size = New System.Drawing.Size(305, 258)
        Me.chrtIncome.TabIndex = 6
        TitleDockable2.Text = ""
        Me.chrtIncome.Titles.AddRange(New DravoTec.WinForms.TitleDockable() {TitleDockable2})
        Me.chrtIncome.View3D.Enabled = True
        '
        'lnkMoreDetailIncome
        '
        Me.lnkMoreDetailIncome.AutoSize = True
        Me.lnkMoreDetailIncome.Location = New System.Drawing.Point(110, 410)
        Me.lnkMoreDetailIncome.Name = "lnkMoreDetailIncome"
        Me.lnkMoreDetailIncome.Size = New System.Drawing.Size(72, 13)
        Me.lnkMoreDetailIncome.TabIndex = 8
        Me.lnkMoreDetailIncome.TabStop = True
        Me.lnkMoreDetailIncome.Text = "more details..."
        Me.ToolTip1.SetToolTip(Me.lnkMoreDetailIncome, "Click here to view more detail on Sources of Income")
        '
        'lnkMoreDetailSpending
        '
        Me.lnkMoreDetailSpending.AutoSize = True
        Me.lnkMoreDetailSpending.Location = New System.Drawing.Point(425, 410)
        Me.lnkMoreDetailSpending.Name = "lnkMoreDetailSpending"
        Me.lnkMoreDetailSpending.Size = New System.Drawing.Size(72, 13)
        Me.lnkMoreDetailSpending.TabIndex = 9
        Me.lnkMoreDetailSpending.TabStop = True
        Me.lnkMoreDetailSpending.Text = "more details..."
        Me.ToolTip1.SetToolTip(Me.lnkMoreDetailSpending, "Click here to view more details on Spending")
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.None
        '
        'lblSources
        '
        Me.lblSources.AutoSize = True
        Me.lblSources.BackColor = System.Drawing.Color.Transparent
        Me.lblSources.Location = New System.Drawing.Point(100, 174)
        Me.lblSources.Name = "lblSources"
        Me.lblSources.Size = New System.Drawing.Size(96, 13)
        Me.lblSources.TabIndex = 43
        Me.lblSources.Text = "Sources of Income"
        '
        'lblDestinations
        '
        Me.lblDestinations.AutoSize = True
        Me.lblDestinations.BackColor = System.Drawing.Color.Transparent
        Me.lblDestinations.Location = New System.Drawing.Point(401, 174)
        Me.lblDestinations.Name = "lblDestinations"
        Me.lblDestinations.Size = New System.Drawing.Size(125, 13)
        Me.lblDestinations.TabIndex = 44
        Me.lblDestinations.Text = "Destinations of Spending"
        '
        'ManageCashPanel
        '
        Me.AccessibleDescription = "Manage Cash"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.GhostWhite
        Me.Controls.Add(Me.lblDestinations)
        Me.Controls.Add(Me.lblSources)
        Me.Controls.Add(Me.lnkMoreDetailSpending)
        Me.Controls.Add(Me.lnkMoreDetailIncome)
        Me.Controls.Add(Me.chrtIncome)
        Me.Controls.Add(Me.chrtSpending)
        Me.Controls.Add(Me.lnkBankReconciliation)
        Me.Controls.Add(Me.lnkRegularTransactions)
        Me.Controls.Add(Me.lnkBatchJournals)
        Me.Controls.Add(Me.lnkJournalProcessing)
        Me.Controls.Add(Me.lnkCashReceipts)
        Me.Controls.Add(Me.lnkCashPayments)
        Me.Name = "ManageCashPanel"
        Me.Size = New System.Drawing.Size(615, 425)
        CType(Me.chrtSpending, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chrtIncome, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lnkCashPayments As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkCashReceipts As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkJournalProcessing As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkBatchJournals As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkRegularTransactions As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkBankReconciliation As System.Windows.Forms.LinkLabel
    Friend WithEvents chrtSpending As DravoTec.WinForms.Chart
    Friend WithEvents chrtIncome As DravoTec.WinForms.Chart
    Friend WithEvents lnkMoreDetailIncome As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkMoreDetailSpending As System.Windows.Forms.LinkLabel
    Friend WithEvents ToolTip1 As ManageInvestToolTip
    Friend WithEvents lblSources As System.Windows.Forms.Label
    Friend WithEvents lblDestinations As System.Windows.Forms.Label
End Class
