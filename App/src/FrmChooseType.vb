''' <summary>
''' Asks which type a new asset class has (FrmAssetClasses). cmbType holds the AssetClassType names
''' a user can add; Cash is the entity's own class and is not offered.
''' </summary>
Public Class FrmChooseType

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        For Each strType As String In [Enum].GetNames(GetType(AssetClassType))
            If Not strType.Equals(AssetClassType.Cash.ToString) Then cmbType.Items.Add(strType)
        Next
        cmbType.SelectedIndex = 0
    End Sub

End Class
