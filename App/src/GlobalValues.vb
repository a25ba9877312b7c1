' Shared, application-wide state: the registry, the current entity, the entity registry and the
' entity source folder and file name.
Option Strict On
Option Explicit On 
Imports System

<Serializable()> Public MustInherit Class GlobalValues

#Region " Shared Constants "

    ''' <summary>
    ''' Computed once, when the shared fields initialize, so later changes to FilesPath don't update
    ''' it.
    ''' </summary>
    Public Shared EntityRegistryFileName As String = ManageInvestRegistry.FilesPath & "\entities.data"

#End Region

#Region " Shared Members "

    Public Shared ManageInvestRegistry As ManageInvestRegistry
    Public Shared CurrentEntity As Entity
    Public Shared EntityRegistry As EntityRegistry
    Public Shared EntitySourceFolder As String
    Public Shared EntityFileName As String

#End Region

End Class
