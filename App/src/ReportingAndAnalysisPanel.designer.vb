<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReportingAndAnalysisPanel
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
        Me.lnkReportTool = New System.Windows.Forms.LinkLabel
        Me.lnkTransactionReporter = New System.Windows.Forms.LinkLabel
        Me.lnkProfitLoss = New System.Windows.Forms.LinkLabel
        Me.Label1 = New System.Windows.Forms.Label
        Me.lnkBalanceSheet = New System.Windows.Forms.LinkLabel
        Me.lnkTrialBalance = New System.Windows.Forms.LinkLabel
        Me.lnkCashFlow = New System.Windows.Forms.LinkLabel
        Me.lnkDividends = New System.Windows.Forms.LinkLabel
        Me.lnkDistributions = New System.Windows.Forms.LinkLabel
        Me.lnkGLTrans = New System.Windows.Forms.LinkLabel
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel5 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel6 = New System.Windows.Forms.LinkLabel
        Me.Label2 = New System.Windows.Forms.Label
        Me.lnkAssetListWithYields = New System.Windows.Forms.LinkLabel
        Me.ToolTip1 = New ManageInvestToolTip(Me.components)
        Me.Label3 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lnkReportTool
        '
        Me.lnkReportTool.ActiveLinkColor = System.Drawing.Color.DarkSlateBlue
        Me.lnkReportTool.AutoSize = True
        Me.lnkReportTool.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkReportTool.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lnkReportTool.LinkBehavior = System.Windows.Forms.LinkBehavior.AlwaysUnderline
        Me.lnkReportTool.LinkColor = System.Drawing.Color.Navy
        Me.lnkReportTool.Location = New System.Drawing.Point(23, 56)
        Me.lnkReportTool.Name = "lnkReportTool"
        Me.lnkReportTool.Size = New System.Drawing.Size(84, 18)
        Me.lnkReportTool.TabIndex = 1
        Me.lnkReportTool.TabStop = True
        Me.lnkReportTool.Text = "Report Tool"
        Me.ToolTip1.SetToolTip(Me.lnkReportTool, "Click here to open the Report Tool and prepare Financial, Asset and Investor repo" & _
                "rts")
        '
        'lnkTransactionReporter
        '
        Me.lnkTransactionReporter.ActiveLinkColor = System.Drawing.Color.DarkSlateBlue
        Me.lnkTransactionReporter.AutoSize = True
        Me.lnkTransactionReporter.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkTransactionReporter.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lnkTransactionReporter.LinkBehavior = System.Windows.Forms.LinkBehavior.AlwaysUnderline
        Me.lnkTransactionReporter.LinkColor = System.Drawing.Color.Navy
        Me.lnkTransactionReporter.Location = New System.Drawing.Point(23, 23)
        Me.lnkTransactionReporter.Name = "lnkTransactionReporter"
        Me.lnkTransactionReporter.Size = New System.Drawing.Size(145, 18)
        Me.lnkTransactionReporter.TabIndex = 0
        Me.lnkTransactionReporter.TabStop = True
        Me.lnkTransactionReporter.Text = "Transaction Reporter"
        Me.ToolTip1.SetToolTip(Me.lnkTransactionReporter, "Click here to go open the Transaction Reporter screen")
        '
        'lnkProfitLoss
        '
        Me.lnkProfitLoss.ActiveLinkColor = System.Drawing.Color.DarkSlateBlue
        Me.lnkProfitLoss.AutoSize = True
        Me.lnkProfitLoss.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkProfitLoss.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lnkProfitLoss.LinkBehavior = System.Windows.Forms.LinkBehavior.AlwaysUnderline
        Me.lnkProfitLoss.LinkColor = System.Drawing.Color.Navy
        Me.lnkProfitLoss.Location = New System.Drawing.Point(127, 102)
        Me.lnkProfitLoss.Name = "lnkProfitLoss"
        Me.lnkProfitLoss.Size = New System.Drawing.Size(90, 18)
        Me.lnkProfitLoss.TabIndex = 3
        Me.lnkProfitLoss.TabStop = True
        Me.lnkProfitLoss.Text = "Profit && Loss"
        Me.ToolTip1.SetToolTip(Me.lnkProfitLoss, "Click here to open the Report Tool to prepare a Profit and Loss Statement")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(127, 73)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(139, 18)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Financial Reports"
        '
        'lnkBalanceSheet
        '
        Me.lnkBalanceSheet.ActiveLinkColor = System.Drawing.Color.DarkSlateBlue
        Me.lnkBalanceSheet.AutoSize = True
        Me.lnkBalanceSheet.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkBalanceSheet.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lnkBalanceSheet.LinkBehavior = System.Windows.Forms.LinkBehavior.AlwaysUnderline
        Me.lnkBalanceSheet.LinkColor = System.Drawing.Color.Navy
        Me.lnkBalanceSheet.Location = New System.Drawing.Point(127, 128)
        Me.lnkBalanceSheet.Name = "lnkBalanceSheet"
        Me.lnkBalanceSheet.Size = New System.Drawing.Size(100, 18)
        Me.lnkBalanceSheet.TabIndex = 4
        Me.lnkBalanceSheet.TabStop = True
        Me.lnkBalanceSheet.Text = "Balance Sheet"
        Me.ToolTip1.SetToolTip(Me.lnkBalanceSheet, "Click here to open the Report Tool to prepare a Balance Sheet")
        '
        'lnkTrialBalance
        '
        Me.lnkTrialBalance.ActiveLinkColor = System.Drawing.Color.DarkSlateBlue
        Me.lnkTrialBalance.AutoSize = True
        Me.lnkTrialBalance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkTrialBalance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lnkTrialBalance.LinkBehavior = System.Windows.Forms.LinkBehavior.AlwaysUnderline
        Me.lnkTrialBalance.LinkColor = System.Drawing.Color.Navy
        Me.lnkTrialBalance.Location = New System.Drawing.Point(127, 154)
        Me.lnkTrialBalance.Name = "lnkTrialBalance"
        Me.lnkTrialBalance.Size = New System.Drawing.Size(90, 18)
        Me.lnkTrialBalance.TabIndex = 5
        Me.lnkTrialBalance.TabStop = True
        Me.lnkTrialBalance.Text = "Trial Balance"
        Me.ToolTip1.SetToolTip(Me.lnkTrialBalance, "Click here to open the Report Tool to prepare a Trial Balance")
        '
        'lnkCashFlow
        '
        Me.lnkCashFlow.ActiveLinkColor = System.Drawing.Color.DarkSlateBlue
        Me.lnkCashFlow.AutoSize = True
        Me.lnkCashFlow.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkCashFlow.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lnkCashFlow.LinkBehavior = System.Windows.Forms.LinkBehavior.AlwaysUnderline
        Me.lnkCashFlow.LinkColor = System.Drawing.Color.Navy
        Me.lnkCashFlow.Location = New System.Drawing.Point(127, 180)
        Me.lnkCashFlow.Name = "lnkCashFlow"
        Me.lnkCashFlow.Size = New System.Drawing.Size(73, 18)
        Me.lnkCashFlow.TabIndex = 6
        Me.lnkCashFlow.TabStop = True
        Me.lnkCashFlow.Text = "Cash Flow"
        Me.ToolTip1.SetToolTip(Me.lnkCashFlow, "Click here to open the Report Tool to prepare a Statement of Cash Flows")
        '
        'lnkDividends
        '
        Me.lnkDividends.ActiveLinkColor = System.Drawing.Color.DarkSlateBlue
        Me.lnkDividends.AutoSize = True
        Me.lnkDividends.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkDividends.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lnkDividends.LinkBehavior = System.Windows.Forms.LinkBehavior.AlwaysUnderline
        Me.lnkDividends.LinkColor = System.Drawing.Color.Navy
        Me.lnkDividends.Location = New System.Drawing.Point(127, 206)
        Me.lnkDividends.Name = "lnkDividends"
        Me.lnkDividends.Size = New System.Drawing.Size(69, 18)
        Me.lnkDividends.TabIndex = 7
        Me.lnkDividends.TabStop = True
        Me.lnkDividends.Text = "Dividends"
        Me.ToolTip1.SetToolTip(Me.lnkDividends, "Click here to open the Report Tool to prepare a Dividends Report")
        '
        'lnkDistributions
        '
        Me.lnkDistributions.ActiveLinkColor = System.Drawing.Color.DarkSlateBlue
        Me.lnkDistributions.AutoSize = True
        Me.lnkDistributions.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkDistributions.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lnkDistributions.LinkBehavior = System.Windows.Forms.LinkBehavior.AlwaysUnderline
        Me.lnkDistributions.LinkColor = System.Drawing.Color.Navy
        Me.lnkDistributions.Location = New System.Drawing.Point(127, 232)
        Me.lnkDistributions.Name = "lnkDistributions"
        Me.lnkDistributions.Size = New System.Drawing.Size(85, 18)
        Me.lnkDistributions.TabIndex = 8
        Me.lnkDistributions.TabStop = True
        Me.lnkDistributions.Text = "Distributions"
        Me.ToolTip1.SetToolTip(Me.lnkDistributions, "Click here to open the Report Tool to prepare a Distributions Report")
        '
        'lnkGLTrans
        '
        Me.lnkGLTrans.ActiveLinkColor = System.Drawing.Color.DarkSlateBlue
        Me.lnkGLTrans.AutoSize = True
        Me.lnkGLTrans.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkGLTrans.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lnkGLTrans.LinkBehavior = System.Windows.Forms.LinkBehavior.AlwaysUnderline
        Me.lnkGLTrans.LinkColor = System.Drawing.Color.Navy
        Me.lnkGLTrans.Location = New System.Drawing.Point(127, 261)
        Me.lnkGLTrans.Name = "lnkGLTrans"
        Me.lnkGLTrans.Size = New System.Drawing.Size(194, 18)
        Me.lnkGLTrans.TabIndex = 9
        Me.lnkGLTrans.TabStop = True
        Me.lnkGLTrans.Text = "General Ledger Transactions"
        Me.ToolTip1.SetToolTip(Me.lnkGLTrans, "Click here to open the Report Tool to prepare a General Ledger Transactions repor" & _
                "t")
        '
        'LinkLabel3
        '
        Me.LinkLabel3.ActiveLinkColor = System.Drawing.Color.DarkSlateBlue
        Me.LinkLabel3.AutoSize = True
        Me.LinkLabel3.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LinkLabel3.LinkBehavior = System.Windows.Forms.LinkBehavior.AlwaysUnderline
        Me.LinkLabel3.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel3.Location = New System.Drawing.Point(358, 206)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(169, 18)
        Me.LinkLabel3.TabIndex = 15
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "Changes in Market Value"
        Me.ToolTip1.SetToolTip(Me.LinkLabel3, "Click here to open the Report Tool to prepare a Change in Market Values Report")
        '
        'LinkLabel4
        '
        Me.LinkLabel4.ActiveLinkColor = System.Drawing.Color.DarkSlateBlue
        Me.LinkLabel4.AutoSize = True
        Me.LinkLabel4.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LinkLabel4.LinkBehavior = System.Windows.Forms.LinkBehavior.AlwaysUnderline
        Me.LinkLabel4.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel4.Location = New System.Drawing.Point(358, 180)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.Size = New System.Drawing.Size(119, 18)
        Me.LinkLabel4.TabIndex = 14
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = "Asset Movement"
        Me.ToolTip1.SetToolTip(Me.LinkLabel4, "Click here to open the Report Tool to prepare an Asset Movement Report")
        '
        'LinkLabel5
        '
        Me.LinkLabel5.ActiveLinkColor = System.Drawing.Color.DarkSlateBlue
        Me.LinkLabel5.AutoSize = True
        Me.LinkLabel5.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LinkLabel5.LinkBehavior = System.Windows.Forms.LinkBehavior.AlwaysUnderline
        Me.LinkLabel5.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel5.Location = New System.Drawing.Point(358, 154)
        Me.LinkLabel5.Name = "LinkLabel5"
        Me.LinkLabel5.Size = New System.Drawing.Size(112, 18)
        Me.LinkLabel5.TabIndex = 13
        Me.LinkLabel5.TabStop = True
        Me.LinkLabel5.Text = "Asset Summary"
        Me.ToolTip1.SetToolTip(Me.LinkLabel5, "Click here to open the Report Tool to prepare an Asset Summary Report.")
        '
        'LinkLabel6
        '
        Me.LinkLabel6.ActiveLinkColor = System.Drawing.Color.DarkSlateBlue
        Me.LinkLabel6.AutoSize = True
        Me.LinkLabel6.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LinkLabel6.LinkBehavior = System.Windows.Forms.LinkBehavior.AlwaysUnderline
        Me.LinkLabel6.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel6.Location = New System.Drawing.Point(358, 128)
        Me.LinkLabel6.Name = "LinkLabel6"
        Me.LinkLabel6.Size = New System.Drawing.Size(132, 18)
        Me.LinkLabel6.TabIndex = 12
        Me.LinkLabel6.TabStop = True
        Me.LinkLabel6.Text = "Asset Performance"
        Me.ToolTip1.SetToolTip(Me.LinkLabel6, "Click here to open the Report Tool to prepare an Asset Performance report")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(358, 73)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(112, 18)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Asset Reports"
        '
        'lnkAssetListWithYields
        '
        Me.lnkAssetListWithYields.ActiveLinkColor = System.Drawing.Color.DarkSlateBlue
        Me.lnkAssetListWithYields.AutoSize = True
        Me.lnkAssetListWithYields.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkAssetListWithYields.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lnkAssetListWithYields.LinkBehavior = System.Windows.Forms.LinkBehavior.AlwaysUnderline
        Me.lnkAssetListWithYields.LinkColor = System.Drawing.Color.Navy
        Me.lnkAssetListWithYields.Location = New System.Drawing.Point(358, 102)
        Me.lnkAssetListWithYields.Name = "lnkAssetListWithYields"
        Me.lnkAssetListWithYields.Size = New System.Drawing.Size(160, 18)
        Me.lnkAssetListWithYields.TabIndex = 11
        Me.lnkAssetListWithYields.TabStop = True
        Me.lnkAssetListWithYields.Text = "Asset Listing with Yields"
        Me.ToolTip1.SetToolTip(Me.lnkAssetListWithYields, "Click here to open the Report Tool to prepare an Asset Listing with Yields")
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.None
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(182, 323)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(241, 18)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "Analysis links will appear here " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'ReportingAndAnalysisPanel
        '
        Me.AccessibleDescription = "Reporting and Analysis"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.GhostWhite
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.LinkLabel3)
        Me.Controls.Add(Me.LinkLabel4)
        Me.Controls.Add(Me.LinkLabel5)
        Me.Controls.Add(Me.LinkLabel6)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lnkAssetListWithYields)
        Me.Controls.Add(Me.lnkGLTrans)
        Me.Controls.Add(Me.lnkDistributions)
        Me.Controls.Add(Me.lnkDividends)
        Me.Controls.Add(Me.lnkCashFlow)
        Me.Controls.Add(Me.lnkTrialBalance)
        Me.Controls.Add(Me.lnkBalanceSheet)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lnkProfitLoss)
        Me.Controls.Add(Me.lnkReportTool)
        Me.Controls.Add(Me.lnkTransactionReporter)
        Me.Name = "ReportingAndAnalysisPanel"
        Me.Size = New System.Drawing.Size(615, 425)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lnkReportTool As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkTransactionReporter As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkProfitLoss As System.Windows.Forms.LinkLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lnkBalanceSheet As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkTrialBalance As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkCashFlow As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkDividends As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkDistributions As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkGLTrans As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel4 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel5 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel6 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lnkAssetListWithYields As System.Windows.Forms.LinkLabel
    Friend WithEvents ToolTip1 As ManageInvestToolTip
    Friend WithEvents Label3 As System.Windows.Forms.Label

End Class
