''' <summary>
''' Builds one tab for each standard financial asset class named on the earlier asset-classes wizard
''' page, skipping blank names and "Cash", and lets the user enter holdings there by hand or import
''' them from a CSV file. Each tab holds one auto-scrolling panel whose first control is a header,
''' followed by entry rows, so row n sits at Controls(n). The Next, Back and Cancel buttons pass
''' this form to the shared WizardController. That controller must be assigned before Load runs,
''' because Load reads the asset-classes page through it.
''' </summary>
Public Class FrmSimpleSetupAddStandardFinancialAssets


#Region "Declarations"
    Private objWizardController As WizardController
#End Region


#Region "Properties"

    Public Property WizardController() As WizardController
        Get
            Return Me.objWizardController
        End Get
        Set(ByVal Value As WizardController)
            Me.objWizardController = Value
        End Set
    End Property

#End Region

#Region "Methods"

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        Me.WizardController.Next(Me)
    End Sub

    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        Me.WizardController.Back(Me)
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.WizardController.Cancel(Me)
    End Sub

    Private Sub FrmSimpleSetupAddStandardFinancialAssets_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Populate heading
        lnlInfo.Text = "Please enter the details of all standard financial assets owned as at : " + GlobalValues.CurrentEntity.StartOfPeriod.ToShortDateString()
        ' Clearing first means each load rebuilds the tabs from the current class names, so no
        ' tabs from an earlier visit remain.
        tbcAssetClasses.TabPages.Clear()

        Dim objFrmSetupAssetClasses As FrmSimpleSetupAssetClasses = DirectCast(Me.WizardController.Page("FrmSimpleSetupAssetClasses"), FrmSimpleSetupAssetClasses)

        ' Every control in that panel is treated as a TextBox, so the panel must hold only text
        ' boxes.
        For Each ctlTextbox As TextBox In objFrmSetupAssetClasses.pnlStandardFinancial.Controls
            ' Upper-casing makes the "Cash" check case-insensitive, so "cash" is skipped too.
            If ctlTextbox.Text.Trim().Length > 0 AndAlso (Not ctlTextbox.Text.ToUpper().Equals("CASH")) Then
                Dim objTabPage As New TabPage
                objTabPage.BackColor = SystemColors.Control
                objTabPage.Text = ctlTextbox.Text


                Dim objPanel As New Panel
                objPanel.Dock = DockStyle.Fill
                objPanel.AutoScroll = True


                Dim objHeader As New uclStandardHeader
                objHeader.lblNumberOfUnits.Text = "Number of units owned on" + ControlChars.CrLf + GlobalValues.CurrentEntity.StartOfPeriod.ToShortDateString()
                objHeader.Location = New System.Drawing.Point(0, 0)
                objPanel.Controls.Add(objHeader)

                ' Each tab starts with 50 empty rows.
                For intLoopIn As Integer = 0 To 49
                    Dim objUclStandardAdd As New uclStandardAdd
                    ' Rows are placed by control count, and the header counts as one control. The
                    ' first row gets 1*26+10 = 36, and the fiftieth row gets 50*26+10 = 1310.
                    objUclStandardAdd.Location = New System.Drawing.Point(0, objPanel.Controls.Count * 26 + 10)
                    objPanel.Controls.Add(objUclStandardAdd)
                Next

                objTabPage.Controls.Add(objPanel)
                tbcAssetClasses.TabPages.Add(objTabPage)

            End If

        Next

    End Sub

    Private Sub lnkAddMore_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAddMore.LinkClicked

        Dim objTabPage As TabPage = tbcAssetClasses.SelectedTab
        ' Rows are always added to the selected tab, whose only child is the panel built in Load.
        Dim objPanel As Panel = DirectCast(objTabPage.Controls(0), Panel)
        Dim objUclStandardAdd As New uclStandardAdd
        objUclStandardAdd.Location = New System.Drawing.Point(0, objPanel.Controls.Count * 26 + 10)
        objPanel.Controls(0).Focus()
        objPanel.Controls.Add(objUclStandardAdd)
        ' Focusing the new row lets the auto-scrolling panel scroll it into view.
        objUclStandardAdd.Focus()

    End Sub

    Private Sub lnkImport_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkImport.LinkClicked
        MessageBox.Show("The file to be imported should be a .CSV file, with the values in the following order: " + ControlChars.CrLf + ControlChars.CrLf + "Exchange, Listing code (or name if not listed), Purchase date, Number of units owned as at " + GlobalValues.CurrentEntity.StartOfPeriod.ToShortDateString() + ", Cost base per unit as at " + GlobalValues.CurrentEntity.StartOfPeriod.ToShortDateString(), "File format information", MessageBoxButtons.OK, MessageBoxIcon.Information)


        Dim strFile As String = ""
        With ofdImport
            .InitialDirectory = GlobalValues.CurrentEntity.BackupFolder
            .Filter = "CSV files (*.csv)|*.csv"
            .DefaultExt = "csv"
            .RestoreDirectory = True
            If .ShowDialog() = DialogResult.OK Then
                If System.IO.File.Exists(.FileName) Then
                    strFile = .FileName
                End If
            End If
        End With
        ' strFile stays empty when the dialog is cancelled or the chosen file is gone, so nothing
        ' is imported.
        If strFile.Trim().Length = 0 Then
            Exit Sub
        End If


        ' Every line, including the first, fills one row. Fields are split on plain commas, so
        ' quoted values containing commas are not supported.
        Using objStreamReader As New System.IO.StreamReader(strFile)
        Dim strLine As String = objStreamReader.ReadLine()
        Dim intCountFund As Integer = 0


        While Not strLine Is Nothing

            Dim arrFields() As String = strLine.Split(New Char() {CType(",", Char)})

            Dim objTabPage As TabPage = tbcAssetClasses.SelectedTab
            Dim objPanel As Panel = DirectCast(objTabPage.Controls(0), Panel)
            ' intCountFund counts the lines already imported, and its row sits at index
            ' intCountFund+1 because the header is at 0. For example, with the 50 default rows
            ' there are 51 controls, so the 51st line (intCountFund = 50) needs index 51 and a row
            ' is appended.
            If objPanel.Controls.Count <= intCountFund + 1 Then
                Dim objNewRow As New uclStandardAdd
                ' AutoScrollPosition.Y is zero or negative, so adding it places the row correctly
                ' relative to the scrolled content.
                objNewRow.Location = New System.Drawing.Point(0, objPanel.Controls.Count * 26 + 10 + objPanel.AutoScrollPosition.Y)
                objPanel.Controls.Add(objNewRow)
            End If
            Dim objUclStandardAdd As uclStandardAdd = DirectCast(objPanel.Controls(intCountFund + 1), uclStandardAdd)

            Dim strExchangeValue As String = arrFields(0)
            ' An exchange that is not found by suffix leaves that row's combo box unchanged.
            Dim objExchange As Exchange = GlobalValues.CurrentEntity.ExchangeCollection.GetBySuffix(strExchangeValue)
            If Not objExchange Is Nothing Then
                objUclStandardAdd.cboExchange.SelectedItem = objExchange
            End If
            objUclStandardAdd.txtCode.Text = arrFields(1)
            ' CDate and CDec throw on malformed values, which ends the import and leaves the
            ' earlier rows filled.
            objUclStandardAdd.dtePurchase.DateValue = CDate(arrFields(2))
            objUclStandardAdd.dtxNumberOfUnits.Text = arrFields(3)
            objUclStandardAdd.ctxCostBase.DecimalValue = CDec(arrFields(4))
            strLine = objStreamReader.ReadLine()
            intCountFund += 1
        End While
        End Using


    End Sub
#End Region


End Class
