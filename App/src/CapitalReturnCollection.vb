''' <summary>
''' Passes the code "CAR" to its base, the same code CapitalReturnRecord's constructor uses.
''' </summary>
<Serializable()> _
Public Class CapitalReturnCollection
    Inherits ManageInvestCollectionBase

#Region " Constructors "

    Public Sub New()
        MyBase.New("CAR")
    End Sub

#End Region

End Class
