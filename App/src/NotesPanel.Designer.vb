<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NotesPanel
    Inherits System.Windows.Forms.UserControl

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents chkNotesReport As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnGenerateNotes As System.Windows.Forms.Button
    Friend WithEvents LblInfo As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.chkNotesReport = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.LblInfo = New System.Windows.Forms.Label()
        Me.btnGenerateNotes = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkNotesReport
        '
        Me.chkNotesReport.AutoSize = True
        Me.chkNotesReport.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkNotesReport.Location = New System.Drawing.Point(15, 19)
        Me.chkNotesReport.Name = "chkNotesReport"
        Me.chkNotesReport.Size = New System.Drawing.Size(108, 18)
        Me.chkNotesReport.TabIndex = 0
        Me.chkNotesReport.Text = "Notes Report"
        Me.chkNotesReport.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.LblInfo)
        Me.GroupBox1.Controls.Add(Me.btnGenerateNotes)
        Me.GroupBox1.Controls.Add(Me.chkNotesReport)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(894, 88)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'LblInfo
        '
        Me.LblInfo.AutoSize = True
        Me.LblInfo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblInfo.ForeColor = System.Drawing.Color.RoyalBlue
        Me.LblInfo.Location = New System.Drawing.Point(148, 20)
        Me.LblInfo.Name = "LblInfo"
        Me.LblInfo.Size = New System.Drawing.Size(0, 14)
        Me.LblInfo.TabIndex = 17
        '
        'btnGenerateNotes
        '
        Me.btnGenerateNotes.Image = Global.My.Resources.Resources.Tools1
        Me.btnGenerateNotes.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnGenerateNotes.Location = New System.Drawing.Point(143, 59)
        Me.btnGenerateNotes.Name = "btnGenerateNotes"
        Me.btnGenerateNotes.Size = New System.Drawing.Size(219, 23)
        Me.btnGenerateNotes.TabIndex = 1
        Me.btnGenerateNotes.Text = "Generate Notes Report"
        Me.btnGenerateNotes.UseVisualStyleBackColor = True
        '
        'NotesPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "NotesPanel"
        Me.Size = New System.Drawing.Size(900, 101)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
