''' <summary>
''' Holds one shared string constant in a class that cannot be instantiated.
''' </summary>
<Serializable()> _
Public MustInherit Class Constants

    Public Const WWWMYSF As String = "http://www.fund-site.example"

End Class
