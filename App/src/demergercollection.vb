''' <summary>
''' Passes the code "SFS" to its base, the same code DemergerRecord's constructor uses.
''' </summary>
<Serializable()> _
Public Class DemergerCollection
    Inherits ManageInvestCollectionBase

    Public Sub New()
        MyBase.New("SFS")
    End Sub

End Class
