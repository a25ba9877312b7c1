''' <summary>
''' Shared fields keep one process-wide copy of a files path, a use count, a user ID, an activation
''' level, and first-use, last-use, expiry and activation dates.
''' </summary>
<Serializable()> Public MustInherit Class ManageInvestRegistry

    Public Shared FilesPath As String
    Public Shared First_Use_Date As Date
    Public Shared No_Of_Uses As Integer
    Public Shared Expiry_Date As Date
    Public Shared User_ID As Integer
    Public Shared Activation_Level As MIActivationLevel
    Public Shared Last_Use_Date As Date
    Public Shared Activation_Date As Date

End Class
