''' <summary>
''' Asks how to handle a duplicate found during import, showing the caller's message and storing the
''' choice in one of two nullable flags. Yes and No set YesNo, the to-all buttons set YesAndNoToAll,
''' and each button closes the dialog with OK, so the caller must read the flags rather than
''' DialogResult to tell the answers apart.
''' </summary>
Public Class FrmDuplicateImport

    Private BlnYesNo As Nullable(Of Boolean)
    Private BlnYesAndNoToAll As Nullable(Of Boolean)

    Public Property YesNo() As Nullable(Of Boolean)
        Get
            Return BlnYesNo
        End Get
        Set(ByVal value As Nullable(Of Boolean))
            BlnYesNo = value
        End Set
    End Property

    Public Property YesAndNoToAll() As Nullable(Of Boolean)
        Get
            Return BlnYesAndNoToAll
        End Get
        Set(ByVal value As Nullable(Of Boolean))
            BlnYesAndNoToAll = value
        End Set
    End Property

    Public Sub New(ByVal ArgMessage As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.LblMessage.Text = ArgMessage

    End Sub

    ''' <summary>
    ''' Only YesNo is written here, so YesAndNoToAll keeps whatever value it had, which is Nothing
    ''' on a fresh form.
    ''' </summary>
    Private Sub BtnYes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnYes.Click
        YesNo = True
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub BtnNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNo.Click
        YesNo = False
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub BtnYesToAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnYesToAll.Click
        YesAndNoToAll = True
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub BtnNoToAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNoToAll.Click
        YesAndNoToAll = False
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

End Class
