Imports System.Data.SqlClient
Imports System.IO
Imports System.Reflection
Imports Microsoft.Win32
Imports SqlServerStandIn

''' <summary>
''' Shared by the tests that drive the screen: the SQL Server stand-in (schema only, each test fills
''' its own rows) and stubs/bin first on PATH, so no restart can reach the machine's own shutdown.
''' </summary>
Public Class ScreenFixture
    Implements IDisposable

    Public Shared ReadOnly Root As String = FindRoot(AppDomain.CurrentDomain.BaseDirectory)
    Public Shared Port As Integer
    Private ReadOnly server As New TdsServer

    Public Sub New()
        If Not File.Exists(Path.Combine(Root, "stubs", "bin", "shutdown")) Then Throw New FileNotFoundException("The shutdown stand-in is missing: no test may reach the machine's own.")
        Environment.SetEnvironmentVariable("PATH", Path.Combine(Root, "stubs", "bin") & ":" & Environment.GetEnvironmentVariable("PATH"))
        Port = server.Start(0, Path.Combine(Root, "db", "schema.sql"))
    End Sub

    Private Shared Function FindRoot(folder As String) As String
        Return If(File.Exists(Path.Combine(folder, "db", "schema.sql")), folder, FindRoot(Path.GetDirectoryName(folder.TrimEnd("/"c))))
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        server.Stop()
    End Sub
End Class

<CollectionDefinition("Screen")>
Public Class ScreenCollection
    Implements ICollectionFixture(Of ScreenFixture)
End Class

''' <summary>Helpers of the screen tests: rows, settings, the form as the start makes it.</summary>
<Collection("Screen")>
Public MustInherit Class ScreenTest
    Implements IDisposable

    ''' <summary>Now to the second, as the stand-in keeps dates.</summary>
    Protected ReadOnly Agora As Date = CDate(Date.Now.ToString("yyyy-MM-dd HH:mm:ss"))
    Protected Form As Global.ECRAPRODUCAO.FormSolretor3Planeamento

    Public Sub New()
        For Each table In Text.RegularExpressions.Regex.Matches(File.ReadAllText(Path.Combine(ScreenFixture.Root, "db", "schema.sql")), "CREATE TABLE (\w+)")
            Sql("DELETE FROM " & table.Groups(1).Value)
        Next
    End Sub

    ''' <summary>Runs one statement on the stand-in, its values as @p0, @p1 …</summary>
    Protected Shared Sub Sql(statement As String, ParamArray values As Object())
        Using con As New SqlConnection("Data Source=127.0.0.1," & ScreenFixture.Port & ";Initial Catalog=ScrBDados; user=sa; password=x")
            con.Open()
            Dim cmd As New SqlCommand(statement, con)
            For i = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, If(values(i), DBNull.Value))
            Next
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>Writes the settings the start reads, pointing at the stand-in, and opens the screen.</summary>
    Protected Function Abre(Optional maquina As String = "11") As Global.ECRAPRODUCAO.FormSolretor3Planeamento
        Dim registo As New Global.ECRAPRODUCAO.Obj_SolretorRegistry
        registo.NovaBase("127.0.0.1," & ScreenFixture.Port, "sa", "x", "ERP", "XXXXEMP01", "", "", "2026", "", "LOG", "ScrBDados", "", "", "", False, "", "E"c, 1, maquina, "", "", "")
        Form = New Global.ECRAPRODUCAO.FormSolretor3Planeamento
        Form.Show()
        Return Form
    End Function

    ''' <summary>Calls one of the form's own private methods or handlers.</summary>
    Protected Shared Function Chama(alvo As Object, nome As String, ParamArray args As Object()) As Object
        Return alvo.GetType().GetMethod(nome, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(alvo, args)
    End Function

    ''' <summary>The start of the shift that holds t (1 = 06-14, 2 = 14-22, 3 = 22-06).</summary>
    Protected Shared Function InicioTurno(t As Date) As Date
        Return t.Date.AddHours(If(t.Hour < 6, -2, If(t.Hour < 14, 6, If(t.Hour < 22, 14, 22))))
    End Function

    Protected Shared Function Turno(t As Date) As String
        Return CStr((InicioTurno(t).Hour \ 8) + 1)
    End Function

    Protected Shared Function Dia(t As Date) As String
        Return InicioTurno(t).Day.ToString
    End Function

    ''' <summary>Once a form that fits opens (a dialog's own loop runs the timer), acts on it.</summary>
    Protected Shared Sub AoAbrir(escolhe As Func(Of Form, Boolean), acao As Action(Of Form))
        Dim relogio As New Timer With {.Interval = 50}
        AddHandler relogio.Tick, Sub()
                                     Dim aberto = Application.OpenForms.Cast(Of Form).FirstOrDefault(escolhe)
                                     If aberto Is Nothing Then Return
                                     relogio.Dispose()
                                     acao(aberto)
                                 End Sub
        relogio.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Form IsNot Nothing Then Form.Dispose()
    End Sub
End Class
