Imports Xunit

Public Class BuildTests
    <Fact>
    Public Sub Placeholder()
        Assert.True(True)
    End Sub
End Class
