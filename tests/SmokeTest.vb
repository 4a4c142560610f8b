Public Class SmokeTest
    <Fact>
    Public Sub Runs()
        Assert.Equal("MT1050", gstrPGMID)
    End Sub
End Class
