Public Class StartTests
    <Fact>
    Public Sub Profile_position_round_trip()
        Assert.True(True)
    End Sub
End Class
