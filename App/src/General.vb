''' <summary>
''' Base for stored objects. ID is the upper-cased prefix followed by IdNo, so prefix "bcr" with
''' IdNo "12" gives "BCR12".
''' </summary>
<Serializable()> _
Public Class ManageInvestObjectBase
    Implements IComparable


    Private intId As String = String.Empty


    Private strPrefix As String = String.Empty

    Private colAttachments As ArrayList

    ''' <summary>ID of Object</summary>    
    Public Property IdNo() As String
        Get
            Return intId
        End Get
        Set(ByVal Value As String)
            intId = Value
        End Set
    End Property

    ''' <summary>Prefix of Object (automatically put to uppercase)</summary>    
    Public Property Prefix() As String
        Get
            Return strPrefix
        End Get
        Set(ByVal Value As String)
            ' Nothing throws NullReferenceException here and in the constructor, so a prefix is
            ' always required.
            strPrefix = Value.ToUpper
        End Set
    End Property

    ''' <summary>ID and Prefix of Object</summary>    
    Public ReadOnly Property ID() As String
        Get
            Return strPrefix & intId
        End Get
    End Property

    ''' <summary>Collection of all files (filenames) attached to the object</summary>    
    Public ReadOnly Property Attachments() As ArrayList
        Get
            Return colAttachments
        End Get
    End Property

    ''' <summary>Adds a file to the collection of attachments of this object</summary>    
    Public Function AddAttachment(ByVal argFileName As String) As Boolean
        ' ArrayList accepts duplicates, and RemoveAttachment removes only the first occurrence.
        colAttachments.Add(argFileName)
        Return True
    End Function

    ''' <summary>Removes a file from the collection of attachments of this object - will not return an error if you try to remove a file name that is not already contained in the attachments collection</summary>    
    Public Sub RemoveAttachment(ByVal argFileName As String)
        colAttachments.Remove(argFileName)
    End Sub

    Public Sub New(ByVal argPrefix As String)
        strPrefix = argPrefix.ToUpper
        colAttachments = New ArrayList
    End Sub

    Private ObjTransactionLock As New Object

    Public Function CompareTo(ByVal obj As Object) As Integer Implements IComparable.CompareTo
        ' Ordering compares the combined ID as text, not numerically, so "BCR12" sorts before
        ' "BCR9". Throws InvalidCastException if obj is not a ManageInvestObjectBase.
        Return ID.CompareTo(CType(obj, ManageInvestObjectBase).ID)
    End Function
End Class

