''' <summary>
''' Collection type for bonus unit records; it passes "BON" to its base constructor.
''' </summary>
<Serializable()> Public Class BonusUnitsCollection
    Inherits ManageInvestCollectionBase

    Public Sub New()
        MyBase.New("BON")
    End Sub

End Class
