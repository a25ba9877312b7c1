Partial Public Class BusinessCardLine
    Inherits System.Windows.Forms.UserControl

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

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

    Friend WithEvents txtBusinessCardName As AutoTextBox
    Friend WithEvents lnkBrowse As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkClear As System.Windows.Forms.LinkLabel
    Friend WithEvents ToolTip1 As ManageInvestToolTip

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.txtBusinessCardName = New AutoTextBox
        Me.lnkBrowse = New System.Windows.Forms.LinkLabel
        Me.lnkClear = New System.Windows.Forms.LinkLabel
        Me.ToolTip1 = New ManageInvestToolTip(Me.components)
        Me.SuspendLayout()
        '
        'txtBusinessCardName
        '
        Me.txtBusinessCardName.AutoTextBoxType = AutoTextBoxType.BusinessCard
        Me.txtBusinessCardName.ChoiceFile = ""
        Me.txtBusinessCardName.Location = New System.Drawing.Point(0, 0)
        Me.txtBusinessCardName.Name = "txtBusinessCardName"
        Me.txtBusinessCardName.Size = New System.Drawing.Size(240, 20)
        Me.txtBusinessCardName.TabIndex = 0
        Me.txtBusinessCardName.Text = "-- None --"
        '
        'lnkBrowse
        '
        Me.lnkBrowse.Location = New System.Drawing.Point(248, 0)
        Me.lnkBrowse.Name = "lnkBrowse"
        Me.lnkBrowse.Size = New System.Drawing.Size(48, 23)
        Me.lnkBrowse.TabIndex = 1
        Me.lnkBrowse.TabStop = True
        Me.lnkBrowse.Text = "Browse"
        Me.lnkBrowse.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lnkBrowse, "Click here to Browse for and select a business card")
        '
        'lnkClear
        '
        Me.lnkClear.Location = New System.Drawing.Point(304, 0)
        Me.lnkClear.Name = "lnkClear"
        Me.lnkClear.Size = New System.Drawing.Size(40, 23)
        Me.lnkClear.TabIndex = 2
        Me.lnkClear.TabStop = True
        Me.lnkClear.Text = "Clear"
        Me.lnkClear.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.lnkClear, "Click here to Clear this selection")
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.None
        '
        'BusinessCardLine
        '
        Me.Controls.Add(Me.lnkClear)
        Me.Controls.Add(Me.lnkBrowse)
        Me.Controls.Add(Me.txtBusinessCardName)
        Me.Name = "BusinessCardLine"
        Me.Size = New System.Drawing.Size(350, 24)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
