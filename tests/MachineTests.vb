Imports Microsoft.Win32
Imports Maquinas = ECRAPRODUCAO.FormSolretor3MaquinasEstampagem

''' <summary>Job 8: choosing the machine from the dialog that a click on the machine label opens.</summary>
Public Class MachineTests
    Inherits ScreenTest

    ''' <summary>
    ''' Five machines; 13 differs from the listed ones by a 1 in its last value, and 20 by a 2 in
    ''' its third.
    ''' </summary>
    Public Sub New()
        Sql("INSERT INTO T07_Maquinas VALUES ('14', 'PRENSA 14', 1, 0), ('11', 'PRENSA 11', 1, 0), ('13', 'PRENSA 13', 1, 1), ('12', 'PRENSA 12', 1, 0), ('20', 'CORTE', 2, 0)")
    End Sub

    <Fact>
    Public Sub TheDialogListsTheStampingMachinesInServiceInCodeOrder()
        Abre("11")
        Using dialogo As New Global.ECRAPRODUCAO.FormSolretor3MaquinasEstampagem
            dialogo.Show()
            Dim botoes = dialogo.FlowLayoutPanelMaq.Controls.Cast(Of Button)
            ' Only 11, 12 and 14 appear, ordered by code although inserted 14 first.
            Assert.Equal({"11", "12", "14"}, botoes.Select(Function(b) CStr(b.Tag)))
            botoes.Last.PerformClick()
            ' Clicking a button fills both the dialog's code and its description.
            Assert.Equal({"14", "PRENSA 14"}, {dialogo.CodMaquina, dialogo.DescMaquina})
        End Using
    End Sub

    <Fact>
    Public Sub TheChosenMachineIsSavedAndShownAndClosingWithoutAChoiceChangesNothing()
        Sql("INSERT INTO View_PLN_ListaEstadoMaquina VALUES ('12', 502, 'D24005', 'OB-7002', @p0, @p1, NULL, 45, 100, NULL)", Agora.AddMinutes(-180), Agora.AddMinutes(-120))
        Abre("11")
        ' Reads back the setting where the chosen machine is stored.
        Dim plnMaq1 = Function() Registry.GetValue("HKEY_CURRENT_USER\Software\CybeZo\Solretor3Eti\v3.0", "PlnMaq1", "")

        ' The dialog blocks lbl1Maquina_Click, so the click on machine 12 is queued to run once
        ' the dialog is open.
        AoAbrir(Function(f) TypeOf f Is Maquinas, Sub(f) f.Controls.Find("FlowLayoutPanelMaq", False)(0).Controls.Cast(Of Button).First(Function(b) b.Tag = "12").PerformClick())
        Chama(Form, "lbl1Maquina_Click", Form.lbl1Maquina, EventArgs.Empty)
        Assert.Equal("12", plnMaq1())
        ' The label shows "2" for code 12, as it shows "4" for 14 in the start test.
        Assert.Equal("2", Form.lbl1Maquina.Text)
        Assert.Equal("D24005", Form.lbl1CodDesenho.Text)

        ' This time the dialog closes without a choice, so the setting and the screen must keep
        ' machine 12.
        AoAbrir(Function(f) TypeOf f Is Maquinas, Sub(f) f.Close())
        Chama(Form, "lbl1Maquina_Click", Form.lbl1Maquina, EventArgs.Empty)
        Assert.Equal("12", plnMaq1())
        Assert.Equal("2", Form.lbl1Maquina.Text)
        Assert.Equal("D24005", Form.lbl1CodDesenho.Text)
    End Sub

End Class
