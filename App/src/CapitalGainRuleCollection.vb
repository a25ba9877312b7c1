''' <summary>
''' Collection of capital gain rules, passing "CGR" to ManageInvestCollectionBase as CapitalGainRule
''' does to its base.
''' </summary>
<Serializable()> Public Class CapitalGainRuleCollection
  Inherits ManageInvestCollectionBase

  Public Sub New()
    MyBase.new("CGR")
  End Sub

#Region " Class Specific Transaction Code "

  Private ObjTransactionLock As New Object
  ' this one locks all

#End Region

End Class
