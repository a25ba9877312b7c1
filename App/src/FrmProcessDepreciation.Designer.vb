<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmProcessDepreciation
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents CurrBxTotalDepExpense As CurrencyBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents BttnProcess As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents _DcDepreciatedThroughto As DateControl
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LblAssetName As System.Windows.Forms.Label
    Friend WithEvents _DcPerformDepTo As DateControl
    Friend WithEvents Label12 As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmProcessDepreciation))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.trvItems = New System.Windows.Forms.TreeView()
        Me.grpMain = New System.Windows.Forms.GroupBox()
        Me.PnlShowGround = New System.Windows.Forms.Panel()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.CurrBxTotalDepExpense = New CurrencyBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.BttnProcess = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me._DcDepreciatedThroughto = New DateControl()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LblAssetName = New System.Windows.Forms.Label()
        Me._DcPerformDepTo = New DateControl()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.grpMain.SuspendLayout()
        Me.PnlShowGround.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(8, -8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1008, 70)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(392, 23)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Process depreciation for entity assets"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnSave)
        Me.GroupBox2.Controls.Add(Me.btnExit)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 600)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1008, 64)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        '
        'btnSave
        '
        Me.btnSave.Image = Global.My.Resources.Resources.Floppy
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(832, 24)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(80, 25)
        Me.btnSave.TabIndex = 0
        Me.btnSave.Text = "Save"
        '
        'btnExit
        '
        Me.btnExit.Image = Global.My.Resources.Resources.Logout
        Me.btnExit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExit.Location = New System.Drawing.Point(920, 24)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(80, 25)
        Me.btnExit.TabIndex = 1
        Me.btnExit.Text = "Exit"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.trvItems)
        Me.GroupBox3.Location = New System.Drawing.Point(816, 64)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(200, 536)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        '
        'trvItems
        '
        Me.trvItems.Location = New System.Drawing.Point(8, 16)
        Me.trvItems.Name = "trvItems"
        Me.trvItems.Size = New System.Drawing.Size(184, 512)
        Me.trvItems.TabIndex = 0
        '
        'grpMain
        '
        Me.grpMain.Controls.Add(Me.PnlShowGround)
        Me.grpMain.Location = New System.Drawing.Point(8, 64)
        Me.grpMain.Name = "grpMain"
        Me.grpMain.Size = New System.Drawing.Size(800, 536)
        Me.grpMain.TabIndex = 0
        Me.grpMain.TabStop = False
        '
        'PnlShowGround
        '
        Me.PnlShowGround.Controls.Add(Me.GroupBox4)
        Me.PnlShowGround.Controls.Add(Me.GroupBox6)
        Me.PnlShowGround.Location = New System.Drawing.Point(8, 16)
        Me.PnlShowGround.Name = "PnlShowGround"
        Me.PnlShowGround.Size = New System.Drawing.Size(784, 512)
        Me.PnlShowGround.TabIndex = 0
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.CurrBxTotalDepExpense)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Controls.Add(Me.BttnProcess)
        Me.GroupBox4.Controls.Add(Me.Panel1)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Controls.Add(Me.GroupBox5)
        Me.GroupBox4.Controls.Add(Me.Label11)
        Me.GroupBox4.Location = New System.Drawing.Point(2, 60)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(780, 448)
        Me.GroupBox4.TabIndex = 1
        Me.GroupBox4.TabStop = False
        '
        'CurrBxTotalDepExpense
        '
        Me.CurrBxTotalDepExpense.DecimalPlaces = 2
        Me.CurrBxTotalDepExpense.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.CurrBxTotalDepExpense.EnforceDecimalPlaces = False
        Me.CurrBxTotalDepExpense.Location = New System.Drawing.Point(648, 408)
        Me.CurrBxTotalDepExpense.Name = "CurrBxTotalDepExpense"
        Me.CurrBxTotalDepExpense.ReadOnly = True
        Me.CurrBxTotalDepExpense.Size = New System.Drawing.Size(120, 21)
        Me.CurrBxTotalDepExpense.TabIndex = 3
        Me.CurrBxTotalDepExpense.Text = "$ 0.00"
        Me.CurrBxTotalDepExpense.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(560, 408)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(80, 23)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "Total:"
        '
        'BttnProcess
        '
        Me.BttnProcess.Image = Global.My.Resources.Resources.Process
        Me.BttnProcess.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BttnProcess.Location = New System.Drawing.Point(480, 408)
        Me.BttnProcess.Name = "BttnProcess"
        Me.BttnProcess.Size = New System.Drawing.Size(80, 25)
        Me.BttnProcess.TabIndex = 2
        Me.BttnProcess.Text = "       Process"
        Me.BttnProcess.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.Location = New System.Drawing.Point(8, 40)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(760, 352)
        Me.Panel1.TabIndex = 0
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(648, 16)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(120, 23)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "Depreciation Expense"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(500, 16)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(136, 23)
        Me.Label8.TabIndex = 5
        Me.Label8.Text = "Accumulated Depreciation"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(440, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(48, 23)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Rate"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(292, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(136, 23)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Opening Adjustable Value"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(232, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(48, 23)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Method"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(120, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 23)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Cost"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 23)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Description"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Button2)
        Me.GroupBox5.Location = New System.Drawing.Point(4, 392)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(772, 48)
        Me.GroupBox5.TabIndex = 1
        Me.GroupBox5.TabStop = False
        '
        'Button2
        '
        Me.Button2.Image = Global.My.Resources.Resources.PDA_1_Add
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button2.Location = New System.Drawing.Point(392, 16)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(80, 25)
        Me.Button2.TabIndex = 0
        Me.Button2.Text = "       Calculate"
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(504, 16)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(136, 23)
        Me.Label11.TabIndex = 5
        Me.Label11.Text = "Accumulated Depreciation"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me._DcDepreciatedThroughto)
        Me.GroupBox6.Controls.Add(Me.Label2)
        Me.GroupBox6.Controls.Add(Me.LblAssetName)
        Me.GroupBox6.Controls.Add(Me._DcPerformDepTo)
        Me.GroupBox6.Controls.Add(Me.Label12)
        Me.GroupBox6.Location = New System.Drawing.Point(2, 4)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(780, 56)
        Me.GroupBox6.TabIndex = 0
        Me.GroupBox6.TabStop = False
        '
        '_DcDepreciatedThroughto
        '
        Me._DcDepreciatedThroughto.DateValue = New Date(CType(0, Long))
        Me._DcDepreciatedThroughto.Location = New System.Drawing.Point(364, 20)
        Me._DcDepreciatedThroughto.Name = "_DcDepreciatedThroughto"
        Me._DcDepreciatedThroughto.ReadOnly = True
        Me._DcDepreciatedThroughto.SeparatorCharacter = Global.Microsoft.VisualBasic.ChrW(47)
        Me._DcDepreciatedThroughto.Size = New System.Drawing.Size(112, 24)
        Me._DcDepreciatedThroughto.TabIndex = 0
        Me._DcDepreciatedThroughto.ToolTipText = ""
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(232, 17)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(126, 31)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "This asset has been depreciated through to:"
        '
        'LblAssetName
        '
        Me.LblAssetName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblAssetName.Location = New System.Drawing.Point(8, 24)
        Me.LblAssetName.Name = "LblAssetName"
        Me.LblAssetName.Size = New System.Drawing.Size(184, 23)
        Me.LblAssetName.TabIndex = 7
        '
        '_DcPerformDepTo
        '
        Me._DcPerformDepTo.DateValue = New Date(CType(0, Long))
        Me._DcPerformDepTo.Location = New System.Drawing.Point(626, 20)
        Me._DcPerformDepTo.Name = "_DcPerformDepTo"
        Me._DcPerformDepTo.ReadOnly = False
        Me._DcPerformDepTo.SeparatorCharacter = Global.Microsoft.VisualBasic.ChrW(47)
        Me._DcPerformDepTo.Size = New System.Drawing.Size(112, 24)
        Me._DcPerformDepTo.TabIndex = 1
        Me._DcPerformDepTo.ToolTipText = ""
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(482, 21)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(138, 23)
        Me.Label12.TabIndex = 5
        Me.Label12.Text = "Perform depreciation to:  *"
        '
        'FrmProcessDepreciation
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(1024, 666)
        Me.Controls.Add(Me.grpMain)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmProcessDepreciation"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Depreciation Processing"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.grpMain.ResumeLayout(False)
        Me.PnlShowGround.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents grpMain As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents trvItems As System.Windows.Forms.TreeView
    Friend WithEvents PnlShowGround As System.Windows.Forms.Panel
End Class
