' Staging only: members that open issues still owe. Each throws NotImplementedException naming
' its issue until that issue writes it where it belongs; this file goes when it is empty.

Partial Public Class FrmTop
    ' ---- issue 3 ----
    Private Sub CreateGraph(ByRef pGraph As DirectShowDefine.IGraphBuilder, ByVal pin As DirectShowDefine.IPin)
        Throw New NotImplementedException("issue 3")
    End Sub
    Private Sub ReleaseGraph()
        Throw New NotImplementedException("issue 3")
    End Sub
    Private Sub init_camera_power_led()
        Throw New NotImplementedException("issue 3")
    End Sub
    Public Sub ViewSizeChange()
        Throw New NotImplementedException("issue 3")
    End Sub
    Private Sub test_superviser_monitor()
        Throw New NotImplementedException("issue 3")
    End Sub


    ' ---- issue 6 ----
    Public Function send_report(ByRef errmes As String, ByVal repstr As String, ByVal attach As String, ByVal email As String) As Boolean
        Throw New NotImplementedException("issue 6")
    End Function
End Class

Partial Public Class FrmMonitor
    ' ---- issue 3 ----
    Private Function flag_edit_set(ByVal layer_no As Integer, ByVal x As Integer, ByVal y As Integer) As Integer
        Throw New NotImplementedException("issue 3")
    End Function
End Class
