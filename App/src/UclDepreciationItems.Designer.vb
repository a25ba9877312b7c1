Partial Public Class UclDepreciationItems
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LblAssetName As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents PnlShowGround As System.Windows.Forms.Panel
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents _DcDepreciatedThroughto As DateControl
    Friend WithEvents _DcPerformDepTo As DateControl
    Friend WithEvents CurrBxTotalDepExpense As CurrencyBox
    Friend WithEvents _dcDepreciateFrom As DateControl
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents BttnProcess As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.LblAssetName = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.PnlShowGround = New System.Windows.Forms.Panel
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.BttnProcess = New System.Windows.Forms.Button
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.CurrBxTotalDepExpense = New CurrencyBox
        Me._dcDepreciateFrom = New DateControl
        Me._DcDepreciatedThroughto = New DateControl
        Me._DcPerformDepTo = New DateControl
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me._dcDepreciateFrom)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me._DcDepreciatedThroughto)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.LblAssetName)
        Me.GroupBox1.Controls.Add(Me._DcPerformDepTo)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(4, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(780, 56)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(141, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(125, 23)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Already Depreciated to:"
        '
        'LblAssetName
        '
        Me.LblAssetName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblAssetName.Location = New System.Drawing.Point(6, 19)
        Me.LblAssetName.Name = "LblAssetName"
        Me.LblAssetName.Size = New System.Drawing.Size(139, 23)
        Me.LblAssetName.TabIndex = 7
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(582, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(86, 23)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Depreciate to:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CurrBxTotalDepExpense)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.PnlShowGround)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.GroupBox3)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Location = New System.Drawing.Point(4, 56)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(780, 448)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(560, 408)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(80, 23)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "Total:"
        '
        'PnlShowGround
        '
        Me.PnlShowGround.AutoScroll = True
        Me.PnlShowGround.Location = New System.Drawing.Point(8, 40)
        Me.PnlShowGround.Name = "PnlShowGround"
        Me.PnlShowGround.Size = New System.Drawing.Size(760, 352)
        Me.PnlShowGround.TabIndex = 0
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
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Button2)
        Me.GroupBox3.Controls.Add(Me.BttnProcess)
        Me.GroupBox3.Location = New System.Drawing.Point(4, 392)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(772, 48)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        '
        'Button2
        '
        Me.Button2.Image = Global.My.Resources.Resources.PDA_1_Add
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button2.Location = New System.Drawing.Point(382, 13)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(81, 25)
        Me.Button2.TabIndex = 0
        Me.Button2.Text = "       Calculate"
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BttnProcess
        '
        Me.BttnProcess.Image = Global.My.Resources.Resources.Process
        Me.BttnProcess.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BttnProcess.Location = New System.Drawing.Point(469, 13)
        Me.BttnProcess.Name = "BttnProcess"
        Me.BttnProcess.Size = New System.Drawing.Size(81, 25)
        Me.BttnProcess.TabIndex = 2
        Me.BttnProcess.Text = "       Process"
        Me.BttnProcess.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(504, 16)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(136, 23)
        Me.Label11.TabIndex = 5
        Me.Label11.Text = "Accumulated Depreciation"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(376, 20)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(90, 23)
        Me.Label12.TabIndex = 9
        Me.Label12.Text = "Depreciate from:"
        '
        'CurrBxTotalDepExpense
        '
        Me.CurrBxTotalDepExpense.DecimalPlaces = 2
        Me.CurrBxTotalDepExpense.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.CurrBxTotalDepExpense.EnforceDecimalPlaces = True
        Me.CurrBxTotalDepExpense.Location = New System.Drawing.Point(648, 408)
        Me.CurrBxTotalDepExpense.Name = "CurrBxTotalDepExpense"
        Me.CurrBxTotalDepExpense.ReadOnly = True
        Me.CurrBxTotalDepExpense.Size = New System.Drawing.Size(120, 20)
        Me.CurrBxTotalDepExpense.TabIndex = 3
        Me.CurrBxTotalDepExpense.Text = "$ 0.00"
        Me.CurrBxTotalDepExpense.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_dcDepreciateFrom
        '
        Me._dcDepreciateFrom.DateValue = New Date(CType(0, Long))
        Me._dcDepreciateFrom.Location = New System.Drawing.Point(461, 19)
        Me._dcDepreciateFrom.Name = "_dcDepreciateFrom"
        Me._dcDepreciateFrom.ReadOnly = True
        Me._dcDepreciateFrom.SeparatorCharacter = "/"
        Me._dcDepreciateFrom.Size = New System.Drawing.Size(112, 24)
        Me._dcDepreciateFrom.TabIndex = 10
        Me._dcDepreciateFrom.ToolTipText = ""
        '
        '_DcDepreciatedThroughto
        '
        Me._DcDepreciatedThroughto.DateValue = New Date(CType(0, Long))
        Me._DcDepreciatedThroughto.Location = New System.Drawing.Point(260, 19)
        Me._DcDepreciatedThroughto.Name = "_DcDepreciatedThroughto"
        Me._DcDepreciatedThroughto.ReadOnly = True
        Me._DcDepreciatedThroughto.SeparatorCharacter = "/"
        Me._DcDepreciatedThroughto.Size = New System.Drawing.Size(112, 24)
        Me._DcDepreciatedThroughto.TabIndex = 0
        Me._DcDepreciatedThroughto.ToolTipText = ""
        '
        '_DcPerformDepTo
        '
        Me._DcPerformDepTo.DateValue = New Date(CType(0, Long))
        Me._DcPerformDepTo.Location = New System.Drawing.Point(664, 19)
        Me._DcPerformDepTo.Name = "_DcPerformDepTo"
        Me._DcPerformDepTo.ReadOnly = False
        Me._DcPerformDepTo.SeparatorCharacter = "/"
        Me._DcPerformDepTo.Size = New System.Drawing.Size(112, 24)
        Me._DcPerformDepTo.TabIndex = 1
        Me._DcPerformDepTo.ToolTipText = ""
        '
        'UclDepreciationItems
        '
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "UclDepreciationItems"
        Me.Size = New System.Drawing.Size(784, 512)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
