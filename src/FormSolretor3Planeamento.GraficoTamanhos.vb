' Drives a production planning screen: a per-hour gauge of produced against planned pieces, and
' one coloured progress bar per size of the current design, all filled from SQL Server. ResizeGraf
' sets the gauge's row heights and colours from a percentage and then fills the previous-average
' label through carregaMediaDesenhoAnterior. AtualizaTamanhoEmProducao finds the size now being
' produced and paints its bar with fundo_emAndamento before calling AtualizaCoresTamanho, which
' relies on that colour to choose which bar shows its own percentage. Every query method opens and
' closes its own connection and swallows errors, falling back to 0, an empty string or an empty
' list.
Imports System.Data.SqlClient
Partial Public Class FormSolretor3Planeamento
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds the WS_EX_COMPOSITED extended window style (0x02000000), so Windows paints the form and
    ''' its child controls with double buffering; this reduces flicker when many bars and labels are
    ''' recoloured at once.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property
    ''' <summary>
    ''' Fills the primary screen's working area, less one pixel in each direction; the form's
    ''' location is left unchanged.
    ''' </summary>
    Private Sub ResizeForm()
        Dim w As Integer = Screen.PrimaryScreen.WorkingArea.Width
        Dim h As Integer = Screen.PrimaryScreen.WorkingArea.Height
        Me.Size = New Size(w - 1, h - 1)
    End Sub
    ''' <summary>
    ''' Row 0 is the empty space above the bar and row 3 is the coloured bar, while rows 1 and 2
    ''' always get 120 and 50. The percentage picks one of four layouts: 0, above 100, exactly 100,
    ''' or any other value, which goes to the last branch.
    ''' </summary>
    Private Sub ResizeGraf(ByRef tlp As TableLayoutPanel, ByRef lblUp As Label,
                           ByRef lblDown As Label, ByRef lblPercentagem As Label, ByRef lblOld As Label,
                           percentagem As Integer, qtdPecasHora As Integer, qtdPecasPrevista As Integer,
                           estadoSetup As Boolean, Optional turno As String = "")

        ' Read once per call; the text "PAUSA" turns the coloured labels orange in every non-zero
        ' case, overriding red and green.
        Dim ESTADO = lbl1Estado.Text

        ' Only the percentage and bottom texts are cleared here; lblUp keeps its text in black,
        ' while the other two are white on white.
        If percentagem = 0 Then 'Fica tudo branco
            tlp.RowStyles(0).Height = 100
            tlp.RowStyles(1).Height = 120
            tlp.RowStyles(2).Height = 50
            tlp.RowStyles(3).Height = 0
            lblUp.BackColor = Color.White
            lblPercentagem.BackColor = Color.White
            lblDown.BackColor = Color.White
            lblUp.ForeColor = Color.Black
            lblPercentagem.ForeColor = Color.White
            lblDown.ForeColor = Color.White
            lblPercentagem.Text = ""
            lblDown.Text = ""
        ElseIf percentagem > 100 Then 'Fica vermelho
            Dim excesso = percentagem - 100
            ' Over target, the top row shrinks so the coloured part covers 100/percentagem of the
            ' scale. Example: 150 gives excesso 50, alturaTopo = CInt(5000/150) = 33 and
            ' alturaBarra = 67.
            Dim alturaTopo = CInt(100 * excesso / percentagem)
            Dim alturaBarra = 100 - alturaTopo
            tlp.RowStyles(0).Height = alturaTopo
            tlp.RowStyles(1).Height = 120
            tlp.RowStyles(2).Height = 50
            tlp.RowStyles(3).Height = alturaBarra
            lblUp.BackColor = Color.White
            If ESTADO = "PAUSA" Then
                lblPercentagem.BackColor = Color.Orange
                lblDown.BackColor = Color.Orange
            Else
                lblPercentagem.BackColor = Color.Red
                lblDown.BackColor = Color.Red
            End If
            lblUp.ForeColor = Color.Black
            lblPercentagem.ForeColor = Color.White
            lblDown.ForeColor = Color.White
            ' During setup all three texts are blanked, but the bar keeps its height and colour.
            If estadoSetup = True Then
                lblUp.Text = ""
                lblPercentagem.Text = ""
                lblDown.Text = ""
            Else
                ' The difference is stored as text through implicit conversion, e.g. 130 pieces
                ' against 100 planned shows "30", and the bottom label shows 130.
                lblPercentagem.Text = (qtdPecasHora - qtdPecasPrevista)
                lblDown.Text = qtdPecasHora
            End If

        ElseIf percentagem = 100 Then 'Fica verde
            tlp.RowStyles(0).Height = 0
            tlp.RowStyles(1).Height = 120
            tlp.RowStyles(2).Height = 50
            tlp.RowStyles(3).Height = 100
            lblUp.BackColor = Color.White

            If ESTADO = "PAUSA" Then
                lblPercentagem.BackColor = Color.Orange
                lblDown.BackColor = Color.Orange
            Else
                lblPercentagem.BackColor = Color.Green
                lblDown.BackColor = Color.Green
            End If

            lblUp.ForeColor = Color.Black
            lblPercentagem.ForeColor = Color.White
            lblDown.ForeColor = Color.White
            If estadoSetup = True Then
                lblUp.Text = ""
                lblPercentagem.Text = ""
                lblDown.Text = ""
            Else
                ' At exactly 100 percent the difference usually reads 0, e.g. 100 against 100.
                lblPercentagem.Text = (qtdPecasHora - qtdPecasPrevista)
                lblDown.Text = qtdPecasHora
            End If
        Else 'Fica verde e preto
            ' Bar height is the percentage itself and the top row takes the rest, e.g. 70 gives
            ' rows of 30 and 70.
            tlp.RowStyles(0).Height = 100 - percentagem
            tlp.RowStyles(1).Height = 120
            tlp.RowStyles(2).Height = 50
            tlp.RowStyles(3).Height = percentagem
            lblUp.BackColor = Color.White
            If ESTADO = "PAUSA" Then
                lblPercentagem.BackColor = Color.Orange
                lblDown.BackColor = Color.Orange
            Else
                lblPercentagem.BackColor = Color.Green
                lblDown.BackColor = Color.Green
            End If

            lblUp.ForeColor = Color.Black
            lblPercentagem.ForeColor = Color.White
            lblDown.ForeColor = Color.White
            If estadoSetup = True Then
                lblUp.Text = ""
                lblPercentagem.Text = ""
                lblDown.Text = ""
            Else
                ' Below target this difference is negative, e.g. 70 against 100 shows "-30".
                lblPercentagem.Text = (qtdPecasHora - qtdPecasPrevista)
                lblDown.Text = qtdPecasHora
            End If
        End If

        ' The old-average label copies the bottom label's colours, so it disappears together with
        ' the bar in the zero case. Its value comes from a database query made on every call.
        lblOld.BackColor = lblDown.BackColor
        lblOld.ForeColor = lblDown.ForeColor
        lblOld.Text = carregaMediaDesenhoAnterior()

    End Sub
    ''' <summary>
    ''' Returns mediaHora from the row with the highest idMovimento for the machine number held in
    ''' lbl1Maquina.Tag.
    ''' </summary>
    Private Function carregaMediaDesenhoAnterior() As Integer
        Dim SQLcon As New SqlConnection(Class_SolretorGlobais.conecçao)
        Dim SQLcom As New SqlCommand
        Dim dtr As SqlDataReader


        Dim auxMedia = 0

        Try
            SQLcon.Open()
            SQLcom.Connection = SQLcon
            SQLcom.CommandText = "SELECT TOP 1 mediaHora FROM View_MovimentoProducao_Media WHERE maquina = @maquina " &
                                "ORDER BY idMovimento DESC"
            SQLcom.Parameters.AddWithValue("@maquina", Convert.ToString(lbl1Maquina.Tag))
            dtr = SQLcom.ExecuteReader
            ' The result of Read is ignored: with no row, or a NULL mediaHora, reading or
            ' converting the item throws, and the inner catch keeps 0.
            dtr.Read()
            Try
                auxMedia = dtr.Item("mediaHora")
            Catch ex As Exception

            End Try
            dtr.Close()
        Catch ex As Exception
            ' A failed connection or query also yields 0, so callers cannot tell "no data" from an
            ' error.
            auxMedia = 0
        Finally
            SQLcon.Close()
            dtr = Nothing
            SQLcom = Nothing
            SQLcon = Nothing
        End Try
        carregaMediaDesenhoAnterior = auxMedia

    End Function
    ''' <summary>
    ''' Opens the machine picker modally and reads the chosen code and description from the form
    ''' after it closes.
    ''' </summary>
    Private Sub SelecionaMaquina(ByRef lbl As Label, posMaq As Integer)

        Dim maq As New FormSolretor3MaquinasEstampagem
        maq.ShowDialog()
        ' Only the picked code and name are read below, and they outlive the dialog.
        maq.Dispose()
        Try
            Dim maquina As New Class_SolretorMaquina
            maquina.codMaquina = maq.CodMaquina
            maquina.nomeMaquina = maq.DescMaquina
            ' The machine number is the last two characters of the code and the label shows only
            ' the last one, e.g. a code ending "12" gives Tag "12" and text "2".
            maquina.numeroMaquina = Microsoft.VisualBasic.Right(maq.CodMaquina, 2)

            lbl.Tag = maquina.numeroMaquina
            lbl.Text = Microsoft.VisualBasic.Right(maquina.numeroMaquina, 1)

            '--actualiza maquinas na BD
            Dim regMaq As New Obj_SolretorRegistry
            ' posMaq selects the stored setting slot from 1 to 4; any other value still updates
            ' the label but stores nothing. Only slot 1 also calls AtualizaMaquina1.
            Select Case posMaq
                Case 1
                    regMaq.Actualiza("PlnMaq1", maquina.codMaquina)
                    AtualizaMaquina1()
                Case 2
                    regMaq.Actualiza("PlnMaq2", maquina.codMaquina)
                Case 3
                    regMaq.Actualiza("PlnMaq3", maquina.codMaquina)
                Case 4
                    regMaq.Actualiza("PlnMaq4", maquina.codMaquina)
            End Select
            regMaq = Nothing

            maq = Nothing

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' The inner query takes the SSCC of the latest movement whose intIdMovimentoMaq equals
    ''' idMovimento, then reads that pallet's size. With no match, tamanhoAtual stays empty.
    ''' </summary>
    Private Sub AtualizaTamanhoEmProducao(atualizarCores As Boolean)

        Dim SQLcon As New SqlConnection(Class_SolretorGlobais.conecçao)
        Dim SQLcom As New SqlCommand
        Dim dtr As SqlDataReader

        Dim tamanhoAtual = String.Empty

        Try
            SQLcon.Open()
            SQLcom.Connection = SQLcon
            SQLcom.CommandText = "Select StrTamanho FROM M01_SSCC_Cab " &
                            " WHERE strIA_00_SSCC = (Select TOP 1 strSSCC FROM M03_MovimentosProducao WHERE intIdMovimentoMaq = @idMovimento ORDER BY intIdMovimento DESC)"
            SQLcom.Parameters.AddWithValue("@idMovimento", idMovimento)
            dtr = SQLcom.ExecuteReader
            dtr.Read()
            Try
                tamanhoAtual = dtr.Item("StrTamanho")
            Catch ex As Exception

            End Try
            dtr.Close()
        Catch ex As Exception
            'nada
        Finally
            SQLcon.Close()
            dtr = Nothing
            SQLcom = Nothing
            SQLcon = Nothing

        End Try

        'Atualiza cor dos tamanhos.........
        If flp1Tamanhos.Controls.Count > 0 Then
            ' Every control in the panel is cast to ProgressBarControl, so the panel must hold
            ' only those bars.
            For Each pb As DevExpress.XtraEditors.ProgressBarControl In flp1Tamanhos.Controls
                ' The match here is on the bar's Text, while AtualizaCoresTamanho matches on Tag,
                ' so both must carry the size code.
                If pb.Text = tamanhoAtual Then
                    pb.BackColor = fundo_emAndamento
                Else
                    pb.BackColor = fundo_default
                End If
            Next
        End If

        ' Must run after the colouring loop above, because AtualizaCoresTamanho treats a bar
        ' already painted fundo_emAndamento as the size in production.
        AtualizaCoresTamanho(flp1Tamanhos, lbl1CodDesenho.Text)

    End Sub
    ''' <summary>
    ''' A blank design exits at once and leaves every bar as it was.
    ''' </summary>
    Private Sub AtualizaCoresTamanho(ByRef fltTamanho As FlowLayoutPanel, desenho As String)

        If String.IsNullOrWhiteSpace(desenho) = True Then Exit Sub

        Dim SQLcon As New SqlConnection(Class_SolretorGlobais.conecçao)
        Dim SQLcom As New SqlCommand
        Dim dtr As SqlDataReader

        Dim listaQtd As New List(Of tamanho_qtd)

        Try
            SQLcon.Open()
            SQLcom.Connection = SQLcon
            ' The union returns one row per size with missing quantity and produced set to 0, plus
            ' one row per size produced in this movement with missing set to 0.
            SQLcom.CommandText = "With PLN_Quantidades As ( " &
                                    "Select StrTamanho As strTamanho, 0 As fltProduzida, qtdFalta As qtdFalta " &
                                    "FROM View_PLN_QuantidadeEmFalta_PorTamanho " &
                                    "WHERE StrCodDesenho = @desenho " &
                                    "UNION ALL " &
                                    "SELECT StrTamanho, fltProduzida, 0 " &
                                    "FROM View_PLN_QuantidadeProduzida_PorTamanho " &
                                    "WHERE strDesenho = @desenho AND idMovimento = @idMovimento" &
                                " ) SELECT * FROM PLN_Quantidades "
            SQLcom.Parameters.AddWithValue("@desenho", desenho)
            SQLcom.Parameters.AddWithValue("@idMovimento", idMovimento)
            dtr = SQLcom.ExecuteReader
            ' Each column is read in its own Try, so a NULL in one column leaves that field at its
            ' default without dropping the row.
            Dim record As tamanho_qtd
            While dtr.Read()
                record = New tamanho_qtd
                Try
                    record.tamanho = dtr.Item("strTamanho")
                Catch ex As Exception

                End Try
                Try
                    record.qtdProd = dtr.Item("fltProduzida")
                Catch ex As Exception

                End Try
                Try
                    record.qtdFalta = dtr.Item("qtdFalta")
                Catch ex As Exception

                End Try

                ' Rows for a size already in the list are folded into that entry, e.g. ("M", 0,
                ' 30) and ("M", 20, 0) become produced 20 and missing 30. adicionaNovo ends True
                ' when a row was merged and False when it must be appended.
                Dim adicionaNovo As Boolean = False
                For Each itm In listaQtd
                    If itm.tamanho = record.tamanho Then
                        itm.qtdProd += record.qtdProd
                        itm.qtdFalta += record.qtdFalta
                        adicionaNovo = True
                        Exit For
                    End If
                Next

                If adicionaNovo = False Then
                    listaQtd.Add(record)
                End If

            End While
            dtr.Close()
        Catch ex As Exception
            'nada
        Finally
            SQLcon.Close()
            dtr = Nothing
            SQLcom = Nothing
            SQLcon = Nothing
        End Try

        'Atualiza cores e percentagens....
        If fltTamanho.Controls.Count > 0 Then
            For Each pb As DevExpress.XtraEditors.ProgressBarControl In fltTamanho.Controls
                Dim achouTamanho As Boolean = False

                For Each itm In listaQtd
                    ' Tag is an Object, so this comparison is made against the size code at run
                    ' time.
                    If pb.Tag = itm.tamanho Then
                        achouTamanho = True
                        Dim qtdTotalTamanho As Integer = 0
                        Dim percentagem As Decimal = 0.0

                        Try
                            qtdTotalTamanho = (itm.qtdProd + itm.qtdFalta)
                        Catch ex As Exception

                        End Try

                        Try
                            ' Example: 20 produced and 30 missing gives 20 / 50 * 100 = 40. A zero
                            ' total raises an exception inside the Try, leaving percentagem at 0.
                            percentagem = CDec((itm.qtdProd / qtdTotalTamanho) * 100)
                        Catch ex As Exception

                        End Try

                        ' The bar marked in production always shows its percentage, whatever its
                        ' quantities, and keeps its in-progress background.
                        If pb.BackColor = fundo_emAndamento Then 'se estiver em andamento coloca a % de produçao
                            pb.Properties.Appearance.ForeColor = Color.Black
                            pb.Position = Convert.ToInt32(percentagem)
                        Else
                            ' For the other bars the result is: nothing at all means no stock;
                            ' produced with nothing missing means concluded with position 0; both
                            ' positive shows the percentage; anything else is the default grey.
                            If itm.qtdProd = 0 And itm.qtdFalta = 0 Then 'se nao tiver nem produzido nem em falta fica sem stock
                                pb.BackColor = fundo_semStock
                                pb.ForeColor = Color.White
                                pb.Position = 0
                            ElseIf itm.qtdProd > 0 And itm.qtdFalta = 0 Then 'se nao tiver em falta e já tiver produzido pela menos 1 peça, fica concluido a 100%
                                pb.BackColor = fundo_concluido
                                pb.ForeColor = letra_concluido
                                pb.Position = 0
                            ElseIf itm.qtdProd > 0 And itm.qtdFalta > 0 Then 'se já tiver começado a produzir mas ainda tiver peças em falta, aparece a percentagem de produção
                                pb.BackColor = fundo_prodIniciada
                                pb.ForeColor = Color.Black
                                pb.Position = Convert.ToInt32(percentagem)
                            Else 'se não tiver começado a produzir, fica a cinzento com letra preta

                                pb.BackColor = fundo_default
                                pb.ForeColor = Color.Black
                                pb.Position = 0
                            End If
                        End If
                        Exit For
                    End If
                Next

                ' Sizes the query returned nothing for are shown as out of stock.
                If achouTamanho = False Then 'se nao tiver nem em falta nem produzido
                    pb.BackColor = fundo_semStock
                    pb.ForeColor = Color.White
                    pb.Position = 0
                End If

            Next

        End If

    End Sub
    ''' <summary>
    ''' Variant for a design not yet in production: only the quantities still to be stamped are
    ''' read, so qtdProd keeps its default. A size with quantity becomes default grey, and a zero or
    ''' missing size becomes out of stock. Unlike AtualizaCoresTamanho, a blank design is still
    ''' queried, with Nothing sent as an empty string.
    ''' </summary>
    Private Sub AtualizaCoresTamanhoProximos(ByRef fltTamanho As FlowLayoutPanel, desenho As String)

        Dim SQLcon As New SqlConnection(Class_SolretorGlobais.conecçao)
        Dim SQLcom As New SqlCommand
        Dim dtr As SqlDataReader

        Dim listaQtd As New List(Of tamanho_qtd)

        Try
            SQLcon.Open()
            SQLcom.Connection = SQLcon
            SQLcom.CommandText = "SELECT tamanho, qtd FROM View_PLN_PecasPorEstampar " &
                                " WHERE desenho = @desenho"
            SQLcom.Parameters.AddWithValue("@desenho", If(desenho, String.Empty))
            dtr = SQLcom.ExecuteReader
            Dim record As tamanho_qtd
            While dtr.Read()
                record = New tamanho_qtd
                Try
                    record.tamanho = dtr.Item("tamanho")
                Catch ex As Exception

                End Try
                Try
                    record.qtdFalta = dtr.Item("qtd")
                Catch ex As Exception

                End Try

                Dim adicionaNovo As Boolean = False
                ' Quantities for repeated sizes are added into the first entry for that size.
                For Each itm In listaQtd
                    If itm.tamanho = record.tamanho Then
                        itm.qtdFalta += record.qtdFalta
                        adicionaNovo = True
                        Exit For
                    End If
                Next

                If adicionaNovo = False Then
                    listaQtd.Add(record)
                End If

            End While
            dtr.Close()
        Catch ex As Exception
            'nada
        Finally
            SQLcon.Close()
            dtr = Nothing
            SQLcom = Nothing
            SQLcon = Nothing
        End Try

        'Atualiza cores e percentagens....
        If fltTamanho.Controls.Count > 0 Then
            For Each pb As DevExpress.XtraEditors.ProgressBarControl In fltTamanho.Controls
                Dim achouTamanho As Boolean = False

                For Each itm In listaQtd
                    If pb.Tag = itm.tamanho Then
                        achouTamanho = True
                        Dim percentagem As Decimal = 0.0

                        If itm.qtdProd = 0 And itm.qtdFalta = 0 Then 'se nao tiver nem produzido nem em falta fica sem stock
                            pb.BackColor = fundo_semStock
                            pb.ForeColor = Color.White
                            pb.Position = 0
                        Else 'se não tiver começado a produzir, fica a cinzento com letra preta
                            pb.BackColor = fundo_default
                            pb.ForeColor = Color.Black
                            pb.Position = 0
                        End If
                        Exit For
                    End If
                Next

                If achouTamanho = False Then 'se nao tiver nem em falta nem produzido
                    pb.BackColor = fundo_semStock
                    pb.ForeColor = Color.White
                    pb.Position = 0
                End If

            Next

        End If

    End Sub
    ''' <summary>
    ''' Returns the distinct size codes of the design that are not marked deleted (BitEliminado
    ''' NULL). The result is never Nothing: on failure it holds whatever was read before the error,
    ''' possibly nothing.
    ''' </summary>
    Private Function CarregaTamanhosDesenho(desenho As String) As List(Of String)

        Dim SQLcon As New SqlConnection(Class_SolretorGlobais.conecçao)
        Dim SQLcom As New SqlCommand
        Dim dtr As SqlDataReader
        Dim listaTam As New List(Of String)

        Try
            SQLcon.Open()
            SQLcom.Connection = SQLcon
            SQLcom.CommandText = "SELECT Distinct StrCodTamanho FROM T99_0204_SubArtTam WHERE StrCodDesenho = @desenho AND BitEliminado IS NULL"
            SQLcom.Parameters.AddWithValue("@desenho", If(desenho, String.Empty))
            dtr = SQLcom.ExecuteReader
            ' The outer loop walks every result set, although this single SELECT returns one.
            Do
                While dtr.Read()
                    Dim aux As String = String.Empty
                    Try
                        ' A row whose code cannot be converted to String, such as a NULL, is
                        ' skipped and does not stop the read.
                        aux = dtr.Item("StrCodTamanho")
                        listaTam.Add(aux)
                    Catch ex As Exception

                    End Try
                End While
            Loop While dtr.NextResult()
            dtr.Close()
        Catch ex As Exception
            'nada
        Finally
            SQLcon.Close()
            dtr = Nothing
            SQLcom = Nothing
            SQLcon = Nothing
        End Try

        CarregaTamanhosDesenho = listaTam

    End Function

End Class
