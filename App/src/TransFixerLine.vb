''' <summary>
''' Single row of the transaction fixer: holds a transaction ID and, on load, fills its combo with
''' the AdditionalInfoType names that the form later parses back.
''' </summary>
Public Class TransFixerLine

    Public Property TransID() As String
        Get
            Return strTransId
        End Get
        Set(ByVal value As String)
            strTransId = value
        End Set
    End Property
    Private strTransId As String = ""

    Private Sub TransFixerLine_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cbxType.Items.AddRange([Enum].GetNames(GetType(AdditionalInfoType)))

    End Sub
End Class
