''' <summary>
''' Passes the code "SFS" to its base, matching ScripForScripRecord's constructor.
''' </summary>
<Serializable()> _
Public Class ScripForScripCollection
    Inherits ManageInvestCollectionBase

    Public Sub New()
        MyBase.New("SFS")
    End Sub

End Class
