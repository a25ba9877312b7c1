Imports System.IO

Public Class FrmFolderConfirmer

    ''' <summary>
    ''' Starts empty, so OK is rejected until a path is passed in or browsed.
    ''' </summary>
    Private strFolderLocation As String = String.Empty
    Private StrDescription As String = String.Empty
    Private IsFormRestore As Boolean
#Region " Properties "

    '''**************************************************************************
    ''' Property: FormRestore
    ''' Type	: Boolean
    '''-------------------------------------------------------
    ''' Get		: returns the Boolean value of IsFormRestore.
    ''' Set	    : sets the Boolean IsFormRestore.
    '''-------------------------------------------------------
    ''' Created Date:29/04/2008 :- Added as part of CR-Backup Restore.
    '''**************************************************************************
    Public Property FormRestore() As Boolean
        Get
            Return IsFormRestore
        End Get
        Set(ByVal value As Boolean)
            IsFormRestore = value
        End Set
    End Property

    '''**************************************************************************
    ''' Property: Description
    ''' Type	: String
    '''-------------------------------------------------------
    ''' Get		: None
    ''' Set	    : sets the string StrDescription.
    '''-------------------------------------------------------
    ''' Created Date:29/04/2008 :- Added as part
    ''' of CR-Backup Restore.
    '''**************************************************************************
    Public WriteOnly Property Description() As String
        Set(ByVal value As String)
            StrDescription = value
            ' Replaces the designer text in Label2 and the browser prompt. Set it before showing
            ' the form to change what the user is asked.
            Label2.Text = value
            _FBrowserDialog.Description = value
        End Set
    End Property

    '''**************************************************************************
    ''' Property: FolderLocation
    ''' Type	: String
    '''-------------------------------------------------------
    ''' Get		: returns the String value of  strFolderLocation.
    ''' Set	    : sets the string strFolderLocation.
    '''-------------------------------------------------------
    ''' Created Date:29/04/2008 :- Added as part
    ''' of CR-Backup Restore.
    '''**************************************************************************
    Public Property FolderLocation() As String
        Get
            Return strFolderLocation
        End Get
        Set(ByVal value As String)
            strFolderLocation = value
        End Set
    End Property

#End Region

#Region " Event Definitions "
    Public Delegate Sub ObtainedDirectoryNameEventHandler(ByVal StrtempDirectoryPath As String)  ' Event Declaration
    ''' <summary>
    ''' Raised only from OK, after the folder is checked to exist. This is the only way the chosen
    ''' path reaches the caller.
    ''' </summary>
    Public Event ObtainedDirectoryName As ObtainedDirectoryNameEventHandler ' Event Defination

#End Region

#Region " Form Level Event Handlers "

    '''**************************************************************************
    ''' Sub Name:		FrmFolderConfirmer_Load
    ''' Input Parameters:  	ByVal sender As System.Object, ByVal e As System.EventArgs
    ''' Return Value      : <None>
    ''' -------------------------------------------------------------
    ''' Description	: Sets the help file for the current form.
    ''' -------------------------------------------------------------
    ''' Created Date:  	27/04/2008 :- Added as part of CR-Backup Restore
    '''**************************************************************************
    Private Sub FrmFolderConfirmer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set the help file for the current form
        Call Utilities.CascadeHelp(Me, "RestorefromBackup.htm")

        ' Populating Folder Path
        If FolderLocation IsNot Nothing AndAlso Not FolderLocation.Equals(String.Empty) Then
            ' The text box is read-only, so only this line and Browse ever set it.
            _txtBxFolderlocation.Text = FolderLocation
        End If
    End Sub
#End Region

#Region " Constructor "
    '''**************************************************************************
    ''' Sub Name:			New
    ''' Input Parameters:   <None>	
    ''' Return Value:       <None>
    ''' --------------------------------------------------------------------------
    ''' Description: Constructor of the class
    ''' --------------------------------------------------------------------------     
    ''' Created Date:  27/04/2008	:- Added as part  of CR - Backup Restore
    '''**************************************************************************
    Public Sub New(ByVal ArgsStrFolderLocation As String)
        MyBase.New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        Me.StartPosition = FormStartPosition.CenterScreen
        ' The argument may be Nothing or empty. Load and OK both check for that before using it.
        Me.FolderLocation = ArgsStrFolderLocation
    End Sub
#End Region

#Region " Control Event Handlers "
    '''**************************************************************************
    ''' Handler Name 	 : _BttnBrowse_Click
    ''' Input Parameters : ByVal sender As System.Object, ByVal e As System.EventArgs	
    ''' Return Value     : (Sub) <None>
    ''' --------------------------------------------------------------------------
    ''' Description	     : Lets the user choose the folder location.
    ''' --------------------------------------------------------------------------
    ''' Created Date	 : 29/04/2008
    '''**************************************************************************
    Private Sub _BttnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _BttnBrowse.Click
        'Opens a Folderbrowser dialog from where user can choose the folder location.
        Dim openDirectory As DialogResult = Me._FBrowserDialog.ShowDialog()
        'If the user click ok then we will display the folder path inside the TextBox Folderlocation
        If openDirectory = DialogResult.OK Then
            ' Cancelling the browser leaves FolderLocation and the text box unchanged.
            Me.FolderLocation = _FBrowserDialog.SelectedPath
            _txtBxFolderlocation.Text = Me.FolderLocation
        End If
    End Sub

    '''**************************************************************************
    ''' Handler Name 	 : _BttnOk_Click
    ''' Input Parameters : ByVal sender As System.Object, ByVal e As System.EventArgs	
    ''' Return Value     : (Sub) <None>
    ''' --------------------------------------------------------------------------
    ''' Description	     : Raises the event ObtainedDirectoryName
    ''' --------------------------------------------------------------------------
    ''' Created Date	: 29/04/2008
    '''**************************************************************************
    Private Sub _BttnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _BttnOk.Click
        'Validate if the folder is null or if not is a valid folder
        If Me.FolderLocation IsNot Nothing AndAlso Not Me.FolderLocation.Equals(String.Empty) AndAlso New DirectoryInfo(Me.FolderLocation).Exists Then
            Dim ConfirmRestore As Boolean
            ' In restore mode the user must also confirm. Answering No leaves the dialog open with
            ' the chosen path intact.
            If FormRestore Then
                ConfirmRestore = MessageBox.Show("Are you sure you want to restore the entity files to the following location?" & _
                                                 ControlChars.CrLf & ControlChars.CrLf & Me.FolderLocation, "Confirm Location", _
                                                 MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes
                If ConfirmRestore Then
                    ' Disabling OK before closing stops a second click from raising the event
                    ' twice.
                    _BttnOk.Enabled = False
                    Me.Close()

                    ' Raised after Close, so handlers run once the form has been asked to close.
                    ' FolderLocation reads a field, so it still holds the confirmed path.
                    RaiseEvent ObtainedDirectoryName(Me.FolderLocation)

                End If
            Else
                _BttnOk.Enabled = False
                Me.Close()

                RaiseEvent ObtainedDirectoryName(Me.FolderLocation)

            End If
        Else
            ' Reached when the location is Nothing or empty, or the folder no longer exists. The
            ' form stays open so the user can browse again.
            MessageBox.Show("Please supply a valid folder location and try again.", "Invalid Location", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub
#End Region

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Closes without raising ObtainedDirectoryName, so a caller that waits for the event gets
        ' no path.
        Me.Close()
    End Sub
End Class
