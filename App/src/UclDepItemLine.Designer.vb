Partial Public Class UclDepItemLine
    Inherits System.Windows.Forms.UserControl

#Region " Windows Form Designer generated code "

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

    Friend WithEvents _CubxDepreciationExpense As CurrencyBox
    Friend WithEvents _CubxAccumulatedDepreciation As CurrencyBox
    Friend WithEvents _TbxRate As System.Windows.Forms.TextBox
    Friend WithEvents _CubxOpeningAdjustableValue As CurrencyBox
    Friend WithEvents _CubxCost As CurrencyBox
    Friend WithEvents _LblDescription As System.Windows.Forms.Label
    Friend WithEvents _LblMethod As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me._CubxDepreciationExpense = New CurrencyBox
        Me._CubxAccumulatedDepreciation = New CurrencyBox
        Me._TbxRate = New System.Windows.Forms.TextBox
        Me._CubxOpeningAdjustableValue = New CurrencyBox
        Me._LblMethod = New System.Windows.Forms.Label
        Me._CubxCost = New CurrencyBox
        Me._LblDescription = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        '_CubxDepreciationExpense
        '
        Me._CubxDepreciationExpense.DecimalPlaces = 2
        Me._CubxDepreciationExpense.DecimalValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me._CubxDepreciationExpense.EnforceDecimalPlaces = False
        Me._CubxDepreciationExpense.Location = New System.Drawing.Point(649, 0)
        Me._CubxDepreciationExpense.Name = "_CubxDepreciationExpense"
        Me._CubxDepreciationExpense.ReadOnly = True
        Me._CubxDepreciationExpense.Size = New System.Drawing.Size(100, 20)
        Me._CubxDepreciationExpense.TabIndex = 4
        Me._CubxDepreciationExpense.Text = "$ "
        Me._CubxDepreciationExpense.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._CubxDepreciationExpense.Visible = False
        '
        '_CubxAccumulatedDepreciation
        '
        Me._CubxAccumulatedDepreciation.DecimalPlaces = 2
        Me._CubxAccumulatedDepreciation.DecimalValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me._CubxAccumulatedDepreciation.EnforceDecimalPlaces = False
        Me._CubxAccumulatedDepreciation.Location = New System.Drawing.Point(515, 0)
        Me._CubxAccumulatedDepreciation.Name = "_CubxAccumulatedDepreciation"
        Me._CubxAccumulatedDepreciation.ReadOnly = True
        Me._CubxAccumulatedDepreciation.Size = New System.Drawing.Size(100, 20)
        Me._CubxAccumulatedDepreciation.TabIndex = 3
        Me._CubxAccumulatedDepreciation.Text = "$ "
        Me._CubxAccumulatedDepreciation.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_TbxRate
        '
        Me._TbxRate.Location = New System.Drawing.Point(427, 0)
        Me._TbxRate.Name = "_TbxRate"
        Me._TbxRate.ReadOnly = True
        Me._TbxRate.Size = New System.Drawing.Size(72, 20)
        Me._TbxRate.TabIndex = 2
        Me._TbxRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_CubxOpeningAdjustableValue
        '
        Me._CubxOpeningAdjustableValue.DecimalPlaces = 2
        Me._CubxOpeningAdjustableValue.DecimalValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me._CubxOpeningAdjustableValue.EnforceDecimalPlaces = False
        Me._CubxOpeningAdjustableValue.Location = New System.Drawing.Point(307, 0)
        Me._CubxOpeningAdjustableValue.Name = "_CubxOpeningAdjustableValue"
        Me._CubxOpeningAdjustableValue.ReadOnly = True
        Me._CubxOpeningAdjustableValue.Size = New System.Drawing.Size(100, 20)
        Me._CubxOpeningAdjustableValue.TabIndex = 1
        Me._CubxOpeningAdjustableValue.Text = "$ "
        Me._CubxOpeningAdjustableValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_LblMethod
        '
        Me._LblMethod.Location = New System.Drawing.Point(208, 0)
        Me._LblMethod.Name = "_LblMethod"
        Me._LblMethod.Size = New System.Drawing.Size(96, 23)
        Me._LblMethod.TabIndex = 1
        '
        '_CubxCost
        '
        Me._CubxCost.DecimalPlaces = 2
        Me._CubxCost.DecimalValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me._CubxCost.EnforceDecimalPlaces = False
        Me._CubxCost.Location = New System.Drawing.Point(100, 0)
        Me._CubxCost.Name = "_CubxCost"
        Me._CubxCost.ReadOnly = True
        Me._CubxCost.Size = New System.Drawing.Size(100, 20)
        Me._CubxCost.TabIndex = 0
        Me._CubxCost.Text = "$ "
        Me._CubxCost.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_LblDescription
        '
        Me._LblDescription.Location = New System.Drawing.Point(2, 0)
        Me._LblDescription.Name = "_LblDescription"
        Me._LblDescription.Size = New System.Drawing.Size(93, 32)
        Me._LblDescription.TabIndex = 7
        '
        'UclDepItemLine
        '
        Me.Controls.Add(Me._CubxDepreciationExpense)
        Me.Controls.Add(Me._CubxAccumulatedDepreciation)
        Me.Controls.Add(Me._TbxRate)
        Me.Controls.Add(Me._CubxOpeningAdjustableValue)
        Me.Controls.Add(Me._LblMethod)
        Me.Controls.Add(Me._CubxCost)
        Me.Controls.Add(Me._LblDescription)
        Me.Name = "UclDepItemLine"
        Me.Size = New System.Drawing.Size(760, 32)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
