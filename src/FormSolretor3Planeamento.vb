Imports System.Data.SqlClient
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FormSolretor3Planeamento
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declares, as Friend WithEvents fields, the layout panels, labels, picture boxes, flow panels
    ''' and timers that make up this form. Because the fields are WithEvents, a handler bound with
    ''' Handles moves to whatever instance the field holds at the time. Friend lets other code in
    ''' the same assembly read or replace them. The Prox2 and Prox3 groups have matching members: an
    ''' outer panel, picture box, start date and time labels, drawing code, work number, piece
    ''' quantity and two extra picture boxes. Code that updates one group must name the other
    ''' group's fields separately.
    ''' </summary>
    Friend WithEvents TableLayoutPanel9 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel15 As TableLayoutPanel
    Friend WithEvents tlp1Prox2 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel11 As TableLayoutPanel
    Friend WithEvents pic1Prox2 As PictureBox
    Friend WithEvents lbl1Prox2HoraInicio As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents lbl1Prox2DataInicio As Label
    Friend WithEvents TableLayoutPanel14 As TableLayoutPanel
    Friend WithEvents lbl1Prox2CodDesenho As Label
    Friend WithEvents TableLayoutPanel16 As TableLayoutPanel
    Friend WithEvents lbl1Prox2NumObra As Label
    Friend WithEvents TableLayoutPanel17 As TableLayoutPanel
    Friend WithEvents lbl1Prox2QtdPecas As Label
    Friend WithEvents TableLayoutPanel18 As TableLayoutPanel
    Friend WithEvents pic1Prox2Warning As PictureBox
    Friend WithEvents pic1Prox2Crianca As PictureBox
    ''' <summary>
    ''' Same WithEvents rule as TimerMaquinas: handlers bound with Handles follow the field,
    ''' including when it is set to Nothing.
    ''' </summary>
    Friend WithEvents TimerUpdate As Timer
    ''' <summary>
    ''' This timer and the three declared further down are separate WithEvents fields, so each
    ''' drives its own Handles-bound handler.
    ''' </summary>
    Friend WithEvents TimerProximos As Timer
    Friend WithEvents TableLayoutPanel8 As TableLayoutPanel
    ''' <summary>
    ''' Pause, shift and inactive labels come in sets numbered 1 to 3. They are declared out of
    ''' numeric order, which does not affect layout.
    ''' </summary>
    Friend WithEvents lblPausa1 As Label
    Friend WithEvents lblPausa2 As Label
    Friend WithEvents lblPausa3 As Label
    Friend WithEvents lblTurno1 As Label
    Friend WithEvents lblTurno3 As Label
    Friend WithEvents lblTurno2 As Label
    Friend WithEvents lblInativo3 As Label
    Friend WithEvents lblInativo2 As Label
    Friend WithEvents lblInativo1 As Label
    Friend WithEvents TimerPausas As Timer
    ''' <summary>
    ''' Mirrors the Prox2 group member for member, with different panel numbers.
    ''' </summary>
    Friend WithEvents tlp1Prox3 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel19 As TableLayoutPanel
    Friend WithEvents pic1Prox3 As PictureBox
    Friend WithEvents lbl1Prox3HoraInicio As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents lbl1Prox3DataInicio As Label
    Friend WithEvents TableLayoutPanel20 As TableLayoutPanel
    Friend WithEvents lbl1Prox3CodDesenho As Label
    Friend WithEvents TableLayoutPanel21 As TableLayoutPanel
    Friend WithEvents lbl1Prox3NumObra As Label
    Friend WithEvents TableLayoutPanel22 As TableLayoutPanel
    Friend WithEvents lbl1Prox3QtdPecas As Label
    Friend WithEvents TableLayoutPanel23 As TableLayoutPanel
    Friend WithEvents pic1Prox3Warning As PictureBox
    Friend WithEvents pic1Prox3Crianca As PictureBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label12 As Label
    ''' <summary>
    ''' One flow panel per Prox slot, including slot 1, which has no other fields here.
    ''' </summary>
    Friend WithEvents flp1Prox1Tamanhos As FlowLayoutPanel
    Friend WithEvents flp1Prox3Tamanhos As FlowLayoutPanel
    Friend WithEvents flp1Prox2Tamanhos As FlowLayoutPanel
    Friend WithEvents picQtdWarning As PictureBox
    Friend WithEvents TimerQtdWarning As Timer
    Friend WithEvents TimerTickQtd As Timer
    Friend WithEvents lbl1InicioDataSetup As Label
    Friend WithEvents lbl1TempoDataTotal As Label
    Friend WithEvents TableLayoutPanel10 As TableLayoutPanel
    Friend WithEvents flp1QtdTamanhos As FlowLayoutPanel
    Friend WithEvents Label13 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Panel3 As Panel
    Friend WithEvents lbl1Peca As Label
    Friend WithEvents lbl1GrafOld As Label
    Friend WithEvents LblQtdRececionada As Label
    Friend WithEvents Lbl_versao As Label

End Class
