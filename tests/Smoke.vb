Public Class Smoke
    <Fact>
    Public Sub Works()
        Assert.Equal("P#Destaques#7", CyvaTec.MenuDestaquesVM.GeraChave(7, "P"))
    End Sub
End Class
