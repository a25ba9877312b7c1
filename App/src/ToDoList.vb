#Region "Task Classes"
<Serializable()> Public Class Task : Inherits ManageInvestObjectBase

#Region "Local Variables"

    Private TTask As String
    Private TImportance As String
    Private TTaskDate As Date
    Private TReminder As Boolean
    Private TReminderDate As Date
    Private TCompleted As Boolean
#End Region

#Region "properties"
    Public Property task() As String
        Get
            Return TTask
        End Get
        Set(ByVal Value As String)
            TTask = Value
        End Set
    End Property
    Public Property TaskDate() As Date
        Get
            Return TTaskDate
        End Get
        Set(ByVal Value As Date)
            TTaskDate = Value
        End Set
    End Property
    Public Property Completed() As Boolean
        Get
            Return TCompleted
        End Get
        Set(ByVal Value As Boolean)
            TCompleted = Value
        End Set
    End Property
    Public Property Importance() As String
        Get
            Return TImportance
        End Get
        Set(ByVal Value As String)
            TImportance = Value
        End Set
    End Property
    Public Property Reminder() As Boolean
        Get
            Return TReminder
        End Get
        Set(ByVal Value As Boolean)
            TReminder = Value
        End Set
    End Property
    Public Property RemiderDate() As Date
        Get
            Return TReminderDate
        End Get
        Set(ByVal Value As Date)
            TReminderDate = Value
        End Set
    End Property
#End Region

#Region "Initialisation"
    ''' <summary>
    ''' TaskDate and Completed are not set here and keep their defaults.
    ''' </summary>
    Sub New(ByVal Task As String, ByVal Importance As String, ByVal Reminder As Boolean, ByVal ReminderDate As Date)
        MyBase.New("TSK")
        TTask = Task
        TImportance = Importance
        TReminder = Reminder
        TReminderDate = ReminderDate
    End Sub

    Sub New()
        MyBase.New("TSK")

    End Sub
#End Region

#Region "Transaction Lock attributes"

    Private ObjTransactionLock As New Object

#End Region

#Region "Support Stuff"

    Public Overrides Function ToString() As String
        ' Example: task "Call the bank about loan" with importance "3" gives "Call the bank a... -
        ' 3".
        If Me.task.Length > 15 Then
            Return Me.task.Substring(0, 15) & "... - " & Me.Importance
        Else
            Return Me.task & " - " & Me.Importance
        End If
    End Function

#End Region

End Class

<Serializable()> Public Class ToDoList : Inherits ManageInvestCollectionBase

#Region "Methods"

    Public Function TasksByDate(ByVal D As Date, Optional ByVal SortByImportance As Boolean = False) As ArrayList
        Dim ArrTasks As New ArrayList
        For Each TaskItem As Task In GlobalValues.CurrentEntity.ToDoList.Items
            ' Compares the date part of the reminder with the whole of D, time included. So D must
            ' be a midnight value, or nothing matches.
            If TaskItem.RemiderDate.Date.Equals(D) Then ArrTasks.Add(TaskItem)
        Next
        If SortByImportance Then
            Return Utilities.SortTasksByImportance(ArrTasks)
        Else
            Return ArrTasks
        End If

    End Function

    Public Function TasksByImportance(ByVal Imp As Short, Optional ByVal IncludeAbove As Boolean = False) As ArrayList
        Dim ArrTasks As New ArrayList
        If IncludeAbove Then
            For Each TaskItem As Task In GlobalValues.CurrentEntity.ToDoList.Items
                ' Each Importance string is converted to Short, and a non-numeric value throws
                ' InvalidCastException. Example: with Imp 3 and IncludeAbove, tasks with
                ' importance "3" and "4" are picked but not "2".
                If CType(TaskItem.Importance, Short) >= Imp Then ArrTasks.Add(TaskItem)
            Next
        Else
            For Each TaskItem As Task In GlobalValues.CurrentEntity.ToDoList.Items
                If CType(TaskItem.Importance, Short) = Imp Then ArrTasks.Add(TaskItem)
            Next
        End If

        Return ArrTasks
    End Function

    Public ReadOnly Property Tasks() As ArrayList
        Get
            Return Me.Items
        End Get
    End Property

    Public Sub UpdateTask(ByVal T As Task)

        ' Remove the existing item, then add the updated one
        For Each Item As Task In Me.Items
            ' Matches on ID. When no task matches, nothing is removed or added.
            If T.ID = Item.ID Then
                Me.Remove(Item)
                Me.Add(T)
                ' Leaves the loop at once after changing the list, so the enumeration never
                ' continues over the altered collection.
                Exit For
            End If
        Next
    End Sub

    Public Function MaxID() As Decimal

        Dim L As Short = 0
        For Each t As Task In Me.Items
            ' Each ID is read from its fourth character on and parsed as a number; for example, a
            ' tail of "00042" gives 42. A non-numeric tail throws FormatException, and a value
            ' above 32767 overflows the Short. An empty list returns 0.
            If Decimal.Parse(t.ID.Substring(3)) > L Then L = CShort(Decimal.Parse(t.ID.Substring(3)))
        Next
        Return CType(L, Decimal)
    End Function

    Public Function GetByDateOn(ByVal D As Date) As ArrayList

        Dim ARetval As New ArrayList
        For Each t As Task In Me.Items
            ' Compares the full date and time, so reminders at or before D are included. Passing
            ' the end of a day therefore catches that whole day.
            If t.RemiderDate <= D Then
                ARetval.Add(t)
            End If
        Next
        Return ARetval

    End Function

#End Region

#Region "Init"

    Sub New()
        MyBase.New("TSK", 5)

    End Sub


#End Region

#Region "Transaction Lock Attributes"
    Private ObjTransactionLock As New Object

#End Region

End Class

#End Region
