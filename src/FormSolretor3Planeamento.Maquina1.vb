' Drives the live display for the first machine on a production-planning screen, filling labels,
' pictures and a shift chart from SQL views and tables. The constructor reads the server settings,
' sets picture sizing, stores the first machine's identifier in lbl1Maquina.Tag and starts the
' update, next-drawings and pause timers. Load closes the form if the settings were missing;
' otherwise it clears and fills machine 1, loads pauses and the next three drawings, and only then
' starts TimerMaquinas. Each TimerMaquinas tick calls AtualizaMaquina1, which reloads the machine
' state, redraws the shift chart and refreshes images. countAtualizacao and tsTempoPrevisto carry
' state from one tick to the next.
Imports System.Data.SqlClient

Partial Public Class FormSolretor3Planeamento
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Cleared only in the constructor when the server data is missing. FormSolretor3Planeamento_Load
    ''' then closes the form.
    ''' </summary>
    Private loaded As Boolean = True
    Private fundo_semStock As Color = Color.Red
    Private fundo_default As Color = Color.White
    Private fundo_prodIniciada As Color = Color.Green
    Private fundo_emAndamento As Color = Color.Gold
    Private fundo_concluido As Color = Color.Gray
    Private letra_concluido As Color = Color.Green
    ''' <summary>
    ''' Counts refresh ticks without an image reload; AtualizaMaquina1 sets it back to 0 when the
    ''' drawing code changes.
    ''' </summary>
    Private countAtualizacao As Integer = 0
    ''' <summary>
    ''' Remaining-time forecast written by CarregaGraficoTurno; it keeps its previous value whenever
    ''' that calculation throws.
    ''' </summary>
    Private tsTempoPrevisto As TimeSpan = New TimeSpan(0, 0, 0)
    Private idMovimento As Integer = 0


    '------------------------'
    ' ATUALIZA GRAFICO MAES  '
    '------------------------'


#Region "MAQUINA 1"


