''' <summary>
''' Shows one report in its own window; callers hand the report (and its parameter values) to crvViewer.
''' </summary>
Public Class FrmReportView

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

End Class
