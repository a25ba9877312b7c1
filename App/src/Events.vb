' Declares the delegate signatures used for callbacks and events across the program, covering
' backup results, closing forms and entities, progress-bar and task-text updates,
' internet-connectivity checks and depreciation schedule changes.
#Region "Delegates"

Public Delegate Sub BackUpResultCallback(ByVal ArgsResult As Boolean)

''' <summary>
''' Returns a Boolean that the raiser can read back, unlike the other close handlers, which return
''' nothing.
''' </summary>
Public Delegate Function CloseEntityEventHandler(ByVal ArgsBoolExitAfter As Boolean) As Boolean

Public Delegate Sub CloseEventHandler()

''' <summary>
''' The form is passed ByRef, so a handler may replace the caller's reference to it.
''' </summary>
Public Delegate Sub EnityReadyEventHandler(ByRef argForm As System.Windows.Forms.Form)

Public Delegate Sub EventHandlerClose()

Public Delegate Sub EventHandlerCloseFrmZipProgress()

Public Delegate Function EventHandlerInternetConnectivity(ByVal url As String) As Boolean

Public Delegate Sub EventHandlerUpdateFrmZipProgress(ByVal argsStrMinorTask As String, ByVal argsIntProgressBarValue As Integer)

Public Delegate Sub EventHandlerUpdateJustProgressBar(ByVal ArgsIntProgressBarValue As Integer)

Public Delegate Sub EventHandlerUpdateProgress(ByVal argsStrMinorTask As String, ByVal argsIntProgressBarValue As Integer)

Public Delegate Sub FillHashTableHandler()

Public Delegate Sub InternetConnectivityCheckResultEventhandler(ByVal ArgResult As Boolean)

''' <summary>
''' The asset is passed ByRef, so a handler may replace the raiser's reference rather than only
''' change the object.
''' </summary>
Public Delegate Sub PhysicalAssetDepreciationScheduleGotUpdatedEventHandler(ByRef eventArgsPhysicalAsset As PhysicalAsset)

Public Delegate Sub StartCheckingFilesHandler()

Public Delegate Sub UpdateMajorTaskEventHandler(ByVal ArgsStrMajorTaskText As String)

Public Delegate Sub UpdateMinorTaskEventHandler(ByVal ArgsStrMinorTaskText As String)

#End Region
