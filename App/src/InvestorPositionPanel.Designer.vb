<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InvestorPositionPanel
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
        Me.ChkShowTransactionIDs = New System.Windows.Forms.CheckBox
        Me.ChkMarketValue = New System.Windows.Forms.CheckBox
        Me.LblInfo = New System.Windows.Forms.Label
        Me.btnGenerate = New System.Windows.Forms.Button
        Me.chkMemberPosition = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.dteEnd = New DateControl
        Me.dteStart = New DateControl
        Me.Label1 = New System.Windows.Forms.Label
        Me.grpMemberPosition.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpMemberPosition
        '
        Me.grpMemberPosition.Controls.Add(Me.ChkShowTransactionIDs)
        Me.grpMemberPosition.Controls.Add(Me.ChkMarketValue)
        Me.grpMemberPosition.Controls.Add(Me.LblInfo)
        Me.grpMemberPosition.Controls.Add(Me.btnGenerate)
        Me.grpMemberPosition.Controls.Add(Me.chkMemberPosition)
        Me.grpMemberPosition.Controls.Add(Me.Label2)
        Me.grpMemberPosition.Controls.Add(Me.dteEnd)
        Me.grpMemberPosition.Controls.Add(Me.dteStart)
        Me.grpMemberPosition.Controls.Add(Me.Label1)
        Me.grpMemberPosition.Location = New System.Drawing.Point(3, 3)
        Me.grpMemberPosition.Name = "grpMemberPosition"
        Me.grpMemberPosition.Size = New System.Drawing.Size(884, 167)
        Me.grpMemberPosition.TabIndex = 0
        Me.grpMemberPosition.TabStop = False
        '
        'ChkShowTransactionIDs
        '
        Me.ChkShowTransactionIDs.AutoSize = True
        Me.ChkShowTransactionIDs.Location = New System.Drawing.Point(143, 112)
        Me.ChkShowTransactionIDs.Name = "ChkShowTransactionIDs"
        Me.ChkShowTransactionIDs.Size = New System.Drawing.Size(151, 17)
        Me.ChkShowTransactionIDs.TabIndex = 24
        Me.ChkShowTransactionIDs.Text = "Show transaction numbers"
        Me.ChkShowTransactionIDs.UseVisualStyleBackColor = True
        '
        'ChkMarketValue
        '
        Me.ChkMarketValue.AutoSize = True
        Me.ChkMarketValue.Location = New System.Drawing.Point(143, 92)
        Me.ChkMarketValue.Name = "ChkMarketValue"
        Me.ChkMarketValue.Size = New System.Drawing.Size(175, 17)
        Me.ChkMarketValue.TabIndex = 23
        Me.ChkMarketValue.Text = "Include change in market value"
        Me.ChkMarketValue.UseVisualStyleBackColor = True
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
        Me.btnGenerate.Location = New System.Drawing.Point(143, 133)
        Me.btnGenerate.Name = "btnGenerate"
        Me.btnGenerate.Size = New System.Drawing.Size(202, 23)
        Me.btnGenerate.TabIndex = 3
        Me.btnGenerate.Text = "Generate Investor Position"
        Me.btnGenerate.UseVisualStyleBackColor = True
        '
        'chkMemberPosition
        '
        Me.chkMemberPosition.AutoSize = True
        Me.chkMemberPosition.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkMemberPosition.Location = New System.Drawing.Point(15, 19)
        Me.chkMemberPosition.Name = "chkMemberPosition"
        Me.chkMemberPosition.Size = New System.Drawing.Size(132, 18)
        Me.chkMemberPosition.TabIndex = 0
        Me.chkMemberPosition.Text = "Investor Position"
        Me.chkMemberPosition.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(268, 68)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(16, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "to"
        '
        'dteEnd
        '
        Me.dteEnd.DateValue = New Date(CType(0, Long))
        Me.dteEnd.Location = New System.Drawing.Point(297, 65)
        Me.dteEnd.Name = "dteEnd"
        Me.dteEnd.ReadOnly = False
        Me.dteEnd.SeparatorCharacter = "/"
        Me.dteEnd.Size = New System.Drawing.Size(128, 24)
        Me.dteEnd.TabIndex = 2
        Me.dteEnd.ToolTipText = ""
        '
        'dteStart
        '
        Me.dteStart.DateValue = New Date(CType(0, Long))
        Me.dteStart.Location = New System.Drawing.Point(143, 64)
        Me.dteStart.Name = "dteStart"
        Me.dteStart.ReadOnly = False
        Me.dteStart.SeparatorCharacter = "/"
        Me.dteStart.Size = New System.Drawing.Size(128, 24)
        Me.dteStart.TabIndex = 1
        Me.dteStart.ToolTipText = ""
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(32, 66)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Enter Date Range:"
        '
        'InvestorPositionPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.grpMemberPosition)
        Me.Name = "InvestorPositionPanel"
        Me.Size = New System.Drawing.Size(900, 177)
        Me.grpMemberPosition.ResumeLayout(False)
        Me.grpMemberPosition.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpMemberPosition As System.Windows.Forms.GroupBox
    Friend WithEvents btnGenerate As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dteEnd As DateControl
    Friend WithEvents dteStart As DateControl
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LblInfo As System.Windows.Forms.Label
    Friend WithEvents chkMemberPosition As System.Windows.Forms.CheckBox
    Friend WithEvents ChkShowTransactionIDs As System.Windows.Forms.CheckBox
    Friend WithEvents ChkMarketValue As System.Windows.Forms.CheckBox

End Class