<Serializable()> _
Public Class BusinessCard
    Inherits ManageInvestObjectBase

    Private enuCardType As BusinessCardType
    Private strCardName As String
    Private addrCardAddress As Address
    Private addrSecAddress As Address

    Private strPhoneAh As String
    Private strPhoneBh As String
    Private strPhoneM As String
    Private strFax As String

    Private strEmail As String
    Private strWeb As String
    Private strNotes As String

    Private blnIsInvestor As Boolean
    Private blnIsBroker As Boolean
    Private blnIsAdvisor As Boolean
    Private blnIsFundManager As Boolean

    ''' <summary>Name of Individual or Company represented by the card</summary>    
    Public Property CardName() As String
        Get
            Return strCardName
        End Get
        Set(ByVal Value As String)
            strCardName = Value
        End Set
    End Property

    ''' <summary>Primary Address of Card (held as an Address object)</summary>    
    Public Property Address() As Address
        Get
            Return addrCardAddress
        End Get
        Set(ByVal Value As Address)
            addrCardAddress = Value
        End Set
    End Property

    ''' <summary>Secondary Address of Card (held as an Address object)</summary>    
    Public Property SecondAddress() As Address
        Get
            Return addrSecAddress
        End Get
        Set(ByVal Value As Address)
            addrSecAddress = Value
        End Set
    End Property

    ''' <summary>Card's primary home phone number</summary>    
    Public Property PhoneAH() As String
        Get
            Return strPhoneAh
        End Get
        Set(ByVal Value As String)
            strPhoneAh = Value
        End Set
    End Property

    ''' <summary>Card's primary business phone number</summary>    
    Public Property PhoneBH() As String
        Get
            Return strPhoneBh
        End Get
        Set(ByVal Value As String)
            strPhoneBh = Value
        End Set
    End Property

    ''' <summary>Card's primary mobile/cellular phone number</summary>    
    Public Property PhoneM() As String
        Get
            Return strPhoneM
        End Get
        Set(ByVal Value As String)
            strPhoneM = Value
        End Set
    End Property

    ''' <summary>Card's primary fax number</summary>    
    Public Property Fax() As String
        Get
            Return strFax
        End Get
        Set(ByVal Value As String)
            strFax = Value
        End Set
    End Property

    ''' <summary>Card's primary email address</summary>    
    Public Property Email() As String
        Get
            Return strEmail
        End Get
        Set(ByVal Value As String)
            strEmail = Value
        End Set
    End Property

    ''' <summary>Card's primary website URL</summary>    
    Public Property Web() As String
        Get
            Return strWeb
        End Get
        Set(ByVal Value As String)
            strWeb = Value
        End Set
    End Property

    ''' <summary>Notes pertaining to the card</summary>    
    Public Property Notes() As String
        Get
            Return strNotes
        End Get
        Set(ByVal Value As String)
            strNotes = Value
        End Set
    End Property

    Public Overloads Overrides Function ToString() As String
        Return strCardName
    End Function

    ''' <summary>Whether the card represents an Individual or a Business</summary>    
    Public Property CardType() As BusinessCardType
        Get
            Return enuCardType
        End Get
        Set(ByVal Value As BusinessCardType)
            enuCardType = Value
        End Set

    End Property

    ''' <summary>Flag identifying whether this card represents an Investor</summary>    
    Public Property IsInvestor() As Boolean
        Get
            Return blnIsInvestor
        End Get
        Set(ByVal Value As Boolean)
            blnIsInvestor = Value
        End Set
    End Property

    ''' <summary>Flag identifying whether this card represents a Broker</summary>    
    Public Property IsBroker() As Boolean
        Get
            Return blnIsBroker
        End Get
        Set(ByVal Value As Boolean)
            blnIsBroker = Value

        End Set
    End Property

    ''' <summary>Flag identifying whether this card represents an Advisor</summary>    
    Public Property IsAdvisor() As Boolean
        Get
            Return blnIsAdvisor
        End Get
        Set(ByVal Value As Boolean)
            blnIsAdvisor = Value
        End Set
    End Property

    ''' <summary>Flag identifying whether this card represents a Fund Manager</summary>    
    Public Property IsFundManager() As Boolean
        Get
            Return blnIsFundManager
        End Get
        Set(ByVal Value As Boolean)
            blnIsFundManager = Value
        End Set
    End Property

    Public Sub New()
        ' Every card's ID starts with "BCR", including Company and Individual cards.
        MyBase.New("BCR")

        IsAdvisor = False
        IsBroker = False
        IsFundManager = False
        IsInvestor = False
    End Sub


    Private ObjTransactionLock As New Object

End Class

<Serializable()> _
Public Class BusinessCardCollection
    Inherits ManageInvestCollectionBase


    Private ObjTransactionLock As New Object

    Public Sub New()
        MyBase.New("BCR")
    End Sub

    Public Sub New(ByVal Prefix As String, ByVal Format As Integer, ByVal MemPrefix As String, ByVal MemFormat As Integer)
        MyBase.New(Prefix, Format)
    End Sub

    ''' <summary>Get the BusinessCard named argument CardName, compared without regard to case (if it is not found, nothing is returned)</summary>    
    ''' <remarks>Use GetCardByID to retrieve entries</remarks>
    Public Function GetCard(ByVal CardName As String) As BusinessCard
        For Each currCard As BusinessCard In Items
            ' Compared case-insensitively but untrimmed. A card whose CardName is Nothing throws
            ' NullReferenceException here, as it does in WouldBeDuplicateName.
            If currCard.CardName.ToUpper.Equals(CardName.ToUpper) Then Return currCard
        Next

        Return Nothing
    End Function

    ''' <summary>Returns the first BusinessCard object found with the named ID value</summary>
    ''' <remarks>Will not return every Card object on file if two have the same ID. Use GetAll to retrieve all objects from the collection</remarks>
    Public Overloads Function GetCardByID(ByVal ID As String) As BusinessCard
        For Each currCard As BusinessCard In Items
            ' IDs are compared exactly, prefix included, such as "BCR12".
            If currCard.ID = ID Then Return currCard
        Next
        Return Nothing
    End Function

    Public Function WouldBeDuplicateName(ByVal argNameToTry As String) As Boolean

        For Each currCard As BusinessCard In Items
            ' Trims and ignores case, so " Smith " clashes with "smith" even though GetCard would
            ' not find it by " Smith ".
            If currCard.CardName.ToUpper.Trim.Equals(argNameToTry.ToUpper.Trim) Then Return True
        Next

        Return False
    End Function

    ''' <summary>Get the BusinessCard named argument CardName (if it is not found, nothing is returned)</summary>    
    Public Function GetCardByCardName(ByVal cardname As String) As BusinessCard
        For Each currcard As BusinessCard In Items
            ' Exact, case-sensitive match, unlike GetCard.
            If currcard.CardName.Equals(cardname) Then Return currcard
        Next
        Return Nothing
    End Function

    Public Overrides Function Add(ByVal argItem As ManageInvestObjectBase) As ManageInvestObjectBase
        'Ensure that if one of these new cards represents an investor, then that there is an account in that entity's ledger
        'set up to draw funds from that new investor
        Dim newCard As BusinessCard = MyBase.Add(argItem)
        ' The base result is converted to BusinessCard unchecked, so only BusinessCard instances
        ' may be added. Account numbers use the ID of the card MyBase.Add returned.
        If newCard.IsInvestor Then
            For Each strCurrAccRef As String In GlobalValues.CurrentEntity.AccountReferences.Keys
                ' The match on "-INV" is case-sensitive and may occur anywhere in the key.
                If Not (strCurrAccRef.IndexOf("-INV") = -1) Then 'This may have held an account set up to link to another card name
                    Dim accCurrSeedAccount As Account = GlobalValues.CurrentEntity.AccountCollection.GetAccount(GlobalValues.CurrentEntity.AccountReferences(strCurrAccRef))
                    ' For example, a reference value of "2100" and card ID "BCR12" give account
                    ' number "2100-BCR12". The name is the seed account's name & " - " & CardName.
                    Dim strAccountNo As String = CStr(GlobalValues.CurrentEntity.AccountReferences(strCurrAccRef)) & "-" & newCard.ID
                    Dim strAccountName As String = accCurrSeedAccount.Name & " - " & newCard.CardName
                    Dim accNewInv As New Account(strAccountNo, "", strAccountName, accCurrSeedAccount.Type, False, newCard.ID, Nothing, Nothing, accCurrSeedAccount, True, False)
                    GlobalValues.CurrentEntity.AccountCollection.Add(accNewInv)

                End If
            Next
        End If

        Return newCard
    End Function

    ''' <summary>
    ''' The previous IsInvestor value is read from the stored card before MyBase.Update. If argCard
    ''' is the very instance already stored, both flags come from one object, and no account is
    ''' opened or unlinked. The stored card is looked up in GlobalValues.CurrentEntity's collection
    ''' and must exist, or OldCard.IsInvestor throws NullReferenceException.
    ''' </summary>
    Public Overrides Function Update(ByVal argCard As ManageInvestObjectBase) As Boolean
        Dim OldCard As BusinessCard = GlobalValues.CurrentEntity.BusinessCardCollection.GetCardByID(argCard.ID)
        Dim newCard As BusinessCard = argCard

        If Not OldCard.IsInvestor AndAlso newCard.IsInvestor Then
            'The card is being changed to be an INVESTOR.
            'create a new corresponding INVESTOR - BANK account in this entity's ledger

            For Each strCurrAccRef As String In GlobalValues.CurrentEntity.AccountReferences.Keys
                If Not (strCurrAccRef.IndexOf("-INV") = -1) Then 'This may have held an account set up to link to another card name
                    Dim accCurrSeedAccount As Account = GlobalValues.CurrentEntity.AccountCollection.GetAccount(GlobalValues.CurrentEntity.AccountReferences(strCurrAccRef))
                    Dim strAccountNo As String = CStr(GlobalValues.CurrentEntity.AccountReferences(strCurrAccRef)) & "-" & newCard.ID
                    Dim strAccountName As String = accCurrSeedAccount.Name & " - " & newCard.CardName
                    Dim accNewInv As New Account(strAccountNo, "", strAccountName, accCurrSeedAccount.Type, False, newCard.ID, Nothing, Nothing, accCurrSeedAccount, True, False)
                    GlobalValues.CurrentEntity.AccountCollection.Add(accNewInv)
                End If
            Next
        ElseIf OldCard.IsInvestor AndAlso Not newCard.IsInvestor Then
            'The card is no longer an investor. any account links out to it will be updated
            For Each strCurrAccRef As String In GlobalValues.CurrentEntity.AccountReferences.Keys
                If Not (strCurrAccRef.IndexOf("-INV") = -1) Then 'This may have held an account set up to link to another card name
                    Dim accCurrSeedAccount As Account = GlobalValues.CurrentEntity.AccountCollection.GetAccount(GlobalValues.CurrentEntity.AccountReferences(strCurrAccRef))
                    ' The number is rebuilt exactly as Add built it, reference value & "-" & card
                    ' ID. If the card's ID changed while it was an investor, a different account
                    ' number is looked up.
                    Dim strAccountNo As String = CStr(GlobalValues.CurrentEntity.AccountReferences(strCurrAccRef)) & "-" & OldCard.ID

                    Dim accUpdateAccount As Account = GlobalValues.CurrentEntity.AccountCollection.GetAccount(strAccountNo)
                    accUpdateAccount.CardID = "" 'It still has its DO_NOT_LINK flag set.
                    GlobalValues.CurrentEntity.AccountCollection.Update(accUpdateAccount)
                End If
            Next

        End If
        ' Runs after the account changes, which compared against the card as it was stored before
        ' this update.
        Return MyBase.Update(argCard)

    End Function

    ''' <summary>Return an ArrayList of those BusinessCards in the collection that represent Investors</summary>
    Public ReadOnly Property InvestorsOnly() As ArrayList
        Get
            ' A new list is built on each read. A card with several role flags appears in each
            ' matching list.
            Dim Results As New ArrayList
            For Each Ent As BusinessCard In Items
                If Ent.IsInvestor Then Results.Add(Ent)
            Next
            Return Results
        End Get
    End Property

    ''' <summary>Return an ArrayList of those BusinessCards in the collection that represent Brokers</summary>    
    Public ReadOnly Property BrokersOnly() As ArrayList
        Get
            Dim Results As New ArrayList
            For Each Ent As BusinessCard In Items
                If Ent.IsBroker Then Results.Add(Ent)
            Next
            Return Results
        End Get
    End Property

    ''' <summary>Return an ArrayList of those BusinessCards in the collection that represent Advisors</summary>    
    Public ReadOnly Property AdvisorsOnly() As ArrayList
        Get
            Dim Results As New ArrayList
            For Each Ent As BusinessCard In Items
                If Ent.IsAdvisor Then Results.Add(Ent)
            Next
            Return Results
        End Get
    End Property

    ''' <summary>Return an ArrayList of those BusinessCards in the collection that represent Fund Managers</summary>    
    Public ReadOnly Property FundManagersOnly() As ArrayList
        Get
            Dim Results As New ArrayList
            For Each Ent As BusinessCard In Items
                If Ent.IsFundManager Then Results.Add(Ent)
            Next

            Return Results
        End Get
    End Property
