Partial Class UClGICSTargetvb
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
    Friend WithEvents lblCategory As System.Windows.Forms.Label
    Friend WithEvents dtxPercentage As DecimalTextBox
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.lblCategory = New System.Windows.Forms.Label
        Me.dtxPercentage = New DecimalTextBox
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblCategory
        '
        Me.lblCategory.Location = New System.Drawing.Point(5, 1)
        Me.lblCategory.Name = "lblCategory"
        Me.lblCategory.Size = New System.Drawing.Size(371, 31)
        Me.lblCategory.TabIndex = 0
        Me.lblCategory.Text = "lblCategory"
        '
        'dtxPercentage
        '
        Me.dtxPercentage.DecimalPlaces = 2
        Me.dtxPercentage.EnforceDecimalPlaces = False
        Me.dtxPercentage.Location = New System.Drawing.Point(384, 0)
        Me.dtxPercentage.Name = "dtxPercentage"
        Me.dtxPercentage.Size = New System.Drawing.Size(50, 20)
        Me.dtxPercentage.TabIndex = 0
        Me.dtxPercentage.Text = "0.00"
        Me.dtxPercentage.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'UClGICSTargetvb
        '
        Me.Controls.Add(Me.dtxPercentage)
        Me.Controls.Add(Me.lblCategory)
        Me.Name = "UClGICSTargetvb"
        Me.Size = New System.Drawing.Size(456, 32)
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
