''' <summary>
''' Starts the main MDI form for company EMP01, then checks that the company combo lists it and that
''' the global id, RFC and name hold that company's data.
''' </summary>
Public Class InicioTests

    <Fact>
    Public Sub ElInicioLlenaLasEmpresasYTomaLaElegida()
        Dim Mdi = Inicio("EMP01")
        Assert.True(Mdi.IsMdiContainer)
        Assert.Contains("EMP01", Mdi.CboEmpresas.Items.Cast(Of Object).Select(Function(o) CStr(o)))
        Assert.Equal("EMP01", Glb_Id_Empresa)
        Assert.Equal("EVI010101AB3", Glb_Rfc_Empresa)
        Assert.Equal("ELRA VIA SA DE CV", GLb_NombreEmpresa)
    End Sub
End Class
