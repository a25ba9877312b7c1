''' <summary>
''' Passes the code "SCR" to its base, matching SplitConsolidationRecord's constructor.
''' </summary>
<Serializable()> _
Public Class SplitConsolidationCollection
    Inherits ManageInvestCollectionBase

#Region " Constructors "

    Public Sub New()
        MyBase.New("SCR")
    End Sub

#End Region

End Class
