<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CashFlowPanel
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.ChkShowTransactionIDs = New System.Windows.Forms.CheckBox
        Me.chkShowConsolidatedAmount = New System.Windows.Forms.CheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.chkIncludeNotes = New System.Windows.Forms.CheckBox
        Me.dclComparisonEnd = New DateControl
        Me.Label3 = New System.Windows.Forms.Label
        Me.dclComparisonStart = New DateControl
        Me.btnGenerateCashFlow = New System.Windows.Forms.Button
        Me.dclEndDate = New DateControl
        Me.Label2 = New System.Windows.Forms.Label
        Me.dclStartDate = New DateControl
        Me.Label1 = New System.Windows.Forms.Label
        Me.chkCashFlowReport = New System.Windows.Forms.CheckBox
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ChkShowTransactionIDs)
        Me.GroupBox1.Controls.Add(Me.chkShowConsolidatedAmount)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.chkIncludeNotes)
        Me.GroupBox1.Controls.Add(Me.dclComparisonEnd)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.dclComparisonStart)
        Me.GroupBox1.Controls.Add(Me.btnGenerateCashFlow)
        Me.GroupBox1.Controls.Add(Me.dclEndDate)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.dclStartDate)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.chkCashFlowReport)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(894, 210)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'ChkShowTransactionIDs
        '
        Me.ChkShowTransactionIDs.AutoSize = True
        Me.ChkShowTransactionIDs.Location = New System.Drawing.Point(143, 155)
        Me.ChkShowTransactionIDs.Name = "ChkShowTransactionIDs"
        Me.ChkShowTransactionIDs.Size = New System.Drawing.Size(153, 17)
        Me.ChkShowTransactionIDs.TabIndex = 12
        Me.ChkShowTransactionIDs.Text = "Show transaction numbers"
        Me.ChkShowTransactionIDs.UseVisualStyleBackColor = True
        '
        'chkShowConsolidatedAmount
        '
        Me.chkShowConsolidatedAmount.AutoSize = True
        Me.chkShowConsolidatedAmount.Location = New System.Drawing.Point(143, 135)
        Me.chkShowConsolidatedAmount.Name = "chkShowConsolidatedAmount"
        Me.chkShowConsolidatedAmount.Size = New System.Drawing.Size(159, 17)
        Me.chkShowConsolidatedAmount.TabIndex = 6
        Me.chkShowConsolidatedAmount.Text = "Show consolidated amounts"
        Me.chkShowConsolidatedAmount.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(141, 89)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(110, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Compare with Period:"
        '
        'chkIncludeNotes
        '
        Me.chkIncludeNotes.AutoSize = True
        Me.chkIncludeNotes.Location = New System.Drawing.Point(143, 115)
        Me.chkIncludeNotes.Name = "chkIncludeNotes"
        Me.chkIncludeNotes.Size = New System.Drawing.Size(132, 17)
        Me.chkIncludeNotes.TabIndex = 5
        Me.chkIncludeNotes.Text = "Include account notes"
        Me.chkIncludeNotes.UseVisualStyleBackColor = True
        '
        'dclComparisonEnd
        '
        Me.dclComparisonEnd.DateValue = New Date(CType(0, Long))
        Me.dclComparisonEnd.Location = New System.Drawing.Point(446, 84)
        Me.dclComparisonEnd.Name = "dclComparisonEnd"
        Me.dclComparisonEnd.ReadOnly = False
        Me.dclComparisonEnd.SeparatorCharacter = "/"
        Me.dclComparisonEnd.Size = New System.Drawing.Size(128, 24)
        Me.dclComparisonEnd.TabIndex = 4
        Me.dclComparisonEnd.ToolTipText = ""
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(419, 89)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(21, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "to:"
        '
        'dclComparisonStart
        '
        Me.dclComparisonStart.DateValue = New Date(CType(0, Long))
        Me.dclComparisonStart.Location = New System.Drawing.Point(297, 84)
        Me.dclComparisonStart.Name = "dclComparisonStart"
        Me.dclComparisonStart.ReadOnly = False
        Me.dclComparisonStart.SeparatorCharacter = "/"
        Me.dclComparisonStart.Size = New System.Drawing.Size(128, 24)
        Me.dclComparisonStart.TabIndex = 3
        Me.dclComparisonStart.ToolTipText = ""
        '
        'btnGenerateCashFlow
        '
        Me.btnGenerateCashFlow.Image = Global.My.Resources.Resources.Tools1
        Me.btnGenerateCashFlow.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnGenerateCashFlow.Location = New System.Drawing.Point(143, 178)
        Me.btnGenerateCashFlow.Name = "btnGenerateCashFlow"
        Me.btnGenerateCashFlow.Size = New System.Drawing.Size(219, 23)
        Me.btnGenerateCashFlow.TabIndex = 7
        Me.btnGenerateCashFlow.Text = "Generate Cash Flow Report"
        Me.btnGenerateCashFlow.UseVisualStyleBackColor = True
        '
        'dclEndDate
        '
        Me.dclEndDate.DateValue = New Date(CType(0, Long))
        Me.dclEndDate.Location = New System.Drawing.Point(297, 50)
        Me.dclEndDate.Name = "dclEndDate"
        Me.dclEndDate.ReadOnly = False
        Me.dclEndDate.SeparatorCharacter = "/"
        Me.dclEndDate.Size = New System.Drawing.Size(128, 24)
        Me.dclEndDate.TabIndex = 2
        Me.dclEndDate.ToolTipText = ""
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(270, 55)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(21, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "to:"
        '
        'dclStartDate
        '
        Me.dclStartDate.DateValue = New Date(CType(0, Long))
        Me.dclStartDate.Location = New System.Drawing.Point(143, 50)
        Me.dclStartDate.Name = "dclStartDate"
        Me.dclStartDate.ReadOnly = False
        Me.dclStartDate.SeparatorCharacter = "/"
        Me.dclStartDate.Size = New System.Drawing.Size(128, 24)
        Me.dclStartDate.TabIndex = 1
        Me.dclStartDate.ToolTipText = ""
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(70, 54)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Date range:"
        '
        'chkCashFlowReport
        '
        Me.chkCashFlowReport.AutoSize = True
        Me.chkCashFlowReport.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCashFlowReport.Location = New System.Drawing.Point(15, 19)
        Me.chkCashFlowReport.Name = "chkCashFlowReport"
        Me.chkCashFlowReport.Size = New System.Drawing.Size(87, 18)
        Me.chkCashFlowReport.TabIndex = 0
        Me.chkCashFlowReport.Text = "Cash Flow"
        Me.chkCashFlowReport.UseVisualStyleBackColor = True
        '
        'CashFlowPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "CashFlowPanel"
        Me.Size = New System.Drawing.Size(900, 222)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkCashFlowReport As System.Windows.Forms.CheckBox
    Friend WithEvents btnGenerateCashFlow As System.Windows.Forms.Button
    Friend WithEvents dclEndDate As DateControl
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dclStartDate As DateControl
    Friend WithEvents dclComparisonEnd As DateControl
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dclComparisonStart As DateControl
    Friend WithEvents chkIncludeNotes As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chkShowConsolidatedAmount As System.Windows.Forms.CheckBox
    Friend WithEvents ChkShowTransactionIDs As System.Windows.Forms.CheckBox
End Class
