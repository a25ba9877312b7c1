Imports System.Threading

''' <summary>
''' BrowseUpdate represents the class impementing the use of a thread and an event to signal back to 
''' the form that a specific task has completed.
''' Thread use permits to have a faster resposive GUI since in background the task is run to completion.
''' 
''' Made of two methods: 
''' - BrowseAndUpdate that starts the thread that starts browsing the Internet 
''' - LaunchObject just triggeres an object (page, file)
''' </summary>
''' <remarks></remarks>
<Serializable()> Public Class BrowseUpdate

    ' Thread variable for Browseandupdate
    Private ObjUpdTh As Thread

    ' Thread variable for the Launch of the URL / file etc...
    Private ObjURLTh As Thread

    ' variable to store the URL to launch
    Dim StrURL As String


#Region "Events"

    ''' <summary>
    ''' If not Activated we should terminate
    ''' </summary>
    ''' <param name="argActivated"></param>
    ''' <param name="argMsg"></param>
    ''' <remarks></remarks>
    Public Event IsActivated(ByVal argActivated As Boolean, ByVal argMsg As String)
    ''' <summary>
    ''' Notifies the client that no response to the Internet browse is possible due to internet access restrictions
    ''' </summary>
    ''' <param name="argConnected"></param>
    ''' <param name="argMsg"></param>
    ''' <remarks></remarks>
    Public Event IsConnected(ByVal argConnected As Boolean, ByVal argMsg As String)
    ''' <summary>
    ''' Notifies the client if the site cannot be found because majority for DNS issues.
    ''' </summary>
    ''' <param name="argValid"></param>
    ''' <param name="argMsg"></param>
    ''' <remarks></remarks>
    Public Event IsValid(ByVal argValid As Boolean, ByVal argMsg As String)
    ''' <summary>
    '''  Event to show the client software has been located. So an even as
    '''  I can't say for sure whether the newer version is available
    ''' </summary>
    ''' <param name="argMsg"></param>
    ''' <remarks></remarks>
    Public Event CurrentPatch(ByVal argMsg As String)
    ''' <summary>
    '''  Event to notify the client about the beginning to download the file
    '''  The argument tells whether we need to trat the event or not.
    ''' </summary>
    ''' <param name="argStarted"></param>
    ''' <param name="argMsg"></param>
    ''' <remarks></remarks>
    Public Event StartDownload(ByVal argStarted As Boolean, ByVal argMsg As String)
    ''' <summary>
    ''' Trhead has been aborted using cancel so need to release all linked resources
    ''' </summary>
    ''' <param name="argMsg"></param>
    ''' <remarks></remarks>
    Public Event ThreadAborted(ByVal argMsg As String)
    ''' <summary>
    ''' Event to notify that the job has been completed
    ''' </summary>
    ''' <param name="argMsg"></param>
    ''' <remarks></remarks>
    Public Event Finished(ByVal argMsg As String)

#End Region


    ''' <summary>
    ''' Constructor of the class. In this case it should not be required
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' This method starts the checking for new updates in a separate thread, 
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub BrowseAndUpdate()
        ' Each call starts a fresh thread and replaces ObjUpdTh, so CancelThread can only reach
        ' the latest one.
        ObjUpdTh = New Thread(AddressOf CheckUpdates)
        ObjUpdTh.Start()
    End Sub

    ''' <summary>
    ''' Canbcel the thread object that is checking the Internet for new version.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub CancelThread()
        ' BrowseAndUpdate must have run first, or ObjUpdTh is Nothing and this throws
        ' NullReferenceException. Abort raises ThreadAbortException inside the checking thread.
        ObjUpdTh.Abort()
    End Sub

    ''' <summary>
    ''' Method to test the connection and see whether we could go online and see if a file is available on the web
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CheckUpdates()


    End Sub

    ''' <summary>
    ''' This class starts a thread to launch a specific file using it's URL and Internet mime-apps capabilities, retrieves the file locally (if it's a file)
    ''' and triggers it to be used.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub LaunchUpdate()
        ' LaunchURL runs on the new thread, so StartDownload and Finished are raised off the UI
        ' thread. Form handlers must use Invoke before touching controls.
        ObjURLTh = New Thread(AddressOf LaunchURL)
        ObjURLTh.Start()
    End Sub

    ''' <summary>
    ''' This method launches and retrieves the installation file and triggers it so that the installation process can be done.
    ''' Should also change the Process variable into a Process Class that enables a process triggered to be analysed
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub LaunchURL()
        ' Process.Start hands StrURL to the shell, so it can be a web address or a file path
        ' opened by its associated program. Finished is raised as soon as Start returns. It means
        ' the launch was handed over, not that installation completed.
        Dim objProcess As System.Diagnostics.Process

        ' we are starting to download a file so raise the event
        RaiseEvent StartDownload(True, "Downloading update...")

        ' get the update installation file and launch it.
        objProcess = System.Diagnostics.Process.Start(StrURL)
        If objProcess IsNot Nothing Then objProcess.Dispose()

        ' raise the event to indicate that we completed the task
        RaiseEvent Finished("Update is now being launched...")

    End Sub

End Class
