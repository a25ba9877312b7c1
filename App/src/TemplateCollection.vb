''' <summary>
''' Serializable collection whose behavior comes entirely from ManageInvestCollectionBase, set up by
''' its constructor.
''' </summary>
<Serializable()> Public Class TemplateCollection
    Inherits ManageInvestCollectionBase

#Region "Code needed to boot off the process"
    'Added 1/31/06
    Public Sub New()
        ' The base class decides how these fixed arguments are used.
        MyBase.New("TMP", 5)
    End Sub
#End Region

End Class
