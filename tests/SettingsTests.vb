Imports Microsoft.Win32
Imports Globais = ECRAPRODUCAO.Class_SolretorGlobais

''' <summary>Job 10: the settings store, written with Obj_SolretorRegistry and read back by LerRegistry.</summary>
<Collection("Screen")>
Public Class SettingsTests

    <Fact>
    Public Sub WrittenSettingsAreReadBackIntoTheGlobalsAndTheConnectionString()
        Dim registo As New Global.ECRAPRODUCAO.Obj_SolretorRegistry
        ' Writes every setting with distinct values, so each read-back field can be told apart.
        registo.NovaBase("srv,1433", "operador", "segredo", "ERP", "XXXXEMP01", "u", "p", "2026", "S1", "LOG", "ScrBDados", "560", "1234", "PRN", False, "A1", "E"c, 1, "11", "", "", "")
        ' Overwrites the machine that NovaBase stored as 11.
        registo.Actualiza("PlnMaq1", "13")
        ' Clears the globals first, so every asserted value must come from LerRegistry.
        Globais.Server = Nothing : Globais.usersql = Nothing : Globais.Pass = Nothing : Globais.BdSolretor = Nothing
        Globais.Maquina1 = Nothing : Globais.NrMaquinas = 0

        Globais.LerRegistry()

        Assert.Equal("operador", Globais.usersql)
        Assert.Equal("13", Globais.Maquina1)
        Assert.Equal(1, Globais.NrMaquinas)
        Assert.Equal("EMP01", Globais.EtiEmpresa)
        ' Built from server, database, user and password as written above.
        Assert.Equal("Data Source=srv,1433;Initial Catalog=ScrBDados; user=operador; password=segredo", Globais.conecçao)
    End Sub

End Class
