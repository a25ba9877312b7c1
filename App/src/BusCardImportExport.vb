' Reads and writes business cards as vCard 2.1 style text. Import reads every line of a file, and
' MakeBusinessCard passes each line to Assign once per known property prefix. Assign stores what
' it finds in the Shared fields below, and MakeBusinessCard then copies those fields into an
' Individual or a Company and resets them. Because the parsed values sit in Shared fields between
' these calls, two imports running at the same time would mix their values. Export builds the
' whole card as one string, in the layout Assign reads back, and writes it in a single step.
Imports System.IO

<Serializable()> _
Public MustInherit Class BusCardImportExport

    ''' <summary>
    ''' Parsed values are held here between Assign and MakeBusinessCard. They are Shared, so a value
    ''' persists across calls until MakeBusinessCard copies it into a card and clears it.
    ''' </summary>
    Private Shared StrLastName As String
    Private Shared StrMiddleName As String
    Private Shared StrFirstName As String
    Private Shared StrTitle As String
    Private Shared StrCardName As String
    Private Shared StrCompany As String
    Private Shared StrPhoneBH As String
    Private Shared StrComment As String
    Private Shared StrPhoneAH As String
    Private Shared StrPhoneMob As String
    Private Shared StrFaxWork As String
    Private Shared StrFaxHome As String
    Private Shared StrWebHome As String
    Private Shared StrWebWork As String
    Private Shared StrEmail As String
    ''' <summary>
    ''' Filled field by field by Assign. Each is handed to the returned card and then replaced with
    ''' a new Address, so the card keeps its own object and the next import starts empty.
    ''' </summary>
    Private Shared AddWorkAddress As New Address
    Private Shared AddHomeAddress As New Address

    '  -------------------------------------------------------------------------- 
    '  Method: Import
    '  -------------------------------------------------------------------------- 
    Public Shared Function Import(ByVal Filename As String, Optional ByVal Type As String = "") As BusinessCard
        ' Any exception, from opening the file or from parsing, ends in the Catch below, so
        ' callers only see Nothing.
        Try
            Dim SingleLine As String
            ' to begin with, create a decent size buffer, it will grow as needed.
            Dim BCLine As New ArrayList

            Dim sr As StreamReader = New StreamReader(Filename)

            ' ReadLine returns Nothing at end of stream, which ends the loop. Blank lines are
            ' kept; Assign simply matches no prefix on them.
            Do
                SingleLine = sr.ReadLine
                If Not SingleLine Is Nothing Then
                    BCLine.Add(SingleLine)
                End If
            Loop While Not SingleLine Is Nothing

            sr.Close()

            'Parse information and make BC.
            Return MakeBusinessCard(BCLine, Type)
        Catch
            ' Nothing means the file could not be read, parsing threw, or Type was not one
            ' MakeBusinessCard accepts.
            Return Nothing
        End Try

    End Function

    '  -------------------------------------------------------------------------- 
    '  Method: MakeBusinessCard
    '  -------------------------------------------------------------------------- 
    Private Shared Function MakeBusinessCard(ByVal LineArray As ArrayList, Optional ByVal Type As String = "") As BusinessCard

        Dim LineCount As Integer

        Dim i As Integer = 0
        Dim CurrentLine As String

        ' Every line is tested against every prefix. No prefix is the start of another (for
        ' example, "TEL;WORK;VOICE:" does not start with "TEL;WORK:"), so a line feeds at most one
        ' field. When two lines set the same field, such as EMAIL;INTERNET and
        ' EMAIL;PREF;INTERNET, the later line in the file wins.
        For LineCount = i To LineArray.Count - 1
            CurrentLine = CType(LineArray(LineCount), String)

            'Find and assign the 'N:<LastName>;<FirstName>;<MiddleName>;<Title>;'
            Assign(CurrentLine, "N:", "Name")

            'Find and assign the 'FN:<Full Name>' as seen in Interact on Windows.
            Assign(CurrentLine, "FN:", "CardName")

            'Find and assign the 'ORG:<Company Name>'
            Assign(CurrentLine, "ORG:", "CompanyName")

            'Find and assign the 'NOTE:<Comment>'
            Assign(CurrentLine, "NOTE:", "Comment")

            'Find and assign the 'TEL;WORK;VOICE:<Phone Number BH>'
            Assign(CurrentLine, "TEL;WORK;VOICE:", "PhoneBH")

            'Find and assign the 'TEL;WORK:<Phone Number BH>'
            Assign(CurrentLine, "TEL;WORK:", "PhoneBH")

            'Find and assign the 'TEL;HOME;VOICE:<Phone Number AH>'
            Assign(CurrentLine, "TEL;HOME;VOICE:", "PhoneAH")

            'Find and assign the 'TEL;HOME:<Phone Number AH>'
            Assign(CurrentLine, "TEL;HOME:", "PhoneAH")

            'Find and assign the 'TEL;CELL;VOICE:<Mobile Number>'
            Assign(CurrentLine, "TEL;CELL;VOICE:", "PhoneMob")

            'Find and assign the 'TEL;CELL:<Mobile Number>'
            Assign(CurrentLine, "TEL;CELL:", "PhoneMob")

            'Find and assign the 'TEL;WORK;FAX:<Fax Number BH>'
            Assign(CurrentLine, "TEL;WORK;FAX:", "FaxWork")

            'Find and assign the 'TEL;HOME;FAX:<Fax Number AH>'
            Assign(CurrentLine, "TEL;HOME;FAX:", "FaxHome")

            'Find and assign the 'ADR;WORK:<BH Address>'
            Assign(CurrentLine, "ADR;WORK:", "WorkAddress")

            'Find and assign the 'ADR;HOME:<AH Address>'
            Assign(CurrentLine, "ADR;HOME:", "HomeAddress")

            'Find and assign the 'URL;HOME:<AH Web Address>'
            Assign(CurrentLine, "URL;HOME:", "WebHome")

            'Find and assign the 'URL;WORK:<BH Web Address>'
            Assign(CurrentLine, "URL;WORK:", "WebWork")

            'Find and assign the 'Email;INTERNET:<Email Address>'
            Assign(CurrentLine, "EMAIL;INTERNET:", "Email")

            'In case <Email Address> is personal or preferred email.
            Assign(CurrentLine, "EMAIL;PREF;INTERNET:", "Email")

        Next LineCount

        ' An empty Type builds an Individual, "Business" builds a Company, and any other value
        ' gives Nothing.
        If (Type.Equals("Individual") Or Type = "") Then
            ' The constructor gets the joined name, and each name part is then also set explicitly
            ' below.
            Dim Ind As New Individual(StrFirstName & " " & StrLastName, StrFirstName, StrLastName)

            Ind.Firstname = StrFirstName
            StrFirstName = ""
            Ind.Surname = StrLastName
            StrLastName = ""
            Ind.MiddleName = StrMiddleName
            StrMiddleName = ""
            Ind.Title = StrTitle
            StrTitle = ""

            ' With no FN: line the card name is built from the N: parts. For example, N:Smith;Jane
            ' gives "Jane Smith". A field never assigned is Nothing, which VB's = treats as equal
            ' to "".
            If (StrCardName = "") Then
                Ind.CardName = Ind.Firstname & " " & Ind.Surname
            Else
                Ind.CardName = StrCardName
                StrCardName = ""
            End If

            ' Home address becomes the primary Address and work becomes SecondAddress, matching
            ' the ADR;HOME and ADR;WORK lines Export writes.
            Ind.Address = AddHomeAddress
            AddHomeAddress = New Address
            Ind.SecondAddress = AddWorkAddress
            AddWorkAddress = New Address

            Ind.Notes = StrComment
            StrComment = ""
            Ind.PhoneAH = StrPhoneAH
            StrPhoneAH = ""
            Ind.PhoneBH = StrPhoneBH
            StrPhoneBH = ""
            Ind.PhoneM = StrPhoneMob
            StrPhoneMob = ""
            Ind.Email = StrEmail
            StrEmail = ""

            ' ORG is not used for an Individual but is cleared anyway, so a later Business import
            ' does not pick it up.
            StrCompany = ""
            ' Fax takes the work number when home is empty, otherwise the home number.
            If StrFaxHome = "" Then
                Ind.Fax = StrFaxWork
            Else
                Ind.Fax = StrFaxHome
            End If

            ' Web follows the same rule as Fax: the home URL is preferred, and the work URL is
            ' used only when no home URL was read.
            If StrWebHome = "" Then
                Ind.Web = StrWebWork
            Else
                Ind.Web = StrWebHome
            End If
            StrFaxHome = ""
            StrFaxWork = ""
            StrWebHome = ""
            StrWebWork = ""

            Return Ind
        ElseIf Type = "Business" Then

            ' The ORG value becomes both the card name and the company name, so a FN: line is used
            ' only when ORG is empty.
            Dim BCCompany As New Company(StrCompany, StrCompany)

            If StrCompany = "" Then
                BCCompany.CardName = StrCardName
                BCCompany.CompanyName = StrCardName
            End If
            ' Each value is copied and then its Shared field is reset, so the next import does not
            ' inherit it.
            StrCompany = ""
            StrCardName = ""

            BCCompany.Address = AddHomeAddress
            AddHomeAddress = New Address
            BCCompany.SecondAddress = AddWorkAddress
            AddWorkAddress = New Address
            BCCompany.PhoneAH = StrPhoneAH
            StrPhoneAH = ""
            BCCompany.PhoneBH = StrPhoneBH
            StrPhoneBH = ""
            BCCompany.PhoneM = StrPhoneMob
            StrPhoneMob = ""
            BCCompany.Notes = StrComment
            StrComment = ""
            BCCompany.Email = StrEmail
            StrEmail = ""

            ' The N: name is the contact person (Export writes it in the first-name position). It
            ' is cleared once copied so a later Individual import does not take this file's values.
            BCCompany.ContactPerson = Trim(StrFirstName & " " & StrLastName)
            StrFirstName = ""
            StrLastName = ""
            StrMiddleName = ""
            StrTitle = ""

            ' Same fallback as for an Individual: a home fax wins, otherwise the work fax is used.
            If StrFaxHome = "" Then
                BCCompany.Fax = StrFaxWork
            Else
                BCCompany.Fax = StrFaxHome
            End If

            If StrWebHome = "" Then
                BCCompany.Web = StrWebWork
            Else
                BCCompany.Web = StrWebHome
            End If
            StrFaxHome = ""
            StrFaxWork = ""
            StrWebHome = ""
            StrWebWork = ""

            Return BCCompany
        Else
            ' The Shared fields are not cleared on this path, so their values remain for the next
            ' call.
            Return Nothing
        End If
    End Function

    '  -------------------------------------------------------------------------- 
    '  Method: Assign
    '  -------------------------------------------------------------------------- 
    Private Shared Sub Assign(ByVal CurrentLine As String, ByVal Begin As String, ByVal Section As String)

        Dim Tokens() As String ' Temp. storage for the found tokens
        Dim i As Integer

        ' Only an all-lower-case or all-upper-case prefix matches. A mixed-case line such as
        ' "Tel;Work:" is ignored.
        If CurrentLine.StartsWith(Begin.ToLower) Or CurrentLine.StartsWith(Begin.ToUpper) Then
            ' Replace removes every occurrence of the prefix in the line, not only the leading
            ' one.
            CurrentLine = CurrentLine.Replace(Begin.ToLower, "")
            CurrentLine = CurrentLine.Replace(Begin.ToUpper, "")
            ' The position of a token in the split result decides which field it fills.
            Tokens = CurrentLine.Split(";".ToCharArray)

            For i = 0 To Tokens.Length - 1
                ' Empty tokens are skipped, so an empty component leaves whatever value the field
                ' already held.
                If Tokens(i) <> "" Then

                    ' Order is last;first;middle;title. For example, "N:Smith;Jane;;Dr" sets last
                    ' Smith, first Jane and title Dr, and leaves middle unchanged.
                    If Section = "Name" Then
                        Select Case i
                            Case 0
                                StrLastName = Tokens(i)
                            Case 1
                                StrFirstName = Tokens(i)
                            Case 2
                                StrMiddleName = Tokens(i)
                            Case 3
                                StrTitle = Tokens(i)
                        End Select
                    End If

                    ' Single-value sections take only token 0, so text after a ';' is dropped. For
                    ' example, "NOTE:a;b" stores "a".
                    If Section = "CardName" Then
                        Select Case i
                            Case 0
                                StrCardName = Tokens(i)
                        End Select
                    End If

                    If Section = "CompanyName" Then
                        Select Case i
                            Case 0
                                StrCompany = Tokens(i)
                        End Select
                    End If

                    If Section = "Comment" Then
                        Select Case i
                            Case 0
                                StrComment = Tokens(i)
                        End Select
                    End If

                    'Assign phone number BH
                    If Section = "PhoneBH" Then
                        Select Case i
                            Case 0
                                StrPhoneBH = Tokens(i)
                        End Select
                    End If

                    'Assign phone number AH
                    If Section = "PhoneAH" Then
                        Select Case i
                            Case 0
                                StrPhoneAH = Tokens(i)
                        End Select
                    End If


                    'Assign mobile number
                    If Section = "PhoneMob" Then
                        Select Case i
                            Case 0
                                StrPhoneMob = Tokens(i)
                        End Select
                    End If

                    'Assign fax number BH
                    If Section = "FaxWork" Then
                        Select Case i
                            Case 0
                                StrFaxWork = Tokens(i)
                        End Select
                    End If

                    'Assign fax number AH
                    If Section = "FaxHome" Then
                        Select Case i
                            Case 0
                                StrFaxHome = Tokens(i)
                        End Select
                    End If

                    'Assign BH address
                    If Section = "WorkAddress" Then
                        ' Tokens 0 and 1 are ignored; street through country sit at 2 to 6. For
                        ' example, "ADR;WORK:;;1 Main St;Town;ST;1234;Land" puts "1 Main St" at
                        ' index 2, matching the two empty components Export writes.
                        Select Case i
                            Case 2
                                AddWorkAddress.Street = Tokens(i)
                            Case 3
                                AddWorkAddress.Suburb = Tokens(i)
                            Case 4
                                AddWorkAddress.State = Tokens(i)
                            Case 5
                                AddWorkAddress.Postcode = Tokens(i)
                            Case 6
                                AddWorkAddress.Country = Tokens(i)
                        End Select
                    End If

                    'Assign AH address
                    If Section = "HomeAddress" Then
                        Select Case i
                            Case 2
                                AddHomeAddress.Street = Tokens(i)
                            Case 3
                                AddHomeAddress.Suburb = Tokens(i)
                            Case 4
                                AddHomeAddress.State = Tokens(i)
                            Case 5
                                AddHomeAddress.Postcode = Tokens(i)
                            Case 6
                                AddHomeAddress.Country = Tokens(i)
                        End Select
                    End If

                    'Assign home web address
                    If Section = "WebHome" Then
                        Select Case i
                            Case 0
                                StrWebHome = Tokens(i)
                        End Select
                    End If

                    'Assign work web address
                    If Section = "WebWork" Then
                        Select Case i
                            Case 0
                                StrWebWork = Tokens(i)
                        End Select
                    End If

                    'Assign main email address
                    If Section = "Email" Then
                        Select Case i
                            Case 0
                                StrEmail = Tokens(i)
                        End Select
                    End If
                End If
            Next
        End If
    End Sub

    '  -------------------------------------------------------------------------- 
    '  Method: Export
    '  -------------------------------------------------------------------------- 
    Public Shared Sub Export(ByVal Filename As String, ByVal Card As BusinessCard)

        ' A failure while building or writing is shown in a message box, so the user learns that
        ' the file was not written.
        Try
            Dim sr As StreamWriter
            Dim Line As String

            ' A card of neither subtype leaves Line unset, so the file is created with no content.
            If TypeOf Card Is Individual Then

                ' Lines are joined with CR LF, and END:VCARD at the end gets no line break.
                Line = "BEGIN:VCARD" & Chr(13) + Chr(10)
                Line = Line & "VERSION:2.1" & Chr(13) + Chr(10)
                ' Written as surname;first;middle;title, the order Assign reads back at indices 0
                ' to 3.
                Line = Line & "N:" & CType(Card, Individual).Surname & ";" & CType(Card, Individual).Firstname & ";" & CType(Card, Individual).MiddleName & ";" & CType(Card, Individual).Title & Chr(13) + Chr(10)
                Line = Line & "FN:" & Card.CardName & Chr(13) + Chr(10)
                ' NICKNAME, ORG, TITLE and PAGER are written empty. On import the empty values are
                ' skipped, and only ORG among them is read at all.
                Line = Line & "NICKNAME:" & Chr(13) + Chr(10)
                Line = Line & "ORG:" & Chr(13) + Chr(10)

                Line = Line & "TITLE:" & Chr(13) + Chr(10)
                Line = Line & "NOTE:" & Card.Notes & Chr(13) + Chr(10)

                Line = Line & "TEL;WORK;VOICE:" & Card.PhoneBH & Chr(13) + Chr(10)
                Line = Line & "TEL;HOME;VOICE:" & Card.PhoneAH & Chr(13) + Chr(10)
                Line = Line & "TEL;CELL;VOICE:" & Card.PhoneM & Chr(13) + Chr(10)
                Line = Line & "TEL;PAGER;VOICE:" & Chr(13) + Chr(10)
                ' The single Fax value goes under both the work and home fax lines. On reimport
                ' the home copy is the one MakeBusinessCard prefers.
                Line = Line & "TEL;WORK;FAX:" & Card.Fax & Chr(13) + Chr(10)
                Line = Line & "TEL;HOME;FAX:" & Card.Fax & Chr(13) + Chr(10)

                ' If reading an address throws, that ADR line is never appended (Line is only
                ' assigned after the whole expression succeeds), and the export goes on without
                ' it.
                Try
                    'Add address for Individual
                    If Not Card.SecondAddress Is Nothing Then
                        Line = Line & "ADR;WORK:" & ";" & ";" & Card.SecondAddress.Street & ";" & Card.SecondAddress.Suburb & ";" & Card.SecondAddress.State & ";" & Card.SecondAddress.Postcode & ";" & Card.SecondAddress.Country & Chr(13) + Chr(10)
                    End If
                    If Not Card.Address Is Nothing Then
                        Line = Line & "ADR;HOME:" & ";" & ";" & Card.Address.Street & ";" & Card.Address.Suburb & ";" & Card.Address.State & ";" & Card.Address.Postcode & ";" & Card.Address.Country & Chr(13) + Chr(10)
                    End If
                Catch
                End Try

                ' One Web value goes under both URL lines. Email is written only under PREF, which
                ' Assign also maps to Email.
                Line = Line & "URL;HOME:" & Card.Web & Chr(13) + Chr(10)
                Line = Line & "URL;WORK:" & Card.Web & Chr(13) + Chr(10)
                Line = Line & "EMAIL;PREF;INTERNET:" & Card.Email & Chr(13) + Chr(10)
                Line = Line & "END:VCARD"

            ElseIf TypeOf Card Is Company Then

                Line = "BEGIN:VCARD" & Chr(13) + Chr(10)
                Line = Line & "VERSION:2.1" & Chr(13) + Chr(10)
                ' The contact person goes in the first-name slot after an empty surname. For
                ' example, "N:;Ann Lee;;" gives token 0 empty (skipped) and token 1 "Ann Lee",
                ' which MakeBusinessCard trims back into ContactPerson.
                Line = Line & "N:" & ";" & CType(Card, Company).ContactPerson & ";" & ";" & Chr(13) + Chr(10)
                Line = Line & "FN:" & Card.CardName & Chr(13) + Chr(10)
                Line = Line & "NICKNAME:" & Chr(13) + Chr(10)
                ' ORG carries CompanyName, which on import also becomes the card name through the
                ' Company constructor.
                Line = Line & "ORG:" & CType(Card, Company).CompanyName & Chr(13) + Chr(10)
                Line = Line & "TITLE:" & Chr(13) + Chr(10)
                Line = Line & "NOTE:" & Card.Notes & Chr(13) + Chr(10)

                Line = Line & "TEL;WORK;VOICE:" & Card.PhoneBH & Chr(13) + Chr(10)
                Line = Line & "TEL;HOME;VOICE:" & Card.PhoneAH & Chr(13) + Chr(10)
                Line = Line & "TEL;CELL;VOICE:" & Card.PhoneM & Chr(13) + Chr(10)
                Line = Line & "TEL;PAGER;VOICE:" & Chr(13) + Chr(10)
                Line = Line & "TEL;WORK;FAX:" & Card.Fax & Chr(13) + Chr(10)
                Line = Line & "TEL;HOME;FAX:" & Card.Fax & Chr(13) + Chr(10)
                ' An address that is not set is left out, as for an Individual.
                If Not Card.SecondAddress Is Nothing Then
                    Line = Line & "ADR;WORK:" & ";" & ";" & Card.SecondAddress.Street & ";" & _
                    Card.SecondAddress.Suburb & ";" & Card.SecondAddress.State & ";" & _
                    Card.SecondAddress.Postcode & ";" & Card.SecondAddress.Country & Chr(13) + Chr(10)
                End If

                If Not Card.Address Is Nothing Then
                    Line = Line & "ADR;HOME:" & ";" & ";" & Card.Address.Street & ";" & Card.Address.Suburb & ";" & _
                    Card.Address.State & ";" & Card.Address.Postcode & ";" & Card.Address.Country & Chr(13) + Chr(10)
                End If


                Line = Line & "URL;HOME:" & Card.Web & Chr(13) + Chr(10)
                Line = Line & "URL;WORK:" & Card.Web & Chr(13) + Chr(10)
                Line = Line & "EMAIL;PREF;INTERNET:" & Card.Email & Chr(13) + Chr(10)
                Line = Line & "END:VCARD"
            End If

            ' StreamWriter(Filename) replaces any existing file. Writing the complete string at
            ' once means nothing is written if building it threw.
            sr = New StreamWriter(Filename)
            sr.Write(Line)
            sr.Close()
        Catch ex As Exception
            ' The user sees the exception text, and no file is written unless the failure came
            ' after the writer was created.
            MessageBox.Show("The business card could not be exported: " & ex.Message, "Export Failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return

        End Try

    End Sub

End Class
