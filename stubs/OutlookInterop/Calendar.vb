' Stand-in for the calendar program's interop types (namespace OutlookInterop) that FrmCalendar
' uses: Application, NameSpace, MAPIFolder, Items, AppointmentItem, OlDefaultFolders, OlItemType.
' There is no calendar program here, so the default calendar is a local file of appointments
' (Calendar.xml in the user's local application-data folder, under OutlookInterop): saved items
' are written to it and the folder's items are read back from it.
Imports System.Globalization
Imports System.IO
Imports System.Linq
Imports System.Text.RegularExpressions
Imports System.Xml.Linq

Namespace OutlookInterop

    Public Enum OlDefaultFolders
        olFolderCalendar = 9
    End Enum

    Public Enum OlItemType
        olAppointmentItem = 1
    End Enum

    Public Class Application

        Public Function GetNamespace(ByVal Type As String) As [NameSpace]
            If Not String.Equals(Type, "MAPI", StringComparison.OrdinalIgnoreCase) Then Throw New ArgumentException("Unknown namespace type: " & Type)
            Return New [NameSpace]()
        End Function

        Public Function CreateItem(ByVal ItemType As OlItemType) As Object
            If ItemType <> OlItemType.olAppointmentItem Then Throw New ArgumentException("Unsupported item type: " & ItemType.ToString())
            Return New AppointmentItem()
        End Function

        Public Sub Quit()
        End Sub
    End Class

    Public Class [NameSpace]

        Private blnLoggedOn As Boolean

        Public Sub Logon(Optional ByVal Profile As Object = Nothing, Optional ByVal Password As Object = Nothing, Optional ByVal ShowDialog As Object = Nothing, Optional ByVal NewSession As Object = Nothing)
            Me.blnLoggedOn = True
        End Sub

        Public Sub Logoff()
            Me.blnLoggedOn = False
        End Sub

        Public Function GetDefaultFolder(ByVal FolderType As OlDefaultFolders) As MAPIFolder
            If FolderType <> OlDefaultFolders.olFolderCalendar Then Throw New ArgumentException("Unsupported folder: " & FolderType.ToString())
            Return New MAPIFolder()
        End Function
    End Class

    Public Class MAPIFolder

        ''' <summary>The appointments as they stand in the store now.</summary>
        Public ReadOnly Property Items() As Items
            Get
                Return New Items(CalendarStore.Load())
            End Get
        End Property
    End Class

    Public Class Items
        Implements IEnumerable

        Private ReadOnly colItems As List(Of AppointmentItem)

        Friend Sub New(ByVal argItems As List(Of AppointmentItem))
            Me.colItems = argItems
        End Sub

        Public Property IncludeRecurrences As Boolean

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.colItems.Count
            End Get
        End Property

        ''' <summary>Sorts by one property, written as "[Start]".</summary>
        Public Sub Sort(ByVal [Property] As String, Optional ByVal Descending As Object = False)
            Dim strName As String = [Property].Trim().TrimStart("["c).TrimEnd("]"c)
            Dim objSorted As List(Of AppointmentItem) = Me.colItems.OrderBy(Function(i) i.GetValue(strName)).ToList()
            If Convert.ToBoolean(Descending) Then objSorted.Reverse()
            Me.colItems.Clear()
            Me.colItems.AddRange(objSorted)
        End Sub

        ''' <summary>
        ''' The first item that fits a filter of terms like [Start] = '5/22/2007 10:00 AM' joined by
        ''' "and"; Nothing when none fits. Dates compare to the minute.
        ''' </summary>
        Public Function Find(ByVal Filter As String) As Object
            Dim colTerms As New List(Of Tuple(Of String, String))
            For Each strTerm As String In Regex.Split(Filter, "\s+and\s+", RegexOptions.IgnoreCase)
                Dim objMatch As Match = Regex.Match(strTerm, "^\s*\[(\w+)\]\s*=\s*'(.*)'\s*$")
                If Not objMatch.Success Then Throw New ArgumentException("Cannot parse the condition: " & strTerm)
                colTerms.Add(Tuple.Create(objMatch.Groups(1).Value, objMatch.Groups(2).Value))
            Next
            Return Me.colItems.FirstOrDefault(Function(i) colTerms.All(Function(t) i.Fits(t.Item1, t.Item2)))
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Me.colItems.GetEnumerator()
        End Function
    End Class

    Public Class AppointmentItem

        Private datStart As DateTime = DateTime.Now.Date.AddHours(DateTime.Now.Hour + 1)
        Private intDuration As Integer = 30

        Friend Property EntryID As String

        Public Property Subject As String = String.Empty
        Public Property Body As String = String.Empty
        Public Property ReminderSet As Boolean
        Public Property ReminderPlaySound As Boolean

        Public Property Start() As DateTime
            Get
                Return Me.datStart
            End Get
            Set(ByVal value As DateTime)
                Me.datStart = value
            End Set
        End Property

        ''' <summary>Moving the end keeps the start and changes the duration.</summary>
        Public Property [End]() As DateTime
            Get
                Return Me.datStart.AddMinutes(Me.intDuration)
            End Get
            Set(ByVal value As DateTime)
                Me.intDuration = CInt((value - Me.datStart).TotalMinutes)
            End Set
        End Property

        ''' <summary>Minutes.</summary>
        Public Property Duration() As Integer
            Get
                Return Me.intDuration
            End Get
            Set(ByVal value As Integer)
                Me.intDuration = value
            End Set
        End Property

        ''' <summary>Writes the item to the calendar file, in place of its earlier version.</summary>
        Public Sub Save()
            If Me.EntryID Is Nothing Then Me.EntryID = Guid.NewGuid().ToString("N")
            CalendarStore.Save(Me)
        End Sub

        Friend Function GetValue(ByVal argName As String) As IComparable
            Select Case argName.ToLowerInvariant()
                Case "start" : Return Me.Start
                Case "end" : Return Me.End
                Case "duration" : Return Me.Duration
                Case "subject" : Return Me.Subject
                Case "body" : Return Me.Body
                Case Else : Throw New ArgumentException("Unknown property: " & argName)
            End Select
        End Function

        Friend Function Fits(ByVal argName As String, ByVal argValue As String) As Boolean
            Dim objValue As IComparable = Me.GetValue(argName)
            If TypeOf objValue Is DateTime Then
                Dim datValue As DateTime
                Dim strValue As String = Regex.Replace(argValue.Trim(), "\s+", " ")
                If Not DateTime.TryParse(strValue, CultureInfo.GetCultureInfo("en-US"), DateTimeStyles.None, datValue) AndAlso _
                   Not DateTime.TryParse(strValue, CultureInfo.CurrentCulture, DateTimeStyles.None, datValue) Then
                    Throw New ArgumentException("Cannot parse the date: " & argValue)
                End If
                Dim datItem As DateTime = DirectCast(objValue, DateTime)
                Return datItem.AddSeconds(-datItem.Second).AddMilliseconds(-datItem.Millisecond) = datValue.AddSeconds(-datValue.Second)
            End If
            Return String.Equals(Convert.ToString(objValue, CultureInfo.InvariantCulture), argValue, StringComparison.OrdinalIgnoreCase)
        End Function
    End Class

    ''' <summary>The calendar file: one element per appointment.</summary>
    Friend NotInheritable Class CalendarStore

        Private Shared ReadOnly objLock As New Object

        Friend Shared ReadOnly Property FilePath() As String
            Get
                Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData, Environment.SpecialFolderOption.Create), "OutlookInterop", "Calendar.xml")
            End Get
        End Property

        Friend Shared Function Load() As List(Of AppointmentItem)
            SyncLock objLock
                Dim colItems As New List(Of AppointmentItem)
                If Not File.Exists(FilePath) Then Return colItems
                For Each objElement As XElement In XDocument.Load(FilePath).Root.Elements("Appointment")
                    Dim objItem As New AppointmentItem()
                    objItem.EntryID = CStr(objElement.Attribute("EntryID"))
                    objItem.Start = DateTime.Parse(CStr(objElement.Element("Start")), CultureInfo.InvariantCulture)
                    objItem.Duration = CInt(objElement.Element("Duration"))
                    objItem.Subject = CStr(objElement.Element("Subject"))
                    objItem.Body = CStr(objElement.Element("Body"))
                    objItem.ReminderSet = CBool(objElement.Element("ReminderSet"))
                    objItem.ReminderPlaySound = CBool(objElement.Element("ReminderPlaySound"))
                    colItems.Add(objItem)
                Next
                Return colItems
            End SyncLock
        End Function

        Friend Shared Sub Save(ByVal argItem As AppointmentItem)
            SyncLock objLock
                Dim colItems As List(Of AppointmentItem) = Load()
                Dim intIndex As Integer = colItems.FindIndex(Function(i) i.EntryID = argItem.EntryID)
                If intIndex >= 0 Then colItems(intIndex) = argItem Else colItems.Add(argItem)
                Directory.CreateDirectory(Path.GetDirectoryName(FilePath))
                Dim objRoot As New XElement("Calendar", colItems.Select(Function(i) New XElement("Appointment", _
                    New XAttribute("EntryID", i.EntryID), _
                    New XElement("Start", i.Start.ToString("yyyy-MM-ddTHH:mm:ss", CultureInfo.InvariantCulture)), _
                    New XElement("Duration", i.Duration), _
                    New XElement("Subject", i.Subject), _
                    New XElement("Body", i.Body), _
                    New XElement("ReminderSet", i.ReminderSet), _
                    New XElement("ReminderPlaySound", i.ReminderPlaySound))))
                Dim objDoc As New XDocument(objRoot)
                objDoc.Save(FilePath)
            End SyncLock
        End Sub
    End Class

End Namespace