End Class

<Serializable()> _
Public Class BusinessCardComparer
    Implements IComparer

    Public Overloads Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
        ' Culture-sensitive comparison of CardName. A Nothing CardName on x throws
        ' NullReferenceException.
        Return CType(x, BusinessCard).CardName.CompareTo(CType(y, BusinessCard).CardName)
    End Function
End Class

<Serializable()> _
Public Class Company
    Inherits BusinessCard

    Private strCompanyName As String
    Private strReferenceOne As String
    Private strReferenceTwo As String
    Private strContactPerson As String

    ''' <summary>The legal name of the company. Will usually be the same as the CardName property, but not necessarily</summary>
    Public Property CompanyName() As String
        Get
            Return strCompanyName
        End Get
        Set(ByVal Value As String)
            strCompanyName = Value
        End Set
    End Property

    ''' <summary>Company Reference One - normally one of the company's defining number identifiers</summary>
    Public Property ReferenceOne() As String
        Get
            Return strReferenceOne
        End Get
        Set(ByVal Value As String)
            strReferenceOne = Value
        End Set
    End Property

    ''' <summary>Company Reference Two - normally one of the company's defining number identifiers</summary>    
    Public Property ReferenceTwo() As String
        Get
            Return strReferenceTwo
        End Get
        Set(ByVal Value As String)
            strReferenceTwo = Value
        End Set
    End Property

    ''' <summary>Best contact person at the company for the end user</summary>    
    Public Property ContactPerson() As String
        Get
            Return strContactPerson
        End Get
        Set(ByVal Value As String)
            strContactPerson = Value
        End Set
    End Property

    Public Sub New(ByVal argCardName As String, ByVal argCompanyName As String)
        MyBase.New()
        ' Set after MyBase.New so Business is the final value.
        CardType = BusinessCardType.Business
        CardName = argCardName
        strCompanyName = argCompanyName
    End Sub

    Public Sub New()
        MyBase.new()
        CardType = BusinessCardType.Business
        CompanyName = ""
    End Sub

    Private ObjTransactionLock As New Object

