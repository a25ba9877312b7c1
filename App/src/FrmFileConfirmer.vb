Imports System.IO

''' <summary>
''' Lets the user choose which of the entity files (*.minv) found in a restored backup to open.
''' Sibling of FrmFolderConfirmer: OK raises FileConfirmed with the chosen file, and the listener
''' closes the form; Cancel closes it without raising anything.
''' </summary>
Public Class FrmFileConfirmer

    Public Delegate Sub FileConfirmedEventHandler(ByVal Sender As Object, ByVal argsFileInfo As FileInfo)
    Public Event FileConfirmed As FileConfirmedEventHandler

    Public Sub New(ByVal ArgsFiles() As FileInfo)
        MyBase.New()
        InitializeComponent()
        For Each objFile As FileInfo In ArgsFiles
            _LstFiles.Items.Add(objFile)
        Next
        If _LstFiles.Items.Count > 0 Then _LstFiles.SelectedIndex = 0
    End Sub

    Private Sub FrmFileConfirmer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Utilities.CascadeHelp(Me, "RestorefromBackup.htm")
    End Sub

    Private Sub _BttnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _BttnOk.Click
        If _LstFiles.SelectedItem Is Nothing Then
            MessageBox.Show("Please choose an entity file and try again.", "No File Chosen", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            _BttnOk.Enabled = False
            RaiseEvent FileConfirmed(Me, CType(_LstFiles.SelectedItem, FileInfo))
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

End Class
