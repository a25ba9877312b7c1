''' <summary>
''' Holds a percentage in vtxPercentage that is never left blank. Empty text becomes "0.00" while
''' typing, and on leaving the value is reformatted to two decimals.
''' </summary>
Public Class AllocationPercentageLine

    Public Sub New()

        ' This call is required by the Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub vtxPercentage_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles vtxPercentage.Leave
        If Me.vtxPercentage.Text.Trim.Length > 0 Then
            ' CDec parses the trimmed text before it is reformatted to two decimals.
            Me.vtxPercentage.Text = Utilities.FormatNumber(CDec(Me.vtxPercentage.Text.Trim), 2, True)
        Else
            Me.vtxPercentage.Text = Utilities.FormatNumber(0D, 2, True)
        End If
    End Sub

    Private Sub vtxPercentage_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles vtxPercentage.TextChanged
        ' The handler is detached first so that writing "0.00" into Text does not fire this
        ' handler again.
        RemoveHandler vtxPercentage.TextChanged, AddressOf vtxPercentage_TextChanged
        If Me.vtxPercentage.Text.Trim.Length = 0 Then
            Me.vtxPercentage.Text = "0.00"
        End If
        AddHandler vtxPercentage.TextChanged, AddressOf vtxPercentage_TextChanged
    End Sub

    Private Sub vtxPercentage_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles vtxPercentage.GotFocus
        vtxPercentage.SelectAll()
    End Sub
End Class
