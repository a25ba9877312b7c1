''' <summary>
''' Copies a source file into a destination folder under a new name the user types, keeping the
''' original extension. The event handlers report the outcome. Create the form with the two-argument
''' constructor so the path and source name are set. OK raises Cancel on a blank name, clears the
''' box if the target exists, or copies the file and raises NewFileNameObtained.
''' </summary>
Public Class FrmFileExists

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#Region "Instance - Shared Variables"

    Private originalFileName As String = ""
    Private destinationPath As String = ""

#End Region

#Region "Events"

    Public Event NewFileNameObtained(ByVal ArgsFilename As String)
    Public Event Cancel()

#End Region

#Region "Constructors"

    Public Sub New(ByVal ArgsDestinationPath As String, ByVal ArgsOriginalFileName As String)
        Me.New()
        ' destinationPath is later joined to the typed name with no separator, so it must already
        ' end with one.
        Me.LblLocation.Text &= ArgsDestinationPath
        Me.originalFileName = ArgsOriginalFileName
        Me.destinationPath = ArgsDestinationPath
    End Sub

#End Region

#Region "General Functionality"

#Region "Questions Handling"
    Private Sub BttnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BttnCancel.Click
        Visible = False
        RaiseEvent Cancel()
    End Sub


    Private Sub BttnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BttnOk.Click
        ' Only spaces are trimmed, so a name made of tabs is not treated as blank.
        If TbxFileName.Text.Trim(" "c).Equals("") Then
            Visible = False
            RaiseEvent Cancel()
            Return
        End If

        Dim lsExtension As String = System.IO.Path.GetExtension(originalFileName)
        If System.IO.File.Exists(destinationPath & TbxFileName.Text.Trim(" "c) & lsExtension) Then
            ' The form stays open with an empty box so another name can be entered.
            TbxFileName.Text = ""
        Else
            Try
                System.IO.File.Copy(originalFileName, destinationPath & TbxFileName.Text.Trim(" "c) & lsExtension)
            Catch ex As Exception
                ' If the copy fails, the box is cleared and neither event is raised.
                TbxFileName.Text = ""
                Return
            End Try
            Visible = False
            ' Example: source "a.txt" and typed " b " give "b.txt", the name without the folder.
            RaiseEvent NewFileNameObtained(TbxFileName.Text.Trim(" "c) & lsExtension)
        End If
    End Sub
#End Region

#End Region

End Class
