' Shows the current entity's notes in a tree and lets the user attach one to an owning account
' form. On load, each note becomes a node whose Tag holds the Note object. On Select, the note is
' added to the owner's Notes list, and its number is appended to the owner's comma-separated notes
' text box. OwnerForm must be assigned before Select is used.
Imports System.Collections.Generic

Public Class frmSelectNote

    ''' <summary>
    ''' Account form that receives the chosen note, exposed through OwnerForm.
    ''' </summary>
    Private frmParent As FrmAddAccount

    Public Property OwnerForm() As FrmAddAccount
        Get
            Return frmParent
        End Get
        Set(ByVal value As FrmAddAccount)
            frmParent = value
        End Set
    End Property

    Private Sub frmSelectNote_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CascadeHelp(Me, "Welcome.htm")
        'get list of notes from main business object
        Dim n As Note
        Dim nde As TreeNode
        For Each n In CurrentEntity.NotesCollection.Items
            nde = New TreeNode(n.ToString)
            ' btnSelect_Click reads the Note back from the selected node's Tag.
            nde.Tag = n
            trvNotes.Nodes.Add(nde)
        Next
        trvNotes.ExpandAll()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        'check for selected node
        If Not Me.trvNotes.SelectedNode Is Nothing Then
            'cast as note object and add to current notes collection in parent form
            If TypeOf Me.trvNotes.SelectedNode.Tag Is Note Then
                Dim n As Note
                n = Me.trvNotes.SelectedNode.Tag
                ' The owner's list is created on the first selection if it is still empty.
                If OwnerForm.Notes Is Nothing Then
                    OwnerForm.Notes = New ArrayList()
                End If
                'does note already exist?
                If Not OwnerForm.Notes.Contains(n) Then
                    OwnerForm.Notes.Add(n)
                    'populate textbox on parent form
                    If Not OwnerForm.txtNotes.Text = "" Then
                        OwnerForm.txtNotes.Text &= "," & n.Number
                    Else
                        OwnerForm.txtNotes.Text &= n.Number
                    End If
                    ' The dialog closes only after a note has been added.
                    Me.Close()
                Else
                    MessageBox.Show("The selected note already exists for this account.", "Note Already Added", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Else
                'error
                MessageBox.Show("Please select a note and try again.", "Select Note", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Else
            'no note selected so show error
            MessageBox.Show("Please select a note and try again.", "Select Note", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub
End Class
