' Completes typed text against a list of names, then, when focus leaves, turns the final text into
' an object from a lookup table and exposes it through Tag. InitializeValues fills colValues with
' the candidate strings and hshItems with the string-to-object map, based on AutoTextBoxType and
' the current entity. Until it is called both stay empty, so every Leave shows "-- None --". Each
' base event is handled here first and then re-raised through the same-named events declared
' below. ReadOnly is cleared on click and focus, and set again on leave.
Partial Public Class AutoTextBox

    Private colValues As ArrayList = New ArrayList
    ''' <summary>
    ''' True while this control assigns Text itself or while Back/Delete is held down; the
    ''' TextChanged handler then skips completion.
    ''' </summary>
    Private blnUpdate As Boolean = False
    Private strChoiceFile As String = ""
    Private blnInit As Boolean = True
    Private hshItems As New Hashtable
    Private objTipProvider As ManageInvestToolTip
    Private enuType As AutoTextBoxType

    Public Event TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
    Public Event KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
    Public Event Click(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event Leave(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event TagChanged(ByVal ObjTag As Object)
    Public Property ChoiceFile() As String
        Get
            Return strChoiceFile
        End Get
        Set(ByVal Value As String)
            strChoiceFile = Value
        End Set
    End Property

    Public Property AutoTextBoxType() As AutoTextBoxType
        Get
            Return enuType
        End Get
        Set(ByVal Value As AutoTextBoxType)
            enuType = Value
        End Set
    End Property

    'Checks to see if the key is already present in the array list
    Private Function AlreadyListed() As Boolean
        ' Empty text counts as listed, because IndexOf("") returns 0 for every entry.
        For Each strTempValue As String In colValues
            If strTempValue.ToUpper.IndexOf(Me.Text.ToUpper) = 0 Then
                Return True
            End If
        Next
        Return False
    End Function

    'Code to auto-complete a user's entry
    Private Sub AutoCompleteTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.TextChanged

        ' The tooltip provider is created on the first text change, and each later change removes
        ' its previous tips.
        If objTipProvider IsNot Nothing Then
            objTipProvider.RemoveAll()
        Else
            objTipProvider = New ManageInvestToolTip
            objTipProvider.InitialDelay = 1200
        End If

        Dim blnFound As Boolean = False
        Dim strTempValue As String

        Dim strTempText As String = Text.Trim.ToUpper

        ' Completion is skipped when the trimmed text is empty or blnUpdate is set, but
        ' TextChanged is still raised.
        If Not (strTempText <> "" AndAlso Not blnUpdate) Then
            RaiseEvent TextChanged(sender, e)
            Exit Sub
        End If

        For Each strTempValue In colValues
            ' The first value in list order that starts with the typed text wins. For example,
            ' "ac" against "Acme Ltd" sets Text to "Acme Ltd" and selects the 6 characters after
            ' position 2, so the next keystroke overwrites the suggestion.
            If strTempValue.ToUpper.IndexOf(strTempText) = 0 Then
                ' Assigning Text re-enters this handler, and the flag makes that nested call only
                ' raise TextChanged.
                blnUpdate = True
                Me.Text = strTempValue
                Me.SelectionStart = strTempText.Length
                Me.SelectionLength = strTempValue.Length - strTempText.Length
                blnFound = True
                blnUpdate = False
            End If
            If blnFound Then Exit For
        Next

        objTipProvider.SetToolTip(Me, Me.Text)
        RaiseEvent TextChanged(sender, e)
    End Sub

    Private Sub AutoCompleteTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        ' While a deleting key is held, completion is suppressed so removed characters are not
        ' filled back in; KeyUp clears the flag.
        If e.KeyValue = Keys.Back OrElse e.KeyValue = Keys.Delete Then
            blnUpdate = True
        End If
        RaiseEvent KeyDown(sender, e)
    End Sub

    Private Sub AutoCompleteTextBox_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        If e.KeyValue = Keys.Back OrElse e.KeyValue = Keys.Delete Then
            blnUpdate = False
        End If
        RaiseEvent KeyUp(sender, e)
    End Sub

    Public Sub InitializeValues()
        'choices initialized here
        If GlobalValues.CurrentEntity IsNot Nothing Then
            ' Each branch rebuilds both collections. Hashtable.Add throws if two cards share a
            ' name. In the Account branch, hshItems refers to the collection's own hashtable, and
            ' the completion order follows that table's key order.
            Select Case AutoTextBoxType
                Case AutoTextBoxType.BusinessCard
                    colValues.Clear()
                    hshItems = New Hashtable
                    For Each objCard As BusinessCard In GlobalValues.CurrentEntity.BusinessCardCollection.Items
                        colValues.Add(objCard.CardName)
                        hshItems.Add(objCard.CardName, objCard)
                    Next
                Case AutoTextBoxType.Investor
                    colValues.Clear()
                    hshItems = New Hashtable
                    For Each objCard As BusinessCard In GlobalValues.CurrentEntity.BusinessCardCollection.InvestorsOnly
                        colValues.Add(GlobalValues.CurrentEntity.BusinessCardCollection.GetCardByID(objCard.ID).CardName)
                        hshItems.Add(GlobalValues.CurrentEntity.BusinessCardCollection.GetCardByID(objCard.ID).CardName, objCard)
                    Next
                Case AutoTextBoxType.Account
                    colValues.Clear()
                    colValues.AddRange(GlobalValues.CurrentEntity.AccountCollection.HashTable.Keys)
                    hshItems = GlobalValues.CurrentEntity.AccountCollection.HashTable
            End Select
        End If

        ' No candidates makes the box read-only; Click and GotFocus clear that again.
        If colValues.Count = 0 Then
            MyBase.ReadOnly = True
        End If
    End Sub
    Private Sub AutoTextBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Click
        MyBase.ReadOnly = False
        If MyBase.Text.Equals("-- None --") Then
            MyBase.Text = ""
        End If

        RaiseEvent Click(sender, e)
    End Sub

    Private Sub AutoTextBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Leave

        ' The key lookup is exact and case-sensitive. Completion copies stored names verbatim, so
        ' a completed entry matches, but a case-different typed name does not.
        If Not hshItems.ContainsKey(MyBase.Text) Then
            MyBase.Text = "-- None --"
            Me.ReadOnly = True
            Me.Tag = Nothing
            RaiseEvent TagChanged(Nothing)
        Else
            MyBase.Tag = hshItems.Item(MyBase.Text)
            Me.ReadOnly = True
            RaiseEvent TagChanged(MyBase.Tag)
            Me.Select(0, 1) 'Deselect text (all selected by the general control RemoveControl Logic)
        End If

        ' The tooltip text is the type name, a line break, then the text, e.g. "Investor:"
        ' followed by the card name. Any exception here is ignored so that Leave is still raised.
        Try
            objTipProvider.SetToolTip(Me, System.Enum.GetName(GetType(AutoTextBoxType), enuType) & ":" & vbNewLine & MyBase.Text)
        Catch ex As Exception
        End Try

        RaiseEvent Leave(sender, e)
    End Sub

    Private Sub AutoTextBox_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.GotFocus
        MyBase.ReadOnly = False
        RaiseEvent GotFocus(sender, e)
    End Sub

    Private Sub AutoTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.LostFocus
        ' The box stays editable when nothing has been resolved.
        If MyBase.Tag IsNot Nothing Then MyBase.ReadOnly = True
        RaiseEvent LostFocus(sender, e)
    End Sub
End Class
