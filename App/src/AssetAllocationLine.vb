''' <summary>
''' Represents one allocation line whose remove link carries the line itself in its Tag. Setting the
''' original name stores it and shows it in the name box; a trimmed, case-insensitive CASH value
''' makes the box read-only and disables removal, and no later value re-enables them.
''' </summary>
Public Class AssetAllocationLine

    Private strOriginalAllocationUnitName As String

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        lnkRemove.Tag = Me

    End Sub

    Public Property OriginalAllocationUnitName() As String
        Get
            Return strOriginalAllocationUnitName
        End Get
        Set(ByVal Value As String)
            strOriginalAllocationUnitName = Value
            txtAllocationUnitName.Text = Value

            If Value.Trim.ToUpper.Equals("CASH") = True Then
                txtAllocationUnitName.ReadOnly = True
                lnkRemove.Enabled = False
            End If
        End Set
    End Property
End Class