#Region "GRAFICO TURNO"

    ''' <summary>
    ''' Returns pieces per hour for up to two earlier shifts of the movement, newest first by
    ''' Inicio. A shift whose rate cannot be computed is skipped rather than kept as a zero, so the
    ''' list may hold 0, 1 or 2 values and positions can shift.
    ''' </summary>
    Private Function CarregaMediaTurnoAnterior(ByVal idMov As Integer) As List(Of Integer)

        Dim numTurnos As Integer = 2
        ' A VB array bound is the highest index, so each array has numTurnos + 1 slots; TOP
        ' numTurnos fills at most the first two.
        Dim newArrayTurno(numTurnos) As String
        Dim newArrayDia(numTurnos) As String

        Dim newArrayProd(numTurnos) As Integer
        Dim newArrayInicio(numTurnos) As Date
        Dim newArrayFim(numTurnos) As Date

        Dim peçasHora As Integer

        ' LÊ OS 2 TURNOS ANTERIORES

        If Date.Now.Hour >= 6 And Date.Now.Hour < 14 Then
            newArrayTurno(0) = "3"
            newArrayTurno(1) = "2"
            ' Only the day-of-month number is sent as text, matching the Dia column, so month and
            ' year are not part of the match.
            newArrayDia(0) = Date.Now.AddDays(-1).Day.ToString
            newArrayDia(1) = Date.Now.AddDays(-1).Day.ToString
        ElseIf Date.Now.Hour >= 14 And Date.Now.Hour < 22 Then
            newArrayTurno(0) = "1"
            newArrayTurno(1) = "3"
            newArrayDia(0) = Date.Now.Day.ToString
            newArrayDia(1) = Date.Now.AddDays(-1).Day.ToString
        ElseIf Date.Now.Hour >= 22 Or Date.Now.Hour < 6 Then
            newArrayTurno(0) = "1"
            newArrayTurno(1) = "2"
            If Date.Now.Hour >= 22 Then
                newArrayDia(0) = Date.Now.Day.ToString
                newArrayDia(1) = Date.Now.Day.ToString
            Else
                newArrayDia(0) = Date.Now.AddDays(-1).Day.ToString
                newArrayDia(1) = Date.Now.AddDays(-1).Day.ToString
            End If
        End If

        '-----------------------------------
        '   CARREGA VALOR PEÇAS POR TURNO 
        '-----------------------------------

        Dim Con As SqlConnection = New SqlConnection(Class_SolretorGlobais.conecçao)
        Dim cmd As SqlCommand = New SqlCommand
        Dim rd As SqlDataReader

        Try
            Con.Open()
            cmd.Connection = Con
            cmd.CommandText = "SELECT TOP " + numTurnos.ToString + " fltProduzida, Inicio, Fim FROM View_PLN_QuantidadesPorTurno WHERE idMovimento = @idMov" +
            " AND ((Turno = @turno0 AND Dia = @dia0) OR (Turno = @turno1 AND Dia = @dia1)) ORDER BY Inicio DESC"
            cmd.Parameters.AddWithValue("@idMov", idMov)
            cmd.Parameters.AddWithValue("@turno0", newArrayTurno(0))
            cmd.Parameters.AddWithValue("@dia0", newArrayDia(0))
            cmd.Parameters.AddWithValue("@turno1", newArrayTurno(1))
            cmd.Parameters.AddWithValue("@dia1", newArrayDia(1))
            rd = cmd.ExecuteReader()

            Dim i As Integer = 0
            ' The query returns one result set, so NextResult ends the outer loop after a single
            ' pass.
            Do

                While rd.Read()

                    Try
                        ' Each value is read in its own Try, so a null or unconvertible column
                        ' leaves 0 or the default Date for that shift instead of ending the read.
                        newArrayProd(i) = rd("fltProduzida")
                    Catch ex As Exception

                    End Try

                    Try
                        newArrayInicio(i) = rd("Inicio")
                        newArrayFim(i) = rd("Fim")
                    Catch ex As Exception

                    End Try

                    i += 1

                End While

            Loop While rd.NextResult()

            rd.Close()
        Catch ex As Exception
        Finally
            Con.Close() : rd = Nothing : cmd = Nothing : Con = Nothing
        End Try

        '----------------------------------------------------

        Dim minTotal As Integer = 0
        Dim pçsHoraRetorno As New List(Of Integer)

        For i = 0 To (numTurnos - 1)

            Try

                ' Example: 400 pieces between 06:00 and 14:00 is 480 minutes, so 400 / 480 * 60
                ' gives 50 per hour. With default dates the span is 0 minutes, the Double result
                ' is NaN or Infinity, and CInt throws, so the catch drops that shift.
                minTotal = DateDiff(DateInterval.Minute, newArrayInicio(i), newArrayFim(i))

                peçasHora = CInt(Fix((newArrayProd(i) / minTotal) * 60))
                pçsHoraRetorno.Add(peçasHora)


            Catch ex As Exception
            End Try

        Next

        Return pçsHoraRetorno


    End Function

    ' GRAFICO TURNO '
    Private Sub CarregaGraficoTurno(ByVal idMov As Integer)

        ' Shift, day, target, output and span all stay at their defaults if the query finds no
        ' row, because each read sits in its own Try.
        Dim idTurno As String = String.Empty
        Dim diaTurno As String = String.Empty
        Dim qtdObjetivo As Integer = 0
        Dim qtdProduzida As Integer = 0
        Dim ini As Date
        Dim fim As Date
        Dim minutos As Integer = 0


        '------------------
        '   CARREGA TURNO  '
        '------------------

        If Date.Now.Hour >= 6 And Date.Now.Hour < 14 Then
            diaTurno = Date.Now.Day.ToString
            idTurno = "1"
        ElseIf Date.Now.Hour >= 14 And Date.Now.Hour < 22 Then
            diaTurno = Date.Now.Day.ToString
            idTurno = "2"
        ElseIf Date.Now.Hour >= 22 Or Date.Now.Hour < 6 Then
            idTurno = "3"
            If Date.Now.Hour >= 22 Then
                diaTurno = Date.Now.Day.ToString
            Else
                diaTurno = Date.Now.AddDays(-1).Day.ToString
            End If
        End If

        '-----------------------------------
        '   CARREGA VALOR PEÇAS POR TURNO 
        '-----------------------------------

        Dim Con As SqlConnection = New SqlConnection(Class_SolretorGlobais.conecçao)
        Dim cmd As SqlCommand = New SqlCommand
        Dim rd As SqlDataReader

        Try
            Con.Open()

            ' CARREGA DATA INICIO FIM E TEMPO PAUSA    
            cmd.Connection = Con
            cmd.CommandText = "SELECT fltProduzida, intQtdPecasHora, Inicio, Fim FROM View_PLN_QuantidadesPorTurno WHERE idMovimento = @idMov AND Turno = @turno AND Dia = @dia"
            cmd.Parameters.AddWithValue("@idMov", idMov)
            cmd.Parameters.AddWithValue("@turno", idTurno)
            cmd.Parameters.AddWithValue("@dia", diaTurno)
            rd = cmd.ExecuteReader()
            ' With no matching row, Read returns False and the column access below throws into the
            ' catch, leaving the defaults.
            rd.Read() ' LE APENAS 1 LINHA

            Try
                qtdProduzida = rd("fltProduzida")
                qtdObjetivo = rd("intQtdPecasHora")
            Catch ex As Exception

            End Try
            Try
                ini = rd("Inicio")
                fim = rd("Fim")

                ' While the machine is paused the shift is measured up to the present instead of
                ' the stored end.
                If lbl1Estado.Text = "PAUSA" Then fim = Date.Now
            Catch ex As Exception

            End Try
            rd.Close()


            ' CARREGA TOTAL DURAÇÃO PAUSAS DENTRO DO HORARIO
            cmd.CommandText = "SELECT SUM(DATEDIFF(minute, dtmInicioPausa, dtmFimPausa)) AS minutos FROM M04_MaquinaPausas WHERE intIdMovimento = @idMov" +
                " AND DATEDIFF(minute, DtmInicioPausa, " + Class_SolretorGlobais.DateToQuery(ini, True) + ") < 0 AND DATEDIFF(minute, DtmInicioPausa, " + Class_SolretorGlobais.DateToQuery(fim, True) + ") > 0"
            rd = cmd.ExecuteReader()
            rd.Read() ' LE APENAS 1 LINHA
            Try
                minutos = rd("minutos")
            Catch ex As Exception
                minutos = 0
            End Try
            rd.Close()

        Catch ex As Exception
        Finally
            Con.Close() : rd = Nothing : cmd = Nothing : Con = Nothing
        End Try

        '----------------------------------------------------

        Dim minTotal As Integer = 0
        Dim peçasHora As Integer = 0

        Try

            ' TEMPO TOTAL DO TURNO

            minTotal = DateDiff(DateInterval.Minute, ini, fim)

            ' If the pauses exceed the stored span, the span is recomputed up to now before the
            ' pauses are subtracted. Example: 06:00–14:00 is 480 minutes, less 30 paused gives
            ' 450, and 300 pieces gives 300 / 450 * 60 = 40 per hour.
            If minTotal < minutos Then
                fim = Date.Now
                minTotal = DateDiff(DateInterval.Minute, ini, fim)
                minTotal = minTotal - minutos
            Else
                minTotal = minTotal - minutos
            End If
            ' PEÇAS HORA

            peçasHora = CInt(Fix((qtdProduzida / minTotal) * 60))

            ' PREVISÃO

            Dim pecasFalta As Integer = lbl1QtdFalta.Text
            ' The forecast is the pieces still to make over the hourly rate. For example, 100
            ' pieces at 40 per hour gives 150 minutes. A rate of zero makes the conversion throw, so
            ' tsTempoPrevisto keeps its last value.
            Dim minfalta As Integer = (pecasFalta / peçasHora) * 60
            Dim tsFalta As TimeSpan = New TimeSpan(0, minfalta, 0)
            tsTempoPrevisto = tsFalta
        Catch ex As Exception
        End Try

        ' PERCENTAGEM ACIMA OU ABAIXO '
        Dim percent As Integer = 0
        Try
            ' Target times 100 over the actual rate. Example: target 50 at 40 per hour gives 125.
            ' A rate of 0 gives Infinity, the conversion throws, and percent stays 0.
            percent = ((qtdObjetivo * 100) / peçasHora)
        Catch ex As Exception
            percent = 0
        End Try

        ' ATUALIZAR GRAFICO '
        ResizeGraf(tlp1LinGrafDetail, lbl1GrafUp, lbl1GrafDown, lbl1GrafPercentagem, lbl1GrafOld, percent, peçasHora, qtdObjetivo, False, idTurno)

    End Sub
#End Region

    ''' <summary>
    ''' Refreshes machine 1 on each tick. It fills the state labels, resets the chart if the drawing
    ''' changed, reloads the shift chart, and reloads the drawing image and the next three drawings
    ''' as needed. Any exception clears the chart and reloads the current drawing.
    ''' </summary>
    Private Sub AtualizaMaquina1()

        ' RELAÇÂO DAS VARIAVEIS DO FORM GERAL PARA OS PROJECTOS OPC
        ' LBL MAQUINA = TAG[TIPO MAQUINA + NUMERO]

        ' Lbl1Maquina.tag = Class_SolretorGlobais.Maquina1
        ' Pic1... = 1ª Maquina


        Dim AtualizarTempos As Boolean = True
        ' The old drawing code is captured before CarregaEstadoMaquina overwrites the label, so a
        ' change of job can be detected afterwards.
        Dim codDesenho As String = lbl1CodDesenho.Text
        Dim qtdPecasHora As Integer = 0
        Dim qtdPecasHoraPrevisto As Integer = 0

        Try

            CarregaEstadoMaquina(lbl1Maquina, lbl1CodDesenho, lbl1Estado, lbl1NumObra, lbl1TempoSetupPrevisto, lbl1TempoSetup, lbl1DesvioSetup, lbl1InicioSetup, lbl1InicioDataSetup, lbl1TempoProducao, lbl1TempoDesvio, lbl1TempoTotal, lbl1TempoDataTotal, lbl1QtdProduzida, lbl1QtdFalta, lbl1QtdTotal, qtdPecasHora, qtdPecasHoraPrevisto)


            AtualizarTempos = If(codDesenho = lbl1CodDesenho.Text, False, True)


