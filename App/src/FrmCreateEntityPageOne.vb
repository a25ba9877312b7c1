' Sets up the first page of the new-entity wizard and checks its fields before the wizard moves
' on. On load it fills the currency list and a culture list, which is split into two groups.
' Choosing a culture switches the thread culture, refreshes the format samples, reloads the entity
' types and may preselect a currency. When the user clicks Next, the input is validated, written
' into GlobalValues.CurrentEntity and its business card, and WizardController is told to advance.
' That property must be set before any button is clicked.
Imports System.Text
Imports System.IO
Imports System.Threading
Imports System.Globalization

Partial Public Class FrmCreateEntityPageOne

    ''' <summary>
    ''' Wizard driver that Next, Back and Cancel are forwarded to; it is supplied from outside
    ''' through the WizardController property.
    ''' </summary>
    Private objWizardController As WizardController
    ''' <summary>
    ''' Currency code to currency name map; its keys, sorted, become the start of each
    ''' cmbBaseCurrency item.
    ''' </summary>
    Private hshCurrencyCodes As Hashtable

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub FrmCreateEntityPageOne_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'add context-sensitive help:
        Utilities.CascadeHelp(Me, "CreatingaNewEntity.htm")

        ' Each item reads "key - name", which lets SelectCurrencyCode match by prefix and lets
        ' cmdNext_Click take the first three characters as the code.
        hshCurrencyCodes = Controller.LoadCurrencyCodes()

        Dim arlSortedKeys As New ArrayList(hshCurrencyCodes.Keys)
        arlSortedKeys.Sort()

        With cmbBaseCurrency
            .Items.Clear()
            ' The placeholder at index 0 is what cmdNext_Click tests for an unset currency.
            .Items.Add("-- Select --")
            For Each arlSortedKey As String In arlSortedKeys
                .Items.Add(arlSortedKey & " - " & hshCurrencyCodes(arlSortedKey))
            Next
        End With

        Dim arlCultureNames As New ArrayList
        Dim arlCultures As New ArrayList

        ' The first pass lists, sorted by name, only the cultures for which
        ' Controller.CultureHasDirectory is true.
        For Each objCultureInfo As CultureInfo In CultureInfo.GetCultures(CultureTypes.SpecificCultures)
            arlCultureNames.Add(objCultureInfo.ToString)
        Next

        Dim objUICultureInfo As CultureInfo
        Dim cdiDefaultValue As CultureDisplay
        arlCultureNames.Sort()

        For Each strCultureName As String In arlCultureNames
            objUICultureInfo = CultureInfo.GetCultureInfo(strCultureName)
            If Controller.CultureHasDirectory(objUICultureInfo) Then
                Dim cdiDisplay As New CultureDisplay(objUICultureInfo)
                arlCultures.Add(cdiDisplay)
                ' The current thread culture becomes the default selection in either group, so a
                ' later match in the second pass overrides this one.
                If objUICultureInfo.Equals(System.Threading.Thread.CurrentThread.CurrentCulture) Then
                    cdiDefaultValue = cdiDisplay
                End If
            End If
        Next

        cmbCulture.Items.Add("-- Select --")

        cmbCulture.Items.AddRange(arlCultures.ToArray)

        ' The separator and the placeholder are plain strings, so the CultureDisplay type checks
        ' elsewhere reject them.
        cmbCulture.Items.Add("------------")

        ' The lists are emptied and the name list rebuilt, so the second group holds only the
        ' cultures without a directory.
        arlCultures.Clear()
        arlCultureNames.Clear()

        For Each objCultureInfo As CultureInfo In CultureInfo.GetCultures(CultureTypes.SpecificCultures)
            arlCultureNames.Add(objCultureInfo.ToString)
        Next

        arlCultureNames.Sort()

        For Each strCultureName As String In arlCultureNames
            objUICultureInfo = CultureInfo.GetCultureInfo(strCultureName)
            If Not Controller.CultureHasDirectory(objUICultureInfo) Then
                Dim cdiDisplay As New CultureDisplay(objUICultureInfo)
                arlCultures.Add(cdiDisplay)
                If objUICultureInfo.Equals(System.Threading.Thread.CurrentThread.CurrentCulture) Then
                    cdiDefaultValue = cdiDisplay
                End If
            End If
        Next

        cmbCulture.Items.AddRange(arlCultures.ToArray)
        ' Setting SelectedItem raises cmbCulture_SelectedIndexChanged, which fills cmbType and may
        ' pick a currency during load.
        cmbCulture.SelectedItem = cdiDefaultValue

    End Sub

#Region "Properties"

    Public Property WizardController() As WizardController
        Get
            Return objWizardController
        End Get
        Set(ByVal Value As WizardController)
            objWizardController = Value
        End Set
    End Property

#End Region

