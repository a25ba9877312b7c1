Option Strict Off
Option Explicit On 

Partial Public Class MemberPosition
    Partial Class MemberPositionDataTable
    End Class

End Class
