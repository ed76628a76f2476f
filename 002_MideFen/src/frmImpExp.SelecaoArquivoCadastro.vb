' Runs the import/export screen for registry tables. The mode combo (Importar, Exportar, Template)
' decides which controls appear and which registries the second combo lists. The registry combo
' then arranges the filter groups and the grid. The browse button picks the source or target file
' and, for imports, loads the spreadsheet into the grid. Load selects the first mode, which
' rebuilds the registry list and selects its first entry, so both change handlers run in turn and
' reset the grid before any file is chosen.
Imports Microsoft.Office.Interop
Imports System.Runtime.InteropServices
Imports DocumentFormat.OpenXml.Packaging
Imports DocumentFormat.OpenXml.Spreadsheet

Partial Public Class frmImpExp
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Applies per-mode guards before any dialog opens, so an early Exit Sub leaves the path empty
    ''' and all action buttons disabled.
    ''' </summary>
    Private Sub btnBrowse_Click(sender As Object, e As EventArgs) Handles btnBrowse.Click

        ' Any earlier validation or export readiness is dropped, so a new file must pass
        ' validation again before importing.
        btnValidar.Enabled = False
        btnImportar.Enabled = False
        btnValidarEfetivar.Enabled = False
        btnExportar.Enabled = False
        btnExportarCSV.Enabled = False
        btnSalvarInconsitencia.Visible = False

        If cmbImpExp.Text = "Importar" Then

            ' Import is refused when WSProducaoPRD is "S" and the trimmed profile is not "2", "4"
            ' or "5". For example, profile "3" with "S" shows the warning and stops.
            If WSProducaoPRD = "S" And MySettingsPerfilUsuario.Trim <> "2" And MySettingsPerfilUsuario.Trim <> "4" And MySettingsPerfilUsuario.Trim <> "5" Then

                MsgBox("ATENÇÃO: Caixa de Entrada Utiliza Web Services. Se o Web Services de Cadastro é Utilizado, o Cadastro Só Pode ser Gerado Pelo Web Service." & vbNewLine & vbNewLine & "Voce Não poderá Continuar com este Processo!!", vbExclamation, "MENSAGEM")
                Exit Sub

            ElseIf cmbCadastro.Text.Contains("Produtos + Federais + SEFAZ") Or cmbCadastro.Text = "Produtos x CB + Federais + SEFAZ" Then

                MsgBox("Para o Cadastro Completo (Produtos + Federais + SEFAZ ou Produtos x CB + Federais + SEFAZ) somente Funcionalidade de Exportação", vbExclamation, "MENSAGEM")
                Exit Sub

            End If

            ' Only a warning with no exit. Every registry except these three goes on to the dialog
            ' after being told the table will be fully replaced.
            If cmbCadastro.Text <> "Produtos" And cmbCadastro.Text <> "Produtos x EAN Relacionados" And cmbCadastro.Text <> "Produtos x Emitentes" Then
                MsgBox("ATENÇÃO: Todo o Conteudo Anterior da Tabela será EXCLUIDO, e a Tabela Receberá Exclusivamente os Dados que Estarão sendo Importados neste Processo." & vbNewLine & vbNewLine & "Temnha Certeza de que o Conteudo Integrãl da Tabela Desejado se Encontra nesta Planilha que será Importada!", vbExclamation, "MENSAGEM")
            End If

            If cmbCadastro.Text = "Produtos" Or cmbCadastro.Text = "Produtos x EAN Relacionados" Or cmbCadastro.Text = "Impostos Federais" Or cmbCadastro.Text = "Impostos SEFAZ" Then

                If cmbCadastro.Text = "Produtos" Then
                    MsgBox("TODAS AS COLUNAS DA PLANILHA EXCEL DEVEM ESTAR FORMATADAS COMO TEXTO" & vbNewLine, vbCritical, "MENSAGEM")
                End If

                ' The check runs only when a reference box is configured. A blank reference skips
                ' it, and any box may import products.
                If CaixaEntradaBaseRelacionaProduto.Trim.Length <> 0 And CaixaEntrada <> CaixaEntradaBaseRelacionaProduto Then
                    MsgBox("Caixa de Entrada Selecionada Não é a Caixa de Entrada (" & CaixaEntradaBaseRelacionaProduto & ") Usada para Referenciar Todas as Demais." & vbNewLine & vbNewLine & "Operações com Importação envolvendo Produtos estarão Desabilitadas nesta Caixa de Entrada Selecionada.", vbCritical, "MENSAGEM")
                    Exit Sub
                End If

            End If

            ' The empty branch lets "Produtos x Emitentes" go on to the file dialog. The CB/PLU
            ' entry is sent back to "Produtos" instead.
            If cmbCadastro.Text = "Produtos x Emitentes" Then
            ElseIf cmbCadastro.Text = "Produtos com CB e/ou PLU Não Númerico" Then
                MsgBox("Utilize a Opção 'Produtos'", vbExclamation, "MENSAGEM")
                Exit Sub
            End If

            ' Clears the previous name so the dialog does not reopen on the last file.
            ofd.FileName = ""
            ofd.DefaultExt = ""
            ' The "*.XLS*" pattern accepts .xls as well as .xlsx and .xlsm.
            ofd.Filter = "Planilha Excel|*.XLS*"
            If ofd.ShowDialog = Windows.Forms.DialogResult.OK Then
                txtPathPlanilha.Text = ofd.FileName

                Dim x As String
                x = "Deseja Importar para a Grid os Dados da Panilha como especificado:" & vbNewLine
                x &= vbNewLine & "Origem: " & txtPathPlanilha.Text
                x &= vbNewLine & "Destino: Tabela " & cmbCadastro.Text
                x &= vbNewLine & "Dados na Aba: [Plan1$]"
                x &= vbNewLine & "Excel Versão: 2007"
                x &= vbNewLine & vbNewLine & "Continua?"
                If MsgBox(x, vbQuestion + vbYesNo, "MENSAGEM") = vbNo Then
                    txtPathPlanilha.Text = ""
                    btnValidar.Enabled = False
                Else

                    ' Validation is enabled before loading, so it stays enabled even if the
                    ' fallback loader fails.
                    btnValidar.Enabled = True

                    ' If the first loader throws, the second is tried. An exception from the
                    ' second one leaves this handler.
                    Try
                        ImportarPlanilhaExcelGrid()
                    Catch ex As Exception
                        ImportarPlanilhaGrid()
                    End Try

                    ' Whichever loader ran, the InconsitImp column is hidden after the grid is
                    ' filled.
                    DataGridView1.Columns("InconsitImp").Visible = False

                End If

            Else
                txtPathPlanilha.Text = ""
                btnValidar.Enabled = False
            End If

        ElseIf cmbImpExp.Text = "Exportar" Or cmbImpExp.Text = "Template" Then
            sfd.FileName = ""
            sfd.DefaultExt = ""
            ' Three filter entries share one dialog, and both export buttons are enabled whichever
            ' extension the user picks.
            sfd.Filter = "Planilha Excel|*.XLS*|CSV|*.CSV|(texto)|*.TXT"
            If sfd.ShowDialog = Windows.Forms.DialogResult.OK Then
                txtPathPlanilha.Text = sfd.FileName
                btnExportar.Enabled = True
                btnExportarCSV.Enabled = True
            Else
                txtPathPlanilha.Text = ""
                btnExportar.Enabled = False
                btnExportarCSV.Enabled = False
            End If
        End If

        ' Runs for every mode and also after guard exits that skip it, so the counter can lag
        ' behind in those cases.
        If DataGridView1.Rows.Count = 0 Then
            lblContador.Text = "0 linhas."
        Else
            lblContador.Text = DataGridView1.Rows.Count & " linhas."
        End If

    End Sub
    ''' <summary>
    ''' Hides and disables every action control, then shows the ones for the chosen mode and
    ''' rebuilds the registry list.
    ''' </summary>
    Private Sub cmbImpExp_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbImpExp.SelectedIndexChanged

        ' The data source is detached first, because clearing rows on a bound DataGridView throws.
        DataGridView1.DataSource = Nothing
        DataGridView1.Rows.Clear()
        DataGridView1.Columns.Clear()

        btnRefresh.Visible = False
        SeparadorPathPlanilha.Visible = False
        lblPlanilha.Visible = False
        txtPathPlanilha.Visible = False
        btnBrowse.Visible = False
        SeparadorBtnValidar.Visible = False
        btnValidar.Visible = False
        btnSalvarInconsitencia.Visible = False

        btnImportar.Visible = False
        btnValidarEfetivar.Visible = False
        SeparadorbtnImportar.Visible = False
        btnExportar.Visible = False
        btnExportarCSV.Visible = False

        btnMapearColunas.Visible = False

        btnGLANDATA.Visible = False
        SeparadorIntegracao.Visible = False
        btnIntegracao.Visible = False

        btnValidar.Enabled = False
        btnImportar.Enabled = False
        btnValidarEfetivar.Enabled = False
        btnExportar.Enabled = False
        btnExportarCSV.Enabled = False

        ' Moving the old list to its first entry raises the registry handler, which clears the
        ' path, the grid and the filters before the list is rebuilt.
        If cmbCadastro.Items.Count > 0 Then
            cmbCadastro.SelectedIndex = 0
        End If

        If cmbImpExp.Text = "-selecione-" Then Exit Sub

        SeparadorPathPlanilha.Visible = True
        lblPlanilha.Visible = True
        txtPathPlanilha.Visible = True
        btnBrowse.Visible = True
        SeparadorBtnValidar.Visible = True

        If cmbImpExp.Text = "Importar" Then
            lblPlanilha.Text = "Selecione Planilha para Carga:"
            SeparadorbtnImportar.Visible = True
            btnValidar.Visible = True
            btnImportar.Visible = True
            ' After the reset above, the registry combo usually sits on "-selecione-", so this
            ' rarely applies. The registry handler sets this button again on every pick.
            If cmbCadastro.Text = "Produtos" Or cmbCadastro.Text = "Produtos x EAN Relacionados" Then
                btnValidarEfetivar.Visible = True
            End If

        ElseIf cmbImpExp.Text = "Exportar" Or cmbImpExp.Text = "Template" Then
            btnRefresh.Visible = True
            lblPlanilha.Text = "Selecione Planilha para Salvar:"
            btnExportar.Visible = True
            btnExportarCSV.Visible = True
        End If

        ' A screen opened only for export offers just "Produtos x Emitentes".
        If TelaOrigem = "SomenteExportarINTE" Then

            cmbCadastro.Items.Clear()
            cmbCadastro.Items.Add("-selecione-")
            cmbCadastro.Items.Add("Produtos x Emitentes")

        Else

            cmbCadastro.Items.Clear()
            cmbCadastro.Items.Add("-selecione-")
            cmbCadastro.Items.Add("Participante")
            cmbCadastro.Items.Add("Produtos")
            cmbCadastro.Items.Add("Produtos x Emitentes")
            cmbCadastro.Items.Add("Produtos x EAN Relacionados")
            cmbCadastro.Items.Add("Produtos com CB e/ou PLU Não Númerico")
            cmbCadastro.Items.Add("Produtos Simplificado para Clientes Sem Revisão")
            cmbCadastro.Items.Add("Impostos Federais")
            cmbCadastro.Items.Add("Impostos SEFAZ")
            cmbCadastro.Items.Add("Cadastro Ativo Imobilizado")

            ' From the GADGETS screen, the four Parametros Fiscais entries are left out.
            If TelaOrigem <> "GADGETS" Then
                cmbCadastro.Items.Add("Parametros Fiscais PIS/COFINS")
                cmbCadastro.Items.Add("Parametros Fiscais IPI")
                cmbCadastro.Items.Add("Parametros Fiscais ICMS")
                cmbCadastro.Items.Add("Parametros Fiscais ICMS-SN")
            End If

            ' The combined and layout exports are added only for Exportar, not Template. The
            ' import guard in the browse handler rejects the combined ones as well.
            If cmbImpExp.Text = "Exportar" Then
                cmbCadastro.Items.Add("Produtos + Federais + SEFAZ")
                cmbCadastro.Items.Add("Produtos + Federais + SEFAZ (Simplificado)")
                cmbCadastro.Items.Add("Produtos x CB + Federais + SEFAZ")
                cmbCadastro.Items.Add("Produtos - Dados Fiscais Layout Arius")
                cmbCadastro.Items.Add("Produtos - Layout HipCom")
                ' The dashes line is a selectable entry. Picking it in export mode matches none of
                ' the registry branches, so all filter groups show but stay disabled.
                cmbCadastro.Items.Add("--------")
                cmbCadastro.Items.Add("Revisão Tributária – Industria LR")
                cmbCadastro.Items.Add("Revisão Tributária – Atacado LR")
                cmbCadastro.Items.Add("Revisão Tributária – Varejo LR")
                cmbCadastro.Items.Add("Revisão Tributária – Industria LP")
                cmbCadastro.Items.Add("Revisão Tributária – Atacado LP")
                cmbCadastro.Items.Add("Revisão Tributária – Varejo LP")
                cmbCadastro.Items.Add("Revisão Tributária - Simples Nacional")
            End If

        End If

        ' After Items.Clear the index is -1, so setting 0 changes it and raises the registry
        ' handler again for the new list.
        cmbCadastro.SelectedIndex = 0

    End Sub
    ''' <summary>
    ''' Resets the path, grid and integration buttons on every pick, then, for Exportar or Template
    ''' only, lays out and enables the filter groups the chosen registry uses.
    ''' </summary>
    Private Sub cmbCadastro_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbCadastro.SelectedIndexChanged

        txtPathPlanilha.Text = ""
        ProgressBar1.Visible = False
        lblUltimoRegistro.Visible = False
        ' Validate-and-commit appears only for product or related-EAN imports, and it is
        ' recomputed on every pick.
        btnValidarEfetivar.Visible = (cmbImpExp.Text = "Importar" And (cmbCadastro.Text = "Produtos" Or cmbCadastro.Text = "Produtos x EAN Relacionados"))
        btnMapearColunas.Visible = False

        btnGLANDATA.Visible = False
        SeparadorIntegracao.Visible = False
        btnIntegracao.Visible = False

        DataGridView1.DataSource = Nothing
        DataGridView1.Rows.Clear()
        DataGridView1.Columns.Clear()

        ' This is the import layout. Export and Template move the grid down to 105 and shorten it
        ' to leave room for the filter groups.
        DataGridView1.Left = 0
        DataGridView1.Top = 33
        DataGridView1.Height = 575

        ' The chapter combo returns to its first entry whenever it has items, so an old NCM filter
        ' does not carry over.
        If cmbNCMCapitulo.Items.Count <> 0 Then
            cmbNCMCapitulo.SelectedIndex = 0
        End If

        If cmbCadastro.Text = "-selecione-" Then Exit Sub

        If cmbImpExp.Text = "Exportar" Or cmbImpExp.Text = "Template" Then

            ' Every group starts disabled with both tax checkboxes cleared. Each branch below then
            ' enables only what its registry filters on.
            grpNCM.Enabled = False
            grpLetras.Enabled = False
            grpImpostos.Enabled = False
            chkFiltroImpostosCom.Checked = False
            chkFiltroImpostosSem.Checked = False

            grpNCM.Left = 0
            grpNCM.Top = 33

            grpLetras.Left = 612
            grpLetras.Top = 33

            grpImpostos.Left = 931
            grpImpostos.Top = 33

            DataGridView1.Left = 0
            DataGridView1.Top = 105
            DataGridView1.Height = 500

            If cmbImpExp.Text = "Exportar" Then
                btnMapearColunas.Visible = True
            End If

            If cmbCadastro.Text = "Participante" Then
                grpLetras.Enabled = True
            ElseIf cmbCadastro.Text = "Produtos" Then
                ' Index -1 leaves no chapter selected, so the product export starts without an NCM
                ' choice.
                cmbNCMCapitulo.SelectedIndex = -1
                grpNCM.Enabled = True
                grpLetras.Enabled = True
            ElseIf cmbCadastro.Text = "Produtos + Federais + SEFAZ" Or cmbCadastro.Text = "Produtos x CB + Federais + SEFAZ" Or cmbCadastro.Text = "Produtos + Federais + SEFAZ (Simplificado)" _
                Or cmbCadastro.Text = "Revisão Tributária – Atacado LP" Or cmbCadastro.Text = "Revisão Tributária – Industria LP" Or cmbCadastro.Text = "Revisão Tributária – Varejo LP" _
                Or cmbCadastro.Text = "Revisão Tributária - Simples Nacional" _
                Or cmbCadastro.Text = "Revisão Tributária – Atacado LR" Or cmbCadastro.Text = "Revisão Tributária – Industria LR" _
                Or cmbCadastro.Text = "Produtos - Dados Fiscais Layout Arius" _
                Or cmbCadastro.Text = "Produtos Simplificado para Clientes Sem Revisão" _
                Or cmbCadastro.Text = "Produtos - Layout HipCom" _
                Or cmbCadastro.Text = "Revisão Tributária – Varejo LR" Then
                ' The combined and review exports also show the GLANDATA button. Integration is
                ' added only in Exportar mode.
                cmbNCMCapitulo.SelectedIndex = -1
                grpNCM.Enabled = True
                grpLetras.Enabled = True
                btnGLANDATA.Visible = True
                If cmbImpExp.Text = "Exportar" Then
                    SeparadorIntegracao.Visible = True
                    btnIntegracao.Visible = True
                End If
            ElseIf cmbCadastro.Text = "Produtos x Emitentes" Then
                grpNCM.Enabled = False
                grpLetras.Enabled = False
                If TelaOrigem = "GADGETS" Then
                    grpLetras.Enabled = False
                End If
            ElseIf cmbCadastro.Text = "Produtos x EAN Relacionados" Then
                grpNCM.Enabled = False
                grpLetras.Enabled = False
            ElseIf cmbCadastro.Text = "Impostos Federais" Then
                ' Both tax checkboxes start checked for the two tax registries.
                grpNCM.Enabled = True
                grpLetras.Enabled = True
                grpImpostos.Enabled = True
                chkFiltroImpostosCom.Checked = True
                chkFiltroImpostosSem.Checked = True
            ElseIf cmbCadastro.Text = "Impostos SEFAZ" Then
                grpNCM.Enabled = True
                grpLetras.Enabled = True
                grpImpostos.Enabled = True
                chkFiltroImpostosCom.Checked = True
                chkFiltroImpostosSem.Checked = True
            End If

            ' The groups are visible for every export or template registry, even when all of them
            ' are disabled.
            grpNCM.Visible = True
            grpLetras.Visible = True
            grpImpostos.Visible = True
        Else
            grpNCM.Visible = False
            grpLetras.Visible = False
            grpImpostos.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Fills the mode list (only "Exportar" when opened as "SomenteExportarINTE") and the NCM
    ''' chapters; the registry list follows the chosen mode.
    ''' </summary>
    Private Sub frmImpExp_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Computed once here and kept in the form field for the rest of the session.
        UsarBaseFisicaSPED = Funcoes.UsarBaseFisicaSPED(PRD, INTE, TSPED, "")
        cmbImpExp.Items.Clear()
        cmbImpExp.Items.Add("-selecione-")
        ' Importar and Template are skipped for the export-only screen, so there Exportar sits at
        ' index 1.
        If TelaOrigem <> "SomenteExportarINTE" Then cmbImpExp.Items.Add("Importar")
        cmbImpExp.Items.Add("Exportar")
        If TelaOrigem <> "SomenteExportarINTE" Then cmbImpExp.Items.Add("Template")
        ' This instance is used only to fill the NCM chapter combo. CaixaEntrada is set before the
        ' call so the fill uses the current box.
        Dim Produto As New Produtos(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)
        Produto.CaixaEntrada = CaixaEntrada
        Produto.PopulaComboNCM(cmbNCMCapitulo, "")
        ' Selecting the placeholder raises the mode handler, which cascades into the registry
        ' handler.
        cmbImpExp.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Esc closes the screen; Ctrl+V in the grid pastes the clipboard text into every selected cell.
    ''' </summary>
    Private Sub frmImpExp_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.Control And e.KeyCode = Keys.V And ActiveControl Is DataGridView1 Then
            ' Every selected cell gets the whole clipboard text. Two copied lines land together in
            ' each cell, not split across rows.
            For i As Integer = 0 To DataGridView1.SelectedCells.Count - 1
                DataGridView1.SelectedCells(i).Value = Clipboard.GetText
            Next
        End If
    End Sub

End Class
