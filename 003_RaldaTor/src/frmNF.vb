Imports System.ComponentModel
Imports System.ComponentModel.DataObject
Imports System.Drawing.Text
Imports System.Security.Cryptography.X509Certificates
Imports System.Windows.Forms.ToolStripPanel
Imports System.Data.OleDb
Imports System
Imports System.Math
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.Services

Imports System.Web.UI.WebControls.RepeaterItem
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports System.Media

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmNF
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Fields declared WithEvents are what the Handles clauses elsewhere in this partial class bind
    ''' to. Renaming or removing one breaks those clauses at compile time. Assigning a new control
    ''' to the field moves the handlers to the new instance and detaches them from the old one.
    ''' </summary>
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' Items placed on a ToolStrip are ToolStripItem objects, not Controls, so they never appear in
    ''' the form's Controls collection. A recursive walk over Me.Controls that disables or clears
    ''' inputs skips every button, label and combo on this strip. They must be reached through
    ''' Toolbar.Items, and items nested in drop-downs through each drop-down's DropDownItems.
    ''' </summary>
    Friend WithEvents Toolbar As System.Windows.Forms.ToolStrip
    ''' <summary>
    ''' A ToolStripButton does not take focus when clicked. The TextBox being edited keeps focus, so
    ''' its Validating and Leave events do not run before this Click. A value still being typed can
    ''' therefore be read before any validation on that box has happened.
    ''' </summary>
    Friend WithEvents btnSair As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Because clicking a tool strip item leaves focus where it was, a DataGridView cell still in
    ''' edit mode is not committed by this click. Code that reloads data here can discard that
    ''' pending cell value unless the grid's EndEdit is called first.
    ''' </summary>
    Friend WithEvents btnRefresh As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' Calling Hide or setting Visible to False on a TabPage inside this TabControl does not remove
    ''' its tab header. To hide a page it has to be removed from TabPages and later put back with
    ''' Insert at the right index, or the tab order changes.
    ''' </summary>
    Friend WithEvents tabDadosNF As System.Windows.Forms.TabControl
    ''' <summary>
    ''' Child controls of a TabPage that has never been shown may not have their window handles yet.
    ''' Code that depends on handle-backed state, such as grid layout or control sizing, can behave
    ''' differently before and after the user first opens the page.
    ''' </summary>
    Friend WithEvents tabIdentificacao As System.Windows.Forms.TabPage
    Friend WithEvents tabItens As System.Windows.Forms.TabPage
    Friend WithEvents tabTransporte As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Only RadioButtons that share the same parent container exclude each other. When the choice
    ''' moves from one to the other, CheckedChanged is raised on both, first on the one being
    ''' cleared. A shared handler must test Checked, or it runs its work twice for one click.
    ''' </summary>
    Friend WithEvents optE As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' When neither option of its group has been checked yet, both Checked properties read False.
    ''' Code that tests one option and falls into an Else for the other treats that unset state as
    ''' the second choice.
    ''' </summary>
    Friend WithEvents optS As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' A TextBox's Text is never Nothing; an untouched box returns an empty string. A check with
    ''' String.IsNullOrWhiteSpace also treats a box holding only spaces as empty, which a plain
    ''' comparison with "" does not.
    ''' </summary>
    Friend WithEvents txtCondicaoPagto As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    ''' <summary>
    ''' The control stores text only, so any number must be parsed. CInt("") throws
    ''' InvalidCastException and Integer.Parse("") throws FormatException. Integer.TryParse returns
    ''' False without throwing, which makes it the form that survives an empty or non-numeric entry.
    ''' </summary>
    Friend WithEvents txtNumero As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Text compared as text keeps leading zeros, while a numeric conversion drops them. For
    ''' example, "001" and "1" differ as strings, but CInt of either gives 1, so the two forms of
    ''' comparison can disagree on whether two entries match.
    ''' </summary>
    Friend WithEvents txtSerie As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents lblDataEntradaSaida As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    ''' <summary>
    ''' A DateTimePicker always holds a date and cannot show a blank unless ShowCheckBox is on. An
    ''' unset issue date therefore reads as whatever Value was last set to. By default that is the
    ''' moment the control was created, including the time of day.
    ''' </summary>
    Friend WithEvents txtDataEmissao As System.Windows.Forms.DateTimePicker
    Friend WithEvents GroupBox18 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Text typed or pasted into a TextBox can carry leading or trailing spaces and line breaks
    ''' from the clipboard. Comparisons against stored values match only if both sides are trimmed
    ''' the same way.
    ''' </summary>
    Friend WithEvents txtRazaoSocial As System.Windows.Forms.TextBox
    Friend WithEvents txtBairro As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtNro As System.Windows.Forms.TextBox
    Friend WithEvents txtEndereco As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtCidade As System.Windows.Forms.TextBox
    ''' <summary>
    ''' With DropDownStyle set to DropDown, the user can type text that is not one of the Items.
    ''' SelectedIndex then stays -1 while Text holds the typed value, so reading SelectedItem and
    ''' reading Text can give different answers.
    ''' </summary>
    Friend WithEvents cmbUF As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtCep As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    ''' <summary>
    ''' This is a plain TextBox, not a MaskedTextBox, so the control does not filter input to
    ''' digits. Dots, slashes, hyphens or spaces typed by the user stay in Text and reach any code
    ''' that reads it.
    ''' </summary>
    Friend WithEvents txtCnpjCpf As System.Windows.Forms.TextBox
    Friend WithEvents txtIE As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtIESubst As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents txtPlacaTransp As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtUFPlaca As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtObsContribuinte As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtObsFisco As System.Windows.Forms.TextBox
    ''' <summary>
    ''' When DataSource is set, Rows.Add throws InvalidOperationException, and rows must be changed
    ''' through the bound list instead. When AllowUserToAddRows is on, the blank new row counts in
    ''' Rows.Count, so a loop over Rows must skip the row whose IsNewRow is True.
    ''' </summary>
    Friend WithEvents DataGridItens As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Decimal.Parse uses the current culture unless a culture is passed. Under a culture that uses
    ''' a decimal comma, "1,5" parses as 1.5. Under the invariant culture the comma is a group
    ''' separator, so the same text parses as 15. The stored value can therefore differ by machine
    ''' setting.
    ''' </summary>
    Friend WithEvents txtPesoBruto As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents txtPesoLiquido As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents txtNumeroVolume As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents txtMarcaVolume As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents txtEspecieVolume As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txtQtdeVolume As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    ''' <summary>
    ''' SelectedValue is Nothing while no item is selected. When the ComboBox is bound without a
    ''' ValueMember, SelectedValue returns the item object itself rather than a field of it, so a
    ''' cast to a specific type can fail.
    ''' </summary>
    Friend WithEvents cmbCFOP As System.Windows.Forms.ComboBox
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Reading which of these options is chosen means testing each Checked in turn. Before any has
    ''' been set, every test is False, and only an explicit default branch handles that case.
    ''' </summary>
    Friend WithEvents optDestinatario As System.Windows.Forms.RadioButton
    Friend WithEvents optEmitente As System.Windows.Forms.RadioButton
    Friend WithEvents optOutros As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Setting Checked in code raises CheckedChanged just as a user click does. Handlers can
    ''' therefore run while the form is still filling its fields, before related controls hold their
    ''' values.
    ''' </summary>
    Friend WithEvents optPrazo As System.Windows.Forms.RadioButton
    Friend WithEvents optAvista As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' SelectedIndexChanged fires when SelectedIndex, SelectedItem or DataSource is changed in
    ''' code, not only on user selection. Binding a new DataSource can raise it with the first item
    ''' selected before the caller sets the intended one.
    ''' </summary>
    Friend WithEvents cmbFinalidadeNFE As System.Windows.Forms.ComboBox
    Friend WithEvents txtCodigoCidade As System.Windows.Forms.TextBox
    Friend WithEvents txtComplemento As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtPais As System.Windows.Forms.TextBox
    Friend WithEvents txtCodigoPais As System.Windows.Forms.TextBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents txtSuframa As System.Windows.Forms.TextBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    ''' <summary>
    ''' Controls on this page keep their values when another tab is selected. Switching tabs neither
    ''' clears nor validates them, so stale entries remain until code resets them.
    ''' </summary>
    Friend WithEvents tabEnderecos As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox20 As System.Windows.Forms.GroupBox
    Friend WithEvents txtRetiradaComplemento As System.Windows.Forms.TextBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents txtRetiradaCodigoCidade As System.Windows.Forms.TextBox
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents txtRetiradaCNPJ As System.Windows.Forms.TextBox
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents txtRetiradaCidade As System.Windows.Forms.TextBox
    ''' <summary>
    ''' This ComboBox and cmbEntregaUF are separate instances. If both are bound to the same list
    ''' object under the same BindingContext, they share one CurrencyManager, and choosing an item
    ''' in one moves the selection in the other. Giving each its own list or BindingSource keeps
    ''' them independent.
    ''' </summary>
    Friend WithEvents cmbRetiradaUF As System.Windows.Forms.ComboBox
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents txtRetiradaBairro As System.Windows.Forms.TextBox
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents txtRetiradaNro As System.Windows.Forms.TextBox
    Friend WithEvents txtRetiradaEndereco As System.Windows.Forms.TextBox
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents GroupBox21 As System.Windows.Forms.GroupBox
    Friend WithEvents txtEntregaComplemento As System.Windows.Forms.TextBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents txtEntregaCodigoCidade As System.Windows.Forms.TextBox
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents txtEntregaCNPJ As System.Windows.Forms.TextBox
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents txtEntregaCidade As System.Windows.Forms.TextBox
    ''' <summary>
    ''' SelectedIndex is -1 while nothing is picked, and SelectedItem is Nothing. Code that indexes
    ''' Items with SelectedIndex throws ArgumentOutOfRangeException in that case.
    ''' </summary>
    Friend WithEvents cmbEntregaUF As System.Windows.Forms.ComboBox
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents txtEntregaBairro As System.Windows.Forms.TextBox
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents txtEntregaNro As System.Windows.Forms.TextBox
    Friend WithEvents txtEntregaEndereco As System.Windows.Forms.TextBox
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents tabTotais As System.Windows.Forms.TabPage
    ''' <summary>
    ''' A single-line TextBox drops line breaks on paste, while a Multiline one keeps them as CR LF
    ''' pairs. The stored text then holds two characters per break, which counts against any length
    ''' limit applied later.
    ''' </summary>
    Friend WithEvents txtMotivoCancelamento As System.Windows.Forms.TextBox
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents txtNumeroNFE As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents txtCodObsFisco As System.Windows.Forms.TextBox
    Friend WithEvents txtTelefone As System.Windows.Forms.TextBox
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents optC As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Checked returns True when CheckState is either Checked or Indeterminate. If ThreeState is
    ''' enabled, code that needs to tell the middle state apart must read CheckState rather than
    ''' Checked.
    ''' </summary>
    Friend WithEvents chkIPInoICMS As System.Windows.Forms.CheckBox
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents txtANTTPlaca As System.Windows.Forms.TextBox
    Friend WithEvents tabInfReferenciadas As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox17 As System.Windows.Forms.GroupBox
    Friend WithEvents txtFaturas As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Menu items under this drop-down live in its DropDownItems collection, not in Toolbar.Items.
    ''' A search over Toolbar.Items by name does not find them, and disabling the drop-down button
    ''' also prevents its menu from opening.
    ''' </summary>
    Friend WithEvents opcGDFE As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents btnVisualizarXMLNFE As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox16 As System.Windows.Forms.GroupBox
    Friend WithEvents txtValorRetidoPrev As System.Windows.Forms.TextBox
    Friend WithEvents txtBaseRetidoPrev As System.Windows.Forms.TextBox
    Friend WithEvents txtValorRetidoIRRF As System.Windows.Forms.TextBox
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents txtBaseIRRF As System.Windows.Forms.TextBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents txtValorRetidoCSLL As System.Windows.Forms.TextBox
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents txtValorRetidoCOFINS As System.Windows.Forms.TextBox
    Friend WithEvents txtValorRetidoPIS As System.Windows.Forms.TextBox
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Amounts summed as Double can pick up binary rounding error. For example, 0.1 + 0.2 as Double
    ''' is not exactly 0.3, while the same sum as Decimal is exact. Totals shown in these boxes
    ''' match their parts only if the arithmetic uses Decimal.
    ''' </summary>
    Friend WithEvents txtTotalServicos As System.Windows.Forms.TextBox
    Friend WithEvents txtValorISS As System.Windows.Forms.TextBox
    Friend WithEvents txtTotalPISServicos As System.Windows.Forms.TextBox
    Friend WithEvents txtTotalCOFINSServicos As System.Windows.Forms.TextBox
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    Friend WithEvents txtValorOutras As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    ''' <summary>
    ''' Nothing in the control limits the sign or size of what is typed. A negative figure or one
    ''' with more decimal places than the stored column allows reaches any code that parses this box
    ''' unchanged.
    ''' </summary>
    Friend WithEvents txtDesconto As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents txtValorSeguro As System.Windows.Forms.TextBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents txtValorFrete As System.Windows.Forms.TextBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents txtTotalPIS As System.Windows.Forms.TextBox
    Friend WithEvents txtTotalCOFINS As System.Windows.Forms.TextBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents txtTotalIPI As System.Windows.Forms.TextBox
    Friend WithEvents txtTotalProduto As System.Windows.Forms.TextBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents txtBaseICMSSubs As System.Windows.Forms.TextBox
    Friend WithEvents txtBaseICMS As System.Windows.Forms.TextBox
    Friend WithEvents txtValorICMSSubs As System.Windows.Forms.TextBox
    ''' <summary>
    ''' These are independent TextBoxes with no link between them. Changing a base value here does
    ''' not update the related amount, and any recalculation happens only where code does it
    ''' explicitly.
    ''' </summary>
    Friend WithEvents txtValorICMS As System.Windows.Forms.TextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    ''' <summary>
    ''' Despite the frm prefix this is a GroupBox, not a Form. Setting its Enabled to False disables
    ''' every child control inside it, and setting it back restores only those children whose own
    ''' Enabled is still True.
    ''' </summary>
    Friend WithEvents frmSuframa As System.Windows.Forms.GroupBox
    Friend WithEvents label86 As System.Windows.Forms.Label
    Friend WithEvents Label85 As System.Windows.Forms.Label
    Friend WithEvents txtSuframaAliqDescPISCofins As System.Windows.Forms.TextBox
    Friend WithEvents txtSuframaAliqDescSefaz As System.Windows.Forms.TextBox
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents txtSuframaAliqBonif As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Two separate CheckBoxes, unlike RadioButtons, do not exclude each other. Both, one or
    ''' neither can be checked at the same time.
    ''' </summary>
    Friend WithEvents chkSuframaIPI As System.Windows.Forms.CheckBox
    Friend WithEvents chkSuframaICMS As System.Windows.Forms.CheckBox
    Friend WithEvents txtSuframaValDescPISCofins As System.Windows.Forms.TextBox
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents txtSuframaValDescSefaz As System.Windows.Forms.TextBox
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents txtSuframaValBonif As System.Windows.Forms.TextBox
    Friend WithEvents Label84 As System.Windows.Forms.Label
    ''' <summary>
    ''' Text assigned in code is not limited by MaxLength. A value with surrounding spaces compares
    ''' unequal to the same value stored trimmed, so a lookup by this text needs Trim on both sides.
    ''' </summary>
    Friend WithEvents txtChaveAcessoNFE As System.Windows.Forms.TextBox
    Friend WithEvents Label79 As System.Windows.Forms.Label
    ''' <summary>
    ''' Despite the Label name, this is a ToolStripLabel inside a tool strip. It has no Label
    ''' members, and a cast to Label fails at run time.
    ''' </summary>
    Friend WithEvents Label111 As System.Windows.Forms.ToolStripLabel
    ''' <summary>
    ''' SelectedIndex is -1 and SelectedItem is Nothing while nothing is picked. Code reading the
    ''' movement type must allow for that.
    ''' </summary>
    Friend WithEvents cmbTipoMovimento As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Despite the ToolStripMenuItem name, this is a ToolStripSeparator. A cast to
    ''' ToolStripMenuItem fails, and it raises no Click event. The same applies to
    ''' ToolStripMenuItem2, 4, 5 and 6.
    ''' </summary>
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnNumeroNFInexistentes As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A ToolStripLabel does not take focus and raises no Validating. Changing its Text repaints
    ''' only the strip that hosts it.
    ''' </summary>
    Friend WithEvents lblStatus As System.Windows.Forms.ToolStripLabel
    ''' <summary>
    ''' ToolStripComboBox has no DataSource property of its own. Binding has to go through its
    ''' ComboBox property, which returns the hosted ComboBox control; Items on the wrapper and on
    ''' that inner control are the same collection.
    ''' </summary>
    Friend WithEvents cmbStatus As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SeparatorbtnOpcoes As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tabEmissor As System.Windows.Forms.TabPage
    Friend WithEvents grpEmissor As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Unlike cmbUF, this is a free TextBox, so any text, including lowercase or spaces, can be
    ''' entered or shown. A comparison with a ComboBox value needs both sides normalised first.
    ''' </summary>
    Friend WithEvents txtUFEmitente As System.Windows.Forms.TextBox
    Friend WithEvents txtComplementoEmitente As System.Windows.Forms.TextBox
    Friend WithEvents Label90 As System.Windows.Forms.Label
    Friend WithEvents txtCodigoCidadeEmitente As System.Windows.Forms.TextBox
    Friend WithEvents txtIEEmitente As System.Windows.Forms.TextBox
    Friend WithEvents Label92 As System.Windows.Forms.Label
    Friend WithEvents Label93 As System.Windows.Forms.Label
    Friend WithEvents txtCNPJCPFEmitente As System.Windows.Forms.TextBox
    Friend WithEvents Label94 As System.Windows.Forms.Label
    Friend WithEvents txtCidadeEmitente As System.Windows.Forms.TextBox
    Friend WithEvents Label95 As System.Windows.Forms.Label
    Friend WithEvents Label96 As System.Windows.Forms.Label
    Friend WithEvents Label97 As System.Windows.Forms.Label
    Friend WithEvents txtCEPEmitente As System.Windows.Forms.TextBox
    Friend WithEvents txtBairroEmitente As System.Windows.Forms.TextBox
    Friend WithEvents Label98 As System.Windows.Forms.Label
    Friend WithEvents txtNroEmitente As System.Windows.Forms.TextBox
    Friend WithEvents txtEnderecoEmitente As System.Windows.Forms.TextBox
    Friend WithEvents Label99 As System.Windows.Forms.Label
    Friend WithEvents Label100 As System.Windows.Forms.Label
    Friend WithEvents Label101 As System.Windows.Forms.Label
    Friend WithEvents txtRazaoSocialEmitente As System.Windows.Forms.TextBox
    Friend WithEvents optSemFrete As System.Windows.Forms.RadioButton
    Friend WithEvents optTerceiros As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' The range pickers carry a time of day in Value. A range test on dates alone needs .Date on
    ''' both ends, or rows on the last day after that time are dropped. For example, if txtAte holds
    ''' 15:30, a row at 16:00 the same day falls outside.
    ''' </summary>
    Friend WithEvents txtAte As System.Windows.Forms.DateTimePicker
    ''' <summary>
    ''' Setting Value outside MinDate and MaxDate throws ArgumentOutOfRangeException. The two
    ''' pickers are not linked, so txtDe can be set later than txtAte. A query built from them gets
    ''' an empty range unless the order is checked or swapped first.
    ''' </summary>
    Friend WithEvents txtDe As System.Windows.Forms.DateTimePicker
    Friend WithEvents GroupBox22 As System.Windows.Forms.GroupBox
    Friend WithEvents txtECFCupons As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Controls that use this list refer to images by ImageIndex. Removing or inserting an image
    ''' shifts the index of every later one, so each ImageIndex set elsewhere then points at a
    ''' different picture.
    ''' </summary>
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents GroupBox23 As System.Windows.Forms.GroupBox
    Friend WithEvents txtTotalValorDespAdu As System.Windows.Forms.TextBox
    Friend WithEvents txtTotalValorBaseII As System.Windows.Forms.TextBox
    Friend WithEvents txtTotalValorIOFII As System.Windows.Forms.TextBox
    Friend WithEvents txtTotalValorII As System.Windows.Forms.TextBox
    Friend WithEvents Label87 As System.Windows.Forms.Label
    Friend WithEvents Label88 As System.Windows.Forms.Label
    Friend WithEvents Label89 As System.Windows.Forms.Label
    Friend WithEvents Label91 As System.Windows.Forms.Label
    Friend WithEvents txtNFEReferenciadas As System.Windows.Forms.TextBox
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents txtNaturezaOperacao As System.Windows.Forms.TextBox
    ''' <summary>
    ''' This entry date is a MaskedTextBox, unlike the issue date above. What Text returns depends
    ''' on TextMaskFormat and may include literals or prompt characters for an incomplete entry. A
    ''' date parse must handle a partly filled mask instead of assuming a valid date.
    ''' </summary>
    Friend WithEvents txtDataEntradaSaida As System.Windows.Forms.MaskedTextBox
    ''' <summary>
    ''' Controls inside a GroupBox move, hide and enable with it. Their Location values are relative
    ''' to the group, not to the form or the tab page.
    ''' </summary>
    Friend WithEvents grpDadosValidacao As System.Windows.Forms.GroupBox
    Friend WithEvents Label102 As System.Windows.Forms.Label
    Friend WithEvents txtDataHoraConsultaNFe As System.Windows.Forms.TextBox
    Friend WithEvents Label104 As System.Windows.Forms.Label
    Friend WithEvents txtUsuarioConsultaNFe As System.Windows.Forms.TextBox
    Friend WithEvents Label103 As System.Windows.Forms.Label
    Friend WithEvents txtStatusConsultaNFe As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox19 As System.Windows.Forms.GroupBox
    Friend WithEvents Label105 As System.Windows.Forms.Label
    Friend WithEvents txtExportaLocal As System.Windows.Forms.TextBox
    Friend WithEvents cmbExportaUF As System.Windows.Forms.ComboBox
    Friend WithEvents Label106 As System.Windows.Forms.Label
    Friend WithEvents tabDocReferenciado As System.Windows.Forms.TabPage
    Friend WithEvents grpDocReferenciado As System.Windows.Forms.GroupBox
    Friend WithEvents txtC112_NUM_DA As System.Windows.Forms.TextBox
    Friend WithEvents Label107 As System.Windows.Forms.Label
    Friend WithEvents Label108 As System.Windows.Forms.Label
    ''' <summary>
    ''' Like the other pickers, both dates always hold a value. A payment or due date that was never
    ''' entered cannot be told apart from a real one by Value alone.
    ''' </summary>
    Friend WithEvents txtC112_DT_PGTO As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label109 As System.Windows.Forms.Label
    Friend WithEvents txtC112_DT_VCTO As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtC112_COD_AUT As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The amount boxes in this group are unrelated TextBoxes. Editing an amount does not change
    ''' the total box, and the total box does not have to equal the sum of the parts unless code
    ''' makes it so.
    ''' </summary>
    Friend WithEvents txtC112_VL_DA As System.Windows.Forms.TextBox
    Friend WithEvents Label112 As System.Windows.Forms.Label
    ''' <summary>
    ''' A ComboBox with DropDownStyle DropDownList accepts only listed items, so Text always matches
    ''' an entry or is empty. With DropDown, typed text outside the list is possible, and
    ''' SelectedIndex stays -1.
    ''' </summary>
    Friend WithEvents cmbC112_COD_DA As System.Windows.Forms.ComboBox
    Friend WithEvents Label113 As System.Windows.Forms.Label
    Friend WithEvents cmbC112_UF As System.Windows.Forms.ComboBox
    Friend WithEvents Label114 As System.Windows.Forms.Label
    ''' <summary>
    ''' This date for the assessment period is a plain TextBox, so the control itself does no date
    ''' checking. Any text, including an empty string, can reach code that reads it.
    ''' </summary>
    Friend WithEvents txtDataEntradaSaidaApuracao As System.Windows.Forms.TextBox
    Friend WithEvents Label115 As System.Windows.Forms.Label
    ''' <summary>
    ''' A Button takes focus when clicked, so the Validating event of the control being left runs
    ''' before Click, as long as CausesValidation is True. If that handler cancels, the focus stays
    ''' put and this Click is not raised, unlike a tool strip item.
    ''' </summary>
    Friend WithEvents btnSalvaDocReferenciado As System.Windows.Forms.Button
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnExcel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnRelatorioGrid As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sepValidarAutenticar As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnValidarAutenticar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sepOpcoesParaSped As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GroupBox25 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' A RadioButton's Checked can be set True in code for two options with different parents.
    ''' Exclusion applies only among siblings, so options meant to be exclusive must share one
    ''' container.
    ''' </summary>
    Friend WithEvents optI As System.Windows.Forms.RadioButton
    Friend WithEvents optR As System.Windows.Forms.RadioButton
    Friend WithEvents optN As System.Windows.Forms.RadioButton
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents Label116 As System.Windows.Forms.Label
    Friend WithEvents GroupBox26 As System.Windows.Forms.GroupBox
    Friend WithEvents txtValorTotal As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox27 As System.Windows.Forms.GroupBox
    Friend WithEvents txtUFTransp As System.Windows.Forms.TextBox
    Friend WithEvents txtIETransp As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtCGCTransp As System.Windows.Forms.TextBox
    Friend WithEvents txtCidadeTransp As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtEnderecoTransp As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtTransportador As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox28 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Assigning SelectedIndex or Text in code raises SelectedIndexChanged on the hosted ComboBox.
    ''' Filter code wired to that event therefore runs during setup as well as on user choice.
    ''' </summary>
    Friend WithEvents cmbFiltroValidacoes As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents txtDataHoraImpSPED As System.Windows.Forms.TextBox
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents txtTudoCertoParaSPED As System.Windows.Forms.TextBox
    Friend WithEvents Label110 As System.Windows.Forms.Label
    Friend WithEvents Label117 As System.Windows.Forms.Label
    Friend WithEvents txtUsuarioImpSPED As System.Windows.Forms.TextBox
    Friend WithEvents btnSalvarDataEntradaApuracao As System.Windows.Forms.Button
    ''' <summary>
    ''' When the grid is bound, sorting by a column header reorders only the view. Row indexes then
    ''' no longer match positions in the source list, so a row's DataBoundItem is the reliable way
    ''' to reach its data.
    ''' </summary>
    Friend WithEvents DataGridFaturas As System.Windows.Forms.DataGridView
    Friend WithEvents btnStatusX As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnAplicarProdutoEmitentePendente As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tabEventos As System.Windows.Forms.TabPage
    ''' <summary>
    ''' CurrentRow is Nothing when the grid has no rows. Code acting on the selected event must test
    ''' for that, or reading CurrentRow.Cells throws NullReferenceException.
    ''' </summary>
    Friend WithEvents DataGridEventos As System.Windows.Forms.DataGridView
    Friend WithEvents btnVisualizarXMLEvento As System.Windows.Forms.Button
    Friend WithEvents sepBuscarEventosSefaz As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnBuscarEventosSefaz As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnNumero As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnFiltroRazao As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnDANFE2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnSalvarComoMod1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtC112_COD_REC As System.Windows.Forms.TextBox
    Friend WithEvents Label118 As System.Windows.Forms.Label
    Friend WithEvents Label119 As System.Windows.Forms.Label
    Friend WithEvents txtvTotTrib As System.Windows.Forms.TextBox
    ''' <summary>
    ''' These four Buttons raise separate Click events. A single handler can serve all of them with
    ''' one Handles clause naming each, and the sender argument tells which button was pressed.
    ''' </summary>
    Friend WithEvents btnNaoRealizada As System.Windows.Forms.Button
    Friend WithEvents btnDesconhecimento As System.Windows.Forms.Button
    Friend WithEvents btnConfirmar As System.Windows.Forms.Button
    Friend WithEvents btnCiencia As System.Windows.Forms.Button
    Friend WithEvents btnMarcarReimportarSPED As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' MaxLength on a TextBox only limits what the user types; it does not limit text assigned in
    ''' code. Long XML set through Text is kept whole, but a very large string can make the control
    ''' slow to paint and scroll.
    ''' </summary>
    Friend WithEvents txtConteudoXML As System.Windows.Forms.TextBox
    Friend WithEvents txtvICMSDeson As System.Windows.Forms.TextBox
    Friend WithEvents Label120 As System.Windows.Forms.Label
    ''' <summary>
    ''' A single-line TextBox shows only the first line of text that holds line breaks. Multiline
    ''' has to be on for the full XML to be visible, although Text still returns it whole either
    ''' way.
    ''' </summary>
    Friend WithEvents txtConsultaCadEmitXML As System.Windows.Forms.TextBox
    Friend WithEvents btnVisualizarXMLCadEmit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtSituacaoContribuinteNaSefaz As System.Windows.Forms.TextBox
    Friend WithEvents Label121 As System.Windows.Forms.Label
    Friend WithEvents txtIndicadorCredenciamentoNFE As System.Windows.Forms.TextBox
    Friend WithEvents Label122 As System.Windows.Forms.Label
    Friend WithEvents btnGerarTicketTSPED As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents grpManifPrilaVo As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' CheckedChanged fires when Checked is set in code as well as by a click. Loading saved data
    ''' into this box can trigger any logic attached to that event.
    ''' </summary>
    Friend WithEvents chkManifestacaoPrilaVo As System.Windows.Forms.CheckBox
    Friend WithEvents Label124 As System.Windows.Forms.Label
    Friend WithEvents txtJustificativaManual As System.Windows.Forms.TextBox
    Friend WithEvents txtIdentificacaoUsuarioConsultaNFe As System.Windows.Forms.TextBox
    Friend WithEvents Label125 As System.Windows.Forms.Label
    Friend WithEvents sepSalvarComoMod1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ConsultarCadastroEmitenteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label126 As System.Windows.Forms.Label
    Friend WithEvents txtFoiDevolConsumidor As System.Windows.Forms.TextBox
    Friend WithEvents Label127 As System.Windows.Forms.Label
    Friend WithEvents mnuNumerosInutilizados As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnNFEInutilizadasPortalSefaz As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnSalvarDataInutilizada As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' This is a second ToolStrip, separate from Toolbar. Its items are in TooBarManifestacao.Items
    ''' only. When two strips dock to the same edge, their order comes from their order in the
    ''' parent's Controls collection, so changing that order swaps which strip is on top.
    ''' </summary>
    Friend WithEvents TooBarManifestacao As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    ''' <summary>
    ''' This is a ToolStripTextBox on the second tool strip, not a TextBox on a tab page. It is
    ''' hosted by TooBarManifestacao, so it is shown and hidden with that strip.
    ''' </summary>
    Friend WithEvents txtProtocoloSefaz As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Clicking a ToolStripDropDownButton opens its menu and also raises its own Click. Work meant
    ''' for a menu entry belongs on that entry's Click, not on this button's.
    ''' </summary>
    Friend WithEvents btnPlanilhaManifestar As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents btnPlanilhaManifestGerar As System.Windows.Forms.ToolStripButton
    Friend WithEvents SeparadorbtnImportar As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnPlanilhaManifestGerarGrid As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnPlanilhaManifestImportar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnPlanilhaManifestValidar As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblSeparador As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' SelectionMode decides whether SelectedRows fills on a cell click. Under CellSelect,
    ''' SelectedRows stays empty even with cells highlighted, so row-based code should read
    ''' SelectedCells or CurrentRow instead.
    ''' </summary>
    Friend WithEvents DataGridRelatarManifest As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnPlanilhaManifestSalvar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnPlanilhaManifestAplicarFiltro As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' Each item in this drop-down is a separate instance from its counterpart in opcGDFE, for
    ''' example btnVisualizarXMLNFE2 and btnVisualizarXMLNFE. Enabling, hiding or handling one does
    ''' nothing to the other. A Handles clause must name both if both are to run the same code.
    ''' </summary>
    Friend WithEvents opcGDFELight As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents btnVisualizarXMLNFE2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnDANFE22 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuNumerosInutilizados2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnNFEInutilizadasPortalSefaz2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnSalvarDataInutilizada2 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' This one and btnNumeroNFInexistentes are distinct items. A handler wired to only one of them
    ''' leaves the other menu entry without that action.
    ''' </summary>
    Friend WithEvents btnNumeroNFInexistentes2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnExcel2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnRelatorioGrid2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnExportarXML As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A ToolStripButton with CheckOnClick set toggles Checked on each click before Click runs.
    ''' Without it, Checked changes only when code sets it.
    ''' </summary>
    Friend WithEvents btnChaveAcesso As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label123 As System.Windows.Forms.Label
    Friend WithEvents txtTipoValidacao As System.Windows.Forms.TextBox
    Friend WithEvents btnProdEfetivado As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuAusenciaFCI As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tabTimeLine As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Each DataGridView keeps its own columns, sort and selection. Filling this grid does not
    ''' affect the other grids, even if they show related data.
    ''' </summary>
    Friend WithEvents DataGridTimeLine As System.Windows.Forms.DataGridView
    Friend WithEvents txtBaseICMSFCP As System.Windows.Forms.TextBox
    Friend WithEvents txtValorICMSFCP As System.Windows.Forms.TextBox
    Friend WithEvents Label128 As System.Windows.Forms.Label
    Friend WithEvents Label129 As System.Windows.Forms.Label
    Friend WithEvents txtBaseICMSSubsFCP As System.Windows.Forms.TextBox
    Friend WithEvents txtValorICMSSubsFCP As System.Windows.Forms.TextBox
    Friend WithEvents Label130 As System.Windows.Forms.Label
    Friend WithEvents Label131 As System.Windows.Forms.Label
    Friend WithEvents grpManifestacao As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox24 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' A ComboBox with no item chosen returns -1 for SelectedIndex and Nothing for SelectedItem.
    ''' Treating -1 as the first option gives a wrong value without any error.
    ''' </summary>
    Friend WithEvents cmbIndPres As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox29 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbIndFinal As System.Windows.Forms.ComboBox
    Friend WithEvents txtC112_VL_JUROS_DA As System.Windows.Forms.TextBox
    Friend WithEvents Label132 As System.Windows.Forms.Label
    Friend WithEvents txtC112_VL_MULTA_DA As System.Windows.Forms.TextBox
    Friend WithEvents Label133 As System.Windows.Forms.Label
    Friend WithEvents txtC112_VL_TOT_DA As System.Windows.Forms.TextBox
    Friend WithEvents Label134 As System.Windows.Forms.Label
    Friend WithEvents sepBuscarEventosSefazGDFELight As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnBuscarEventosSefazGDFELight As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' If DropDownStyle is DropDown, Text may hold a typed value that matches no item. Validation
    ''' that reads SelectedItem sees Nothing even though the box looks filled.
    ''' </summary>
    Friend WithEvents cmbIND_FRT As System.Windows.Forms.ComboBox
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnCalcularGNRE As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents grpPorResponsabilidade As System.Windows.Forms.GroupBox
    Friend WithEvents btnConfirmarOperacaoPorResponsabilidade As System.Windows.Forms.Button
    Friend WithEvents btnCancelamentoPorResponsabilidade As System.Windows.Forms.Button
    ''' <summary>
    ''' This CheckBox and the two buttons above sit in the same group. Changing the group's Enabled
    ''' or Visible affects all three at once.
    ''' </summary>
    Friend WithEvents ChkPorResponsabilidade As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' A StatusStrip updated from a long loop on the UI thread does not repaint until the loop
    ''' returns. Calling Refresh on the strip after each change makes progress visible, at some cost
    ''' in speed.
    ''' </summary>
    Friend WithEvents BarraStatus As System.Windows.Forms.StatusStrip
    ''' <summary>
    ''' Value must stay between Minimum and Maximum, or setting it throws
    ''' ArgumentOutOfRangeException. The control belongs to the UI thread, so updates from a worker
    ''' thread have to be marshalled with Invoke or BeginInvoke.
    ''' </summary>
    Friend WithEvents lblStatusProgressBar As System.Windows.Forms.ToolStripProgressBar
    ''' <summary>
    ''' ToolStripButton.Enabled set to False greys the item and blocks Click. Setting Visible to
    ''' False also removes it from the layout, so the items after it shift left.
    ''' </summary>
    Friend WithEvents btbInformacoes As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnConsultaEmitente As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' A Boolean field starts as False until something assigns it.
    ''' </summary>
    Public NFP As Boolean

    ''' <summary>
    ''' A String field starts as Nothing, not as an empty string. In VB, Nothing = "" evaluates
    ''' True, but calling .Length or .Trim on Nothing throws NullReferenceException.
    ''' String.IsNullOrEmpty covers both cases.
    ''' </summary>
    Public DefaulUsoNFEntrada As String
    ''' <summary>
    ''' These flags default to False. A caller that never sets them gets that behaviour silently.
    ''' </summary>
    Public FlagCod9999 As Boolean
    Public ObrigatorioProdutoValidacao As Boolean
    Public ObrigatorioDigitarDataApuracao As Boolean

    ''' <summary>
    ''' Only one transaction reference is kept per form instance. Beginning another before
    ''' committing or rolling back the current one overwrites this field, and the earlier
    ''' transaction can no longer be reached here. Every OleDbCommand run on the same connection
    ''' while it is pending must have this object in its Transaction property, otherwise
    ''' ExecuteNonQuery or ExecuteReader throws InvalidOperationException. A transaction that is
    ''' neither committed nor rolled back is not applied.
    ''' </summary>
    Private objTran As System.Data.OleDb.OleDbTransaction


End Class
