Partial Class CurrencyBox

    Private Sub InitializeComponent()
        Me.TextAlign = HorizontalAlignment.Right
    End Sub

End Class
