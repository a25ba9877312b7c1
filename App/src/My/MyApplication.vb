' Handles application lifetime events and reports unhandled exceptions on a separate thread. The
' UnhandledException handler keeps the application running and passes the exception text and stack
' trace to DisplayError. DisplayError starts a thread running DisplayErrorForm, which casts its
' argument back to a string and shows the error form modally.
Imports System.Windows.Forms.Application
Imports System.Threading
Namespace My
Partial Friend Class MyApplication

    Private Shared WithEvents _ErrorThread As Thread

    Private Sub MyApplication_Shutdown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shutdown
        Me.Finalize()
    End Sub

    Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As ApplicationServices.StartupEventArgs) Handles Me.Startup

    End Sub

    Private Sub MyApplication_UnhandledException(ByVal sender As Object, ByVal e As ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
        System.Console.WriteLine("Caught an unhandled exception")

        Dim tmpEx As Exception
        tmpEx = e.Exception
        ' Setting this to False stops the framework from ending the application once this handler
        ' returns.
        e.ExitApplication = False

        DisplayError(tmpEx.ToString() + System.Environment.NewLine + tmpEx.StackTrace)
    End Sub

    'kick the error form in a seperate thread so the apllication can end without the error window from closing
    Public Shared Sub DisplayError(ByVal StrErrorMessage As String)
        ' Each call creates a new thread and overwrites the shared field, so only the most recent
        ' thread stays referenced.
        _ErrorThread = New Thread(AddressOf My.MyApplication.DisplayErrorForm)

        _ErrorThread.Start(StrErrorMessage)

    End Sub

    'this is what the error thread does
    Public Shared Sub DisplayErrorForm(ByVal ArgsErrorMessage As Object)
        Try
            Dim StrErrorInfo As String
            StrErrorInfo = CType(ArgsErrorMessage, String)

            Console.WriteLine("starting New FrmSendError Messagepump")
            Dim tmpFrm As New FrmSendErrorInfo(StrErrorInfo)

            ' ShowDialog runs its own message loop on this thread, independent of the main UI
            ' thread.
            tmpFrm.ShowDialog()


        Catch ex As Exception
            Console.WriteLine(ex.ToString() + ex.StackTrace)
            Exit Sub
        End Try

    End Sub

End Class
End Namespace
