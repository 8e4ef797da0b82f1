''' <summary>Job 4: the shift's pieces per hour against the target, and the rules under it.</summary>
Public Class ChartTests
    Inherits ScreenTest

    ''' <summary>
    ''' Puts machine 11 on job 501 with setup from 180 to 120 minutes ago and production since then,
    ''' the pause start as given, and a current-shift row whose target is objetivo, keyed by Turno
    ''' and Dia of now.
    ''' </summary>
    Private Sub TrabalhoComTurno(objetivo As Integer, inicioPausa As Object)
        Sql("INSERT INTO View_PLN_ListaEstadoMaquina VALUES ('11', 501, 'D24001', 'OB-7001', @p0, @p1, NULL, 45, 100, @p2)", Agora.AddMinutes(-180), Agora.AddMinutes(-120), inicioPausa)
        Sql("INSERT INTO View_PLN_QuantidadesProduzidas VALUES ('D24001', '11', 200, 300, 150)")
        ' 200 pieces in the 120 minutes of this shift: 100 an hour.
        Sql("INSERT INTO View_PLN_QuantidadesPorTurno VALUES (501, @p0, @p1, 200, @p2, @p3, @p4)", Turno(Agora), Dia(Agora), objetivo, Agora.AddMinutes(-120), Agora)
        ' Two average rows for machine 11; the screen is expected to show 90 from them as the old
        ' rate.
        Sql("INSERT INTO View_MovimentoProducao_Media VALUES ('11', 300, 60), ('11', 400, 90)")
    End Sub

    <Fact>
    Public Sub TheShiftRateAgainstTheTargetSetsTheBar()
        TrabalhoComTurno(80, Nothing)
        Abre("11")
        Dim linhas = Form.tlp1LinGrafDetail.RowStyles
        ' At 100 an hour against 80, the asserted split is 20 on top and 80 below, with "20" as
        ' the margin over target (100 − 80).
        Assert.Equal({20.0F, 80.0F}, {linhas(0).Height, linhas(3).Height})
        Assert.Equal(Color.Green, Form.lbl1GrafDown.BackColor)
        Assert.Equal({"20", "100", "90"}, {Form.lbl1GrafPercentagem.Text, Form.lbl1GrafDown.Text, Form.lbl1GrafOld.Text})
    End Sub

    <Fact>
    Public Sub InPauseTheBarTurnsOrange()
        ' A pause that began 5 minutes ago, after production started, is what turns both bars
        ' orange.
        TrabalhoComTurno(80, Agora.AddMinutes(-5))
        Abre("11")
        Assert.Equal("PAUSA", Form.lbl1Estado.Text)
        Assert.Equal(Color.Orange, Form.lbl1GrafDown.BackColor)
        Assert.Equal(Color.Orange, Form.lbl1GrafOld.BackColor)
    End Sub

    <Fact>
    Public Sub ResizeGrafBands()
        Abre("13")
        ' Draws the bars straight through ResizeGraf with 130 and 100 fixed, so each step varies
        ' only the percentage and the setup flag.
        Dim desenha = Sub(percentagem As Integer, setup As Boolean) Chama(Form, "ResizeGraf", Form.tlp1LinGrafDetail, Form.lbl1GrafUp, Form.lbl1GrafDown, Form.lbl1GrafPercentagem, Form.lbl1GrafOld, percentagem, 130, 100, setup, "")
        Dim linhas = Form.tlp1LinGrafDetail.RowStyles

        desenha(150, False)
        ' 150 percent gives 33 over 67 (100 of 150 is about 67), red, and "30" as 130 − 100.
        Assert.Equal({33.0F, 67.0F}, {linhas(0).Height, linhas(3).Height})
        Assert.Equal(Color.Red, Form.lbl1GrafDown.BackColor)
        Assert.Equal({"30", "130"}, {Form.lbl1GrafPercentagem.Text, Form.lbl1GrafDown.Text})

        desenha(150, True)
        ' In setup the same 150 percent leaves both texts empty.
        Assert.Equal({"", ""}, {Form.lbl1GrafPercentagem.Text, Form.lbl1GrafDown.Text})

        desenha(100, False)
        ' Exactly on target: no upper band, green.
        Assert.Equal({0.0F, 100.0F}, {linhas(0).Height, linhas(3).Height})
        Assert.Equal(Color.Green, Form.lbl1GrafDown.BackColor)

        desenha(0, False)
        ' Zero percent: the whole height is the upper band, white, and no text.
        Assert.Equal({100.0F, 0.0F}, {linhas(0).Height, linhas(3).Height})
        Assert.Equal(Color.White, Form.lbl1GrafDown.BackColor)
        Assert.Equal("", Form.lbl1GrafDown.Text)
    End Sub

    <Fact>
    Public Sub TheJobNumberGivesWayToTheTwoPreviousShiftsRates()
        TrabalhoComTurno(80, Nothing)
        Dim inicio = InicioTurno(Agora)
        ' 480 pieces in the previous shift and 240 in the one before: 60 and 30 an hour. The same
        ' shift a day earlier is not one of them.
        For Each turnoAnterior In {New With {.Inicio = inicio.AddHours(-8), .Pecas = 480}, New With {.Inicio = inicio.AddHours(-16), .Pecas = 240}, New With {.Inicio = inicio.AddHours(-24), .Pecas = 960}}
            ' Each earlier shift runs 8 hours from its start, with its own Turno and Dia keys.
            Sql("INSERT INTO View_PLN_QuantidadesPorTurno VALUES (501, @p0, @p1, @p2, 80, @p3, @p4)", Turno(turnoAnterior.Inicio), Dia(turnoAnterior.Inicio), turnoAnterior.Pecas, turnoAnterior.Inicio, turnoAnterior.Inicio.AddHours(8))
        Next
        Abre("11")
        ' 480 ÷ 8 = 60 and 240 ÷ 8 = 30; the 960 row a full day back carries the current shift's
        ' number, yet it is not returned.
        Assert.Equal({60, 30}, CType(Chama(Form, "CarregaMediaTurnoAnterior", 501), List(Of Integer)))
        ' The job-number label then lists the older rate first.
        Assert.Equal("30 | 60", Form.lbl1NumObra.Text)
    End Sub

End Class
