Imports DevExpress.XtraEditors

''' <summary>Job 3: the current drawing's picture, icons and one bar per size.</summary>
Public Class SizesTests
    Inherits ScreenTest

    <Fact>
    Public Sub EachSizeGetsABarColouredByItsStateAndItsQuantityBelow()
        ' Machine 11 producing D24001, so loading the screen loads this drawing.
        Sql("INSERT INTO View_PLN_ListaEstadoMaquina VALUES ('11', 501, 'D24001', 'OB-7001', @p0, @p1, NULL, 45, 100, NULL)", Agora.AddMinutes(-180), Agora.AddMinutes(-120))
        Sql("INSERT INTO View_PLN_QuantidadesProduzidas VALUES ('D24001', '11', 200, 300, 150)")
        Sql("INSERT INTO View_PLN_ListaDesenhosPlaneamento VALUES ('D24001', 1, 0, 'T-SHIRT', 100, 'OUTROS')")
        For Each tamanho In {"S", "M", "L", "XL"}
            Sql("INSERT INTO T99_0204_SubArtTam VALUES ('D24001', @p0, NULL)", tamanho)
            ' Each size's quantity is ten times the length of its name: S, M and L get 10 and XL
            ' 20.
            Sql("INSERT INTO View_PLN_QuantidadePorEstampar_PorTamanho VALUES ('D24001', @p0, @p1)", tamanho, tamanho.Length * 10)
        Next
        ' XXL has a 1 in its last value and gets no bar.
        Sql("INSERT INTO T99_0204_SubArtTam VALUES ('D24001', 'XXL', 1)")
        ' S done, M in production (the newest record's SSCC), L started, XL without stock. M's
        ' production comes in two rows that add up.
        Sql("INSERT INTO View_PLN_QuantidadeEmFalta_PorTamanho VALUES ('D24001', 'S', 0), ('D24001', 'M', 30), ('D24001', 'L', 40)")
        ' M has two rows of 40 and 30, so its position is 70 = 70 ÷ (70 + 30). L's position is 10
        ' ÷ (10 + 40) = 20.
        Sql("INSERT INTO View_PLN_QuantidadeProduzida_PorTamanho VALUES ('D24001', 501, 'S', 50), ('D24001', 501, 'M', 40), ('D24001', 501, 'M', 30), ('D24001', 501, 'L', 10)")
        ' Record 2 is the newer one, so its SSCC, and through it size M, counts as in production.
        Sql("INSERT INTO M03_MovimentosProducao VALUES (1, 501, 'SSCC-L', 0), (2, 501, 'SSCC-M', 0)")
        Sql("INSERT INTO M01_SSCC_Cab VALUES ('SSCC-L', 'L'), ('SSCC-M', 'M')")

        Abre("11")

        Dim barras = Form.flp1Tamanhos.Controls.Cast(Of ProgressBarControl).ToDictionary(Function(b) CStr(b.Tag))
        Assert.Equal({"L", "M", "S", "XL"}, barras.Keys.OrderBy(Function(k) k))
        Assert.Equal("M", barras("M").Text)
        Assert.Equal(Color.Gold, barras("M").BackColor)
        Assert.Equal(70, barras("M").Position)
        Assert.Equal(Color.Gray, barras("S").BackColor)
        Assert.Equal(Color.Green, barras("L").BackColor)
        Assert.Equal(20, barras("L").Position)
        Assert.Equal(Color.Red, barras("XL").BackColor)
        Dim quantidades = Form.flp1QtdTamanhos.Controls.Cast(Of Label).Select(Function(l) l.Text)
        ' One label per bar, in the same order, each holding that size's quantity.
        Assert.Equal(Form.flp1Tamanhos.Controls.Cast(Of ProgressBarControl).Select(Function(b) CStr(CStr(b.Tag).Length * 10)), quantidades)
        Assert.Equal("T-SHIRT", Form.lbl1Peca.Text)
        ' The icons follow the planning row's 1 and 0.
        Assert.True(Form.pic1Crianca.Visible)
        Assert.False(Form.pic1Info.Visible)
        Assert.Equal("z:\2024\D24001.jpg", Form.pic1.ImageLocation)

        ' Reloading the drawing disposes the bars and labels it replaces.
        Dim antigos = Form.flp1Tamanhos.Controls.Cast(Of Control).Concat(Form.flp1QtdTamanhos.Controls.Cast(Of Control)).ToList()
        ' Loads the same drawing again into the same controls, so the counts stay 4 and 4.
        Chama(Form, "CarregaDesenho", "D24001", Form.pic1Crianca, Form.pic1Info, Form.pic1, Form.lbl1Peca, Form.flp1Tamanhos, Form.flp1QtdTamanhos, 0)
        Assert.All(antigos, Sub(c) Assert.True(c.IsDisposed))
        Assert.Equal({4, 4}, {Form.flp1Tamanhos.Controls.Count, Form.flp1QtdTamanhos.Controls.Count})
    End Sub

End Class
