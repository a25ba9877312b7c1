<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InvestorHoldingPanel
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
        Me.grpMemberPosition = New System.Windows.Forms.GroupBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.dtxTotalPercentage = New DecimalTextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.pnlOwnershipTable = New System.Windows.Forms.Panel
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.cboInvestors = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.chkIncludePooledAssets = New System.Windows.Forms.CheckBox
        Me.LblInfo = New System.Windows.Forms.Label
        Me.btnGenerate = New System.Windows.Forms.Button
        Me.chkInvestorHoldings = New System.Windows.Forms.CheckBox
        Me.dteReportDate = New DateControl
        Me.Label1 = New System.Windows.Forms.Label
        Me.grpMemberPosition.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpMemberPosition
        '
        Me.grpMemberPosition.Controls.Add(Me.btnGenerate)
        Me.grpMemberPosition.Controls.Add(Me.GroupBox1)
        Me.grpMemberPosition.Controls.Add(Me.Label3)
        Me.grpMemberPosition.Controls.Add(Me.cboInvestors)
        Me.grpMemberPosition.Controls.Add(Me.Label2)
        Me.grpMemberPosition.Controls.Add(Me.chkIncludePooledAssets)
        Me.grpMemberPosition.Controls.Add(Me.LblInfo)
        Me.grpMemberPosition.Controls.Add(Me.chkInvestorHoldings)
        Me.grpMemberPosition.Controls.Add(Me.dteReportDate)
        Me.grpMemberPosition.Controls.Add(Me.Label1)
        Me.grpMemberPosition.Location = New System.Drawing.Point(3, 3)
        Me.grpMemberPosition.Name = "grpMemberPosition"
        Me.grpMemberPosition.Size = New System.Drawing.Size(884, 202)
        Me.grpMemberPosition.TabIndex = 1
        Me.grpMemberPosition.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.dtxTotalPercentage)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.pnlOwnershipTable)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Location = New System.Drawing.Point(587, 20)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(280, 167)
        Me.GroupBox1.TabIndex = 30
        Me.GroupBox1.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(231, 140)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(15, 13)
        Me.Label6.TabIndex = 31
        Me.Label6.Text = "%"
        '
        'dtxTotalPercentage
        '
        Me.dtxTotalPercentage.DecimalPlaces = 2
        Me.dtxTotalPercentage.EnforceDecimalPlaces = False
        Me.dtxTotalPercentage.Location = New System.Drawing.Point(134, 137)
        Me.dtxTotalPercentage.Name = "dtxTotalPercentage"
        Me.dtxTotalPercentage.ReadOnly = True
        Me.dtxTotalPercentage.Size = New System.Drawing.Size(96, 20)
        Me.dtxTotalPercentage.TabIndex = 31
        Me.dtxTotalPercentage.Text = "0.00"
        Me.dtxTotalPercentage.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(21, 144)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(34, 13)
        Me.Label5.TabIndex = 30
        Me.Label5.Text = "Total:"
        '
        'pnlOwnershipTable
        '
        Me.pnlOwnershipTable.AutoScroll = True
        Me.pnlOwnershipTable.Location = New System.Drawing.Point(9, 32)
        Me.pnlOwnershipTable.Name = "pnlOwnershipTable"
        Me.pnlOwnershipTable.Size = New System.Drawing.Size(265, 100)
        Me.pnlOwnershipTable.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(158, 13)
        Me.Label4.TabIndex = 29
        Me.Label4.Text = "Ownership split of pooled assets"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(140, 139)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(397, 13)
        Me.Label3.TabIndex = 28
        Me.Label3.Text = "Pooled assets are those that have not been assigned any specific ownership table." & _
            ""
        '
        'cboInvestors
        '
        Me.cboInvestors.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboInvestors.FormattingEnabled = True
        Me.cboInvestors.Location = New System.Drawing.Point(143, 89)
        Me.cboInvestors.Name = "cboInvestors"
        Me.cboInvestors.Size = New System.Drawing.Size(211, 21)
        Me.cboInvestors.TabIndex = 27
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(93, 92)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 13)
        Me.Label2.TabIndex = 26
        Me.Label2.Text = "Investor:"
        '
        'chkIncludePooledAssets
        '
        Me.chkIncludePooledAssets.AutoSize = True
        Me.chkIncludePooledAssets.Location = New System.Drawing.Point(142, 119)
        Me.chkIncludePooledAssets.Name = "chkIncludePooledAssets"
        Me.chkIncludePooledAssets.Size = New System.Drawing.Size(132, 17)
        Me.chkIncludePooledAssets.TabIndex = 25
        Me.chkIncludePooledAssets.Text = "Include pooled assets."
        Me.chkIncludePooledAssets.UseVisualStyleBackColor = True
        '
        'LblInfo
        '
        Me.LblInfo.AutoSize = True
        Me.LblInfo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblInfo.ForeColor = System.Drawing.Color.RoyalBlue
        Me.LblInfo.Location = New System.Drawing.Point(210, 20)
        Me.LblInfo.Name = "LblInfo"
        Me.LblInfo.Size = New System.Drawing.Size(0, 14)
        Me.LblInfo.TabIndex = 22
        '
        'btnGenerate
        '
        Me.btnGenerate.Image = Global.My.Resources.Resources.Tools1
        Me.btnGenerate.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnGenerate.Location = New System.Drawing.Point(142, 164)
        Me.btnGenerate.Name = "btnGenerate"
        Me.btnGenerate.Size = New System.Drawing.Size(211, 23)
        Me.btnGenerate.TabIndex = 3
        Me.btnGenerate.Text = "Generate Investor Holding Report"
        Me.btnGenerate.UseVisualStyleBackColor = True
        '
        'chkInvestorHoldings
        '
        Me.chkInvestorHoldings.AutoSize = True
        Me.chkInvestorHoldings.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkInvestorHoldings.Location = New System.Drawing.Point(15, 19)
        Me.chkInvestorHoldings.Name = "chkInvestorHoldings"
        Me.chkInvestorHoldings.Size = New System.Drawing.Size(129, 18)
        Me.chkInvestorHoldings.TabIndex = 0
        Me.chkInvestorHoldings.Text = "Investor Holding"
        Me.chkInvestorHoldings.UseVisualStyleBackColor = True
        '
        'dteReportDate
        '
        Me.dteReportDate.DateValue = New Date(0)
        Me.dteReportDate.Location = New System.Drawing.Point(143, 64)
        Me.dteReportDate.Name = "dteReportDate"
        Me.dteReportDate.ReadOnly = False
        Me.dteReportDate.SeparatorCharacter = "/"
        Me.dteReportDate.Size = New System.Drawing.Size(128, 24)
        Me.dteReportDate.TabIndex = 1
        Me.dteReportDate.ToolTipText = ""
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(32, 66)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(110, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Report holdings as at:"
        '
        'InvestorHoldingPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.grpMemberPosition)
        Me.Name = "InvestorHoldingPanel"
        Me.Size = New System.Drawing.Size(900, 216)
        Me.grpMemberPosition.ResumeLayout(False)
        Me.grpMemberPosition.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpMemberPosition As System.Windows.Forms.GroupBox
    Friend WithEvents chkIncludePooledAssets As System.Windows.Forms.CheckBox
    Friend WithEvents LblInfo As System.Windows.Forms.Label
    Friend WithEvents btnGenerate As System.Windows.Forms.Button
    Friend WithEvents chkInvestorHoldings As System.Windows.Forms.CheckBox
    Friend WithEvents dteReportDate As DateControl
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboInvestors As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents pnlOwnershipTable As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents dtxTotalPercentage As DecimalTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label

End Class
