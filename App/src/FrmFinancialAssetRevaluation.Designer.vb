<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmFinancialAssetRevaluation
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmFinancialAssetRevaluation))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.LblInfo = New System.Windows.Forms.Label
        Me.LblStar = New System.Windows.Forms.Label
        Me.lblHeader = New System.Windows.Forms.Label
        Me.MctSelectedDates = New System.Windows.Forms.MonthCalendar
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.btnRevalueForGivenDate = New System.Windows.Forms.Button
        Me.Label11 = New System.Windows.Forms.Label
        Me.PictureBox15 = New System.Windows.Forms.PictureBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.BtnExit = New System.Windows.Forms.Button
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.btnRevalueBetweenDates = New System.Windows.Forms.Button
        Me.DctTo = New DateControl
        Me.DctFrom = New DateControl
        Me.Label3 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.GroupBox1.Controls.Add(Me.LblInfo)
        Me.GroupBox1.Controls.Add(Me.LblStar)
        Me.GroupBox1.Controls.Add(Me.lblHeader)
        Me.GroupBox1.Location = New System.Drawing.Point(5, -10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(431, 61)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'LblInfo
        '
        Me.LblInfo.Location = New System.Drawing.Point(266, 14)
        Me.LblInfo.Name = "LblInfo"
        Me.LblInfo.Size = New System.Drawing.Size(159, 44)
        Me.LblInfo.TabIndex = 30
        Me.LblInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblStar
        '
        Me.LblStar.AutoSize = True
        Me.LblStar.Location = New System.Drawing.Point(253, 15)
        Me.LblStar.Name = "LblStar"
        Me.LblStar.Size = New System.Drawing.Size(0, 13)
        Me.LblStar.TabIndex = 31
        Me.LblStar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblHeader
        '
        Me.lblHeader.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeader.Location = New System.Drawing.Point(7, 28)
        Me.lblHeader.Name = "lblHeader"
        Me.lblHeader.Size = New System.Drawing.Size(236, 23)
        Me.lblHeader.TabIndex = 0
        Me.lblHeader.Text = "Financial Asset Revaluation"
        '
        'MctSelectedDates
        '
        Me.MctSelectedDates.AllowDrop = True
        Me.MctSelectedDates.Location = New System.Drawing.Point(8, 22)
        Me.MctSelectedDates.MaxSelectionCount = 1
        Me.MctSelectedDates.Name = "MctSelectedDates"
        Me.MctSelectedDates.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnRevalueForGivenDate)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.PictureBox15)
        Me.GroupBox2.Controls.Add(Me.MctSelectedDates)
        Me.GroupBox2.Location = New System.Drawing.Point(5, 176)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(431, 187)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Revalue for the selected date"
        '
        'btnRevalueForGivenDate
        '
        Me.btnRevalueForGivenDate.Image = Global.My.Resources.Resources.Process
        Me.btnRevalueForGivenDate.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRevalueForGivenDate.Location = New System.Drawing.Point(201, 156)
        Me.btnRevalueForGivenDate.Name = "btnRevalueForGivenDate"
        Me.btnRevalueForGivenDate.Size = New System.Drawing.Size(221, 25)
        Me.btnRevalueForGivenDate.TabIndex = 26
        Me.btnRevalueForGivenDate.Text = "Revalue Assets for Selected Date"
        Me.btnRevalueForGivenDate.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(198, 66)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(184, 49)
        Me.Label11.TabIndex = 25
        Me.Label11.Text = "Please select a date to revalue all the financial assets."
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox15
        '
        Me.PictureBox15.Image = CType(resources.GetObject("PictureBox15.Image"), System.Drawing.Image)
        Me.PictureBox15.Location = New System.Drawing.Point(201, 22)
        Me.PictureBox15.Name = "PictureBox15"
        Me.PictureBox15.Size = New System.Drawing.Size(43, 41)
        Me.PictureBox15.TabIndex = 23
        Me.PictureBox15.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(171, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(19, 13)
        Me.Label2.TabIndex = 29
        Me.Label2.Text = "To"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(31, 13)
        Me.Label1.TabIndex = 27
        Me.Label1.Text = "From"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.BtnExit)
        Me.GroupBox3.Location = New System.Drawing.Point(3, 365)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(433, 47)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        '
        'BtnExit
        '
        Me.BtnExit.Image = Global.My.Resources.Resources.Logout
        Me.BtnExit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnExit.Location = New System.Drawing.Point(312, 16)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(112, 25)
        Me.BtnExit.TabIndex = 1
        Me.BtnExit.Text = "Exit"
        Me.BtnExit.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.btnRevalueBetweenDates)
        Me.GroupBox4.Controls.Add(Me.DctTo)
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Controls.Add(Me.Label1)
        Me.GroupBox4.Controls.Add(Me.DctFrom)
        Me.GroupBox4.Location = New System.Drawing.Point(5, 91)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(431, 79)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Revalue for the given date range"
        '
        'btnRevalueBetweenDates
        '
        Me.btnRevalueBetweenDates.Image = Global.My.Resources.Resources.Process
        Me.btnRevalueBetweenDates.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRevalueBetweenDates.Location = New System.Drawing.Point(198, 48)
        Me.btnRevalueBetweenDates.Name = "btnRevalueBetweenDates"
        Me.btnRevalueBetweenDates.Size = New System.Drawing.Size(221, 25)
        Me.btnRevalueBetweenDates.TabIndex = 30
        Me.btnRevalueBetweenDates.Text = "Revalue assets for Date Range"
        Me.btnRevalueBetweenDates.UseVisualStyleBackColor = True
        '
        'DctTo
        '
        Me.DctTo.DateValue = New Date(CType(0, Long))
        Me.DctTo.Location = New System.Drawing.Point(201, 20)
        Me.DctTo.Name = "DctTo"
        Me.DctTo.ReadOnly = False
        Me.DctTo.SeparatorCharacter = "/"
        Me.DctTo.Size = New System.Drawing.Size(128, 24)
        Me.DctTo.TabIndex = 2
        Me.DctTo.ToolTipText = ""
        '
        'DctFrom
        '
        Me.DctFrom.DateValue = New Date(CType(0, Long))
        Me.DctFrom.Location = New System.Drawing.Point(46, 20)
        Me.DctFrom.Name = "DctFrom"
        Me.DctFrom.ReadOnly = False
        Me.DctFrom.SeparatorCharacter = "/"
        Me.DctFrom.Size = New System.Drawing.Size(128, 24)
        Me.DctFrom.TabIndex = 1
        Me.DctFrom.ToolTipText = ""
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(10, 56)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(363, 37)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Please select to either revalue all assets between a given date range, or revalue" & _
            " all assets on a particular date:"
        '
        'FrmFinancialAssetRevaluation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(442, 419)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(405, 326)
        Me.Name = "FrmFinancialAssetRevaluation"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Financial Asset Revaluation"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblHeader As System.Windows.Forms.Label
    Friend WithEvents MctSelectedDates As System.Windows.Forms.MonthCalendar
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DctTo As DateControl
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DctFrom As DateControl
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnRevalueForGivenDate As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents PictureBox15 As System.Windows.Forms.PictureBox
    Friend WithEvents btnRevalueBetweenDates As System.Windows.Forms.Button
    Friend WithEvents LblStar As System.Windows.Forms.Label
    Friend WithEvents LblInfo As System.Windows.Forms.Label
End Class
