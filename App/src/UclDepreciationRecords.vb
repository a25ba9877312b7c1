' Shows a depreciation item's records as a vertical list of UclDepRecordLine rows inside
' PnlShowGround, or a message label when there are none. The item comes from the second
' constructor and is read only on Load, so the parameterless constructor always leads to the
' message.
Imports System.Windows.Forms
Public Class UclDepreciationRecords
    Inherits System.Windows.Forms.UserControl
    Private ObjDepreciationItm As DepreciationItem = Nothing

#Region " Windows Form Designer generated code "

	Public Sub New()
        MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call

    End Sub
    Public Sub New(ByVal ArgsDepItem As DepreciationItem)
        MyBase.New()
        InitializeComponent()
        ObjDepreciationItm = ArgsDepItem
    End Sub

#End Region

    Private Sub UclDepreciationRecords_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If ObjDepreciationItm Is Nothing = False Then
            ' The panel must start empty because its control count gives each row's position and
            ' stripe.
            PnlShowGround.Controls.Clear()
            For Each ItmDepRec As DepreciationItemDepreciationRecord In ObjDepreciationItm.DepreciationRecords.Records
                Dim ObjUclDepRecLine As New UclDepRecordLine
                With ObjUclDepRecLine
                    ' Count before the Add is this row's zero-based index, so the third record
                    ' sits at y = 2 × row height.
                    .Location = New Point(0, .Size.Height * PnlShowGround.Controls.Count)
                    ._CurrBxAmount.DecimalValue = ItmDepRec.DepreciationAmount
                    ._DCEndAdjustableValueDte.DateValue = ItmDepRec.EndAdjustableValue
                    ._DCProcessedFrom.DateValue = ItmDepRec.DepreciationProcessedFrom
                    ._DCProcessedOn.DateValue = ItmDepRec.DepreciationProcessedOn
                    ._DCProcessedTo.DateValue = ItmDepRec.DepreciationProcessedTo
                    ._DCStartAdjustableValuesDte.DateValue = ItmDepRec.StartAdjustableValue
                    ._TbxCreditAccNo.Text = ItmDepRec.CreditAccountNumber
                    ._TbxDebitAccNo.Text = ItmDepRec.DebitAccountNumber
                    ' The first, third and fifth rows (indexes 0, 2, 4) get the lighter
                    ' background, striping the list.
                    If PnlShowGround.Controls.Count Mod 2 = 0 Then
                        .BackColor = System.Drawing.SystemColors.ControlLight
                    End If
                End With
                PnlShowGround.Controls.Add(ObjUclDepRecLine)
            Next
        End If
        ' Also reached when no item was supplied or its record list is empty.
        If PnlShowGround.Controls.Count = 0 Then
            Dim LblNothingFound As New Label
            LblNothingFound.Text = "There are No Depreciations Records for the chosen Depreciation Item."
            LblNothingFound.Location = New Point(100, 5)
            LblNothingFound.Size = New Size(400, 35)
            PnlShowGround.Controls.Add(LblNothingFound)
        End If
    End Sub
End Class
