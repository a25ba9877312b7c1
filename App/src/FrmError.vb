''' <summary>
''' Last screen of the error report (FrmSendErrorInfo), shown whether or not the report was sent:
''' tells the user that an error occurred and what to do next.
''' </summary>
Public Class FrmError

End Class
