Partial Class FormSolretor3Planeamento
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.tlpMain = New System.Windows.Forms.TableLayoutPanel()
        Me.p1 = New System.Windows.Forms.Panel()
        Me.tlp1 = New System.Windows.Forms.TableLayoutPanel()
        Me.tlp1ProximoDesenho = New System.Windows.Forms.TableLayoutPanel()
        Me.tlp1Prox3 = New System.Windows.Forms.TableLayoutPanel()
        Me.flp1Prox3Tamanhos = New System.Windows.Forms.FlowLayoutPanel()
        Me.TableLayoutPanel19 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel22 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel23 = New System.Windows.Forms.TableLayoutPanel()
        Me.pic1Prox3Crianca = New System.Windows.Forms.PictureBox()
        Me.pic1Prox3Warning = New System.Windows.Forms.PictureBox()
        Me.lbl1Prox3QtdPecas = New System.Windows.Forms.Label()
        Me.lbl1Prox3DataInicio = New System.Windows.Forms.Label()
        Me.lbl1Prox3HoraInicio = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.pic1Prox3 = New System.Windows.Forms.PictureBox()
        Me.TableLayoutPanel20 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel21 = New System.Windows.Forms.TableLayoutPanel()
        Me.lbl1Prox3CodDesenho = New System.Windows.Forms.Label()
        Me.lbl1Prox3NumObra = New System.Windows.Forms.Label()
        Me.tlp1Prox2 = New System.Windows.Forms.TableLayoutPanel()
        Me.flp1Prox2Tamanhos = New System.Windows.Forms.FlowLayoutPanel()
        Me.TableLayoutPanel11 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel17 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel18 = New System.Windows.Forms.TableLayoutPanel()
        Me.pic1Prox2Crianca = New System.Windows.Forms.PictureBox()
        Me.pic1Prox2Warning = New System.Windows.Forms.PictureBox()
        Me.lbl1Prox2QtdPecas = New System.Windows.Forms.Label()
        Me.lbl1Prox2DataInicio = New System.Windows.Forms.Label()
        Me.lbl1Prox2HoraInicio = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.pic1Prox2 = New System.Windows.Forms.PictureBox()
        Me.TableLayoutPanel14 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel16 = New System.Windows.Forms.TableLayoutPanel()
        Me.lbl1Prox2CodDesenho = New System.Windows.Forms.Label()
        Me.lbl1Prox2NumObra = New System.Windows.Forms.Label()
        Me.tlp1Prox1 = New System.Windows.Forms.TableLayoutPanel()
        Me.flp1Prox1Tamanhos = New System.Windows.Forms.FlowLayoutPanel()
        Me.TableLayoutPanel12 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.pic1Prox1Crianca = New System.Windows.Forms.PictureBox()
        Me.pic1Prox1Warning = New System.Windows.Forms.PictureBox()
        Me.lbl1Prox1QtdPecas = New System.Windows.Forms.Label()
        Me.lbl1Prox1DataInicio = New System.Windows.Forms.Label()
        Me.lbl1Prox1HoraInicio = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.pic1Prox1 = New System.Windows.Forms.PictureBox()
        Me.TableLayoutPanel13 = New System.Windows.Forms.TableLayoutPanel()
        Me.lbl1Prox1CodDesenho = New System.Windows.Forms.Label()
        Me.lbl1Prox1NumObra = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tlp1Lin = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblInativo3 = New System.Windows.Forms.Label()
        Me.lblPausa3 = New System.Windows.Forms.Label()
        Me.lblTurno3 = New System.Windows.Forms.Label()
        Me.lblInativo2 = New System.Windows.Forms.Label()
        Me.lblPausa2 = New System.Windows.Forms.Label()
        Me.lblTurno2 = New System.Windows.Forms.Label()
        Me.lblInativo1 = New System.Windows.Forms.Label()
        Me.lblPausa1 = New System.Windows.Forms.Label()
        Me.lblTurno1 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel()
        Me.LblQtdRececionada = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel18 = New System.Windows.Forms.Panel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lbl1QtdTotal = New System.Windows.Forms.Label()
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lbl1QtdFalta = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lbl1QtdProduzida = New System.Windows.Forms.Label()
        Me.tlp1Tempos = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.lbl1TempoTotal1 = New System.Windows.Forms.Label()
        Me.lbl1TempoDataTotal = New System.Windows.Forms.Label()
        Me.lbl1TempoTotal = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.lbl1TempoDesvio1 = New System.Windows.Forms.Label()
        Me.lbl1TempoDesvio = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.lbl1TempoProducao1 = New System.Windows.Forms.Label()
        Me.lbl1TempoProducao = New System.Windows.Forms.Label()
        Me.tlp1DesvioSetup = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lbl1InicioDataSetup = New System.Windows.Forms.Label()
        Me.lbl1InicioSetup = New System.Windows.Forms.Label()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.lbl1DesvioSetup = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.lbl1TempoSetup = New System.Windows.Forms.Label()
        Me.lbl1TempoSetupPrevisto = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.tlp1LinGraf = New System.Windows.Forms.TableLayoutPanel()
        Me.tlp1LinGrafDetail = New System.Windows.Forms.TableLayoutPanel()
        Me.lbl1GrafDown = New System.Windows.Forms.Label()
        Me.lbl1GrafOld = New System.Windows.Forms.Label()
        Me.lbl1GrafPercentagem = New System.Windows.Forms.Label()
        Me.lbl1GrafUp = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tlp1LinDesenho = New System.Windows.Forms.TableLayoutPanel()
        Me.pnl1LinDesenhoTam = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel()
        Me.flp1QtdTamanhos = New System.Windows.Forms.FlowLayoutPanel()
        Me.flp1Tamanhos = New System.Windows.Forms.FlowLayoutPanel()
        Me.pic1 = New System.Windows.Forms.PictureBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.lbl1Peca = New System.Windows.Forms.Label()
        Me.pic1Info = New System.Windows.Forms.PictureBox()
        Me.pic1Crianca = New System.Windows.Forms.PictureBox()
        Me.tlp1Cab = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel15 = New System.Windows.Forms.TableLayoutPanel()
        Me.Lbl_versao = New System.Windows.Forms.Label()
        Me.picQtdWarning = New System.Windows.Forms.PictureBox()
        Me.pnl1Desenho = New System.Windows.Forms.Panel()
        Me.lbl1CodDesenho = New System.Windows.Forms.Label()
        Me.pnl1Info = New System.Windows.Forms.Panel()
        Me.tlp1Info = New System.Windows.Forms.TableLayoutPanel()
        Me.lbl1NumObra = New System.Windows.Forms.Label()
        Me.lbl1Estado = New System.Windows.Forms.Label()
        Me.lbl1Maquina = New System.Windows.Forms.Label()
        Me.TimerMaquinas = New System.Windows.Forms.Timer(Me.components)
        Me.TimerProximos = New System.Windows.Forms.Timer(Me.components)
        Me.TimerPausas = New System.Windows.Forms.Timer(Me.components)
        Me.TimerUpdate = New System.Windows.Forms.Timer(Me.components)
        Me.TimerQtdWarning = New System.Windows.Forms.Timer(Me.components)
        Me.TimerTickQtd = New System.Windows.Forms.Timer(Me.components)
        Me.tlpMain.SuspendLayout()
        Me.p1.SuspendLayout()
        Me.tlp1.SuspendLayout()
        Me.tlp1ProximoDesenho.SuspendLayout()
        Me.tlp1Prox3.SuspendLayout()
        Me.TableLayoutPanel19.SuspendLayout()
        Me.TableLayoutPanel22.SuspendLayout()
        Me.TableLayoutPanel23.SuspendLayout()
        CType(Me.pic1Prox3Crianca, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic1Prox3Warning, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic1Prox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel20.SuspendLayout()
        Me.TableLayoutPanel21.SuspendLayout()
        Me.tlp1Prox2.SuspendLayout()
        Me.TableLayoutPanel11.SuspendLayout()
        Me.TableLayoutPanel17.SuspendLayout()
        Me.TableLayoutPanel18.SuspendLayout()
        CType(Me.pic1Prox2Crianca, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic1Prox2Warning, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic1Prox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel14.SuspendLayout()
        Me.TableLayoutPanel16.SuspendLayout()
        Me.tlp1Prox1.SuspendLayout()
        Me.TableLayoutPanel12.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.pic1Prox1Crianca, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic1Prox1Warning, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic1Prox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel13.SuspendLayout()
        Me.tlp1Lin.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.TableLayoutPanel10.SuspendLayout()
        Me.Panel18.SuspendLayout()
        Me.Panel17.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.tlp1Tempos.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.tlp1DesvioSetup.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.tlp1LinGraf.SuspendLayout()
        Me.tlp1LinGrafDetail.SuspendLayout()
        Me.tlp1LinDesenho.SuspendLayout()
        Me.pnl1LinDesenhoTam.SuspendLayout()
        Me.TableLayoutPanel9.SuspendLayout()
        CType(Me.pic1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.pic1Info, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic1Crianca, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlp1Cab.SuspendLayout()
        Me.TableLayoutPanel15.SuspendLayout()
        CType(Me.picQtdWarning, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl1Desenho.SuspendLayout()
        Me.pnl1Info.SuspendLayout()
        Me.tlp1Info.SuspendLayout()
        Me.SuspendLayout()
        '
        'tlpMain
        '
        Me.tlpMain.BorderStyle = BorderStyle.FixedSingle
        Me.tlpMain.ColumnCount = 1
        Me.tlpMain.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100.0!))
        Me.tlpMain.Controls.Add(Me.p1, 0, 0)
        Me.tlpMain.Dock = DockStyle.Fill
        Me.tlpMain.Name = "tlpMain"
        Me.tlpMain.RowCount = 1
        Me.tlpMain.RowStyles.Add(New RowStyle(SizeType.Percent, 100.0!))
        '
        'p1
        '
        Me.p1.Controls.Add(Me.tlp1)
        Me.p1.Dock = DockStyle.Fill
        Me.p1.Margin = New Padding(0)
        Me.p1.Name = "p1"
        '
        'tlp1
        '
        Me.tlp1.ColumnCount = 1
        Me.tlp1.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100.0!))
        Me.tlp1.Controls.Add(Me.tlp1Cab, 0, 0)
        Me.tlp1.Controls.Add(Me.tlp1Lin, 0, 1)
        Me.tlp1.Controls.Add(Me.tlp1ProximoDesenho, 0, 2)
        Me.tlp1.Dock = DockStyle.Fill
        Me.tlp1.Margin = New Padding(0)
        Me.tlp1.Name = "tlp1"
        Me.tlp1.RowCount = 3
        Me.tlp1.RowStyles.Add(New RowStyle(SizeType.Absolute, 80.0!))
        Me.tlp1.RowStyles.Add(New RowStyle(SizeType.Percent, 100.0!))
        Me.tlp1.RowStyles.Add(New RowStyle(SizeType.Absolute, 290.0!))
        '
        'tlp1ProximoDesenho
        '
        Me.tlp1ProximoDesenho.CellBorderStyle = TableLayoutPanelCellBorderStyle.Single
        Me.tlp1ProximoDesenho.ColumnCount = 3
        Me.tlp1ProximoDesenho.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 33.33!))
        Me.tlp1ProximoDesenho.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 33.33!))
        Me.tlp1ProximoDesenho.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 33.33!))
        Me.tlp1ProximoDesenho.Controls.Add(Me.Label1, 0, 0)
        Me.tlp1ProximoDesenho.Controls.Add(Me.tlp1Prox1, 0, 1)
        Me.tlp1ProximoDesenho.Controls.Add(Me.tlp1Prox2, 1, 1)
        Me.tlp1ProximoDesenho.Controls.Add(Me.tlp1Prox3, 2, 1)
        Me.tlp1ProximoDesenho.SetColumnSpan(Me.Label1, 3)
        Me.tlp1ProximoDesenho.Dock = DockStyle.Fill
        Me.tlp1ProximoDesenho.Font = New Font("Microsoft Sans Serif", 20.0!, FontStyle.Bold)
        Me.tlp1ProximoDesenho.Margin = New Padding(0)
        Me.tlp1ProximoDesenho.Name = "tlp1ProximoDesenho"
        Me.tlp1ProximoDesenho.RowCount = 2
        Me.tlp1ProximoDesenho.RowStyles.Add(New RowStyle(SizeType.Absolute, 30.0!))
        Me.tlp1ProximoDesenho.RowStyles.Add(New RowStyle(SizeType.Percent, 100.0!))
        '
        'tlp1Prox3
        '
        Me.tlp1Prox3.ColumnCount = 2
        Me.tlp1Prox3.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 45.0!))
        Me.tlp1Prox3.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 55.0!))
        Me.tlp1Prox3.Controls.Add(Me.TableLayoutPanel21, 0, 0)
        Me.tlp1Prox3.Controls.Add(Me.TableLayoutPanel20, 1, 0)
        Me.tlp1Prox3.Controls.Add(Me.pic1Prox3, 0, 1)
        Me.tlp1Prox3.Controls.Add(Me.TableLayoutPanel19, 1, 1)
        Me.tlp1Prox3.Controls.Add(Me.flp1Prox3Tamanhos, 0, 2)
        Me.tlp1Prox3.SetColumnSpan(Me.flp1Prox3Tamanhos, 2)
        Me.tlp1Prox3.Dock = DockStyle.Fill
        Me.tlp1Prox3.Name = "tlp1Prox3"
        Me.tlp1Prox3.RowCount = 3
        Me.tlp1Prox3.RowStyles.Add(New RowStyle(SizeType.Absolute, 40.0!))
        Me.tlp1Prox3.RowStyles.Add(New RowStyle(SizeType.Percent, 100.0!))
        Me.tlp1Prox3.RowStyles.Add(New RowStyle(SizeType.Absolute, 52.0!))
        '
        'flp1Prox3Tamanhos
        '
        Me.flp1Prox3Tamanhos.Dock = DockStyle.Fill
        Me.flp1Prox3Tamanhos.Margin = New Padding(0)
        Me.flp1Prox3Tamanhos.Name = "flp1Prox3Tamanhos"
        Me.flp1Prox3Tamanhos.Size = New Size(420, 52)
        Me.flp1Prox3Tamanhos.WrapContents = False
        '
        'TableLayoutPanel19
        '
        Me.TableLayoutPanel19.ColumnCount = 2
        Me.TableLayoutPanel19.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 45.0!))
        Me.TableLayoutPanel19.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 55.0!))
        Me.TableLayoutPanel19.Controls.Add(Me.Label9, 0, 0)
        Me.TableLayoutPanel19.Controls.Add(Me.lbl1Prox3HoraInicio, 0, 1)
        Me.TableLayoutPanel19.Controls.Add(Me.lbl1Prox3DataInicio, 1, 1)
        Me.TableLayoutPanel19.Controls.Add(Me.TableLayoutPanel22, 0, 2)
        Me.TableLayoutPanel19.SetColumnSpan(Me.Label9, 2)
        Me.TableLayoutPanel19.SetColumnSpan(Me.TableLayoutPanel22, 2)
        Me.TableLayoutPanel19.Dock = DockStyle.Fill
        Me.TableLayoutPanel19.Margin = New Padding(0)
        Me.TableLayoutPanel19.Name = "TableLayoutPanel19"
        Me.TableLayoutPanel19.RowCount = 3
        Me.TableLayoutPanel19.RowStyles.Add(New RowStyle(SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel19.RowStyles.Add(New RowStyle(SizeType.Percent, 50.0!))
        Me.TableLayoutPanel19.RowStyles.Add(New RowStyle(SizeType.Percent, 50.0!))
        '
        'TableLayoutPanel22
        '
        Me.TableLayoutPanel22.ColumnCount = 2
        Me.TableLayoutPanel22.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100.0!))
        Me.TableLayoutPanel22.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 80.0!))
        Me.TableLayoutPanel22.Controls.Add(Me.lbl1Prox3QtdPecas, 0, 0)
        Me.TableLayoutPanel22.Controls.Add(Me.TableLayoutPanel23, 1, 0)
        Me.TableLayoutPanel22.Dock = DockStyle.Fill
        Me.TableLayoutPanel22.Margin = New Padding(0)
        Me.TableLayoutPanel22.Name = "TableLayoutPanel22"
        Me.TableLayoutPanel22.RowCount = 1
        Me.TableLayoutPanel22.RowStyles.Add(New RowStyle(SizeType.Percent, 100.0!))
        '
        'TableLayoutPanel23
        '
        Me.TableLayoutPanel23.ColumnCount = 2
        Me.TableLayoutPanel23.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 50.0!))
        Me.TableLayoutPanel23.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 50.0!))
        Me.TableLayoutPanel23.Controls.Add(Me.pic1Prox3Warning, 0, 0)
        Me.TableLayoutPanel23.Controls.Add(Me.pic1Prox3Crianca, 1, 0)
        Me.TableLayoutPanel23.Dock = DockStyle.Fill
        Me.TableLayoutPanel23.Margin = New Padding(0)
        Me.TableLayoutPanel23.Name = "TableLayoutPanel23"
        Me.TableLayoutPanel23.RowCount = 1
        Me.TableLayoutPanel23.RowStyles.Add(New RowStyle(SizeType.Percent, 100.0!))
        '
        'pic1Prox3Crianca
        '
        Me.pic1Prox3Crianca.Dock = DockStyle.Fill
        Me.pic1Prox3Crianca.Image = Global.ECRAPRODUCAO.My.Resources.Resources.bebe32x32
        Me.pic1Prox3Crianca.Name = "pic1Prox3Crianca"
        Me.pic1Prox3Crianca.SizeMode = PictureBoxSizeMode.Zoom
        '
        'pic1Prox3Warning
        '
        Me.pic1Prox3Warning.Dock = DockStyle.Fill
        Me.pic1Prox3Warning.Image = Global.ECRAPRODUCAO.My.Resources.Resources.AVISO3232
        Me.pic1Prox3Warning.Name = "pic1Prox3Warning"
        Me.pic1Prox3Warning.SizeMode = PictureBoxSizeMode.CenterImage
        '
        'lbl1Prox3QtdPecas
        '
        Me.lbl1Prox3QtdPecas.Dock = DockStyle.Fill
        Me.lbl1Prox3QtdPecas.Name = "lbl1Prox3QtdPecas"
        Me.lbl1Prox3QtdPecas.TextAlign = ContentAlignment.MiddleCenter
        '
        'lbl1Prox3DataInicio
        '
        Me.lbl1Prox3DataInicio.BackColor = Color.FromArgb(32, 32, 32)
        Me.lbl1Prox3DataInicio.Dock = DockStyle.Fill
        Me.lbl1Prox3DataInicio.Font = New Font("Microsoft Sans Serif", 14.0!, FontStyle.Bold)
        Me.lbl1Prox3DataInicio.Name = "lbl1Prox3DataInicio"
        Me.lbl1Prox3DataInicio.TextAlign = ContentAlignment.MiddleCenter
        '
        'lbl1Prox3HoraInicio
        '
        Me.lbl1Prox3HoraInicio.BackColor = Color.FromArgb(32, 32, 32)
        Me.lbl1Prox3HoraInicio.Dock = DockStyle.Fill
        Me.lbl1Prox3HoraInicio.Name = "lbl1Prox3HoraInicio"
        Me.lbl1Prox3HoraInicio.TextAlign = ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.Dock = DockStyle.Fill
        Me.Label9.Font = New Font("Microsoft Sans Serif", 11.0!, FontStyle.Bold)
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "INÍCIO PREVISTO"
        Me.Label9.TextAlign = ContentAlignment.MiddleCenter
        '
        'pic1Prox3
        '
        Me.pic1Prox3.Dock = DockStyle.Fill
        Me.pic1Prox3.Name = "pic1Prox3"
        Me.pic1Prox3.SizeMode = PictureBoxSizeMode.Zoom
        '
        'TableLayoutPanel20
        '
        Me.TableLayoutPanel20.ColumnCount = 1
        Me.TableLayoutPanel20.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100.0!))
        Me.TableLayoutPanel20.Controls.Add(Me.lbl1Prox3CodDesenho, 0, 0)
        Me.TableLayoutPanel20.Dock = DockStyle.Fill
        Me.TableLayoutPanel20.Margin = New Padding(0)
        Me.TableLayoutPanel20.Name = "TableLayoutPanel20"
        Me.TableLayoutPanel20.RowCount = 1
        Me.TableLayoutPanel20.RowStyles.Add(New RowStyle(SizeType.Percent, 100.0!))
        '
        'TableLayoutPanel21
        '
        Me.TableLayoutPanel21.ColumnCount = 1
        Me.TableLayoutPanel21.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100.0!))
        Me.TableLayoutPanel21.Controls.Add(Me.lbl1Prox3NumObra, 0, 0)
        Me.TableLayoutPanel21.Dock = DockStyle.Fill
        Me.TableLayoutPanel21.Margin = New Padding(0)
        Me.TableLayoutPanel21.Name = "TableLayoutPanel21"
        Me.TableLayoutPanel21.RowCount = 1
        Me.TableLayoutPanel21.RowStyles.Add(New RowStyle(SizeType.Percent, 100.0!))
        '
        'lbl1Prox3CodDesenho
        '
        Me.lbl1Prox3CodDesenho.Dock = DockStyle.Fill
        Me.lbl1Prox3CodDesenho.Name = "lbl1Prox3CodDesenho"
        Me.lbl1Prox3CodDesenho.TextAlign = ContentAlignment.MiddleCenter
        '
        'lbl1Prox3NumObra
        '
        Me.lbl1Prox3NumObra.Dock = DockStyle.Fill
        Me.lbl1Prox3NumObra.Name = "lbl1Prox3NumObra"
        Me.lbl1Prox3NumObra.TextAlign = ContentAlignment.MiddleLeft
        '
        'tlp1Prox2
        '
        Me.tlp1Prox2.ColumnCount = 2
        Me.tlp1Prox2.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 45.0!))
        Me.tlp1Prox2.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 55.0!))
        Me.tlp1Prox2.Controls.Add(Me.TableLayoutPanel16, 0, 0)
        Me.tlp1Prox2.Controls.Add(Me.TableLayoutPanel14, 1, 0)
        Me.tlp1Prox2.Controls.Add(Me.pic1Prox2, 0, 1)
        Me.tlp1Prox2.Controls.Add(Me.TableLayoutPanel11, 1, 1)
        Me.tlp1Prox2.Controls.Add(Me.flp1Prox2Tamanhos, 0, 2)
        Me.tlp1Prox2.SetColumnSpan(Me.flp1Prox2Tamanhos, 2)
        Me.tlp1Prox2.Dock = DockStyle.Fill
        Me.tlp1Prox2.Name = "tlp1Prox2"
        Me.tlp1Prox2.RowCount = 3
        Me.tlp1Prox2.RowStyles.Add(New RowStyle(SizeType.Absolute, 40.0!))
        Me.tlp1Prox2.RowStyles.Add(New RowStyle(SizeType.Percent, 100.0!))
        Me.tlp1Prox2.RowStyles.Add(New RowStyle(SizeType.Absolute, 52.0!))
        '
        'flp1Prox2Tamanhos
        '
        Me.flp1Prox2Tamanhos.Dock = DockStyle.Fill
        Me.flp1Prox2Tamanhos.Margin = New Padding(0)
        Me.flp1Prox2Tamanhos.Name = "flp1Prox2Tamanhos"
        Me.flp1Prox2Tamanhos.Size = New Size(420, 52)
        Me.flp1Prox2Tamanhos.WrapContents = False
        '
        'TableLayoutPanel11
        '
        Me.TableLayoutPanel11.ColumnCount = 2
        Me.TableLayoutPanel11.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 45.0!))
        Me.TableLayoutPanel11.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 55.0!))
        Me.TableLayoutPanel11.Controls.Add(Me.Label14, 0, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.lbl1Prox2HoraInicio, 0, 1)
        Me.TableLayoutPanel11.Controls.Add(Me.lbl1Prox2DataInicio, 1, 1)
        Me.TableLayoutPanel11.Controls.Add(Me.TableLayoutPanel17, 0, 2)
        Me.TableLayoutPanel11.SetColumnSpan(Me.Label14, 2)
        Me.TableLayoutPanel11.SetColumnSpan(Me.TableLayoutPanel17, 2)
        Me.TableLayoutPanel11.Dock = DockStyle.Fill
        Me.TableLayoutPanel11.Margin = New Padding(0)
        Me.TableLayoutPanel11.Name = "TableLayoutPanel11"
        Me.TableLayoutPanel11.RowCount = 3
        Me.TableLayoutPanel11.RowStyles.Add(New RowStyle(SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel11.RowStyles.Add(New RowStyle(SizeType.Percent, 50.0!))
        Me.TableLayoutPanel11.RowStyles.Add(New RowStyle(SizeType.Percent, 50.0!))
        '
        'TableLayoutPanel17
        '
        Me.TableLayoutPanel17.ColumnCount = 2
        Me.TableLayoutPanel17.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100.0!))
        Me.TableLayoutPanel17.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 80.0!))
        Me.TableLayoutPanel17.Controls.Add(Me.lbl1Prox2QtdPecas, 0, 0)
        Me.TableLayoutPanel17.Controls.Add(Me.TableLayoutPanel18, 1, 0)
        Me.TableLayoutPanel17.Dock = DockStyle.Fill
        Me.TableLayoutPanel17.Margin = New Padding(0)
        Me.TableLayoutPanel17.Name = "TableLayoutPanel17"
        Me.TableLayoutPanel17.RowCount = 1
        Me.TableLayoutPanel17.RowStyles.Add(New RowStyle(SizeType.Percent, 100.0!))
        '
        'TableLayoutPanel18
        '
        Me.TableLayoutPanel18.ColumnCount = 2
        Me.TableLayoutPanel18.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 50.0!))
        Me.TableLayoutPanel18.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 50.0!))
        Me.TableLayoutPanel18.Controls.Add(Me.pic1Prox2Warning, 0, 0)
        Me.TableLayoutPanel18.Controls.Add(Me.pic1Prox2Crianca, 1, 0)
        Me.TableLayoutPanel18.Dock = DockStyle.Fill
        Me.TableLayoutPanel18.Margin = New Padding(0)
        Me.TableLayoutPanel18.Name = "TableLayoutPanel18"
        Me.TableLayoutPanel18.RowCount = 1
        Me.TableLayoutPanel18.RowStyles.Add(New RowStyle(SizeType.Percent, 100.0!))
        '
        'pic1Prox2Crianca
        '
        Me.pic1Prox2Crianca.Dock = DockStyle.Fill
        Me.pic1Prox2Crianca.Image = Global.ECRAPRODUCAO.My.Resources.Resources.bebe32x32
        Me.pic1Prox2Crianca.Name = "pic1Prox2Crianca"
        Me.pic1Prox2Crianca.SizeMode = PictureBoxSizeMode.Zoom
        '
        'pic1Prox2Warning
        '
        Me.pic1Prox2Warning.Dock = DockStyle.Fill
        Me.pic1Prox2Warning.Image = Global.ECRAPRODUCAO.My.Resources.Resources.AVISO3232
        Me.pic1Prox2Warning.Name = "pic1Prox2Warning"
        Me.pic1Prox2Warning.SizeMode = PictureBoxSizeMode.CenterImage
        '
        'lbl1Prox2QtdPecas
        '
        Me.lbl1Prox2QtdPecas.Dock = DockStyle.Fill
        Me.lbl1Prox2QtdPecas.Name = "lbl1Prox2QtdPecas"
        Me.lbl1Prox2QtdPecas.TextAlign = ContentAlignment.MiddleCenter
        '
        'lbl1Prox2DataInicio
        '
        Me.lbl1Prox2DataInicio.BackColor = Color.FromArgb(32, 32, 32)
        Me.lbl1Prox2DataInicio.Dock = DockStyle.Fill
        Me.lbl1Prox2DataInicio.Font = New Font("Microsoft Sans Serif", 14.0!, FontStyle.Bold)
        Me.lbl1Prox2DataInicio.Name = "lbl1Prox2DataInicio"
        Me.lbl1Prox2DataInicio.TextAlign = ContentAlignment.MiddleCenter
        '
        'lbl1Prox2HoraInicio
        '
        Me.lbl1Prox2HoraInicio.BackColor = Color.FromArgb(32, 32, 32)
        Me.lbl1Prox2HoraInicio.Dock = DockStyle.Fill
        Me.lbl1Prox2HoraInicio.Name = "lbl1Prox2HoraInicio"
        Me.lbl1Prox2HoraInicio.TextAlign = ContentAlignment.MiddleCenter
        '
        'Label14
        '
        Me.Label14.Dock = DockStyle.Fill
        Me.Label14.Font = New Font("Microsoft Sans Serif", 11.0!, FontStyle.Bold)
        Me.Label14.Name = "Label14"
        Me.Label14.Text = "INÍCIO PREVISTO"
        Me.Label14.TextAlign = ContentAlignment.MiddleCenter
        '
        'pic1Prox2
        '
        Me.pic1Prox2.Dock = DockStyle.Fill
        Me.pic1Prox2.Name = "pic1Prox2"
        Me.pic1Prox2.SizeMode = PictureBoxSizeMode.Zoom
        '
        'TableLayoutPanel14
        '
        Me.TableLayoutPanel14.ColumnCount = 1
        Me.TableLayoutPanel14.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100.0!))
        Me.TableLayoutPanel14.Controls.Add(Me.lbl1Prox2CodDesenho, 0, 0)
        Me.TableLayoutPanel14.Dock = DockStyle.Fill
        Me.TableLayoutPanel14.Margin = New Padding(0)
        Me.TableLayoutPanel14.Name = "TableLayoutPanel14"
        Me.TableLayoutPanel14.RowCount = 1
        Me.TableLayoutPanel14.RowStyles.Add(New RowStyle(SizeType.Percent, 100.0!))
        '
        'TableLayoutPanel16
        '
        Me.TableLayoutPanel16.ColumnCount = 1
        Me.TableLayoutPanel16.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100.0!))
        Me.TableLayoutPanel16.Controls.Add(Me.lbl1Prox2NumObra, 0, 0)
        Me.TableLayoutPanel16.Dock = DockStyle.Fill
        Me.TableLayoutPanel16.Margin = New Padding(0)
        Me.TableLayoutPanel16.Name = "TableLayoutPanel16"
        Me.TableLayoutPanel16.RowCount = 1
        Me.TableLayoutPanel16.RowStyles.Add(New RowStyle(SizeType.Percent, 100.0!))
        '
        'lbl1Prox2CodDesenho
        '
        Me.lbl1Prox2CodDesenho.Dock = DockStyle.Fill
        Me.lbl1Prox2CodDesenho.Name = "lbl1Prox2CodDesenho"
        Me.lbl1Prox2CodDesenho.TextAlign = ContentAlignment.MiddleCenter
        '
        'lbl1Prox2NumObra
        '
        Me.lbl1Prox2NumObra.Dock = DockStyle.Fill
        Me.lbl1Prox2NumObra.Name = "lbl1Prox2NumObra"
        Me.lbl1Prox2NumObra.TextAlign = ContentAlignment.MiddleLeft
        '
        'tlp1Prox1
        '
        Me.tlp1Prox1.ColumnCount = 2
        Me.tlp1Prox1.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 45.0!))
        Me.tlp1Prox1.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 55.0!))
        Me.tlp1Prox1.Controls.Add(Me.TableLayoutPanel13, 0, 0)
        Me.tlp1Prox1.Controls.Add(Me.pic1Prox1, 0, 1)
        Me.tlp1Prox1.Controls.Add(Me.TableLayoutPanel12, 1, 1)
        Me.tlp1Prox1.Controls.Add(Me.flp1Prox1Tamanhos, 0, 2)
        Me.tlp1Prox1.SetColumnSpan(Me.TableLayoutPanel13, 2)
        Me.tlp1Prox1.SetColumnSpan(Me.flp1Prox1Tamanhos, 2)
        Me.tlp1Prox1.Dock = DockStyle.Fill
        Me.tlp1Prox1.Name = "tlp1Prox1"
        Me.tlp1Prox1.RowCount = 3
        Me.tlp1Prox1.RowStyles.Add(New RowStyle(SizeType.Absolute, 40.0!))
        Me.tlp1Prox1.RowStyles.Add(New RowStyle(SizeType.Percent, 100.0!))
        Me.tlp1Prox1.RowStyles.Add(New RowStyle(SizeType.Absolute, 52.0!))
        '
        'flp1Prox1Tamanhos
        '
        Me.flp1Prox1Tamanhos.Dock = DockStyle.Fill
        Me.flp1Prox1Tamanhos.Margin = New Padding(0)
        Me.flp1Prox1Tamanhos.Name = "flp1Prox1Tamanhos"
        Me.flp1Prox1Tamanhos.Size = New Size(420, 52)
        Me.flp1Prox1Tamanhos.WrapContents = False
        '
        'TableLayoutPanel12
        '
        Me.TableLayoutPanel12.ColumnCount = 2
        Me.TableLayoutPanel12.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 45.0!))
        Me.TableLayoutPanel12.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 55.0!))
        Me.TableLayoutPanel12.Controls.Add(Me.Label17, 0, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.lbl1Prox1HoraInicio, 0, 1)
        Me.TableLayoutPanel12.Controls.Add(Me.lbl1Prox1DataInicio, 1, 1)
        Me.TableLayoutPanel12.Controls.Add(Me.TableLayoutPanel2, 0, 2)
        Me.TableLayoutPanel12.SetColumnSpan(Me.Label17, 2)
        Me.TableLayoutPanel12.SetColumnSpan(Me.TableLayoutPanel2, 2)
        Me.TableLayoutPanel12.Dock = DockStyle.Fill
        Me.TableLayoutPanel12.Margin = New Padding(0)
        Me.TableLayoutPanel12.Name = "TableLayoutPanel12"
        Me.TableLayoutPanel12.RowCount = 3
        Me.TableLayoutPanel12.RowStyles.Add(New RowStyle(SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel12.RowStyles.Add(New RowStyle(SizeType.Percent, 50.0!))
        Me.TableLayoutPanel12.RowStyles.Add(New RowStyle(SizeType.Percent, 50.0!))
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 80.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.lbl1Prox1QtdPecas, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel3, 1, 0)
        Me.TableLayoutPanel2.Dock = DockStyle.Fill
        Me.TableLayoutPanel2.Margin = New Padding(0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New RowStyle(SizeType.Percent, 100.0!))
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.pic1Prox1Warning, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.pic1Prox1Crianca, 1, 0)
        Me.TableLayoutPanel3.Dock = DockStyle.Fill
        Me.TableLayoutPanel3.Margin = New Padding(0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New RowStyle(SizeType.Percent, 100.0!))
        '
        'pic1Prox1Crianca
        '
        Me.pic1Prox1Crianca.Dock = DockStyle.Fill
        Me.pic1Prox1Crianca.Image = Global.ECRAPRODUCAO.My.Resources.Resources.bebe32x32
        Me.pic1Prox1Crianca.Name = "pic1Prox1Crianca"
        Me.pic1Prox1Crianca.SizeMode = PictureBoxSizeMode.Zoom
        '
        'pic1Prox1Warning
        '
        Me.pic1Prox1Warning.Dock = DockStyle.Fill
        Me.pic1Prox1Warning.Image = Global.ECRAPRODUCAO.My.Resources.Resources.AVISO3232
        Me.pic1Prox1Warning.Name = "pic1Prox1Warning"
        Me.pic1Prox1Warning.SizeMode = PictureBoxSizeMode.CenterImage
        '
        'lbl1Prox1QtdPecas
        '
        Me.lbl1Prox1QtdPecas.Dock = DockStyle.Fill
        Me.lbl1Prox1QtdPecas.Name = "lbl1Prox1QtdPecas"
        Me.lbl1Prox1QtdPecas.TextAlign = ContentAlignment.MiddleCenter
        '
        'lbl1Prox1DataInicio
        '
        Me.lbl1Prox1DataInicio.BackColor = Color.FromArgb(32, 32, 32)
        Me.lbl1Prox1DataInicio.Dock = DockStyle.Fill
        Me.lbl1Prox1DataInicio.Font = New Font("Microsoft Sans Serif", 14.0!, FontStyle.Bold)
        Me.lbl1Prox1DataInicio.Name = "lbl1Prox1DataInicio"
        Me.lbl1Prox1DataInicio.TextAlign = ContentAlignment.MiddleCenter
        '
        'lbl1Prox1HoraInicio
        '
        Me.lbl1Prox1HoraInicio.BackColor = Color.FromArgb(32, 32, 32)
        Me.lbl1Prox1HoraInicio.Dock = DockStyle.Fill
        Me.lbl1Prox1HoraInicio.Name = "lbl1Prox1HoraInicio"
        Me.lbl1Prox1HoraInicio.TextAlign = ContentAlignment.MiddleCenter
        '
        'Label17
        '
        Me.Label17.Dock = DockStyle.Fill
        Me.Label17.Font = New Font("Microsoft Sans Serif", 11.0!, FontStyle.Bold)
        Me.Label17.Name = "Label17"
        Me.Label17.Text = "INÍCIO PREVISTO"
        Me.Label17.TextAlign = ContentAlignment.MiddleCenter
        '
        'pic1Prox1
        '
        Me.pic1Prox1.Dock = DockStyle.Fill
        Me.pic1Prox1.Name = "pic1Prox1"
        Me.pic1Prox1.SizeMode = PictureBoxSizeMode.Zoom
        '
        'TableLayoutPanel13
        '
        Me.TableLayoutPanel13.ColumnCount = 2
        Me.TableLayoutPanel13.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 45.0!))
        Me.TableLayoutPanel13.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 55.0!))
        Me.TableLayoutPanel13.Controls.Add(Me.lbl1Prox1NumObra, 0, 0)
        Me.TableLayoutPanel13.Controls.Add(Me.lbl1Prox1CodDesenho, 1, 0)
        Me.TableLayoutPanel13.Dock = DockStyle.Fill
        Me.TableLayoutPanel13.Margin = New Padding(0)
        Me.TableLayoutPanel13.Name = "TableLayoutPanel13"
        Me.TableLayoutPanel13.RowCount = 1
        Me.TableLayoutPanel13.RowStyles.Add(New RowStyle(SizeType.Percent, 100.0!))
        '
        'lbl1Prox1CodDesenho
        '
        Me.lbl1Prox1CodDesenho.Dock = DockStyle.Fill
        Me.lbl1Prox1CodDesenho.Name = "lbl1Prox1CodDesenho"
        Me.lbl1Prox1CodDesenho.TextAlign = ContentAlignment.MiddleCenter
        '
        'lbl1Prox1NumObra
        '
        Me.lbl1Prox1NumObra.Dock = DockStyle.Fill
        Me.lbl1Prox1NumObra.Name = "lbl1Prox1NumObra"
        Me.lbl1Prox1NumObra.TextAlign = ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Dock = DockStyle.Fill
        Me.Label1.Font = New Font("Microsoft Sans Serif", 12.0!, FontStyle.Bold)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "PRÓXIMOS"
        Me.Label1.TextAlign = ContentAlignment.MiddleLeft
        '
        'tlp1Lin
        '
        Me.tlp1Lin.CellBorderStyle = TableLayoutPanelCellBorderStyle.Single
        Me.tlp1Lin.ColumnCount = 3
        Me.tlp1Lin.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 53.0!))
        Me.tlp1Lin.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 150.0!))
        Me.tlp1Lin.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 47.0!))
        Me.tlp1Lin.Controls.Add(Me.tlp1LinDesenho, 0, 0)
        Me.tlp1Lin.Controls.Add(Me.tlp1LinGraf, 1, 0)
        Me.tlp1Lin.Controls.Add(Me.TableLayoutPanel7, 2, 0)
        Me.tlp1Lin.Dock = DockStyle.Fill
        Me.tlp1Lin.Margin = New Padding(0)
        Me.tlp1Lin.Name = "tlp1Lin"
        Me.tlp1Lin.RowCount = 1
        Me.tlp1Lin.RowStyles.Add(New RowStyle(SizeType.Percent, 100.0!))
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.CellBorderStyle = TableLayoutPanelCellBorderStyle.Single
        Me.TableLayoutPanel7.ColumnCount = 1
        Me.TableLayoutPanel7.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.Controls.Add(Me.tlp1DesvioSetup, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.tlp1Tempos, 0, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.TableLayoutPanel4, 0, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.TableLayoutPanel8, 0, 3)
        Me.TableLayoutPanel7.Dock = DockStyle.Fill
        Me.TableLayoutPanel7.Font = New Font("Microsoft Sans Serif", 28.0!, FontStyle.Bold)
        Me.TableLayoutPanel7.Margin = New Padding(0)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 4
        Me.TableLayoutPanel7.RowStyles.Add(New RowStyle(SizeType.Percent, 25.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New RowStyle(SizeType.Percent, 25.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New RowStyle(SizeType.Percent, 25.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New RowStyle(SizeType.Percent, 25.0!))
        '
        'TableLayoutPanel8
        '
        Me.TableLayoutPanel8.ColumnCount = 4
        Me.TableLayoutPanel8.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 31.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 23.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 23.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 23.0!))
        Me.TableLayoutPanel8.Controls.Add(Me.Label12, 0, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.Label13, 0, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.Label15, 0, 2)
        Me.TableLayoutPanel8.Controls.Add(Me.lblTurno1, 1, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.lblPausa1, 1, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.lblInativo1, 1, 2)
        Me.TableLayoutPanel8.Controls.Add(Me.lblTurno2, 2, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.lblPausa2, 2, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.lblInativo2, 2, 2)
        Me.TableLayoutPanel8.Controls.Add(Me.lblTurno3, 3, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.lblPausa3, 3, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.lblInativo3, 3, 2)
        Me.TableLayoutPanel8.Dock = DockStyle.Fill
        Me.TableLayoutPanel8.Font = New Font("Microsoft Sans Serif", 20.0!, FontStyle.Bold)
        Me.TableLayoutPanel8.Margin = New Padding(0)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.TableLayoutPanel8.RowCount = 3
        Me.TableLayoutPanel8.RowStyles.Add(New RowStyle(SizeType.Percent, 33.33!))
        Me.TableLayoutPanel8.RowStyles.Add(New RowStyle(SizeType.Percent, 33.33!))
        Me.TableLayoutPanel8.RowStyles.Add(New RowStyle(SizeType.Percent, 33.33!))
        '
        'lblInativo3
        '
        Me.lblInativo3.Dock = DockStyle.Fill
        Me.lblInativo3.Name = "lblInativo3"
        Me.lblInativo3.TextAlign = ContentAlignment.MiddleCenter
        '
        'lblPausa3
        '
        Me.lblPausa3.Dock = DockStyle.Fill
        Me.lblPausa3.Name = "lblPausa3"
        Me.lblPausa3.TextAlign = ContentAlignment.MiddleCenter
        '
        'lblTurno3
        '
        Me.lblTurno3.Dock = DockStyle.Fill
        Me.lblTurno3.Name = "lblTurno3"
        Me.lblTurno3.TextAlign = ContentAlignment.MiddleCenter
        '
        'lblInativo2
        '
        Me.lblInativo2.Dock = DockStyle.Fill
        Me.lblInativo2.Name = "lblInativo2"
        Me.lblInativo2.TextAlign = ContentAlignment.MiddleCenter
        '
        'lblPausa2
        '
        Me.lblPausa2.Dock = DockStyle.Fill
        Me.lblPausa2.Name = "lblPausa2"
        Me.lblPausa2.TextAlign = ContentAlignment.MiddleCenter
        '
        'lblTurno2
        '
        Me.lblTurno2.Dock = DockStyle.Fill
        Me.lblTurno2.Name = "lblTurno2"
        Me.lblTurno2.TextAlign = ContentAlignment.MiddleCenter
        '
        'lblInativo1
        '
        Me.lblInativo1.Dock = DockStyle.Fill
        Me.lblInativo1.Name = "lblInativo1"
        Me.lblInativo1.TextAlign = ContentAlignment.MiddleCenter
        '
        'lblPausa1
        '
        Me.lblPausa1.Dock = DockStyle.Fill
        Me.lblPausa1.Name = "lblPausa1"
        Me.lblPausa1.TextAlign = ContentAlignment.MiddleCenter
        '
        'lblTurno1
        '
        Me.lblTurno1.Dock = DockStyle.Fill
        Me.lblTurno1.Name = "lblTurno1"
        Me.lblTurno1.TextAlign = ContentAlignment.MiddleCenter
        '
        'Label15
        '
        Me.Label15.Dock = DockStyle.Fill
        Me.Label15.Font = New Font("Microsoft Sans Serif", 11.0!, FontStyle.Bold)
        Me.Label15.Name = "Label15"
        Me.Label15.Text = "INATIVO"
        Me.Label15.TextAlign = ContentAlignment.MiddleCenter
        '
        'Label13
        '
        Me.Label13.Dock = DockStyle.Fill
        Me.Label13.Font = New Font("Microsoft Sans Serif", 11.0!, FontStyle.Bold)
        Me.Label13.Name = "Label13"
        Me.Label13.Text = "PAUSAS"
        Me.Label13.TextAlign = ContentAlignment.MiddleCenter
        '
        'Label12
        '
        Me.Label12.Dock = DockStyle.Fill
        Me.Label12.Font = New Font("Microsoft Sans Serif", 11.0!, FontStyle.Bold)
        Me.Label12.Name = "Label12"
        Me.Label12.Text = "TURNO"
        Me.Label12.TextAlign = ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 4
        Me.TableLayoutPanel4.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 25.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 25.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 25.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 25.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Panel17, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Panel18, 2, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.TableLayoutPanel10, 3, 0)
        Me.TableLayoutPanel4.Dock = DockStyle.Fill
        Me.TableLayoutPanel4.Font = New Font("Microsoft Sans Serif", 24.0!, FontStyle.Bold)
        Me.TableLayoutPanel4.Margin = New Padding(0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.RowStyles.Add(New RowStyle(SizeType.Percent, 100.0!))
        '
        'TableLayoutPanel10
        '
        Me.TableLayoutPanel10.ColumnCount = 1
        Me.TableLayoutPanel10.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100.0!))
        Me.TableLayoutPanel10.Controls.Add(Me.Label2, 0, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.LblQtdRececionada, 0, 1)
        Me.TableLayoutPanel10.Dock = DockStyle.Fill
        Me.TableLayoutPanel10.Margin = New Padding(0)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        Me.TableLayoutPanel10.RowCount = 2
        Me.TableLayoutPanel10.RowStyles.Add(New RowStyle(SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel10.RowStyles.Add(New RowStyle(SizeType.Percent, 100.0!))
        '
        'LblQtdRececionada
        '
        Me.LblQtdRececionada.Dock = DockStyle.Fill
        Me.LblQtdRececionada.Name = "LblQtdRececionada"
        Me.LblQtdRececionada.TextAlign = ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Dock = DockStyle.Fill
        Me.Label2.Font = New Font("Microsoft Sans Serif", 11.0!, FontStyle.Bold)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "RECECIONADO"
        Me.Label2.TextAlign = ContentAlignment.MiddleCenter
        '
        'Panel18
        '
        Me.Panel18.Controls.Add(Me.lbl1QtdTotal)
        Me.Panel18.Controls.Add(Me.Label10)
        Me.Panel18.Dock = DockStyle.Fill
        Me.Panel18.Margin = New Padding(0)
        Me.Panel18.Name = "Panel18"
        '
        'Label10
        '
        Me.Label10.Dock = DockStyle.Top
        Me.Label10.Font = New Font("Microsoft Sans Serif", 11.0!, FontStyle.Bold)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New Size(100, 40)
        Me.Label10.Text = "TOTAL"
        Me.Label10.TextAlign = ContentAlignment.MiddleCenter
        '
        'lbl1QtdTotal
        '
        Me.lbl1QtdTotal.Dock = DockStyle.Fill
        Me.lbl1QtdTotal.Name = "lbl1QtdTotal"
        Me.lbl1QtdTotal.TextAlign = ContentAlignment.MiddleCenter
        '
        'Panel17
        '
        Me.Panel17.Controls.Add(Me.lbl1QtdFalta)
        Me.Panel17.Controls.Add(Me.Label8)
        Me.Panel17.Dock = DockStyle.Fill
        Me.Panel17.Margin = New Padding(0)
        Me.Panel17.Name = "Panel17"
        '
        'Label8
        '
        Me.Label8.Dock = DockStyle.Top
        Me.Label8.Font = New Font("Microsoft Sans Serif", 11.0!, FontStyle.Bold)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New Size(100, 40)
        Me.Label8.Text = "EM FALTA"
        Me.Label8.TextAlign = ContentAlignment.MiddleCenter
        '
        'lbl1QtdFalta
        '
        Me.lbl1QtdFalta.Dock = DockStyle.Fill
        Me.lbl1QtdFalta.Name = "lbl1QtdFalta"
        Me.lbl1QtdFalta.TextAlign = ContentAlignment.MiddleCenter
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lbl1QtdProduzida)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Dock = DockStyle.Fill
        Me.Panel1.Margin = New Padding(0)
        Me.Panel1.Name = "Panel1"
        '
        'Label6
        '
        Me.Label6.Dock = DockStyle.Top
        Me.Label6.Font = New Font("Microsoft Sans Serif", 11.0!, FontStyle.Bold)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New Size(100, 40)
        Me.Label6.Text = "PRODUZIDO"
        Me.Label6.TextAlign = ContentAlignment.MiddleCenter
        '
        'lbl1QtdProduzida
        '
        Me.lbl1QtdProduzida.Dock = DockStyle.Fill
        Me.lbl1QtdProduzida.Name = "lbl1QtdProduzida"
        Me.lbl1QtdProduzida.TextAlign = ContentAlignment.MiddleCenter
        '
        'tlp1Tempos
        '
        Me.tlp1Tempos.ColumnCount = 3
        Me.tlp1Tempos.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 33.33!))
        Me.tlp1Tempos.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 33.33!))
        Me.tlp1Tempos.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 33.33!))
        Me.tlp1Tempos.Controls.Add(Me.Panel4, 0, 0)
        Me.tlp1Tempos.Controls.Add(Me.Panel5, 1, 0)
        Me.tlp1Tempos.Controls.Add(Me.Panel6, 2, 0)
        Me.tlp1Tempos.Dock = DockStyle.Fill
        Me.tlp1Tempos.Margin = New Padding(0)
        Me.tlp1Tempos.Name = "tlp1Tempos"
        Me.tlp1Tempos.RowCount = 1
        Me.tlp1Tempos.RowStyles.Add(New RowStyle(SizeType.Percent, 100.0!))
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.lbl1TempoTotal)
        Me.Panel6.Controls.Add(Me.lbl1TempoDataTotal)
        Me.Panel6.Controls.Add(Me.lbl1TempoTotal1)
        Me.Panel6.Dock = DockStyle.Fill
        Me.Panel6.Margin = New Padding(0)
        Me.Panel6.Name = "Panel6"
        '
        'lbl1TempoTotal1
        '
        Me.lbl1TempoTotal1.Dock = DockStyle.Top
        Me.lbl1TempoTotal1.Font = New Font("Microsoft Sans Serif", 11.0!, FontStyle.Bold)
        Me.lbl1TempoTotal1.Name = "lbl1TempoTotal1"
        Me.lbl1TempoTotal1.Size = New Size(100, 40)
        Me.lbl1TempoTotal1.Text = "FIM PREVISTO"
        Me.lbl1TempoTotal1.TextAlign = ContentAlignment.MiddleCenter
        '
        'lbl1TempoDataTotal
        '
        Me.lbl1TempoDataTotal.Dock = DockStyle.Bottom
        Me.lbl1TempoDataTotal.Font = New Font("Microsoft Sans Serif", 14.0!, FontStyle.Bold)
        Me.lbl1TempoDataTotal.Name = "lbl1TempoDataTotal"
        Me.lbl1TempoDataTotal.Size = New Size(100, 30)
        Me.lbl1TempoDataTotal.TextAlign = ContentAlignment.MiddleCenter
        '
        'lbl1TempoTotal
        '
        Me.lbl1TempoTotal.Dock = DockStyle.Fill
        Me.lbl1TempoTotal.Name = "lbl1TempoTotal"
        Me.lbl1TempoTotal.TextAlign = ContentAlignment.MiddleCenter
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.lbl1TempoDesvio)
        Me.Panel5.Controls.Add(Me.lbl1TempoDesvio1)
        Me.Panel5.Dock = DockStyle.Fill
        Me.Panel5.Margin = New Padding(0)
        Me.Panel5.Name = "Panel5"
        '
        'lbl1TempoDesvio1
        '
        Me.lbl1TempoDesvio1.Dock = DockStyle.Top
        Me.lbl1TempoDesvio1.Font = New Font("Microsoft Sans Serif", 11.0!, FontStyle.Bold)
        Me.lbl1TempoDesvio1.Name = "lbl1TempoDesvio1"
        Me.lbl1TempoDesvio1.Size = New Size(100, 40)
        Me.lbl1TempoDesvio1.Text = "DESVIO"
        Me.lbl1TempoDesvio1.TextAlign = ContentAlignment.MiddleCenter
        '
        'lbl1TempoDesvio
        '
        Me.lbl1TempoDesvio.Dock = DockStyle.Fill
        Me.lbl1TempoDesvio.Name = "lbl1TempoDesvio"
        Me.lbl1TempoDesvio.TextAlign = ContentAlignment.MiddleCenter
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.lbl1TempoProducao)
        Me.Panel4.Controls.Add(Me.lbl1TempoProducao1)
        Me.Panel4.Dock = DockStyle.Fill
        Me.Panel4.Margin = New Padding(0)
        Me.Panel4.Name = "Panel4"
        '
        'lbl1TempoProducao1
        '
        Me.lbl1TempoProducao1.Dock = DockStyle.Top
        Me.lbl1TempoProducao1.Font = New Font("Microsoft Sans Serif", 11.0!, FontStyle.Bold)
        Me.lbl1TempoProducao1.Name = "lbl1TempoProducao1"
        Me.lbl1TempoProducao1.Size = New Size(100, 40)
        Me.lbl1TempoProducao1.Text = "TEMPO PRODUÇÃO"
        Me.lbl1TempoProducao1.TextAlign = ContentAlignment.MiddleCenter
        '
        'lbl1TempoProducao
        '
        Me.lbl1TempoProducao.Dock = DockStyle.Fill
        Me.lbl1TempoProducao.Name = "lbl1TempoProducao"
        Me.lbl1TempoProducao.TextAlign = ContentAlignment.MiddleCenter
        '
        'tlp1DesvioSetup
        '
        Me.tlp1DesvioSetup.ColumnCount = 3
        Me.tlp1DesvioSetup.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 50.0!))
        Me.tlp1DesvioSetup.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 25.0!))
        Me.tlp1DesvioSetup.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 25.0!))
        Me.tlp1DesvioSetup.Controls.Add(Me.TableLayoutPanel5, 0, 0)
        Me.tlp1DesvioSetup.Controls.Add(Me.TableLayoutPanel6, 1, 0)
        Me.tlp1DesvioSetup.Controls.Add(Me.Panel2, 2, 0)
        Me.tlp1DesvioSetup.Dock = DockStyle.Fill
        Me.tlp1DesvioSetup.Margin = New Padding(0)
        Me.tlp1DesvioSetup.Name = "tlp1DesvioSetup"
        Me.tlp1DesvioSetup.RowCount = 1
        Me.tlp1DesvioSetup.RowStyles.Add(New RowStyle(SizeType.Percent, 100.0!))
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.lbl1InicioSetup)
        Me.Panel2.Controls.Add(Me.lbl1InicioDataSetup)
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Dock = DockStyle.Fill
        Me.Panel2.Margin = New Padding(0)
        Me.Panel2.Name = "Panel2"
        '
        'Label11
        '
        Me.Label11.Dock = DockStyle.Top
        Me.Label11.Font = New Font("Microsoft Sans Serif", 11.0!, FontStyle.Bold)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New Size(100, 40)
        Me.Label11.Text = "INICIO SETUP (HH:MM)"
        Me.Label11.TextAlign = ContentAlignment.MiddleCenter
        '
        'lbl1InicioDataSetup
        '
        Me.lbl1InicioDataSetup.Dock = DockStyle.Bottom
        Me.lbl1InicioDataSetup.Font = New Font("Microsoft Sans Serif", 14.0!, FontStyle.Bold)
        Me.lbl1InicioDataSetup.Name = "lbl1InicioDataSetup"
        Me.lbl1InicioDataSetup.Size = New Size(100, 30)
        Me.lbl1InicioDataSetup.TextAlign = ContentAlignment.MiddleCenter
        '
        'lbl1InicioSetup
        '
        Me.lbl1InicioSetup.Dock = DockStyle.Fill
        Me.lbl1InicioSetup.Name = "lbl1InicioSetup"
        Me.lbl1InicioSetup.TextAlign = ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 1
        Me.TableLayoutPanel6.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.Label3, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.lbl1DesvioSetup, 0, 1)
        Me.TableLayoutPanel6.Dock = DockStyle.Fill
        Me.TableLayoutPanel6.Margin = New Padding(0)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 2
        Me.TableLayoutPanel6.RowStyles.Add(New RowStyle(SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New RowStyle(SizeType.Percent, 100.0!))
        '
        'lbl1DesvioSetup
        '
        Me.lbl1DesvioSetup.Dock = DockStyle.Fill
        Me.lbl1DesvioSetup.Name = "lbl1DesvioSetup"
        Me.lbl1DesvioSetup.TextAlign = ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.Dock = DockStyle.Fill
        Me.Label3.Font = New Font("Microsoft Sans Serif", 11.0!, FontStyle.Bold)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "DESVIO SETUP"
        Me.Label3.TextAlign = ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 2
        Me.TableLayoutPanel5.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 50.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 50.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.Label7, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Label5, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.lbl1TempoSetupPrevisto, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.lbl1TempoSetup, 1, 1)
        Me.TableLayoutPanel5.Dock = DockStyle.Fill
        Me.TableLayoutPanel5.Margin = New Padding(0)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 2
        Me.TableLayoutPanel5.RowStyles.Add(New RowStyle(SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New RowStyle(SizeType.Percent, 100.0!))
        '
        'lbl1TempoSetup
        '
        Me.lbl1TempoSetup.Dock = DockStyle.Fill
        Me.lbl1TempoSetup.Name = "lbl1TempoSetup"
        Me.lbl1TempoSetup.TextAlign = ContentAlignment.MiddleCenter
        '
        'lbl1TempoSetupPrevisto
        '
        Me.lbl1TempoSetupPrevisto.Dock = DockStyle.Fill
        Me.lbl1TempoSetupPrevisto.Name = "lbl1TempoSetupPrevisto"
        Me.lbl1TempoSetupPrevisto.TextAlign = ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.Dock = DockStyle.Fill
        Me.Label5.Font = New Font("Microsoft Sans Serif", 11.0!, FontStyle.Bold)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "SETUP REAL"
        Me.Label5.TextAlign = ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.Dock = DockStyle.Fill
        Me.Label7.Font = New Font("Microsoft Sans Serif", 11.0!, FontStyle.Bold)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "SETUP PREVISTO"
        Me.Label7.TextAlign = ContentAlignment.MiddleCenter
        '
        'tlp1LinGraf
        '
        Me.tlp1LinGraf.ColumnCount = 1
        Me.tlp1LinGraf.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100.0!))
        Me.tlp1LinGraf.Controls.Add(Me.Label4, 0, 0)
        Me.tlp1LinGraf.Controls.Add(Me.tlp1LinGrafDetail, 0, 1)
        Me.tlp1LinGraf.Dock = DockStyle.Fill
        Me.tlp1LinGraf.Margin = New Padding(0)
        Me.tlp1LinGraf.Name = "tlp1LinGraf"
        Me.tlp1LinGraf.RowCount = 2
        Me.tlp1LinGraf.RowStyles.Add(New RowStyle(SizeType.Absolute, 40.0!))
        Me.tlp1LinGraf.RowStyles.Add(New RowStyle(SizeType.Percent, 100.0!))
        '
        'tlp1LinGrafDetail
        '
        Me.tlp1LinGrafDetail.ColumnCount = 1
        Me.tlp1LinGrafDetail.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100.0!))
        Me.tlp1LinGrafDetail.Controls.Add(Me.lbl1GrafUp, 0, 0)
        Me.tlp1LinGrafDetail.Controls.Add(Me.lbl1GrafPercentagem, 0, 1)
        Me.tlp1LinGrafDetail.Controls.Add(Me.lbl1GrafOld, 0, 2)
        Me.tlp1LinGrafDetail.Controls.Add(Me.lbl1GrafDown, 0, 3)
        Me.tlp1LinGrafDetail.Dock = DockStyle.Fill
        Me.tlp1LinGrafDetail.Margin = New Padding(10, 0, 10, 10)
        Me.tlp1LinGrafDetail.Name = "tlp1LinGrafDetail"
        Me.tlp1LinGrafDetail.RowCount = 4
        Me.tlp1LinGrafDetail.RowStyles.Add(New RowStyle(SizeType.Percent, 100.0!))
        Me.tlp1LinGrafDetail.RowStyles.Add(New RowStyle(SizeType.Absolute, 120.0!))
        Me.tlp1LinGrafDetail.RowStyles.Add(New RowStyle(SizeType.Absolute, 50.0!))
        Me.tlp1LinGrafDetail.RowStyles.Add(New RowStyle(SizeType.Percent, 0.0!))
        '
        'lbl1GrafDown
        '
        Me.lbl1GrafDown.BackColor = Color.White
        Me.lbl1GrafDown.Dock = DockStyle.Fill
        Me.lbl1GrafDown.Font = New Font("Microsoft Sans Serif", 28.0!, FontStyle.Bold)
        Me.lbl1GrafDown.Margin = New Padding(0)
        Me.lbl1GrafDown.Name = "lbl1GrafDown"
        Me.lbl1GrafDown.TextAlign = ContentAlignment.MiddleCenter
        '
        'lbl1GrafOld
        '
        Me.lbl1GrafOld.BackColor = Color.White
        Me.lbl1GrafOld.Dock = DockStyle.Fill
        Me.lbl1GrafOld.Font = New Font("Microsoft Sans Serif", 20.0!, FontStyle.Bold)
        Me.lbl1GrafOld.Margin = New Padding(0)
        Me.lbl1GrafOld.Name = "lbl1GrafOld"
        Me.lbl1GrafOld.TextAlign = ContentAlignment.MiddleCenter
        '
        'lbl1GrafPercentagem
        '
        Me.lbl1GrafPercentagem.BackColor = Color.White
        Me.lbl1GrafPercentagem.Dock = DockStyle.Fill
        Me.lbl1GrafPercentagem.Font = New Font("Microsoft Sans Serif", 36.0!, FontStyle.Bold)
        Me.lbl1GrafPercentagem.Margin = New Padding(0)
        Me.lbl1GrafPercentagem.Name = "lbl1GrafPercentagem"
        Me.lbl1GrafPercentagem.TextAlign = ContentAlignment.MiddleCenter
        '
        'lbl1GrafUp
        '
        Me.lbl1GrafUp.BackColor = Color.White
        Me.lbl1GrafUp.Dock = DockStyle.Fill
        Me.lbl1GrafUp.Font = New Font("Microsoft Sans Serif", 14.0!, FontStyle.Bold)
        Me.lbl1GrafUp.ForeColor = Color.Black
        Me.lbl1GrafUp.Margin = New Padding(0)
        Me.lbl1GrafUp.Name = "lbl1GrafUp"
        Me.lbl1GrafUp.TextAlign = ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.Dock = DockStyle.Fill
        Me.Label4.Font = New Font("Microsoft Sans Serif", 12.0!, FontStyle.Bold)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "PÇS / HORA"
        Me.Label4.TextAlign = ContentAlignment.MiddleCenter
        '
        'tlp1LinDesenho
        '
        Me.tlp1LinDesenho.ColumnCount = 1
        Me.tlp1LinDesenho.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100.0!))
        Me.tlp1LinDesenho.Controls.Add(Me.TableLayoutPanel1, 0, 0)
        Me.tlp1LinDesenho.Controls.Add(Me.pic1, 0, 1)
        Me.tlp1LinDesenho.Controls.Add(Me.pnl1LinDesenhoTam, 0, 2)
        Me.tlp1LinDesenho.Dock = DockStyle.Fill
        Me.tlp1LinDesenho.Margin = New Padding(0)
        Me.tlp1LinDesenho.Name = "tlp1LinDesenho"
        Me.tlp1LinDesenho.RowCount = 3
        Me.tlp1LinDesenho.RowStyles.Add(New RowStyle(SizeType.Absolute, 70.0!))
        Me.tlp1LinDesenho.RowStyles.Add(New RowStyle(SizeType.Percent, 100.0!))
        Me.tlp1LinDesenho.RowStyles.Add(New RowStyle(SizeType.Absolute, 98.0!))
        '
        'pnl1LinDesenhoTam
        '
        Me.pnl1LinDesenhoTam.Controls.Add(Me.TableLayoutPanel9)
        Me.pnl1LinDesenhoTam.Dock = DockStyle.Fill
        Me.pnl1LinDesenhoTam.Margin = New Padding(0)
        Me.pnl1LinDesenhoTam.Name = "pnl1LinDesenhoTam"
        '
        'TableLayoutPanel9
        '
        Me.TableLayoutPanel9.ColumnCount = 1
        Me.TableLayoutPanel9.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100.0!))
        Me.TableLayoutPanel9.Controls.Add(Me.flp1Tamanhos, 0, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.flp1QtdTamanhos, 0, 1)
        Me.TableLayoutPanel9.Dock = DockStyle.Fill
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        Me.TableLayoutPanel9.RowCount = 2
        Me.TableLayoutPanel9.RowStyles.Add(New RowStyle(SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel9.RowStyles.Add(New RowStyle(SizeType.Absolute, 38.0!))
        '
        'flp1QtdTamanhos
        '
        Me.flp1QtdTamanhos.Dock = DockStyle.Fill
        Me.flp1QtdTamanhos.Margin = New Padding(0)
        Me.flp1QtdTamanhos.Name = "flp1QtdTamanhos"
        Me.flp1QtdTamanhos.Size = New Size(600, 38)
        Me.flp1QtdTamanhos.WrapContents = False
        '
        'flp1Tamanhos
        '
        Me.flp1Tamanhos.Dock = DockStyle.Fill
        Me.flp1Tamanhos.Margin = New Padding(0)
        Me.flp1Tamanhos.Name = "flp1Tamanhos"
        Me.flp1Tamanhos.Size = New Size(600, 60)
        Me.flp1Tamanhos.WrapContents = False
        '
        'pic1
        '
        Me.pic1.Dock = DockStyle.Fill
        Me.pic1.Name = "pic1"
        Me.pic1.SizeMode = PictureBoxSizeMode.Zoom
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 70.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 70.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.pic1Crianca, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.pic1Info, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel3, 2, 0)
        Me.TableLayoutPanel1.Dock = DockStyle.Fill
        Me.TableLayoutPanel1.Margin = New Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New RowStyle(SizeType.Percent, 100.0!))
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.lbl1Peca)
        Me.Panel3.Dock = DockStyle.Fill
        Me.Panel3.Name = "Panel3"
        '
        'lbl1Peca
        '
        Me.lbl1Peca.Dock = DockStyle.Fill
        Me.lbl1Peca.Font = New Font("Microsoft Sans Serif", 24.0!, FontStyle.Bold)
        Me.lbl1Peca.Name = "lbl1Peca"
        Me.lbl1Peca.TextAlign = ContentAlignment.MiddleLeft
        '
        'pic1Info
        '
        Me.pic1Info.Dock = DockStyle.Fill
        Me.pic1Info.Image = Global.ECRAPRODUCAO.My.Resources.Resources.aviso6464
        Me.pic1Info.Name = "pic1Info"
        Me.pic1Info.SizeMode = PictureBoxSizeMode.CenterImage
        '
        'pic1Crianca
        '
        Me.pic1Crianca.Dock = DockStyle.Fill
        Me.pic1Crianca.Image = Global.ECRAPRODUCAO.My.Resources.Resources.bebe64x64
        Me.pic1Crianca.Name = "pic1Crianca"
        Me.pic1Crianca.SizeMode = PictureBoxSizeMode.Zoom
        '
        'tlp1Cab
        '
        Me.tlp1Cab.ColumnCount = 3
        Me.tlp1Cab.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 50.0!))
        Me.tlp1Cab.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 35.0!))
        Me.tlp1Cab.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 15.0!))
        Me.tlp1Cab.Controls.Add(Me.pnl1Info, 0, 0)
        Me.tlp1Cab.Controls.Add(Me.pnl1Desenho, 1, 0)
        Me.tlp1Cab.Controls.Add(Me.TableLayoutPanel15, 2, 0)
        Me.tlp1Cab.Dock = DockStyle.Fill
        Me.tlp1Cab.Margin = New Padding(0)
        Me.tlp1Cab.Name = "tlp1Cab"
        Me.tlp1Cab.RowCount = 1
        Me.tlp1Cab.RowStyles.Add(New RowStyle(SizeType.Percent, 100.0!))
        '
        'TableLayoutPanel15
        '
        Me.TableLayoutPanel15.ColumnCount = 1
        Me.TableLayoutPanel15.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100.0!))
        Me.TableLayoutPanel15.Controls.Add(Me.picQtdWarning, 0, 0)
        Me.TableLayoutPanel15.Controls.Add(Me.Lbl_versao, 0, 1)
        Me.TableLayoutPanel15.Dock = DockStyle.Fill
        Me.TableLayoutPanel15.Margin = New Padding(0)
        Me.TableLayoutPanel15.Name = "TableLayoutPanel15"
        Me.TableLayoutPanel15.RowCount = 2
        Me.TableLayoutPanel15.RowStyles.Add(New RowStyle(SizeType.Percent, 100.0!))
        Me.TableLayoutPanel15.RowStyles.Add(New RowStyle(SizeType.Absolute, 20.0!))
        '
        'Lbl_versao
        '
        Me.Lbl_versao.Dock = DockStyle.Fill
        Me.Lbl_versao.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular)
        Me.Lbl_versao.Name = "Lbl_versao"
        Me.Lbl_versao.TextAlign = ContentAlignment.MiddleRight
        '
        'picQtdWarning
        '
        Me.picQtdWarning.Dock = DockStyle.Fill
        Me.picQtdWarning.Image = Global.ECRAPRODUCAO.My.Resources.Resources.messagebox_warning_32x32
        Me.picQtdWarning.Name = "picQtdWarning"
        Me.picQtdWarning.SizeMode = PictureBoxSizeMode.Zoom
        Me.picQtdWarning.Visible = False
        '
        'pnl1Desenho
        '
        Me.pnl1Desenho.Controls.Add(Me.lbl1CodDesenho)
        Me.pnl1Desenho.Dock = DockStyle.Fill
        Me.pnl1Desenho.Margin = New Padding(0)
        Me.pnl1Desenho.Name = "pnl1Desenho"
        '
        'lbl1CodDesenho
        '
        Me.lbl1CodDesenho.Dock = DockStyle.Fill
        Me.lbl1CodDesenho.Font = New Font("Microsoft Sans Serif", 36.0!, FontStyle.Bold)
        Me.lbl1CodDesenho.Name = "lbl1CodDesenho"
        Me.lbl1CodDesenho.TextAlign = ContentAlignment.MiddleCenter
        '
        'pnl1Info
        '
        Me.pnl1Info.Controls.Add(Me.tlp1Info)
        Me.pnl1Info.Dock = DockStyle.Fill
        Me.pnl1Info.Margin = New Padding(0)
        Me.pnl1Info.Name = "pnl1Info"
        '
        'tlp1Info
        '
        Me.tlp1Info.ColumnCount = 3
        Me.tlp1Info.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 90.0!))
        Me.tlp1Info.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 40.0!))
        Me.tlp1Info.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 60.0!))
        Me.tlp1Info.Controls.Add(Me.lbl1Maquina, 0, 0)
        Me.tlp1Info.Controls.Add(Me.lbl1Estado, 1, 0)
        Me.tlp1Info.Controls.Add(Me.lbl1NumObra, 2, 0)
        Me.tlp1Info.Dock = DockStyle.Fill
        Me.tlp1Info.Margin = New Padding(0)
        Me.tlp1Info.Name = "tlp1Info"
        Me.tlp1Info.RowCount = 1
        Me.tlp1Info.RowStyles.Add(New RowStyle(SizeType.Percent, 100.0!))
        '
        'lbl1NumObra
        '
        Me.lbl1NumObra.Dock = DockStyle.Fill
        Me.lbl1NumObra.Font = New Font("Microsoft Sans Serif", 32.0!, FontStyle.Bold)
        Me.lbl1NumObra.Name = "lbl1NumObra"
        Me.lbl1NumObra.TextAlign = ContentAlignment.MiddleCenter
        '
        'lbl1Estado
        '
        Me.lbl1Estado.Dock = DockStyle.Fill
        Me.lbl1Estado.Font = New Font("Microsoft Sans Serif", 32.0!, FontStyle.Bold)
        Me.lbl1Estado.Name = "lbl1Estado"
        Me.lbl1Estado.TextAlign = ContentAlignment.MiddleCenter
        '
        'lbl1Maquina
        '
        Me.lbl1Maquina.BackColor = Color.Red
        Me.lbl1Maquina.Cursor = Cursors.Hand
        Me.lbl1Maquina.Dock = DockStyle.Fill
        Me.lbl1Maquina.Font = New Font("Microsoft Sans Serif", 44.0!, FontStyle.Bold)
        Me.lbl1Maquina.Margin = New Padding(0)
        Me.lbl1Maquina.Name = "lbl1Maquina"
        Me.lbl1Maquina.TextAlign = ContentAlignment.MiddleCenter
        '
        'TimerMaquinas
        '
        Me.TimerMaquinas.Interval = 10000
        '
        'TimerProximos
        '
        Me.TimerProximos.Interval = 60000
        '
        'TimerPausas
        '
        Me.TimerPausas.Interval = 60000
        '
        'TimerUpdate
        '
        Me.TimerUpdate.Interval = 600000
        '
        'TimerQtdWarning
        '
        Me.TimerQtdWarning.Enabled = True
        Me.TimerQtdWarning.Interval = 5000
        '
        'TimerTickQtd
        '
        Me.TimerTickQtd.Interval = 500
        '
        'FormSolretor3Planeamento
        '
        Me.AutoScaleMode = AutoScaleMode.None
        Me.BackColor = Color.FromArgb(32, 32, 32)
        Me.ClientSize = New Size(1279, 1023)
        Me.Controls.Add(Me.tlpMain)
        Me.ForeColor = Color.White
        Me.FormBorderStyle = FormBorderStyle.None
        Me.Name = "FormSolretor3Planeamento"
        Me.StartPosition = FormStartPosition.Manual
        Me.Text = "Planeamento"
        Me.tlpMain.ResumeLayout(False)
        Me.p1.ResumeLayout(False)
        Me.tlp1.ResumeLayout(False)
        Me.tlp1ProximoDesenho.ResumeLayout(False)
        Me.tlp1Prox3.ResumeLayout(False)
        Me.TableLayoutPanel19.ResumeLayout(False)
        Me.TableLayoutPanel22.ResumeLayout(False)
        Me.TableLayoutPanel23.ResumeLayout(False)
        CType(Me.pic1Prox3Crianca, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic1Prox3Warning, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic1Prox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel20.ResumeLayout(False)
        Me.TableLayoutPanel21.ResumeLayout(False)
        Me.tlp1Prox2.ResumeLayout(False)
        Me.TableLayoutPanel11.ResumeLayout(False)
        Me.TableLayoutPanel17.ResumeLayout(False)
        Me.TableLayoutPanel18.ResumeLayout(False)
        CType(Me.pic1Prox2Crianca, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic1Prox2Warning, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic1Prox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel14.ResumeLayout(False)
        Me.TableLayoutPanel16.ResumeLayout(False)
        Me.tlp1Prox1.ResumeLayout(False)
        Me.TableLayoutPanel12.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        CType(Me.pic1Prox1Crianca, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic1Prox1Warning, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic1Prox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel13.ResumeLayout(False)
        Me.tlp1Lin.ResumeLayout(False)
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel10.ResumeLayout(False)
        Me.Panel18.ResumeLayout(False)
        Me.Panel17.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.tlp1Tempos.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.tlp1DesvioSetup.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.tlp1LinGraf.ResumeLayout(False)
        Me.tlp1LinGrafDetail.ResumeLayout(False)
        Me.tlp1LinDesenho.ResumeLayout(False)
        Me.pnl1LinDesenhoTam.ResumeLayout(False)
        Me.TableLayoutPanel9.ResumeLayout(False)
        CType(Me.pic1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        CType(Me.pic1Info, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic1Crianca, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlp1Cab.ResumeLayout(False)
        Me.TableLayoutPanel15.ResumeLayout(False)
        CType(Me.picQtdWarning, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl1Desenho.ResumeLayout(False)
        Me.pnl1Info.ResumeLayout(False)
        Me.tlp1Info.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents tlpMain As TableLayoutPanel
    Friend WithEvents p1 As Panel
    Friend WithEvents tlp1 As TableLayoutPanel
    Friend WithEvents tlp1Lin As TableLayoutPanel
    Friend WithEvents tlp1Cab As TableLayoutPanel
    Friend WithEvents pnl1Desenho As Panel
    Friend WithEvents lbl1CodDesenho As Label
    Friend WithEvents pnl1Info As Panel
    Friend WithEvents tlp1Info As TableLayoutPanel
    Friend WithEvents lbl1Maquina As Label
    Friend WithEvents tlp1Tempos As TableLayoutPanel
    Friend WithEvents TableLayoutPanel7 As TableLayoutPanel
    Friend WithEvents lbl1NumObra As Label
    Friend WithEvents lbl1Estado As Label
    Friend WithEvents tlp1LinGraf As TableLayoutPanel
    Friend WithEvents Panel6 As Panel
    Friend WithEvents lbl1TempoTotal As Label
    Friend WithEvents lbl1TempoTotal1 As Label
    Friend WithEvents Panel5 As Panel
    Friend WithEvents lbl1TempoDesvio As Label
    Friend WithEvents lbl1TempoDesvio1 As Label
    Friend WithEvents Panel4 As Panel
    Friend WithEvents lbl1TempoProducao As Label
    Friend WithEvents lbl1TempoProducao1 As Label
    Friend WithEvents tlp1LinGrafDetail As TableLayoutPanel
    Friend WithEvents lbl1GrafUp As Label
    Friend WithEvents lbl1GrafDown As Label
    Friend WithEvents pic1 As PictureBox
    Friend WithEvents tlp1ProximoDesenho As TableLayoutPanel
    Friend WithEvents tlp1Prox1 As TableLayoutPanel
    Friend WithEvents lbl1Prox1QtdPecas As Label
    Friend WithEvents TableLayoutPanel12 As TableLayoutPanel
    Friend WithEvents lbl1Prox1HoraInicio As Label
    Friend WithEvents lbl1Prox1DataInicio As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents TableLayoutPanel13 As TableLayoutPanel
    Friend WithEvents lbl1Prox1CodDesenho As Label
    Friend WithEvents lbl1Prox1NumObra As Label
    Friend WithEvents TimerMaquinas As Timer
    Friend WithEvents tlp1LinDesenho As TableLayoutPanel
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents pic1Crianca As PictureBox
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel3 As TableLayoutPanel
    Friend WithEvents pic1Prox1Warning As PictureBox
    Friend WithEvents pic1Info As PictureBox
    Friend WithEvents TableLayoutPanel6 As TableLayoutPanel
    Friend WithEvents Label3 As Label
    Friend WithEvents tlp1DesvioSetup As TableLayoutPanel
    Friend WithEvents lbl1DesvioSetup As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents lbl1TempoSetup As Label
    Friend WithEvents pic1Prox1Crianca As PictureBox
    Friend WithEvents pnl1LinDesenhoTam As Panel
    Friend WithEvents flp1Tamanhos As FlowLayoutPanel
    Friend WithEvents Label2 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents TableLayoutPanel4 As TableLayoutPanel
    Friend WithEvents Panel18 As Panel
    Friend WithEvents lbl1QtdTotal As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Panel17 As Panel
    Friend WithEvents lbl1QtdFalta As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents lbl1QtdProduzida As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents TableLayoutPanel5 As TableLayoutPanel
    Friend WithEvents lbl1TempoSetupPrevisto As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Panel2 As Panel
    Friend WithEvents lbl1InicioSetup As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents lbl1GrafPercentagem As Label
    Friend WithEvents pic1Prox1 As PictureBox
End Class