#Region "ATUALIZAR GRAFICO"
            ' ATUALIZAR GRAFICO '
            If AtualizarTempos Then
                ' TAMANHO DO GRAFICO'
                ResizeGraf(tlp1LinGrafDetail, lbl1GrafUp, lbl1GrafDown, lbl1GrafPercentagem, lbl1GrafOld, 0, 0, 0, True)
            End If

            ' GRAFICO TURNO '
            CarregaGraficoTurno(lbl1NumObra.Tag)

#End Region


#Region "ATUALIZAR IMAGEM"

            ' Carrega Imagem
            If countAtualizacao = 10 Then
                ' Atualiza Imagem
                CarregaDesenho(lbl1CodDesenho.Text, pic1Crianca, pic1Info, pic1, lbl1Peca, flp1Tamanhos, flp1QtdTamanhos, qtdPecasHoraPrevisto)
            ElseIf AtualizarTempos Then
                ' muda a imagem e reinicia o contador das imagens
                ' Atualiza Imagem
                CarregaDesenho(lbl1CodDesenho.Text, pic1Crianca, pic1Info, pic1, lbl1Peca, flp1Tamanhos, flp1QtdTamanhos, qtdPecasHoraPrevisto)

                CarregaProximosDesenhos(lbl1Maquina.Tag, lbl1Prox1NumObra, lbl1Prox1CodDesenho, lbl1Prox1DataInicio, lbl1Prox1HoraInicio, pic1Prox1Warning, lbl1Prox1QtdPecas, pic1Prox1, pic1Prox1Crianca, flp1Prox1Tamanhos, lbl1Prox2NumObra, lbl1Prox2CodDesenho, lbl1Prox2DataInicio, lbl1Prox2HoraInicio, pic1Prox2Warning, lbl1Prox2QtdPecas, pic1Prox2, pic1Prox2Crianca, flp1Prox2Tamanhos, lbl1Prox3NumObra, lbl1Prox3CodDesenho, lbl1Prox3DataInicio, lbl1Prox3HoraInicio, pic1Prox3Warning, lbl1Prox3QtdPecas, pic1Prox3, pic1Prox3Crianca, flp1Prox3Tamanhos)
                ' Reinicia Contador de Imagem
                countAtualizacao = 0

            Else
                'nao muda imagem mas adiciona ao contador de atualização
                countAtualizacao += 1
            End If
