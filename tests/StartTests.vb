Imports System.IO
Imports System.Net
Imports System.Reflection
Imports Microsoft.Win32

''' <summary>Job 1, the start with and without its settings; job 9, the program update.</summary>
Public Class StartTests
    Inherits ScreenTest

    ''' <summary>The program's own version, as Application.ProductVersion gives it inside the program.</summary>
    Private ReadOnly Versao As String = GetType(Global.ECRAPRODUCAO.FormSolretor3Planeamento).Assembly.GetCustomAttribute(Of AssemblyInformationalVersionAttribute)().InformationalVersion

    <Fact>
    Public Sub WithItsSettingsTheScreenShowsTheMachineAndTheVersion()
        Abre("14")
        ' The Tag keeps the full machine code while the text shows "4".
        Assert.Equal("14", Form.lbl1Maquina.Tag)
        Assert.Equal("4", Form.lbl1Maquina.Text)
        Assert.Equal("<< V. " & Versao & "  >>", Form.Lbl_versao.Text)
        ' The form is expected to fill the working area less one pixel in each direction.
        Assert.Equal(Screen.PrimaryScreen.WorkingArea.Size - New Size(1, 1), Form.Size)
        Assert.True(Form.Visible)
    End Sub

    <Fact>
    Public Sub WithoutItsSettingsTheScreenAsksForThemAndCloses()
        ' Removes the whole settings key, so the start finds no server settings.
        Registry.CurrentUser.DeleteSubKeyTree("Software\CybeZo\Solretor3Eti", False)
        Dim mensagem As String = Nothing
        AoAbrir(Function(f) f.GetType().Name = "MessageBoxForm",
                Sub(f)
                    ' Captures the message box's private text field before closing it, because the
                    ' box blocks Show.
                    mensagem = f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f)
                    f.Close()
                End Sub)
        Form = New Global.ECRAPRODUCAO.FormSolretor3Planeamento
        Form.Show()
        Assert.Contains("Necessita Preencher os Dados do Servidor", mensagem)
        ' After the message the screen does not stay open.
        Assert.False(Form.Visible)
    End Sub

    <Fact>
    Public Sub AnotherVersionOnTheUpdateServerIsDownloadedAndARestartAsked()
        Dim pasta = Path.Combine(Path.GetTempPath(), "ecraproducao-update")
        ' The path where a downloaded program is expected; it is deleted first so any file found
        ' there is new.
        Dim exe = Path.GetFullPath("C:\PLN\Update\ECRAPRODUCAO.exe")
        Dim pedidos = Path.Combine(pasta, "shutdown.log")
        Directory.CreateDirectory(Path.Combine(pasta, "planeamento", "PLN"))
        File.WriteAllBytes(Path.Combine(pasta, "planeamento", "PLN", "ECRAPRODUCAO.exe"), {77, 90, 1, 2, 3})
        File.Delete(exe) : File.Delete(pedidos)
        Environment.SetEnvironmentVariable("SHUTDOWN_RECORD", pedidos)
        Dim livre As New Sockets.TcpListener(IPAddress.Loopback, 0)
        ' Binding to port 0 lets the system choose a free port, which is then released for the
        ' update server.
        livre.Start() : Dim porta = CType(livre.LocalEndpoint, IPEndPoint).Port : livre.Stop()
        Dim servidor As New UpdateServer
        servidor.Start(porta, pasta)
        Dim proxy = WebRequest.DefaultWebProxy
        ' All web requests are sent through the local update server as their proxy.
        WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:" & porta)
        Try
            Abre("11")
            File.WriteAllText(Path.Combine(pasta, "planeamento", "version.txt.txt"), "ECRAPRODUCAO " & Versao)
            Chama(Form, "lbl1NumObra_Click", Form.lbl1NumObra, EventArgs.Empty)
            ' The server lists the program's own version, so nothing is downloaded.
            Assert.False(File.Exists(exe))

            File.WriteAllText(Path.Combine(pasta, "planeamento", "version.txt.txt"), "0.0.0.1")
            Chama(Form, "TimerUpdate_Tick", Form.TimerUpdate, EventArgs.Empty)
            ' A different version makes the tick download the served bytes.
            Assert.Equal({77, 90, 1, 2, 3}, File.ReadAllBytes(exe))
            Dim espera = Date.Now.AddSeconds(10)
            ' Waits up to 10 seconds for the restart request to be written.
            While Not File.Exists(pedidos) AndAlso Date.Now < espera
                Threading.Thread.Sleep(50)
            End While
            ' A single restart request, with a 10-second delay.
            Assert.Equal({"-r -t 10"}, File.ReadAllLines(pedidos))
        Finally
            ' Restores the proxy and stops the server even when an assertion fails.
            WebRequest.DefaultWebProxy = proxy
            servidor.Stop()
        End Try
    End Sub

End Class
