' Declares the controls of a Windows Forms window as WithEvents fields, along with a few
' form-level fields that hold filter values, a text setting and a loaded DataSet for use by other
' members of the class. The DesignerGenerated attribute marks the class for management by the
' Visual Studio forms designer, so hand edits to these declarations can be overwritten when the
' designer regenerates them. Every field is Nothing until an object is assigned to it. Because the
' fields are declared WithEvents, any Handles clause tied to one only starts receiving events once
' a control has been assigned to that field.
Imports System.Net.Mail
Imports System.Data.OleDb
Imports DocumentFormat.OpenXml.Wordprocessing
Imports DocumentFormat.OpenXml
Imports RalvaNia

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmProduto
    Inherits System.Windows.Forms.Form

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Assigning a new grid to this WithEvents field detaches every Handles-bound handler from the
    ''' old grid and attaches it to the new one. Code that swaps or recreates the grid therefore
    ''' keeps its event wiring, but it loses any handlers added to the old instance with AddHandler.
    ''' </summary>
    Friend WithEvents dtgProdutos As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' A ToolStrip holds ToolStripItem objects in its Items collection rather than in Controls.
    ''' Items placed on it are therefore reached through that collection, not through Me.Controls.
    ''' </summary>
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    ''' <summary>
    ''' A ToolStripButton raises Click but has no Focus or TabIndex of its own as a control does.
    ''' Closing logic bound to it runs without the form's focused control first losing focus, so a
    ''' Validating event on that control may not fire.
    ''' </summary>
    Friend WithEvents btnSair As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' Like the other toolbar buttons, this one is a ToolStripItem. Its Enabled and Visible state
    ''' is set on the item itself, not on the strip.
    ''' </summary>
    Friend WithEvents btnRefresh As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' Although the prefix suggests a combo box, the declared type is TabControl. Code works with
    ''' it through TabPages, SelectedTab and SelectedIndex, and its Selecting and
    ''' SelectedIndexChanged events fire on page switches, not on list selection.
    ''' </summary>
    Friend WithEvents cmbUFOrigemProtocolo As System.Windows.Forms.TabControl
    ''' <summary>
    ''' A TabPage's child controls are created even while the page is not selected. Values in its
    ''' text boxes can therefore be read or written whichever tab is showing.
    ''' </summary>
    Friend WithEvents tabProduto As System.Windows.Forms.TabPage
    Friend WithEvents lblCapitulo As System.Windows.Forms.Label
    Friend WithEvents txtApelido As System.Windows.Forms.TextBox
    Friend WithEvents txtDescricao As System.Windows.Forms.TextBox
    Friend WithEvents txtCB As System.Windows.Forms.TextBox
    ''' <summary>
    ''' This is a separate TabPage of the tab container. Controls on it keep their values when the
    ''' user switches away.
    ''' </summary>
    Friend WithEvents tabFederal As System.Windows.Forms.TabPage
    ''' <summary>
    ''' A separate TabPage. Its controls are reachable through this field regardless of which page
    ''' is visible.
    ''' </summary>
    Friend WithEvents tabSefaz As System.Windows.Forms.TabPage
    ''' <summary>
    ''' A GroupBox is a container. Controls inside it have it as Parent and take their Location
    ''' relative to it, so moving or hiding the group moves or hides them too.
    ''' </summary>
    Friend WithEvents grpNCM As System.Windows.Forms.GroupBox
    Friend WithEvents lblItem As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' TextBox.Text is always a String, and an empty box gives an empty string, not Nothing. Any
    ''' code treating this entry as a code or a quantity has to convert and check it itself.
    ''' </summary>
    Friend WithEvents txtUnidadeEstoque As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    ''' <summary>
    ''' Text entered here arrives as a String. Turning it into a number depends on the parsing call
    ''' used and the current culture's decimal separator, for example "1,5" versus "1.5".
    ''' </summary>
    Friend WithEvents txtFatorConvComercial As System.Windows.Forms.TextBox
    Friend WithEvents txtUnidadeComercial As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtCodigoServico As System.Windows.Forms.TextBox
    Friend WithEvents lblGenero As System.Windows.Forms.Label
    Friend WithEvents txtCnpjCpfPropriedade As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtContaContabil As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents GroupBox20 As System.Windows.Forms.GroupBox
    Friend WithEvents txtProduto As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox16 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' A DateTimePicker always holds a Date in Value, even when the user has not touched it,
    ''' because it starts at the current date unless set. Reading Value therefore never yields an
    ''' empty date, and code that needs "no date" must track that some other way, such as with the
    ''' ShowCheckBox and Checked properties.
    ''' </summary>
    Friend WithEvents txtDataReferencia As System.Windows.Forms.DateTimePicker
    Friend WithEvents GroupBox21 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' This box holds text only. Numeric checks or arithmetic on its content need explicit parsing,
    ''' and a failed Decimal.Parse throws where TryParse returns False.
    ''' </summary>
    Friend WithEvents txtLRealPISValor As System.Windows.Forms.TextBox
    Friend WithEvents txtLeiPIS As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtLRealPISMonofasico As System.Windows.Forms.TextBox
    Friend WithEvents txtLRealPISAliq As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    ''' <summary>
    ''' When no entry is chosen, a ComboBox reports SelectedIndex as -1 and SelectedItem as Nothing.
    ''' Code reading the selection must allow for that state before casting or indexing.
    ''' </summary>
    Friend WithEvents cmbSITPIS As System.Windows.Forms.ComboBox
    Friend WithEvents GpPisPres1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents txtLPresPISMonofasico As System.Windows.Forms.TextBox
    Friend WithEvents txtLPresPISAliq As System.Windows.Forms.TextBox
    Friend WithEvents txtLPresPISValor As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox18 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Multiline and length settings for this box are set in its properties, not in this
    ''' declaration. Text longer than MaxLength is cut off only for typed input, not when Text is
    ''' assigned in code.
    ''' </summary>
    Friend WithEvents txtDescricaoFiscal As System.Windows.Forms.TextBox
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' This ToolStripTextBox is a ToolStripItem that wraps a TextBox. Its text is read through its
    ''' own Text property, and keyboard events come from the item, not from a control found in
    ''' Me.Controls.
    ''' </summary>
    Friend WithEvents txtFiltroProduto As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' The toolbar buttons declared here each raise their own Click event. Whichever handlers they
    ''' are bound to run independently, so any shared state between them has to be kept in form
    ''' fields.
    ''' </summary>
    Friend WithEvents btnNovo As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnSalvar As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' A ToolStripButton click does not move focus away from the active control. An edit in
    ''' progress in a text box may still hold its uncommitted value when this button's handler runs.
    ''' </summary>
    Friend WithEvents btnExcluir As System.Windows.Forms.ToolStripButton
    Friend WithEvents GroupBox39 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The numbered TextBox and ComboBox fields that follow are separate, unrelated controls. A
    ''' shared prefix does not group them in any collection, so each is referenced only by its exact
    ''' field name.
    ''' </summary>
    Friend WithEvents TextBox15 As System.Windows.Forms.TextBox
    Friend WithEvents Label95 As System.Windows.Forms.Label
    Friend WithEvents TextBox16 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' As with every ComboBox here, SelectedIndex is -1 until an item is picked or set in code.
    ''' DropDownStyle decides whether the user can also type free text into Text.
    ''' </summary>
    Friend WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox17 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox5 As System.Windows.Forms.ComboBox
    Friend WithEvents Label96 As System.Windows.Forms.Label
    Friend WithEvents GroupBox40 As System.Windows.Forms.GroupBox
    Friend WithEvents Label97 As System.Windows.Forms.Label
    Friend WithEvents Label98 As System.Windows.Forms.Label
    Friend WithEvents TextBox18 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox19 As System.Windows.Forms.TextBox
    Friend WithEvents Label99 As System.Windows.Forms.Label
    Friend WithEvents Label100 As System.Windows.Forms.Label
    Friend WithEvents Label101 As System.Windows.Forms.Label
    Friend WithEvents GroupBox41 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox20 As System.Windows.Forms.TextBox
    Friend WithEvents Label102 As System.Windows.Forms.Label
    Friend WithEvents ComboBox6 As System.Windows.Forms.ComboBox
    Friend WithEvents Label104 As System.Windows.Forms.Label
    Friend WithEvents TextBox21 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox7 As System.Windows.Forms.ComboBox
    Friend WithEvents Label105 As System.Windows.Forms.Label
    Friend WithEvents GroupBox42 As System.Windows.Forms.GroupBox
    Friend WithEvents Label106 As System.Windows.Forms.Label
    Friend WithEvents Label107 As System.Windows.Forms.Label
    Friend WithEvents Label108 As System.Windows.Forms.Label
    Friend WithEvents TextBox22 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox23 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox24 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox25 As System.Windows.Forms.TextBox
    Friend WithEvents Label109 As System.Windows.Forms.Label
    Friend WithEvents Label110 As System.Windows.Forms.Label
    Friend WithEvents GroupBox43 As System.Windows.Forms.GroupBox
    Friend WithEvents Label111 As System.Windows.Forms.Label
    Friend WithEvents TextBox26 As System.Windows.Forms.TextBox
    Friend WithEvents Label112 As System.Windows.Forms.Label
    Friend WithEvents Label113 As System.Windows.Forms.Label
    Friend WithEvents Label114 As System.Windows.Forms.Label
    Friend WithEvents TextBox27 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox28 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox29 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox44 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' A Button raises Click both on a mouse click and when activated from the keyboard. If it is
    ''' set as the form's AcceptButton, pressing Enter also triggers it.
    ''' </summary>
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents ComboBox8 As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' A MaskedTextBox returns Text according to TextMaskFormat, which by default includes literal
    ''' characters such as separators. MaskCompleted tells whether every required position has been
    ''' filled.
    ''' </summary>
    Friend WithEvents MaskedTextBox3 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label115 As System.Windows.Forms.Label
    Friend WithEvents Label116 As System.Windows.Forms.Label
    Friend WithEvents Label117 As System.Windows.Forms.Label
    Friend WithEvents TextBox30 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox45 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox31 As System.Windows.Forms.TextBox
    Friend WithEvents Label118 As System.Windows.Forms.Label
    Friend WithEvents ComboBox9 As System.Windows.Forms.ComboBox
    Friend WithEvents Label119 As System.Windows.Forms.Label
    Friend WithEvents Label120 As System.Windows.Forms.Label
    Friend WithEvents TextBox32 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox10 As System.Windows.Forms.ComboBox
    Friend WithEvents Label121 As System.Windows.Forms.Label
    Friend WithEvents GroupBox46 As System.Windows.Forms.GroupBox
    Friend WithEvents Label122 As System.Windows.Forms.Label
    Friend WithEvents Label123 As System.Windows.Forms.Label
    Friend WithEvents Label124 As System.Windows.Forms.Label
    Friend WithEvents TextBox33 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox34 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox35 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox36 As System.Windows.Forms.TextBox
    Friend WithEvents Label125 As System.Windows.Forms.Label
    Friend WithEvents GroupBox47 As System.Windows.Forms.GroupBox
    Friend WithEvents Label126 As System.Windows.Forms.Label
    Friend WithEvents Label127 As System.Windows.Forms.Label
    Friend WithEvents TextBox37 As System.Windows.Forms.TextBox
    Friend WithEvents Label128 As System.Windows.Forms.Label
    Friend WithEvents Label129 As System.Windows.Forms.Label
    Friend WithEvents TextBox38 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox39 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox40 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox48 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox41 As System.Windows.Forms.TextBox
    Friend WithEvents Label130 As System.Windows.Forms.Label
    Friend WithEvents TextBox42 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox11 As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox43 As System.Windows.Forms.TextBox
    Friend WithEvents Label163 As System.Windows.Forms.Label
    Friend WithEvents TextBox65 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox18 As System.Windows.Forms.ComboBox
    Friend WithEvents Label164 As System.Windows.Forms.Label
    Friend WithEvents GroupBox59 As System.Windows.Forms.GroupBox
    Friend WithEvents Label165 As System.Windows.Forms.Label
    Friend WithEvents Label166 As System.Windows.Forms.Label
    Friend WithEvents Label167 As System.Windows.Forms.Label
    Friend WithEvents TextBox66 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox67 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox68 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox69 As System.Windows.Forms.TextBox
    Friend WithEvents Label168 As System.Windows.Forms.Label
    Friend WithEvents GroupBox60 As System.Windows.Forms.GroupBox
    Friend WithEvents Label169 As System.Windows.Forms.Label
    Friend WithEvents Label170 As System.Windows.Forms.Label
    Friend WithEvents TextBox70 As System.Windows.Forms.TextBox
    Friend WithEvents Label171 As System.Windows.Forms.Label
    Friend WithEvents Label172 As System.Windows.Forms.Label
    Friend WithEvents TextBox71 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox72 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox73 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox74 As System.Windows.Forms.TextBox
    Friend WithEvents Label173 As System.Windows.Forms.Label
    Friend WithEvents ComboBox19 As System.Windows.Forms.ComboBox
    Friend WithEvents Label174 As System.Windows.Forms.Label
    Friend WithEvents TextBox75 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox20 As System.Windows.Forms.ComboBox
    Friend WithEvents Label175 As System.Windows.Forms.Label
    Friend WithEvents GroupBox62 As System.Windows.Forms.GroupBox
    Friend WithEvents Label176 As System.Windows.Forms.Label
    Friend WithEvents Label177 As System.Windows.Forms.Label
    Friend WithEvents Label178 As System.Windows.Forms.Label
    Friend WithEvents TextBox76 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox77 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox78 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox79 As System.Windows.Forms.TextBox
    Friend WithEvents Label179 As System.Windows.Forms.Label
    Friend WithEvents Label180 As System.Windows.Forms.Label
    Friend WithEvents GroupBox63 As System.Windows.Forms.GroupBox
    Friend WithEvents Label181 As System.Windows.Forms.Label
    Friend WithEvents TextBox80 As System.Windows.Forms.TextBox
    Friend WithEvents Label182 As System.Windows.Forms.Label
    Friend WithEvents Label183 As System.Windows.Forms.Label
    Friend WithEvents Label184 As System.Windows.Forms.Label
    Friend WithEvents TextBox81 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox82 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox83 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox94 As System.Windows.Forms.TextBox
    Friend WithEvents Label197 As System.Windows.Forms.Label
    Friend WithEvents ComboBox23 As System.Windows.Forms.ComboBox
    Friend WithEvents Label198 As System.Windows.Forms.Label
    Friend WithEvents Label199 As System.Windows.Forms.Label
    Friend WithEvents TextBox95 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox24 As System.Windows.Forms.ComboBox
    Friend WithEvents Label200 As System.Windows.Forms.Label
    Friend WithEvents GroupBox66 As System.Windows.Forms.GroupBox
    Friend WithEvents Label201 As System.Windows.Forms.Label
    Friend WithEvents Label202 As System.Windows.Forms.Label
    Friend WithEvents Label203 As System.Windows.Forms.Label
    Friend WithEvents TextBox96 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox97 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox98 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox99 As System.Windows.Forms.TextBox
    Friend WithEvents Label204 As System.Windows.Forms.Label
    Friend WithEvents GroupBox67 As System.Windows.Forms.GroupBox
    Friend WithEvents Label205 As System.Windows.Forms.Label
    Friend WithEvents Label206 As System.Windows.Forms.Label
    Friend WithEvents TextBox100 As System.Windows.Forms.TextBox
    Friend WithEvents Label207 As System.Windows.Forms.Label
    Friend WithEvents Label208 As System.Windows.Forms.Label
    Friend WithEvents TextBox101 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox102 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox103 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox71 As System.Windows.Forms.GroupBox
    Friend WithEvents Label230 As System.Windows.Forms.Label
    ''' <summary>
    ''' This field is one of several named with a trailing _1 suffix. Each is still a plain TextBox
    ''' whose content is read as a String.
    ''' </summary>
    Friend WithEvents txtValorICMSPauta_1 As System.Windows.Forms.TextBox
    Friend WithEvents Label231 As System.Windows.Forms.Label
    Friend WithEvents txtICMSPauta_1 As System.Windows.Forms.TextBox
    Friend WithEvents txtLeiICMSPauta_1 As System.Windows.Forms.TextBox
    Friend WithEvents Label232 As System.Windows.Forms.Label
    Friend WithEvents GroupBox65 As System.Windows.Forms.GroupBox
    Friend WithEvents txtNatRecCOFINSInd_1 As System.Windows.Forms.TextBox
    Friend WithEvents Label209 As System.Windows.Forms.Label
    ''' <summary>
    ''' This page holds the second grid and its include and exclude buttons. Like the other pages,
    ''' its controls exist and keep their state while the page is not showing.
    ''' </summary>
    Friend WithEvents tabProdutosAtomicos As System.Windows.Forms.TabPage
    ''' <summary>
    ''' A standard Button. Its Click handler runs on the UI thread, so long work there blocks the
    ''' form until it returns.
    ''' </summary>
    Friend WithEvents btnExcluirProdutoAtomico As System.Windows.Forms.Button
    Friend WithEvents btnIncluirProdutosAtomicos As System.Windows.Forms.Button
    ''' <summary>
    ''' This grid is independent of the main product grid. Its DataSource, rows and selection are
    ''' separate, and a change to one does not refresh the other.
    ''' </summary>
    Friend WithEvents dtgProdutosAtomicos As System.Windows.Forms.DataGridView
    Friend WithEvents Label275 As System.Windows.Forms.Label
    Friend WithEvents Label273 As System.Windows.Forms.Label
    ''' <summary>
    ''' A ToolStripMenuItem raises Click when chosen from its parent menu. It has no Parent control,
    ''' only an Owner and OwnerItem in the tool strip structure.
    ''' </summary>
    Friend WithEvents btnDivergenciaNCMProdNFESaida As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Another menu item with its own Click event. Enabling or hiding it affects only this entry,
    ''' not the menu holding it.
    ''' </summary>
    Friend WithEvents btnDivergenciaNCMProdSAT As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Menu item with its own Click event. Like the other two items above it, it is a
    ''' ToolStripItem, not a Control.
    ''' </summary>
    Friend WithEvents btnDivergenciaNCMProdNFC As System.Windows.Forms.ToolStripMenuItem

    'Variável para transportar o código do produto selecionado na tela origem

    ' 07/02/2023 - JIRA PS 316

    ' 20/03/2023 - PS-316

    ' 13/02/2023 - JIRA PS-316 Tributação Monofásica