#End Region

        Catch

            ' ZERA GRAFICO'
            ResizeGraf(tlp1LinGrafDetail, lbl1GrafUp, lbl1GrafDown, lbl1GrafPercentagem, lbl1GrafOld, 0, 0, 0, False)

            ' On failure the chart is drawn with zeros and the drawing is reloaded from whatever
            ' code the label now holds.
            CarregaDesenho(lbl1CodDesenho.Text, pic1Crianca, pic1Info, pic1, lbl1Peca, flp1Tamanhos, flp1QtdTamanhos, qtdPecasHoraPrevisto)

        End Try

    End Sub


#End Region

    ''' <summary>
    ''' The update, next-drawings and pause timers start here, before Load runs. TimerMaquinas is
    ''' started only at the end of Load.
    ''' </summary>
    Public Sub New()

        InitializeComponent()

        pic1.SizeMode = PictureBoxSizeMode.CenterImage
        pic1Crianca.SizeMode = PictureBoxSizeMode.Zoom
        pic1Info.SizeMode = PictureBoxSizeMode.CenterImage
        pic1Prox1Warning.SizeMode = PictureBoxSizeMode.CenterImage
        pic1Prox2Warning.SizeMode = PictureBoxSizeMode.CenterImage
        pic1Prox3Warning.SizeMode = PictureBoxSizeMode.CenterImage
        pic1Prox1Crianca.SizeMode = PictureBoxSizeMode.Zoom
        pic1Prox2Crianca.SizeMode = PictureBoxSizeMode.Zoom
        pic1Prox3Crianca.SizeMode = PictureBoxSizeMode.Zoom

        ResizeForm()

        ' Verifica reports whether the server settings exist; only then are they loaded into
        ' Class_SolretorGlobais.
        Dim registo As Obj_SolretorRegistry = New Obj_SolretorRegistry
        Dim dadosPreenchidos As Boolean = False
        registo.Verifica(dadosPreenchidos)

        If Not dadosPreenchidos Then
            MsgBox("  ......  Necessita Preencher os Dados do Servidor ......   " & vbCrLf & vbCrLf & "     ...»»» Chame o Administrador de Sistema! «««... ", MsgBoxStyle.OkOnly & MsgBoxStyle.Exclamation, "Impossivel Propor Servidores...")
            ' The form cannot be closed from the constructor, so this flag makes Load close it.
            loaded = False
        Else
            Class_SolretorGlobais.LerRegistry()
        End If

        ' The connection is refreshed even when the settings were missing.
        Class_SolretorGlobais.actualizaConecao()

        If Class_SolretorGlobais.NrMaquinas = 1 Then tlpMain.BorderStyle = BorderStyle.None

        If Class_SolretorGlobais.NrMaquinas >= 1 Then
            lbl1Maquina.Tag = Class_SolretorGlobais.Maquina1
            ' The label shows only the last character of the machine identifier, while the full
            ' identifier stays in Tag for queries.
            lbl1Maquina.Text = Strings.Right(Class_SolretorGlobais.Maquina1, 1)
        End If

        TimerUpdate.Start()
        TimerProximos.Start()
        TimerPausas.Start()

    End Sub

    Private Sub FormSolretor3Planeamento_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Closing here ends startup before any database work when the constructor found no server
        ' settings.
        If Not loaded Then Close() : Return

        Lbl_versao.Text = "<< V. " & Application.ProductVersion & "  >>"

        ' The machine is cleared, then filled and charted, before its pauses and the next drawings
        ' are loaded for the machine in Tag.
        LimpaMaquina1()
        AtualizaMaquina1()
        AtualizaPausasTurnos(lbl1Maquina.Tag)

        CarregaProximosDesenhos(lbl1Maquina.Tag, lbl1Prox1NumObra, lbl1Prox1CodDesenho, lbl1Prox1DataInicio, lbl1Prox1HoraInicio, pic1Prox1Warning, lbl1Prox1QtdPecas, pic1Prox1, pic1Prox1Crianca, flp1Prox1Tamanhos, lbl1Prox2NumObra, lbl1Prox2CodDesenho, lbl1Prox2DataInicio, lbl1Prox2HoraInicio, pic1Prox2Warning, lbl1Prox2QtdPecas, pic1Prox2, pic1Prox2Crianca, flp1Prox2Tamanhos, lbl1Prox3NumObra, lbl1Prox3CodDesenho, lbl1Prox3DataInicio, lbl1Prox3HoraInicio, pic1Prox3Warning, lbl1Prox3QtdPecas, pic1Prox3, pic1Prox3Crianca, flp1Prox3Tamanhos)

        TimerMaquinas.Start()

    End Sub

    ''' <summary>
    ''' SelecionaMaquina may change the selected machine for slot 1, after which the next drawings
    ''' are reloaded for whatever Tag now holds.
    ''' </summary>
    Private Sub lbl1Maquina_Click(sender As Object, e As EventArgs) Handles lbl1Maquina.Click

        SelecionaMaquina(lbl1Maquina, 1)

        CarregaProximosDesenhos(lbl1Maquina.Tag, lbl1Prox1NumObra, lbl1Prox1CodDesenho, lbl1Prox1DataInicio, lbl1Prox1HoraInicio, pic1Prox1Warning, lbl1Prox1QtdPecas, pic1Prox1, pic1Prox1Crianca, flp1Prox1Tamanhos, lbl1Prox2NumObra, lbl1Prox2CodDesenho, lbl1Prox2DataInicio, lbl1Prox2HoraInicio, pic1Prox2Warning, lbl1Prox2QtdPecas, pic1Prox2, pic1Prox2Crianca, flp1Prox2Tamanhos, lbl1Prox3NumObra, lbl1Prox3CodDesenho, lbl1Prox3DataInicio, lbl1Prox3HoraInicio, pic1Prox3Warning, lbl1Prox3QtdPecas, pic1Prox3, pic1Prox3Crianca, flp1Prox3Tamanhos)

    End Sub

    Private Sub TimerMaquinas_Tick(sender As Object, e As EventArgs) Handles TimerMaquinas.Tick

        ' The timer is stopped during the refresh so no tick fires while AtualizaMaquina1 is
        ' running, and the interval counts from the end of each refresh.
        TimerMaquinas.Enabled = False

        If Class_SolretorGlobais.NrMaquinas >= 1 Then AtualizaMaquina1()

        TimerMaquinas.Enabled = True

    End Sub

End Class
