Imports DevExpress.XtraEditors

''' <summary>Job 5: the machine's next three jobs, pushed by the forecast.</summary>
Public Class NextJobsTests
    Inherits ScreenTest

    <Fact>
    Public Sub TheNextThreeJobsShowInStartOrderTheLateOneRed()
        ' Four rows for machine 11 and one for 12. OB-4, starting 9 hours ahead, is the fourth by
        ' start time and drops off.
        Sql("INSERT INTO View_PLN_ListaProximosDesenho VALUES ('11', 'OB-4', 'D24005', @p0, @p1, 10, 0, 0, ''), ('11', 'OB-2', 'D24003', @p2, @p3, 80, 1, 0, 'H&M'), " &
            "('11', 'OB-1', 'D24002', @p4, @p5, 120, 0, 1, ''), ('12', 'OB-9', 'D24009', @p4, @p5, 1, 0, 0, ''), ('11', 'OB-3', 'D24004', @p6, @p7, 30, 0, 0, '')",
            Agora.AddHours(9), Agora.AddHours(10), Agora.AddMinutes(120), Agora.AddMinutes(200), Agora.AddMinutes(-30), Agora.AddMinutes(60), Agora.AddMinutes(300), Agora.AddMinutes(400))
        ' D24003's row here gives 55, and that is expected in place of the job's own 80.
        Sql("INSERT INTO View_PLN_QuantidadePorEstampar VALUES ('D24003', 55)")
        Sql("INSERT INTO T99_0204_SubArtTam VALUES ('D24002', 'S', NULL), ('D24002', 'M', NULL)")
        ' Size M has 0 left, expected red; S has 40, expected white.
        Sql("INSERT INTO View_PLN_PecasPorEstampar VALUES ('D24002', 'S', 40), ('D24002', 'M', 0)")

        Abre("11")

        Assert.Equal({"OB-1", "OB-2", "OB-3"}, {Form.lbl1Prox1NumObra.Text, Form.lbl1Prox2NumObra.Text, Form.lbl1Prox3NumObra.Text})
        Assert.Equal({"D24002", "D24003", "D24004"}, {Form.lbl1Prox1CodDesenho.Text, Form.lbl1Prox2CodDesenho.Text, Form.lbl1Prox3CodDesenho.Text})
        Assert.Equal({"120", "55", "30"}, {Form.lbl1Prox1QtdPecas.Text, Form.lbl1Prox2QtdPecas.Text, Form.lbl1Prox3QtdPecas.Text})
        ' The first should have started 30 minutes ago: it starts now, and pushes the second to
        ' 90 minutes from now, still before its own start.
        Assert.Equal(Color.Red, Form.lbl1Prox1HoraInicio.BackColor)
        ' Dark grey means on time: OB-2, pushed to 90 minutes from now, still starts after that.
        Assert.Equal(Color.FromArgb(32, 32, 32), Form.lbl1Prox2HoraInicio.BackColor)
        Assert.Equal(FormatDateTime(Agora.AddMinutes(120), DateFormat.ShortTime), Form.lbl1Prox2HoraInicio.Text)
        Assert.Equal(Color.White, Form.lbl1Prox1NumObra.ForeColor)
        ' OB-2, the row with a 1 in the seventh value and a non-empty last value, is expected blue
        ' with the child icon. OB-1, with its 1 in the eighth value, gets the warning icon.
        Assert.Equal(Color.Blue, Form.lbl1Prox2NumObra.ForeColor)
        Assert.Equal({True, False}, {Form.pic1Prox1Warning.Visible, Form.pic1Prox1Crianca.Visible})
        Assert.Equal({False, True}, {Form.pic1Prox2Warning.Visible, Form.pic1Prox2Crianca.Visible})
        Assert.Equal("z:\2024\D24002.jpg", Form.pic1Prox1.ImageLocation)
        Dim barras = Form.flp1Prox1Tamanhos.Controls.Cast(Of ProgressBarControl).ToDictionary(Function(b) b.Text)
        Assert.Equal(Color.White, barras("S").BackColor)
        Assert.Equal(Color.Red, barras("M").BackColor)

        ' The next refresh disposes the bars it replaces.
        Chama(Form, "TimerProximos_Tick", Nothing, EventArgs.Empty)
        Assert.All(barras.Values, Sub(b) Assert.True(b.IsDisposed))
        ' Two fresh bars replace the two disposed ones.
        Assert.Equal(2, Form.flp1Prox1Tamanhos.Controls.Count)
    End Sub

End Class
