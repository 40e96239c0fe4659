' Staging only: members that open issues still owe. Each throws NotImplementedException naming
' its issue until that issue writes it where it belongs; this file goes when it is empty.

Partial Public Class FrmTop
    ' ---- issue 5 ----
    Private Sub alert_detect_result(ByVal flag As Boolean, ByVal fname As String, ByVal bmp As Bitmap, ByRef k As String, ByRef h As String, ByVal reset As Boolean)
        Throw New NotImplementedException("issue 5")
    End Sub
    Private Function get_detect_moving_delay() As Integer
        Throw New NotImplementedException("issue 5")
    End Function
    Private Sub set_motion_detect_led(ByVal c As Color)
        Throw New NotImplementedException("issue 5")
    End Sub
    Private Function get_moving_color(ByVal flag As Boolean) As Color
        Throw New NotImplementedException("issue 5")
    End Function
    Private Sub clear_animation_frame()
        Throw New NotImplementedException("issue 5")
    End Sub

    ' ---- issue 6 ----
    Public Function send_report(ByRef errmes As String, ByVal repstr As String, ByVal attach As String, ByVal email As String) As Boolean
        Throw New NotImplementedException("issue 6")
    End Function
End Class
