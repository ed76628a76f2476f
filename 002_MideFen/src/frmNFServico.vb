Imports RalvaNia.srvTORROREXMonitor

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmNFServico
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnControleRecebimentosRetencoesServicos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuREINF As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnEnviarNotasR2010Reinf As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnEnviarNotasR4020Reinf As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnEnviarNotasR4080Reinf As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnConversaoCodigoServicoCodigoRendimento As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' This is a single reader field for the whole form. An OleDbDataReader keeps its connection
    ''' busy until it is closed, so another command on that connection cannot run while the reader
    ''' is still open.
    ''' </summary>
    Dim RS As OleDb.OleDbDataReader

    'Criada em 08/11/2019 para proibir operações que causam impacto no faturamento como excluir, atualizar, salvar caso a competência esteja fechada


    ''' <summary>
    ''' DateTime is a value type, so both fields hold DateTime.MinValue until they are assigned. Any
    ''' "date is not before DataMinima" check therefore accepts every date until a real value is
    ''' set.
    ''' </summary>
    Dim DataMinima As DateTime
    Dim CompetenciaInicial As DateTime

    Dim Municipio As String





End Class
