Public Class FrmSeparate
    ' used to reference the main form
    Dim frmRef As Form

    ''' <summary>
    ''' Runs on every activation, closing the referenced form each time and clearing TopMost so this
    ''' window stops staying on top.
    ''' </summary>
    Private Sub FrmSeparate_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' close the referenced form & release this form from the top
        If Not Me.frmRef Is Nothing Then
            Me.frmRef.Close()
        End If
        Me.TopMost = False
    End Sub

    Private Sub FrmSeparate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Public Sub New(ByVal argReference As Form)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ' we want to get a reference to the main form
        frmRef = argReference
    End Sub


End Class
