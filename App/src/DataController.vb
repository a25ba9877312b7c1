Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Globalization


Public Class DataController


    Private Shared blnSavingFinished As Boolean
    Private Shared BlnBackSavingFinished As Boolean
    Private Shared callback As BackUpResultCallback
    Private Shared _BackupFileList As New ArrayList

    Public Shared Property BackupFileList() As ArrayList
        Get
            Return _BackupFileList
        End Get
        Set(ByVal Value As ArrayList)
            _BackupFileList = Value
        End Set
    End Property


    Private Shared m_saveThread As System.Threading.Thread

    Private Shared m_objFileLockMutex As New System.Threading.Mutex(False, "FileLockMutexName")

    Private Shared Backup_objFileLockMutex As New System.Threading.Mutex(False, "BackupFileLockMutex")


    Public Shared Sub SaveCurrentEntity(ByVal argExitAfter As Boolean)

        blnSavingFinished = False

        m_saveThread = New System.Threading.Thread(AddressOf SaveCurrent)
        m_saveThread.Start()

        If argExitAfter Then
            While Not SafeToExit()
                System.Threading.Thread.Sleep(10)
            End While

            Application.Exit()

        End If

    End Sub

    Private Shared Sub SaveCurrent()

        Dim l_timeout As Integer = 1000
        Dim l_lockObtained As Boolean = False

        Dim l_fileStream As FileStream = Nothing


        Try

            ' Obtain ownership of the mutex object.
            l_lockObtained = m_objFileLockMutex.WaitOne(l_timeout, False)

            If l_lockObtained = True Then

                Dim m_Entity As Entity
                m_Entity = GlobalValues.CurrentEntity

                l_fileStream = New FileStream(GlobalValues.EntitySourceFolder & "\" & GlobalValues.EntityFileName, FileMode.Create, FileAccess.ReadWrite)
                Dim l_binaryFormatter As New BinaryFormatter()

                l_binaryFormatter.Serialize(l_fileStream, m_Entity)
                l_fileStream.Close()

                blnSavingFinished = True

            End If

        Catch ex As Exception
            Console.WriteLine(ex.ToString & " " & ex.StackTrace())
            MessageBox.Show("The entity could not be saved to " & GlobalValues.EntitySourceFolder & "\" & GlobalValues.EntityFileName & ":" & vbNewLine & vbNewLine & ex.Message, "Save Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

        Finally
            ' Release ownership of the mutex object.
            If l_lockObtained = True Then m_objFileLockMutex.ReleaseMutex()

        End Try

    End Sub

    ''' <summary>
    ''' True once the last save has finished; a save thread that ended without finishing throws.
    ''' </summary>
    Public Shared Function SafeToExit() As Boolean
        If Not blnSavingFinished AndAlso Not m_saveThread.IsAlive Then Throw New IOException("The entity could not be saved to " & GlobalValues.EntitySourceFolder & "\" & GlobalValues.EntityFileName & ".")
        Return blnSavingFinished

    End Function

    Public Shared Sub SaveCurrentEntityAs(ByVal argFolder As String, ByVal argFileName As String)
        Dim l_entity As Entity
        l_entity = GlobalValues.CurrentEntity

        Dim l_fileStream As New FileStream(argFolder & "\" & argFileName, FileMode.Create, FileAccess.ReadWrite)
        Dim l_binaryFormatter As New BinaryFormatter()

        l_binaryFormatter.Serialize(l_fileStream, l_entity)
        l_fileStream.Close()

        GlobalValues.EntitySourceFolder = argFolder
        GlobalValues.EntityFileName = argFileName

    End Sub

    Public Shared Sub SaveBackup()

        Dim l_timeout As Integer = 1500
        Dim l_lockObtained As Boolean = False


        Try

            l_lockObtained = Backup_objFileLockMutex.WaitOne(l_timeout, False)

            If l_lockObtained = True Then

                Dim l_backupFileList As ArrayList = DataController.BackupFileList

                Dim m_frmProgress As New FrmSimpleProgress()
                m_frmProgress.Show()

                Dim l_ProgressIncrement As Decimal = 100 / (1 + l_backupFileList.Count)

                m_frmProgress.MajorTaskText = "Creating backup at " & GlobalValues.CurrentEntity.BackupFolder
                m_frmProgress.MinorTaskText = "Creating backup Entity File (*.minv) at " & GlobalValues.CurrentEntity.BackupFolder
                m_frmProgress.Refresh()

                ' First check the existence of the backup folder; create it if necessary.
                If Not System.IO.Directory.Exists(GlobalValues.CurrentEntity.BackupFolder) Then _
                System.IO.Directory.CreateDirectory(GlobalValues.CurrentEntity.BackupFolder)


                ' Next, save a copy of the current *.Minv file

                Dim m_Entity As Entity
                m_Entity = GlobalValues.CurrentEntity

                Dim l_timeStampForFileName As String = "DD" & Date.Now.ToString("dd") & "MM" & Date.Now.ToString("MM") & "YYYY" & Date.Now.ToString("yyyy")

                Dim l_fileStream As New FileStream(GlobalValues.CurrentEntity.BackupFolder & "\" & GlobalValues.EntityFileName.Split(".".ToCharArray())(0) & l_timeStampForFileName & ".minv", FileMode.Create, FileAccess.ReadWrite)

                Dim l_binaryFormatter As New BinaryFormatter()

                l_binaryFormatter.Serialize(l_fileStream, m_Entity)
                l_fileStream.Close()

                m_frmProgress.Refresh()
                m_frmProgress.MinorTaskText = "Copied backup Entity File (*.minv) at " & GlobalValues.CurrentEntity.BackupFolder
                m_frmProgress.Refresh()

                If l_backupFileList.Count > 0 Then

                    ' Check the existance of the 'Attachments' folder, create it if necessary.

                    Dim l_attachmentsFolder As String = GlobalValues.CurrentEntity.BackupFolder & "\Attachments"

                    If Not System.IO.Directory.Exists(l_attachmentsFolder) Then _
                    System.IO.Directory.CreateDirectory(l_attachmentsFolder)

                    ' Iterate through the list, copying and overwriting files as we go.
                    Dim l_SourceFileFullName, l_FileNameOnly As String

                    For Each l_SourceFileFullName In l_backupFileList

                        l_FileNameOnly = l_SourceFileFullName.Substring(l_SourceFileFullName.LastIndexOf("\") + 1)
                        m_frmProgress.MinorTaskText = "Copying " & l_FileNameOnly & " ..."
                        m_frmProgress.Refresh()

                        System.IO.File.Copy(l_SourceFileFullName, l_attachmentsFolder & "\" & l_FileNameOnly, True)

                        If Not m_frmProgress.ProgressBarValue = m_frmProgress._ProgressBar.Maximum Then m_frmProgress.ProgressBarValue += CInt(l_ProgressIncrement)

                        m_frmProgress.Refresh()
                        Application.DoEvents()

                    Next

                End If

                BlnBackSavingFinished = True

                m_frmProgress.Close()

                If Not callback Is Nothing Then
                    callback.Invoke(True)

                End If

            End If

        Catch ex As Exception
            Console.WriteLine(ex.ToString & " " & ex.StackTrace())

            If Not callback Is Nothing Then callback.Invoke(False)

        Finally

            If l_lockObtained = True Then Backup_objFileLockMutex.ReleaseMutex()

        End Try

    End Sub

    Public Class SaveCompleted : Inherits Exception

    End Class

    ''' <summary>
    ''' Lets an entity file create only what an entity holds: the program's own types (not its data
    ''' sets, which read their tables with a formatter of their own) and the framework's primitives,
    ''' strings, dates, collections, cultures and colours.
    ''' </summary>
    Private Class EntityFileBinder : Inherits System.Runtime.Serialization.SerializationBinder

        Public Overrides Function BindToType(ByVal assemblyName As String, ByVal typeName As String) As Type
            Dim l_type As Type = Type.GetType(typeName & ", " & assemblyName, True)
            If Not IsEntityType(l_type) Then Throw New System.Runtime.Serialization.SerializationException("An entity file cannot hold the type " & l_type.FullName & ".")
            Return l_type
        End Function

        Private Shared Function IsEntityType(ByVal argType As Type) As Boolean
            If argType.IsArray Then Return IsEntityType(argType.GetElementType())
            If argType.IsGenericType AndAlso Not argType.IsGenericTypeDefinition Then Return IsEntityType(argType.GetGenericTypeDefinition()) AndAlso Array.TrueForAll(argType.GetGenericArguments(), AddressOf IsEntityType)
            If argType.Assembly Is GetType(Entity).Assembly Then Return Not GetType(System.Runtime.Serialization.ISerializable).IsAssignableFrom(argType)
            If argType.IsPrimitive OrElse argType.IsEnum Then Return True
            If argType.Assembly Is GetType(Object).Assembly AndAlso Array.IndexOf(New String() {"System.Collections", "System.Collections.Generic", "System.Globalization"}, argType.Namespace) >= 0 Then Return True
            Return Array.IndexOf(New Type() {GetType(Object), GetType(String), GetType(Decimal), GetType(Date), GetType(TimeSpan), GetType(Nullable(Of )), GetType(System.Drawing.Color)}, argType) >= 0
        End Function

    End Class


    Public Shared Function CreateBackup(ByVal ArgsFilePathsList As ArrayList, ByVal argsBackUpResultCallback As BackUpResultCallback) As Boolean


        BackupFileList = ArgsFilePathsList
        callback = argsBackUpResultCallback

        Dim l_thread As New System.Threading.Thread(AddressOf SaveBackup)
        l_thread.Start()

    End Function

    Public Shared Sub SaveEntityRegistry()

        ' Serialise the EntityRegistry object to disk

        Dim m_EntityRegistry As EntityRegistry
        m_EntityRegistry = GlobalValues.EntityRegistry

        Dim l_fileStream As New FileStream(GlobalValues.EntityRegistryFileName, FileMode.Create, FileAccess.ReadWrite)
        Dim l_binaryFormatter As New BinaryFormatter()

        l_binaryFormatter.Serialize(l_fileStream, m_EntityRegistry)
        l_fileStream.Close()

    End Sub
    Public Shared Function LoadEntityRegistry() As EntityRegistry

        Try

            ' Deserialize the EntityRegistry object from the file 
            ' and set the reference to point to it.

            Dim l_FileStream As New FileStream(GlobalValues.EntityRegistryFileName, FileMode.Open)
            Dim l_binaryFormatter As New BinaryFormatter()

            Dim l_EntityRegistry As EntityRegistry
            l_EntityRegistry = CType(l_binaryFormatter.Deserialize(l_FileStream), EntityRegistry)
            l_FileStream.Close()

            Return l_EntityRegistry

        Catch ex As Exception
            Return Nothing

        End Try

    End Function

    ''' <remarks> Sets the Global Variable FileName
    '''           Sets the Global Variable FileFolder
    ''' </remarks>
    Public Shared Function LoadEntity(ByVal argDefinition As EntityDefinition, Optional ByVal ArgSetFileName As Boolean = True) As Entity

        Dim m_lockObtained As Boolean = False

        Try

            Dim m_timeout As Integer = 15000
            m_lockObtained = m_objFileLockMutex.WaitOne(m_timeout, False)

            If m_lockObtained = True Then

                Dim l_fileStream As New FileStream(argDefinition.FullPath, FileMode.Open)
                Dim l_binaryFormatter As New BinaryFormatter()
                l_binaryFormatter.Binder = New EntityFileBinder()

                Dim m_Entity As Entity
                m_Entity = CType(l_binaryFormatter.Deserialize(l_fileStream), Entity)
                l_fileStream.Close()

                If ArgSetFileName Then
                    GlobalValues.EntityFileName = argDefinition.FileNameOnlyWithExtension
                    GlobalValues.EntitySourceFolder = argDefinition.PathOnly
                End If

                Application.CurrentCulture = m_Entity.CultureInfo
                System.Threading.Thread.CurrentThread.CurrentCulture = m_Entity.CultureInfo

                If IsNothing(m_Entity.ShowToolTips) Then m_Entity.ShowToolTips = True

                LoadEntity = m_Entity

            End If

        Catch ex As Exception
            Dim err As Exception = ex

            If TypeOf err Is System.Runtime.Serialization.SerializationException Then
                Dim se As System.Runtime.Serialization.SerializationException = err

                If Not (se.Data Is Nothing) Then
                    Console.WriteLine("  Extra details:")
                    Dim de As DictionaryEntry
                    For Each de In se.Data
                        Console.WriteLine("    The key is '{0}' and the value is: {1}", de.Key, de.Value)
                    Next
                End If

                If Not (err.InnerException Is Nothing) Then
                    Console.WriteLine(err.InnerException.ToString())
                End If

                Console.WriteLine(err.Message)

            End If
            MessageBox.Show(err.ToString())
            LoadEntity = Nothing


        Finally
            If m_lockObtained = True Then m_objFileLockMutex.ReleaseMutex()

        End Try

    End Function

    Public Shared Function LoadEntityFromFile(ByVal ArgFullFileName As String) As Entity

        Try

            Dim l_binaryFormatter As New BinaryFormatter()
            l_binaryFormatter.Binder = New EntityFileBinder()
            Dim l_fileStream As New FileStream(ArgFullFileName, FileMode.Open)

            Dim m_Entity As Entity
            m_Entity = CType(l_binaryFormatter.Deserialize(l_fileStream), Entity)
            l_fileStream.Close()

            Return m_Entity

        Catch ex As Exception
            Dim se As System.Runtime.Serialization.SerializationException
            If TypeOf ex Is System.Runtime.Serialization.SerializationException Then
                se = ex
                If Not (se.Data Is Nothing) Then
                    Console.WriteLine("  Extra details:")
                    Dim de As DictionaryEntry
                    For Each de In se.Data
                        Console.WriteLine("    The key is '{0}' and the value is: {1}", de.Key, de.Value)
                    Next
                End If
                If Not (ex.InnerException Is Nothing) Then
                    Console.WriteLine(ex.InnerException.ToString())
                End If
                Console.WriteLine(ex.Message)

            End If
            MessageBox.Show(ex.ToString())
            Return Nothing

        End Try

    End Function

    Public Shared Function LoadEntityTypes(ByVal argCulture As CultureInfo) As ArrayList
        Dim l_dirToUse As String

        If Controller.CultureHasDirectory(argCulture) Then
            l_dirToUse = ManageInvestRegistry.FilesPath & "\" & argCulture.ToString()
        Else
            l_dirToUse = ManageInvestRegistry.FilesPath & "\" & "default"
        End If

        ' get collection of types as directory names from ..\files\EntityTypeFolder
        Dim l_entityTypeDirectories As New ArrayList
        If Directory.Exists(l_dirToUse) Then
            l_entityTypeDirectories = New ArrayList(Directory.GetDirectories(l_dirToUse))
        End If

        ' create new Arraylist to hold filtered list of file names 
        Dim l_items As New ArrayList
        For Each item As String In l_entityTypeDirectories
            Dim index As Integer = item.LastIndexOfAny("\/".ToCharArray)
            If index > -1 Then
                Dim l_item As String = item.Substring(index + 1)
                l_items.Add(l_item)
            End If
        Next

        Return l_items
    End Function
    Public Shared Function LoadAllUSStates(ByVal argCulture As CultureInfo) As ArrayList
        Dim l_dirToUse As String = ManageInvestRegistry.FilesPath & "\" & argCulture.ToString() & "\" & GlobalValues.CurrentEntity.EntityType


        ' get collection of types as directory names from ..\files\EntityTypeFolder
        Dim l_entityTypeDirectories As New ArrayList
        If Directory.Exists(l_dirToUse) Then
            l_entityTypeDirectories = New ArrayList(Directory.GetDirectories(l_dirToUse))
        End If

        ' create new Arraylist to hold filtered list of file names 
        Dim l_items As New ArrayList
        For Each item As String In l_entityTypeDirectories
            Dim index As Integer = item.LastIndexOfAny("\/".ToCharArray)
            If index > -1 Then
                Dim l_item As String = item.Substring(index + 1)
                l_items.Add(l_item)
            End If
        Next

        Return l_items
    End Function


    Public Shared Function CultureHasDirectory(ByVal argCulture As CultureInfo) As Boolean
        Return Directory.Exists(ManageInvestRegistry.FilesPath & "\" & argCulture.ToString())
    End Function


    Public Shared Function LastSaveTime() As DateTime
        Return IO.File.GetLastWriteTime(GlobalValues.EntitySourceFolder & "\" & GlobalValues.EntityFileName)
    End Function

    Public Shared Sub ScheduledTransactions()

        Dim l_message As String ' The message to be presented to the user on screen
        Dim l_message2 As String ' A message to be written to the audit log
        Dim l_process, l_addToSelectedToProcess As Boolean
        l_process = False
        l_addToSelectedToProcess = False
        Dim l_count As Integer = 0 ' The counter that holds the position of the item in the collection as we iterate through the collection
        Dim l_type As Template
        Dim l_value As DateTime
        ' create an arraylist to hold a collection of Template items for which there is a *P*ending Scheduled date to be *P*rocessed *T*o *T*ransactions
        Dim l_PTT As New ArrayList
        Dim l_PTD As New ArrayList
        For Each l_type In GlobalValues.CurrentEntity.TemplateCollection.Items
            If l_type.IsScheduled = True Then
                For Each l_value In l_type.DatesToProcess
                    If l_value < Date.Today.Date AndAlso Date.Today.Date <= l_type.ScheduleEnd Then
                        l_PTT.Add(l_type)
                        l_PTD.Add(l_value)
                    End If
                Next

            End If

        Next

        If l_PTT.Count > 0 Then

            Dim index As Integer = 0

            For Each l_type In l_PTT
                l_message = l_message & " - " & l_type.Name & " " & CDate(l_PTD(index)).ToString("d", GlobalValues.CurrentEntity.CultureInfo) & vbNewLine
                index += 1
            Next

            Dim l_result As Boolean = True
            ' we have one or more transactions to process.
            Do
                l_result = True
                l_message2 = "The following scheduled transactions are due to be processed:" & vbNewLine

                l_message2 &= vbNewLine & l_message & vbNewLine

                l_message2 &= vbNewLine & "Would you like to process these transactions now?" & vbNewLine
                l_message2 &= vbNewLine & "Click [Yes] to process them now." & vbNewLine
                l_message2 &= vbNewLine & "Click [No] if you do not wish to process these transactions now, but wish to be reminded again in the future." & vbNewLine
                l_message2 &= vbNewLine & "Click [Cancel] if you do not wish to process these transactions and do not wish to be reminded again." & vbNewLine

                Select Case MessageBox.Show(l_message2, "Scheduled Transactions", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

                    Case DialogResult.Yes

                        For Each l_template As Template In GlobalValues.CurrentEntity.TemplateCollection.Items
                            If l_template.IsScheduled = True AndAlso l_template.DatesToProcess.Count > 0 Then
                                Dim l_currentProcessedDate As DateTime
                                l_currentProcessedDate = CDate(l_template.DatesToProcess(0))
                                Do
                                    If l_currentProcessedDate < Date.Today.Date AndAlso Date.Today.Date <= l_template.ScheduleEnd Then

                                        ' use each date item in turn to create a new Transaction, then copy the lines from the Template item.


                                        ' create a new transaction
                                        Dim l_newTransaction As New Transaction
                                        l_newTransaction.DateCreated = Date.Today.Date
                                        l_newTransaction.DateMarked = l_currentProcessedDate
                                        l_newTransaction.ReferenceNumber = l_template.ReferenceNumber
                                        Dim l_newLineItem As LineItem
                                        For Each l_lineItem As LineItem In l_template.LineItems.Items
                                            l_newLineItem = New LineItem(l_lineItem.AccountNumber, l_lineItem.Amount, l_lineItem.LineItemType, l_lineItem.AssetIDList, l_lineItem.InvestorID, l_lineItem.TaxID, l_lineItem.AutoGeneratedTax, l_lineItem.AutoGeneratedBankLine)
                                            l_newTransaction.LineItems.Add(l_newLineItem)
                                        Next
                                        l_newTransaction.Memo = l_template.Memo
                                        l_newTransaction.Type = l_template.Type
                                        l_newTransaction.PaymentReceiptJournalType = l_template.PaymentReceiptJournalType
                                        l_newTransaction.BankAccountID = l_template.BankAccountID
                                        l_newTransaction.BusinessCardID = l_template.BusinessCardID
                                        l_newTransaction.TemplateName = l_template.Name
                                        l_newTransaction.IsYearEndTransaction = False
                                        l_newTransaction.Reversed = False
                                        l_newTransaction.IsProductOfReversal = False
                                        l_newTransaction.Process()

                                        ' delete the record from the template object
                                        l_template.LastProcessedDate = l_currentProcessedDate
                                        l_template.DatesToProcess.Remove(l_currentProcessedDate)
                                    End If

                                    If l_template.DatesToProcess.Count = 0 Then Exit Do
                                    l_currentProcessedDate = CDate(l_template.DatesToProcess(0))

                                Loop While l_currentProcessedDate < Date.Today.Date AndAlso Date.Today.Date <= l_template.ScheduleEnd
                            End If

                        Next


                    Case DialogResult.No

                    Case DialogResult.Cancel
                        If MessageBox.Show("Cancelling will permanently remove scheduling of those transactions for those dates." & vbNewLine & vbNewLine & "Are you sure you wish to cancel?", "Warning", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.Yes Then
                            For Each l_template As Template In GlobalValues.CurrentEntity.TemplateCollection.Items
                                If l_template.IsScheduled = True AndAlso l_template.DatesToProcess.Count > 0 Then
                                    Dim l_pendingDate_d As DateTime
                                    l_pendingDate_d = CDate(l_template.DatesToProcess(0))
                                    Do
                                        ' delete the record from the template object
                                        If l_pendingDate_d < Date.Today.Date AndAlso Date.Today.Date <= l_template.ScheduleEnd Then l_template.DatesToProcess.Remove(l_pendingDate_d)
                                        If l_template.DatesToProcess.Count = 0 Then Exit Do
                                        l_pendingDate_d = CDate(l_template.DatesToProcess(0))
                                    Loop While l_pendingDate_d < Date.Today.Date AndAlso Date.Today.Date <= l_template.ScheduleEnd
                                End If
                            Next
                        Else
                            l_result = False
                        End If
                End Select

            Loop Until l_result

        End If

    End Sub
    Public Shared Sub Reminders()

        Dim l_message As String ' The message to be presented to the user on screen
        ' create an arraylist to hold a collection of reminder items
        Dim l_reminders As New ArrayList
        Dim l_asset As Asset
        For Each l_asset In GlobalValues.CurrentEntity.AssetCollection.Items
            If TypeOf l_asset Is PhysicalAsset Then
                Dim l_PhysicalAsset As PhysicalAsset = CType(l_asset, PhysicalAsset)
                If Not l_PhysicalAsset.ReminderRecord Is Nothing AndAlso l_PhysicalAsset.ReminderRecord.ReminderDate <= Today.Date Then l_reminders.Add(l_PhysicalAsset)
            End If

        Next

        If l_reminders.Count > 0 Then

            l_message = "This is a reminder that the following physical assets have a renewal on a policy for the date specified:" & vbNewLine & vbNewLine
            For Each l_PhysicalAsset As PhysicalAsset In l_reminders
                l_message = l_message & "- " & l_PhysicalAsset.ShortName & " on " & l_PhysicalAsset.ReminderRecord.ReminderDate & vbNewLine
            Next

            l_message = l_message & vbNewLine & vbNewLine & "Would you like to remove these reminders from appearing next time you start Manage Invest?"

            If MessageBox.Show(l_message, "Policy Renewal Reminders", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                For Each l_PhysicalAsset As PhysicalAsset In l_reminders
                    Dim l_objPhysical As PhysicalAsset = CType(GlobalValues.CurrentEntity.AssetCollection.GetObjectById(l_PhysicalAsset.ID), PhysicalAsset)
                    l_objPhysical.ReminderRecord = Nothing
                Next

            End If
        End If
    End Sub

End Class
