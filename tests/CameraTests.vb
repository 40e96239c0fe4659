Public Class CameraTests
    <Fact>
    Public Sub Device_dialog_OK_fills_camera_and_size()
        Dim f As FrmTop = StartProgram()
        Dim d As New FrmDevice
        d.p_form = f
        d.Show()
        Assert.Equal("Stub Camera", d.ComboBox1.Text)
        d.ComboBox2.SelectedItem = "640x480"
        d.Button1.PerformClick()
        Assert.Equal("Stub Camera", f.TextBox5.Text)
        Assert.Equal("640x480", f.TextBox7.Text)
        f.Close()
    End Sub
End Class
