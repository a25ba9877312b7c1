''' <summary>
''' An empty serializable class with no members or behavior.
''' </summary>
<Serializable()> Public Class InvestorKyes


End Class
