Imports System.Data.SqlClient
Imports System.Net

Partial Public Class FormSolretor3Planeamento
    Inherits System.Windows.Forms.Form

    '-----------------FUNCOES PARA AS PEÇAS CONCLUIDAS-----------------'


    Private Sub UpdateProgram()
        ' The whole check runs inside one Try with an empty Catch, so a network, file or download
        ' error is ignored: the program keeps running unchanged and tries again on the next
        ' TimerUpdate tick or label click.
        Try
            Dim request As HttpWebRequest = HttpWebRequest.Create("http://updates.example/planeamento/version.txt.txt")
            Dim response As HttpWebResponse = request.GetResponse()
            ' The entire response body is read as one string and used as the newest version text,
            ' with no trimming or parsing.
            Dim sr As IO.StreamReader = New IO.StreamReader(response.GetResponseStream())
            Dim newestversion As String = sr.ReadToEnd()
            sr.Close()
            response.Close()
            ' Application.ProductVersion is the product version string of the running assembly,
            ' compared as text below.
            Dim currentversion As String = Application.ProductVersion

            If Not newestversion.Contains(currentversion) Then
                Dim VBFILE = "C:\PLN\Update\ECRAPRODUCAO.exe"


                ' An earlier file at the target path is removed first. If the delete fails, for
                ' example because the file is locked, the exception skips the download and the
                ' restart.
                If IO.File.Exists(VBFILE) Then
                    IO.File.Delete(VBFILE)
                End If

                ' The arguments are an empty user name and password, no progress dialog, a
                ' connection timeout of 100 milliseconds, and overwriting allowed.
                My.Computer.Network.DownloadFile("http://updates.example/planeamento/PLN/ECRAPRODUCAO.exe", VBFILE, "", "", False, 100, True)
                ' A Windows restart in 10 seconds is requested only after the download returns
                ' without an exception. The downloaded file is not started by this method.
                System.Diagnostics.Process.Start("shutdown", "-r -t 10")
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The update check runs on every tick. This timer is not paused around the call, whereas
    ''' TimerProximos_Tick pauses its timer.
    ''' </summary>
    Private Sub TimerUpdate_Tick(sender As Object, e As EventArgs) Handles TimerUpdate.Tick
        UpdateProgram()
    End Sub
    ''' <summary>
    ''' Clicking the work number label runs the same update check on demand.
    ''' </summary>
    Private Sub lbl1NumObra_Click(sender As Object, e As EventArgs) Handles lbl1NumObra.Click
        UpdateProgram()
    End Sub

    ''' <summary>
    ''' Resets all three upcoming-drawing slots to blank text, hidden warning and child icons, no
    ''' image, the dark default background and empty size panels. CarregaProximosDesenhos calls it
    ''' first, so a slot with no data row stays blank.
    ''' </summary>
    Private Sub LimpaProximosDesenhos1()
        'limpa proximos desenhos
        lbl1Prox1NumObra.Text = ""
        lbl1Prox1CodDesenho.Text = ""
        lbl1Prox1HoraInicio.Text = ""
        lbl1Prox1DataInicio.Text = ""
        lbl1Prox1QtdPecas.Text = ""
        pic1Prox1Warning.Visible = False
        pic1Prox1Crianca.Visible = False
        pic1Prox1.Image = Nothing

        ' RGB 32,32,32 is the normal background. CarregaProximosDesenhos paints these two labels
        ' red when a start is delayed, so the reset must restore it.
        lbl1Prox1HoraInicio.BackColor = Color.FromArgb(32, 32, 32)
        lbl1Prox1DataInicio.BackColor = Color.FromArgb(32, 32, 32)

        LimpaTamanhos(flp1Prox1Tamanhos)

        'flp1Prox2Tamanhos

        lbl1Prox2NumObra.Text = ""
        lbl1Prox2CodDesenho.Text = ""
        lbl1Prox2HoraInicio.Text = ""
        lbl1Prox2DataInicio.Text = ""
        lbl1Prox2QtdPecas.Text = ""
        pic1Prox2Warning.Visible = False
        pic1Prox2Crianca.Visible = False
        pic1Prox2.Image = Nothing

        lbl1Prox2HoraInicio.BackColor = Color.FromArgb(32, 32, 32)
        lbl1Prox2DataInicio.BackColor = Color.FromArgb(32, 32, 32)

        LimpaTamanhos(flp1Prox2Tamanhos)


        'flp1Prox3Tamanhos

        lbl1Prox3NumObra.Text = ""
        lbl1Prox3CodDesenho.Text = ""
        lbl1Prox3HoraInicio.Text = ""
        lbl1Prox3DataInicio.Text = ""
        lbl1Prox3QtdPecas.Text = ""
        pic1Prox3Warning.Visible = False
        pic1Prox3Crianca.Visible = False
        pic1Prox3.Image = Nothing

        lbl1Prox3HoraInicio.BackColor = Color.FromArgb(32, 32, 32)
        lbl1Prox3DataInicio.BackColor = Color.FromArgb(32, 32, 32)

        LimpaTamanhos(flp1Prox3Tamanhos)

    End Sub

    ''' <summary>
    ''' Returns qtdFalta from the first row for the drawing. With no row, Read returns False and
    ''' reading the column throws, so the Catch returns 0. A null value also ends in 0. Callers
    ''' treat 0 as "no figure".
    ''' </summary>
    Private Function CarregaQuantidadePorEstampar(desenho As String) As Integer
        Dim res As Integer = 0
        Dim con_QtdPorEstampar As New SqlConnection(Class_SolretorGlobais.conecçao)
        Dim cmd_QtdPorEstampar As New SqlCommand
        Dim drqtdPorEstampar As SqlDataReader

        Try
            con_QtdPorEstampar.Open()
            cmd_QtdPorEstampar.Connection = con_QtdPorEstampar
            cmd_QtdPorEstampar.CommandText = "SELECT qtdFalta FROM View_PLN_QuantidadePorEstampar WHERE codDesenho = @desenho"
            cmd_QtdPorEstampar.Parameters.AddWithValue("@desenho", desenho)
            drqtdPorEstampar = cmd_QtdPorEstampar.ExecuteReader
            ' The result of Read is not checked, and any rows after the first are ignored.
            drqtdPorEstampar.Read()
            res = drqtdPorEstampar("qtdFalta")
            drqtdPorEstampar.Close()
        Catch ex As Exception
            res = 0
        Finally
            con_QtdPorEstampar.Close()
            drqtdPorEstampar = Nothing
            cmd_QtdPorEstampar = Nothing
            con_QtdPorEstampar = Nothing
        End Try

        Return res
    End Function

    ''' <summary>
    ''' Same lookup as CarregaQuantidadePorEstampar, narrowed to one size through StrTamanho. A
    ''' missing row or any error returns 0.
    ''' </summary>
    Private Function CarregaQuantidadePorEstampar_PorTamanho(desenho As String, tamanho As String) As Integer
        Dim res As Integer = 0
        Dim con_QtdPorEstampar As New SqlConnection(Class_SolretorGlobais.conecçao)
        Dim cmd_QtdPorEstampar As New SqlCommand
        Dim drqtdPorEstampar As SqlDataReader

        Try
            con_QtdPorEstampar.Open()
            cmd_QtdPorEstampar.Connection = con_QtdPorEstampar
            cmd_QtdPorEstampar.CommandText = "SELECT qtdFalta FROM View_PLN_QuantidadePorEstampar_PorTamanho  WHERE codDesenho = @desenho AND StrTamanho = @tamanho"
            cmd_QtdPorEstampar.Parameters.AddWithValue("@desenho", desenho)
            cmd_QtdPorEstampar.Parameters.AddWithValue("@tamanho", tamanho)
            drqtdPorEstampar = cmd_QtdPorEstampar.ExecuteReader
            drqtdPorEstampar.Read()
            res = drqtdPorEstampar("qtdFalta")
            drqtdPorEstampar.Close()
        Catch ex As Exception
            res = 0
        Finally
            con_QtdPorEstampar.Close()
            drqtdPorEstampar = Nothing
            cmd_QtdPorEstampar = Nothing
            con_QtdPorEstampar = Nothing
        End Try

        Return res
    End Function

    ''' <summary>
    ''' Fills three upcoming-drawing slots for the machine from the schedule view in start order.
    ''' For each slot read, it shows the work number, drawing, quantity left, image, flags and one
    ''' bar per size. It moves start times later when the previous work would end after the planned
    ''' start. The clearing step always targets the lbl1Prox* controls, which are the ones
    ''' TimerProximos_Tick passes.
    ''' </summary>
    Private Sub CarregaProximosDesenhos(ByVal codMaquina As String, ByRef lblNumObra1 As Label, ByRef lblDesenho1 As Label, ByRef lblDataInicio1 As Label, ByRef lblHoraInicio1 As Label, ByRef picWarning1 As PictureBox, ByRef lblQtdPecas1 As Label, ByRef pic1 As PictureBox, ByVal picCrianca1 As PictureBox, ByRef flpTamanhos1 As FlowLayoutPanel, ByRef lblNumObra2 As Label, ByRef lblDesenho2 As Label, ByRef lblDataInicio2 As Label, ByRef lblHoraInicio2 As Label, ByRef picWarning2 As PictureBox, ByRef lblQtdPecas2 As Label, ByRef pic2 As PictureBox, ByVal picCrianca2 As PictureBox, ByRef flpTamanhos2 As FlowLayoutPanel, ByRef lblNumObra3 As Label, ByRef lblDesenho3 As Label, ByRef lblDataInicio3 As Label, ByRef lblHoraInicio3 As Label, ByRef picWarning3 As PictureBox, ByRef lblQtdPecas3 As Label, ByRef pic3 As PictureBox, ByVal picCrianca3 As PictureBox, ByRef flpTamanhos3 As FlowLayoutPanel)
        'limpa proximos desenhos
        LimpaProximosDesenhos1()

        ' The arrays are declared with upper bound PROXIMOS, so each has four entries, indexes 0
        ' to 3. Only indexes 0 to 2 can be filled by the TOP 3 query and shown.
        Dim PROXIMOS As Integer = 3

        Dim strNumero(PROXIMOS) As String
        Dim strCodDesenho(PROXIMOS) As String
        Dim dtmInicio(PROXIMOS) As DateTime
        Dim dtmFim(PROXIMOS) As DateTime
        Dim fltQtdPrevista(PROXIMOS) As Integer
        Dim BitWarning(PROXIMOS) As Boolean
        Dim BitCrianca(PROXIMOS) As Boolean
        Dim IsHM(PROXIMOS) As Boolean

        Dim con As New SqlConnection(Class_SolretorGlobais.conecçao)
        Dim cmd As New SqlCommand
        Dim dr As SqlDataReader

        Try
            con.Open()
            cmd.Connection = con
            ' The NOT comparison leaves out the drawing currently shown in lbl1CodDesenho. Under
            ' standard SQL null handling, rows with a null drawing code are dropped too.
            cmd.CommandText = "SELECT TOP " & PROXIMOS & " strNumero, strCodDesenho, dtmInicio, dtmFim, fltQtdPrevista, BitCrianca, BitWarning, strCodCaderno FROM View_PLN_ListaProximosDesenho WHERE strCodMaquina = @codMaquina AND NOT strCodDesenho = @codDesenho ORDER BY dtmInicio"
            cmd.Parameters.AddWithValue("@codMaquina", If(codMaquina, ""))
            cmd.Parameters.AddWithValue("@codDesenho", If(lbl1CodDesenho.Text, ""))
            dr = cmd.ExecuteReader

            ' aux is the slot index and advances for every row read, even one that failed. A
            ' failing row keeps whatever fields were assigned before the error.
            Dim aux As Integer = 0

            Do
                Do While dr.Read()
                    Try
                        strNumero(aux) = dr("strNumero")
                        strCodDesenho(aux) = dr("strCodDesenho")
                        dtmInicio(aux) = dr("dtmInicio")
                        dtmFim(aux) = dr("dtmFim")

                        Try
                            ' Rows whose strCodCaderno equals this literal get a blue work number
                            ' later. If the comparison throws, for example on a null, the row
                            ' counts as not matching.
                            If dr("strCodCaderno") = "H&M" Then
                                IsHM(aux) = True
                            Else
                                IsHM(aux) = False
                            End If
                        Catch ex As Exception
                            IsHM(aux) = False
                        End Try


                        Try
                            ' Prefers the quantity still to print. A result of 0, which also
                            ' covers a missing row or a lookup error, falls back to the row's
                            ' planned quantity. For example, a lookup of 0 and fltQtdPrevista 500
                            ' show 500.
                            fltQtdPrevista(aux) = CarregaQuantidadePorEstampar(strCodDesenho(aux))
                            If fltQtdPrevista(aux) = 0 Then
                                fltQtdPrevista(aux) = dr("fltQtdPrevista")
                            End If
                        Catch ex As Exception
                            fltQtdPrevista(aux) = dr("fltQtdPrevista")
                        End Try


                        ' Each flag is True only when its column equals 1. If BitCrianca throws,
                        ' BitWarning keeps its default of False.
                        BitCrianca(aux) = (dr("BitCrianca") = 1)
                        BitWarning(aux) = (dr("BitWarning") = 1)


                    Catch ex As Exception

                    End Try

                    aux += 1
                Loop
            Loop While (dr.NextResult())
            ' The reader is closed only on success. The Finally block always closes the
            ' connection, and the slots keep whatever was read before any error.
            dr.Close()
        Catch ex As Exception

        Finally
            con.Close()
            dr = Nothing
            cmd = Nothing
            con = Nothing

        End Try

        ' atraso is reused for every slot. It holds the minutes between the slot's planned start
        ' and the time the work before it is expected to end.
        Dim atraso As Integer = 0


        ' A slot is shown only when a work number was read. An unread entry is Nothing, which VB
        ' string comparison treats as equal to "", so the slot stays as LimpaProximosDesenhos1
        ' left it.
        If strNumero(0) <> "" Then

            lblNumObra1.Text = strNumero(0)
            ' The label is hidden while its colour changes and shown again afterwards: blue for
            ' the matched notebook code, white otherwise.
            If IsHM(0) Then
                lblNumObra1.Visible = False
                lblNumObra1.ForeColor = Color.Blue
                lblNumObra1.Visible = True
            Else
                lblNumObra1.Visible = False
                lblNumObra1.ForeColor = Color.White
                lblNumObra1.Visible = True
            End If
            lblDesenho1.Text = strCodDesenho(0)


            ' One flat DevExpress progress bar is built for each size of the drawing. The size
            ' text goes into Tag and display text comes from pbc_CustomDisplayText.
            ' AtualizaCoresTamanhoProximos is called once all the bars are in the panel.
            Dim listaTamanhos As List(Of String) = CarregaTamanhosDesenho(strCodDesenho(0))

            LimpaTamanhos(flpTamanhos1)

            For Each tamanho As String In listaTamanhos
                Dim bar As New DevExpress.XtraEditors.ProgressBarControl
                bar.Properties.ShowTitle = True
                bar.Properties.PercentView = False
                bar.Properties.LookAndFeel.UseDefaultLookAndFeel = False
                bar.Properties.LookAndFeel.SetFlatStyle()

                bar.Properties.ProgressViewStyle = DevExpress.XtraEditors.Controls.ProgressViewStyle.Broken
                bar.Properties.StartColor = fundo_concluido
                bar.Properties.EndColor = fundo_concluido

                bar.Properties.ProgressPadding = New Padding(4)
                bar.BackColor = Color.White

                bar.Tag = tamanho

                ' Each bar is 12 pixels shorter than its panel and a fixed 75 pixels wide, so the
                ' bars line up in the flow panel.
                bar.Height = flpTamanhos1.Height - 12
                bar.Width = 75
                bar.Font = New Font("Microsoft Sans Serif", 16)

                'Add event procedure for CustomDisplayText event.
                AddHandler bar.CustomDisplayText, AddressOf pbc_CustomDisplayText

                'Add control to control collection.
                flpTamanhos1.Controls.Add(bar)

            Next

            AtualizaCoresTamanhoProximos(flpTamanhos1, strCodDesenho(0))


            ' The first upcoming drawing cannot start before the current work ends, estimated as
            ' now plus tsTempoPrevisto. For example, a planned start of 10:00, with the time now
            ' 09:30 and 45 minutes left, gives an end of 10:15 and a delay of 15, so the slot
            ' shows 10:15 in red.
            Dim fimPrevisto As DateTime = DateTime.Now.Add(tsTempoPrevisto)

            atraso = DateDiff(DateInterval.Minute, dtmInicio(0), fimPrevisto)
            ' A delay of one minute or less, or a negative one when the current work ends early,
            ' keeps the planned times and the dark background.
            If atraso > 1 Then
                dtmInicio(0) = fimPrevisto
                dtmFim(0) = dtmFim(0).AddMinutes(atraso)
                lblHoraInicio1.BackColor = Color.Red
                lblDataInicio1.BackColor = Color.Red

            Else
                lblHoraInicio1.BackColor = Color.FromArgb(32, 32, 32)
                lblDataInicio1.BackColor = Color.FromArgb(32, 32, 32)
            End If


            lblDataInicio1.Text = FormatDateTime(dtmInicio(0), DateFormat.ShortDate)
            lblHoraInicio1.Text = FormatDateTime(dtmInicio(0), DateFormat.ShortTime)
            ' FormatNumber with 0 decimals rounds to a whole number and groups digits by the
            ' regional settings.
            lblQtdPecas1.Text = FormatNumber(fltQtdPrevista(0), 0)
            ' The image path puts characters 2 and 3 of the drawing code after "20" as the folder
            ' name. For example, code "A23-0001" gives z:\2023\A23-0001.jpg. A missing file leaves
            ' the picture box without an image.
            pic1.ImageLocation = "z:\20" & Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Left(strCodDesenho(0), 3), 2) & "\" & strCodDesenho(0) & ".jpg"
            pic1.SizeMode = PictureBoxSizeMode.Zoom
            picWarning1.Visible = BitWarning(0)
            picCrianca1.Visible = BitCrianca(0)

        End If

        If strNumero(1) <> "" Then
            lblNumObra2.Text = strNumero(1)
            If IsHM(1) Then
                lblNumObra2.Visible = False
                lblNumObra2.ForeColor = Color.Blue
                lblNumObra2.Visible = True
            Else
                lblNumObra2.Visible = False
                lblNumObra2.ForeColor = Color.White
                lblNumObra2.Visible = True
            End If
            lblDesenho2.Text = strCodDesenho(1)


            Dim listaTamanhos As List(Of String) = CarregaTamanhosDesenho(strCodDesenho(1))

            LimpaTamanhos(flpTamanhos2)

            For Each tamanho As String In listaTamanhos
                Dim bar As New DevExpress.XtraEditors.ProgressBarControl
                bar.Properties.ShowTitle = True
                bar.Properties.PercentView = False
                bar.Properties.LookAndFeel.UseDefaultLookAndFeel = False
                bar.Properties.LookAndFeel.SetFlatStyle()

                bar.Properties.ProgressViewStyle = DevExpress.XtraEditors.Controls.ProgressViewStyle.Broken
                bar.Properties.StartColor = fundo_concluido
                bar.Properties.EndColor = fundo_concluido

                bar.Properties.ProgressPadding = New Padding(4)
                bar.BackColor = Color.White

                bar.Tag = tamanho

                bar.Height = flpTamanhos2.Height - 12
                bar.Width = 75
                bar.Font = New Font("Microsoft Sans Serif", 16)

                'Add event procedure for CustomDisplayText event.
                AddHandler bar.CustomDisplayText, AddressOf pbc_CustomDisplayText

                'Add control to control collection.
                flpTamanhos2.Controls.Add(bar)

            Next

            AtualizaCoresTamanhoProximos(flpTamanhos2, strCodDesenho(1))

            ' Each later slot chains on the previous slot's end, which may already have been
            ' moved, so one delay pushes every following job. For example, if slot 1 ends at 12:00
            ' and slot 2 was planned for 11:50, slot 2 moves 10 minutes.
            Dim tempo_ant As DateTime = dtmFim(0)
            atraso = DateDiff(DateInterval.Minute, dtmInicio(1), tempo_ant)
            If atraso > 1 Then
                dtmInicio(1) = dtmInicio(1).AddMinutes(atraso)
                dtmFim(1) = dtmFim(1).AddMinutes(atraso)
                lblHoraInicio2.BackColor = Color.Red
                lblDataInicio2.BackColor = Color.Red
            Else
                lblHoraInicio2.BackColor = Color.FromArgb(32, 32, 32)
                lblDataInicio2.BackColor = Color.FromArgb(32, 32, 32)
            End If

            lblDataInicio2.Text = FormatDateTime(dtmInicio(1), DateFormat.ShortDate)
            lblHoraInicio2.Text = FormatDateTime(dtmInicio(1), DateFormat.ShortTime)
            lblQtdPecas2.Text = FormatNumber(fltQtdPrevista(1), 0)
            pic2.ImageLocation = "z:\20" & Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Left(strCodDesenho(1), 3), 2) & "\" & strCodDesenho(1) & ".jpg"
            pic2.SizeMode = PictureBoxSizeMode.Zoom
            picWarning2.Visible = BitWarning(1)
            picCrianca2.Visible = BitCrianca(1)
        End If

        If strNumero(2) <> "" Then
            lblNumObra3.Text = strNumero(2)
            If IsHM(2) Then
                lblNumObra3.Visible = False
                lblNumObra3.ForeColor = Color.Blue
                lblNumObra3.Visible = True
            Else
                lblNumObra3.Visible = False
                lblNumObra3.ForeColor = Color.White
                lblNumObra3.Visible = True
            End If
            lblDesenho3.Text = strCodDesenho(2)


            Dim listaTamanhos As List(Of String) = CarregaTamanhosDesenho(strCodDesenho(2))

            LimpaTamanhos(flpTamanhos3)

            For Each tamanho As String In listaTamanhos
                Dim bar As New DevExpress.XtraEditors.ProgressBarControl
                bar.Properties.ShowTitle = True
                bar.Properties.PercentView = False
                bar.Properties.LookAndFeel.UseDefaultLookAndFeel = False
                bar.Properties.LookAndFeel.SetFlatStyle()

                bar.Properties.ProgressViewStyle = DevExpress.XtraEditors.Controls.ProgressViewStyle.Broken
                bar.Properties.StartColor = fundo_concluido
                bar.Properties.EndColor = fundo_concluido

                bar.Properties.ProgressPadding = New Padding(4)
                bar.BackColor = Color.White

                bar.Tag = tamanho

                bar.Height = flpTamanhos3.Height - 12
                bar.Width = 75
                bar.Font = New Font("Microsoft Sans Serif", 16)

                'Add event procedure for CustomDisplayText event.
                AddHandler bar.CustomDisplayText, AddressOf pbc_CustomDisplayText

                'Add control to control collection.
                flpTamanhos3.Controls.Add(bar)

            Next

            AtualizaCoresTamanhoProximos(flpTamanhos3, strCodDesenho(2))


            ' Slot 3 follows slot 2's end, as moved above, in the same way.
            Dim tempo_ant As DateTime = dtmFim(1)

            atraso = DateDiff(DateInterval.Minute, dtmInicio(2), tempo_ant)
            If atraso > 1 Then
                dtmInicio(2) = dtmInicio(2).AddMinutes(atraso)
                dtmFim(2) = dtmFim(2).AddMinutes(atraso)
                lblHoraInicio3.BackColor = Color.Red
                lblDataInicio3.BackColor = Color.Red
            Else
                lblHoraInicio3.BackColor = Color.FromArgb(32, 32, 32)
                lblDataInicio3.BackColor = Color.FromArgb(32, 32, 32)
            End If


            lblDataInicio3.Text = FormatDateTime(dtmInicio(2), DateFormat.ShortDate)
            lblHoraInicio3.Text = FormatDateTime(dtmInicio(2), DateFormat.ShortTime)
            lblQtdPecas3.Text = FormatNumber(fltQtdPrevista(2), 0)
            pic3.ImageLocation = "z:\20" & Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Left(strCodDesenho(2), 3), 2) & "\" & strCodDesenho(2) & ".jpg"
            pic3.SizeMode = PictureBoxSizeMode.Zoom
            picWarning3.Visible = BitWarning(2)
            picCrianca3.Visible = BitCrianca(2)
        End If


    End Sub


    ''' <summary>
    ''' The timer stays off while the query runs and the size bars are rebuilt, and the machine code
    ''' comes from lbl1Maquina.Tag.
    ''' </summary>
    Private Sub TimerProximos_Tick(sender As Object, e As EventArgs) Handles TimerProximos.Tick
        TimerProximos.Enabled = False
        CarregaProximosDesenhos(lbl1Maquina.Tag, lbl1Prox1NumObra, lbl1Prox1CodDesenho, lbl1Prox1DataInicio, lbl1Prox1HoraInicio, pic1Prox1Warning, lbl1Prox1QtdPecas, pic1Prox1, pic1Prox1Crianca, flp1Prox1Tamanhos, lbl1Prox2NumObra, lbl1Prox2CodDesenho, lbl1Prox2DataInicio, lbl1Prox2HoraInicio, pic1Prox2Warning, lbl1Prox2QtdPecas, pic1Prox2, pic1Prox2Crianca, flp1Prox2Tamanhos, lbl1Prox3NumObra, lbl1Prox3CodDesenho, lbl1Prox3DataInicio, lbl1Prox3HoraInicio, pic1Prox3Warning, lbl1Prox3QtdPecas, pic1Prox3, pic1Prox3Crianca, flp1Prox3Tamanhos)
        TimerProximos.Enabled = True
    End Sub

End Class
