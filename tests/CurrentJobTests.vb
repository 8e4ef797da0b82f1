''' <summary>Job 2: the machine's current job, on TimerMaquinas and at Load.</summary>
Public Class CurrentJobTests
    Inherits ScreenTest

    ''' <summary>
    ''' One job 501 on the given machine, with its setup, production and pause starts and planned
    ''' setup minutes, and quantities of 200, 300 and 150 for drawing D24001.
    ''' </summary>
    Private Sub Trabalho(maquina As String, inicioSetup As Date, inicioProd As Object, inicioPausa As Object, tempoSetup As Integer)
        Sql("INSERT INTO View_PLN_ListaEstadoMaquina VALUES (@p0, 501, 'D24001', 'OB-7001', @p1, @p2, NULL, @p3, 100, @p4)", maquina, inicioSetup, inicioProd, tempoSetup, inicioPausa)
        Sql("INSERT INTO View_PLN_QuantidadesProduzidas VALUES ('D24001', @p0, 200, 300, 150)", maquina)
    End Sub

    <Fact>
    Public Sub AJobInProductionShowsItsStateTimesAndQuantities()
        Trabalho("11", Agora.AddMinutes(-180), Agora.AddMinutes(-120), Nothing, 45)
        ' A 10-minute pause inside the setup, which the setup time then leaves out.
        Sql("INSERT INTO M04_MaquinaPausas VALUES (501, @p0, @p1)", Agora.AddMinutes(-170), Agora.AddMinutes(-160))

        Abre("11")

        Assert.Equal("PROD", Form.lbl1Estado.Text)
        Assert.Equal("D24001", Form.lbl1CodDesenho.Text)
        Assert.Equal("OB-7001", Form.lbl1NumObra.Text)
        Assert.Equal("INICIO PROD (HH:MM)", Form.Label11.Text)
        ' In production the start label and time refer to production, not setup.
        Assert.Equal(Agora.AddMinutes(-120).ToString("HH:mm"), Form.lbl1InicioSetup.Text)
        ' Setup from -180 to -120 less its 10-minute pause: 50 minutes against 45 planned.
        Assert.Equal({"45", "50", "5"}, {Form.lbl1TempoSetupPrevisto.Text, Form.lbl1TempoSetup.Text, Form.lbl1DesvioSetup.Text})
        Assert.Equal(Color.Red, Form.lbl1Maquina.BackColor)
        ' The total is the sum of the first two quantities: 200 + 300 = 500.
        Assert.Equal({"200", "300", "500", "150"}, {Form.lbl1QtdProduzida.Text, Form.lbl1QtdFalta.Text, Form.lbl1QtdTotal.Text, Form.LblQtdRececionada.Text})
        ' 200 pieces in 120 minutes is 100 an hour: the 300 missing end 3 hours from now.
        Assert.Equal("2:00", Form.lbl1TempoProducao.Text)
        Assert.Equal("0:00", Form.lbl1TempoDesvio.Text)
        Dim fim = Date.Now.AddMinutes(180)
        ' The hour is shown unpadded and the minutes with two digits.
        Assert.Equal(fim.Hour & ":" & fim.Minute.ToString("D2"), Form.lbl1TempoTotal.Text)
        Assert.Equal(fim.ToShortDateString, Form.lbl1TempoDataTotal.Text)
    End Sub

    <Fact>
    Public Sub PauseSetupAndNoJobEachShowTheirOwnState()
        ' Machine 11 went from setup into production and paused 5 minutes ago.
        Trabalho("11", Agora.AddMinutes(-100), Agora.AddMinutes(-60), Agora.AddMinutes(-5), 60)
        ' Machine 12 is still in setup, 30 minutes in, against 45 planned.
        Trabalho("12", Agora.AddMinutes(-30), Nothing, Nothing, 45)
        ' Machine 14 has been producing for an hour with nothing made yet.
        Sql("INSERT INTO View_PLN_ListaEstadoMaquina VALUES ('14', 502, 'D24002', 'OB-7002', @p0, @p1, NULL, 30, 100, NULL)", Agora.AddMinutes(-90), Agora.AddMinutes(-60))
        Sql("INSERT INTO View_PLN_QuantidadesProduzidas VALUES ('D24002', '14', 0, 500, 0)")
        Abre("11")
        Assert.Equal("PAUSA", Form.lbl1Estado.Text)
        Assert.Equal("INICIO PAUSA (HH:MM)", Form.Label11.Text)
        Assert.Equal(Agora.AddMinutes(-5).ToString("HH:mm"), Form.lbl1InicioSetup.Text)
        Assert.Equal(Color.Orange, Form.lbl1Maquina.BackColor)

        ' Each tick reads the machine from this Tag, so changing it and ticking switches machines.
        Form.lbl1Maquina.Tag = "12"
        Chama(Form, "TimerMaquinas_Tick", Nothing, EventArgs.Empty)
        Assert.Equal("SETUP", Form.lbl1Estado.Text)
        Assert.Equal("INICIO SETUP (HH:MM)", Form.Label11.Text)
        ' 30 minutes spent against 45 planned: a deviation of 15.
        Assert.Equal({"45", "30", "15"}, {Form.lbl1TempoSetupPrevisto.Text, Form.lbl1TempoSetup.Text, Form.lbl1DesvioSetup.Text})
        Assert.Equal("0:00", Form.lbl1TempoProducao.Text)

        ' An hour into production without a piece: no actual rate yet, so no deviation.
        Form.lbl1Maquina.Tag = "14"
        Chama(Form, "TimerMaquinas_Tick", Nothing, EventArgs.Empty)
        Assert.Equal("PROD", Form.lbl1Estado.Text)
        Assert.Equal({"1:00", "0:00"}, {Form.lbl1TempoProducao.Text, Form.lbl1TempoDesvio.Text})

        ' Machine 13 has no job row, so every field clears, the machine label turns red and no
        ' size bars remain.
        Form.lbl1Maquina.Tag = "13"
        Chama(Form, "TimerMaquinas_Tick", Nothing, EventArgs.Empty)
        Assert.Equal("", Form.lbl1CodDesenho.Text)
        Assert.Equal("", Form.lbl1Estado.Text)
        Assert.Equal("", Form.lbl1QtdProduzida.Text)
        Assert.Equal(Color.Red, Form.lbl1Maquina.BackColor)
        Assert.Empty(Form.flp1Tamanhos.Controls)
    End Sub

End Class
