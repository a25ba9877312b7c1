<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSimpleSetupAssetClasses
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSimpleSetupAssetClasses))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.btnNext = New System.Windows.Forms.Button
        Me.btnBack = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.lmkAddMorePhysical = New System.Windows.Forms.LinkLabel
        Me.LnkAddMoreDerivative = New System.Windows.Forms.LinkLabel
        Me.lnkAddMoreFixedIncome = New System.Windows.Forms.LinkLabel
        Me.lnkAddMoreStandard = New System.Windows.Forms.LinkLabel
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.pnlPhysicalAssets = New System.Windows.Forms.Panel
        Me.pnlDerivativeFinancial = New System.Windows.Forms.Panel
        Me.Label3 = New System.Windows.Forms.Label
        Me.pnlFixedIncomeFinancial = New System.Windows.Forms.Panel
        Me.pnlStandardFinancial = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, -10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(708, 70)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(14, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(246, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Simple Setup - Asset Classes"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox2.Controls.Add(Me.btnNext)
        Me.GroupBox2.Controls.Add(Me.btnBack)
        Me.GroupBox2.Controls.Add(Me.btnCancel)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 459)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(708, 60)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        '
        'btnNext
        '
        Me.btnNext.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNext.Image = Global.My.Resources.Resources.Navigation_Green_Right
        Me.btnNext.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnNext.Location = New System.Drawing.Point(614, 22)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(80, 25)
        Me.btnNext.TabIndex = 5
        Me.btnNext.Text = "Next"
        '
        'btnBack
        '
        Me.btnBack.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBack.Image = Global.My.Resources.Resources.Navigation_Green_Left
        Me.btnBack.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBack.Location = New System.Drawing.Point(18, 22)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(80, 25)
        Me.btnBack.TabIndex = 3
        Me.btnBack.Text = "Back"
        '
        'btnCancel
        '
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Image = Global.My.Resources.Resources.Symbol_Stop
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.Location = New System.Drawing.Point(314, 22)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(80, 25)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "Cancel"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.lmkAddMorePhysical)
        Me.GroupBox3.Controls.Add(Me.LnkAddMoreDerivative)
        Me.GroupBox3.Controls.Add(Me.lnkAddMoreFixedIncome)
        Me.GroupBox3.Controls.Add(Me.lnkAddMoreStandard)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.pnlPhysicalAssets)
        Me.GroupBox3.Controls.Add(Me.pnlDerivativeFinancial)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.pnlFixedIncomeFinancial)
        Me.GroupBox3.Controls.Add(Me.pnlStandardFinancial)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 66)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(708, 387)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        '
        'lmkAddMorePhysical
        '
        Me.lmkAddMorePhysical.AutoSize = True
        Me.lmkAddMorePhysical.Location = New System.Drawing.Point(543, 367)
        Me.lmkAddMorePhysical.Name = "lmkAddMorePhysical"
        Me.lmkAddMorePhysical.Size = New System.Drawing.Size(53, 13)
        Me.lmkAddMorePhysical.TabIndex = 16
        Me.lmkAddMorePhysical.TabStop = True
        Me.lmkAddMorePhysical.Text = "Add More"
        '
        'LnkAddMoreDerivative
        '
        Me.LnkAddMoreDerivative.AutoSize = True
        Me.LnkAddMoreDerivative.Location = New System.Drawing.Point(201, 367)
        Me.LnkAddMoreDerivative.Name = "LnkAddMoreDerivative"
        Me.LnkAddMoreDerivative.Size = New System.Drawing.Size(53, 13)
        Me.LnkAddMoreDerivative.TabIndex = 15
        Me.LnkAddMoreDerivative.TabStop = True
        Me.LnkAddMoreDerivative.Text = "Add More"
        '
        'lnkAddMoreFixedIncome
        '
        Me.lnkAddMoreFixedIncome.AutoSize = True
        Me.lnkAddMoreFixedIncome.Location = New System.Drawing.Point(371, 367)
        Me.lnkAddMoreFixedIncome.Name = "lnkAddMoreFixedIncome"
        Me.lnkAddMoreFixedIncome.Size = New System.Drawing.Size(53, 13)
        Me.lnkAddMoreFixedIncome.TabIndex = 14
        Me.lnkAddMoreFixedIncome.TabStop = True
        Me.lnkAddMoreFixedIncome.Text = "Add More"
        '
        'lnkAddMoreStandard
        '
        Me.lnkAddMoreStandard.AutoSize = True
        Me.lnkAddMoreStandard.Location = New System.Drawing.Point(22, 367)
        Me.lnkAddMoreStandard.Name = "lnkAddMoreStandard"
        Me.lnkAddMoreStandard.Size = New System.Drawing.Size(53, 13)
        Me.lnkAddMoreStandard.TabIndex = 13
        Me.lnkAddMoreStandard.TabStop = True
        Me.lnkAddMoreStandard.Text = "Add More"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(543, 83)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(80, 13)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Physical Assets"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(201, 83)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(134, 13)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Derivative Financial Assets"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(371, 83)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(149, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Fixed Income Financial Assets"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(22, 83)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(129, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Standard Financial Assets"
        '
        'pnlPhysicalAssets
        '
        Me.pnlPhysicalAssets.AutoScroll = True
        Me.pnlPhysicalAssets.Location = New System.Drawing.Point(539, 99)
        Me.pnlPhysicalAssets.Name = "pnlPhysicalAssets"
        Me.pnlPhysicalAssets.Size = New System.Drawing.Size(150, 260)
        Me.pnlPhysicalAssets.TabIndex = 8
        '
        'pnlDerivativeFinancial
        '
        Me.pnlDerivativeFinancial.AutoScroll = True
        Me.pnlDerivativeFinancial.Location = New System.Drawing.Point(195, 99)
        Me.pnlDerivativeFinancial.Name = "pnlDerivativeFinancial"
        Me.pnlDerivativeFinancial.Size = New System.Drawing.Size(150, 260)
        Me.pnlDerivativeFinancial.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(15, 50)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(685, 17)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Please point at the name of the asset types below (eg.: Standard Financial) to ge" & _
            "t a description of each type."
        '
        'pnlFixedIncomeFinancial
        '
        Me.pnlFixedIncomeFinancial.AutoScroll = True
        Me.pnlFixedIncomeFinancial.Location = New System.Drawing.Point(368, 99)
        Me.pnlFixedIncomeFinancial.Name = "pnlFixedIncomeFinancial"
        Me.pnlFixedIncomeFinancial.Size = New System.Drawing.Size(150, 260)
        Me.pnlFixedIncomeFinancial.TabIndex = 5
        '
        'pnlStandardFinancial
        '
        Me.pnlStandardFinancial.AutoScroll = True
        Me.pnlStandardFinancial.Location = New System.Drawing.Point(18, 99)
        Me.pnlStandardFinancial.Name = "pnlStandardFinancial"
        Me.pnlStandardFinancial.Size = New System.Drawing.Size(150, 260)
        Me.pnlStandardFinancial.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(15, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(685, 34)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = resources.GetString("Label2.Text")
        '
        'FrmSimpleSetupAssetClasses
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(732, 526)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "FrmSimpleSetupAssetClasses"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Simple Setup - Asset Classes"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnBack As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents pnlFixedIncomeFinancial As System.Windows.Forms.Panel
    Friend WithEvents pnlStandardFinancial As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents pnlPhysicalAssets As System.Windows.Forms.Panel
    Friend WithEvents pnlDerivativeFinancial As System.Windows.Forms.Panel
    Friend WithEvents lmkAddMorePhysical As System.Windows.Forms.LinkLabel
    Friend WithEvents LnkAddMoreDerivative As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkAddMoreFixedIncome As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkAddMoreStandard As System.Windows.Forms.LinkLabel
End Class
