Public Class Smoke
    <Test>
    Public Sub Nada()
        Assert.Pass()
    End Sub
End Class
