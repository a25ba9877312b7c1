''' <summary>
''' A collection that passes the code "MTM" to ManageInvestCollectionBase's constructor and adds
''' nothing else.
''' </summary>
<Serializable()> Public Class MarkToMarketCollection
    Inherits ManageInvestCollectionBase

    Public Sub New()
        MyBase.New("MTM")
    End Sub
End Class
