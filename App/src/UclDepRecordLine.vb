''' <summary>
''' Shows one depreciation run read-only. Its 88-pixel height sets the row spacing.
''' </summary>
Public Class UclDepRecordLine
    Inherits System.Windows.Forms.UserControl

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

End Class
