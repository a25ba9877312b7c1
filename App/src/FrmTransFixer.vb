''' <summary>
''' Lists every transaction of the current entity as a TransFixerLine row with a type combo. On
''' Process, it writes each row's chosen AdditionalInfoType back to its transaction through the
''' collection's Update.
''' </summary>
Public Class FrmTransFixer

    Private Sub FrmTransFixer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        For Each myTrans As Transaction In GlobalValues.CurrentEntity.TransactionCollection.Items
            Dim tfl As New TransFixerLine
            tfl.TransID = myTrans.ID
            tfl.lblInfo.Text = myTrans.ToString & " :: " & myTrans.Memo
            tfl.cbxType.SelectedItem = myTrans.AdditionalInfoType
            ' Rows stack by count times row height, so the third row lands at y = 2 × Height.
            tfl.Location = New Point(0, Panel1.Controls.Count * tfl.Height)
            Panel1.Controls.Add(tfl)
        Next
    End Sub

    Private Sub btnProcess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProcess.Click
        ' Every control in Panel1 is expected to be a TransFixerLine.
        For Each myTFL As TransFixerLine In Panel1.Controls
            Dim myTrans As Transaction = CType(GlobalValues.CurrentEntity.TransactionCollection.GetObjectById(myTFL.TransID), Transaction)
            ' Parses the combo's selected name; a row with no selection makes ToString fail.
            myTrans.AdditionalInfoType = [Enum].Parse(GetType(AdditionalInfoType), myTFL.cbxType.SelectedItem.ToString)
            GlobalValues.CurrentEntity.TransactionCollection.Update(myTrans)
        Next
    End Sub
End Class
