Imports MideFen.TORROREXMonitorFuncoes
Imports RalvaNia.RFDMonitorWS
Imports MideFen.RFDMonitorFunctions.TipoArquivo
Imports MideFen.RFDMonitorImportacaoTXT

Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm02
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This holds nothing until assigned, so any code that disposes it has to test for Nothing
    ''' first.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Every control field is WithEvents. A method with a Handles clause on one of them stays bound
    ''' to whatever instance the field holds. Assigning a new control moves the handler to it, and
    ''' assigning Nothing detaches it. Friend access lets any code in the same assembly read or
    ''' replace these controls, so renaming or retyping one can reach beyond this form.
    ''' </summary>
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnNovo As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnSalvar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnExcluir As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnSair As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnAssociar As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' The field has the same name as its type, so inside this class an unqualified TabControl
    ''' means this control, not the class; code here that needs the type has to write
    ''' System.Windows.Forms.TabControl.
    ''' </summary>
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents panArquivo As System.Windows.Forms.Panel
    Friend WithEvents chkNFVC As System.Windows.Forms.CheckBox
    Friend WithEvents chkNF1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkECF As System.Windows.Forms.CheckBox
    Friend WithEvents chkAtivo As System.Windows.Forms.CheckBox
    Friend WithEvents cmbTipoArmazenagemECF As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents chkNotificacao As System.Windows.Forms.CheckBox
    Friend WithEvents txtCodigoAcesso As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtObs As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtTelefone As System.Windows.Forms.TextBox
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents txtContato As System.Windows.Forms.TextBox
    Friend WithEvents txtCEP As System.Windows.Forms.TextBox
    Friend WithEvents txtCidade As System.Windows.Forms.TextBox
    Friend WithEvents txtBairro As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtEndereco As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtNome As System.Windows.Forms.TextBox
    Friend WithEvents txtIdentificacao As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbCategoriaUsuarioSefaz As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtSenhaSefaz As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtUsuarioSefaz As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtCodigoServicoISS As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtInscricaoMunicipal As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtSerieRPS As System.Windows.Forms.TextBox
    Friend WithEvents txtCodigoCidade As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The main address picks its state from a list, while the interventor's state in
    ''' txtUFInterventor is a free TextBox, so the two values are not checked the same way.
    ''' </summary>
    Friend WithEvents cmbUF As System.Windows.Forms.ComboBox
    Friend WithEvents btnMunicipio As System.Windows.Forms.Button
    Friend WithEvents txtNro As System.Windows.Forms.TextBox
    Friend WithEvents txtComplemento As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtIE As System.Windows.Forms.TextBox
    Friend WithEvents chkNFE As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents txtIMInterventor As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents txtIEInterventor As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents txtEnderecoInterventor As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents txtNomeInterventor As System.Windows.Forms.TextBox
    Friend WithEvents txtCNPJInterventor As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents txtUFInterventor As System.Windows.Forms.TextBox
    Friend WithEvents chkRFDWeb As System.Windows.Forms.CheckBox
    Friend WithEvents chkBAK As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents txtCFOPSubs As System.Windows.Forms.TextBox
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents txtCFOPIsentasTrib As System.Windows.Forms.TextBox
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents AbaSPED As System.Windows.Forms.TabPage
    Friend WithEvents cmbOptanteSimplesNacional As System.Windows.Forms.ComboBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents cmbPerfil As System.Windows.Forms.ComboBox
    Friend WithEvents cmbIndAtiv As System.Windows.Forms.ComboBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents btnPesqNome As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' This box, the toolbar buttons and cmbBuscaCX are ToolStripItems, not Controls, so they are
    ''' not in the form's Controls tree. A loop over Controls that clears, enables or reads inputs
    ''' never reaches them.
    ''' </summary>
    Friend WithEvents txtPesqNome As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents txtCaixaEntradaBaseRelacionaProduto As System.Windows.Forms.TextBox
    Friend WithEvents btnAtualizarOpcoes As System.Windows.Forms.Button
    Friend WithEvents grtpNomeRegraConversao As System.Windows.Forms.GroupBox
    Friend WithEvents cmbNomeRegraConversaoPISCOFINS As System.Windows.Forms.ComboBox
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents cmbNomeRegraConversaoIPI As System.Windows.Forms.ComboBox
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents cmbNomeRegraConversaoICMS As System.Windows.Forms.ComboBox
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents cmbDefaulUsoNFEntrada As System.Windows.Forms.ComboBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents txtGrupoEconomico As System.Windows.Forms.TextBox
    Friend WithEvents cmbRegraConversaoCadProdutos As System.Windows.Forms.ComboBox
    Friend WithEvents lblRegraConversaoCadProdutos As System.Windows.Forms.Label
    Friend WithEvents txtAliqCOFINSDefault As System.Windows.Forms.TextBox
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents txtAliqPISDefault As System.Windows.Forms.TextBox
    Friend WithEvents chkIgnorarSPEDSefaz As System.Windows.Forms.CheckBox
    Friend WithEvents chkAssumirZerosPLU As System.Windows.Forms.CheckBox
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents txtCaixaEntradaBaseRelacionaProdutoOld As System.Windows.Forms.TextBox
    Friend WithEvents chkObrigatorioDigitarDataApuracao As System.Windows.Forms.CheckBox
    Friend WithEvents chkObrigatorioProdutoValidacao As System.Windows.Forms.CheckBox
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents chkFlagCod9999 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnCertificados As System.Windows.Forms.Button
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtCertificadoSubject As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtCertificadoSerial As System.Windows.Forms.TextBox
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents chkRegimeEspecialICMS As System.Windows.Forms.CheckBox
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents txtCodigoGenericoNFServico As System.Windows.Forms.TextBox
    Friend WithEvents chkIgnoraLmc As System.Windows.Forms.CheckBox
    Friend WithEvents chkObrigatorioValidarDuplicata As System.Windows.Forms.CheckBox
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents txtCod_Receita As System.Windows.Forms.TextBox
    ''' <summary>
    ''' This is a plain TextBox, unlike the masked date fields, so no mask limits what is typed.
    ''' Parsing it must handle free text and empty input.
    ''' </summary>
    Friend WithEvents txtDt_Vencimento As System.Windows.Forms.TextBox
    Friend WithEvents AbaSefaz As System.Windows.Forms.TabPage
    Friend WithEvents btnVerSenha As System.Windows.Forms.Button
    Friend WithEvents Label77 As System.Windows.Forms.Label
    ''' <summary>
    ''' This day limit and the interstate one below are plain TextBoxes, so they hold text; turning
    ''' them into a count must handle empty, negative or non-numeric input.
    ''' </summary>
    Friend WithEvents txtLimiteDiasManifestValidEstadual As System.Windows.Forms.TextBox
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents txtLimiteDiasManifestValidInterEstadual As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' This divergence value is also held as text, with no numeric mask, so the code that reads it
    ''' must parse it and handle an empty box.
    ''' </summary>
    Friend WithEvents txtVL_PADRAO_DIVERGENCIA As System.Windows.Forms.TextBox
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents cmbValidacaoManifestacao As System.Windows.Forms.ComboBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents cmdCNAE As System.Windows.Forms.Button
    Friend WithEvents txtCNAE As System.Windows.Forms.TextBox
    Friend WithEvents lblCNAEDescricao As System.Windows.Forms.Label
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' The cmbCodAjuste_ suffixes declared here run from 11 to 54 with 14 absent, and they are not
    ''' declared in numeric order. Anything that builds these names from a counter must skip 14 and
    ''' must not rely on declaration order.
    ''' </summary>
    Friend WithEvents cmbCodAjuste_13 As System.Windows.Forms.ComboBox
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents cmbCodAjuste_12 As System.Windows.Forms.ComboBox
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents cmbCodAjuste_11 As System.Windows.Forms.ComboBox
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents cmbCodAjuste_16 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCodAjuste_15 As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' In this code the description boxes are written only by cmbCodAjuste_SelectedIndexChanged,
    ''' which fills _2 and _3; this box is not one of them.
    ''' </summary>
    Friend WithEvents txtDescricaoCompleta As System.Windows.Forms.TextBox
    Friend WithEvents cmbCodAjuste_17 As System.Windows.Forms.ComboBox
    Friend WithEvents Label85 As System.Windows.Forms.Label
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents Label89 As System.Windows.Forms.Label
    Friend WithEvents Label88 As System.Windows.Forms.Label
    Friend WithEvents Label87 As System.Windows.Forms.Label
    Friend WithEvents Label86 As System.Windows.Forms.Label
    Friend WithEvents cmbCodAjuste_26 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCodAjuste_25 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCodAjuste_24 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCodAjuste_23 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCodAjuste_22 As System.Windows.Forms.ComboBox
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents cmbCodAjuste_21 As System.Windows.Forms.ComboBox
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents cmbCodAjuste_19 As System.Windows.Forms.ComboBox
    Friend WithEvents Label92 As System.Windows.Forms.Label
    Friend WithEvents cmbCodAjuste_18 As System.Windows.Forms.ComboBox
    Friend WithEvents Label91 As System.Windows.Forms.Label
    Friend WithEvents lblManifestacao As System.Windows.Forms.Label
    ''' <summary>
    ''' cmbCodAjuste_SelectedIndexChanged copies the text of cmbCodAjuste_20 here, and only that
    ''' combo's text.
    ''' </summary>
    Friend WithEvents txtDescricaoCompleta_2 As System.Windows.Forms.TextBox
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnAssocciaSAT As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' cmbCacularAjusteInventario2_SelectedIndexChanged drives this combo's SelectedIndex, so a
    ''' selection made there replaces whatever this one showed. Each such assignment raises this
    ''' combo's own SelectedIndexChanged.
    ''' </summary>
    Friend WithEvents cmbCacularAjusteInventario As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' A class-level Dim is Private. Funcoes, the list strings and DataSetCNAE start as Nothing,
    ''' and the Boolean flags start as False, until some member of this class assigns them.
    ''' </summary>
    Dim Funcoes As MideFen.TORROREXMonitorFuncoes

    ''' <summary>
    ''' VB's = "" comparison treats a Nothing string as equal to "". Calling a String method on
    ''' Nothing still throws, though, so test these before calling members on them.
    ''' </summary>
    Dim ListaDesbloqueioInsercao As String
    Dim ListaConfirmacao As String
    Dim ListaIDConfirmacao As String
    Dim ListaEmailConfirmacao As String
    Dim EmailAnterior As String
    Dim INTE As Boolean
    Dim GCD As Boolean
    Dim TSPED As Boolean
    Dim SPK As Boolean
    ''' <summary>
    ''' This stays Nothing until filled. Check it before reading its Tables.
    ''' </summary>
    Dim DataSetCNAE As DataSet

    ''' <summary>
    ''' These are public fields, not properties. Setting them raises no event and runs no code, so
    ''' nothing on the form reacts to a new value by itself. A caller has to assign them before
    ''' anything on the form reads them.
    ''' </summary>
    Public TipoUsuario As String
    Public ListaCaixaEntrada As String
    ''' <summary>
    ''' These are per-instance flags that start False for each new form. Two open copies of this
    ''' form do not share them.
    ''' </summary>
    Private RegimeTributarioAlterado As Boolean
    ''' <summary>
    ''' The regime handler reads this flag, so code that fills the form should set it True before it
    ''' assigns cmbRegimeTributario and False afterwards. If it stays False during loading, loading
    ''' itself marks the regime as changed.
    ''' </summary>
    Private CarregandoDadosCaixaEntrada As Boolean

    ''' <summary>
    ''' SelectedIndexChanged also fires when code sets the selection, not just when the user picks
    ''' an item, so the loading flag is what tells a real change from a load. In this code
    ''' RegimeTributarioAlterado is only ever set True, and only here. Deduction stays available
    ''' unless the first character of the text is "P". An empty text gives Mid an empty result, and
    ''' "" &lt;&gt; "P" is True, so the deduction combo is enabled when nothing is shown. For
    ''' example, a text starting with "P" disables it, and one starting with any other letter
    ''' enables it.
    ''' </summary>
    Private Sub cmbRegimeTributario_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbRegimeTributario.SelectedIndexChanged
        If Not CarregandoDadosCaixaEntrada Then RegimeTributarioAlterado = True
        cmbDeduzirICMSdePisConfinsNFEEntradas.Enabled = Mid(cmbRegimeTributario.Text, 1, 1) <> "P"
    End Sub

    ''' <summary>
    ''' SelectedIndex is -1 when no item is selected. Clearing the selection, or never making one,
    ''' keeps the separation checkbox disabled, and picking any item, including the first one at
    ''' index 0, enables it.
    ''' </summary>
    Private Sub cmbAnexo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbAnexo.SelectedIndexChanged
        ckbSeparaDAS.Enabled = cmbAnexo.SelectedIndex <> -1
    End Sub

    ''' <summary>
    ''' Both dependent combos follow the same test on the first character of the text: "2" disables
    ''' them and anything else enables them. An empty text counts as not "2", so with nothing
    ''' selected both are enabled.
    ''' </summary>
    Private Sub cmbCodIncTrib_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCodIncTrib.SelectedIndexChanged
        cmbIndAproCred.Enabled = Mid(cmbCodIncTrib.Text, 1, 1) <> "2"
        cmbCodTipoCont.Enabled = Mid(cmbCodIncTrib.Text, 1, 1) <> "2"
    End Sub

    ''' <summary>
    ''' The sense is the reverse of the handlers above. The combo is enabled only when the text
    ''' starts with "0", so empty text or any other first character leaves it disabled.
    ''' </summary>
    Private Sub cmbIndAtivSPEDFederal_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbIndAtivSPEDFederal.SelectedIndexChanged
        cmbCLAS_ESTAB_IND.Enabled = Mid(cmbIndAtivSPEDFederal.Text, 1, 1) = "0"
    End Sub

    ''' <summary>
    ''' The selection is copied by position, not by text, so the two lists must hold matching items
    ''' in the same order. A SelectedIndex of -1 is always less than Count, so clearing the second
    ''' combo also clears the first. If the second list has more items, an index past the end of the
    ''' first is skipped and the first keeps its old choice. For example, with 5 items here and 3
    ''' there, picking index 4 changes nothing.
    ''' </summary>
    Private Sub cmbCacularAjusteInventario2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCacularAjusteInventario2.SelectedIndexChanged
        If cmbCacularAjusteInventario2.SelectedIndex < cmbCacularAjusteInventario.Items.Count Then cmbCacularAjusteInventario.SelectedIndex = cmbCacularAjusteInventario2.SelectedIndex
    End Sub

    ''' <summary>
    ''' One handler serves fourteen combos. cmbCodAjuste_20 sends its text to
    ''' txtDescricaoCompleta_2, and every other listed combo, 27 to 39, shares
    ''' txtDescricaoCompleta_3, so the last one changed wins. The combos 11 to 19 and 21 to 26 are
    ''' not in this Handles list, so changing them updates no description box here.
    ''' </summary>
    Private Sub cmbCodAjuste_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCodAjuste_20.SelectedIndexChanged, _
            cmbCodAjuste_27.SelectedIndexChanged, cmbCodAjuste_28.SelectedIndexChanged, cmbCodAjuste_29.SelectedIndexChanged, cmbCodAjuste_30.SelectedIndexChanged, _
            cmbCodAjuste_31.SelectedIndexChanged, cmbCodAjuste_32.SelectedIndexChanged, cmbCodAjuste_33.SelectedIndexChanged, cmbCodAjuste_34.SelectedIndexChanged, _
            cmbCodAjuste_35.SelectedIndexChanged, cmbCodAjuste_36.SelectedIndexChanged, cmbCodAjuste_37.SelectedIndexChanged, cmbCodAjuste_38.SelectedIndexChanged, _
            cmbCodAjuste_39.SelectedIndexChanged
        ' Is compares references, so this matches only the exact control instance that the
        ' cmbCodAjuste_20 field holds.
        If sender Is cmbCodAjuste_20 Then
            txtDescricaoCompleta_2.Text = cmbCodAjuste_20.Text
        Else
            ' CType throws InvalidCastException if a sender other than a ComboBox ever reaches
            ' this handler. Text is whatever the combo shows, so clearing a selection puts an
            ' empty string in the shared box.
            txtDescricaoCompleta_3.Text = CType(sender, ComboBox).Text
        End If
    End Sub

    ''' <summary>
    ''' CheckedChanged fires only when the value actually changes. If loading assigns the same
    ''' Checked value the box already has, the two date fields keep their current Enabled state
    ''' instead of being resynchronised here.
    ''' </summary>
    Private Sub chkCreditoOutorgado_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCreditoOutorgado.CheckedChanged
        txtVigenciaInicialCreditoOutorgado.Enabled = chkCreditoOutorgado.Checked
        txtVigenciaFinalCreditoOutorgado.Enabled = chkCreditoOutorgado.Checked
    End Sub

    ''' <summary>
    ''' The credit-limit dates follow the same rule as the granted-credit dates above: they are
    ''' editable only while the box is checked. Their text is not cleared when the box is unchecked.
    ''' </summary>
    Private Sub chkLimiteCredito_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkLimiteCredito.CheckedChanged
        txtVigenciaInicialLimiteCredito.Enabled = chkLimiteCredito.Checked
        txtVigenciaFinalLimiteCredito.Enabled = chkLimiteCredito.Checked
    End Sub

    ''' <summary>
    ''' This uses Click rather than CheckedChanged, so it runs when the user clicks the box, not
    ''' when code sets Checked. By the time Click fires, Checked already holds the new state, so
    ''' unchecking clears the date and checking leaves it alone. Loading an unchecked value in code
    ''' does not erase a stored date.
    ''' </summary>
    Private Sub chkRegimeEspecialICMS2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkRegimeEspecialICMS2.Click
        If Not chkRegimeEspecialICMS2.Checked Then txtDataRegimeEspecialICMS2.Text = ""
    End Sub

    ''' <summary>
    ''' BringToFront raises the panel to the top of its parent's z-order, so it draws over the
    ''' sibling controls it overlaps instead of hiding behind them.
    ''' </summary>
    Private Sub btnDeduzirICMSdePisConfins_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDeduzirICMSdePisConfins.Click
        pnlDeduzirICMSdePISCOFINS.Visible = True
        pnlDeduzirICMSdePISCOFINS.BringToFront()
    End Sub

    ''' <summary>
    ''' Both the back button and the OK button only hide the panel. Neither one saves or reverts
    ''' anything the user changed on it in this method, so any values typed there stay in their
    ''' controls.
    ''' </summary>
    Private Sub btnVoltarDeduzirICMSdePisConfins_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnVoltarDeduzirICMSdePisConfins.Click, btnOKDeduzirICMSdePisConfins.Click
        pnlDeduzirICMSdePISCOFINS.Visible = False
    End Sub

    ''' <summary>
    ''' Each click flips the help panel's visibility, so a second click hides what the first one
    ''' showed.
    ''' </summary>
    Private Sub btnAjudaBlocoG_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAjudaBlocoG.Click
        pnlAjudaBlocoG.Visible = Not pnlAjudaBlocoG.Visible
    End Sub

    ''' <summary>
    ''' This works the same way as the Block G help toggle: each click shows or hides its panel.
    ''' </summary>
    Private Sub btnAjudaVigenciaExclusaoICMSBasePisCofinsEntradas_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAjudaVigenciaExclusaoICMSBasePisCofinsEntradas.Click
        pnlAjudaVigenciaExclusaoICMSBasePisCofinsEntradas.Visible = Not pnlAjudaVigenciaExclusaoICMSBasePisCofinsEntradas.Visible
    End Sub

    ''' <summary>
    ''' One handler checks all four validity dates when focus leaves them. It runs on LostFocus, so
    ''' it also fires when focus moves to another tab or a toolbar item.
    ''' </summary>
    Private Sub txtDeduzirICMSdePisConfins_Vigencia_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDeduzirICMSdePisConfins_VigenciaInicialEntradas.LostFocus, _
            txtDeduzirICMSdePisConfins_VigenciaFinalEntradas.LostFocus, txtDeduzirICMSdePisConfins_VigenciaInicialSaidas.LostFocus, txtDeduzirICMSdePisConfins_VigenciaFinalSaidas.LostFocus
        ' CType throws if a control other than a MaskedTextBox is ever added to this Handles list.
        Dim Vigencia As MaskedTextBox = CType(sender, MaskedTextBox)
        ' Removing the slashes and trimming the spaces makes a mask with no digits typed count as
        ' empty, so an untouched field raises no warning. Any non-empty text that IsDate rejects
        ' under the current culture triggers the warning, for example a partly filled mask or a
        ' day 31 in a 30-day month. Plain And evaluates both sides, so IsDate runs even when the
        ' field is empty.
        If Vigencia.Text.Replace("/", "").Trim.Length <> 0 And Not IsDate(Vigencia.Text) Then
            ' The message only warns. Focus is not kept in the field and the text is not cleared,
            ' so the invalid value stays for whatever code later reads it.
            MsgBox("Data Inválida!", MsgBoxStyle.Exclamation, "MENSAGEM")
        End If
    End Sub

End Class
