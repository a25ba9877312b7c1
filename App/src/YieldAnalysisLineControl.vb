''' <summary>
''' Builds a yield analysis line control by running its designer layout setup.
''' </summary>
Public Class YieldAnalysisLineControl

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

End Class
