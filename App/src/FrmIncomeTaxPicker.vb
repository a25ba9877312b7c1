''' <summary>
''' Lets the user pick income taxes from a list view and hands back their IDs through IncomeTaxIds.
''' Use Selected rebuilds the ID list from the selected items and closes with OK, or shows an error
''' when none is selected and leaves the form open; Exit closes with Cancel.
''' </summary>
Public Class FrmIncomeTaxPicker

    Private ArrIncomeTaxIDs As ArrayList

    Public Property IncomeTaxIds() As ArrayList
        Get
            Return Me.ArrIncomeTaxIDs
        End Get
        Set(ByVal value As ArrayList)
            ArrIncomeTaxIDs = value
        End Set
    End Property
    Private Sub FrmIncomeTaxPicker_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Utilities.CascadeHelp(Me, "Welcome.htm")
        ' Any list assigned through the property before loading is dropped here.
        ArrIncomeTaxIDs = New ArrayList
        LoadAllTaxes()
    End Sub
    Private Sub LoadAllTaxes()
    End Sub
    Private Sub cmdUseSelected_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUseSelected.Click
        ' A fresh list, so IDs from an earlier click never pile up.
        ArrIncomeTaxIDs = New ArrayList

        If Me.lstIncomeTaxes.SelectedItems.Count > 0 Then
            Dim item As System.Windows.Forms.ListViewItem
            For Each item In Me.lstIncomeTaxes.SelectedItems
                ' Each selected item's Tag must hold an IncomeTax, otherwise the cast throws.
                Me.IncomeTaxIds.Add(CType(item.Tag, IncomeTax).ID)
            Next

            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            Windows.Forms.MessageBox.Show("Please select at least one tax item", "No Tax Item Selected", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
        End If
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
End Class
