''' <summary>
''' Holds fixed caps of 200 uses and 30 days, and two shared folder paths that both start as the
''' "files" folder under the application's startup directory.
''' </summary>
Public MustInherit Class ManageInvestLimit
    '**CONSTANTS** 
    Public Const MAX_NO_OF_USES As Integer = 200
    Public Const MAX_NO_OF_DAYS As Integer = 30
    Public Shared Default_Install_Location As String = FileUtility.AppendTerminalBackslash(Application.StartupPath) & "files\"


    Public Shared Location_To_Copy_From As String = FileUtility.AppendTerminalBackslash(Application.StartupPath) & "files\"

End Class
