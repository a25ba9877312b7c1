<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AssetChangeInMarketValuePanel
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
        Me.CmbAssetClassSummary = New System.Windows.Forms.ComboBox
        Me.cmbAssetsToInclude = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.btnChangeInMktValue = New System.Windows.Forms.Button
        Me.dclEnd = New DateControl
        Me.Label2 = New System.Windows.Forms.Label
        Me.dclStart = New DateControl
        Me.Label1 = New System.Windows.Forms.Label
        Me.chkChangeInMarketValue = New System.Windows.Forms.CheckBox
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.LblInfo)
        Me.GroupBox1.Controls.Add(Me.CmbAssetClassSummary)
        Me.GroupBox1.Controls.Add(Me.cmbAssetsToInclude)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.btnChangeInMktValue)
        Me.GroupBox1.Controls.Add(Me.dclEnd)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.dclStart)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.chkChangeInMarketValue)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(894, 184)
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
        Me.LblInfo.TabIndex = 15
        '
        'CmbAssetClassSummary
        '
        Me.CmbAssetClassSummary.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbAssetClassSummary.FormattingEnabled = True
        Me.CmbAssetClassSummary.Location = New System.Drawing.Point(143, 93)
        Me.CmbAssetClassSummary.Name = "CmbAssetClassSummary"
        Me.CmbAssetClassSummary.Size = New System.Drawing.Size(181, 21)
        Me.CmbAssetClassSummary.TabIndex = 2
        '
        'cmbAssetsToInclude
        '
        Me.cmbAssetsToInclude.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAssetsToInclude.FormattingEnabled = True
        Me.cmbAssetsToInclude.Items.AddRange(New Object() {"-- Select --", "All Assets", "Physical Assets Only", "Financial Assets Only"})
        Me.cmbAssetsToInclude.Location = New System.Drawing.Point(143, 68)
        Me.cmbAssetsToInclude.Name = "cmbAssetsToInclude"
        Me.cmbAssetsToInclude.Size = New System.Drawing.Size(181, 21)
        Me.cmbAssetsToInclude.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(50, 96)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(85, 13)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Asset Class(es):"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(41, 68)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(94, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Assets to Include:"
        '
        'btnChangeInMktValue
        '
        Me.btnChangeInMktValue.Image = Global.My.Resources.Resources.Tools1
        Me.btnChangeInMktValue.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnChangeInMktValue.Location = New System.Drawing.Point(143, 148)
        Me.btnChangeInMktValue.Name = "btnChangeInMktValue"
        Me.btnChangeInMktValue.Size = New System.Drawing.Size(242, 23)
        Me.btnChangeInMktValue.TabIndex = 5
        Me.btnChangeInMktValue.Text = "       Generate Change in Market Value Report"
        Me.btnChangeInMktValue.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnChangeInMktValue.UseVisualStyleBackColor = True
        '
        'dclEnd
        '
        Me.dclEnd.DateValue = New Date(CType(0, Long))
        Me.dclEnd.Location = New System.Drawing.Point(297, 118)
        Me.dclEnd.Name = "dclEnd"
        Me.dclEnd.ReadOnly = False
        Me.dclEnd.SeparatorCharacter = "/"
        Me.dclEnd.Size = New System.Drawing.Size(128, 24)
        Me.dclEnd.TabIndex = 4
        Me.dclEnd.ToolTipText = ""
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(270, 123)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(21, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "to:"
        '
        'dclStart
        '
        Me.dclStart.DateValue = New Date(CType(0, Long))
        Me.dclStart.Location = New System.Drawing.Point(143, 118)
        Me.dclStart.Name = "dclStart"
        Me.dclStart.ReadOnly = False
        Me.dclStart.SeparatorCharacter = "/"
        Me.dclStart.Size = New System.Drawing.Size(128, 24)
        Me.dclStart.TabIndex = 3
        Me.dclStart.ToolTipText = ""
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(70, 122)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Date range:"
        '
        'chkChangeInMarketValue
        '
        Me.chkChangeInMarketValue.AutoSize = True
        Me.chkChangeInMarketValue.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkChangeInMarketValue.Location = New System.Drawing.Point(15, 19)
        Me.chkChangeInMarketValue.Name = "chkChangeInMarketValue"
        Me.chkChangeInMarketValue.Size = New System.Drawing.Size(171, 18)
        Me.chkChangeInMarketValue.TabIndex = 0
        Me.chkChangeInMarketValue.Text = "Change in Market Value"
        Me.chkChangeInMarketValue.UseVisualStyleBackColor = True
        '
        'AssetChangeInMarketValuePanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "AssetChangeInMarketValuePanel"
        Me.Size = New System.Drawing.Size(900, 195)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkChangeInMarketValue As System.Windows.Forms.CheckBox
    Friend WithEvents btnChangeInMktValue As System.Windows.Forms.Button
    Friend WithEvents dclEnd As DateControl
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dclStart As DateControl
    Friend WithEvents CmbAssetClassSummary As System.Windows.Forms.ComboBox
    Friend WithEvents cmbAssetsToInclude As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LblInfo As System.Windows.Forms.Label

End Class
