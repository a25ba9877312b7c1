Partial Class FrmGICSTarget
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
    Friend WithEvents CBXDetailLevel As System.Windows.Forms.ComboBox
    Friend WithEvents Chart1 As DravoTec.WinForms.Chart
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmGICSTarget))
        Dim solidBackground1 As DravoTec.WinForms.Adornments.SolidBackground = New DravoTec.WinForms.Adornments.SolidBackground
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.CkBxExplode = New System.Windows.Forms.CheckBox
        Me.cboGraphType = New System.Windows.Forms.ComboBox
        Me.CBXDetailLevel = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.grpMain = New System.Windows.Forms.GroupBox
        Me.UClGICSTargetvb1 = New UClGICSTargetvb
        Me.PanTFArea = New System.Windows.Forms.Panel
        Me.Chart1 = New DravoTec.WinForms.Chart
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.grpMain.SuspendLayout()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.GroupBox1.Controls.Add(Me.CkBxExplode)
        Me.GroupBox1.Controls.Add(Me.cboGraphType)
        Me.GroupBox1.Controls.Add(Me.CBXDetailLevel)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(8, -10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1008, 70)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        '
        'CkBxExplode
        '
        Me.CkBxExplode.Location = New System.Drawing.Point(816, 32)
        Me.CkBxExplode.Name = "CkBxExplode"
        Me.CkBxExplode.Size = New System.Drawing.Size(104, 24)
        Me.CkBxExplode.TabIndex = 2
        Me.CkBxExplode.Text = "Explode"
        '
        'cboGraphType
        '
        Me.cboGraphType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGraphType.Items.AddRange(New Object() {"3D Pie", "2D Pie", "2D pie w/ Shadows", "Doughnut"})
        Me.cboGraphType.Location = New System.Drawing.Point(672, 32)
        Me.cboGraphType.Name = "cboGraphType"
        Me.cboGraphType.Size = New System.Drawing.Size(121, 21)
        Me.cboGraphType.TabIndex = 1
        '
        'CBXDetailLevel
        '
        Me.CBXDetailLevel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBXDetailLevel.Items.AddRange(New Object() {"To Sector Level", "To Industry Group Level", "To Industry Level", "To Sub Industry Level"})
        Me.CBXDetailLevel.Location = New System.Drawing.Point(512, 32)
        Me.CBXDetailLevel.Name = "CBXDetailLevel"
        Me.CBXDetailLevel.Size = New System.Drawing.Size(144, 21)
        Me.CBXDetailLevel.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(392, 23)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "GICS Target Allocations"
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
        Me.btnSave.Image = My.Resources.Resources.Floppy
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(832, 24)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(80, 25)
        Me.btnSave.TabIndex = 0
        Me.btnSave.Text = "Save"
        '
        'btnExit
        '
        Me.btnExit.Image = My.Resources.Resources.Logout
        Me.btnExit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExit.Location = New System.Drawing.Point(920, 24)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(80, 25)
        Me.btnExit.TabIndex = 1
        Me.btnExit.Text = "Exit"
        '
        'grpMain
        '
        Me.grpMain.Controls.Add(Me.UClGICSTargetvb1)
        Me.grpMain.Controls.Add(Me.PanTFArea)
        Me.grpMain.Location = New System.Drawing.Point(8, 64)
        Me.grpMain.Name = "grpMain"
        Me.grpMain.Size = New System.Drawing.Size(512, 536)
        Me.grpMain.TabIndex = 0
        Me.grpMain.TabStop = False
        '
        'UClGICSTargetvb1
        '
        Me.UClGICSTargetvb1.GICSUnitType = GICSUnitType.Sector
        Me.UClGICSTargetvb1.HasChildrenCntrls = False
        Me.UClGICSTargetvb1.Location = New System.Drawing.Point(4, 496)
        Me.UClGICSTargetvb1.Name = "UClGICSTargetvb1"
        Me.UClGICSTargetvb1.Number = Nothing
        Me.UClGICSTargetvb1.ParentCntrl = Nothing
        Me.UClGICSTargetvb1.Size = New System.Drawing.Size(456, 32)
        Me.UClGICSTargetvb1.TabIndex = 1
        '
        'PanTFArea
        '
        Me.PanTFArea.AutoScroll = True
        Me.PanTFArea.Location = New System.Drawing.Point(8, 17)
        Me.PanTFArea.Name = "PanTFArea"
        Me.PanTFArea.Size = New System.Drawing.Size(500, 471)
        Me.PanTFArea.TabIndex = 0
        '
        'Chart1
        '
        Me.Chart1.AllSeries.Gallery = DravoTec.WinForms.Gallery.Pie
        Me.Chart1.BackColor = System.Drawing.SystemColors.Control
        solidBackground1.AssemblyName = "DravoTec.WinForms.Adornments"
        solidBackground1.Color = System.Drawing.SystemColors.Control
        Me.Chart1.Background = solidBackground1
        Me.Chart1.Border = New DravoTec.WinForms.Adornments.SimpleBorder(DravoTec.WinForms.Adornments.SimpleBorderType.None, System.Drawing.Color.FromArgb(CType(CType(109, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(138, Byte), Integer)))
        CType(Me.Chart1.GalleryAttributes, DravoTec.WinForms.Galleries.Pie).Shadows = True
        Me.Chart1.Location = New System.Drawing.Point(520, 66)
        Me.Chart1.Name = "Chart1"
        Me.Chart1.PlotAreaColor = System.Drawing.Color.Transparent
        Me.Chart1.RandomData.Series = 2
        Me.Chart1.Size = New System.Drawing.Size(496, 534)
        Me.Chart1.TabIndex = 1
        Me.Chart1.ToolBar.Visible = True
        Me.Chart1.Visible = False
        '
        'FrmGICSTarget
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(1024, 666)
        Me.Controls.Add(Me.Chart1)
        Me.Controls.Add(Me.grpMain)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmGICSTarget"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "GICS Target Allocations"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.grpMain.ResumeLayout(False)
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents grpMain As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PanTFArea As System.Windows.Forms.Panel
    Friend WithEvents UClGICSTargetvb1 As UClGICSTargetvb
    Friend WithEvents CkBxExplode As System.Windows.Forms.CheckBox
    Friend WithEvents cboGraphType As System.Windows.Forms.ComboBox
End Class
