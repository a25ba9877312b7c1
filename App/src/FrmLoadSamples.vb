' Lets the user pick one of three bundled samples and copies its .minv file from files\Samples
' under the startup folder into a per-sample folder under ManageInvestData. It then adds the
' sample to the entity registry unless an entry with that name already exists. The DialogResult
' tells the caller the outcome: Yes if the chosen sample is the entity currently open, OK
' otherwise, and Cancel from the Cancel button, which is shown only when an entity is open.
Imports System.IO
Public Class FrmLoadSamples

    Private Sub FrmLoadSamples_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Utilities.CascadeHelp(Me, "RefreshSample.htm")
        ' Cancel is offered, and the header and welcome text changed, only when an entity is
        ' already open.
        If Not GlobalValues.CurrentEntity Is Nothing Then
            btnCancel.Visible = True
            lblHeader.Text = "Please select a sample entity to load or refresh"
            lblWelcome.Visible = False
        Else
            btnCancel.Visible = False
        End If

        ' Index 0 is a placeholder, and the other item texts double as the sample's file and
        ' folder names, so they must match the files under files\Samples.
        cmbSamples.Items.Add("-- Select --")
        cmbSamples.Items.Add("Sample Individual - Single [US]")
        cmbSamples.Items.Add("Sample Individual [UK]")
        cmbSamples.Items.Add("Sample Individual [AU]")

        cmbSamples.SelectedIndex = 0
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnContinue.Click
        If cmbSamples.SelectedIndex = 0 Then
            MessageBox.Show("Please select a preferred sample entity to load.", "No sample selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Reopens the list so the user can choose straight away.
            cmbSamples.DroppedDown = True
            Exit Sub
        End If

        Dim strSampleName As String = CType(cmbSamples.SelectedItem, String)
        ' This is the drive letter and colon of the install path, e.g. "C:", giving
        ' C:\ManageInvestData\<sample> (under Mono the root "/" gives /ManageInvestData/<sample>).
        Dim strDrive As String = Path.GetPathRoot(Application.StartupPath).TrimEnd("\"c, "/"c)

        Dim strSampleDir As String = strDrive & "\ManageInvestData\" & strSampleName
        Dim strAttachmentsDir As String = strDrive & "\ManageInvestData\" & strSampleName & "\Attachments"
        Dim strBackupDir As String = strDrive & "\ManageInvestData\" & strSampleName & "-Backup"


        ' The drive root from above is the base, so the sample, Attachments and Backup folders all
        ' sit under the ManageInvestData folder on the install drive.
        If Not Directory.Exists(strSampleDir) Then Directory.CreateDirectory(strSampleDir)
        If Not Directory.Exists(strAttachmentsDir) Then Directory.CreateDirectory(strAttachmentsDir)
        If Not Directory.Exists(strBackupDir) Then Directory.CreateDirectory(strBackupDir)

        Dim strMinvFile As String = Application.StartupPath & "\files\Samples\" & strSampleName & ".minv"

        Dim strNewSampleMinvFile As String = strSampleDir & "\" & strSampleName & ".minv"

        ' File.Copy without overwrite throws if the target exists, so the old copy is deleted
        ' first, discarding any changes to it.
        If File.Exists(strNewSampleMinvFile) Then File.Delete(strNewSampleMinvFile)
        File.Copy(strMinvFile, strNewSampleMinvFile)

        ' Nothing means no registry has been saved yet, so an empty one is started.
        GlobalValues.EntityRegistry = Controller.LoadEntityRegistry()
        If GlobalValues.EntityRegistry Is Nothing Then
            GlobalValues.EntityRegistry = New EntityRegistry
        End If
        Dim bolCheck As Boolean = False
        For Each objEntityDefinitionTmp As EntityDefinition In GlobalValues.EntityRegistry.Items
            ' The name match is exact and case-sensitive, and an existing entry keeps its stored
            ' path.
            If objEntityDefinitionTmp.Name.Equals(strSampleName) Then
                bolCheck = True
            End If
        Next

        If bolCheck = False Then
            Dim objEntityDefinition As New EntityDefinition(strSampleName, strNewSampleMinvFile)
            GlobalValues.EntityRegistry.Add(objEntityDefinition)
        End If
        Controller.SaveEntityRegistry()

        If GlobalValues.CurrentEntity Is Nothing Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        ElseIf GlobalValues.CurrentEntity.Name.Equals(strSampleName) Then
            Me.DialogResult = Windows.Forms.DialogResult.Yes
        Else
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If

    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()


        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
End Class
