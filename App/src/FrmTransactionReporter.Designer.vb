<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmTransactionReporter
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmTransactionReporter))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.btnPrint = New System.Windows.Forms.Button
        Me.btnReverse = New System.Windows.Forms.Button
        Me.btnViewEditAdditionalInfo = New System.Windows.Forms.Button
        Me.btnViewEdit = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.grpMain = New System.Windows.Forms.GroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.cbxSortBy = New System.Windows.Forms.ComboBox
        Me.cbxPrimaryCategoryFilter = New System.Windows.Forms.ComboBox
        Me.btnRefresh = New System.Windows.Forms.Button
        Me.lblInfo = New System.Windows.Forms.Label
        Me.txtDetails = New System.Windows.Forms.TextBox
        Me.chkShowReversed = New System.Windows.Forms.CheckBox
        Me.trvTransactions = New System.Windows.Forms.TreeView
        Me.Label3 = New System.Windows.Forms.Label
        Me.radFilterByDate = New System.Windows.Forms.RadioButton
        Me.radEveryTransaction = New System.Windows.Forms.RadioButton
        Me.cbxSecondaryCategoryFilter = New System.Windows.Forms.ComboBox
        Me.cbxSecondaryCategory = New System.Windows.Forms.ComboBox
        Me.cbxPrimaryCategory = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.ToolTip1 = New ManageInvestToolTip(Me.components)
        Me.atxAttachments = New AttachmentsControl
        Me.dtxTo = New DateControl
        Me.dtxFrom = New DateControl
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.grpMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(8, -10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1008, 70)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(784, 23)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Transaction Reporter"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnPrint)
        Me.GroupBox2.Controls.Add(Me.btnReverse)
        Me.GroupBox2.Controls.Add(Me.btnViewEditAdditionalInfo)
        Me.GroupBox2.Controls.Add(Me.btnViewEdit)
        Me.GroupBox2.Controls.Add(Me.btnExit)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 600)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1008, 64)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        '
        'btnPrint
        '
        Me.btnPrint.Image = Global.My.Resources.Resources.Printer_1
        Me.btnPrint.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPrint.Location = New System.Drawing.Point(351, 24)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(80, 25)
        Me.btnPrint.TabIndex = 2
        Me.btnPrint.Text = "       Print"
        Me.btnPrint.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.btnPrint, "Click here to print the selected transaction")
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'btnReverse
        '
        Me.btnReverse.Image = Global.My.Resources.Resources.Undo_Red
        Me.btnReverse.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnReverse.Location = New System.Drawing.Point(435, 24)
        Me.btnReverse.Name = "btnReverse"
        Me.btnReverse.Size = New System.Drawing.Size(102, 25)
        Me.btnReverse.TabIndex = 3
        Me.btnReverse.Text = "       Reverse"
        Me.btnReverse.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.btnReverse, "Click here to reverse the selected transaction")
        Me.btnReverse.UseVisualStyleBackColor = True
        '
        'btnViewEditAdditionalInfo
        '
        Me.btnViewEditAdditionalInfo.Image = Global.My.Resources.Resources.Document_1_Edit
        Me.btnViewEditAdditionalInfo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnViewEditAdditionalInfo.Location = New System.Drawing.Point(124, 24)
        Me.btnViewEditAdditionalInfo.Name = "btnViewEditAdditionalInfo"
        Me.btnViewEditAdditionalInfo.Size = New System.Drawing.Size(224, 25)
        Me.btnViewEditAdditionalInfo.TabIndex = 1
        Me.btnViewEditAdditionalInfo.Text = "View / Edit Additional Information"
        Me.ToolTip1.SetToolTip(Me.btnViewEditAdditionalInfo, "Click here to view any additional information available with the selected transac" & _
                "tion")
        '
        'btnViewEdit
        '
        Me.btnViewEdit.Image = Global.My.Resources.Resources.Document_1_Edit
        Me.btnViewEdit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnViewEdit.Location = New System.Drawing.Point(16, 24)
        Me.btnViewEdit.Name = "btnViewEdit"
        Me.btnViewEdit.Size = New System.Drawing.Size(102, 25)
        Me.btnViewEdit.TabIndex = 0
        Me.btnViewEdit.Text = "View / Edit"
        Me.ToolTip1.SetToolTip(Me.btnViewEdit, "Click here to view and edit the selected transaction")
        '
        'btnExit
        '
        Me.btnExit.Image = Global.My.Resources.Resources.Logout
        Me.btnExit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExit.Location = New System.Drawing.Point(920, 24)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(80, 25)
        Me.btnExit.TabIndex = 4
        Me.btnExit.Text = "Exit"
        Me.ToolTip1.SetToolTip(Me.btnExit, "Click here to exit from this screen")
        '
        'grpMain
        '
        Me.grpMain.Controls.Add(Me.Label4)
        Me.grpMain.Controls.Add(Me.cbxSortBy)
        Me.grpMain.Controls.Add(Me.cbxPrimaryCategoryFilter)
        Me.grpMain.Controls.Add(Me.btnRefresh)
        Me.grpMain.Controls.Add(Me.lblInfo)
        Me.grpMain.Controls.Add(Me.atxAttachments)
        Me.grpMain.Controls.Add(Me.txtDetails)
        Me.grpMain.Controls.Add(Me.chkShowReversed)
        Me.grpMain.Controls.Add(Me.trvTransactions)
        Me.grpMain.Controls.Add(Me.dtxTo)
        Me.grpMain.Controls.Add(Me.Label3)
        Me.grpMain.Controls.Add(Me.dtxFrom)
        Me.grpMain.Controls.Add(Me.radFilterByDate)
        Me.grpMain.Controls.Add(Me.radEveryTransaction)
        Me.grpMain.Controls.Add(Me.cbxSecondaryCategoryFilter)
        Me.grpMain.Controls.Add(Me.cbxSecondaryCategory)
        Me.grpMain.Controls.Add(Me.cbxPrimaryCategory)
        Me.grpMain.Controls.Add(Me.Label2)
        Me.grpMain.Location = New System.Drawing.Point(8, 62)
        Me.grpMain.Name = "grpMain"
        Me.grpMain.Size = New System.Drawing.Size(1008, 536)
        Me.grpMain.TabIndex = 0
        Me.grpMain.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(13, 91)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(46, 13)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "Sort by:"
        '
        'cbxSortBy
        '
        Me.cbxSortBy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxSortBy.FormattingEnabled = True
        Me.cbxSortBy.Items.AddRange(New Object() {"ID", "Date (ascending)", "Date (descending)", "Total Amount (ascending)", "Total Amount (descending)"})
        Me.cbxSortBy.Location = New System.Drawing.Point(80, 88)
        Me.cbxSortBy.Name = "cbxSortBy"
        Me.cbxSortBy.Size = New System.Drawing.Size(152, 21)
        Me.cbxSortBy.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.cbxSortBy, "Please select a sorting method from this list")
        '
        'cbxPrimaryCategoryFilter
        '
        Me.cbxPrimaryCategoryFilter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxPrimaryCategoryFilter.Enabled = False
        Me.cbxPrimaryCategoryFilter.Location = New System.Drawing.Point(240, 16)
        Me.cbxPrimaryCategoryFilter.Name = "cbxPrimaryCategoryFilter"
        Me.cbxPrimaryCategoryFilter.Size = New System.Drawing.Size(152, 21)
        Me.cbxPrimaryCategoryFilter.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.cbxPrimaryCategoryFilter, "Please select a primary filter")
        '
        'btnRefresh
        '
        Me.btnRefresh.Image = Global.My.Resources.Resources.Refresh
        Me.btnRefresh.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRefresh.Location = New System.Drawing.Point(792, 62)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(80, 25)
        Me.btnRefresh.TabIndex = 10
        Me.btnRefresh.Text = "       Refresh"
        Me.btnRefresh.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.btnRefresh, "Click on this button to refresh the transaction list")
        '
        'lblInfo
        '
        Me.lblInfo.Location = New System.Drawing.Point(840, 96)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(100, 23)
        Me.lblInfo.TabIndex = 14
        Me.lblInfo.Text = "Transaction Details"
        '
        'txtDetails
        '
        Me.txtDetails.Location = New System.Drawing.Point(792, 120)
        Me.txtDetails.Multiline = True
        Me.txtDetails.Name = "txtDetails"
        Me.txtDetails.ReadOnly = True
        Me.txtDetails.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDetails.Size = New System.Drawing.Size(208, 280)
        Me.txtDetails.TabIndex = 12
        Me.txtDetails.Text = "When a transaction is selected from list on the left, its details will appear her" & _
            "e."
        Me.ToolTip1.SetToolTip(Me.txtDetails, "This area shows the details of the selected transaction")
        '
        'chkShowReversed
        '
        Me.chkShowReversed.Location = New System.Drawing.Point(240, 86)
        Me.chkShowReversed.Name = "chkShowReversed"
        Me.chkShowReversed.Size = New System.Drawing.Size(208, 24)
        Me.chkShowReversed.TabIndex = 5
        Me.chkShowReversed.Text = "Show Reversed Transactions"
        Me.ToolTip1.SetToolTip(Me.chkShowReversed, "Tick this box if you would like to include reversed transactions in the list belo" & _
                "w")
        '
        'trvTransactions
        '
        Me.trvTransactions.Location = New System.Drawing.Point(8, 120)
        Me.trvTransactions.Name = "trvTransactions"
        Me.trvTransactions.Size = New System.Drawing.Size(776, 408)
        Me.trvTransactions.TabIndex = 11
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(631, 62)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(18, 23)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "to"
        '
        'radFilterByDate
        '
        Me.radFilterByDate.Location = New System.Drawing.Point(432, 40)
        Me.radFilterByDate.Name = "radFilterByDate"
        Me.radFilterByDate.Size = New System.Drawing.Size(232, 24)
        Me.radFilterByDate.TabIndex = 7
        Me.radFilterByDate.Text = "Show only those Transactions dated from"
        Me.ToolTip1.SetToolTip(Me.radFilterByDate, "Select this option to filter for the specified date range as well as the selected" & _
                " criteria")
        '
        'radEveryTransaction
        '
        Me.radEveryTransaction.Checked = True
        Me.radEveryTransaction.Location = New System.Drawing.Point(432, 16)
        Me.radEveryTransaction.Name = "radEveryTransaction"
        Me.radEveryTransaction.Size = New System.Drawing.Size(280, 24)
        Me.radEveryTransaction.TabIndex = 6
        Me.radEveryTransaction.TabStop = True
        Me.radEveryTransaction.Text = "Show every Transaction fitting criteria"
        Me.ToolTip1.SetToolTip(Me.radEveryTransaction, "Select this option if you would like to include " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "all transactions which meet selectio" & _
                "n criteria, without" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "filtering for a date range.")
        '
        'cbxSecondaryCategoryFilter
        '
        Me.cbxSecondaryCategoryFilter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxSecondaryCategoryFilter.Enabled = False
        Me.cbxSecondaryCategoryFilter.Location = New System.Drawing.Point(240, 40)
        Me.cbxSecondaryCategoryFilter.Name = "cbxSecondaryCategoryFilter"
        Me.cbxSecondaryCategoryFilter.Size = New System.Drawing.Size(152, 21)
        Me.cbxSecondaryCategoryFilter.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.cbxSecondaryCategoryFilter, "Please select the receipt or payment type")
        '
        'cbxSecondaryCategory
        '
        Me.cbxSecondaryCategory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxSecondaryCategory.Enabled = False
        Me.cbxSecondaryCategory.Items.AddRange(New Object() {"-- Select --", "All", "Cash Receipt", "Cash Payment", "General Journal", "Opening Balance"})
        Me.cbxSecondaryCategory.Location = New System.Drawing.Point(80, 40)
        Me.cbxSecondaryCategory.Name = "cbxSecondaryCategory"
        Me.cbxSecondaryCategory.Size = New System.Drawing.Size(152, 21)
        Me.cbxSecondaryCategory.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.cbxSecondaryCategory, "Please select the type of transactions you would like to improve")
        '
        'cbxPrimaryCategory
        '
        Me.cbxPrimaryCategory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxPrimaryCategory.Items.AddRange(New Object() {"-- Select --", "Entity", "Asset", "Investor"})
        Me.cbxPrimaryCategory.Location = New System.Drawing.Point(80, 16)
        Me.cbxPrimaryCategory.Name = "cbxPrimaryCategory"
        Me.cbxPrimaryCategory.Size = New System.Drawing.Size(152, 21)
        Me.cbxPrimaryCategory.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.cbxPrimaryCategory, "Please select a primary filter category")
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(6, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 23)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Report on:"
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'atxAttachments
        '
        Me.atxAttachments.Location = New System.Drawing.Point(792, 408)
        Me.atxAttachments.Name = "atxAttachments"
        Me.atxAttachments.Size = New System.Drawing.Size(208, 120)
        Me.atxAttachments.TabIndex = 13
        Me.ToolTip1.SetToolTip(Me.atxAttachments, "This area is used to manage the attachments of this transaction")
        '
        'dtxTo
        '
        Me.dtxTo.DateValue = New Date(CType(0, Long))
        Me.dtxTo.Location = New System.Drawing.Point(672, 64)
        Me.dtxTo.Name = "dtxTo"
        Me.dtxTo.ReadOnly = False
        Me.dtxTo.SeparatorCharacter = "/"
        Me.dtxTo.Size = New System.Drawing.Size(128, 24)
        Me.dtxTo.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.dtxTo, "Enter the end date of the date range filter")
        Me.dtxTo.ToolTipText = ""
        '
        'dtxFrom
        '
        Me.dtxFrom.DateValue = New Date(CType(0, Long))
        Me.dtxFrom.Location = New System.Drawing.Point(672, 40)
        Me.dtxFrom.Name = "dtxFrom"
        Me.dtxFrom.ReadOnly = False
        Me.dtxFrom.SeparatorCharacter = "/"
        Me.dtxFrom.Size = New System.Drawing.Size(128, 24)
        Me.dtxFrom.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.dtxFrom, "Enter the start of the date range filter")
        Me.dtxFrom.ToolTipText = ""
        '
        'FrmTransactionReporter
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(1024, 666)
        Me.Controls.Add(Me.grpMain)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmTransactionReporter"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Transaction Reporter"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.grpMain.ResumeLayout(False)
        Me.grpMain.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents grpMain As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnViewEdit As System.Windows.Forms.Button
    Friend WithEvents btnViewEditAdditionalInfo As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cbxPrimaryCategory As System.Windows.Forms.ComboBox
    Friend WithEvents cbxPrimaryCategoryFilter As System.Windows.Forms.ComboBox
    Friend WithEvents cbxSecondaryCategory As System.Windows.Forms.ComboBox
    Friend WithEvents cbxSecondaryCategoryFilter As System.Windows.Forms.ComboBox
    Friend WithEvents radEveryTransaction As System.Windows.Forms.RadioButton
    Friend WithEvents radFilterByDate As System.Windows.Forms.RadioButton
    Friend WithEvents dtxFrom As DateControl
    Friend WithEvents dtxTo As DateControl
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents trvTransactions As System.Windows.Forms.TreeView
    Friend WithEvents chkShowReversed As System.Windows.Forms.CheckBox
    Friend WithEvents txtDetails As System.Windows.Forms.TextBox
    Friend WithEvents atxAttachments As AttachmentsControl
    Friend WithEvents btnReverse As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cbxSortBy As System.Windows.Forms.ComboBox
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As ManageInvestToolTip
    Friend WithEvents lblInfo As System.Windows.Forms.Label
End Class
