<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UclDepRecordLine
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents _DCProcessedOn As DateControl
    Friend WithEvents _DCProcessedFrom As DateControl
    Friend WithEvents _DCProcessedTo As DateControl
    Friend WithEvents _DCStartAdjustableValuesDte As DateControl
    Friend WithEvents _DCEndAdjustableValueDte As DateControl
    Friend WithEvents _CurrBxAmount As CurrencyBox
    Friend WithEvents _TbxCreditAccNo As System.Windows.Forms.TextBox
    Friend WithEvents _TbxDebitAccNo As System.Windows.Forms.TextBox
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._DCProcessedOn = New DateControl
        Me._DCProcessedFrom = New DateControl
        Me._DCProcessedTo = New DateControl
        Me._DCStartAdjustableValuesDte = New DateControl
        Me._DCEndAdjustableValueDte = New DateControl
        Me._CurrBxAmount = New CurrencyBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me._TbxCreditAccNo = New System.Windows.Forms.TextBox
        Me._TbxDebitAccNo = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        '_DCProcessedOn
        '
        Me._DCProcessedOn.DateValue = New Date(CType(0, Long))
        Me._DCProcessedOn.Location = New System.Drawing.Point(112, 8)
        Me._DCProcessedOn.Name = "_DCProcessedOn"
        Me._DCProcessedOn.ReadOnly = True
        Me._DCProcessedOn.SeparatorCharacter = "/"
        Me._DCProcessedOn.Size = New System.Drawing.Size(112, 24)
        Me._DCProcessedOn.TabIndex = 0
        Me._DCProcessedOn.ToolTipText = ""
        '
        '_DCProcessedFrom
        '
        Me._DCProcessedFrom.DateValue = New Date(CType(0, Long))
        Me._DCProcessedFrom.Location = New System.Drawing.Point(112, 32)
        Me._DCProcessedFrom.Name = "_DCProcessedFrom"
        Me._DCProcessedFrom.ReadOnly = True
        Me._DCProcessedFrom.SeparatorCharacter = "/"
        Me._DCProcessedFrom.Size = New System.Drawing.Size(112, 24)
        Me._DCProcessedFrom.TabIndex = 1
        Me._DCProcessedFrom.ToolTipText = ""
        '
        '_DCProcessedTo
        '
        Me._DCProcessedTo.DateValue = New Date(CType(0, Long))
        Me._DCProcessedTo.Location = New System.Drawing.Point(112, 56)
        Me._DCProcessedTo.Name = "_DCProcessedTo"
        Me._DCProcessedTo.ReadOnly = True
        Me._DCProcessedTo.SeparatorCharacter = "/"
        Me._DCProcessedTo.Size = New System.Drawing.Size(112, 24)
        Me._DCProcessedTo.TabIndex = 2
        Me._DCProcessedTo.ToolTipText = ""
        '
        '_DCStartAdjustableValuesDte
        '
        Me._DCStartAdjustableValuesDte.DateValue = New Date(CType(0, Long))
        Me._DCStartAdjustableValuesDte.Location = New System.Drawing.Point(392, 8)
        Me._DCStartAdjustableValuesDte.Name = "_DCStartAdjustableValuesDte"
        Me._DCStartAdjustableValuesDte.ReadOnly = True
        Me._DCStartAdjustableValuesDte.SeparatorCharacter = "/"
        Me._DCStartAdjustableValuesDte.Size = New System.Drawing.Size(112, 24)
        Me._DCStartAdjustableValuesDte.TabIndex = 3
        Me._DCStartAdjustableValuesDte.ToolTipText = ""
        '
        '_DCEndAdjustableValueDte
        '
        Me._DCEndAdjustableValueDte.DateValue = New Date(CType(0, Long))
        Me._DCEndAdjustableValueDte.Location = New System.Drawing.Point(392, 32)
        Me._DCEndAdjustableValueDte.Name = "_DCEndAdjustableValueDte"
        Me._DCEndAdjustableValueDte.ReadOnly = True
        Me._DCEndAdjustableValueDte.SeparatorCharacter = "/"
        Me._DCEndAdjustableValueDte.Size = New System.Drawing.Size(112, 24)
        Me._DCEndAdjustableValueDte.TabIndex = 4
        Me._DCEndAdjustableValueDte.ToolTipText = ""
        '
        '_CurrBxAmount
        '
        Me._CurrBxAmount.DecimalPlaces = 2
        Me._CurrBxAmount.DecimalValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me._CurrBxAmount.EnforceDecimalPlaces = False
        Me._CurrBxAmount.Location = New System.Drawing.Point(624, 8)
        Me._CurrBxAmount.Name = "_CurrBxAmount"
        Me._CurrBxAmount.ReadOnly = True
        Me._CurrBxAmount.Size = New System.Drawing.Size(128, 20)
        Me._CurrBxAmount.TabIndex = 5
        Me._CurrBxAmount.Text = "$ "
        Me._CurrBxAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(76, 23)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "ProcessedOn:"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 32)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(84, 23)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "ProcessedFrom"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 56)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(76, 23)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "ProcessedTo"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(232, 8)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(152, 23)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "Start Adjustable Value Date:"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(232, 33)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(144, 23)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "End Adjustable Value Date:"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(576, 8)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(48, 23)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "Amount"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(504, 56)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(120, 23)
        Me.Label8.TabIndex = 20
        Me.Label8.Text = "DebitAccountNumber"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(504, 32)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(120, 23)
        Me.Label7.TabIndex = 19
        Me.Label7.Text = "CreditAccountNumber"
        '
        '_TbxCreditAccNo
        '
        Me._TbxCreditAccNo.Location = New System.Drawing.Point(624, 32)
        Me._TbxCreditAccNo.Name = "_TbxCreditAccNo"
        Me._TbxCreditAccNo.ReadOnly = True
        Me._TbxCreditAccNo.Size = New System.Drawing.Size(128, 20)
        Me._TbxCreditAccNo.TabIndex = 6
        '
        '_TbxDebitAccNo
        '
        Me._TbxDebitAccNo.Location = New System.Drawing.Point(624, 56)
        Me._TbxDebitAccNo.Name = "_TbxDebitAccNo"
        Me._TbxDebitAccNo.ReadOnly = True
        Me._TbxDebitAccNo.Size = New System.Drawing.Size(128, 20)
        Me._TbxDebitAccNo.TabIndex = 7
        '
        'UclDepRecordLine
        '
        Me.Controls.Add(Me._TbxDebitAccNo)
        Me.Controls.Add(Me._TbxCreditAccNo)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me._CurrBxAmount)
        Me.Controls.Add(Me._DCEndAdjustableValueDte)
        Me.Controls.Add(Me._DCStartAdjustableValuesDte)
        Me.Controls.Add(Me._DCProcessedTo)
        Me.Controls.Add(Me._DCProcessedFrom)
        Me.Controls.Add(Me._DCProcessedOn)
        Me.Name = "UclDepRecordLine"
        Me.Size = New System.Drawing.Size(760, 88)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
