' Holds process-wide settings as shared fields: SQL Server location and credentials, database
' names, user and profile data, printer, touch-screen flag, machine slots and mail recipients.
' LerRegistry fills most of them from registry values through Obj_SolretorRegistry and then
' rebuilds the two connection strings, so it has to run before conecçao or conecçaolog are used.
' The two actualiza routines rebuild the strings when their parts change at runtime. The other
' helpers turn values into text for SQL statements and read a network address.
Imports System.Data.SqlClient
Imports System.Security.Cryptography

Public Class Class_SolretorGlobais

    Public Shared BDLog As String
    Public Shared Sistema As String
    Public Shared BdSolretor As String 'Bd de Producao
    Public Shared TipoSQL As String

    Public Shared Server As String
    Public Shared usersql As String
    Public Shared Pass As String
    Public Shared Exercicio As String
    Public Shared CodRegCodipor As String
    Public Shared CodPaisEAN As String
    Public Shared secçao As String
    Public Shared Impressora As String
    Public Shared Mail_To As String
    Public Shared Mail_CC As String
    Public Shared Mail_BCC As String = "suporte@empresa.example"
    Public Shared PercentagemErro As Double = 5
    Public Shared CPU_ID As String
    Public Shared MacAddress As String
    Public Shared InfoVersao As String

    Public Shared GlobalUtilizador As String
    Public Shared GlobalIDUtilizador As Integer
    Public Shared GlobalIdPerfil As Integer
    Public Shared GlobalUtilizadorNome As String
    Public Shared GlobalSuperUtilizador As Boolean
    Public Shared GlobalAdministrador As Boolean
    Public Shared GlobalUtilizadorFormulas As Boolean

    Public Shared GlobalUtilizadoreticadata As String
    Public Shared GlobalPassEticadata As String

    Public Shared Versao As String

    Public Shared Teclado As Boolean
    Public Shared BDados As String = ""
    Public Shared EtiEmpresa As String = ""
    Public Shared NomeEmpresa As String = ""
    ''' <summary>
    ''' Built once at type initialization from whatever Server, BdSolretor, usersql and Pass hold at
    ''' that moment, which is Nothing unless they were set earlier; concatenating Nothing yields
    ''' empty pieces, so the string lacks server and database until LerRegistry or an actualiza
    ''' routine rebuilds it.
    ''' </summary>
    Public Shared conecçao As String = If("Data Source=" & Server & ";Initial Catalog=" & BdSolretor & "; user=" & usersql & "; password=" & Pass & "", "")
    ''' <summary>
    ''' Same pattern as conecçao, but with BDLog as the catalog, so both strings share server and
    ''' credentials.
    ''' </summary>
    Public Shared conecçaolog As String = If("Data Source=" & Server & ";Initial Catalog=" & BDLog & "; user=" & usersql & "; password=" & Pass & "", "")
    Public Shared ScrArmazem As String = ""
    Public Shared ScrCharEmp As Char


    Public Shared NrMaquinas As Integer = 1
    Public Shared Maquina1 As String = String.Empty
    Public Shared Maquina2 As String = String.Empty
    Public Shared Maquina3 As String = String.Empty
    Public Shared Maquina4 As String = String.Empty

    Public Shared Function GetMacAddress() As String

        ' Only the first interface in the order the platform returns is used;
        ' PhysicalAddress.ToString gives its bytes as hex digits with no separators.
        Dim nics() As Net.NetworkInformation.NetworkInterface = Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()
        Return nics(0).GetPhysicalAddress().ToString

    End Function

    Shared Sub LerRegistry()
        Dim objRegistry As New Obj_SolretorRegistry

        ' Consulta is given each field to fill from the named registry value; BDados must be read
        ' before EtiEmpresa is derived below, and every connection part before the strings are
        ' rebuilt at the end.
        objRegistry.Consulta("SQLServer", Server)
        objRegistry.Consulta("ERPBDados", BDados)
        objRegistry.Consulta("ScrBDados", BdSolretor)
        objRegistry.Consulta("ERPSeccao", secçao)
        objRegistry.Consulta("ERPExercicio", Exercicio)
        objRegistry.Consulta("ERPSistema", Sistema)

        objRegistry.Consulta("SQLUser", usersql)
        objRegistry.Consulta("SQLPass", Pass)
        objRegistry.Consulta("ScrCdgRegCodipor", CodRegCodipor) 'de 4 dígitos
        objRegistry.Consulta("ScrCdgPaisEAN", CodPaisEAN) 'de 3 dígitos

        objRegistry.Consulta("ScrSistema", BDLog)

        objRegistry.Consulta("ERPUser", GlobalUtilizadoreticadata)
        objRegistry.Consulta("ERPPass", GlobalPassEticadata)
        'Case 10114 - Nova Impressora Teclados e Gavetas
        objRegistry.Consulta("ScrPrintDefault", Impressora)
        objRegistry.Consulta("ScrToutchScreen", Teclado)
        ' Drops the first four characters: a nine-character BDados "ABCDEFGHI" gives Right(…, 5) =
        ' "EFGHI"; a BDados shorter than four characters makes the length negative and Right
        ' raises an ArgumentException.
        EtiEmpresa = Right(BDados, Len(BDados) - 4)
        'end case 10114

        objRegistry.Consulta("ScrArmazemMaq", ScrArmazem)
        objRegistry.Consulta("ScrCharEmpresa", ScrCharEmp)
        ' For a Char, Nothing is Chr(0), so an unset or empty registry value falls back to "E".
        If ScrCharEmp = Nothing Then
            ScrCharEmp = "E"
        End If


        objRegistry.Consulta("PlnMaquinas", NrMaquinas)
        objRegistry.Consulta("PlnMaq1", Maquina1)
        objRegistry.Consulta("PlnMaq2", Maquina2)
        objRegistry.Consulta("PlnMaq3", Maquina3)
        objRegistry.Consulta("PlnMaq4", Maquina4)


        ' Rebuilt here because the field initializers ran before any registry values were known.
        conecçao = If("Data Source=" & Server & ";Initial Catalog=" & BdSolretor & "; user=" & usersql & "; password=" & Pass & "", "")
        conecçaolog = If("Data Source=" & Server & ";Initial Catalog=" & BDLog & "; user=" & usersql & "; password=" & Pass & "", "")

    End Sub

    ''' <summary>
    ''' Call after changing Server, BdSolretor, BDLog, usersql or Pass at runtime.
    ''' </summary>
    Public Shared Sub actualizaConecao()
        conecçao = If("Data Source=" & Server & ";Initial Catalog=" & BdSolretor & "; user=" & usersql & "; password=" & Pass & "", "")
        conecçaolog = If("Data Source=" & Server & ";Initial Catalog=" & BDLog & "; user=" & usersql & "; password=" & Pass & "", "")
    End Sub
    ''' <summary>
    ''' Unlike actualizaConecao, also rederives EtiEmpresa, capped at five characters: a
    ''' twelve-character BDados "ABCDEFGHIJKL" becomes "EFGHIJKL" and then "EFGHI".
    ''' </summary>
    Public Shared Sub acturalizaconecçao()
        conecçao = If("Data Source=" & Server & ";Initial Catalog=" & BdSolretor & "; user=" & usersql & "; password=" & Pass & "", "")
        conecçaolog = If("Data Source=" & Server & ";Initial Catalog=" & BDLog & "; user=" & usersql & "; password=" & Pass & "", "")
        EtiEmpresa = Left(Right(BDados, Len(BDados) - 4), 5)
    End Sub

    ''' <summary>
    ''' Instance method, unlike the shared helpers; DBNull becomes an empty string, and any other
    ''' value is converted to String implicitly on return.
    ''' </summary>
    Public Function NullToEmpty(ByVal IsValueNull As Object) As String
        If IsDBNull(IsValueNull) Then
            Return String.Empty
        Else
            Return IsValueNull
        End If
    End Function

    ''' <summary>
    ''' Value is ByRef, so the caller's variable is also changed: "12,5" becomes "12.5" for use as a
    ''' SQL decimal literal; a Nothing input makes Replace throw, which is swallowed, and Nothing is
    ''' returned.
    ''' </summary>
    Public Shared Function DoubleToQuery(ByRef Value As String) As String

        Try
            Value = Value.Replace(",", ".")
        Catch ex As Exception

        End Try
        Return Value
    End Function

    Public Shared Function DateToQuery(ByVal value As Date, Optional ByVal returnTime As Boolean = True) As String

        Dim retVal As String = String.Empty

        Try

            ' Nothing for a Date is Date.MinValue, so that value is sent as an unquoted SQL NULL
            ' rather than as a date literal.
            If (value = Nothing) Then
                retVal = "NULL"
            Else
                If returnTime Then
                    ' Wrapped in single quotes so it can be concatenated straight into a query;
                    ' returnTime False keeps only the date part.
                    retVal = "'" & Format(value, "yyyy-MM-dd HH:mm:ss") & "'"
                Else
                    retVal = "'" & Format(value, "yyyy-MM-dd") & "'"
                End If
            End If
        Catch ex As Exception
            retVal = "NULL"
        End Try

        Return retVal

    End Function
    Public Shared Function InsereNoLog(ByVal Status As Boolean, ByVal Acao As String, ByVal Erro As Boolean) As Integer



        Try

        Catch ex As Exception
            MsgBox(ex.InnerException.Message)
        End Try


        Return 1

    End Function
End Class
