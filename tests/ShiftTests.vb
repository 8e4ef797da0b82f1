''' <summary>Job 6: pauses and idle time of the current shift and the two before it.</summary>
Public Class ShiftTests
    Inherits ScreenTest

    ''' <summary>Shift number, pause and idle time, slot by slot as the screen shows them.</summary>
    Private Function Turnos() As Dictionary(Of String, String())
        Return New Dictionary(Of String, String()) From {
            {Form.lblTurno1.Text, {Form.lblPausa1.Text, Form.lblInativo1.Text}},
            {Form.lblTurno2.Text, {Form.lblPausa2.Text, Form.lblInativo2.Text}},
            {Form.lblTurno3.Text, {Form.lblPausa3.Text, Form.lblInativo3.Text}}}
    End Function

    <Fact>
    Public Sub EachShiftShowsItsPausesAndIdleTime()
        Dim inicio = InicioTurno(Agora)
        Sql("INSERT INTO View_PLN_PausasPorTurno_Maquina VALUES ('11', @p0, @p1, 25), ('11', @p2, @p3, 125), ('11', @p4, @p5, 479)",
            Turno(inicio), Dia(inicio), Turno(inicio.AddHours(-8)), Dia(inicio.AddHours(-8)), Turno(inicio.AddHours(-16)), Dia(inicio.AddHours(-16)))
        ' Busy since the current shift began, so only the two shifts before it were idle.
        Sql("INSERT INTO M04_MovimentosMaquina VALUES ('11', @p0, NULL, NULL)", inicio)
        Abre("11")
        Dim porTurno = Turnos()
        Assert.Equal(Turno(inicio), Form.lblTurno1.Text)
        Assert.Equal({"0:25", "0:00"}, porTurno(Turno(inicio)))
        Assert.Equal({"2:05", "8:00"}, porTurno(Turno(inicio.AddHours(-8))))
        Assert.Equal({"8:00", "8:00"}, porTurno(Turno(inicio.AddHours(-16))))
    End Sub

    <Fact>
    Public Sub AMovementIsWalkedAcrossTheShiftsItSpans()
        Dim inicio = InicioTurno(Agora)
        ' Set up 100 minutes into the shift two before this one, and still running.
        Sql("INSERT INTO M04_MovimentosMaquina VALUES ('11', @p0, NULL, NULL)", inicio.AddHours(-16).AddMinutes(100))
        Sql("INSERT INTO M04_MovimentosMaquina VALUES ('12', @p0, NULL, NULL)", inicio.AddHours(-16))
        Abre("11")
        Dim porTurno = Turnos()
        Assert.Equal("1:40", porTurno(Turno(inicio.AddHours(-16)))(1))
        Assert.Equal("0:00", porTurno(Turno(inicio.AddHours(-8)))(1))
        Assert.Equal("0:00", porTurno(Turno(inicio))(1))
    End Sub

End Class
