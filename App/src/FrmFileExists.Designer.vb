<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmFileExists
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TbxFileName As System.Windows.Forms.TextBox
    Friend WithEvents LblLocation As System.Windows.Forms.Label
    Friend WithEvents BttnOk As System.Windows.Forms.Button
    Friend WithEvents BttnCancel As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmFileExists))
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.TbxFileName = New System.Windows.Forms.TextBox
        Me.LblLocation = New System.Windows.Forms.Label
        Me.BttnOk = New System.Windows.Forms.Button
        Me.BttnCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(192, 16)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "A file with this name already exists."
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(256, 32)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Please enter another name for this file (excluding it's file extension)."
        '
        'TbxFileName
        '
        Me.TbxFileName.Location = New System.Drawing.Point(8, 127)
        Me.TbxFileName.Name = "TbxFileName"
        Me.TbxFileName.Size = New System.Drawing.Size(344, 21)
        Me.TbxFileName.TabIndex = 0
        '
        'LblLocation
        '
        Me.LblLocation.Location = New System.Drawing.Point(8, 88)
        Me.LblLocation.Name = "LblLocation"
        Me.LblLocation.Size = New System.Drawing.Size(344, 23)
        Me.LblLocation.TabIndex = 5
        Me.LblLocation.Text = "Location:"
        '
        'BttnOk
        '
        Me.BttnOk.Location = New System.Drawing.Point(277, 8)
        Me.BttnOk.Name = "BttnOk"
        Me.BttnOk.Size = New System.Drawing.Size(75, 23)
        Me.BttnOk.TabIndex = 1
        Me.BttnOk.Text = "OK"
        '
        'BttnCancel
        '
        Me.BttnCancel.Location = New System.Drawing.Point(277, 40)
        Me.BttnCancel.Name = "BttnCancel"
        Me.BttnCancel.Size = New System.Drawing.Size(75, 23)
        Me.BttnCancel.TabIndex = 2
        Me.BttnCancel.Text = "Cancel"
        '
        'FrmFileExists
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(360, 158)
        Me.Controls.Add(Me.BttnCancel)
        Me.Controls.Add(Me.BttnOk)
        Me.Controls.Add(Me.LblLocation)
        Me.Controls.Add(Me.TbxFileName)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmFileExists"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "File Exists"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