#Region "PRIVADAS"
    ' 17/07/2022 - Atividade PS-567 - Migração Monitor 66 para 4.6

    ' PS-338 - 11/10/2023 - Validação de Itens Atômicos

    ' 09/02/2022 - #1721
    'Recebendo a configuração por parametro para verificar se deve vincular ou não o produto 
    'na caixa de entrada a parar de ser notificado para esse login e liberar para atualização do produto
#End Region

    ' 20/08/2019 - #715 - Pesquisa simplificada
    Public OpcaoFiltroProduto As String
    ''' <summary>
    ''' As a public String field with no initializer, this starts as Nothing, and any code holding
    ''' the form can overwrite it at any time. Since it is a field and not a property, no validation
    ''' or notification runs on assignment, and nothing links its value to OpcaoFiltroProduto. Code
    ''' reading it should handle Nothing as well as an empty string.
    ''' </summary>
    Public ValorFiltro As String

    ' 22/06/2020 - #1108

    ' 08/10/2021 - #1724 

    ' 09/03/2023 - PS-157 - Inclusão do Atalho para o cadastro de produto

    ' 18/04/2023 - PS-157 - Verificar se ao clonar o produto já foi revisado anteriormente

    'Buscar no cadastro de permissão da tela informações de permissões para incluir cadastro de produtos finais e e atômicos

    ' 29/08/2023 - #5553 - Ao salvar produto em TS ADM não tem que gravar log
    Private CaixaEntradaBaseRelacionaProduto As String

    'PS-453 Criar uma consulta para verificar se ainda há algum outro Pedido em produção, 
    'que não teve mudança de referencial para abandonar a base do SPED

    ' 05/05/2022 - Jira #1457

    ' 21/02/2023 - #3261
    ''' <summary>
    ''' ProdutosNotificacoesImp is Nothing until a DataSet is assigned. Tables and rows must not be
    ''' read from it before then.
    ''' </summary>
    Private ProdutosNotificacoesImp As DataSet
End Class
