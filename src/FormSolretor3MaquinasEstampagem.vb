' Lists the machines of type 1 that are not under maintenance as a grid of buttons and returns the
' one the user clicks. On load the flow panel is rebuilt from T07_Maquinas, with each button
' holding the machine code in Tag and the description as its caption. A click copies both into the
' public fields CodMaquina and DescMaquina and closes the form, so a caller shows the form and
' reads those fields afterwards.
Imports System.Data.SqlClient

Public Class FormSolretor3MaquinasEstampagem

    ''' <summary>
    ''' If the form is closed without a button click, CodMaquina and DescMaquina keep whatever they
    ''' held before it was shown.
    ''' </summary>
    Public CodMaquina As String
    Public DescMaquina As String

    Private Sub FormSolretor3MaquinasEstampagem_Load(sender As Object, e As EventArgs) Handles Me.Load
        CarregaMaquinas()
    End Sub

    Private Sub CarregaMaquinas()

        ' Clearing first keeps a repeated call from stacking a second set of buttons.
        FlowLayoutPanelMaq.Controls.Clear()

        Dim conn As New SqlConnection(Class_SolretorGlobais.conecçao)
        Try
            Dim Desc As String = String.Empty
            Dim Cod As String = String.Empty

            conn.Open()
            ' Rows come ordered by code, and that is also the order of the buttons in the flow
            ' panel.
            Dim strselect As String = "SELECT [StrCodMaquina],[StrDescricao] FROM [T07_Maquinas] WHERE [intTipoMaquina] = 1 AND [BitManutencao] = 0 ORDER BY [StrCodMaquina]"
            Dim selectCommand As New SqlCommand(strselect, conn)
            Dim myReader As SqlDataReader = selectCommand.ExecuteReader()
            Do
                While myReader.Read()
                    ' An exception on one row skips that row only, and reading goes on with the
                    ' next.
                    Try

                        Cod = myReader.Item("StrCodMaquina")
                        Desc = myReader.Item("StrDescricao")

                        Dim Bt As New System.Windows.Forms.Button

                        Bt.Tag = Cod
                        Bt.Width = 150
                        Bt.Text = Desc
                        Bt.BackColor = SystemColors.Control
                        Bt.Height = 60
                        Me.FlowLayoutPanelMaq.Controls.Add(Bt)
                        AddHandler Bt.Click, AddressOf RespondeBotoesMaquina

                    Catch ex As Exception

                    End Try
                End While
            Loop While myReader.NextResult()
            myReader.Close()

        Catch ex As Exception

        Finally
            ' Runs even if opening or querying failed, in which case the panel stays empty.
            conn.Close()
        End Try

    End Sub

    Private Sub RespondeBotoesMaquina(sender As Object, e As EventArgs)
        Dim btn As Button = sender
        CodMaquina = btn.Tag
        DescMaquina = btn.Text
        Me.Close()
    End Sub

End Class
