Imports System.IO
Imports System.Windows.Forms

''' <summary>
''' What the test classes share: a fresh folder, finding a control on a screen, and answering the
''' next modal dialog (a message box) that the code under test opens.
''' </summary>
Friend Module TestSupport

    Friend Function NewFolder() As String
        Dim strFolder As String = Path.Combine(Path.GetTempPath(), "AppTests-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(strFolder)
        Return strFolder
    End Function

    Friend Function Find(Of T As Control)(ByVal argParent As Control, ByVal argName As String) As T
        Return CType(argParent.Controls.Find(argName, True)(0), T)
    End Function

    ''' <summary>
    ''' Answers the next modal dialog (a message box) that the code under test opens.
    ''' </summary>
    Friend Sub AnswerNextDialog(ByVal argAnswer As DialogResult)
        Dim tmrAnswer As New System.Windows.Forms.Timer
        tmrAnswer.Interval = 50
        AddHandler tmrAnswer.Tick, Sub()
                                       For Each frmOpen As Form In Application.OpenForms
                                           If frmOpen.Modal Then
                                               tmrAnswer.Stop()
                                               frmOpen.DialogResult = argAnswer
                                               Exit For
                                           End If
                                       Next
                                   End Sub
        tmrAnswer.Start()
    End Sub

End Module
