<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DividendPanel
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
        Me.LblInfo = New System.Windows.Forms.Label
        Me.cbxSortBy = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.cbxFilterSelection = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.cbxFilterBy = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.btnGenerateDividendReport = New System.Windows.Forms.Button
        Me.dclEndDate = New DateControl
        Me.Label2 = New System.Windows.Forms.Label
        Me.dclStartDate = New DateControl
        Me.Label1 = New System.Windows.Forms.Label
        Me.chkDividendReport = New System.Windows.Forms.CheckBox
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.LblInfo)
        Me.GroupBox1.Controls.Add(Me.cbxSortBy)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.cbxFilterSelection)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.cbxFilterBy)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.btnGenerateDividendReport)
        Me.GroupBox1.Controls.Add(Me.dclEndDate)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.dclStartDate)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.chkDividendReport)
        Me.GroupBox1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(894, 218)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'LblInfo
        '
        Me.LblInfo.AutoSize = True
        Me.LblInfo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblInfo.ForeColor = System.Drawing.Color.RoyalBlue
        Me.LblInfo.Location = New System.Drawing.Point(210, 20)
        Me.LblInfo.Name = "LblInfo"
        Me.LblInfo.Size = New System.Drawing.Size(0, 14)
        Me.LblInfo.TabIndex = 18
        '
        'cbxSortBy
        '
        Me.cbxSortBy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxSortBy.FormattingEnabled = True
        Me.cbxSortBy.Items.AddRange(New Object() {"-- Select --", "Asset Code", "Date"})
        Me.cbxSortBy.Location = New System.Drawing.Point(143, 154)
        Me.cbxSortBy.Name = "cbxSortBy"
        Me.cbxSortBy.Size = New System.Drawing.Size(113, 21)
        Me.cbxSortBy.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(70, 157)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(46, 13)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "Sort by:"
        '
        'cbxFilterSelection
        '
        Me.cbxFilterSelection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxFilterSelection.FormattingEnabled = True
        Me.cbxFilterSelection.Items.AddRange(New Object() {"-- Select --"})
        Me.cbxFilterSelection.Location = New System.Drawing.Point(143, 127)
        Me.cbxFilterSelection.Name = "cbxFilterSelection"
        Me.cbxFilterSelection.Size = New System.Drawing.Size(113, 21)
        Me.cbxFilterSelection.Sorted = True
        Me.cbxFilterSelection.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(70, 130)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 13)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Select:"
        '
        'cbxFilterBy
        '
        Me.cbxFilterBy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxFilterBy.FormattingEnabled = True
        Me.cbxFilterBy.Items.AddRange(New Object() {"-- Select --", "No Filter", "Asset", "Asset Class"})
        Me.cbxFilterBy.Location = New System.Drawing.Point(143, 100)
        Me.cbxFilterBy.Name = "cbxFilterBy"
        Me.cbxFilterBy.Size = New System.Drawing.Size(113, 21)
        Me.cbxFilterBy.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(70, 103)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(50, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Filter by:"
        '
        'btnGenerateDividendReport
        '
        Me.btnGenerateDividendReport.Image = Global.My.Resources.Resources.Tools1
        Me.btnGenerateDividendReport.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnGenerateDividendReport.Location = New System.Drawing.Point(143, 189)
        Me.btnGenerateDividendReport.Name = "btnGenerateDividendReport"
        Me.btnGenerateDividendReport.Size = New System.Drawing.Size(219, 23)
        Me.btnGenerateDividendReport.TabIndex = 6
        Me.btnGenerateDividendReport.Text = "Generate Dividend Report"
        Me.btnGenerateDividendReport.UseVisualStyleBackColor = True
        '
        'dclEndDate
        '
        Me.dclEndDate.DateValue = New Date(CType(0, Long))
        Me.dclEndDate.Location = New System.Drawing.Point(297, 70)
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
        Me.Label2.Location = New System.Drawing.Point(270, 75)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(21, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "to:"
        '
        'dclStartDate
        '
        Me.dclStartDate.DateValue = New Date(CType(0, Long))
        Me.dclStartDate.Location = New System.Drawing.Point(143, 70)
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
        Me.Label1.Location = New System.Drawing.Point(70, 74)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Date range:"
        '
        'chkDividendReport
        '
        Me.chkDividendReport.AutoSize = True
        Me.chkDividendReport.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDividendReport.Location = New System.Drawing.Point(15, 19)
        Me.chkDividendReport.Name = "chkDividendReport"
        Me.chkDividendReport.Size = New System.Drawing.Size(126, 18)
        Me.chkDividendReport.TabIndex = 0
        Me.chkDividendReport.Text = "Dividend Report"
        Me.chkDividendReport.UseVisualStyleBackColor = True
        '
        'DividendPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "DividendPanel"
        Me.Size = New System.Drawing.Size(900, 230)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkDividendReport As System.Windows.Forms.CheckBox
    Friend WithEvents dclEndDate As DateControl
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dclStartDate As DateControl
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnGenerateDividendReport As System.Windows.Forms.Button
    Friend WithEvents cbxFilterSelection As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cbxFilterBy As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cbxSortBy As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents LblInfo As System.Windows.Forms.Label

End Class
