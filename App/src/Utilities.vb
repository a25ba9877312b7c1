' Shared helpers for a Windows Forms application. They cover culture-aware number and currency
' formatting, recursive walks over control trees that clear, enable, disable, snapshot or attach
' help, and a few date, string and dividend lookups. Formatting takes its culture from
' GlobalValues.CurrentEntity and falls back to the thread culture. FormatAsLocalCurrency builds on
' FormatNumber, which in turn relies on InsertThousandSeparators. Most control walkers recurse
' through Controls and treat a control with no children as a leaf. DaysHeldThisFinancialYear and
' the dividend lookup read the current entity directly, so an entity must be set before they are
' called.
Imports System.Windows.Forms

<Serializable()> Public Class Utilities

    Public Shared Function SortTasksByImportance(ByVal List As ArrayList) As ArrayList
        Return List

    End Function

    'Takes a decimal and returns a string containing it rounded to a given number of places
    Public Shared Function FormatNumber(ByVal Number As Decimal, ByVal DecimalPlaces As Short, Optional ByVal BlnThousand As Boolean = True) As String
        Dim MyString As String = Number.ToString()

        Dim ObjCulture As System.Globalization.CultureInfo
        ' Any exception while reading the entity's culture, such as when no entity is current,
        ' falls back to the thread culture. InsertThousandSeparators and FormatAsLocalCurrency use
        ' the same pattern.
        Try
            ObjCulture = GlobalValues.CurrentEntity.CultureInfo
        Catch ex As Exception
            ObjCulture = System.Threading.Thread.CurrentThread.CurrentCulture
        End Try
        Dim DecimalSeparator As String = ObjCulture.NumberFormat.NumberDecimalSeparator
        MyString = Number.ToString(ObjCulture)
        Dim IntDecimalPoint As Decimal = MyString.IndexOf(DecimalSeparator)
        Dim IntLength As Decimal = MyString.Length
        ' DecBlanks is the count of characters after the separator. For "1234.5" the separator is
        ' at index 4 and the length is 6, so ((4 + 1) - 6) * -1 = 1.
        Dim DecBlanks As Decimal = ((IntDecimalPoint + 1) - IntLength) * -1
        ' With no separator the formula gives a meaningless value, so a whole number counts as
        ' having zero decimal places.
        If IntDecimalPoint = -1 Then
            DecBlanks = 0
        End If
        If DecBlanks = DecimalPlaces Then
            If BlnThousand Then MyString = InsertThousandSeparators(MyString)
            Return MyString

        ElseIf DecBlanks < DecimalPlaces Then
            If MyString.IndexOf(DecimalSeparator) = -1 Then
                MyString += DecimalSeparator
            End If

            ' This adds DecimalPlaces - DecBlanks zeros. With 1234.5 and 2 places, one zero gives
            ' "1234.50", and grouping then gives "1,234.50" in a culture that uses comma groups.
            For Icount As Short = CShort(DecBlanks) To DecimalPlaces - 1 Step 1
                MyString += "0"
            Next
            If BlnThousand Then MyString = InsertThousandSeparators(MyString)
            Return MyString
        ElseIf DecBlanks > DecimalPlaces Then

            ' Decimal.Round rounds midpoints to even, so 2.345 to two places gives 2.34 while
            ' 2.355 gives 2.36. The result is reformatted from the rounded number rather than by
            ' trimming the string.
            MyString = Decimal.Round(Number, DecimalPlaces).ToString(ObjCulture)
            If BlnThousand Then MyString = InsertThousandSeparators(MyString)
            Return MyString
        End If

    End Function

    ''' <summary>
    ''' Every character that is not a digit, comma, point or minus is stripped, and the rest is
    ''' converted with CDec. "$ 1,234.50" becomes "1,234.50" and then 1234.5 in a culture that reads
    ''' comma as a group separator. Leftover text that CDec cannot read raises an exception.
    ''' </summary>
    Public Shared Function RemoveCurrencySign(ByVal ArgCurrencyString As String) As Decimal
        Dim TempChar As Char
        Dim TempString As String = ArgCurrencyString
        Dim IntFound As Integer
        For count As Integer = 0 To ArgCurrencyString.Length - 1
            TempChar = ArgCurrencyString.Chars(count)
            If Not (IsNumeric(TempChar)) Then
                If Not (TempChar.ToString.Equals(",") OrElse TempChar.ToString.Equals(".") OrElse TempChar.ToString.Equals("-")) Then
                    ' The loop walks the original string but removes from the copy. Each
                    ' occurrence therefore removes the first remaining match of that character, so
                    ' repeated symbols all disappear.
                    IntFound = TempString.IndexOf(TempChar)
                    TempString = TempString.Remove(IntFound, 1)
                End If
            End If
        Next
        Return CDec(TempString)
    End Function

    ''' <summary>
    ''' Walks left from the decimal separator, or from the end when there is none, and inserts the
    ''' culture's group separator after every NumberGroupSizes(0) digits. Only that first group size
    ''' is used, so every group has the same width.
    ''' </summary>
    Private Shared Function InsertThousandSeparators(ByVal argNumber As String) As String
        Dim IntPos As Integer
        Dim ObjCulture As System.Globalization.CultureInfo
        Try
            ObjCulture = GlobalValues.CurrentEntity.CultureInfo
        Catch ex As Exception
            ObjCulture = System.Threading.Thread.CurrentThread.CurrentCulture
        End Try


        Dim TempString As String = argNumber
        Dim StrGroupSeparator As String = ObjCulture.NumberFormat.NumberGroupSeparator
        Dim StrDecimalSeparator As String = ObjCulture.NumberFormat.NumberDecimalSeparator
        Dim IntGroupSizes() As Integer = ObjCulture.NumberFormat.NumberGroupSizes
        Dim IntDecimalPosition As Short = TempString.IndexOf(StrDecimalSeparator)
        If IntDecimalPosition = -1 Then
            IntDecimalPosition = CShort(TempString.Length)
        End If
        IntPos = 0
        Dim IntCount As Integer = 0
        Dim IntHitCount As Integer = 0
        ' Moving right to left means an insertion shifts only characters at or after IntPos, so
        ' the positions still to be visited stay valid. For "1234.50" the count reaches 3 at
        ' IntPos 1, giving "1,234.50".
        For IntPos = IntDecimalPosition To 1 Step -1
            If IntCount = IntGroupSizes(0) Then
                ' The digit check keeps a separator from landing right after a leading sign, so
                ' "-234" stays "-234".
                If (Char.IsDigit(TempString.Chars(IntPos - 1))) Then
                    TempString = TempString.Insert(IntPos, StrGroupSeparator)
                End If
                IntCount = 0
                IntHitCount += 1
            End If
            IntCount += 1
        Next
        Return TempString
    End Function

    ''' <summary>
    ''' Recursively empties every TextBox beneath the given control. The given control's own text is
    ''' not touched, and any control that is not a TextBox is searched for nested text boxes.
    ''' </summary>
    Public Shared Sub ClearTextBoxes(ByVal ObjControl As Control)
        Dim OcCurrent As Control
        For Each OcCurrent In ObjControl.Controls
            If TypeOf OcCurrent Is TextBox Then
                OcCurrent.Text = ""
            Else
                ClearTextBoxes(OcCurrent)
            End If
        Next OcCurrent
    End Sub

    ''' <summary>
    ''' Only leaf controls, those with no children, are disabled. Containers keep their own Enabled
    ''' value.
    ''' </summary>
    Public Shared Sub DisableControls(ByVal ObjControl As Control)

        For Each OcCurrent As Control In ObjControl.Controls
            If OcCurrent.Controls.Count = 0 Then
                OcCurrent.Enabled = False
            Else
                DisableControls(OcCurrent)
            End If
        Next OcCurrent
    End Sub


    ''' <summary>
    ''' Enables every leaf beneath the control, including any that were already disabled before
    ''' DisableControls ran. Container Enabled values are left as they were.
    ''' </summary>
    Public Shared Sub EnableControls(ByVal ObjControl As Control)

        For Each OcCurrent As Control In ObjControl.Controls
            If OcCurrent.Controls.Count = 0 Then
                OcCurrent.Enabled = True
            Else
                EnableControls(OcCurrent)
            End If
        Next OcCurrent
    End Sub
    ''' <summary>
    ''' Builds one string from a control tree's values. Leaves add their list items, "True" for a
    ''' checked radio button or check box (nothing when unchecked), or otherwise their Text.
    ''' Containers add only their children's strings, in Controls order. A panel holding a TextBox
    ''' showing "abc" and a checked CheckBox yields "abcTrue".
    ''' </summary>
    Public Shared Function ControlState(ByVal argControl As Control) As String
        Dim SbControls As New System.Text.StringBuilder
        If argControl.Controls.Count = 0 Then
            If TypeOf argControl Is ListBox Then
                Dim ObjItem As Object
                For Each ObjItem In CType(argControl, ListBox).Items
                    SbControls.Append(ObjItem.ToString)
                Next
            ElseIf TypeOf argControl Is RadioButton Then
                If CType(argControl, RadioButton).Checked = True Then
                    SbControls.Append(CType(argControl, RadioButton).Checked.ToString)
                End If
            ElseIf TypeOf argControl Is CheckBox Then
                If CType(argControl, CheckBox).Checked = True Then
                    SbControls.Append(CType(argControl, CheckBox).Checked.ToString)
                End If
            Else
                SbControls.Append(argControl.Text)
            End If
        Else
            Dim OcControl As Control
            For Each OcControl In argControl.Controls
                SbControls.Append(Utilities.ControlState(OcControl))
            Next
        End If
        Return SbControls.ToString

    End Function
    ''' <summary>
    ''' Counts days, by DateDiff day boundaries, from the later of the acquisition date and the
    ''' entity's period start to the end date. If the acquisition is 10 days after the period start
    ''' and the end is 100 days after it, the result is 90; an earlier acquisition gives the full
    ''' 100. An acquisition after the end date gives a negative count.
    ''' </summary>
    Public Shared Function DaysHeldThisFinancialYear(ByVal DteAcquisitionDate As Date, ByVal EndDateToUse As Date) As Long
        ' #12:00:00 AM# is the default Date value, so passing Nothing or an unset Date means the
        ' entity's period end is used.
        If EndDateToUse = #12:00:00 AM# Then EndDateToUse = GlobalValues.CurrentEntity.EndOfPeriod
        If (DteAcquisitionDate < GlobalValues.CurrentEntity.StartOfPeriod) Then
            Return DateDiff(DateInterval.Day, GlobalValues.CurrentEntity.StartOfPeriod, EndDateToUse)
        ElseIf DteAcquisitionDate >= GlobalValues.CurrentEntity.StartOfPeriod Then
            Return DateDiff(DateInterval.Day, DteAcquisitionDate, EndDateToUse)
        End If

    End Function
    ''' <summary>
    ''' The first node, depth-first, whose Tag is the given object; Nothing when there is none.
    ''' </summary>
    Public Shared Function FindNodeByTag(ByVal argNodes As TreeNodeCollection, ByVal argTag As Object) As TreeNode
        For Each ObjNode As TreeNode In argNodes
            ' Matching uses reference identity with Is, so only the same object instance matches,
            ' never an equal copy. Each node is checked before its children.
            If ObjNode.Tag Is argTag Then Return ObjNode
            Dim ObjFound As TreeNode = FindNodeByTag(ObjNode.Nodes, argTag)
            If Not (ObjFound Is Nothing) Then Return ObjFound
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' Resets a control tree. Containers lose their Tag and get type-specific resets before their
    ''' children are cleared recursively. Leaves are blanked according to their type and then lose
    ''' their Tag.
    ''' </summary>
    Public Shared Sub ClearControls(ByVal CtrlArg As Control)
        Dim CurrentControl As Control
        If CtrlArg.Controls.Count > 0 Then
            CtrlArg.Tag = Nothing
            ' AttachmentsControl and BusinessCardLine are reset in the container branch, before
            ' recursion reaches their child controls.
            If TypeOf CtrlArg Is AttachmentsControl Then
                CType(CtrlArg, AttachmentsControl).ClearLinkedObject()
            End If
            If TypeOf CtrlArg Is BusinessCardLine Then
                CType(CtrlArg, BusinessCardLine).Card = Nothing
                CType(CtrlArg, BusinessCardLine).txtBusinessCardName.Text = "-- None --"
            End If
            For Each CurrentControl In CtrlArg.Controls
                ClearControls(CurrentControl)
            Next
        Else
            ' A CurrencyBox leaf shows zero in local currency format and returns at once, skipping
            ' every later type check.
            If TypeOf CtrlArg Is CurrencyBox Then
                CtrlArg.Text = FormatAsLocalCurrency(0, CType(CtrlArg, CurrencyBox).DecimalPlaces)
                CtrlArg.Tag = Nothing
                Exit Sub
            End If
            If TypeOf CtrlArg Is TextBox Then
                CtrlArg.Text = ""
            End If
            'If Type Arrived at is an AutoTextBox
            If TypeOf CtrlArg Is AutoTextBox Then
                'The Text displayed reference no Account
                CtrlArg.Text = "-- None --"
                'No more data can be entered in the box
                CType(CtrlArg, AutoTextBox).ReadOnly = True
            End If
            'If checkBox clear it of Text
            If TypeOf CtrlArg Is CheckBox Then
                CType(CtrlArg, CheckBox).Checked = False
            End If
            'If RichTextBox clear it of Text
            If TypeOf CtrlArg Is RichTextBox Then
                CtrlArg.Text = ""
            End If

            If TypeOf CtrlArg Is ComboBox Then
                For Each runsrc As Object In CType(CtrlArg, ComboBox).Items
                    If TypeOf runsrc Is String Then
                        ' This selects a string item containing "-- ". The loop does not stop at
                        ' the first match, so when several items contain it, the last one stays
                        ' selected.
                        If CType(runsrc, String).IndexOf("-- ") > -1 Then
                            CType(CtrlArg, ComboBox).SelectedItem = runsrc
                        End If

                    End If
                Next
            End If
            'If Type Arrived at is an Integer/DecimalTextBox
            If TypeOf CtrlArg Is Windows.Forms.NumericUpDown Then
                ' NumericUpDown throws when Value is set outside Minimum..Maximum, so any such
                ' control reached here needs a range that includes zero.
                CType(CtrlArg, Windows.Forms.NumericUpDown).Value = 0
            End If
            If TypeOf CtrlArg Is DateControl Then
                CType(CtrlArg, DateControl).vtxDay.Text = ""
                CType(CtrlArg, DateControl).vtxMonth.Text = ""
                CType(CtrlArg, DateControl).vtxYear.Text = ""
            End If
            If TypeOf CtrlArg Is ListBox Then
                CType(CtrlArg, ListBox).Items.Clear()
            End If
            If TypeOf CtrlArg Is TreeView Then
                CType(CtrlArg, TreeView).Nodes.Clear()
            End If
            If TypeOf CtrlArg Is CurrencyBox Then
                CtrlArg.Text = FormatAsLocalCurrency(0, CType(CtrlArg, CurrencyBox).DecimalPlaces)
            End If
            If TypeOf CtrlArg Is AccountLine Then
                CType(CtrlArg, AccountLine).Account = Nothing
            End If

            ' Tag is cleared last for every leaf that reaches this point. A CurrencyBox clears its
            ' Tag before returning early.
            CtrlArg.Tag = Nothing
        End If
        Exit Sub
    End Sub
    ''' <summary>
    ''' Splits the text on "/" and reads parts 0, 1 and 2 as day, month and year. Fewer than three
    ''' parts, a non-numeric part or an impossible date raises an exception.
    ''' </summary>
    Public Shared Function ConvertToDate(ByVal ArgStr As String) As Date
        Return New Date(CInt(ArgStr.Split("/".ToCharArray())(2)), CInt(ArgStr.Split("/".ToCharArray())(1)), CInt(ArgStr.Split("/".ToCharArray())(0)))
    End Function
    ''' <summary>
    ''' Returns True when every character is a letter, digit or whitespace, so an empty string
    ''' passes.
    ''' </summary>
    Public Shared Function StringOk(ByVal ArgString As String) As Boolean
        Dim TempChar As Char
        For Each TempChar In ArgString.ToCharArray
            If Not (Char.IsLetterOrDigit(TempChar) Or Char.IsWhiteSpace(TempChar)) Then
                Return False
            End If
        Next
        Return True
    End Function
    ''' <summary>
    ''' Drops trailing fractional zeros by trimming the text and parsing it again, since Decimal
    ''' keeps its scale and 12.3400 would otherwise print four places. The loop records the last
    ''' non-zero character from the point onward, and Substring(0, 5) of "12.3400" gives "12.34".
    ''' Only "." is searched for, and text without it is parsed back unchanged.
    ''' </summary>
    Public Shared Function Minimize(ByVal ArgDecimal As Decimal) As Decimal
        Dim TempString As String = ArgDecimal.ToString
        Dim DecDecimalPosition As Decimal = TempString.IndexOf(".")
        Dim IntCount As Integer
        Dim TempChar As Char
        If DecDecimalPosition < 0 Then
            Return Decimal.Parse(TempString)
        Else
            Dim DecLastCharToShow As Decimal = DecDecimalPosition
            For IntCount = CInt(DecDecimalPosition) To TempString.Length - 1 Step 1
                TempChar = TempString.Chars(IntCount)
                If Not (TempChar.Equals(Char.Parse("0"))) Then
                    DecLastCharToShow = IntCount
                End If
            Next
            Return Decimal.Parse(TempString.Substring(0, DecLastCharToShow + 1))
        End If
    End Function
    ''' <summary>
    ''' Every CurrencyBox in the tree, including the given control, is set to zero in local currency
    ''' format. Children are handled before the container itself, and other controls keep their
    ''' text.
    ''' </summary>
    Public Shared Sub SetToLocal(ByVal ArgCtrl As Control)
        If ArgCtrl.Controls.Count > 0 Then
            Dim CurrentControl As Control
            For Each CurrentControl In ArgCtrl.Controls
                SetToLocal(CurrentControl)
            Next
            If TypeOf ArgCtrl Is CurrencyBox Then
                ArgCtrl.Text = Utilities.FormatAsLocalCurrency(0, CType(ArgCtrl, CurrencyBox).DecimalPlaces)
            End If
        Else
            If TypeOf ArgCtrl Is CurrencyBox Then
                ArgCtrl.Text = Utilities.FormatAsLocalCurrency(0, CType(ArgCtrl, CurrencyBox).DecimalPlaces)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Adds the control's Location to the Location of every ancestor up the Parent chain, including
    ''' the topmost one. The totals are rounded into a Point.
    ''' </summary>
    Public Shared Function AbsoluteCoordinates(ByVal ArgControl As Control) As Point
        Dim ObjParent As Windows.Forms.Control = ArgControl.Parent
        Dim DecXCoord, DecYCoord As Decimal
        While Not (ObjParent Is Nothing)
            DecXCoord += ObjParent.Location.X
            DecYCoord += ObjParent.Location.Y
            ObjParent = ObjParent.Parent
        End While
        DecXCoord += ArgControl.Location.X
        DecYCoord += ArgControl.Location.Y
        Return New Point(CInt(DecXCoord), CInt(DecYCoord))
    End Function


    ''' <summary>
    ''' Appends zeros on the right until the length is reached, so "1.5" padded to 5 gives "1.500".
    ''' Text that is already long enough is returned unchanged.
    ''' </summary>
    Public Shared Function PadNumberToLength(ByVal argNumber As String, ByVal argPadToLength As Integer) As String
        Dim TempString As String = argNumber
        While TempString.Length < argPadToLength
            TempString += "0"
        End While
        Return TempString
    End Function

    'Date formatted as entity dictates
    Public Shared Function FormatDateAsString(ByVal Dte As Date) As String
        If Not GlobalValues.CurrentEntity Is Nothing Then
            Return Dte.ToString("d", GlobalValues.CurrentEntity.CultureInfo)
        Else
            ' With no current entity, the thread culture's short date pattern is used.
            Return Dte.ToShortDateString
        End If

    End Function

    'Id is padded out to length of input variable Format 
    Public Shared Function FormatId(ByVal Id As Integer, ByVal Format As Integer) As String
        Dim TempString As String = CStr(Id)
        ' 10 ^ (Format - 1) is the smallest number with Format digits. For Format 4 it is 1000, so
        ' 42 becomes "0042" while 1234 is left as is.
        If Id < (10 ^ (Format - 1)) Then
            While TempString.Length < Format
                TempString = "0" & TempString
            End While
        End If
        Return TempString


    End Function

    ''' <summary>
    ''' Takes the digits and grouping from FormatNumber, then places the culture's currency symbol
    ''' next to the number with a space between them. The symbol goes before the number when the
    ''' culture's currency format of zero starts with a non-digit, and after it otherwise.
    ''' </summary>
    Public Shared Function FormatAsLocalCurrency(ByVal argAmount As Decimal, ByVal argDecimalPlaces As Integer) As String
        Dim ObjCulture As System.Globalization.CultureInfo
        Try
            ObjCulture = GlobalValues.CurrentEntity.CultureInfo
        Catch ex As Exception
            ObjCulture = System.Threading.Thread.CurrentThread.CurrentCulture
        End Try
        Dim TempString As String = argAmount.ToString("C", ObjCulture)
        Dim BlnPrefix As Boolean = True
        ' Formatting zero with "C" shows where the culture puts its symbol. en-US gives "$0.00", a
        ' prefix, while de-DE gives "0,00 €", a suffix.
        If Char.IsDigit((0).ToString("C", ObjCulture).Chars(0)) Then
            BlnPrefix = False
        End If
        TempString = Utilities.FormatNumber(argAmount, CShort(argDecimalPlaces), True)

        If BlnPrefix Then
            If argAmount < 0 Then
                Dim StrNegativeSign As String = ObjCulture.NumberFormat.NegativeSign
                Dim StrCurrencySymbol As String = ObjCulture.NumberFormat.CurrencySymbol
                ' For a negative amount with a prefix symbol, the symbol goes after the sign, so
                ' "-1,234.50" becomes "-$ 1,234.50" under en-US.
                Return TempString.Replace(StrNegativeSign, StrNegativeSign & StrCurrencySymbol & " ")
            Else
                Return ObjCulture.NumberFormat.CurrencySymbol & " " & TempString
            End If
        Else
            Return TempString & " " & ObjCulture.NumberFormat.CurrencySymbol
        End If



    End Function
    Public Shared Function FormatNumberForAccounting(ByVal argNumber As Decimal) As String
        'In Accounting -2345.6 should be mentioned as (2,345.60)
        'If it is less than zero, return the string as positive but in brackets, else as normal.
        If argNumber >= 0 Then
            ' "N" uses the thread's current culture and its default number of decimal digits, not
            ' the entity culture that FormatNumber uses.
            Return argNumber.ToString("N")
        Else
            Return "(" & Math.Abs(argNumber).ToString("N") & ")"
        End If
    End Function

    ''' <summary>
    ''' Collects tax-deferred component lines from dividends linked to transactions whose DateMarked
    ''' falls between the two dates inclusive. Lines come in transaction order and then line order.
    ''' Two transactions tagged with the same dividend add its lines twice.
    ''' </summary>
    Public Shared Function GetComponentLinesBetweenDatesWithTaxDeferredIncome(ByVal argStartDate As DateTime, ByVal argEndDate As DateTime) As ArrayList
        Dim ComponentLineList As New ArrayList
        For Each ObjTrans As Transaction In GlobalValues.CurrentEntity.TransactionCollection.Items
            If ObjTrans.DateMarked >= argStartDate AndAlso ObjTrans.DateMarked <= argEndDate Then
                ' A DividendTagID equal to its type's default value marks a transaction that has
                ' no linked dividend.
                If Not ObjTrans.DividendTagID = Nothing Then
                    Dim ObjCashDiv As Dividend = GlobalValues.CurrentEntity.DividendCollection.GetObjectById(ObjTrans.DividendTagID)
                    For Each ObjComponentLine As ComponentLine In ObjCashDiv.ComponentLines
                        'If Tax is Deferred, add the Line to the Listing
                        If ObjComponentLine.TaxDeferred Then
                            ComponentLineList.Add(ObjComponentLine)
                        End If
                    Next
                End If
            End If
        Next
        Return ComponentLineList
    End Function

    ''' <summary>
    ''' Attaches context help recursively, handling children before their container. Each control
    ''' gets its own HelpProvider pointing at MInvestHelp.chm in the startup folder, with the
    ''' keyword opened as a topic. Forms also get HelpButton turned on.
    ''' </summary>
    Public Shared Sub CascadeHelp(ByVal ArgCtrl As Control, ByVal StrHelpKeyword As String)
        If ArgCtrl.Controls.Count > 0 Then
            Dim CurrentControl As Control
            For Each CurrentControl In ArgCtrl.Controls
                CascadeHelp(CurrentControl, StrHelpKeyword)
            Next
            Dim HpHelp As New System.Windows.Forms.HelpProvider
            Dim StrHelpPath As String = Application.StartupPath

            HpHelp.HelpNamespace = StrHelpPath & "\MInvestHelp.chm"
            HpHelp.SetHelpKeyword(ArgCtrl, StrHelpKeyword)
            HpHelp.SetHelpNavigator(ArgCtrl, System.Windows.Forms.HelpNavigator.Topic)
            HpHelp.SetShowHelp(ArgCtrl, True)
            If TypeOf ArgCtrl Is Form Then
                CType(ArgCtrl, Form).HelpButton = True
            End If
        Else
            Dim HpHelp As New System.Windows.Forms.HelpProvider
            Dim StrHelpPath As String = Application.StartupPath
            HpHelp.HelpNamespace = StrHelpPath & "\MInvestHelp.chm"
            HpHelp.SetHelpKeyword(ArgCtrl, StrHelpKeyword)
            HpHelp.SetHelpNavigator(ArgCtrl, System.Windows.Forms.HelpNavigator.Topic)
            HpHelp.SetShowHelp(ArgCtrl, True)
            If TypeOf ArgCtrl Is Form Then
                CType(ArgCtrl, Form).HelpButton = True
            End If
        End If

    End Sub

End Class
