''' <summary>
''' On load, fills the exchange combo box with a "-- Select --" prompt, then "None", then the
''' current entity's exchanges, and selects the prompt; the sort reorders the shared collection
''' itself.
''' </summary>
Public Class uclStandardAdd

    Private Sub uclStandardAdd_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Populate combobox lists.
        'Exchange.
        Me.cboExchange.Items.Add("-- Select --")
        Me.cboExchange.Items.Add("None")
        GlobalValues.CurrentEntity.ExchangeCollection.Items.Sort()
        Me.cboExchange.Items.AddRange(GlobalValues.CurrentEntity.ExchangeCollection.Items.ToArray)
        Me.cboExchange.SelectedIndex = 0
    End Sub

End Class
