''' <summary>
''' A Windows form for editing the current entity's lists of payment type and receipt type names.
''' Each add or remove handler first checks its input. It then changes CurrentEntity.PaymentTypes or
''' CurrentEntity.ReceiptTypes directly and calls RefreshData, which rebuilds both list boxes from
''' those collections. A name cannot be removed while a cash payment or cash receipt transaction of
''' the matching kind still carries it. The payment type "capital purchase" is never removed. The
''' Save button passes the entity to SaveCurrentEntity(False).
''' </summary>
Public Class FrmPaymentAndReceiptTypes

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' This runs after InitializeComponent, so every control it touches already exists.
        Utilities.SetToLocal(Me)
    End Sub

    Private Sub FrmPaymentAndReceiptTypes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Utilities.CascadeHelp(Me, "PaymentandReceiptTypes.htm")
        ' This fills both lists on first display, so the duplicate checks have items to compare
        ' against.
        RefreshData()
    End Sub

    ''' <summary>
    ''' Both list boxes are cleared before refilling, so repeated calls never duplicate entries.
    ''' Both entry boxes are also cleared, so a successful add on one side discards any text typed
    ''' on the other side.
    ''' </summary>
    Private Sub RefreshData()
        lstPaymentTypes.Items.Clear()
        For Each ptype As String In CurrentEntity.PaymentTypes
            lstPaymentTypes.Items.Add(ptype)
        Next
        lstReceiptTypes.Items.Clear()
        For Each rtype As String In CurrentEntity.ReceiptTypes
            lstReceiptTypes.Items.Add(rtype)
        Next
        txtNewPaymentType.Clear()
        txtNewReceiptType.Clear()
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    Private Sub cmdAddNewPayment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddNewPayment.Click
        If txtNewPaymentType.Text.Trim.Length = 0 Then
            MessageBox.Show("Please enter a new Payment Type to add.", "Blank Type", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtNewPaymentType.Focus()
            Exit Sub
        End If
        Dim TypeToAdd As String = txtNewPaymentType.Text.Trim
        ' The duplicate check reads the list box rather than the collection, relying on
        ' RefreshData having left them identical. The comparison trims and upper-cases both sides,
        ' so " cash " matches an existing "CASH".
        For Each ptype As String In lstPaymentTypes.Items
            If TypeToAdd.Trim.ToUpper.Equals(ptype.Trim.ToUpper) Then
                MessageBox.Show("There is already a Payment Type with the same name." & vbCrLf & vbCrLf & _
                                "Please enter a new Payment Type.", _
                                "Duplicate", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtNewPaymentType.Focus()
                Exit Sub
            End If
        Next
        ' The trimmed text is stored, which is the same value as TypeToAdd.
        CurrentEntity.PaymentTypes.Add(txtNewPaymentType.Text.Trim)
        RefreshData()
    End Sub

    Private Sub cmdRemovePaymentType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemovePaymentType.Click
        If lstPaymentTypes.SelectedItem Is Nothing Then
            MessageBox.Show("Please select which Payment Type you would like to remove and try again.", _
                            "None Selected", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Dim PaymentTypeToRemove As String = CStr(lstPaymentTypes.SelectedItem)
        ' Every transaction is scanned, and only CashPayment transactions count. The name test
        ' uses exact, case-sensitive Equals, so a transaction matches only when its type string is
        ' identical to the selected item.
        For Each txn As Transaction In CurrentEntity.TransactionCollection.Items
            If txn.Type = TransactionType.CashPayment AndAlso _
               txn.PaymentReceiptJournalType.Equals(PaymentTypeToRemove) Then
                MessageBox.Show("There are one or more payments in the current entity assigned as " & _
                                PaymentTypeToRemove.ToLower & "." & vbCrLf & vbCrLf & _
                                PaymentTypeToRemove & " cannot be removed from payment types.", _
                                "This payment type is in use", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        Next

        'only remove it from the list
        If PaymentTypeToRemove.ToLower.Equals("capital purchase") Then
            ' The ToLower comparison protects "Capital Purchase" in any casing. This check runs
            ' after the in-use scan, so an in-use default shows the in-use message instead.
            MessageBox.Show("'Capital Purchase' is a default payment type and cannot be removed.", _
                            "Removal not allowed", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            If MessageBox.Show("Are you sure you wish to remove " & PaymentTypeToRemove.ToLower & " from payment types?", "Are you sure?", _
                               MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                ' The selected item is the same string that came from PaymentTypes, so Remove
                ' finds it by value. The Yes answer is required before anything changes.
                CurrentEntity.PaymentTypes.Remove(lstPaymentTypes.SelectedItem)
                RefreshData()
            End If
        End If


    End Sub

    Private Sub cmdAddNewReceiptType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddNewReceiptType.Click
        If txtNewReceiptType.Text.Trim.Length = 0 Then
            MessageBox.Show("Please enter a new Receipt Type to add.", "Blank Type", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtNewReceiptType.Focus()
            Exit Sub
        End If
        Dim TypeToAdd As String = txtNewReceiptType.Text.Trim
        For Each ptype As String In lstReceiptTypes.Items
            If TypeToAdd.Trim.ToUpper.Equals(ptype.Trim.ToUpper) Then
                MessageBox.Show("There is already a Receipt Type with the same name." & vbCrLf & vbCrLf & _
                                "Please enter a new Receipt Type.", _
                                "Duplicate", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtNewReceiptType.Focus()
                Exit Sub
            End If
        Next
        CurrentEntity.ReceiptTypes.Add(txtNewReceiptType.Text.Trim)
        RefreshData()
    End Sub

    Private Sub cmdRemoveReceiptType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemoveReceiptType.Click
        If lstReceiptTypes.SelectedItem Is Nothing Then
            MessageBox.Show("Please select which Receipt Type you would like to remove and try again.", _
                            "None Selected", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Dim ReceiptTypeToRemove As String = CStr(lstReceiptTypes.SelectedItem)
        ' This follows the payment rule but checks only CashReceipt transactions.
        For Each txn As Transaction In CurrentEntity.TransactionCollection.Items
            If txn.Type = TransactionType.CashReceipt AndAlso _
               txn.PaymentReceiptJournalType.Equals(ReceiptTypeToRemove) Then
                MessageBox.Show("There are one or more receipts in the current entity assigned as " & _
                                ReceiptTypeToRemove.ToLower & "." & vbCrLf & vbCrLf & _
                                ReceiptTypeToRemove & " cannot be removed from receipt types.", _
                                "This receipt type is in use", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        Next

        ' Unlike payments, no receipt type is protected, so any receipt type not in use can be
        ' removed once the user confirms.
        If MessageBox.Show("Are you sure you wish to remove " & ReceiptTypeToRemove.ToLower & " from receipt types?", "Are you sure?", _
                           MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            CurrentEntity.ReceiptTypes.Remove(lstReceiptTypes.SelectedItem)
            RefreshData()
        End If

    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' The confirmation below is shown as soon as this call returns, whatever the call did.
        SaveCurrentEntity(False)
        MessageBox.Show("Entity file has been updated and saved.", "Saved", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
End Class