#Region "Button Events"

    Private Sub cmdNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNext.Click

        Dim blnEntitiesExist As Boolean
        Dim objEntityRegistry As EntityRegistry = Controller.LoadEntityRegistry()

        ' A missing or empty registry skips the duplicate check. The comparison is case-sensitive
        ' against the trimmed name.
        If objEntityRegistry IsNot Nothing AndAlso objEntityRegistry.Items.Count > 0 Then
            blnEntitiesExist = True
        End If

        If blnEntitiesExist Then
            For Each objEntityDefinition As EntityDefinition In objEntityRegistry.Items
                If objEntityDefinition.Name.Equals(vtxName.Text.Trim) Then
                    MessageBox.Show("An entity with that name already exists. " + _
                    "Please enter a different entity name, or remove that entity and try again.", _
                    "Create New Entity", _
                    MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            Next
        End If

        ' This runs after the duplicate check, so a blank name is tested against the registry
        ' first.
        If vtxName.Text.Trim.Length = 0 Then
            MessageBox.Show("Please enter a name for this entity.", "Name is Empty", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' The comparison is by day only, because both dates are rendered as short strings in the
        ' current thread culture, which the culture combo has already set.
        If dtpDateFormed.Value.ToShortDateString = DateTime.Today.Date.ToShortDateString Then
            If MessageBox.Show("The date formed for this entity is set for today." + vbCrLf + _
                "Please note that no assets or transactions will be able to be posted" + _
                " before this date." + vbCrLf + vbCrLf + _
                "Are you sure you wish to use today's date as the date formed?", _
                "Date Formed", _
                MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then

                Exit Sub

            End If
        End If

        ' Only a real CultureDisplay passes; the placeholder and separator strings fail here.
        If Not TypeOf cmbCulture.SelectedItem Is CultureDisplay Then
            MessageBox.Show("Please select a culture for this entity.", "No Culture selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
            cmbCulture.DroppedDown = True
            Exit Sub
        End If

        ' Index 0 is the placeholder and -1 means nothing is selected; both are rejected.
        If cmbType.SelectedIndex <= 0 Then

            MessageBox.Show("Please select a type for this entity.", "No Type selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
            cmbType.DroppedDown = True
            Exit Sub
        End If

        If cmbBaseCurrency.SelectedIndex = 0 Then

            MessageBox.Show("Please select a base currency to use for this entity.", "Base currency not selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
            cmbBaseCurrency.DroppedDown = True
            Exit Sub
        End If

        ' From here on the page writes into the shared current entity that later wizard pages
        ' read.
        GlobalValues.CurrentEntity.Name = vtxName.Text.Trim
        GlobalValues.CurrentEntity.DateFormed = dtpDateFormed.Value
        GlobalValues.CurrentEntity.VersionNumber = Application.ProductVersion
        GlobalValues.CurrentEntity.CultureInfo = CType(cmbCulture.SelectedItem, CultureDisplay).CultureInfo
        GlobalValues.CurrentEntity.EntityType = CStr(cmbType.SelectedItem)

        ' For example, "AUD - name" yields "AUD".
        Dim strBaseCurrencyCode As String = CStr(cmbBaseCurrency.SelectedItem).Substring(0, 3)

        GlobalValues.CurrentEntity.BaseCurrencyCode = strBaseCurrencyCode

        ' On a first visit the entity has no card yet, so one is created and its ID is stored as
        ' the entity's CardID.
        If GlobalValues.CurrentEntity.BusinessCardCollection.Items.Count = 0 Then

            Dim objCard As BusinessCard = New BusinessCard
            Dim objType As BusinessCardType = BusinessCardType.Individual

            ' Any type text containing "INDIVIDUAL" in any case gives an Individual card; every
            ' other type gives a Company card.
            If Not cmbType.SelectedItem.ToString.ToUpper.Contains("INDIVIDUAL") Then
                objType = BusinessCardType.Business
            End If

            Select Case objType

                Case BusinessCardType.Individual
                    objCard = New Individual

                Case BusinessCardType.Business
                    objCard = New Company

            End Select

            objCard.CardName = vtxName.Text
            ' The ID comes from the object that the collection's Add returns.
            Dim strCardID As String = GlobalValues.CurrentEntity.BusinessCardCollection.Add(objCard).ID
            GlobalValues.CurrentEntity.CardID = strCardID

        Else
            ' On a later visit the existing card is replaced by a fresh object of the chosen type,
            ' so switching between individual and business keeps the same ID.
            Dim objCard As BusinessCard = GlobalValues.CurrentEntity.BusinessCardCollection.GetCardByID(GlobalValues.CurrentEntity.CardID)
            Dim strCardID As String = objCard.ID

            Dim objType As BusinessCardType = BusinessCardType.Individual

            If Not cmbType.SelectedItem.ToString.ToUpper.Contains("INDIVIDUAL") Then
                objType = BusinessCardType.Business
            End If

            Select Case objType
                Case BusinessCardType.Individual
                    objCard = New Individual()
                    ' TrimStart removes any leading characters that occur in the prefix, not the
                    ' prefix as a whole string; for example, ID "C12" with prefix "C" gives IdNo
                    ' "12".
                    objCard.IdNo = strCardID.TrimStart(objCard.Prefix.ToCharArray())
                Case BusinessCardType.Business
                    objCard = New Company()
                    objCard.IdNo = strCardID.TrimStart(objCard.Prefix.ToCharArray())
            End Select


            objCard.CardName = vtxName.Text
            GlobalValues.CurrentEntity.BusinessCardCollection.Update(objCard)

        End If

        ' The controller is called only after every check has passed and all values are stored.
        WizardController.Next(Me)

    End Sub

    Private Sub cmdBack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBack.Click

        WizardController.Back(Me)

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        WizardController.Cancel(Me)

    End Sub

#End Region

    Private Sub cmbCulture_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCulture.SelectedIndexChanged

        If TypeOf cmbCulture.SelectedItem Is CultureDisplay Then

            ' Switching the thread culture affects later formatting on this thread, including the
            ' sample below and the date check in cmdNext_Click.
            Thread.CurrentThread.CurrentCulture = CType(cmbCulture.SelectedItem, CultureDisplay).CultureInfo

            ' A fixed date shows the chosen culture's short date layout, while the currency sample
            ' passes the culture explicitly.
            lblDateSample.Text = New Date(2005, 12, 29).ToShortDateString
            lblCurrencySample.Text = CDec(1000).ToString("C", CType(cmbCulture.SelectedItem, CultureDisplay).CultureInfo)

            cmbType.Items.Clear()
            cmbType.Items.Add("-- Select --")
            cmbType.Items.AddRange(Controller.LoadEntityTypes(CType(cmbCulture.SelectedItem, CultureDisplay).CultureInfo).ToArray)
            ' Resetting to the placeholder discards any type picked under the previous culture,
            ' because the list depends on the culture.
            cmbType.SelectedIndex = 0


        End If

        If TypeOf cmbCulture.SelectedItem Is CultureDisplay Then
            ' The first match in this order wins; Hong Kong is matched on EnglishName, while the
            ' others use ToString.
            If CType(cmbCulture.SelectedItem, CultureDisplay).ToString.Contains("Australia") Then
                SelectCurrencyCode("AUD")
            ElseIf CType(cmbCulture.SelectedItem, CultureDisplay).ToString.Contains("Canada") Then
                SelectCurrencyCode("CAD")
            ElseIf CType(cmbCulture.SelectedItem, CultureDisplay).ToString.Contains("Eire") Then
                SelectCurrencyCode("EUR")
            ElseIf CType(cmbCulture.SelectedItem, CultureDisplay).ToString.Contains("United Kingdom") Then
                SelectCurrencyCode("GBP")
            ElseIf CType(cmbCulture.SelectedItem, CultureDisplay).ToString.Contains("United States") Then
                SelectCurrencyCode("USD")
            ElseIf CType(cmbCulture.SelectedItem, CultureDisplay).ToString.Contains("New Zealand") Then
                SelectCurrencyCode("NZD")
            ElseIf CType(cmbCulture.SelectedItem, CultureDisplay).EnglishName.Contains("Hong Kong") Then
                SelectCurrencyCode("HKD")
            Else
                ' A culture with no listed currency falls back to the placeholder, so the user
                ' must choose one.
                cmbBaseCurrency.SelectedIndex = 0
            End If
        Else
            cmbBaseCurrency.SelectedIndex = 0
        End If

    End Sub

    Private Sub SelectCurrencyCode(ByVal argCode As String)

        ' The reset means an unknown code leaves the placeholder selected; the placeholder itself
        ' never starts with a code.
        cmbBaseCurrency.SelectedIndex = 0

        For Each strItem As String In cmbBaseCurrency.Items
            If strItem.StartsWith(argCode) Then
                cmbBaseCurrency.SelectedItem = strItem
                Exit For
            End If
        Next

    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Every file under the startup folder, searched recursively, is written one full path per
        ' line to a fixed file on drive C.
        Dim objAppDataInfo As New IO.DirectoryInfo(Application.StartupPath)

        Dim objSB As New StringBuilder

        ' objAppDataInfo.GetFiles returns an array of FileInfo
        For Each objFI As IO.FileInfo In objAppDataInfo.GetFiles("*.*", SearchOption.AllDirectories)
            objSB.Append(objFI.FullName + vbCrLf)
        Next

        Dim objWriter As New StreamWriter("c:\TestFile.txt")

        Try
            ' Write to the file using StreamWriter class
            objWriter.Write(objSB.ToString)
            ' Close runs inside Try and Dispose runs in Finally, so the writer is released even if
            ' Write throws.
            objWriter.Close()
        Finally
            If Not objWriter Is Nothing Then
                objWriter.Dispose()
            End If
        End Try

    End Sub

End Class
