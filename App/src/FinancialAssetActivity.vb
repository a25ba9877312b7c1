' Collects the corporate actions recorded for the current entity that fall after a given date and
' involve a given asset, and turns them into a message that refuses an event. ActivityAfter scans
' six collections on GlobalValues.CurrentEntity in a fixed order: bonus units, demergers, scrip
' for scrip, capital returns, splits or consolidations, and sales. It groups the matching
' descriptions by event date. ValidationString calls ActivityAfter and formats the result,
' returning an empty string when nothing later was found, so a caller can treat any non-empty
' result as the reason to block the event. All dates are printed in the entity's CultureInfo short
' date format.
Option Explicit On 
Option Strict On
Imports Microsoft.VisualBasic

''' <summary>
''' class to return a hashmap of any corporate activities
''' in an asset id or class which occurred after a given date
''' this list is used in event validation for distribution events which 
''' modify maybe one or all assets in a class
''' </summary>
''' <remarks></remarks>
<Serializable()> _
Public Class FinancialAssetActivity

    ''' <summary>
    ''' function to return a hashmap of activities in an asset or asset class
    ''' that occurred after the entered date
    ''' used for distribution events in which normally one distribution event instruction
    ''' changes multiple assets in a single asset account and class
    ''' hashmap keys are the dates of activities that took place after the distribution
    ''' hashmap values are the date of the activity and the type of activity that took place for this
    ''' asset or asset class
    ''' </summary>
    ''' <param name="argAssetID"></param>
    ''' <param name="argAssetClassNumber"></param>
    ''' <param name="argDate"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ActivityAfter(ByVal argAssetID As String, ByVal argAssetClassNumber As String, ByVal argDate As Date) As Hashtable

        ' Keyed by Date, so several matching activities on the same day share one entry, with
        ' their descriptions joined by line breaks. For example, a sale and a capital return on
        ' the same day give one key holding two lines.
        Dim hshReturn As New Hashtable

        For Each Record As BonusUnitsRecord In GlobalValues.CurrentEntity.BonusUnitsCollection.Items

            ' Only records strictly after argDate count, so an activity dated on the event date
            ' itself is not reported. Bonus units records must match the class number exactly.
            If Record.Date > argDate AndAlso Record.AssetClassNumber.Equals(argAssetClassNumber) Then
                ' Each inner line that names the asset adds a description, so a record that lists
                ' the asset twice gives two lines under its date.
                For Each Innerline As BonusUnitsRecordInnerLine In Record.InnerLines
                    If Innerline.AssetID.Equals(argAssetID) Then
                        If Not hshReturn.ContainsKey(Record.Date) Then
                            hshReturn.Add(Record.Date, "- bonus units received on " & Record.Date.ToString("d", GlobalValues.CurrentEntity.CultureInfo))
                        Else
                            hshReturn(Record.Date) = CStr(hshReturn(Record.Date)) & vbNewLine & "- bonus units received on " & Record.Date.ToString("d", GlobalValues.CurrentEntity.CultureInfo)
                        End If
                    End If
                Next
            End If

        Next

        For Each Record As DemergerRecord In GlobalValues.CurrentEntity.DemergerCollection.Items

            ' Demerger records match when their class number ends with argAssetClassNumber, not by
            ' exact equality as bonus units, capital return, split and sale records do.
            If Record.DateOfEvent > argDate AndAlso Record.AssetClassNumber.EndsWith(argAssetClassNumber) Then
                For Each Innerline As DemergerRecordInnerLine In Record.InnerLines
                    ' The asset may be the source of the demerger or the asset it created. Because
                    ' of the ElseIf, a line naming it as both is reported only as the source.
                    If Innerline.FromAssetID.Equals(argAssetID) Then
                        If Not hshReturn.ContainsKey(Record.DateOfEvent) Then
                            hshReturn.Add(Record.DateOfEvent, "- demerger (spin off) from this asset on " & Record.DateOfEvent.ToString("d", GlobalValues.CurrentEntity.CultureInfo))
                        Else
                            hshReturn(Record.DateOfEvent) = CStr(hshReturn(Record.DateOfEvent)) & vbNewLine & "- demerger (spin off) from this asset on " & Record.DateOfEvent.ToString("d", GlobalValues.CurrentEntity.CultureInfo)
                        End If
                    ElseIf Innerline.NewAssetID.Equals(argAssetID) Then
                        If Not hshReturn.ContainsKey(Record.DateOfEvent) Then
                            hshReturn.Add(Record.DateOfEvent, "- demerger (spin off) created this asset on " & Record.DateOfEvent.ToString("d", GlobalValues.CurrentEntity.CultureInfo))
                        Else
                            hshReturn(Record.DateOfEvent) = CStr(hshReturn(Record.DateOfEvent)) & vbNewLine & "- demerger (spin off) created this asset on " & Record.DateOfEvent.ToString("d", GlobalValues.CurrentEntity.CultureInfo)
                        End If
                    End If
                Next
            End If

        Next

        For Each Record As ScripForScripRecord In GlobalValues.CurrentEntity.ScripForScripCollection.Items

            ' Scrip for scrip records use the same suffix match on class number and the same
            ' source-before-created test as demergers.
            If Record.DateOfEvent > argDate AndAlso Record.AssetClassNumber.EndsWith(argAssetClassNumber) Then
                For Each InnerLine As ScripForScripRecordInnerLine In Record.InnerLines
                    If InnerLine.FromAssetID.Equals(argAssetID) Then
                        If Not hshReturn.ContainsKey(Record.DateOfEvent) Then
                            hshReturn.Add(Record.DateOfEvent, "- scrip for scrip rollover from this asset on " & Record.DateOfEvent.ToString("d", GlobalValues.CurrentEntity.CultureInfo))
                        Else
                            hshReturn(Record.DateOfEvent) = CStr(hshReturn(Record.DateOfEvent)) & vbNewLine & "- scrip for scrip rollover from this asset on " & Record.DateOfEvent.ToString("d", GlobalValues.CurrentEntity.CultureInfo)
                        End If
                    ElseIf InnerLine.NewAssetID.Equals(argAssetID) Then
                        If Not hshReturn.ContainsKey(Record.DateOfEvent) Then
                            hshReturn.Add(Record.DateOfEvent, "- scrip for scrip rollover  created this asset on " & Record.DateOfEvent.ToString("d", GlobalValues.CurrentEntity.CultureInfo))
                        Else
                            hshReturn(Record.DateOfEvent) = CStr(hshReturn(Record.DateOfEvent)) & vbNewLine & "- scrip for scrip rollover created this asset on " & Record.DateOfEvent.ToString("d", GlobalValues.CurrentEntity.CultureInfo)
                        End If
                    End If
                Next

            End If

        Next

        For Each Record As CapitalReturnRecord In GlobalValues.CurrentEntity.CapitalReturnCollection.Items

            ' Capital returns match the class exactly, and their asset lines come from
            ' Record.Lines rather than InnerLines.
            If Record.DateOfEvent > argDate AndAlso Record.AssetClassNumber.Equals(argAssetClassNumber) Then
                For Each InnerLine As CapitalReturnRecordInnerLine In Record.Lines
                    If InnerLine.AssetID.Equals(argAssetID) Then
                        If Not hshReturn.ContainsKey(Record.DateOfEvent) Then
                            hshReturn.Add(Record.DateOfEvent, "- capital return on " & Record.DateOfEvent.ToString("d", GlobalValues.CurrentEntity.CultureInfo))
                        Else
                            hshReturn(Record.DateOfEvent) = CStr(hshReturn(Record.DateOfEvent)) & vbNewLine & "- capital return on " & Record.DateOfEvent.ToString("d", GlobalValues.CurrentEntity.CultureInfo)
                        End If
                    End If
                Next
            End If

        Next

        For Each Record As SplitConsolidationRecord In GlobalValues.CurrentEntity.SplitConsolidationCollection.Items

            ' Splits and consolidations use Record.Date and read their asset lines from
            ' SplitConsolidationLines.
            If Record.Date > argDate AndAlso Record.AssetClassNumber.Equals(argAssetClassNumber) Then
                For Each InnerLine As SplitConsolidationRecordInnerLine In Record.SplitConsolidationLines
                    If InnerLine.AssetID.Equals(argAssetID) Then
                        If Not hshReturn.ContainsKey(Record.Date) Then
                            hshReturn.Add(Record.Date, "- split or consolidation on " & Record.Date.ToString("d", GlobalValues.CurrentEntity.CultureInfo))
                        Else
                            hshReturn(Record.Date) = CStr(hshReturn(Record.Date)) & vbNewLine & "- split or consolidation on " & Record.Date.ToString("d", GlobalValues.CurrentEntity.CultureInfo)
                        End If
                    End If
                Next
            End If
        Next

        For Each Record As SaleRecord In GlobalValues.CurrentEntity.SaleRecordCollection.Items

            ' Sales are matched on SaleDate. Testing the class before the date changes nothing in
            ' the result.
            If Record.AssetClassNumber.Equals(argAssetClassNumber) AndAlso Record.SaleDate > argDate Then
                For Each InnerLine As SaleRecordInnerLine In Record.InnerLines

                    If InnerLine.AssetID.Equals(argAssetID) Then
                        If Not hshReturn.ContainsKey(Record.SaleDate) Then
                            hshReturn.Add(Record.SaleDate, "- sale on " & Record.SaleDate.ToString("d", GlobalValues.CurrentEntity.CultureInfo))
                        Else
                            hshReturn(Record.SaleDate) = CStr(hshReturn(Record.SaleDate)) & vbNewLine & "- sale on " & Record.SaleDate.ToString("d", GlobalValues.CurrentEntity.CultureInfo)
                        End If
                    End If
                Next
            End If
        Next

        ' The table is empty when no activity qualifies, and ValidationString relies on that
        ' through the key count.
        Return hshReturn
    End Function

    ''' <summary>
    ''' Error message indicating any activities after the specified event 
    ''' </summary>
    ''' <param name="argAssetID"></param>
    ''' <param name="argAssetDisplay"></param>
    ''' <param name="argAssetClassNumber"></param>
    ''' <param name="argDate"></param>
    ''' <param name="argEventName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ValidationString(ByVal argAssetID As String, ByVal argAssetDisplay As String, _
                                        ByVal argAssetClassNumber As String, ByVal argDate As Date, ByVal argEventName As String) As String

        ' Builds the refusal text from ActivityAfter for the same asset, class and date.
        Dim hshReturn As Hashtable = ActivityAfter(argAssetID, argAssetClassNumber, argDate)

        If hshReturn.Keys.Count > 0 Then
            Dim StrReturn As New System.Text.StringBuilder
            ' The count reported here is the number of distinct dates, not the number of
            ' activities, because activities on the same day share one key.
            StrReturn.Append(argEventName & " cannot be processed for " & argAssetDisplay & " because there are " & hshReturn.Keys.Count & " activities after the event date entered,")
            StrReturn.Append(vbNewLine)
            StrReturn.Append("which affect the cost base or number of units owned for this asset.")
            StrReturn.Append(vbNewLine)

            ' Hashtable keys come out in no set order, so the Date keys are copied and sorted
            ' ascending before they are printed.
            Dim ArrDates As New ArrayList(hshReturn.Keys)
            ArrDates.Sort()

            ' With more than ten dates only the earliest ten are printed. For example, 12 dates
            ' print the first 10, and each of those may hold several lines.
            If hshReturn.Keys.Count > 10 Then
                StrReturn.Append("The first ten of these in date order are: ")
                StrReturn.Append(vbNewLine)
                Dim counter As Integer = 0
                For Each key As Date In ArrDates
                    If counter < 10 Then
                        StrReturn.Append(CStr(hshReturn(key)) & vbNewLine)
                    End If
                    counter += 1
                Next
            Else
                StrReturn.Append("These events in date order are: ")
                StrReturn.Append(vbNewLine)
                For Each key As Date In ArrDates
                    StrReturn.Append(CStr(hshReturn(key)) & vbNewLine)
                Next
            End If

            StrReturn.Append(vbNewLine)
            StrReturn.Append(vbNewLine)
            StrReturn.Append("Events which modify the number of units owned or cost base must be processed in chronological order.")
            StrReturn.Append(vbNewLine)
            StrReturn.Append(vbNewLine)
            ' The event date is printed twice so the user sees both the event being processed and
            ' the point after which later events must be reversed.
            StrReturn.Append("If you wish to process or reverse an event for " & argAssetDisplay & " dated: " & argDate.ToString("d", GlobalValues.CurrentEntity.CultureInfo) & " please reverse the events after " & argDate.ToString("d", GlobalValues.CurrentEntity.CultureInfo))

            Return StrReturn.ToString
        Else
            ' An empty string means no later activity was found and the event may go ahead.
            Return ""
        End If

    End Function

End Class
