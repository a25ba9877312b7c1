''' <summary>
''' One user-defined field of an asset class on FrmAssetClasses: its prompt and whether the asset
''' forms display it. Tag holds the UserDefined it was loaded from (Nothing for a new field).
''' </summary>
Public Class UserDefinedLine

End Class
