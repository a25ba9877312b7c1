<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmFolderConfirmer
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmFolderConfirmer))
        Me._FBrowserDialog = New System.Windows.Forms.FolderBrowserDialog
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me._BttnBrowse = New System.Windows.Forms.Button
        Me._BttnOk = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me._txtBxFolderlocation = New System.Windows.Forms.TextBox
        Me.btnCancel = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        '_FBrowserDialog
        '
        Me._FBrowserDialog.Description = "Please select the location for a temporary folder. "
        Me._FBrowserDialog.RootFolder = System.Environment.SpecialFolder.MyComputer
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(8, -10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(467, 66)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(392, 23)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Please confirm location "
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnCancel)
        Me.GroupBox2.Controls.Add(Me._BttnBrowse)
        Me.GroupBox2.Controls.Add(Me._BttnOk)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 162)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(467, 55)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        '_BttnBrowse
        '
        Me._BttnBrowse.Image = Global.My.Resources.Resources.Folder_1
        Me._BttnBrowse.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me._BttnBrowse.Location = New System.Drawing.Point(20, 19)
        Me._BttnBrowse.Name = "_BttnBrowse"
        Me._BttnBrowse.Size = New System.Drawing.Size(80, 25)
        Me._BttnBrowse.TabIndex = 0
        Me._BttnBrowse.Text = "       Browse"
        Me._BttnBrowse.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_BttnOk
        '
        Me._BttnOk.Image = Global.My.Resources.Resources.Symbol_Check
        Me._BttnOk.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me._BttnOk.Location = New System.Drawing.Point(381, 19)
        Me._BttnOk.Name = "_BttnOk"
        Me._BttnOk.Size = New System.Drawing.Size(80, 25)
        Me._BttnOk.TabIndex = 1
        Me._BttnOk.Text = "OK"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me._txtBxFolderlocation)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 58)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(467, 98)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 14)
        Me.Label2.Margin = New System.Windows.Forms.Padding(0)
        Me.Label2.MaximumSize = New System.Drawing.Size(454, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(452, 39)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = resources.GetString("Label2.Text")
        '
        '_txtBxFolderlocation
        '
        Me._txtBxFolderlocation.Location = New System.Drawing.Point(7, 64)
        Me._txtBxFolderlocation.Name = "_txtBxFolderlocation"
        Me._txtBxFolderlocation.ReadOnly = True
        Me._txtBxFolderlocation.Size = New System.Drawing.Size(454, 20)
        Me._txtBxFolderlocation.TabIndex = 0
        '
        'btnCancel
        '
        Me.btnCancel.Image = Global.My.Resources.Resources.Symbol_Delete1
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.Location = New System.Drawing.Point(295, 19)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(80, 25)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "       Cancel"
        Me.btnCancel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FrmFolderConfirmer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(483, 222)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmFolderConfirmer"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Confirm Folder Location"
        Me.TopMost = True
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _FBrowserDialog As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents _BttnOk As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents _txtBxFolderlocation As System.Windows.Forms.TextBox
    Friend WithEvents _BttnBrowse As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
