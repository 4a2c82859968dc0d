Public Class InicioTests

    <Fact>
    Public Sub MdiPrincipalAbre()
        Dim Mdi As New MdiPrincipal()
        Mdi.Show()
        Application.DoEvents()
        Assert.True(Mdi.IsMdiContainer)
        Assert.Equal("ADMIN", Glb_Usuario)
        Mdi.Close()
    End Sub
End Class
