' Staging only: members that open issues still owe. Each throws NotImplementedException naming
' its issue until that issue writes it where it belongs; this file goes when it is empty.

' ---- issue 2 ----
Public Class FrmStatistics
    Inherits System.Windows.Forms.Form
    Public _form As FrmStatistics
    Public Property is_interval() As Boolean
        Get
            Throw New NotImplementedException("issue 2")
        End Get
        Set(ByVal value As Boolean)
            Throw New NotImplementedException("issue 2")
        End Set
    End Property
    Public Sub show_change(ByVal btn As Button)
        Throw New NotImplementedException("issue 2")
    End Sub
    Public Function is_visible() As Boolean
        Throw New NotImplementedException("issue 2")
    End Function
End Class

Partial Public Class FrmTop
    ' ---- issue 2 ----
    Public Function get_camera_text() As String
        Throw New NotImplementedException("issue 2")
    End Function
    Private Function string_position(ByVal a As Boolean, ByVal b As Boolean, ByVal c As Boolean, ByVal d As Boolean, ByVal e As Boolean, ByVal f As Boolean) As Integer
        Throw New NotImplementedException("issue 2")
    End Function
    Private Sub set_radio_position(ByVal v As Integer, ByVal r1 As RadioButton, ByVal r2 As RadioButton, ByVal r3 As RadioButton, ByVal r4 As RadioButton, ByVal r5 As RadioButton)
        Throw New NotImplementedException("issue 2")
    End Sub
    Private Sub set_rotate_value(ByVal v As Integer)
        Throw New NotImplementedException("issue 2")
    End Sub
    Private Function get_rotate_value() As Integer
        Throw New NotImplementedException("issue 2")
    End Function
    Private Sub set_grayscale_mode(ByVal v As Integer)
        Throw New NotImplementedException("issue 2")
    End Sub
    Private Function get_grayscale_mode() As Integer
        Throw New NotImplementedException("issue 2")
    End Function
    Private Sub set_listbox_time_str(ByVal lb As ListBox, ByVal s As String)
        Throw New NotImplementedException("issue 2")
    End Sub
    Private Function get_listbox_time_str(ByVal lb As ListBox) As String
        Throw New NotImplementedException("issue 2")
    End Function

    ' ---- issue 4 ----
    Public Sub Snap(ByRef folder As String, ByRef file As String, ByVal preview As Boolean)
        Throw New NotImplementedException("issue 4")
    End Sub
    Public Sub compose_image(ByRef temp_file As String, ByVal file As String, ByVal overlay As Bitmap, ByVal alpha As Single)
        Throw New NotImplementedException("issue 4")
    End Sub
    Private Sub IntervalSnap(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Throw New NotImplementedException("issue 4")
    End Sub
    Private Sub manage_base_capture()
        Throw New NotImplementedException("issue 4")
    End Sub
    Private Sub clear_capture_frame()
        Throw New NotImplementedException("issue 4")
    End Sub
    Private Sub redim_capture_frame()
        Throw New NotImplementedException("issue 4")
    End Sub
    Private Sub set_user_interval_led(ByVal c As Color)
        Throw New NotImplementedException("issue 4")
    End Sub
    Private Function get_interval_color(ByVal state As String, ByVal flag As Boolean) As Color
        Throw New NotImplementedException("issue 4")
    End Function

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
