''' <summary>
''' Declares another public class that likewise defines no members or behavior.
''' </summary>
Public Class AssetValueTitleLine

End Class
