''' <summary>
''' Declares an empty public class; instances carry no state and only the behavior inherited from
''' Object.
''' </summary>
Public Class DemergerLine

End Class
