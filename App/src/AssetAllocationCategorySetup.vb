Public Class AssetAllocationCategorySetup

    'this is used to track whether a category is a new one (String=value not set) or a
    'existing one (String=original value)
    Private strOriginal As String = Nothing

    Public Property OriginalAllocationUnitName() As String
        Get
            ' Nothing marks a new category, so the typed text is returned; otherwise the assigned
            ' name is returned even after the user edits it.
            If strOriginal Is Nothing Then
                Return Me.txtAllocationUnitName.Text
            Else
                Return strOriginal
            End If
        End Get
        Set(ByVal Value As String)
            strOriginal = Value
            Me.txtAllocationUnitName.Text = Value
        End Set
    End Property

    Private Sub AssetAllocationCategorySetup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Tooltips take the category name once, at Load, so assign the name before the row is
        ' first shown.
        Me.ToolTip1.SetToolTip(Me.dtxPlannedAllocation, "Enter the percentage of total funds that you would like to invest in " & Me.txtAllocationUnitName.Text)
        Me.ToolTip1.SetToolTip(Me.lnkRemove, "Click here to remove " & Me.txtAllocationUnitName.Text & " from the list of asset allocation categories")
    End Sub
End Class
