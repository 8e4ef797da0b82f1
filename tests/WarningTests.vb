''' <summary>Job 7: the quantity warning blinks while a production record of the job is flagged.</summary>
Public Class WarningTests
    Inherits ScreenTest

    <Fact>
    Public Sub TheIconBlinksWhileARecordIsFlaggedAndHidesAfter()
        Sql("INSERT INTO View_PLN_ListaEstadoMaquina VALUES ('11', 501, 'D24001', 'OB-7001', @p0, @p1, NULL, 45, 100, NULL)", Agora.AddMinutes(-180), Agora.AddMinutes(-120))
        ' Only 501's second row is flagged; the flagged 777 row belongs to another record.
        Sql("INSERT INTO M03_MovimentosProducao VALUES (1, 501, 'SSCC-1', 0), (2, 501, 'SSCC-2', 1), (3, 777, 'SSCC-3', 1)")
        Abre("11")
        Assert.True(Form.TimerQtdWarning.Enabled)

        ' The check tick finds 501's flagged row and starts the blink timer.
        Chama(Form, "TimerQtdWarning_Tick", Nothing, EventArgs.Empty)
        Assert.True(Form.TimerTickQtd.Enabled)
        Dim antes = Form.picQtdWarning.Visible
        ' Each blink tick toggles the icon, so two ticks restore it.
        Chama(Form, "TimerTickQtd_Tick", Nothing, EventArgs.Empty)
        Assert.NotEqual(antes, Form.picQtdWarning.Visible)
        Chama(Form, "TimerTickQtd_Tick", Nothing, EventArgs.Empty)
        Assert.Equal(antes, Form.picQtdWarning.Visible)

        ' Only the unrelated 777 row stays flagged, so the next check must stop blinking and hide
        ' the icon.
        Sql("UPDATE M03_MovimentosProducao SET BitWarning = 0 WHERE intIdMovimentoMaq = 501")
        Chama(Form, "TimerQtdWarning_Tick", Nothing, EventArgs.Empty)
        Assert.False(Form.TimerTickQtd.Enabled)
        Assert.False(Form.picQtdWarning.Visible)
    End Sub

End Class
