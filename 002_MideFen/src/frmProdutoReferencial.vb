' Declares the controls and form-level state of a Windows Forms window: check boxes, data grids,
' state (UF) combo boxes, a progress bar, and public fields that other code can set or read.
' Because the class is Partial, the logic that fills and uses these members lives in other parts
' of the same class.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmProdutoReferencial
    Inherits System.Windows.Forms.Form

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods attach to these controls' events through Handles clauses, and
    ''' assigning a different control instance moves those handlers to the new instance.
    ''' </summary>
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents chkIndustria1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSaidas1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkAtacado1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkVarejo1 As System.Windows.Forms.CheckBox
    Friend WithEvents ckbECF1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkInter1 As System.Windows.Forms.CheckBox
    Friend WithEvents ckbXML1 As System.Windows.Forms.CheckBox
    Friend WithEvents ckbSAT1 As System.Windows.Forms.CheckBox
    Friend WithEvents ckbNFCe1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents dtgIEstadual As System.Windows.Forms.DataGridView
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents cmbUF As System.Windows.Forms.ComboBox
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents dtgAliquotas As System.Windows.Forms.DataGridView
    Friend WithEvents Label103 As System.Windows.Forms.Label
    Friend WithEvents TabPage8 As System.Windows.Forms.TabPage
    Friend WithEvents DataGridView3 As System.Windows.Forms.DataGridView
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents DataGridView4 As System.Windows.Forms.DataGridView
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents cmbUFImp As System.Windows.Forms.ComboBox
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Label272 As System.Windows.Forms.Label
    Friend WithEvents Label271 As System.Windows.Forms.Label
    Friend WithEvents cmbFiltroUFDestino As System.Windows.Forms.ComboBox
    Friend WithEvents cmbFiltroUFOrigem As System.Windows.Forms.ComboBox
    Friend WithEvents ChkVigenciaConcluidaProtocolo As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' A class-level Dim is Private, and a Boolean starts as False until code assigns it.
    ''' </summary>
    Dim Carregando As Boolean
    ''' <summary>
    ''' These public strings start as Nothing, so anything reading them before they are assigned
    ''' gets Nothing, not an empty string.
    ''' </summary>
    Public UF As String
    Public Tabela As String
    Public SelecionadoCodigo As String
    Public SelecionadoDescricao As String
    Public SelecionadoCEST As String
    Public DescricaoDefault As String
    ''' <summary>
    ''' This field has no As clause, so it is typed Object and holds whatever value is assigned to
    ''' it.
    ''' </summary>
    Public ConnectionStringDB
    Public NotaFiscalSQL As String

End Class
