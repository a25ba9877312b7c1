Imports System.Security
Imports System.Security.Policy
Imports System.Threading

Public NotInheritable Class Activator

    Private Shared mut As New Mutex(False, "ManageInvestRegistryLockMutex")

    Public Function CheckIfMainRegistryNodesExist() As RegistryExistence
        Dim LRegKey As Microsoft.Win32.RegistryKey
        Dim LExistence As RegistryExistence = RegistryExistence.None
        Try
            mut.WaitOne()
            LRegKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software")
            If LRegKey.OpenSubKey("ManageInvest") IsNot Nothing Then
                LExistence = RegistryExistence.Main
            End If
            If LRegKey.OpenSubKey("Microsoft\MIAdvanced") IsNot Nothing Then
                If LExistence = RegistryExistence.Main Then
                    LExistence = RegistryExistence.Both
                Else
                    LExistence = RegistryExistence.Backup
                End If
            End If
        Catch ex As Exception

        Finally
            LRegKey.Close()
            mut.ReleaseMutex()
        End Try
        Return LExistence
    End Function

    Public Sub TrustManageInvestAssembly()
        Dim currentAssemblyName As System.Reflection.AssemblyName = System.Reflection.Assembly.GetExecutingAssembly.GetName
        Dim currentAssemblyPublicKey As Byte() = currentAssemblyName.GetPublicKey
        ''Obtain the level where the evidence should be modified.
        Dim pl As PolicyLevel = FindMachinePolicy()

        If Not pl Is Nothing Then

            Dim fullTrust As PermissionSet = pl.GetNamedPermissionSet("FullTrust")
            Dim pkBlob As New System.Security.Permissions.StrongNamePublicKeyBlob(currentAssemblyPublicKey)
            Dim snpMatch As StrongNameMembershipCondition = New StrongNameMembershipCondition(pkBlob, Nothing, Nothing)
            Dim fullTrustPS As New PolicyStatement(fullTrust)

            ''Prepare the new code group.
            Dim codeGroup As New UnionCodeGroup(snpMatch, fullTrustPS)
            ''use the code name we have defined already.
            codeGroup.Name = "Public Key Token '"
            Dim pubKeyToken As Byte() = currentAssemblyName.GetPublicKeyToken()
            For Each u As Byte In pubKeyToken
                codeGroup.Name += String.Format("{0:X2}", CInt(u))
            Next
            codeGroup.Name += "'"

            ''Add the code group to the root code group.
            pl.RootCodeGroup.AddChild(codeGroup)
            SecurityManager.SavePolicy()
        End If
    End Sub

    Private Shared Function FindMachinePolicy() As PolicyLevel
        'Acquire an enumerator over all the policy levels.
        Dim levels As System.Collections.IEnumerator = SecurityManager.PolicyHierarchy

        While levels.MoveNext
            'Find the machine policy level.
            Dim level As PolicyLevel = CType(levels.Current, PolicyLevel)
            'Is this the machine policy level?
            If level.Label = "Machine" Then
                Return level
            End If
        End While
        ' Not found.
        Return Nothing
    End Function

    ''' <summary>
    ''' Checks whether a value exists within a given node
    ''' </summary>
    ''' <param name="ArgsStrNodeName">Node to be accessed</param>
    ''' <param name="ArgsStrSubKeyName">Key to be checked</param>
    ''' <returns>True if the value exists, False otherwise</returns>
    ''' <remarks></remarks>
    Public Function CheckIfSubKeyExist(ByVal ArgsStrNodeName As String, ByVal ArgsStrSubKeyName As String) As Boolean
        Dim LRegKey As Microsoft.Win32.RegistryKey
        Dim LBlnExists As Boolean = False
        Try
            mut.WaitOne()
            LRegKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\" & ArgsStrNodeName)
            If LRegKey IsNot Nothing AndAlso LRegKey.GetValue(ArgsStrSubKeyName) IsNot Nothing Then
                LBlnExists = True
            End If
        Catch ex As Exception

        Finally
            If LRegKey IsNot Nothing Then
                LRegKey.Close()
            End If
            mut.ReleaseMutex()
        End Try
        Return LBlnExists
    End Function

    ''' <summary>
    ''' Creates subkey in the Registry
    ''' </summary>
    ''' <param name="ArgsParentKeyName">Parent key name</param>
    ''' <param name="ArgsStringkeyName">Child key name</param>
    ''' <param name="ArgsStringKeyValue">Key value</param>
    ''' <remarks></remarks>
    Public Sub CreateSubKey(ByVal ArgsParentKeyName As String, ByVal ArgsStringkeyName As String, ByVal ArgsStringKeyValue As String)
        Dim LGenRegKey, LChildRegKey As Microsoft.Win32.RegistryKey
        Try
            mut.WaitOne()
            LGenRegKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software", True)
            LChildRegKey = LGenRegKey.CreateSubKey(ArgsParentKeyName)
            LChildRegKey.SetValue(ArgsStringkeyName, ArgsStringKeyValue)
            LChildRegKey.Close()
        Catch ex As Exception

        Finally
            LGenRegKey.Close()
            mut.ReleaseMutex()
        End Try
    End Sub

    ''' <summary>
    ''' Copies the content of a SubKey into a newnode and set the value of the key to the One of argStrKeyValue
    ''' </summary>
    ''' <param name="ArgsParentKeyNodeToCopyFrom">Origin SubKey</param>
    ''' <param name="ArgsParentKeyNodeToCopyTo">Destination Subkey</param>
    ''' <param name="ArgsSubKeyToCopy">Key key within SubKey repository to be copied</param>
    ''' <remarks></remarks>
    Public Sub CopySubKey(ByVal ArgsParentKeyNodeToCopyFrom As String, ByVal ArgsParentKeyNodeToCopyTo As String, ByVal ArgsSubKeyToCopy As String)
        Dim LGenRegKey, LParentKeyNodeToCopyToRegKey, LParentKeyNodeToCopyFromRegKey As Microsoft.Win32.RegistryKey
        Try
            mut.WaitOne()
            LGenRegKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software", True)
            LParentKeyNodeToCopyFromRegKey = LGenRegKey.OpenSubKey(ArgsParentKeyNodeToCopyFrom, False)
            ''CHECKS
            LParentKeyNodeToCopyToRegKey = LGenRegKey.OpenSubKey(ArgsParentKeyNodeToCopyTo, True)
            ''If the remote node does not exist, then
            ''create one
            If LParentKeyNodeToCopyToRegKey Is Nothing Then
                LGenRegKey.CreateSubKey(ArgsParentKeyNodeToCopyTo)
                LParentKeyNodeToCopyToRegKey = LGenRegKey.OpenSubKey(ArgsParentKeyNodeToCopyTo, True)
            End If
            ''Copy the registry keys
            LParentKeyNodeToCopyToRegKey.SetValue(ArgsSubKeyToCopy, LParentKeyNodeToCopyFromRegKey.GetValue(ArgsSubKeyToCopy))
        Catch ex As Exception

        Finally
            LParentKeyNodeToCopyFromRegKey.Close()
            LParentKeyNodeToCopyToRegKey.Close()
            LGenRegKey.Close()
            mut.ReleaseMutex()
        End Try
    End Sub

    ''' <summary>
    ''' Updates a sub key within the Registry
    ''' </summary>
    ''' <param name="ArgsStrNode">Node to be accessed</param>
    ''' <param name="ArgsStrSubKey">Key to be updated</param>
    ''' <param name="ArgsStrSubValue">Value to be assigned to key</param>
    ''' <remarks></remarks>
    Public Sub UpdateSubKey(ByVal ArgsStrNode As String, ByVal ArgsStrSubKey As String, ByVal ArgsStrSubValue As String)
        Dim LRegKey, LRemoteNode As Microsoft.Win32.RegistryKey
        Try
            mut.WaitOne()
            LRegKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software", True)
            LRemoteNode = LRegKey.OpenSubKey(ArgsStrNode, True)
            LRemoteNode.SetValue(ArgsStrSubKey, ArgsStrSubValue)
            LRemoteNode.Close()

        Catch ex As Exception

        Finally
            LRegKey.Close()
            mut.ReleaseMutex()
        End Try
    End Sub

    ''' <summary>
    ''' Purpose: Get a subkey value from a given node
    ''' </summary>
    ''' <param name="ArgsStrNode"></param>
    ''' <param name="ArgsStrSubKey"></param>
    ''' <returns>The value of the subkey within a given node</returns>
    ''' <remarks></remarks>
    Public Function GetSubKeyValue(ByVal ArgsStrNode As String, ByVal ArgsStrSubKey As String) As String
        Dim LRemoteNode, LGenRegKey As Microsoft.Win32.RegistryKey
        Dim LRetStrValue As String = String.Empty
        Try
            mut.WaitOne()
            LGenRegKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software", True)
            LRemoteNode = LGenRegKey.OpenSubKey(ArgsStrNode, False)
            LRetStrValue = LRemoteNode.GetValue(ArgsStrSubKey)
            LRemoteNode.Close()
        Catch ex As Exception
            LRetStrValue = String.Empty
        Finally
            LGenRegKey.Close()
            mut.ReleaseMutex()
        End Try
        Return LRetStrValue
    End Function

    ''' <summary>
    ''' Encrypts a string
    ''' </summary>
    ''' <param name="ArgsStringToEncrypt"></param>
    ''' <remarks></remarks>
    Public Function encryptString(ByVal ArgsStringToEncrypt As String) As String
        Dim objCrypto As Crypto
        Try
            objCrypto = New Crypto

            ' Encrypt plaintext into a Base64-encoded ciphertext string.
            Dim strCipherText As String = objCrypto.EncryptStringToBase64String(ArgsStringToEncrypt, My.Resources.Salt)

            Console.WriteLine(strCipherText)
            Return strCipherText
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Hand)
        Finally
            If Not objCrypto Is Nothing Then
                objCrypto.Dispose()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Decrypts a string
    ''' </summary>
    ''' <param name="ArgsStringToDecrypt"></param>
    ''' <remarks></remarks>
    Public Function DecryptString(ByVal ArgsStringToDecrypt As String) As String
        Dim objCrypto As Crypto
        Try
            objCrypto = New Crypto

            ' Decrypt ciphertext from a Base64-encoded ciphertext string.
            Dim strPlainText As String = objCrypto.DecryptStringFromBase64String(ArgsStringToDecrypt, My.Resources.Salt)

            Console.WriteLine(strPlainText)
            Return strPlainText
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Hand)
        Finally
            If Not objCrypto Is Nothing Then
                objCrypto.Dispose()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Encrypts a file
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub EncryptFile()
        Dim objOFD As OpenFileDialog
        Dim objCrypto As Crypto
        Try
            objOFD = New OpenFileDialog
            Dim FileName As String
            With objOFD
                .Filter = "All Files (*.*)|*.*"
                .Multiselect = False
                .Title = "Select a file to encrypt:"
                If .ShowDialog = DialogResult.OK Then
                    FileName = .FileName
                Else
                    Return
                End If
            End With
            objCrypto = New Crypto()

            objCrypto.EncryptFile(FileName, FileName & ".xxx", My.Resources.Salt)

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Hand)
        Finally
            If Not objOFD Is Nothing Then
                objOFD.Dispose()
            End If
            If Not objCrypto Is Nothing Then
                objCrypto.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Decrypts a file that has been encrypted with EncryptFile
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub DecryptFile()
        Dim objOFD As OpenFileDialog
        Dim objCrypto As Crypto
        Try
            objOFD = New OpenFileDialog
            Dim FileName As String
            With objOFD
                .Filter = "xxx Files (*.xxx)|*.xxx"
                .Multiselect = False
                .Title = "Select a file to decrypt:"
                If .ShowDialog = DialogResult.OK Then
                    FileName = .FileName
                Else
                    Return
                End If
            End With
            objCrypto = New Crypto()

            objCrypto.DecryptFile(FileName, FileName.Substring(0, FileName.Length - 4), My.Resources.Salt)

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Hand)
        Finally
            If Not objOFD Is Nothing Then
                objOFD.Dispose()
            End If
            If Not objCrypto Is Nothing Then
                objCrypto.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Sets the value ot a variable by the environment
    ''' </summary>
    ''' <param name="ArgsStringKey">The name of the environment variable</param>
    ''' <param name="ArgsStringValue">The value that the variable will have</param>
    ''' <remarks>Passing empty string as value, will clear the environment variable</remarks>
    Public Sub SetEnvironmentVariable(ByVal ArgsStringKey As String, ByVal ArgsStringValue As String)
        ''set the environment variable
        System.Environment.SetEnvironmentVariable(ArgsStringKey, ArgsStringValue, EnvironmentVariableTarget.Machine)
    End Sub

End Class
