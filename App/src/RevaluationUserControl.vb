''' <summary>
''' A Windows Forms user control that adds nothing beyond UserControl's own behaviour.
''' </summary>
Public Class RevaluationUserControl
    Inherits System.Windows.Forms.UserControl

End Class
