<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SetupPanel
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
        Me.lnkGLAccounts = New System.Windows.Forms.LinkLabel
        Me.lnkAddFinancialAssets = New System.Windows.Forms.LinkLabel
        Me.lnkAssetClasses = New System.Windows.Forms.LinkLabel
        Me.lnkAssetAllocationCategories = New System.Windows.Forms.LinkLabel
        Me.lnkExchanges = New System.Windows.Forms.LinkLabel
        Me.lnkBusinessCards = New System.Windows.Forms.LinkLabel
        Me.lnkConsumptionTaxes = New System.Windows.Forms.LinkLabel
        Me.lnkIncomeTaxes = New System.Windows.Forms.LinkLabel
        Me.lnkCorpTaxes = New System.Windows.Forms.LinkLabel
        Me.SuspendLayout()
        '
        'lnkGLAccounts
        '
        Me.lnkGLAccounts.ActiveLinkColor = System.Drawing.Color.DarkSlateBlue
        Me.lnkGLAccounts.AutoSize = True
        Me.lnkGLAccounts.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkGLAccounts.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lnkGLAccounts.LinkBehavior = System.Windows.Forms.LinkBehavior.AlwaysUnderline
        Me.lnkGLAccounts.LinkColor = System.Drawing.Color.Navy
        Me.lnkGLAccounts.Location = New System.Drawing.Point(77, 43)
        Me.lnkGLAccounts.Name = "lnkGLAccounts"
        Me.lnkGLAccounts.Size = New System.Drawing.Size(170, 18)
        Me.lnkGLAccounts.TabIndex = 0
        Me.lnkGLAccounts.TabStop = True
        Me.lnkGLAccounts.Text = "General Ledger Accounts"
        '
        'lnkAddFinancialAssets
        '
        Me.lnkAddFinancialAssets.ActiveLinkColor = System.Drawing.Color.DarkSlateBlue
        Me.lnkAddFinancialAssets.AutoSize = True
        Me.lnkAddFinancialAssets.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkAddFinancialAssets.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lnkAddFinancialAssets.LinkBehavior = System.Windows.Forms.LinkBehavior.AlwaysUnderline
        Me.lnkAddFinancialAssets.LinkColor = System.Drawing.Color.Navy
        Me.lnkAddFinancialAssets.Location = New System.Drawing.Point(77, 77)
        Me.lnkAddFinancialAssets.Name = "lnkAddFinancialAssets"
        Me.lnkAddFinancialAssets.Size = New System.Drawing.Size(104, 18)
        Me.lnkAddFinancialAssets.TabIndex = 1
        Me.lnkAddFinancialAssets.TabStop = True
        Me.lnkAddFinancialAssets.Text = "Bank Accounts"
        '
        'lnkAssetClasses
        '
        Me.lnkAssetClasses.ActiveLinkColor = System.Drawing.Color.DarkSlateBlue
        Me.lnkAssetClasses.AutoSize = True
        Me.lnkAssetClasses.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkAssetClasses.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lnkAssetClasses.LinkBehavior = System.Windows.Forms.LinkBehavior.AlwaysUnderline
        Me.lnkAssetClasses.LinkColor = System.Drawing.Color.Navy
        Me.lnkAssetClasses.Location = New System.Drawing.Point(336, 43)
        Me.lnkAssetClasses.Name = "lnkAssetClasses"
        Me.lnkAssetClasses.Size = New System.Drawing.Size(97, 18)
        Me.lnkAssetClasses.TabIndex = 4
        Me.lnkAssetClasses.TabStop = True
        Me.lnkAssetClasses.Text = "Asset Classes"
        '
        'lnkAssetAllocationCategories
        '
        Me.lnkAssetAllocationCategories.ActiveLinkColor = System.Drawing.Color.DarkSlateBlue
        Me.lnkAssetAllocationCategories.AutoSize = True
        Me.lnkAssetAllocationCategories.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkAssetAllocationCategories.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lnkAssetAllocationCategories.LinkBehavior = System.Windows.Forms.LinkBehavior.AlwaysUnderline
        Me.lnkAssetAllocationCategories.LinkColor = System.Drawing.Color.Navy
        Me.lnkAssetAllocationCategories.Location = New System.Drawing.Point(336, 77)
        Me.lnkAssetAllocationCategories.Name = "lnkAssetAllocationCategories"
        Me.lnkAssetAllocationCategories.Size = New System.Drawing.Size(181, 18)
        Me.lnkAssetAllocationCategories.TabIndex = 5
        Me.lnkAssetAllocationCategories.TabStop = True
        Me.lnkAssetAllocationCategories.Text = "Asset Allocation Categories"
        '
        'lnkExchanges
        '
        Me.lnkExchanges.ActiveLinkColor = System.Drawing.Color.DarkSlateBlue
        Me.lnkExchanges.AutoSize = True
        Me.lnkExchanges.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkExchanges.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lnkExchanges.LinkBehavior = System.Windows.Forms.LinkBehavior.AlwaysUnderline
        Me.lnkExchanges.LinkColor = System.Drawing.Color.Navy
        Me.lnkExchanges.Location = New System.Drawing.Point(77, 118)
        Me.lnkExchanges.Name = "lnkExchanges"
        Me.lnkExchanges.Size = New System.Drawing.Size(78, 18)
        Me.lnkExchanges.TabIndex = 2
        Me.lnkExchanges.TabStop = True
        Me.lnkExchanges.Text = "Exchanges"
        '
        'lnkBusinessCards
        '
        Me.lnkBusinessCards.ActiveLinkColor = System.Drawing.Color.DarkSlateBlue
        Me.lnkBusinessCards.AutoSize = True
        Me.lnkBusinessCards.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkBusinessCards.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lnkBusinessCards.LinkBehavior = System.Windows.Forms.LinkBehavior.AlwaysUnderline
        Me.lnkBusinessCards.LinkColor = System.Drawing.Color.Navy
        Me.lnkBusinessCards.Location = New System.Drawing.Point(77, 157)
        Me.lnkBusinessCards.Name = "lnkBusinessCards"
        Me.lnkBusinessCards.Size = New System.Drawing.Size(106, 18)
        Me.lnkBusinessCards.TabIndex = 3
        Me.lnkBusinessCards.TabStop = True
        Me.lnkBusinessCards.Text = "Business Cards"
        '
        'lnkConsumptionTaxes
        '
        Me.lnkConsumptionTaxes.ActiveLinkColor = System.Drawing.Color.DarkSlateBlue
        Me.lnkConsumptionTaxes.AutoSize = True
        Me.lnkConsumptionTaxes.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkConsumptionTaxes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lnkConsumptionTaxes.LinkBehavior = System.Windows.Forms.LinkBehavior.AlwaysUnderline
        Me.lnkConsumptionTaxes.LinkColor = System.Drawing.Color.Navy
        Me.lnkConsumptionTaxes.Location = New System.Drawing.Point(336, 118)
        Me.lnkConsumptionTaxes.Name = "lnkConsumptionTaxes"
        Me.lnkConsumptionTaxes.Size = New System.Drawing.Size(138, 18)
        Me.lnkConsumptionTaxes.TabIndex = 6
        Me.lnkConsumptionTaxes.TabStop = True
        Me.lnkConsumptionTaxes.Text = "Consumption Taxes"
        '
        'lnkIncomeTaxes
        '
        Me.lnkIncomeTaxes.ActiveLinkColor = System.Drawing.Color.DarkSlateBlue
        Me.lnkIncomeTaxes.AutoSize = True
        Me.lnkIncomeTaxes.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkIncomeTaxes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lnkIncomeTaxes.LinkBehavior = System.Windows.Forms.LinkBehavior.AlwaysUnderline
        Me.lnkIncomeTaxes.LinkColor = System.Drawing.Color.Navy
        Me.lnkIncomeTaxes.Location = New System.Drawing.Point(336, 157)
        Me.lnkIncomeTaxes.Name = "lnkIncomeTaxes"
        Me.lnkIncomeTaxes.Size = New System.Drawing.Size(104, 18)
        Me.lnkIncomeTaxes.TabIndex = 7
        Me.lnkIncomeTaxes.TabStop = True
        Me.lnkIncomeTaxes.Text = "Income Taxes"
        '
        'lnkCorpTaxes
        '
        Me.lnkCorpTaxes.ActiveLinkColor = System.Drawing.Color.DarkSlateBlue
        Me.lnkCorpTaxes.AutoSize = True
        Me.lnkCorpTaxes.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkCorpTaxes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lnkCorpTaxes.LinkBehavior = System.Windows.Forms.LinkBehavior.AlwaysUnderline
        Me.lnkCorpTaxes.LinkColor = System.Drawing.Color.Navy
        Me.lnkCorpTaxes.Location = New System.Drawing.Point(336, 199)
        Me.lnkCorpTaxes.Name = "lnkCorpTaxes"
        Me.lnkCorpTaxes.Size = New System.Drawing.Size(118, 18)
        Me.lnkCorpTaxes.TabIndex = 8
        Me.lnkCorpTaxes.TabStop = True
        Me.lnkCorpTaxes.Text = "Corporate Taxes"
        '
        'SetupPanel
        '
        Me.AccessibleDescription = "Setup and Customization"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.GhostWhite
        Me.Controls.Add(Me.lnkCorpTaxes)
        Me.Controls.Add(Me.lnkIncomeTaxes)
        Me.Controls.Add(Me.lnkConsumptionTaxes)
        Me.Controls.Add(Me.lnkBusinessCards)
        Me.Controls.Add(Me.lnkExchanges)
        Me.Controls.Add(Me.lnkAssetAllocationCategories)
        Me.Controls.Add(Me.lnkAssetClasses)
        Me.Controls.Add(Me.lnkAddFinancialAssets)
        Me.Controls.Add(Me.lnkGLAccounts)
        Me.Name = "SetupPanel"
        Me.Size = New System.Drawing.Size(615, 425)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lnkGLAccounts As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkAddFinancialAssets As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkAssetClasses As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkAssetAllocationCategories As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkExchanges As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkBusinessCards As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkConsumptionTaxes As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkIncomeTaxes As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkCorpTaxes As System.Windows.Forms.LinkLabel

End Class
