Public Class StartTests

    <Fact>
    Public Sub TemporaryBuildCheck()
        Assert.Equal(0, ErrorCodeTable.Success)
    End Sub

End Class
