''' <summary>
''' Lists the current entity's bank accounts in a combo box and marks the chosen one as primary when
''' Select is clicked, then closes.
''' </summary>
Public Class FrmSelectPrimaryBank

    Private objReferenceForm As FrmCreateEntityPageSix

    Public Property OwnerForm() As FrmCreateEntityPageSix
        Get
            Return objReferenceForm
        End Get
        Set(ByVal value As FrmCreateEntityPageSix)
            objReferenceForm = value
        End Set
    End Property

    Private Sub FrmSelectPrimaryBank_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Utilities.CascadeHelp(Me, "CreatingaNewEntity.htm")
        For Each objBankAccount As BankAccount In GlobalValues.CurrentEntity.BankAccountCollection.Items
            cmbBankAccount.Items.Add(objBankAccount)
        Next
        ' Selecting index 0 assumes at least one bank account. With an empty collection, setting
        ' SelectedIndex throws.
        cmbBankAccount.SelectedIndex = 0
    End Sub


    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        Dim objSelectedAccount As BankAccount = Me.cmbBankAccount.SelectedItem
        ' The combo item is looked up again by ID, so the flag is set on the instance the
        ' collection returns.
        Dim objBankAccount As BankAccount = GlobalValues.CurrentEntity.BankAccountCollection.GetObjectById(objSelectedAccount.ID)
        ' Other accounts' IsPrimary flags are not touched here.
        objBankAccount.IsPrimary = True

        Me.Close()
    End Sub
End Class
