' A ToolTip whose Active flag copies the current entity's ShowToolTips value at construction; with
' no current entity, the ToolTip default stays.
Option Strict Off
Option Explicit On
Public Class ManageInvestToolTip
    Inherits System.Windows.Forms.ToolTip

    Public Sub New(ByVal ArgComp As System.ComponentModel.IContainer)
        MyBase.New(ArgComp)

        If Not GlobalValues.CurrentEntity Is Nothing Then Active = GlobalValues.CurrentEntity.ShowToolTips.Value

    End Sub
    Public Sub New()

        If Not GlobalValues.CurrentEntity Is Nothing Then Active = GlobalValues.CurrentEntity.ShowToolTips.Value

    End Sub
End Class