End Class

<Serializable()> _
Public Class Individual
    Inherits BusinessCard

    Private strTitle As String
    Private enuGender As Gender
    Private strFirstName As String
    Private strMiddlename As String
    Private strSurname As String
    Private dteDob As Date

    ''' <summary>Title of the individual ('Mr','Mrs','Ms','Miss','Dr')</summary>    
    Public Property Title() As String
        Get
            Return strTitle
        End Get
        Set(ByVal Value As String)
            strTitle = Value
        End Set
    End Property

    ''' <summary>Gender of the individual ('Male' or 'Female')</summary>
    Public Property Gender() As Gender
        Get
            Return enuGender
        End Get
        Set(ByVal Value As Gender)
            enuGender = Value
        End Set
    End Property

    ''' <summary>Individual's given name</summary>
    Public Property Firstname() As String
        Get
            Return strFirstName
        End Get
        Set(ByVal Value As String)
            strFirstName = Value
        End Set
    End Property

    ''' <summary>Individual's middle name (if any - may be empty)</summary>
    Public Property MiddleName() As String
        Get
            Return strMiddlename
        End Get
        Set(ByVal Value As String)
            strMiddlename = Value
        End Set
    End Property

    ''' <summary>Individual's surname</summary>
    Public Property Surname() As String
        Get
            Return strSurname
        End Get
        Set(ByVal Value As String)
            strSurname = Value
        End Set
    End Property

    ''' <summary>Individual's DOB</summary>
    Public Property DOB() As Date
        Get
            Return dteDob
        End Get
        Set(ByVal Value As Date)
            dteDob = Value
        End Set
    End Property

    Public Sub New(ByVal argCardName As String, ByVal argFirstname As String, ByVal argSurname As String)
        MyBase.new()
        CardType = BusinessCardType.Individual
        Firstname = argFirstname
        Surname = argSurname
        CardName = argCardName
    End Sub

    Public Sub New()
        MyBase.new()
        CardType = BusinessCardType.Individual
        Firstname = ""
        ' CardName stays Nothing after this constructor, yet the name lookups in
        ' BusinessCardCollection call ToUpper on it.
        Surname = ""
    End Sub

    Private ObjTransactionLock As New Object

