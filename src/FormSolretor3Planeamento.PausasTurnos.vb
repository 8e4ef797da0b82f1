' Refreshes the form's per-shift pause and inactivity readouts for a machine, and drives a
' blinking quantity-warning icon. AtualizaPausasTurnos works out the current 8-hour shift and the
' other two shifts. It reads logged pause minutes per shift from one view and the machine's
' movements of the last five days from another table. It then walks each movement across shift
' boundaries, subtracts its running time from an 8-hour inactivity budget per shift, and writes
' the results to three sets of labels. TimerPausas re-runs that refresh for the machine in
' lbl1Maquina.Tag, while TimerQtdWarning polls validaQtds and switches the blinking TimerTickQtd
' on or off.
Imports System.Data.SqlClient
Partial Public Class FormSolretor3Planeamento
    Inherits System.Windows.Forms.Form

    Private Sub AtualizaPausasTurnos(maq As String)
        ' Three slots are used: index 0 is the shift in progress, and indexes 1 and 2 hold the
        ' other two shifts.
        Dim NumeroTurnosAguentados As Int32 = 3
        Dim dimensaoArrays As Integer = NumeroTurnosAguentados - 1

        Dim arrayTurnos(dimensaoArrays) As String
        Dim arrayDiasTurnos(dimensaoArrays) As String
        Dim arrayPausas(dimensaoArrays) As Integer
        Dim arrayInativos(dimensaoArrays) As Integer

        ' Pauses start at zero and inactivity starts at a full 480-minute shift; running time
        ' found later is subtracted from the inactivity figure.
        For b = 0 To dimensaoArrays
            arrayPausas(b) = 0
            arrayInativos(b) = 480
        Next

        Dim dataHoraFimTurno As DateTime

        ' Each branch fills the shift numbers, the day of month each shift is filed under, and the
        ' end of the current shift. A night shift is filed under the day it started at 22:00, so
        ' between 00:00 and 05:59 every slot uses yesterday's day number.
        If DateTime.Now.Hour >= 6 And DateTime.Now.Hour < 14 Then
            arrayTurnos(0) = "1"
            arrayTurnos(1) = "3"
            arrayTurnos(2) = "2"
            arrayDiasTurnos(0) = DateTime.Now.Day.ToString
            arrayDiasTurnos(1) = DateTime.Now.AddDays(-1).Day.ToString
            arrayDiasTurnos(2) = DateTime.Now.AddDays(-1).Day.ToString
            ' Used at the end to remove the part of the current shift that has not elapsed yet.
            dataHoraFimTurno = CDate(CStr(DateTime.Now.Date) & " 14:00:00")

        ElseIf DateTime.Now.Hour >= 14 And DateTime.Now.Hour < 22 Then
            arrayTurnos(0) = "2"
            arrayTurnos(1) = "1"
            arrayTurnos(2) = "3"
            arrayDiasTurnos(0) = DateTime.Now.Day.ToString
            arrayDiasTurnos(1) = DateTime.Now.Day.ToString
            arrayDiasTurnos(2) = DateTime.Now.AddDays(-1).Day.ToString
            dataHoraFimTurno = CDate(CStr(DateTime.Now.Date) & " 22:00:00")

        ElseIf DateTime.Now.Hour >= 22 Or DateTime.Now.Hour < 6 Then
            arrayTurnos(0) = "3"
            arrayTurnos(1) = "1"
            arrayTurnos(2) = "2"
            If DateTime.Now.Hour >= 22 Then
                arrayDiasTurnos(0) = DateTime.Now.Day.ToString
                arrayDiasTurnos(1) = DateTime.Now.Day.ToString
                arrayDiasTurnos(2) = DateTime.Now.Day.ToString
                dataHoraFimTurno = CDate(CStr(DateTime.Now.Date.AddDays(1)) & " 06:00:00")
            Else
                arrayDiasTurnos(0) = DateTime.Now.AddDays(-1).Day.ToString
                arrayDiasTurnos(1) = DateTime.Now.AddDays(-1).Day.ToString
                arrayDiasTurnos(2) = DateTime.Now.AddDays(-1).Day.ToString
                dataHoraFimTurno = CDate(CStr(DateTime.Now.Date) & " 06:00:00")
            End If

        End If

        Dim conn As New SqlConnection(conecçao)
        Dim Cmd As New SqlCommand
        Dim rd As SqlDataReader

        Dim setups As New List(Of setup)

        Try
            conn.Open()
            Cmd.Connection = conn
            ' The parameter stays on Cmd and is also used by the second query below; a Nothing
            ' machine becomes an empty string.
            Cmd.Parameters.AddWithValue("@maq", If(maq, String.Empty))

            ' Takes the machine's newest three rows, latest day and highest shift first. A row is
            ' only used when its dia text and turno equal one of the three slots; other rows are
            ' ignored.
            Cmd.CommandText = "SELECT TOP " & NumeroTurnosAguentados & " turno, dia, minutos FROM View_PLN_PausasPorTurno_Maquina WHERE maquina = @maq ORDER BY dia DESC, turno DESC"

            rd = Cmd.ExecuteReader()

            Try
                Do
                    Do While rd.Read()
                        Try
                            ' A row that fails conversion throws here and is skipped by the empty
                            ' Catch, so its slot keeps a pause of zero.
                            Dim minutos As Integer = rd("minutos")
                            Dim turno As String = rd("turno")
                            Dim diaMinutos As String = rd("dia")

                            If arrayDiasTurnos(0) = diaMinutos And arrayTurnos(0) = turno Then
                                arrayPausas(0) = minutos
                            ElseIf arrayDiasTurnos(1) = diaMinutos And arrayTurnos(1) = turno Then
                                arrayPausas(1) = minutos
                            ElseIf arrayDiasTurnos(2) = diaMinutos And arrayTurnos(2) = turno Then
                                arrayPausas(2) = minutos
                            End If
                        Catch ex As Exception

                        End Try

                    Loop
                Loop While rd.NextResult()
            Catch ex As Exception

            End Try
            rd.Close()
            ' A logged 479 is shown as a full 480-minute shift.
            If arrayPausas(0) = 479 Then
                arrayPausas(0) = 480
            End If
            If arrayPausas(1) = 479 Then
                arrayPausas(1) = 480
            End If
            If arrayPausas(2) = 479 Then
                arrayPausas(2) = 480
            End If
            Cmd.Connection = conn

            ' Reuses Cmd and its @maq parameter. The DATEDIFF test keeps movements whose set-up
            ' started after the moment five days ago. The end time is production end, else
            ' machine-free time, else the server's current time for a movement still open.
            Cmd.CommandText = "SELECT DtmInicioPreparacao AS 'InicioSetup', ISNULL(DtmFimProducao,ISNULL(DtmMaquinaLivre,GETDATE())) AS 'FimProd' FROM M04_MovimentosMaquina WHERE DATEDIFF(minute, DtmInicioPreparacao, " & DateToQuery(DateTime.Now.AddDays(-5), True) & ") < 0 AND StrCodMaquina = @maq"

            rd = Cmd.ExecuteReader()

            Try
                Do
                    Do While rd.Read()
                        Try
                            ' A row whose start or end cannot convert to Date is skipped, so that
                            ' movement charges no shift.
                            Dim objTempSetup As New setup
                            Dim inicioT As Date = rd("InicioSetup")
                            Dim fimT As Date = rd("FimProd")
                            objTempSetup.inicio = inicioT
                            objTempSetup.fim = fimT
                            setups.Add(objTempSetup)
                        Catch ex As Exception

                        End Try
                    Loop
                Loop While rd.NextResult()
            Catch ex As Exception

            End Try
            rd.Close()
        Catch ex As Exception

        Finally
            ' Failures in either query are swallowed; whatever pauses and setups were read before
            ' the failure are still used below.
            conn.Close()
            rd = Nothing
            Cmd = Nothing
            conn = Nothing
        End Try

        Try
            ' Walks each movement shift by shift from the one its set-up started in, deducting the
            ' overlap from the matching slot. inicioT is the shift start, fimT its last second and
            ' inicioTurnoSeguinte the next shift start.
            For Each objSetup As setup In setups
                Dim inicioT As DateTime
                Dim fimT As DateTime = DateTime.Now.AddDays(1)
                Dim inicioTurnoSeguinte As DateTime
                Dim turno As String = String.Empty
                ' Finds the shift the set-up started in. A start before 06:00 belongs to the night
                ' shift that began at 22:00 on the previous day.
                If objSetup.inicio.Hour >= 6 And objSetup.inicio.Hour < 14 Then
                    turno = "1"
                    inicioT = CDate(objSetup.inicio.Date & " 06:00:00")
                    fimT = CDate(objSetup.inicio.Date & " 13:59:59")
                    inicioTurnoSeguinte = CDate(objSetup.inicio.Date) & " 14:00:00"
                ElseIf objSetup.inicio.Hour >= 14 And objSetup.inicio.Hour < 22 Then
                    turno = "2"
                    inicioT = CDate(objSetup.inicio.Date & " 14:00:00")
                    fimT = CDate(objSetup.inicio.Date & " 21:59:59")
                    inicioTurnoSeguinte = CDate(objSetup.inicio.Date) & " 22:00:00"
                Else
                    turno = "3"
                    If objSetup.inicio.Hour < 6 Then
                        inicioT = CDate(objSetup.inicio.Date.AddDays(-1) & " 22:00:00")
                        fimT = CDate(objSetup.inicio.Date & " 05:59:59")
                        inicioTurnoSeguinte = CDate(objSetup.inicio.Date & " 06:00:00")


                    Else
                        inicioT = CDate(objSetup.inicio.Date & " 22:00:00")
                        fimT = CDate(objSetup.inicio.Date.AddDays(1) & " 05:59:59")
                        inicioTurnoSeguinte = CDate(objSetup.inicio.Date.AddDays(1) & " 06:00:00")

                    End If


                End If

                ' This is the movement's total length, which the loop spends shift by shift.
                ' Example: 10:30 to 15:10 gives 280; the first pass clips to 10:30–14:00 and
                ' deducts 210 from shift 1, and the second clips to 14:00–15:10 and deducts the
                ' remaining 70 from shift 2.
                Dim minutosRestantes As Integer = DateDiff(DateInterval.Minute, objSetup.inicio, objSetup.fim)


                While minutosRestantes > 0


                    Dim minutosDedut As Integer = 0
                    Dim tempInicioT As DateTime
                    Dim tempFimT As DateTime
                    If objSetup.inicio < inicioT Then
                        tempInicioT = inicioT
                    Else
                        tempInicioT = objSetup.inicio
                    End If
                    ' The overlap ends at the movement end if that falls inside this shift,
                    ' otherwise at the next shift start rather than fimT, so a fully covered shift
                    ' counts 480 minutes, not 479.
                    If objSetup.fim < fimT Then
                        tempFimT = objSetup.fim
                    Else
                        tempFimT = inicioTurnoSeguinte
                    End If

                    minutosDedut = DateDiff(DateInterval.Minute, tempInicioT, tempFimT)

                    ' A movement that ends before this shift window gives a negative span, which
                    ' is clamped to zero.
                    If minutosDedut < 0 Then
                        minutosDedut = 0
                    End If

                    ' Shifts are matched only by day of month and shift number. A shift that is
                    ' not one of the three slots is still walked through and reduces
                    ' minutosRestantes, but charges no slot.
                    If CDbl(arrayDiasTurnos(0)) = inicioT.Day And arrayTurnos(0) = turno Then

                        arrayInativos(0) -= minutosDedut
                    ElseIf CDbl(arrayDiasTurnos(1)) = inicioT.Day And arrayTurnos(1) = turno Then

                        arrayInativos(1) -= minutosDedut
                    ElseIf CDbl(arrayDiasTurnos(2)) = inicioT.Day And arrayTurnos(2) = turno Then

                        arrayInativos(2) -= minutosDedut
                    End If

                    minutosRestantes -= minutosDedut

                    ' Once the current shift has been charged, the walk stops, so it never
                    ' continues into later shifts.
                    If inicioT.Day = CDbl(arrayDiasTurnos(0)) And turno = arrayTurnos(0) Then
                        minutosRestantes = 0
                    End If
                    ' Moves to the next 8-hour window and rotates the shift number from 1 to 2, 2
                    ' to 3 and 3 back to 1.
                    inicioT = inicioTurnoSeguinte
                    fimT = inicioTurnoSeguinte.AddHours(8).AddSeconds(-1)
                    inicioTurnoSeguinte = inicioTurnoSeguinte.AddHours(8)
                    If turno = "1" Then
                        turno = "2"
                    ElseIf turno = "2" Then
                        turno = "3"
                    ElseIf turno = "3" Then
                        turno = "1"
                    End If
                End While
            Next
        Catch ex As Exception

        End Try


        ' Minutes still to come in the current shift cannot have been idle yet, so they come off
        ' its budget. Example: at 12:30 with the shift ending at 14:00, DateDiff gives 90, and 91
        ' minutes are removed.
        If arrayInativos(0) > 0 Then
            arrayInativos(0) -= CInt(DateDiff(DateInterval.Minute, Date.Now, dataHoraFimTurno) + 1)
        End If



        ' Values under 5 minutes show as zero, and anything above a full shift, including a slot
        ' no movement touched, is capped at 480.
        For l = 0 To dimensaoArrays
            If arrayInativos(l) < 5 Then
                arrayInativos(l) = 0
            ElseIf arrayInativos(l) > 480 Then
                arrayInativos(l) = 480

            End If
        Next

        Try

            lblTurno1.Text = arrayTurnos(0)
            Try
                ' Formats minutes as hours:minutes, so 125 becomes 2:05; a failure shows 00:00.
                Dim tsP As New TimeSpan(0, arrayPausas(0), 0)
                lblPausa1.Text = Math.Abs(Fix(tsP.TotalHours)) & ":" & System.Math.Abs(tsP.Minutes).ToString("D2")
            Catch ex As Exception
                lblPausa1.Text = "00:00"
            End Try
            Try
                Dim tsI As New TimeSpan(0, arrayInativos(0), 0)
                lblInativo1.Text = Math.Abs(Fix(tsI.TotalHours)) & ":" & System.Math.Abs(tsI.Minutes).ToString("D2")

            Catch ex As Exception
                lblInativo1.Text = "00:00"
            End Try
        Catch ex As Exception

        End Try


        Try

            ' The second and third slots use the same formatting, each in its own Try so one
            ' failing label does not stop the rest.
            lblTurno2.Text = arrayTurnos(1)
            Try
                Dim tsP As New TimeSpan(0, arrayPausas(1), 0)
                lblPausa2.Text = Math.Abs(Fix(tsP.TotalHours)) & ":" & System.Math.Abs(tsP.Minutes).ToString("D2")
            Catch ex As Exception
                lblPausa2.Text = "00:00"
            End Try

            Try
                Dim tsI As New TimeSpan(0, arrayInativos(1), 0)
                lblInativo2.Text = Math.Abs(Fix(tsI.TotalHours)) & ":" & System.Math.Abs(tsI.Minutes).ToString("D2")

            Catch ex As Exception
                lblInativo2.Text = "00:00"
            End Try
        Catch ex As Exception

        End Try

        Try

            lblTurno3.Text = arrayTurnos(2)
            Try
                Dim tsP As New TimeSpan(0, arrayPausas(2), 0)
                lblPausa3.Text = Math.Abs(Fix(tsP.TotalHours)) & ":" & System.Math.Abs(tsP.Minutes).ToString("D2")

            Catch ex As Exception
                lblPausa3.Text = "00:00"
            End Try
            Try

                Dim tsI As New TimeSpan(0, arrayInativos(2), 0)
                lblInativo3.Text = Math.Abs(Fix(tsI.TotalHours)) & ":" & System.Math.Abs(tsI.Minutes).ToString("D2")

            Catch ex As Exception
                lblInativo3.Text = "00:00"
            End Try
        Catch ex As Exception

        End Try


    End Sub

    Private Sub TimerPausas_Tick(sender As Object, e As EventArgs) Handles TimerPausas.Tick
        ' The timer is stopped during the refresh and started again after it, so the next interval
        ' counts from the end of this refresh.
        TimerPausas.Enabled = False
        AtualizaPausasTurnos(lbl1Maquina.Tag)
        TimerPausas.Enabled = True
    End Sub

    Private Sub TimerQtdWarning_Tick(sender As Object, e As EventArgs) Handles TimerQtdWarning.Tick
        TimerQtdWarning.Enabled = False
        ' With no movement loaded, or no flagged production rows, the blink stops and the icon is
        ' hidden; otherwise TimerTickQtd makes it blink.
        If idMovimento <> 0 Then
            If validaQtds() Then
                TimerTickQtd.Enabled = True
            Else
                TimerTickQtd.Enabled = False
                picQtdWarning.Visible = False
            End If
        Else
            TimerTickQtd.Enabled = False
            picQtdWarning.Visible = False
        End If
        TimerQtdWarning.Enabled = True
    End Sub
    ''' <summary>
    ''' Returns True when any production row of the current idMovimento has BitWarning = 1; a
    ''' connection or query failure returns False.
    ''' </summary>
    Private Function validaQtds() As Boolean
        Dim validado As Boolean = False
        Dim conn As New SqlConnection(conecçao)
        Dim Cmd As New SqlCommand
        Dim RD As SqlDataReader

        Try
            conn.Open()
            Cmd.Connection = conn

            Cmd.CommandText = "SELECT StrSSCC FROM M03_MovimentosProducao WHERE intIdMovimentoMaq = @idMovimento AND BitWarning = 1"
            Cmd.Parameters.AddWithValue("@idMovimento", idMovimento)
            RD = Cmd.ExecuteReader
            If RD.HasRows Then
                validado = True
            Else
                validado = False
            End If

            RD.Close()
        Catch ex As Exception

        Finally
            conn.Close()
            RD = Nothing
            Cmd = Nothing
            conn = Nothing
        End Try
        Return validado

    End Function
    Private Sub TimerTickQtd_Tick(sender As Object, e As EventArgs) Handles TimerTickQtd.Tick
        ' Each tick flips the icon's visibility, which produces the blink.
        If picQtdWarning.Visible = True Then
            picQtdWarning.Visible = False
        Else
            picQtdWarning.Visible = True
        End If
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Disposes the designer's component container before the base form releases its own
            ' resources; the Finally runs the base call even if that throws.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
