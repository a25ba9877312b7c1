Partial Class FrmTechAnalysis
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmTechAnalysis))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblHeader = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.lnkSeparateWindow = New System.Windows.Forms.LinkLabel
        Me.btnExit = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.lblLoading = New System.Windows.Forms.Label
        Me.chkUseAdjusted = New System.Windows.Forms.CheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.btnLoad = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtCode = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmbExchanges = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.ToolTip1 = New ManageInvestToolTip(Me.components)
        Me.Chart1 = New DravoTec.WinForms.Chart
        Me.Financial1 = New DravoTec.WinForms.Financial.Financial
        Me.dteEnd = New DateControl
        Me.dteStart = New DateControl
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Financial1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.GroupBox1.Controls.Add(Me.lblHeader)
        Me.GroupBox1.Location = New System.Drawing.Point(12, -10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1000, 70)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'lblHeader
        '
        Me.lblHeader.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeader.Location = New System.Drawing.Point(19, 31)
        Me.lblHeader.Name = "lblHeader"
        Me.lblHeader.Size = New System.Drawing.Size(436, 24)
        Me.lblHeader.TabIndex = 0
        Me.lblHeader.Text = "Technical Analysis"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox2.Controls.Add(Me.lnkSeparateWindow)
        Me.GroupBox2.Controls.Add(Me.btnExit)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 601)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1000, 60)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        '
        'lnkSeparateWindow
        '
        Me.lnkSeparateWindow.AutoSize = True
        Me.lnkSeparateWindow.Location = New System.Drawing.Point(20, 30)
        Me.lnkSeparateWindow.Name = "lnkSeparateWindow"
        Me.lnkSeparateWindow.Size = New System.Drawing.Size(154, 13)
        Me.lnkSeparateWindow.TabIndex = 0
        Me.lnkSeparateWindow.TabStop = True
        Me.lnkSeparateWindow.Text = "Open chart in separate window"
        Me.ToolTip1.SetToolTip(Me.lnkSeparateWindow, "Click on this link to open the chart above in a larger window")
        '
        'btnExit
        '
        Me.btnExit.Image = Global.My.Resources.Resources.Logout
        Me.btnExit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExit.Location = New System.Drawing.Point(878, 24)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(108, 25)
        Me.btnExit.TabIndex = 1
        Me.btnExit.Text = "Exit"
        Me.ToolTip1.SetToolTip(Me.btnExit, "Click here to exit from this screen")
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.lblLoading)
        Me.GroupBox3.Controls.Add(Me.chkUseAdjusted)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.dteEnd)
        Me.GroupBox3.Controls.Add(Me.btnLoad)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.txtCode)
        Me.GroupBox3.Controls.Add(Me.dteStart)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.cmbExchanges)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 62)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(1000, 71)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        '
        'lblLoading
        '
        Me.lblLoading.AutoSize = True
        Me.lblLoading.Location = New System.Drawing.Point(886, 16)
        Me.lblLoading.Name = "lblLoading"
        Me.lblLoading.Size = New System.Drawing.Size(80, 13)
        Me.lblLoading.TabIndex = 1
        Me.lblLoading.Text = "Loading Data..."
        Me.lblLoading.Visible = False
        '
        'chkUseAdjusted
        '
        Me.chkUseAdjusted.AutoSize = True
        Me.chkUseAdjusted.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkUseAdjusted.Checked = True
        Me.chkUseAdjusted.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUseAdjusted.Location = New System.Drawing.Point(441, 18)
        Me.chkUseAdjusted.Name = "chkUseAdjusted"
        Me.chkUseAdjusted.Size = New System.Drawing.Size(150, 17)
        Me.chkUseAdjusted.TabIndex = 4
        Me.chkUseAdjusted.Text = "Use adjusted closing price"
        Me.ToolTip1.SetToolTip(Me.chkUseAdjusted, "Tick this box if you wish to use the adjusted closing price." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Adjusted c" & _
                "losing price reflects changes from splits etc.")
        Me.chkUseAdjusted.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(216, 44)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(55, 13)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "End Date:"
        '
        'btnLoad
        '
        Me.btnLoad.Image = Global.My.Resources.Resources.Process
        Me.btnLoad.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnLoad.Location = New System.Drawing.Point(878, 38)
        Me.btnLoad.Name = "btnLoad"
        Me.btnLoad.Size = New System.Drawing.Size(108, 25)
        Me.btnLoad.TabIndex = 5
        Me.btnLoad.Text = "   Load Data"
        Me.ToolTip1.SetToolTip(Me.btnLoad, "Click this button to load the data and start technical analysis features")
        Me.btnLoad.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(216, 19)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(58, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Start Date:"
        '
        'txtCode
        '
        Me.txtCode.Location = New System.Drawing.Point(71, 42)
        Me.txtCode.Name = "txtCode"
        Me.txtCode.Size = New System.Drawing.Size(121, 20)
        Me.txtCode.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txtCode, "Enter the listing code of the asset")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Code:"
        '
        'cmbExchanges
        '
        Me.cmbExchanges.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbExchanges.DropDownWidth = 250
        Me.cmbExchanges.FormattingEnabled = True
        Me.cmbExchanges.Location = New System.Drawing.Point(71, 16)
        Me.cmbExchanges.Name = "cmbExchanges"
        Me.cmbExchanges.Size = New System.Drawing.Size(121, 21)
        Me.cmbExchanges.Sorted = True
        Me.cmbExchanges.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.cmbExchanges, "Please select an exchange from this list")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Exchange:"
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'Chart1
        '
        Me.Chart1.AllSeries.MarkerShape = DravoTec.WinForms.MarkerShape.None
        Me.Chart1.AxisY.ForceZero = False
        Me.Chart1.AxisY.LabelsFormat.Decimals = 2
        Me.Chart1.AxisY.LabelsFormat.Format = DravoTec.WinForms.AxisFormat.Number
        Me.Chart1.Location = New System.Drawing.Point(12, 139)
        Me.Chart1.MainPane.Proportion = 40.0R
        Me.Chart1.Name = "Chart1"
        Me.Chart1.Palette = "DravoTec.WinForms.Financial|DravoTec.WinForms.Financial.Palettes|Default.pal|Busine" & _
            "ss"
        Me.Chart1.Size = New System.Drawing.Size(1000, 466)
        Me.Chart1.TabIndex = 4
        Me.Chart1.Visible = False
        '
        'Financial1
        '
        Me.Financial1.Chart = Me.Chart1
        '
        'dteEnd
        '
        Me.dteEnd.DateValue = New Date(CType(0, Long))
        Me.dteEnd.Location = New System.Drawing.Point(290, 41)
        Me.dteEnd.Name = "dteEnd"
        Me.dteEnd.ReadOnly = False
        Me.dteEnd.SeparatorCharacter = "/"
        Me.dteEnd.Size = New System.Drawing.Size(128, 24)
        Me.dteEnd.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.dteEnd, "Enter the end date for the technical analysis date range")
        Me.dteEnd.ToolTipText = ""
        '
        'dteStart
        '
        Me.dteStart.DateValue = New Date(CType(0, Long))
        Me.dteStart.Location = New System.Drawing.Point(290, 16)
        Me.dteStart.Name = "dteStart"
        Me.dteStart.ReadOnly = False
        Me.dteStart.SeparatorCharacter = "/"
        Me.dteStart.Size = New System.Drawing.Size(128, 24)
        Me.dteStart.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.dteStart, "Enter the start date for the technical analysis date range")
        Me.dteStart.ToolTipText = ""
        '
        'FrmTechAnalysis
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1024, 666)
        Me.Controls.Add(Me.Chart1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmTechAnalysis"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Technical Analysis"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Financial1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblHeader As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtCode As System.Windows.Forms.TextBox
    Friend WithEvents dteStart As DateControl
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbExchanges As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lnkSeparateWindow As System.Windows.Forms.LinkLabel
    Friend WithEvents btnLoad As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents dteEnd As DateControl
    Friend WithEvents chkUseAdjusted As System.Windows.Forms.CheckBox
    Friend WithEvents lblLoading As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Chart1 As DravoTec.WinForms.Chart
    Friend WithEvents Financial1 As DravoTec.WinForms.Financial.Financial
End Class
