Imports System.Globalization

''' <summary>
''' Startup checks: sets the data-files folder, keeps the ManageInvest and Microsoft\MIAdvanced
''' registry nodes holding the same trial and licence values, and decides under the demo limits
''' whether the program may start. Refusals are reported through the three events below.
''' </summary>
Public Class StartUp
    Private _frmProgressObj As FrmSimpleProgress
    Private _StrLocationToCopyFrom As String
    Private _StrLocationToCopyTo As String
    ''' <summary>
    ''' Each of these events is raised just before the method returns False. The handler decides how
    ''' the user is told why startup stopped.
    ''' </summary>
    Public Event RegistryKeyNotFoundError(ByVal ArgsRegistryKeyString As String)
    Public Event MaxNoOfUsesError(ByVal ArgsIntNoOfUse As Integer)
    Public Event ExpirationDateError(ByVal ArgsDateExpiration As DateTime)
    Public Property LocationToCopyFrom() As String
        Get
            Return _StrLocationToCopyFrom
        End Get
        Set(ByVal Value As String)
            _StrLocationToCopyFrom = Value
        End Set
    End Property
    Public Property LocationToCopyTo() As String
        Get
            Return _StrLocationToCopyTo
        End Get
        Set(ByVal Value As String)
            _StrLocationToCopyTo = Value
        End Set
    End Property
    ''' <summary>
    ''' Makes the two registry nodes hold the same seven values, counts this start, stamps today as
    ''' the last use date and loads all values into ManageInvestRegistry. Returns True only when all
    ''' of that succeeds. It returns False after raising RegistryKeyNotFoundError, and also after
    ''' any exception, since the Catch shows the error and falls off the end of the function with
    ''' the Boolean default.
    ''' </summary>
    Public Function SetUpKeysAndVariables(ByRef FrmMainOBj As FrmMain) As Boolean
        Dim IntegerReturned As Integer
        Dim ReturnedString As String
        Dim BooleanToReturn As Boolean = False

        Console.WriteLine(ManageInvestLimit.Location_To_Copy_From)

        Dim ManageInvestFilesPathExists As Boolean = IO.Directory.Exists(ManageInvestLimit.Location_To_Copy_From)
        ' FilesPath: the machine's ManageInvestFilesPath variable where it is set, else the shipped folder checked above.
        ManageInvestRegistry.FilesPath = Environment.GetEnvironmentVariable("ManageInvestFilesPath", EnvironmentVariableTarget.Machine)
        If String.IsNullOrEmpty(ManageInvestRegistry.FilesPath) Then ManageInvestRegistry.FilesPath = ManageInvestLimit.Location_To_Copy_From.TrimEnd("\"c)

        Dim BinFolder As String
        Dim AppFolder As String

        ' With a trailing backslash on the input, GetParent drops only the empty last segment, so
        ' AppFolder is the working directory itself and BinFolder is its parent. Example: a
        ' working directory of C:\Prog\bin gives AppFolder C:\Prog\bin, BinFolder C:\Prog and a
        ' files folder of C:\Prog\files. The result follows the working directory, not the
        ' executable's folder.
        AppFolder = IO.Directory.GetParent(FileUtility.AppendTerminalBackslash(Environment.CurrentDirectory)).FullName
        BinFolder = IO.Directory.GetParent(AppFolder).FullName

        ManageInvestLimit.Location_To_Copy_From = CStr(FileUtility.AppendTerminalBackslash(BinFolder) & "files")
        Console.WriteLine(ManageInvestLimit.Location_To_Copy_From)

        Try
            Dim ObjActivator As New Activator
            Dim RegistryExistenceEnumReturned As RegistryExistence = ObjActivator.CheckIfMainRegistryNodesExist
            Console.WriteLine(RegistryExistenceEnumReturned.ToString)
            Select Case RegistryExistenceEnumReturned
                Case RegistryExistence.Backup
                    ' This branch only fills missing values in ManageInvest from
                    ' Microsoft\MIAdvanced. A value missing from both raises
                    ' RegistryKeyNotFoundError and returns False before the use count or dates are
                    ' touched.
                    If ObjActivator.CheckIfSubKeyExist("ManageInvest", "Activation_Date") = False Then
                        If ObjActivator.CheckIfSubKeyExist("Microsoft\MIAdvanced", "Activation_Date") = True Then
                            ObjActivator.CopySubKey("Microsoft\MIAdvanced", "ManageInvest", "Activation_Date")
                        Else
                            'there's an inconsistency in the registry. one entry for one subkey is
                            'deleted in one of the node and not the other
                            RaiseEvent RegistryKeyNotFoundError("Microsoft\MIAdvanced\Activation_Date")
                            Return BooleanToReturn
                        End If
                    End If
                    If ObjActivator.CheckIfSubKeyExist("ManageInvest", "Last_Use_Date") = False Then
                        If ObjActivator.CheckIfSubKeyExist("Microsoft\MIAdvanced", "Last_Use_Date") = True Then
                            ObjActivator.CopySubKey("Microsoft\MIAdvanced", "ManageInvest", "Last_Use_Date")
                        Else
                            'there's an inconsistency in the registry. one entry for one subkey is
                            'deleted in one of the node and not the other
                            RaiseEvent RegistryKeyNotFoundError("Microsoft\MIAdvanced\Last_Use_Date")
                            Return BooleanToReturn
                        End If
                    End If
                    If ObjActivator.CheckIfSubKeyExist("ManageInvest", "Activation_Level") = False Then
                        If ObjActivator.CheckIfSubKeyExist("Microsoft\MIAdvanced", "Activation_Level") = True Then
                            ObjActivator.CopySubKey("Microsoft\MIAdvanced", "ManageInvest", "Activation_Level")
                        Else
                            'there's an inconsistency in the registry. one entry for one subkey is
                            'deleted in one of the node and not the other
                            RaiseEvent RegistryKeyNotFoundError("Microsoft\MIAdvanced\Activation_Level")
                            Return BooleanToReturn
                        End If
                    End If
                    If ObjActivator.CheckIfSubKeyExist("ManageInvest", "User_ID") = False Then
                        If ObjActivator.CheckIfSubKeyExist("Microsoft\MIAdvanced", "User_ID") = True Then
                            ObjActivator.CopySubKey("Microsoft\MIAdvanced", "ManageInvest", "User_ID")
                        Else
                            'there's an inconsistency in the registry. one entry for one subkey is
                            'deleted in one of the node and not the other
                            RaiseEvent RegistryKeyNotFoundError("Microsoft\MIAdvanced\User_ID")
                            Return BooleanToReturn
                        End If
                    End If
                    If ObjActivator.CheckIfSubKeyExist("ManageInvest", "Expiry_Date") = False Then
                        If ObjActivator.CheckIfSubKeyExist("Microsoft\MIAdvanced", "Expiry_Date") = True Then
                            ObjActivator.CopySubKey("Microsoft\MIAdvanced", "ManageInvest", "Expiry_Date")
                        Else
                            'there's an inconsistency in the registry. one entry for one subkey is
                            'deleted in one of the node and not the other
                            RaiseEvent RegistryKeyNotFoundError("Microsoft\MIAdvanced\Expiry_Date")
                            Return BooleanToReturn
                        End If
                    End If
                    If ObjActivator.CheckIfSubKeyExist("ManageInvest", "No_Of_Uses") = False Then
                        If ObjActivator.CheckIfSubKeyExist("Microsoft\MIAdvanced", "No_Of_Uses") = True Then
                            ObjActivator.CopySubKey("Microsoft\MIAdvanced", "ManageInvest", "No_Of_Uses")
                        Else
                            'there's an inconsistency in the registry. one entry for one subkey is
                            'deleted in one of the node and not the other
                            RaiseEvent RegistryKeyNotFoundError("Microsoft\MIAdvanced\No_Of_Uses")
                            Return BooleanToReturn
                        End If
                    End If
                    If ObjActivator.CheckIfSubKeyExist("ManageInvest", "First_Use_Date") = False Then
                        If ObjActivator.CheckIfSubKeyExist("Microsoft\MIAdvanced", "First_Use_Date") = True Then
                            ObjActivator.CopySubKey("Microsoft\MIAdvanced", "ManageInvest", "First_Use_Date")
                        Else
                            'there's an inconsistency in the registry. one entry for one subkey is
                            'deleted in one of the node and not the other
                            RaiseEvent RegistryKeyNotFoundError("Microsoft\MIAdvanced\First_Use_Date")
                            Return BooleanToReturn
                        End If
                    End If
                Case RegistryExistence.Both
                    Console.WriteLine("inside both")
                    ' First pass: fill gaps in ManageInvest from Microsoft\MIAdvanced without
                    ' raising anything. The second pass below fills the other direction and does
                    ' the error checking.
                    If ObjActivator.CheckIfSubKeyExist("ManageInvest", "Activation_Date") = False Then
                        If ObjActivator.CheckIfSubKeyExist("Microsoft\MIAdvanced", "Activation_Date") = True Then
                            ObjActivator.CopySubKey("Microsoft\MIAdvanced", "ManageInvest", "Activation_Date")
                        End If
                    End If
                    If ObjActivator.CheckIfSubKeyExist("ManageInvest", "Last_Use_Date") = False Then
                        If ObjActivator.CheckIfSubKeyExist("Microsoft\MIAdvanced", "Last_Use_Date") = True Then
                            ObjActivator.CopySubKey("Microsoft\MIAdvanced", "ManageInvest", "Last_Use_Date")
                        End If
                    End If
                    If ObjActivator.CheckIfSubKeyExist("ManageInvest", "Activation_Level") = False Then
                        If ObjActivator.CheckIfSubKeyExist("Microsoft\MIAdvanced", "Activation_Level") = True Then
                            ObjActivator.CopySubKey("Microsoft\MIAdvanced", "ManageInvest", "Activation_Level")
                        End If
                    End If
                    If ObjActivator.CheckIfSubKeyExist("ManageInvest", "User_ID") = False Then
                        If ObjActivator.CheckIfSubKeyExist("Microsoft\MIAdvanced", "User_ID") = True Then
                            ObjActivator.CopySubKey("Microsoft\MIAdvanced", "ManageInvest", "User_ID")
                        End If
                    End If
                    If ObjActivator.CheckIfSubKeyExist("ManageInvest", "Expiry_Date") = False Then
                        If ObjActivator.CheckIfSubKeyExist("Microsoft\MIAdvanced", "Expiry_Date") = True Then
                            ObjActivator.CopySubKey("Microsoft\MIAdvanced", "ManageInvest", "Expiry_Date")
                        End If
                    End If
                    If ObjActivator.CheckIfSubKeyExist("ManageInvest", "No_Of_Uses") = False Then
                        If ObjActivator.CheckIfSubKeyExist("Microsoft\MIAdvanced", "No_Of_Uses") = True Then
                            ObjActivator.CopySubKey("Microsoft\MIAdvanced", "ManageInvest", "No_Of_Uses")
                        End If
                    End If
                    If ObjActivator.CheckIfSubKeyExist("ManageInvest", "First_Use_Date") = False Then
                        If ObjActivator.CheckIfSubKeyExist("Microsoft\MIAdvanced", "First_Use_Date") = True Then
                            ObjActivator.CopySubKey("Microsoft\MIAdvanced", "ManageInvest", "First_Use_Date")
                        End If
                    End If

                    ' By this point the first pass has copied every value Microsoft\MIAdvanced had
                    ' into ManageInvest. So this error fires only when a value is missing from
                    ' both nodes; a value missing from just one is repaired silently.
                    If ObjActivator.CheckIfSubKeyExist("Microsoft\MIAdvanced", "Activation_Date") = False Then
                        If ObjActivator.CheckIfSubKeyExist("ManageInvest", "Activation_Date") = True Then
                            ObjActivator.CopySubKey("ManageInvest", "Microsoft\MIAdvanced", "Activation_Date")
                        Else
                            'there's an inconsistency in the registry. one entry for one subkey is
                            'deleted in one of the node and not the other
                            RaiseEvent RegistryKeyNotFoundError("ManageInvest\Activation_Date")
                            Return BooleanToReturn
                        End If
                    End If
                    If ObjActivator.CheckIfSubKeyExist("Microsoft\MIAdvanced", "Last_Use_Date") = False Then
                        If ObjActivator.CheckIfSubKeyExist("ManageInvest", "Last_Use_Date") = True Then
                            ObjActivator.CopySubKey("ManageInvest", "Microsoft\MIAdvanced", "Last_Use_Date")
                        Else
                            'there's an inconsistency in the registry. one entry for one subkey is
                            'deleted in one of the node and not the other
                            RaiseEvent RegistryKeyNotFoundError("ManageInvest\Last_Use_Date")
                            Return BooleanToReturn
                        End If
                    End If
                    If ObjActivator.CheckIfSubKeyExist("Microsoft\MIAdvanced", "Activation_Level") = False Then
                        If ObjActivator.CheckIfSubKeyExist("ManageInvest", "Activation_Level") = True Then
                            ObjActivator.CopySubKey("ManageInvest", "Microsoft\MIAdvanced", "Activation_Level")
                        Else
                            'there's an inconsistency in the registry. one entry for one subkey is
                            'deleted in one of the node and not the other
                            RaiseEvent RegistryKeyNotFoundError("ManageInvest\Activation_Level")
                            Return BooleanToReturn
                        End If
                    End If
                    If ObjActivator.CheckIfSubKeyExist("Microsoft\MIAdvanced", "User_ID") = False Then
                        If ObjActivator.CheckIfSubKeyExist("ManageInvest", "User_ID") = True Then
                            ObjActivator.CopySubKey("ManageInvest", "Microsoft\MIAdvanced", "User_ID")
                        Else
                            'there's an inconsistency in the registry. one entry for one subkey is
                            'deleted in one of the node and not the other
                            RaiseEvent RegistryKeyNotFoundError("ManageInvest\User_ID")
                            Return BooleanToReturn
                        End If
                    End If
                    If ObjActivator.CheckIfSubKeyExist("Microsoft\MIAdvanced", "Expiry_Date") = False Then
                        If ObjActivator.CheckIfSubKeyExist("ManageInvest", "Expiry_Date") = True Then
                            ObjActivator.CopySubKey("ManageInvest", "Microsoft\MIAdvanced", "Expiry_Date")
                        Else
                            'there's an inconsistency in the registry. one entry for one subkey is
                            'deleted in one of the node and not the other
                            RaiseEvent RegistryKeyNotFoundError("ManageInvest\Expiry_Date")
                            Return BooleanToReturn
                        End If
                    End If
                    If ObjActivator.CheckIfSubKeyExist("Microsoft\MIAdvanced", "No_Of_Uses") = False Then
                        If ObjActivator.CheckIfSubKeyExist("ManageInvest", "No_Of_Uses") = True Then
                            ObjActivator.CopySubKey("ManageInvest", "Microsoft\MIAdvanced", "No_Of_Uses")
                        Else
                            'there's an inconsistency in the registry. one entry for one subkey is
                            'deleted in one of the node and not the other
                            RaiseEvent RegistryKeyNotFoundError("ManageInvest\No_Of_Uses")
                            Return BooleanToReturn
                        End If
                    End If
                    If ObjActivator.CheckIfSubKeyExist("Microsoft\MIAdvanced", "First_Use_Date") = False Then
                        If ObjActivator.CheckIfSubKeyExist("ManageInvest", "First_Use_Date") = True Then
                            ObjActivator.CopySubKey("ManageInvest", "Microsoft\MIAdvanced", "First_Use_Date")
                        Else
                            'there's an inconsistency in the registry. one entry for one subkey is
                            'deleted in one of the node and not the other
                            RaiseEvent RegistryKeyNotFoundError("ManageInvest\First_Use_Date")
                            Return BooleanToReturn
                        End If
                    End If

                    'PostPone the updating of Last Use Date Until the subkeys for both nodes are ensured
                    'Exactly duplicate.
                Case RegistryExistence.Main
                    ' Mirror of the One branch in the other direction: Microsoft\MIAdvanced is
                    ' filled from ManageInvest. A value absent from both raises
                    ' RegistryKeyNotFoundError and returns False.
                    If ObjActivator.CheckIfSubKeyExist("Microsoft\MIAdvanced", "Activation_Date") = False Then
                        If ObjActivator.CheckIfSubKeyExist("ManageInvest", "Activation_Date") = True Then
                            ObjActivator.CopySubKey("ManageInvest", "Microsoft\MIAdvanced", "Activation_Date")
                        Else
                            'there's an inconsistency in the registry. one entry for one subkey is
                            'deleted in one of the node and not the other
                            RaiseEvent RegistryKeyNotFoundError("ManageInvest\Activation_Date")
                            Return BooleanToReturn
                        End If
                    End If
                    If ObjActivator.CheckIfSubKeyExist("Microsoft\MIAdvanced", "Last_Use_Date") = False Then
                        If ObjActivator.CheckIfSubKeyExist("ManageInvest", "Last_Use_Date") = True Then
                            ObjActivator.CopySubKey("ManageInvest", "Microsoft\MIAdvanced", "Last_Use_Date")
                        Else
                            'there's an inconsistency in the registry. one entry for one subkey is
                            'deleted in one of the node and not the other
                            RaiseEvent RegistryKeyNotFoundError("ManageInvest\Last_Use_Date")
                            Return BooleanToReturn
                        End If
                    End If
                    If ObjActivator.CheckIfSubKeyExist("Microsoft\MIAdvanced", "Activation_Level") = False Then
                        If ObjActivator.CheckIfSubKeyExist("ManageInvest", "Activation_Level") = True Then
                            ObjActivator.CopySubKey("ManageInvest", "Microsoft\MIAdvanced", "Activation_Level")
                        Else
                            'there's an inconsistency in the registry. one entry for one subkey is
                            'deleted in one of the node and not the other
                            RaiseEvent RegistryKeyNotFoundError("ManageInvest\Activation_Level")
                            Return BooleanToReturn
                        End If
                    End If
                    If ObjActivator.CheckIfSubKeyExist("Microsoft\MIAdvanced", "User_ID") = False Then
                        If ObjActivator.CheckIfSubKeyExist("ManageInvest", "User_ID") = True Then
                            ObjActivator.CopySubKey("ManageInvest", "Microsoft\MIAdvanced", "User_ID")
                        Else
                            'there's an inconsistency in the registry. one entry for one subkey is
                            'deleted in one of the node and not the other
                            RaiseEvent RegistryKeyNotFoundError("ManageInvest\User_ID")
                            Return BooleanToReturn
                        End If
                    End If
                    If ObjActivator.CheckIfSubKeyExist("Microsoft\MIAdvanced", "Expiry_Date") = False Then
                        If ObjActivator.CheckIfSubKeyExist("ManageInvest", "Expiry_Date") = True Then
                            ObjActivator.CopySubKey("ManageInvest", "Microsoft\MIAdvanced", "Expiry_Date")
                        Else
                            'there's an inconsistency in the registry. one entry for one subkey is
                            'deleted in one of the node and not the other
                            RaiseEvent RegistryKeyNotFoundError("ManageInvest\Expiry_Date")
                            Return BooleanToReturn
                        End If
                    End If
                    If ObjActivator.CheckIfSubKeyExist("Microsoft\MIAdvanced", "No_Of_Uses") = False Then
                        If ObjActivator.CheckIfSubKeyExist("ManageInvest", "No_Of_Uses") = True Then
                            ObjActivator.CopySubKey("ManageInvest", "Microsoft\MIAdvanced", "No_Of_Uses")
                        Else
                            'there's an inconsistency in the registry. one entry for one subkey is
                            'deleted in one of the node and not the other
                            RaiseEvent RegistryKeyNotFoundError("ManageInvest\No_Of_Uses")
                            Return BooleanToReturn
                        End If
                    End If
                    If ObjActivator.CheckIfSubKeyExist("Microsoft\MIAdvanced", "First_Use_Date") = False Then
                        If ObjActivator.CheckIfSubKeyExist("ManageInvest", "First_Use_Date") = True Then
                            ObjActivator.CopySubKey("ManageInvest", "Microsoft\MIAdvanced", "First_Use_Date")
                        Else
                            'there's an inconsistency in the registry. one entry for one subkey is
                            'deleted in one of the node and not the other
                            RaiseEvent RegistryKeyNotFoundError("ManageInvest\First_Use_Date")
                            Return BooleanToReturn
                        End If
                    End If

                Case RegistryExistence.None
                    'everthing copies from mia's static variable
                    'the value for last use date is set to today.
                    Console.WriteLine(ManageInvestRegistry.Activation_Date.ToString(CultureInfo.CurrentCulture))
                    ' Both nodes are seeded from the in-memory values in ManageInvestRegistry. The
                    ' common code after End Select then increments No_Of_Uses and reads everything
                    ' back, so each of the seven values has to be written to both nodes before
                    ' leaving this branch.
                    ObjActivator.CreateSubKey("ManageInvest", "Activation_Date", ObjActivator.encryptString(ManageInvestRegistry.Activation_Date.ToString(CultureInfo.CurrentCulture)))
                    ObjActivator.CreateSubKey("Microsoft\MIAdvanced", "Activation_Date", ObjActivator.encryptString(ManageInvestRegistry.Activation_Date.ToString(CultureInfo.CurrentCulture)))
                    ObjActivator.CreateSubKey("ManageInvest", "Last_Use_Date", ObjActivator.encryptString(ManageInvestRegistry.Last_Use_Date.ToString(CultureInfo.CurrentCulture)))
                    ObjActivator.CreateSubKey("Microsoft\MIAdvanced", "Last_Use_Date", ObjActivator.encryptString(ManageInvestRegistry.Last_Use_Date.ToString(CultureInfo.CurrentCulture)))
                    ' Activation_Level is stored as text and later turned back into
                    ' MIActivationLevel with Enum.Parse. Whatever ToString writes here has to be a
                    ' name or number that Enum.Parse accepts.
                    ObjActivator.CreateSubKey("ManageInvest", "Activation_Level", ObjActivator.encryptString(ManageInvestRegistry.Activation_Level.ToString(CultureInfo.CurrentCulture)))
                    ObjActivator.CreateSubKey("Microsoft\MIAdvanced", "Activation_Level", ObjActivator.encryptString(ManageInvestRegistry.Activation_Level.ToString(CultureInfo.CurrentCulture)))
                    ObjActivator.CreateSubKey("ManageInvest", "User_ID", ObjActivator.encryptString(ManageInvestRegistry.User_ID.ToString(CultureInfo.CurrentCulture)))
                    ObjActivator.CreateSubKey("Microsoft\MIAdvanced", "User_ID", ObjActivator.encryptString(ManageInvestRegistry.User_ID.ToString(CultureInfo.CurrentCulture)))
                    ObjActivator.CreateSubKey("ManageInvest", "Expiry_Date", ObjActivator.encryptString(ManageInvestRegistry.Expiry_Date.ToString(CultureInfo.CurrentCulture)))
                    ObjActivator.CreateSubKey("Microsoft\MIAdvanced", "Expiry_Date", ObjActivator.encryptString(ManageInvestRegistry.Expiry_Date.ToString(CultureInfo.CurrentCulture)))
                    ObjActivator.CreateSubKey("ManageInvest", "No_Of_Uses", ObjActivator.encryptString(ManageInvestRegistry.No_Of_Uses.ToString(CultureInfo.CurrentCulture)))
                    ObjActivator.CreateSubKey("Microsoft\MIAdvanced", "No_Of_Uses", ObjActivator.encryptString(ManageInvestRegistry.No_Of_Uses.ToString(CultureInfo.CurrentCulture)))
                    ObjActivator.CreateSubKey("ManageInvest", "First_Use_Date", ObjActivator.encryptString(ManageInvestRegistry.First_Use_Date.ToString(CultureInfo.CurrentCulture)))
                    ObjActivator.CreateSubKey("Microsoft\MIAdvanced", "First_Use_Date", ObjActivator.encryptString(ManageInvestRegistry.First_Use_Date.ToString(CultureInfo.CurrentCulture)))

                    ' Runs only in the None branch, so only on a start where neither node was
                    ' found, not on every launch. The machine CAS policy it edits is obsolete from
                    ' .NET 4 on, and Mono fails saving it (and then reads the half-written file back
                    ' without a root group). The grant is no part of the licence values seeded above:
                    ' a failure is only logged and the start goes on to the check below.
                    Try
                        ObjActivator.TrustManageInvestAssembly()
                    Catch ex As Exception
                        Console.WriteLine(ex.ToString)
                    End Try


            End Select

            'Does It exist?
            ReturnedString = Environment.GetEnvironmentVariable("ManageInvestFilesPath", EnvironmentVariableTarget.Machine)
            Console.WriteLine("test" & ReturnedString)
            Console.WriteLine(ManageInvestRegistry.FilesPath)


            'No of Uses set up
            IntegerReturned = CInt(ObjActivator.DecryptString(ObjActivator.GetSubKeyValue("ManageInvest", "No_Of_Uses")))
            ' Each node is incremented from its own stored count, not from the other's, so two
            ' counts that already differ stay apart by the same amount. The count loaded into
            ' ManageInvestRegistry further down is read after this increment, so it includes this
            ' start. A value CInt cannot convert, or a count already at Integer.MaxValue, throws
            ' and ends in the Catch with a False result.
            ObjActivator.UpdateSubKey("ManageInvest", "No_Of_Uses", ObjActivator.encryptString(CStr(IntegerReturned + 1)))
            IntegerReturned = CInt(ObjActivator.DecryptString(ObjActivator.GetSubKeyValue("Microsoft\MIAdvanced", "No_Of_Uses")))
            ObjActivator.UpdateSubKey("Microsoft\MIAdvanced", "No_Of_Uses", ObjActivator.encryptString(CStr(IntegerReturned + 1)))

            'Last Use Date Set Up
            Console.WriteLine(ObjActivator.GetSubKeyValue("ManageInvest", "Last_Use_Date"))
            Console.WriteLine(ObjActivator.DecryptString(ObjActivator.GetSubKeyValue("ManageInvest", "Last_Use_Date")))
            ' Read the stored last-use date into memory before the two updates below overwrite it
            ' with today. If this moves after them, ManageInvestRegistry.Last_Use_Date always
            ' equals today instead of the previous use.
            ManageInvestRegistry.Last_Use_Date = DateTime.Parse(ObjActivator.DecryptString(ObjActivator.GetSubKeyValue("ManageInvest", "Last_Use_Date")), CultureInfo.CurrentCulture)

            ' Dates are written as CurrentCulture text and parsed back with CurrentCulture, so
            ' both sides depend on the user's regional settings staying the same between runs.
            ' After a change, a stored date can fail to parse, which ends in the Catch with False,
            ' or can be read with day and month swapped.
            ObjActivator.UpdateSubKey("ManageInvest", "Last_Use_Date", ObjActivator.encryptString(CStr(Today.ToString(CultureInfo.CurrentCulture))))
            ObjActivator.UpdateSubKey("Microsoft\MIAdvanced", "Last_Use_Date", ObjActivator.encryptString(CStr(Today.ToString(CultureInfo.CurrentCulture))))
            'First Use Date
            ManageInvestRegistry.First_Use_Date = DateTime.Parse(ObjActivator.DecryptString(ObjActivator.GetSubKeyValue("ManageInvest", "First_Use_Date")), CultureInfo.CurrentCulture)
            'No Of Uses
            ManageInvestRegistry.No_Of_Uses = ObjActivator.DecryptString(ObjActivator.GetSubKeyValue("ManageInvest", "No_Of_Uses"))
            'Expiry Date
            ManageInvestRegistry.Expiry_Date = DateTime.Parse(ObjActivator.DecryptString(ObjActivator.GetSubKeyValue("ManageInvest", "Expiry_Date")), CultureInfo.CurrentCulture)
            'User Id
            ManageInvestRegistry.User_ID = ObjActivator.DecryptString(ObjActivator.GetSubKeyValue("ManageInvest", "User_ID"))
            'Activation Level
            ManageInvestRegistry.Activation_Level = CType([System].Enum.Parse(GetType(MIActivationLevel), ObjActivator.DecryptString(ObjActivator.GetSubKeyValue("ManageInvest", "Activation_Level"))), MIActivationLevel)
            'Activation Date
            ManageInvestRegistry.Activation_Date = DateTime.Parse(ObjActivator.DecryptString(ObjActivator.GetSubKeyValue("ManageInvest", "Activation_Date")), CultureInfo.CurrentCulture)


            BooleanToReturn = True

            Return BooleanToReturn

        Catch ex As Exception
            My.Application.DisplayError(ex.ToString & Environment.NewLine & ex.StackTrace)
            MessageBox.Show(ex.ToString)
        End Try
    End Function
    ''' <summary>
    ''' Copies sourcePath into destinationPath, recursing into subfolders. _frmProgressObj must be
    ''' set before calling. With overwrite False, files already at the destination are left as they
    ''' are and do not move the progress bar.
    ''' </summary>
    Private Sub CopyDirRecurse(ByVal sourcePath As String, ByVal destinationPath As String, ByVal originalDestination As String, ByVal overwrite As Boolean, ByVal ArgsProgressCounter As Integer)
        Dim i As Integer = ArgsProgressCounter
        ' Add trailing separators to the supplied paths if they don't exist.
        sourcePath = FileUtility.AppendTerminalBackslash(sourcePath)
        destinationPath = FileUtility.AppendTerminalBackslash(destinationPath)
        If Not IO.Directory.Exists(destinationPath) Then
            IO.Directory.CreateDirectory(destinationPath)
            _frmProgressObj.updateProgress(0)
            Application.DoEvents()
        End If

        Dim dir As IO.DirectoryInfo = New IO.DirectoryInfo(sourcePath)
        _frmProgressObj.updateProgress(0)

        Dim fullDestFilePath As String = Nothing
        For Each fileOrDir As IO.FileSystemInfo In dir.GetFileSystemInfos
            If TypeOf fileOrDir Is IO.FileInfo Then
                ' Copy file.
                fullDestFilePath = IO.Path.Combine(destinationPath, fileOrDir.Name)

                If IO.File.Exists(fullDestFilePath) Then
                    ' File already exists, but overwrite might be enabled
                    If overwrite Then
                        _frmProgressObj.updateProgress(i)
                        IO.File.Copy(fileOrDir.FullName, fullDestFilePath, True)
                    End If
                Else
                    ' Destination file does not exist yet.
                    _frmProgressObj.updateProgress(i)
                    IO.File.Copy(fileOrDir.FullName, fullDestFilePath)
                End If

            ElseIf fileOrDir.FullName <> originalDestination Then ' File or directory.
                ' Recursively call this routine on the subdirectory.
                _frmProgressObj.updateProgress(0)
                ' Skipping originalDestination stops the copy from descending into its own output
                ' when the destination lies inside the source. The comparison is an exact string
                ' match against DirectoryInfo.FullName, so originalDestination must be passed
                ' without a trailing backslash and with the same casing. Plain concatenation works
                ' here only because destinationPath already ends in a backslash from the step
                ' above. The progress counter is passed on unchanged.
                CopyDirRecurse(fileOrDir.FullName, destinationPath & fileOrDir.Name, originalDestination, overwrite, i)
            End If
            ' Lets the progress form repaint and respond while the copy runs on the UI thread.
            Application.DoEvents()
        Next fileOrDir
    End Sub
    ''' <summary>
    ''' Must run after SetUpKeysAndVariables, because it only looks at the values that method loaded
    ''' into ManageInvestRegistry. Returns True when the program may start; on refusal it raises one
    ''' event and returns False.
    ''' </summary>
    Public Function CheckIfTolaunch() As Boolean
        Dim booleanToReturn As Boolean = False

        'Verify if it has to start from the registry entries 
        If ManageInvestRegistry.Activation_Level = MIActivationLevel.Demo Then

            ' The test is strictly greater than 200, and the count already includes this start. A
            ' stored count of 199 becomes 200 and still launches; one of 200 becomes 201 and is
            ' refused. The use limit is checked before the date, so a demo past both limits raises
            ' only MaxNoOfUsesError.
            If ManageInvestRegistry.No_Of_Uses > 200 Then
                RaiseEvent MaxNoOfUsesError(ManageInvestRegistry.No_Of_Uses)
                Return booleanToReturn
            ElseIf ManageInvestRegistry.Expiry_Date < Today Then
                RaiseEvent ExpirationDateError(ManageInvestRegistry.Expiry_Date)
                Return booleanToReturn
            Else
                booleanToReturn = True
                Return booleanToReturn
            End If
        Else
            ' For a non-demo level, an expiry date equal to the activation date means no expiry:
            ' the program launches whatever today's date is.
            If ManageInvestRegistry.Activation_Date = ManageInvestRegistry.Expiry_Date Then
                booleanToReturn = True
                Return booleanToReturn
            ElseIf ManageInvestRegistry.Expiry_Date < Today Then
                RaiseEvent ExpirationDateError(ManageInvestRegistry.Expiry_Date)
                Return booleanToReturn
            Else
                booleanToReturn = True
                Return booleanToReturn
            End If
        End If

    End Function
End Class
