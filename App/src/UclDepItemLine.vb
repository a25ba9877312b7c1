Public Class UclDepItemLine

    ''' <summary>
    ''' Child boxes and labels exist only after InitializeComponent runs here.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

End Class
