''' <summary>
''' Stores EndOfPeriod records under the "EOP" prefix given to its base.
''' </summary>
<Serializable()> Public Class EndOfPeriodCollection
    Inherits ManageInvestCollectionBase

    Sub new()
        MyBase.New("EOP")
    End Sub
End Class
