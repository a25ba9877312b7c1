Partial Class LoadOpeningBalanceLine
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
    Friend WithEvents chkAutoCalculate As System.Windows.Forms.CheckBox
    Friend WithEvents ctxDR As CurrencyBox
    Friend WithEvents ctxCR As CurrencyBox
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents lblBalance As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As ManageInvestToolTip

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.lblInfo = New System.Windows.Forms.Label
        Me.ctxDR = New CurrencyBox
        Me.ctxCR = New CurrencyBox
        Me.chkAutoCalculate = New System.Windows.Forms.CheckBox
        Me.lblBalance = New System.Windows.Forms.Label
        Me.ToolTip1 = New ManageInvestToolTip(Me.components)
        Me.SuspendLayout()
        '
        'lblInfo
        '
        Me.lblInfo.Location = New System.Drawing.Point(0, 0)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(496, 23)
        Me.lblInfo.TabIndex = 0
        Me.lblInfo.Text = "Label1"
        Me.lblInfo.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'ctxDR
        '
        Me.ctxDR.DecimalPlaces = 2
        Me.ctxDR.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.ctxDR.EnforceDecimalPlaces = False
        Me.ctxDR.Location = New System.Drawing.Point(656, 0)
        Me.ctxDR.Name = "ctxDR"
        Me.ctxDR.Size = New System.Drawing.Size(104, 20)
        Me.ctxDR.TabIndex = 1
        Me.ctxDR.Text = "$0.00"
        Me.ctxDR.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ctxCR
        '
        Me.ctxCR.DecimalPlaces = 2
        Me.ctxCR.DecimalValue = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.ctxCR.EnforceDecimalPlaces = False
        Me.ctxCR.Location = New System.Drawing.Point(768, 0)
        Me.ctxCR.Name = "ctxCR"
        Me.ctxCR.Size = New System.Drawing.Size(104, 20)
        Me.ctxCR.TabIndex = 2
        Me.ctxCR.Text = "$0.00"
        Me.ctxCR.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chkAutoCalculate
        '
        Me.chkAutoCalculate.Location = New System.Drawing.Point(632, 0)
        Me.chkAutoCalculate.Name = "chkAutoCalculate"
        Me.chkAutoCalculate.Size = New System.Drawing.Size(16, 24)
        Me.chkAutoCalculate.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.chkAutoCalculate, "Tick this box to automatically calculate the opening balance for this asset")
        '
        'lblBalance
        '
        Me.lblBalance.Location = New System.Drawing.Point(520, 0)
        Me.lblBalance.Name = "lblBalance"
        Me.lblBalance.Size = New System.Drawing.Size(96, 23)
        Me.lblBalance.TabIndex = 3
        Me.lblBalance.Text = "Label1"
        Me.lblBalance.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'LoadOpeningBalanceLine
        '
        Me.Controls.Add(Me.lblBalance)
        Me.Controls.Add(Me.chkAutoCalculate)
        Me.Controls.Add(Me.ctxCR)
        Me.Controls.Add(Me.ctxDR)
        Me.Controls.Add(Me.lblInfo)
        Me.Name = "LoadOpeningBalanceLine"
        Me.Size = New System.Drawing.Size(944, 24)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
