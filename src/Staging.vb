' Staging only: members that open issues still owe. Each throws NotImplementedException naming
' its issue until that issue writes it where it belongs; this file goes when it is empty.

Partial Public Class FrmTop
    ' ---- issue 6 ----
    Public Function send_report(ByRef errmes As String, ByVal repstr As String, ByVal attach As String, ByVal email As String) As Boolean
        Throw New NotImplementedException("issue 6")
    End Function
End Class
