' Loads the live state of one machine from SQL Server and writes it into the labels passed in.
' CarregaEstadoMaquina reads the machine's current job row and its pause totals, then calls
' CarregaQtdsDesenho to refresh the produced, remaining and total counts. The changed flag that
' CarregaQtdsDesenho returns decides whether the forecast and the next drawings are refreshed.
' Setup and production times are counted net of pauses, and the machine label is coloured orange,
' red or green. When no drawing is read, LimpaMaquina1 blanks the machine-1 panel; idMovimento and
' tsTempoPrevisto are form-level state written here.
Imports System.Data.SqlClient

Partial Public Class FormSolretor3Planeamento
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the given labels for the machine whose code is in lblMaquina.Tag, and returns the
    ''' actual and planned piece rates through qtdPecasHora and qtdPecasHoraPrevisto. Database
    ''' errors are swallowed, so any column not read keeps its default and the display is built from
    ''' whatever did load.
    ''' </summary>
    Private Sub CarregaEstadoMaquina(ByRef lblMaquina As Label, ByRef lblDesenho As Label, ByRef lblEstado As Label, ByRef lblObra As Label, ByRef lblTempoSetupPrevisto As Label, ByRef lblTempoSetup As Label, ByRef lblDesvioSetup As Label, ByRef lblInicioSetup As Label, ByRef lblDataInicioSetup As Label, ByRef lblTempoProducao As Label, ByRef lblTempoDesvio As Label, ByRef lblTempoTotal As Label, ByRef lblTempoDataTotal As Label, ByRef lblQtdProduzida As Label, ByRef lblQtdFalta As Label, ByRef lblQtdTotal As Label, ByRef qtdPecasHora As Integer, ByRef qtdPecasHoraPrevisto As Integer)

        ' Reset first, so a failure later in the calculation leaves the forecast at zero rather
        ' than at the previous value.
        tsTempoPrevisto = New TimeSpan(0, 0, 0)

        Dim emSetup As Boolean = False
        Dim estadoPausa As Boolean = False
        Dim NumObra As String = String.Empty
        Dim CodDesenho As String = String.Empty
        Dim inicioSetup As Date
        Dim tempoSetupPrevisto As Integer = 0
        Dim inicioProducao As Date, inicioReal As Date, fimProducao As Date, inicioPausa As Date
        Dim totalMinutosPausa As Integer = 0
        Dim totalMinutosPausaDepoisSetup As Integer = 0

        Dim cn As New SqlConnection(conecçao)
        Dim cmd As New SqlCommand
        Dim rs As SqlDataReader
        Try
            cn.Open()

            cmd.Connection = cn
            cmd.CommandText = "SELECT " + _
                                    "idMovimento, " + _
                                    "StrCodDesenho, " + _
                                    "strNumero, " + _
                                    "inicioSetup, " + _
                                    "inicioProd, " + _
                                    "fimProd, " + _
                                    "intTempoSetup, " + _
                                    "fltPecasHora, " + _
                                    "dtmInicioPausa " + _
                                    "FROM View_PLN_ListaEstadoMaquina " + _
                                    "WHERE StrCodMaquina = @maquina"
            ' The & "" turns a Nothing tag into an empty string, so the parameter is never
            ' Nothing.
            cmd.Parameters.AddWithValue("@maquina", CStr(lblMaquina.Tag) & "")
            rs = cmd.ExecuteReader
            ' Only the first row is used. Each column below is read in its own Try, so a NULL
            ' value or a missing row leaves that variable at its default without stopping the
            ' other reads.
            rs.Read()
            Try
                ' idMovimento is form-level state: it keys both pause queries below and is stored
                ' in lblObra.Tag.
                idMovimento = rs("idMovimento")
            Catch ex As Exception
                idMovimento = 0
            End Try

            Try
                NumObra = rs("strNumero")
            Catch ex As Exception
            End Try

            Try
                CodDesenho = rs("StrCodDesenho")
            Catch ex As Exception
            End Try

            Try
                tempoSetupPrevisto = rs("intTempoSetup")
            Catch ex As Exception
            End Try

            Try
                inicioSetup = rs("inicioSetup")
            Catch ex As Exception
            End Try

            ' A NULL inicioProd means production has not started. The machine is then in setup and
            ' now stands in as the end of setup, so setup time keeps growing on each refresh.
            Try
                emSetup = False
                inicioProducao = rs("inicioProd")
                inicioReal = rs("inicioProd")
            Catch ex As Exception
                emSetup = True
                inicioProducao = Date.Now
                inicioReal = Date.Now
            End Try

            Try
                qtdPecasHoraPrevisto = rs("fltPecasHora")
            Catch ex As Exception
            End Try

            ' A run with no end recorded is measured up to now.
            Try
                fimProducao = rs("fimProd")
            Catch ex As Exception
                fimProducao = Date.Now
            End Try

            ' A non-NULL pause start marks the machine as paused, and production time is then
            ' measured up to now even if fimProd was set.
            Try
                inicioPausa = rs("dtmInicioPausa")
                estadoPausa = True
                fimProducao = Date.Now
            Catch ex As Exception
                inicioPausa = Date.Now
                estadoPausa = False
            End Try
            rs.Close()

            'EM pausa
            cmd.CommandText = "SELECT SUM(DATEDIFF(minute, dtmInicioPausa, ISNULL(dtmFimPausa,GETDATE()))) AS 'min' FROM M04_MaquinaPausas WHERE intIdMovimento = " & idMovimento & " AND dtmInicioPausa > " & DateToQuery(inicioReal, True)
            ' Sums the minutes of pauses that began after production started; a pause still open
            ' counts up to the server's current time. When there are no pauses the SUM is NULL,
            ' the read fails and the total stays 0.
            rs = cmd.ExecuteReader
            rs.Read()
            Try
                totalMinutosPausaDepoisSetup = rs("min")
            Catch ex As Exception

            End Try
            rs.Close()

            ' Pauses that ended before production started fall inside setup and are later taken
            ' off setup time. A pause that spans the production start matches neither query.
            cmd.CommandText = "SELECT SUM(DATEDIFF(minute, dtmInicioPausa, ISNULL(dtmFimPausa,GETDATE()))) AS 'min' FROM M04_MaquinaPausas WHERE intIdMovimento = " & idMovimento & " AND dtmFimPausa < " & DateToQuery(inicioReal, True)
            rs = cmd.ExecuteReader
            rs.Read()
            Try
                totalMinutosPausa = rs("min")
            Catch ex As Exception
            End Try
            rs.Close()
        Catch ex As Exception
        Finally
            cn.Close()
            rs = Nothing
            cmd = Nothing
            cn = Nothing
        End Try

        ' An empty drawing code means no current job was read, or the read failed, so the panel is
        ' cleared instead.
        If CodDesenho <> "" Then
            Dim strInicioSetup As String = inicioSetup.Hour.ToString("D2") & ":" & inicioSetup.Minute.ToString("D2")
            Dim calculoTempo As Boolean = False
            ' calculoTempo comes back True only when the produced or remaining count differs from
            ' what the labels showed; it gates the forecast refresh at the end.
            CarregaQtdsDesenho(CodDesenho, lblQtdProduzida, lblQtdFalta, lblQtdTotal, calculoTempo)

            'Esta a faltar 0 pedir os gravados
            If lblQtdFalta.Text = "0" Then
                ' When the remaining count for this machine is zero, the value from
                ' CarregaQuantidadePorEstampar is shown instead; if that lookup fails, the 0
                ' stays.
                Try
                    lblQtdFalta.Text = FormatNumber(CarregaQuantidadePorEstampar(CodDesenho), 0)
                Catch ex As Exception
                End Try
            End If

            ' Pause takes priority over setup, and setup over production, here and in the
            ' start-time caption below.
            lblEstado.Text = If(estadoPausa, "PAUSA", If(emSetup, "SETUP", "PROD"))

            If estadoPausa Then
                Dim strInicioPausa As String = inicioPausa.Hour.ToString("D2") & ":" & inicioPausa.Minute.ToString("D2")
                Label11.Text = "INICIO PAUSA (HH:MM)"
                lblInicioSetup.Text = strInicioPausa
                lblDataInicioSetup.Text = inicioPausa.ToShortDateString
            Else
                If emSetup Then
                    Label11.Text = "INICIO SETUP (HH:MM)"
                    lblInicioSetup.Text = strInicioSetup
                    lblDataInicioSetup.Text = inicioSetup.ToShortDateString
                Else
                    Label11.Text = "INICIO PROD (HH:MM)"
                    Try
                        Dim strInicioProducao As String = inicioReal.Hour.ToString("D2") & ":" & inicioReal.Minute.ToString("D2")
                        lblInicioSetup.Text = strInicioProducao
                        lblDataInicioSetup.Text = inicioReal.ToShortDateString
                    Catch ex As Exception
                        lblInicioSetup.Text = ""
                        lblDataInicioSetup.Text = ""
                    End Try
                End If
            End If
            Try
                Try
                    ' Numbers are prepended one by one, so the list shows in reverse: 101, 102,
                    ' 103 becomes "103 | 102 | 101". An empty list or a failed lookup shows the
                    ' job's own NumObra.
                    Dim listaObras As List(Of Integer) = CarregaMediaTurnoAnterior(idMovimento)
                    If listaObras.Count = 0 Then
                        lblObra.Text = NumObra
                        lblObra.ForeColor = Color.White
                    Else
                        Dim lista As String = String.Empty
                        For Each obra In listaObras
                            If lista = "" Then
                                lista = obra
                            Else
                                lista = obra & " | " & lista
                            End If
                        Next
                        lblObra.Text = lista
                        lblObra.ForeColor = Color.White
                    End If
                Catch ex As Exception
                    lblObra.Text = NumObra
                    lblObra.ForeColor = Color.White
                End Try
                ' LimpaMaquina1 resets this tag to "0".
                lblObra.Tag = idMovimento
            Catch ex As Exception

            End Try
            lblDesenho.Text = CodDesenho

            ' Setup runs from inicioSetup to the production start, or to now while still in setup.
            ' Pauses that ended before production are taken off unless they exceed the span. For
            ' 08:00 to 09:00 with 15 pause minutes the result is 45; with 70 pause minutes it
            ' stays 60.
            Dim tempoSetupMinutos As Integer = DateDiff(DateInterval.Minute, inicioSetup, inicioProducao)
            If totalMinutosPausa > 0 Then
                If totalMinutosPausa > tempoSetupMinutos Then
                Else
                    tempoSetupMinutos = tempoSetupMinutos - totalMinutosPausa
                End If

            End If
            ' A positive deviation means setup took longer than planned. The label shows only its
            ' size, so the colour below carries the sign.
            Dim desvioSetup As Integer = tempoSetupMinutos - tempoSetupPrevisto
            Try
                lblTempoSetupPrevisto.Text = tempoSetupPrevisto
                lblTempoSetup.Text = tempoSetupMinutos
                Dim desvio As New TimeSpan(0, desvioSetup, 0)
                Dim strDesvio As String = Math.Abs(desvio.TotalMinutes)
                lblDesvioSetup.Text = strDesvio
            Catch ex As Exception

            End Try

            ' Orange for a pause overrides the red or green setup verdict.
            If estadoPausa Then
                'Pausa
                lblMaquina.BackColor = Color.Orange
            Else
                If desvioSetup > 0 Then
                    'Vermelho
                    lblMaquina.BackColor = Color.Red
                Else
                    'Verde
                    lblMaquina.BackColor = Color.Green
                End If
            End If

            'Calcula Tempo de Producao
            Dim tempoProducaoPrevisto As Integer = CInt(lblQtdTotal.Text) / qtdPecasHoraPrevisto * 60
            ' Planned production time, declared just above, is total / planned rate * 60: 1200
            ' pieces at 300 per hour gives 240 minutes. Actual minutes run from the production
            ' start to fimProducao, which is now while the job is running or paused.
            Dim tempoProducaoMinutosProd As Integer = DateDiff(DateInterval.Minute, inicioReal, fimProducao)
            'Subtrair a pausa caso tenha
            If totalMinutosPausaDepoisSetup > 0 Then
                ' If the pauses outweigh the measured span, for example when fimProd was recorded
                ' before later pauses, the span is measured again up to now before the pauses are
                ' subtracted.
                If totalMinutosPausaDepoisSetup > tempoProducaoMinutosProd Then
                    fimProducao = Date.Now
                    tempoProducaoMinutosProd = DateDiff(DateInterval.Minute, inicioReal, fimProducao)
                    tempoProducaoMinutosProd = tempoProducaoMinutosProd - totalMinutosPausaDepoisSetup
                Else
                    tempoProducaoMinutosProd = tempoProducaoMinutosProd - totalMinutosPausaDepoisSetup
                End If

            End If
            ' Example: 450 pieces in 90 minutes gives 450 / 90 * 60 = 300 per hour. With no
            ' production minutes yet (in setup, or just started) the rate is 0. The floor of 1
            ' keeps the remaining-time division below from dividing by zero.
            qtdPecasHora = If(tempoProducaoMinutosProd = 0, 0, CInt(lblQtdProduzida.Text) / tempoProducaoMinutosProd * 60)
            If qtdPecasHora = 0 Then
                qtdPecasHora = 1
            End If
            ' This projects the whole order at the actual rate. Example: 90 / 450 * 1200 = 240
            ' minutes. Before the first piece there is no actual rate, so the planned time stands.
            Dim tempoProducaoMinutosTotal As Integer = If(CInt(lblQtdProduzida.Text) = 0, tempoProducaoPrevisto, tempoProducaoMinutosProd / CInt(lblQtdProduzida.Text) * CInt(lblQtdTotal.Text))
            ' Positive when the projection exceeds the plan; lblTempoDesvio shows it unsigned.
            Dim desvioProducao As Integer = tempoProducaoMinutosTotal - tempoProducaoPrevisto
            ' Minutes to finish the remaining pieces at the actual rate: 750 left at 300 per hour
            ' gives 150. When the rate was floored to 1, this becomes remaining * 60.
            Dim qtdPorEstamparMinutos As Integer = CInt(lblQtdFalta.Text) / qtdPecasHora * 60

            Try
                ' The time is shown as H:MM with the sign dropped, so -75 minutes reads "1:15".
                Dim tempoProducao As New TimeSpan(0, tempoProducaoMinutosProd, 0)
                Dim strtempoProducaoMinutosProd As String = Math.Abs(Fix(tempoProducao.TotalHours)) & ":" & Math.Abs(tempoProducao.Minutes).ToString("D2")

                Dim tempoDesvioProducao As New TimeSpan(0, desvioProducao, 0)
                Dim strTempoDesvioProducao As String = Math.Abs(Fix(tempoDesvioProducao.TotalHours)) & ":" & Math.Abs(tempoDesvioProducao.Minutes).ToString("D2")

                Dim tempoPorEstamparPrevisto As New TimeSpan(0, qtdPorEstamparMinutos, 0)

                ' The estimated finish is now plus those minutes. The hour is not zero-padded, so
                ' 09:05 shows as "9:05".
                Dim strTempoTotalDatas As String = DateTime.Now.AddMinutes(qtdPorEstamparMinutos).Hour & ":" & DateTime.Now.AddMinutes(qtdPorEstamparMinutos).Minute.ToString("D2")
                Dim strDatasTotalData As String = DateTime.Now.AddMinutes(qtdPorEstamparMinutos).ToShortDateString

                ' Form-level copy of the remaining-time span, reset to zero at the start of this
                ' method.
                tsTempoPrevisto = tempoPorEstamparPrevisto

                lblTempoProducao.Text = strtempoProducaoMinutosProd
                ' Deviation, finish time and the next three drawings for panel 1 are refreshed
                ' only when the counts changed since the last load; otherwise those labels keep
                ' their previous values.
                If calculoTempo Then
                    lblTempoDesvio.Text = strTempoDesvioProducao
                    lblTempoTotal.Text = strTempoTotalDatas
                    lblTempoDataTotal.Text = strDatasTotalData
                    CarregaProximosDesenhos(lblMaquina.Tag, lbl1Prox1NumObra, lbl1Prox1CodDesenho, lbl1Prox1DataInicio, lbl1Prox1HoraInicio, pic1Prox1Warning, lbl1Prox1QtdPecas, pic1Prox1, pic1Prox1Crianca, flp1Prox1Tamanhos, lbl1Prox2NumObra, lbl1Prox2CodDesenho, lbl1Prox2DataInicio, lbl1Prox2HoraInicio, pic1Prox2Warning, lbl1Prox2QtdPecas, pic1Prox2, pic1Prox2Crianca, flp1Prox2Tamanhos, lbl1Prox3NumObra, lbl1Prox3CodDesenho, lbl1Prox3DataInicio, lbl1Prox3HoraInicio, pic1Prox3Warning, lbl1Prox3QtdPecas, pic1Prox3, pic1Prox3Crianca, flp1Prox3Tamanhos)
                End If
            Catch ex As Exception

            End Try

        Else
            LimpaMaquina1()
        End If
    End Sub

    ''' <summary>
    ''' Reads every machine's produced, remaining and received counts for one drawing and writes
    ''' them into the given labels. The row for the machine in lbl1Maquina.Tag supplies this
    ''' machine's figures, and all other rows are summed. qtdAlterada reports whether the produced
    ''' or remaining count differs from what the labels showed before the call.
    ''' </summary>
    Private Sub CarregaQtdsDesenho(ByVal desenho As String, ByRef lblQtdProduzido As Label, ByRef lblQtdFalta As Label, ByRef lblQtdTotal As Label, Optional ByRef qtdAlterada As Boolean = False)
        Dim qtdProduzido As Integer = 0
        Dim qtdFalta As Integer = 0
        Dim qtdRececionada As Integer = 0
        ' The labels' current text is the previous load's result. Empty or unparsable text counts
        ' as 0, so the comparison below reports a change whenever the new figure is not zero.
        Try
            qtdProduzido = lblQtdProduzido.Text
        Catch ex As Exception
            qtdProduzido = 0
        End Try
        Try
            qtdFalta = lblQtdFalta.Text
        Catch ex As Exception
            qtdFalta = 0
        End Try

        Dim prodEstaMaquina As Integer = 0
        Dim recEstaMaquina As Integer = 0
        Dim faltaEstaMaquina As Integer = 0

        Dim total As Integer = 5000
        Dim maquinaActual As String = String.Empty
        Dim temOutraMaquina As Boolean = False
        Dim prodOutraMaquinaTotal As Integer = 0
        Dim recOutraMaquinaTotal As Integer = 0
        Dim prodOutraMaquina As Integer = 0
        Dim recOutraMaquina As Integer = 0

        Dim cn As New SqlConnection(conecçao)
        Dim cmd As New SqlCommand
        Dim rs As SqlDataReader
        Try
            cn.Open()

            cmd.Connection = cn
            cmd.CommandText = "SELECT strMaquina, fltProduzida, fltFalta, fltProduzidaRec FROM View_PLN_QuantidadesProduzidas WHERE strDesenho = @desenho"
            cmd.Parameters.AddWithValue("@desenho", If(desenho, String.Empty))
            rs = cmd.ExecuteReader
            ' Walks every row of every result set. If this machine appears in more than one row,
            ' the last row read wins.
            Do
                While rs.Read
                    prodOutraMaquina = 0
                    recOutraMaquina = 0
                    Try
                        maquinaActual = rs("strMaquina")
                    Catch ex As Exception
                    End Try
                    If maquinaActual = lbl1Maquina.Tag Then
                        Try
                            prodEstaMaquina = rs("fltProduzida")
                        Catch ex As Exception
                        End Try
                        Try
                            recEstaMaquina = rs("fltProduzidaREC")
                        Catch ex As Exception
                        End Try
                        Try
                            faltaEstaMaquina = rs("fltFalta")
                        Catch ex As Exception
                        End Try
                    Else
                        ' For rows from other machines, produced and received are added only when
                        ' both columns read, because a failure on the second read skips both sums.
                        temOutraMaquina = True
                        Try
                            prodOutraMaquina = rs("fltProduzida")
                            recOutraMaquina = rs("fltProduzidaREC")
                            prodOutraMaquinaTotal = prodOutraMaquinaTotal + prodOutraMaquina
                            recOutraMaquinaTotal = recOutraMaquinaTotal + recOutraMaquina
                        Catch ex As Exception
                        End Try
                    End If
                End While
            Loop While rs.NextResult
            rs.Close()
        Catch ex As Exception
        Finally
            cn.Close()
            rs = Nothing
            cmd = Nothing
            cn = Nothing
        End Try
        ' When only this machine made the drawing, total is its produced plus remaining count (500
        ' + 400 = 900). Received adds its received count to the remaining count the label showed
        ' before this call.
        If Not temOutraMaquina Then
            qtdAlterada = If(qtdProduzido = prodEstaMaquina And qtdFalta = faltaEstaMaquina, 0, 1)
            total = prodEstaMaquina + faltaEstaMaquina
            qtdRececionada = recEstaMaquina + qtdFalta
            lblQtdFalta.ForeColor = Color.White
            lblQtdTotal.ForeColor = Color.White
        Else
            ' The 0 or 1 converts to the Boolean out-parameter, giving True when either count
            ' differs. With other machines, total is their summed production plus this machine's
            ' remaining count: 300 + 200 made elsewhere and 400 left gives 900. Orange marks these
            ' shared figures.
            qtdAlterada = If(qtdProduzido = prodEstaMaquina And qtdFalta = faltaEstaMaquina, 0, 1)
            'Recalcula as quantidades
            total = prodOutraMaquinaTotal + faltaEstaMaquina
            qtdRececionada = recOutraMaquinaTotal + qtdFalta
            lblQtdFalta.ForeColor = Color.Orange
            lblQtdTotal.ForeColor = Color.Orange
        End If
        ' In both branches the produced and remaining labels show this machine's own counts; only
        ' total and received change between the branches.
        lblQtdProduzido.Text = FormatNumber(prodEstaMaquina, 0)
        lblQtdFalta.Text = FormatNumber(faltaEstaMaquina, 0)
        lblQtdTotal.Text = FormatNumber(total, 0)
        LblQtdRececionada.Text = FormatNumber(qtdRececionada, 0)
        AtualizaTamanhoEmProducao(True)
    End Sub

    ''' <summary>
    ''' Returns the machine-1 panel to its empty state: red machine label, blank texts, job tag "0",
    ''' hidden pictures and an empty chart. It always targets the lbl1 controls, whatever labels
    ''' CarregaEstadoMaquina was given.
    ''' </summary>
    Private Sub LimpaMaquina1()
        lbl1Maquina.BackColor = Color.Red
        lbl1Estado.Text = ""
        lbl1NumObra.Text = ""
        lbl1NumObra.Tag = "0"
        lbl1TempoSetupPrevisto.Text = ""
        lbl1TempoSetup.Text = ""
        lbl1DesvioSetup.Text = ""
        lbl1InicioSetup.Text = ""
        lbl1InicioDataSetup.Text = ""
        lbl1TempoProducao.Text = ""
        lbl1TempoDesvio.Text = ""
        lbl1TempoTotal.Text = ""
        lbl1TempoDataTotal.Text = ""
        lbl1CodDesenho.Text = ""
        LimpaTamanhos(flp1Tamanhos)
        LimpaTamanhos(flp1QtdTamanhos)
        lbl1Peca.Text = ""
        pic1Crianca.Visible = False
        pic1Info.Visible = False
        lbl1QtdProduzida.Text = ""
        lbl1QtdFalta.Text = ""
        lbl1QtdTotal.Text = ""
        LblQtdRececionada.Text = ""
        pic1.Image = Nothing
        ResizeGraf(tlp1LinGrafDetail, lbl1GrafUp, lbl1GrafDown, lbl1GrafPercentagem, lbl1GrafOld, 0, 0, 0, False, "")
    End Sub

End Class
