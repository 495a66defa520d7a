Imports Xunit

Public Class LibraryTests

    <Fact>
    Public Sub Placeholder()
        Assert.True(True)
    End Sub

End Class