End Class

' Calendar event
<Serializable()> _
Public Class CalendarEvent
    Inherits ManageInvestObjectBase
    Implements IComparable

    Private ObjEventDate As DateTime
    ''' <summary>
    ''' The default holds 24 empty strings, one per hour from index 0 to 23. The collection's merge
    ''' and compare loops index all 24.
    ''' </summary>
    Private ObjEventText() As String = {"", "", "", "", "", _
                                        "", "", "", "", "", _
                                        "", "", "", "", "", _
                                        "", "", "", "", "", _
                                        "", "", "", ""}

    Private ObjEventTag As Object

    ''' <summary>Event Time - time and day occurrence of calendar event</summary>
    Public Property DateTimeOfEvent() As DateTime
        Get
            Return ObjEventDate
        End Get
        Set(ByVal value As DateTime)
            ObjEventDate = value
        End Set
    End Property

    ''' <summary>Array of strings containing the text contents of the event</summary>
    Public Property Text() As String()
        Get
            Return ObjEventText
        End Get

        Set(ByVal value As String())
            ObjEventText = value
        End Set
    End Property

    ''' <summary>Tag that can be used to identify the event</summary>
    Public Property Tag() As Object
        Get
            Return ObjEventTag
        End Get
        Set(ByVal value As Object)
            ObjEventTag = value
        End Set
    End Property

    Sub New(ByVal D As DateTime, ByVal notes() As String)
        MyBase.New("CLE")
        DateTimeOfEvent = D
        ' The notes array is stored as given, possibly Nothing, replacing the 24-slot default.
        Text = notes
    End Sub

    ''' <summary>Whether this object is equal to the argument Obj</summary>
    ''' <returns>Returns True if equal, else return false.</returns>
    Function ISEqualTO(ByVal obj As CalendarEvent) As Boolean
        ' ID includes the "CLE" prefix. Two events match only at the same instant with the same
        ' prefix-plus-IdNo value. Passing Nothing throws NullReferenceException.
        Return (DateTimeOfEvent = obj.DateTimeOfEvent) AndAlso (ID.Equals(obj.ID))
    End Function

    Private ObjTransactionLock As New Object

    ''' <summary>
    ''' Re-implementing IComparable here makes ArrayList.Sort order events by date instead of by the
    ''' base class's ID. Throws InvalidCastException if Obj is not a CalendarEvent.
    ''' </summary>
    Public Function CompareTo(ByVal Obj As Object) As Integer Implements System.IComparable.CompareTo
        Return DateTimeOfEvent.CompareTo(CType(Obj, CalendarEvent).DateTimeOfEvent)
    End Function
End Class

' A collection of events
<Serializable()> _
Public Class CalendarEventCollection

    Private _Collitems As Hashtable
    Private ObjTransactionLock As New Object

    'Return a list of all Events which take place on a given date WITH A PRECISION OF THE HOUR OF DT.
    Public Function FindByDateWPrecOFHour(ByVal DT As Date) As ArrayList
        ' Minutes and seconds are ignored. With DT at 10:00, keys at 10:05 and 10:50 that day both
        ' match, but 11:00 does not. Results hold CalendarEvent values, not keys.
        Dim Results As New ArrayList
        Dim CurrDT As DateTime

        For Each CurrDT In Me._Collitems.Keys
            If CurrDT.Day = DT.Day AndAlso _
            CurrDT.Month = DT.Month AndAlso _
            CurrDT.Year = DT.Year AndAlso _
            CurrDT.Hour = DT.Hour Then
                Results.Add(Me._Collitems.Item(CurrDT))
            End If
        Next
        Return Results
    End Function

    ''' <summary>
    ''' Deletes the entry keyed by the argument's exact DateTimeOfEvent only when the same-day
    ''' comparison leaves mRetVal True. Removing a key that is absent from a Hashtable does nothing.
    ''' </summary>
    Public Function Remove(ByVal Obj As CalendarEvent) As Boolean
        Dim mycurrentdatetime As DateTime

        Dim mRetVal As Boolean = False

        Dim mToReplaceDate As DateTime = Obj.DateTimeOfEvent

        For Each mycurrentdatetime In Me._Collitems.Keys
            If mycurrentdatetime.Day = mToReplaceDate.Day And _
            mycurrentdatetime.Month = mToReplaceDate.Month And _
            mycurrentdatetime.Year = mToReplaceDate.Year Then
                Dim myindex As Integer = 0

                ' Two Nothing arrays count as equal; one Nothing and one filled count as
                ' different.
                If CType(Me._Collitems.Item(mycurrentdatetime), CalendarEvent).Text IsNot Nothing AndAlso Obj.Text IsNot Nothing Then
                    ' Each text array must hold at least 24 entries, one per hour, or indexing
                    ' throws IndexOutOfRangeException.
                    mRetVal = True
                    While myindex < 24
                        If Not CType(Me._Collitems.Item(mycurrentdatetime), CalendarEvent).Text(myindex).Equals(Obj.Text(myindex)) Then
                            mRetVal = False
                        End If
                        myindex += 1
                    End While
                ElseIf CType(Me._Collitems.Item(mycurrentdatetime), CalendarEvent).Text IsNot Nothing Then
                    mRetVal = False
                ElseIf Obj.Text IsNot Nothing Then
                    mRetVal = False
                Else
                    mRetVal = True
                End If
                If mRetVal Then Exit For
            End If
        Next

        If mRetVal Then
            Me._Collitems.Remove(Obj.DateTimeOfEvent)
            Return True
        Else
            Return False
        End If
    End Function

    Public Sub Replace(ByVal Obj As CalendarEvent)
        'We are removing THIS day's appointments, (though more than one appointment may fall on a given day, each stored by a different key)
        'and replacing them with the text and appointments contained in the event Obj
        Dim OldCalEv As DateTime
        Dim currEv As DateTime
        For Each currEv In Me._Collitems.Keys
            ' If several keys share the day, only the last one enumerated is taken. Add then
            ' merges with any that remain.
            If currEv.Year = Obj.DateTimeOfEvent.Year And currEv.Month = Obj.DateTimeOfEvent.Month And currEv.Day = Obj.DateTimeOfEvent.Day Then OldCalEv = currEv
        Next
        ' OldCalEv keeps its default DateTime.MinValue when no key matched, and comparing with
        ' Nothing tests for that default.
        If Not OldCalEv = Nothing Then Me._Collitems.Remove(OldCalEv)
        Me.Add(Obj)
    End Sub

    ''' <summary>
    ''' Events are merged per day. Hour slots 0 to 23 of the argument take any differing text from a
    ''' same-day event already stored, placed first with a line break. For example, stored "Call
    ''' bank" and new "Lunch" at index 9 become "Call bank" &amp; CrLf &amp; "Lunch". Slots with
    ''' equal text are not doubled.
    ''' </summary>
    Public Sub Add(ByVal Obj As CalendarEvent)
        'For this new event object Obj
        'We are removing THIS day's appointments, (though more than one appointment may fall on a given day, each stored by a different key)
        'and replacing them with the text and appointments contained in the event Obj
        'BUT we are keeping the Text() existing already in the day event stored at that key, without replacing it with the empty field of the argument event

        Dim mAlreadyhadevent As Boolean = False
        ' Only the last same-day event met during enumeration is removed. Hashtable order is not
        ' defined, so with several events on one day, which one is removed cannot be predicted.
        Dim mToRemove As CalendarEvent
        Dim mToAddTextArray() As String = {"", "", "", "", "", _
                                           "", "", "", "", "", _
                                           "", "", "", "", "", _
                                           "", "", "", "", "", _
                                           "", "", "", ""}
        Dim mIndex As Integer
        Dim mCurrEv As CalendarEvent

        For Each mCurrEv In Me._Collitems.Values
            If mCurrEv.DateTimeOfEvent.Day = Obj.DateTimeOfEvent.Day And mCurrEv.DateTimeOfEvent.Month = Obj.DateTimeOfEvent.Month And mCurrEv.DateTimeOfEvent.Year = Obj.DateTimeOfEvent.Year Then
                Dim i As Integer = 0
                If Obj.Text IsNot Nothing Then
                    While (i < 24)
                        Dim oarg As String = Obj.Text(i)
                        If oarg = "" Then
                            Obj.Text(i) = mCurrEv.Text(i)
                        Else
                            If mCurrEv.Text(i).Equals(Obj.Text(i)) Then
                                'Nothing to do
                            Else
                                mToAddTextArray(i) = mCurrEv.Text(i)
                            End If
                        End If
                        i = i + 1
                    End While
                End If
                mAlreadyhadevent = True
                mToRemove = mCurrEv
            End If
        Next

        ' Removal waits until after the loop because changing a Hashtable while enumerating it
        ' makes the enumerator throw InvalidOperationException.
        If mAlreadyhadevent And (Not mToRemove Is Nothing) Then
            Me.Remove(mToRemove)
        End If

        mIndex = 0
        While (mIndex < 24)
            ' This writes into the argument's own array, so the caller's Text array changes too.
            ' Both arrays need at least 24 entries.
            If mToAddTextArray(mIndex).Trim.Length > 0 Then Obj.Text(mIndex) = mToAddTextArray(mIndex) & ControlChars.CrLf & Obj.Text(mIndex)
            mIndex = mIndex + 1
        End While

        ' Assigning through the key replaces any event still stored at the same DateTimeOfEvent.
        Me._Collitems(Obj.DateTimeOfEvent) = Obj
    End Sub

    'Return a list of all the Events in me, sorted chronologically or in reverse chronological order:
    Public Function GetAllEvents(ByVal ArgSortFlag As Boolean) As ArrayList
        Dim retarrref As New ArrayList()
        Dim mycurrentdatetime As DateTime

        For Each mycurrentdatetime In Me._Collitems.Keys
            retarrref.Add(Me._Collitems.Item(mycurrentdatetime))
        Next

        ' Sort uses CalendarEvent.CompareTo, so every stored value must be a CalendarEvent.
        If ArgSortFlag Then
            'Sort the events into chronological order
            retarrref.Sort()

        Else
            'Order the events in reverse chron order
            retarrref.Sort()
            ' Reverse order is built by copying the ascending list backwards. Events on the 1st,
            ' 2nd and 3rd come back as 3rd, 2nd, 1st.
            Dim retsort As New ArrayList
            Dim mPos As Integer = retarrref.Count - 1
            While (mPos >= 0)
                retsort.Add(retarrref(mPos))
                mPos = mPos - 1
            End While
            retarrref = retsort
        End If

        Return retarrref
    End Function

    Public Function Count() As Integer
        Return Me._Collitems.Count
    End Function

    Public Sub New()
        Me._Collitems = New Hashtable
    End Sub
End Class
