Option Strict On

''' <summary>
''' One row: asset, then units and cost per unit before and after.
''' </summary>
Public Class SplitConsolidationLine

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

End Class
