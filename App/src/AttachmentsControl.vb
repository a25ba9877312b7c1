Imports Microsoft.VisualBasic
Imports System
Imports System.IO

''' <summary>
''' Lists attachments as full paths inside the attachments folder. It works with no linked object:
''' changes then go only to the list and the folder until AttachItems copies the list across.
''' </summary>
Public Class AttachmentsControl
    Dim objLinkedObject As ManageInvestObjectBase

#Region " Public Methods "

    ''' <summary>
    ''' The list is cleared first, so passing Nothing leaves an empty, unlinked panel.
    ''' </summary>
    Public Sub SetLinkedObject(ByRef argObject As ManageInvestObjectBase)
        'This method can be used to set the linked objectbase which'll be used
        'to add to it the objects attachments.

        lstAttachments.Items.Clear()
        objLinkedObject = argObject
        If Not objLinkedObject Is Nothing Then
            'Load the underlying object's attachments into the list.
            Dim sItemToAdd As String
            For Each sItemToAdd In objLinkedObject.Attachments
                lstAttachments.Items.Add(sItemToAdd)
            Next sItemToAdd
        End If
    End Sub

    Public Sub ClearLinkedObject()

        lstAttachments.Items.Clear()
        objLinkedObject = Nothing

    End Sub

    ''' <summary>
    ''' This only adds. Entries missing from the list are never removed from the object, and the
    ''' Contains check keeps repeated calls from adding duplicates.
    ''' </summary>
    Public Sub AttachItems(ByVal argLinkedObject As ManageInvestObjectBase)
        'This method is used to add the current items in the Objects attachment list to those
        'of the objects attachment list.
        'It SHOULD be called just before updating the database.

        objLinkedObject = argLinkedObject

        If Not objLinkedObject Is Nothing Then
            Dim sItemToAdd As String
            For Each sItemToAdd In lstAttachments.Items
                If Not objLinkedObject.Attachments.Contains(sItemToAdd) Then objLinkedObject.Attachments.Add(sItemToAdd)
            Next sItemToAdd
        End If
    End Sub


#End Region

    Private Sub AttachmentsControl_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' The list leaves 20 px at the bottom for the links, which sit 4 px below it. For example,
        ' a height of 104 gives a list of 84 and links at y 88, which matches the designer layout.
        lstAttachments.Width = Me.Width
        lstAttachments.Height = Me.Height - 20

        'Reposition the buttons.
        lnkBrowse.Location = New Drawing.Point(0, lstAttachments.Height + 4)
        lnkOpen.Location = New Drawing.Point(64, lstAttachments.Height + 4)
        ' This keeps Remove right-aligned, because 56 is its own width. A width of 304 puts it at
        ' x 248.
        lnkRemove.Location = New Drawing.Point(Me.Width - 56, lstAttachments.Height + 4)

    End Sub

    Private Sub lnkOpen_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkOpen.LinkClicked
        'This event will open any attachments in the list from the 'Attachments' folder.
        If lstAttachments.SelectedItem Is Nothing Then
            MessageBox.Show("Please select which item you would like to Open, and try again.", "No selection made.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Try
            ' The item is a full path, so Windows opens it with the program registered for its
            ' extension.
            Process.Start(lstAttachments.SelectedItem)
        Catch ex As Exception
            If MessageBox.Show("This attachment could not be opened." & vbCrLf & vbCrLf & _
                "It may be a file extension which is not recognised by Windows," & vbCrLf & _
                "or the file may have been manually deleted from the Attachments directory." & vbCrLf & vbCrLf & _
                "Would you like to open the Attachments Directory (" & CurrentEntity.AttachmentsFolder & ") using Explorer," & vbCrLf & _
                "and try to open the file from there?", "Could not Open", MessageBoxButtons.YesNo, MessageBoxIcon.Error) = DialogResult.Yes Then
                ' Starting a folder path opens it in Explorer.
                Process.Start(CurrentEntity.AttachmentsFolder)
            End If
        End Try

    End Sub

    Private Sub lnkBrowse_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkBrowse.LinkClicked
        If ofdSelectFile.ShowDialog() = DialogResult.OK Then
            Dim sSelectedFullFileName As String = ofdSelectFile.FileName
            Dim sSelectedFileName As String
            ' If the path has no backslash (or slash, as Mono's dialog gives), LastIndexOfAny gives
            ' -1, so the whole string is kept.
            sSelectedFileName = sSelectedFullFileName.Substring(sSelectedFullFileName.LastIndexOfAny("\/".ToCharArray) + 1)

            Dim sNewFile As String      ' Path to the newly created file within Attachments dir.
            sNewFile = CurrentEntity.AttachmentsFolder & "\" & sSelectedFileName


            If Not System.IO.File.Exists(sNewFile) Then
                'The attachment to be linked does not exist in the directory, and already has a name
                'which is not present within it.
                Try
                    'Copy the file to the 'Attachments' directory
                    System.IO.File.Copy(sSelectedFullFileName, sNewFile)
                Catch ex As Exception
                    MessageBox.Show("The seleted file could not be copied to " & sNewFile & vbCrLf & vbCrLf & _
                        "Please ensure that this directory exists and that you have write access to it.", _
                        "Error during copy operation", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
                ' A failed copy exits above, so neither the object nor the list ever gets a path
                ' that was not copied.
                If Not objLinkedObject Is Nothing Then objLinkedObject.AddAttachment(sNewFile)
                lstAttachments.Items.Add(sNewFile)

            Else

                'A file with that name already exists, so ask what the user would like to do:
                Dim oResult As DialogResult = DialogResult.Cancel
                oResult = MessageBox.Show("A file named '" & sSelectedFileName & "' already exists in the attachements directory." & vbCrLf & _
                            "Would you like to replace the existing file with this file?" & vbCrLf & vbCrLf & _
                            "Click 'Yes' to Overwrite the file." & vbCrLf & _
                            "Click 'No' to change the name of this file." & vbCrLf & _
                            "Click 'Cancel' if you want to abort this operation.", _
                            "Confirm File Replace", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                If oResult = DialogResult.No Then
                    ' The dialog is shown again until the name is free. Cancel leaves nothing
                    ' copied or listed.
                    Do While System.IO.File.Exists(sNewFile)
                        Dim frm As New FrmAlreadyExists
                        frm.FileName = sSelectedFileName
                        If frm.ShowDialog = DialogResult.OK Then
                            sSelectedFileName = frm.FileName
                            sNewFile = CurrentEntity.AttachmentsFolder & "\" & sSelectedFileName
                        Else
                            'User clicked Cancel.
                            Exit Sub
                        End If
                    Loop
                    Try
                        System.IO.File.Copy(sSelectedFullFileName, sNewFile)
                    Catch ex As Exception
                        MessageBox.Show("The seleted file could not be copied to " & sNewFile & vbCrLf & vbCrLf & _
                            "Please ensure that this directory exists and that you have write access to it.", _
                            "Error during copy operation", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If Not objLinkedObject Is Nothing Then objLinkedObject.AddAttachment(sNewFile)
                    lstAttachments.Items.Add(sNewFile)

                ElseIf oResult = DialogResult.Yes Then
                    Try
                        'The selected file may already be the attached copy itself.
                        If Not String.Equals(System.IO.Path.GetFullPath(sSelectedFullFileName), System.IO.Path.GetFullPath(sNewFile), StringComparison.OrdinalIgnoreCase) Then
                            ' The file is first copied beside the existing one, so a failed copy
                            ' leaves the existing file in place.
                            Dim sTempFile As String = sNewFile & "." & Guid.NewGuid().ToString("N") & ".tmp"
                            System.IO.File.Copy(sSelectedFullFileName, sTempFile)
                            System.IO.File.Delete(sNewFile)
                            System.IO.File.Move(sTempFile, sNewFile)
                        End If
                    Catch ex As Exception
                        MessageBox.Show("The seleted file could not be copied to " & sNewFile & vbCrLf & vbCrLf & _
                            "Please ensure that this directory exists and that you have write access to it.", _
                            "Error during copy operation", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                    If Not objLinkedObject Is Nothing Then objLinkedObject.AddAttachment(sNewFile)
                    ' Replacing a file that is already listed must not add a second entry for the
                    ' same path.
                    If Not lstAttachments.Items.Contains(sNewFile) Then lstAttachments.Items.Add(sNewFile)

                End If

            End If

        End If

    End Sub

    Private Sub lnkRemove_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkRemove.LinkClicked

        'This event will remove an attachment from the list and if specified delete the attached file.
        If lstAttachments.SelectedItem Is Nothing Then
            MessageBox.Show("Please select an attachment to Remove.", "None Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        If MessageBox.Show("Are you sure you wish to remove " & lstAttachments.SelectedItem & " from the attachments?", "Remove?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            ' The link is removed before the delete prompt, so answering No still detaches the
            ' file.
            If Not objLinkedObject Is Nothing Then objLinkedObject.RemoveAttachment(lstAttachments.SelectedItem)
            If MessageBox.Show("Would you like the attached copy of the file (location: " & lstAttachments.SelectedItem & ") to be deleted?" & vbCrLf & vbCrLf & _
                "Please note that deleting this file cannot be undone.", "Delete Copy?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                System.IO.File.Delete(lstAttachments.SelectedItem)
            End If
            ' The item is removed last so that SelectedItem still names it in the prompts and in
            ' the delete above.
            lstAttachments.Items.Remove(lstAttachments.SelectedItem)
        End If

    End Sub

End Class
