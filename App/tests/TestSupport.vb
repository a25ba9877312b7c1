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
        Dim dlgNext As Dialogs = Nothing
        dlgNext = New Dialogs(New Action(Of Form)(Sub(frmOpen)
                                                      frmOpen.DialogResult = argAnswer
                                                      dlgNext.Dispose()
                                                  End Sub))
    End Sub

    ''' <summary>
    ''' Copies a folder with everything in it (the shipped files folder, where a test's code looks for it).
    ''' </summary>
    Friend Sub CopyFolder(ByVal argFrom As String, ByVal argTo As String)
        For Each strFile As String In Directory.GetFiles(argFrom, "*", SearchOption.AllDirectories)
            Dim strTarget As String = Path.Combine(argTo, strFile.Substring(argFrom.Length + 1))
            Directory.CreateDirectory(Path.GetDirectoryName(strTarget))
            File.Copy(strFile, strTarget)
        Next
    End Sub

End Module

''' <summary>
''' Answers the modal dialogs the code under test opens, in turn, and keeps their captions and
''' texts: an answer is a DialogResult or an Action(Of Form) that works the dialog; Otherwise once
''' they run out.
''' </summary>
Friend Class Dialogs
    Implements IDisposable
    ' Forms already open (the dialog being worked, when made inside an answer) are not its.
    Private ReadOnly colSeen As New List(Of Form)(Application.OpenForms.Cast(Of Form))
    Public ReadOnly Seen As New List(Of String)
    Public Otherwise As DialogResult = DialogResult.OK
    Private ReadOnly tmrAnswer As New Timer
    Public Sub New(ByVal ParamArray argAnswers() As Object)
        tmrAnswer.Interval = 50
        AddHandler tmrAnswer.Tick, Sub()
                                       For Each frmOpen As Form In Application.OpenForms
                                           If frmOpen.Modal AndAlso frmOpen.Visible AndAlso Not colSeen.Contains(frmOpen) Then
                                               colSeen.Add(frmOpen)
                                               Seen.Add(frmOpen.Text)
                                               Dim objAnswer As Object = If(Seen.Count <= argAnswers.Length, argAnswers(Seen.Count - 1), Otherwise)
                                               If TypeOf objAnswer Is DialogResult Then
                                                   frmOpen.DialogResult = CType(objAnswer, DialogResult)
                                               Else
                                                   CType(objAnswer, Action(Of Form))(frmOpen)
                                               End If
                                               Exit For
                                           End If
                                       Next
                                   End Sub
        tmrAnswer.Start()
    End Sub
    Public Sub Dispose() Implements IDisposable.Dispose
        tmrAnswer.Stop()
    End Sub
End Class
