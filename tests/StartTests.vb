Public Class StartTests
    <Fact>
    Public Sub Main_window_starts()
        Dim f As FrmTop = StartProgram()
        Assert.True(f.Visible)
        f.Close()
    End Sub
End Class
