<Serializable()> Public Class CallaVanHelp

    ''' <summary>
    ''' Recurses depth first, so every child is set before its container. Each control, container or
    ''' not, gets its own HelpProvider with the same keyword.
    ''' </summary>
    Public Shared Sub CascadeHelp(ByVal ArgCtrl As System.Windows.Forms.Control, ByVal StrHelpKeyword As String)
        'This sub will add keywords to all the controls attached to a container on the form passed
        Dim ObjChildCtrl As System.Windows.Forms.Control

        If ArgCtrl.Controls.Count > 0 Then
            For Each ObjChildCtrl In ArgCtrl.Controls
                CascadeHelp(ObjChildCtrl, StrHelpKeyword)
            Next

            ' Retrieves the parent form and enables the help button
            Dim MyHelpProvider As New System.Windows.Forms.HelpProvider
            ' The keyword opens as a Topic, so it must name a topic in Usermanual.chm under
            ' FilesPath.
            MyHelpProvider.HelpNamespace = ManageInvestRegistry.FilesPath & "\Usermanual.chm"

            ' here we are retrieving the entire help document but we'd better put the index into a keyword and pass to the method
            MyHelpProvider.SetHelpKeyword(ArgCtrl, StrHelpKeyword)
            MyHelpProvider.SetHelpNavigator(ArgCtrl, System.Windows.Forms.HelpNavigator.Topic)
            MyHelpProvider.SetShowHelp(ArgCtrl, True)


            ' Windows Forms shows HelpButton only when both MinimizeBox and MaximizeBox are False.
            If TypeOf ArgCtrl Is System.Windows.Forms.Form Then CType(ArgCtrl, System.Windows.Forms.Form).HelpButton = True

        Else
            ' We are either at the control level or we'd reached an end control such as a label, a text field
            Dim MyHelpProvider As New System.Windows.Forms.HelpProvider
            MyHelpProvider.HelpNamespace = ManageInvestRegistry.FilesPath & "\Usermanual.chm"
            MyHelpProvider.SetHelpKeyword(ArgCtrl, StrHelpKeyword)
            MyHelpProvider.SetHelpNavigator(ArgCtrl, System.Windows.Forms.HelpNavigator.Topic)
            MyHelpProvider.SetShowHelp(ArgCtrl, True)

            If TypeOf ArgCtrl Is System.Windows.Forms.Form Then CType(ArgCtrl, System.Windows.Forms.Form).HelpButton = True

        End If

    End Sub
End Class
