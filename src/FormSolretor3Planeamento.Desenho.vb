' Loads one desenho into controls the caller passes in. It reads the drawing's flags, piece type
' and hourly rate from a planning view, points a picture box at its image file, and rebuilds two
' panels: one progress bar per size and one quantity label per size. Sizes come from
' CarregaTamanhosDesenho and quantities from CarregaQuantidadePorEstampar_PorTamanho. Each bar
' shows its size through pbc_CustomDisplayText, which reads the bar's Tag. Both panels are emptied
' by LimpaTamanhos before they are refilled, and AtualizaTamanhoEmProducao(False) always runs
' last.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Partial Public Class FormSolretor3Planeamento
    Inherits System.Windows.Forms.Form

    Private Sub CarregaDesenho(ByVal desenho As String, ByRef picCrianca As PictureBox, ByRef picInfo As PictureBox, ByRef pic As PictureBox, ByRef lblPeca As Label, ByRef flpTamanhos As FlowLayoutPanel, ByRef flpQtdTamanhos As FlowLayoutPanel, ByRef pecasPrevistas As Integer)
        ' These defaults stay in effect only when the query itself fails, because any row that is
        ' read sets each flag from its column.
        Dim eCrianca As Boolean = True
        Dim eMalha As Boolean = True
        Dim eFamily As Boolean = False
        Dim Peca As String = String.Empty

        Dim con As New SqlConnection(conecçao)
        Dim cmd As New SqlCommand
        Dim dr As SqlDataReader

        Try
            con.Open()
            cmd.Connection = con
            cmd.CommandText = "SELECT BitCrianca, BitWarning, StrPeca, IntQtdPecasHora, strCodCaderno FROM View_PLN_ListaDesenhosPlaneamento WHERE StrCodDesenho = @desenho"
            cmd.Parameters.AddWithValue("@desenho", desenho)
            dr = cmd.ExecuteReader
            ' The result of Read is not checked, so with no matching row every column access
            ' throws and the inner Catch blocks apply: the flags become False, Peca stays empty
            ' and pecasPrevistas keeps the caller's value.
            dr.Read()
            ' Hidden first so the label only reappears when strCodCaderno is read, whichever case
            ' matches.
            lbl1NumObra.Visible = False
            'Desenho é para Crianca?
            Try
                ' Only a value equal to 1 gives True; 0, any other value, or a value that fails
                ' the comparison ends as False through Case Else or the Catch.
                Select Case dr("BitCrianca")
                    Case 1 : eCrianca = True
                    Case 0 : eCrianca = False : Case Else : eCrianca = False
                End Select
            Catch ex As Exception
                eCrianca = False
            End Try
            'É para ver info malha
            Try
                Select Case dr("BitWarning")
                    Case 1 : eMalha = True
                    Case 0 : eMalha = False : Case Else : eMalha = False
                End Select
            Catch ex As Exception
                eMalha = False
            End Try
            'deve ter indicação de Family?
            Try
                Select Case dr("strCodCaderno")
                    ' The one caderno code listed here shows the label in blue, and every other
                    ' code shows it in white.
                    Case "H&M" : eFamily = True : lbl1NumObra.ForeColor = Color.Blue : lbl1NumObra.Visible = True
                    Case Else : eFamily = False : lbl1NumObra.ForeColor = Color.White : lbl1NumObra.Visible = True
                End Select
            Catch ex As Exception
                eFamily = False
            End Try
            'Tipo de peça do desenho
            Try : Peca = dr("StrPeca") : Catch ex As Exception :
            End Try
            'qtd pecas previstas por hora
            Try : pecasPrevistas = dr("IntQtdPecasHora") : Catch ex As Exception :
            End Try

            dr.Close()
        Catch ex As Exception
        Finally
            ' Runs on success and on failure, so the connection is closed even when Open or the
            ' reader throws.
            con.Close() : dr = Nothing : cmd = Nothing : con = Nothing
        End Try

        Try
            'Imagem
            pic.ImageLocation = "z:\" & "20" & Microsoft.VisualBasic.Strings.Right(Microsoft.VisualBasic.Strings.Left(desenho, 3), 2) & "\" & desenho & ".jpg"
            pic.SizeMode = PictureBoxSizeMode.Zoom
            picCrianca.Visible = eCrianca
            picInfo.Visible = eMalha
            lblPeca.Text = Peca
            'Tamanhos no desenho:
            Dim tamanhosNoDesenho As List(Of String) = CarregaTamanhosDesenho(desenho)
            'lista de tamanhos com quantidades
            Dim tam_qtd_list As New List(Of tamanhos_desenho)
            For Each tt As String In tamanhosNoDesenho
                Dim tq As New tamanhos_desenho
                ' A size whose quantity lookup throws never reaches tam_qtd_list, so it gets
                ' neither a bar nor a label.
                Try
                    tq.Tamanho = tt
                    tq.Qtd = CarregaQuantidadePorEstampar_PorTamanho(desenho, tt)
                    tam_qtd_list.Add(tq)
                Catch ex As Exception
                Finally
                    tq = Nothing
                End Try
            Next
            'Faz os Tamanhos e Qtd por tamanho
            LimpaTamanhos(flpTamanhos)
            LimpaTamanhos(flpQtdTamanhos)
            For Each tt As tamanhos_desenho In tam_qtd_list
                Dim pbc As New ProgressBarControl
                pbc.Properties.ShowTitle = True
                pbc.Properties.PercentView = False
                pbc.LookAndFeel.UseDefaultLookAndFeel = False
                pbc.LookAndFeel.SetFlatStyle()
                pbc.Properties.ProgressViewStyle = ProgressViewStyle.Broken
                pbc.Properties.StartColor = fundo_concluido
                pbc.Properties.EndColor = fundo_concluido
                pbc.Properties.ProgressPadding = New Padding(4)
                pbc.BackColor = Color.White
                pbc.Tag = tt.Tamanho
                ' Sized from the panel, with the font 10 below the control height: a 52-high panel
                ' gives a 40-high bar and a 30-point font.
                pbc.Height = flpTamanhos.Height - 12
                pbc.Width = 140
                pbc.Font = New Font("Microsoft Sans Serif", pbc.Height - 10)
                ' Without this handler the bar would show its numeric progress instead of the size
                ' held in Tag.
                AddHandler pbc.CustomDisplayText, AddressOf pbc_CustomDisplayText
                Dim lblqtd As New Label
                lblqtd.BackColor = Color.Transparent : lblqtd.ForeColor = Color.White
                lblqtd.Height = flpQtdTamanhos.Height - 12
                lblqtd.Width = 140
                lblqtd.Text = tt.Qtd
                lblqtd.Font = New Font("Microsoft Sans Serif", lblqtd.Height - 10)
                lblqtd.TextAlign = ContentAlignment.MiddleCenter
                ' Bars and labels are added in the same loop and order, so the nth bar lines up
                ' with the nth quantity label.
                flpTamanhos.Controls.Add(pbc)
                flpQtdTamanhos.Controls.Add(lblqtd)
            Next
        Catch ex As Exception
        End Try

        AtualizaTamanhoEmProducao(False)
    End Sub

    ''' <summary>
    ''' The Tag was set to the size name when the bar was built.
    ''' </summary>
    Private Sub pbc_CustomDisplayText(ByVal sender As ProgressBarControl, ByVal e As CustomDisplayTextEventArgs)
        e.DisplayText = sender.Tag
    End Sub

    ''' <summary>
    ''' Empties a panel of size bars or quantity labels. Controls.Clear would only detach them, so
    ''' each one is disposed, and with it the font it was given.
    ''' </summary>
    Private Sub LimpaTamanhos(flp As FlowLayoutPanel)
        ' The list is copied first because disposing a control removes it from flp.Controls while
        ' the loop is running.
        For Each ctl As Control In flp.Controls.Cast(Of Control).ToList()
            ' Every control built by CarregaDesenho is given its own Font, and it is read here
            ' before Dispose so it can be released too.
            Dim fonte As Font = ctl.Font
            ctl.Dispose()
            fonte.Dispose()
        Next
    End Sub
End Class
