' Keeps the application settings under a per-user registry key and mirrors them into the shared
' fields of Class_SolretorGlobais. Verifica checks whether the parent key exists, NovaBase creates
' it and writes every setting, and ActualizaBase rewrites the same settings except the printer.
' Actualiza and Consulta write or read a single named value. All values live in the v3.0 subkey,
' while Verifica looks only at its parent. The two bulk methods write the registry first and
' update the globals last, so a failed write leaves the globals as they were.
Imports System.Windows.Forms
Imports Microsoft.Win32


Public Class Obj_SolretorRegistry

    ''' <summary>
    ''' Exists is True when the parent key can be opened, even if the v3.0 subkey holding the values
    ''' is absent or empty.
    ''' </summary>
    Public Sub Verifica(ByRef Exists As Boolean)
        ' Reset first, so a caller that reuses a True variable cannot get a stale answer.
        Exists = False
        Try
            Dim regKey As Microsoft.Win32.RegistryKey

            ' OpenSubKey without a writable flag opens read-only and returns Nothing when the key
            ' is missing, which is the only case that leaves Exists False.
            regKey = My.Computer.Registry.CurrentUser.OpenSubKey("Software\CybeZo\Solretor3Eti")   'Ler a chave do Registry
            If Not regKey Is Nothing Then
                'Registry key exists
                Exists = True
                regKey.Close()
            End If
        Finally
            ' Runs whether or not the lookup threw, so an exception still reaches the caller with
            ' Exists left False.
            My.Computer.Registry.CurrentUser.Close()
        End Try
    End Sub


    ''' <summary>
    ''' Creates the key if needed, writes every setting and then copies the values into
    ''' Class_SolretorGlobais. Registry.SetValue stores the Integer KeyPlnMaquinas as a DWORD and
    ''' converts the Boolean and Char arguments to text, for example True becomes "True". ScrEmpresa
    ''' is written from a fixed text, not from a parameter. ERPUser, ERPPass and ERPExercicio reach
    ''' the registry but have no matching global here.
    ''' </summary>
    Public Sub NovaBase(ByVal KeySqlServidor As String, ByVal KeySqlUser As String, ByVal KeySqlPass As String, ByVal KeyERPSistema As String, ByVal KeyERPBDados As String, ByVal KeyERPUser As String, ByVal KeyERPPass As String, ByVal KeyERPExercicio As String, ByVal KeyERPSeccao As String, ByVal KeyScrSistema As String, ByVal KeyScrBDados As String, ByVal KeyScrCdgPaisEAN As String, ByVal KeyScrCdgRegCodipor As String, ByVal KeyScrPrint As String, ByVal KeyScrToutch As Boolean, ByVal KeyScrArmazemMaq As String, ByVal KeyScrEmpChar As Char, ByVal KeyPlnMaquinas As Integer, ByVal KeyPlnMaq1 As String, ByVal KeyPlnMaq2 As String, ByVal KeyPlnMaq3 As String, ByVal KeyPlnMaq4 As String)

        ' Criar chave - Por default fica no Current User
        Dim regKey As Microsoft.Win32.RegistryKey
        ' CreateSubKey opens the key if it already exists, so calling NovaBase on an existing
        ' setup overwrites the values instead of failing.
        regKey = My.Computer.Registry.CurrentUser.CreateSubKey("Software\CybeZo\Solretor3Eti")
        ' The handle is only needed to make sure the key exists, because each later SetValue opens
        ' v3.0 on its own and creates it when missing.
        regKey.Close()

        ' Gravar o SQLServer
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CybeZo\Solretor3Eti\v3.0", "SQLServer", KeySqlServidor)

        ' Gravar o SQLUserName
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CybeZo\Solretor3Eti\v3.0", "SQLUser", KeySqlUser)

        ' Gravar o SQLPass
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CybeZo\Solretor3Eti\v3.0", "SQLPass", KeySqlPass)

        ' Gravar o BDERPSistema
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CybeZo\Solretor3Eti\v3.0", "ERPSistema", KeyERPSistema)

        ' Gravar o BDERPBDados
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CybeZo\Solretor3Eti\v3.0", "ERPBDados", KeyERPBDados)

        ' Gravar o BDERPUser
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CybeZo\Solretor3Eti\v3.0", "ERPUser", KeyERPUser)

        ' Gravar o BDERPPass
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CybeZo\Solretor3Eti\v3.0", "ERPPass", KeyERPPass)

        ' Gravar o BDERPExercicio
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CybeZo\Solretor3Eti\v3.0", "ERPExercicio", KeyERPExercicio)

        ' Gravar o BDERPSeccao
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CybeZo\Solretor3Eti\v3.0", "ERPSeccao", KeyERPSeccao)

        ' Gravar o ScrSistema 
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CybeZo\Solretor3Eti\v3.0", "ScrSistema", KeyScrSistema)

        ' Gravar o ScrBDados
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CybeZo\Solretor3Eti\v3.0", "ScrBDados", KeyScrBDados)

        ' Gravar o ScrCdgPaisEAN
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CybeZo\Solretor3Eti\v3.0", "ScrCdgPaisEAN", KeyScrCdgPaisEAN)

        ' Gravar o ScrCdgRegCodipor
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CybeZo\Solretor3Eti\v3.0", "ScrCdgRegCodipor", KeyScrCdgRegCodipor)

        ' Gravar o ScrPrint
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CybeZo\Solretor3Eti\v3.0", "ScrPrintDefault", KeyScrPrint)

        ' Gravar o ScrToutch
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CybeZo\Solretor3Eti\v3.0", "ScrToutchScreen", KeyScrToutch)

        ' Gravar o ScrEmpresa 
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CybeZo\Solretor3Eti\v3.0", "ScrEmpresa", "Torrarel")

        ' Gravar o ScrArmazemMaq
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CybeZo\Solretor3Eti\v3.0", "ScrArmazemMaq", KeyScrArmazemMaq)

        ' Gravar o ScrCharEmp
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CybeZo\Solretor3Eti\v3.0", "ScrCharEmpresa", KeyScrEmpChar)

        ' Gravar o NºMáquinasEmpresa
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CybeZo\Solretor3Eti\v3.0", "PlnMaquinas", KeyPlnMaquinas)

        ' Gravar o CodMáquina1Empresa
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CybeZo\Solretor3Eti\v3.0", "PlnMaq1", KeyPlnMaq1)

        ' Gravar o CodMáquina2Empresa
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CybeZo\Solretor3Eti\v3.0", "PlnMaq2", KeyPlnMaq2)

        ' Gravar o CodMáquina3Empresa
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CybeZo\Solretor3Eti\v3.0", "PlnMaq3", KeyPlnMaq3)

        ' Gravar o CodMáquina4Empresa
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CybeZo\Solretor3Eti\v3.0", "PlnMaq4", KeyPlnMaq4)

        'Actualiza variaveis globais
        Class_SolretorGlobais.Server = KeySqlServidor
        ' Globals are set only after all writes succeed, so an exception from any SetValue above
        ' leaves memory unchanged even though earlier values were already saved.
        Class_SolretorGlobais.BdSolretor = KeyScrBDados
        Class_SolretorGlobais.secçao = KeyERPSeccao
        Class_SolretorGlobais.Sistema = KeyERPSistema
        Class_SolretorGlobais.usersql = KeySqlUser
        Class_SolretorGlobais.Pass = KeySqlPass
        Class_SolretorGlobais.CodRegCodipor = KeyScrCdgRegCodipor
        Class_SolretorGlobais.CodPaisEAN = KeyScrCdgPaisEAN
        Class_SolretorGlobais.BDados = KeyERPBDados
        Class_SolretorGlobais.BDLog = KeyScrSistema
        ' Impressora is set only here, because ActualizaBase takes no printer argument.
        Class_SolretorGlobais.Impressora = KeyScrPrint
        ' The Boolean goes to the global as it is, whereas the registry copy above holds its text.
        Class_SolretorGlobais.Teclado = KeyScrToutch
        Class_SolretorGlobais.ScrArmazem = KeyScrArmazemMaq
        Class_SolretorGlobais.ScrCharEmp = KeyScrEmpChar
        ' Maquina1 to Maquina4 are always written, whatever number KeyPlnMaquinas holds, so a
        ' count of 2 still stores and copies all four codes.
        Class_SolretorGlobais.NrMaquinas = KeyPlnMaquinas
        Class_SolretorGlobais.Maquina1 = KeyPlnMaq1
        Class_SolretorGlobais.Maquina2 = KeyPlnMaq2
        Class_SolretorGlobais.Maquina3 = KeyPlnMaq3
        Class_SolretorGlobais.Maquina4 = KeyPlnMaq4

    End Sub

    ''' <summary>
    ''' Same writes and global updates as NovaBase, but the parent key is not created first, because
    ''' SetValue creates the v3.0 path itself. There is no printer parameter, so ScrPrintDefault in
    ''' the registry and Impressora in memory keep their previous values. ScrEmpresa is rewritten
    ''' from the fixed text on every call.
    ''' </summary>
    Public Sub ActualizaBase(ByVal KeySqlServidor As String, ByVal KeySqlUser As String, ByVal KeySqlPass As String, ByVal KeyERPSistema As String, ByVal KeyERPBDados As String, ByVal KeyERPUser As String, ByVal KeyERPPass As String, ByVal KeyERPExercicio As String, ByVal KeyERPSeccao As String, ByVal KeyScrSistema As String, ByVal KeyScrBDados As String, ByVal KeyScrCdgPaisEAN As String, ByVal KeyScrCdgRegCodipor As String, ByVal KeyScrToutch As Boolean, ByVal KeyScrArmazemMaq As String, ByVal KeyScrEmpChar As Char, ByVal KeyPlnMaquinas As Integer, ByVal KeyPlnMaq1 As String, ByVal KeyPlnMaq2 As String, ByVal KeyPlnMaq3 As String, ByVal KeyPlnMaq4 As String)


        ' Gravar o SQLServer
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CybeZo\Solretor3Eti\v3.0", "SQLServer", KeySqlServidor)

        ' Gravar o SQLUserName
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CybeZo\Solretor3Eti\v3.0", "SQLUser", KeySqlUser)

        ' Gravar o SQLPass
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CybeZo\Solretor3Eti\v3.0", "SQLPass", KeySqlPass)

        ' Gravar o BDERPSistema
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CybeZo\Solretor3Eti\v3.0", "ERPSistema", KeyERPSistema)

        ' Gravar o BDERPBDados
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CybeZo\Solretor3Eti\v3.0", "ERPBDados", KeyERPBDados)

        ' Gravar o BDERPUser
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CybeZo\Solretor3Eti\v3.0", "ERPUser", KeyERPUser)

        ' Gravar o BDERPPass
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CybeZo\Solretor3Eti\v3.0", "ERPPass", KeyERPPass)

        ' Gravar o BDERPExercicio
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CybeZo\Solretor3Eti\v3.0", "ERPExercicio", KeyERPExercicio)

        ' Gravar o BDERPSeccao
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CybeZo\Solretor3Eti\v3.0", "ERPSeccao", KeyERPSeccao)

        ' Gravar o ScrSistema 
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CybeZo\Solretor3Eti\v3.0", "ScrSistema", KeyScrSistema)

        ' Gravar o ScrBDados
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CybeZo\Solretor3Eti\v3.0", "ScrBDados", KeyScrBDados)

        ' Gravar o ScrCdgPaisEAN
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CybeZo\Solretor3Eti\v3.0", "ScrCdgPaisEAN", KeyScrCdgPaisEAN)

        ' Gravar o ScrCdgRegCodipor
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CybeZo\Solretor3Eti\v3.0", "ScrCdgRegCodipor", KeyScrCdgRegCodipor)

        ' Gravar o ScrToutch
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CybeZo\Solretor3Eti\v3.0", "ScrToutchScreen", KeyScrToutch)

        ' Gravar o ScrEmpresa 
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CybeZo\Solretor3Eti\v3.0", "ScrEmpresa", "Torrarel")

        ' Gravar o ScrArmazemMaq
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CybeZo\Solretor3Eti\v3.0", "ScrArmazemMaq", KeyScrArmazemMaq)

        ' Gravar o ScrCharEmp
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CybeZo\Solretor3Eti\v3.0", "ScrCharEmpresa", KeyScrEmpChar)

        ' Gravar o NºMáquinasEmpresa
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CybeZo\Solretor3Eti\v3.0", "PlnMaquinas", KeyPlnMaquinas)

        ' Gravar o CodMáquina1Empresa
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CybeZo\Solretor3Eti\v3.0", "PlnMaq1", KeyPlnMaq1)

        ' Gravar o CodMáquina2Empresa
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CybeZo\Solretor3Eti\v3.0", "PlnMaq2", KeyPlnMaq2)

        ' Gravar o CodMáquina3Empresa
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CybeZo\Solretor3Eti\v3.0", "PlnMaq3", KeyPlnMaq3)

        ' Gravar o CodMáquina4Empresa
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CybeZo\Solretor3Eti\v3.0", "PlnMaq4", KeyPlnMaq4)

        'Actualiza variaveis globais
        Class_SolretorGlobais.Server = KeySqlServidor
        Class_SolretorGlobais.BdSolretor = KeyScrBDados
        Class_SolretorGlobais.secçao = KeyERPSeccao
        Class_SolretorGlobais.Sistema = KeyERPSistema
        Class_SolretorGlobais.usersql = KeySqlUser
        Class_SolretorGlobais.Pass = KeySqlPass
        Class_SolretorGlobais.CodRegCodipor = KeyScrCdgRegCodipor
        Class_SolretorGlobais.CodPaisEAN = KeyScrCdgPaisEAN
        Class_SolretorGlobais.BDados = KeyERPBDados
        Class_SolretorGlobais.BDLog = KeyScrSistema
        ' The in-memory flag is updated together with its registry copy, so the two agree after
        ' this call.
        Class_SolretorGlobais.Teclado = KeyScrToutch
        Class_SolretorGlobais.ScrArmazem = KeyScrArmazemMaq
        Class_SolretorGlobais.ScrCharEmp = KeyScrEmpChar
        Class_SolretorGlobais.NrMaquinas = KeyPlnMaquinas
        Class_SolretorGlobais.Maquina1 = KeyPlnMaq1
        Class_SolretorGlobais.Maquina2 = KeyPlnMaq2
        Class_SolretorGlobais.Maquina3 = KeyPlnMaq3
        Class_SolretorGlobais.Maquina4 = KeyPlnMaq4

    End Sub

    ''' <summary>
    ''' Writes one named value as text under v3.0, creating the key if needed. Class_SolretorGlobais is
    ''' not touched, so the in-memory setting keeps its old value until it is read again.
    ''' </summary>
    Public Sub Actualiza(ByVal Chave As String, ByVal valor As String)

        ' Gravar cada chave
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CybeZo\Solretor3Eti\v3.0", Chave, valor)

    End Sub

    ''' <summary>
    ''' valor is both the default and the result. If the named value is missing, GetValue returns
    ''' the incoming valor unchanged, but if the v3.0 key itself is missing it returns Nothing,
    ''' which clears valor. Chave is passed ByRef but never changed.
    ''' </summary>
    Public Sub Consulta(ByRef Chave As String, ByRef valor As String)

        ' Ler o valor da chave
        ' A DWORD such as PlnMaquinas comes back as its text, for example 4 becomes "4".
        valor = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CybeZo\Solretor3Eti\v3.0", Chave, valor)

    End Sub

End Class
