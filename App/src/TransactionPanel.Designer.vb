<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TransactionPanel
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
        Me.cbxPrimaryCategoryFilter = New System.Windows.Forms.ComboBox
        Me.cbxPrimaryCategory = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cbxSecondaryCategoryFilter = New System.Windows.Forms.ComboBox
        Me.cbxSecondaryCategory = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.cbxSortBy = New System.Windows.Forms.ComboBox
        Me.chkShowReversed = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.BtnGenerate = New System.Windows.Forms.Button
        Me.CbxSearchItems = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.dtxTo = New DateControl
        Me.dtxFrom = New DateControl
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cbxPrimaryCategoryFilter
        '
        Me.cbxPrimaryCategoryFilter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxPrimaryCategoryFilter.Enabled = False
        Me.cbxPrimaryCategoryFilter.Location = New System.Drawing.Point(304, 45)
        Me.cbxPrimaryCategoryFilter.Name = "cbxPrimaryCategoryFilter"
        Me.cbxPrimaryCategoryFilter.Size = New System.Drawing.Size(152, 21)
        Me.cbxPrimaryCategoryFilter.TabIndex = 3
        '
        'cbxPrimaryCategory
        '
        Me.cbxPrimaryCategory.AutoCompleteCustomSource.AddRange(New String() {"-- Select --", "Entity", "Asset", "Investor"})
        Me.cbxPrimaryCategory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxPrimaryCategory.Items.AddRange(New Object() {"-- Select --", "Entity", "Asset", "Investor"})
        Me.cbxPrimaryCategory.Location = New System.Drawing.Point(144, 45)
        Me.cbxPrimaryCategory.Name = "cbxPrimaryCategory"
        Me.cbxPrimaryCategory.Size = New System.Drawing.Size(152, 21)
        Me.cbxPrimaryCategory.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(31, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 23)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Report on:"
        '
        'cbxSecondaryCategoryFilter
        '
        Me.cbxSecondaryCategoryFilter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxSecondaryCategoryFilter.Enabled = False
        Me.cbxSecondaryCategoryFilter.Location = New System.Drawing.Point(304, 72)
        Me.cbxSecondaryCategoryFilter.Name = "cbxSecondaryCategoryFilter"
        Me.cbxSecondaryCategoryFilter.Size = New System.Drawing.Size(152, 21)
        Me.cbxSecondaryCategoryFilter.TabIndex = 5
        '
        'cbxSecondaryCategory
        '
        Me.cbxSecondaryCategory.AutoCompleteCustomSource.AddRange(New String() {"-- Select --", "Cash Payments", "Cash Receipts", "General Journals", "Opening Balances", "All Transactions"})
        Me.cbxSecondaryCategory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxSecondaryCategory.Enabled = False
        Me.cbxSecondaryCategory.Items.AddRange(New Object() {"-- Select --", "All", "Cash Receipt", "Cash Payment", "General Journal", "Opening Balance"})
        Me.cbxSecondaryCategory.Location = New System.Drawing.Point(144, 72)
        Me.cbxSecondaryCategory.Name = "cbxSecondaryCategory"
        Me.cbxSecondaryCategory.Size = New System.Drawing.Size(152, 21)
        Me.cbxSecondaryCategory.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(30, 158)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(43, 13)
        Me.Label4.TabIndex = 19
        Me.Label4.Text = "Sort by:"
        '
        'cbxSortBy
        '
        Me.cbxSortBy.AutoCompleteCustomSource.AddRange(New String() {"-- Select --"})
        Me.cbxSortBy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxSortBy.FormattingEnabled = True
        Me.cbxSortBy.Items.AddRange(New Object() {"ID", "Date (ascending)", "Date (descending)", "Total Amount (ascending)", "Total Amount (descending)"})
        Me.cbxSortBy.Location = New System.Drawing.Point(144, 153)
        Me.cbxSortBy.Name = "cbxSortBy"
        Me.cbxSortBy.Size = New System.Drawing.Size(152, 21)
        Me.cbxSortBy.TabIndex = 8
        '
        'chkShowReversed
        '
        Me.chkShowReversed.Location = New System.Drawing.Point(144, 129)
        Me.chkShowReversed.Name = "chkShowReversed"
        Me.chkShowReversed.Size = New System.Drawing.Size(208, 24)
        Me.chkShowReversed.TabIndex = 7
        Me.chkShowReversed.Text = "Show Reversed Transactions"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(31, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 23)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "From:"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(31, 73)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(107, 23)
        Me.Label3.TabIndex = 21
        Me.Label3.Text = "Transaction Types:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(266, 23)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(16, 13)
        Me.Label5.TabIndex = 22
        Me.Label5.Text = "to"
        '
        'BtnGenerate
        '
        Me.BtnGenerate.Image = Global.My.Resources.Resources.Tools1
        Me.BtnGenerate.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnGenerate.Location = New System.Drawing.Point(143, 180)
        Me.BtnGenerate.Name = "BtnGenerate"
        Me.BtnGenerate.Size = New System.Drawing.Size(229, 23)
        Me.BtnGenerate.TabIndex = 9
        Me.BtnGenerate.Text = "Generate Transaction Report"
        Me.BtnGenerate.UseVisualStyleBackColor = True
        '
        'CbxSearchItems
        '
        Me.CbxSearchItems.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbxSearchItems.Enabled = False
        Me.CbxSearchItems.Location = New System.Drawing.Point(144, 99)
        Me.CbxSearchItems.Name = "CbxSearchItems"
        Me.CbxSearchItems.Size = New System.Drawing.Size(152, 21)
        Me.CbxSearchItems.TabIndex = 6
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(31, 99)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(107, 23)
        Me.Label6.TabIndex = 25
        Me.Label6.Text = "Search By:"
        '
        'dtxTo
        '
        Me.dtxTo.DateValue = New Date(CType(0, Long))
        Me.dtxTo.Location = New System.Drawing.Point(292, 20)
        Me.dtxTo.Name = "dtxTo"
        Me.dtxTo.ReadOnly = False
        Me.dtxTo.SeparatorCharacter = "/"
        Me.dtxTo.Size = New System.Drawing.Size(128, 24)
        Me.dtxTo.TabIndex = 1
        Me.dtxTo.ToolTipText = ""
        '
        'dtxFrom
        '
        Me.dtxFrom.DateValue = New Date(CType(0, Long))
        Me.dtxFrom.Location = New System.Drawing.Point(144, 20)
        Me.dtxFrom.Name = "dtxFrom"
        Me.dtxFrom.ReadOnly = False
        Me.dtxFrom.SeparatorCharacter = "/"
        Me.dtxFrom.Size = New System.Drawing.Size(116, 24)
        Me.dtxFrom.TabIndex = 0
        Me.dtxFrom.ToolTipText = ""
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.dtxFrom)
        Me.GroupBox1.Controls.Add(Me.CbxSearchItems)
        Me.GroupBox1.Controls.Add(Me.dtxTo)
        Me.GroupBox1.Controls.Add(Me.BtnGenerate)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.cbxPrimaryCategory)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.cbxPrimaryCategoryFilter)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.cbxSecondaryCategory)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.cbxSecondaryCategoryFilter)
        Me.GroupBox1.Controls.Add(Me.cbxSortBy)
        Me.GroupBox1.Controls.Add(Me.chkShowReversed)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(888, 212)
        Me.GroupBox1.TabIndex = 26
        Me.GroupBox1.TabStop = False
        '
        'TransactionPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "TransactionPanel"
        Me.Size = New System.Drawing.Size(900, 224)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dtxTo As DateControl
    Friend WithEvents dtxFrom As DateControl
    Friend WithEvents cbxPrimaryCategoryFilter As System.Windows.Forms.ComboBox
    Friend WithEvents cbxPrimaryCategory As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cbxSecondaryCategoryFilter As System.Windows.Forms.ComboBox
    Friend WithEvents cbxSecondaryCategory As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cbxSortBy As System.Windows.Forms.ComboBox
    Friend WithEvents chkShowReversed As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents BtnGenerate As System.Windows.Forms.Button
    Friend WithEvents CbxSearchItems As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox

End Class
