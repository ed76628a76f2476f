' Loads a selected service invoice from the list grid into the editing fields, drives the
' withholding (PIS/COFINS/CSLL) controls and handles two toolbar actions. Seleciona_Linha builds
' an NFServico from the competence month and the row's key cells, fills a DataSet through
' PopulaDadosGeralNF, then syncs combos, text boxes, retention checkboxes and the items grid
' before locking key fields and clearing PerguntarSalvar. The manual-retention handler switches
' the retention boxes between editable defaults and locked zeros. The XML import checks the
' connection and municipal registration, asks for a folder, and hands the rows parsed by RFDNFS to
' Salvar_Registros.
Imports MideFen.FuncoesGlobais
Imports RalvaNia.RalvaNia
Imports CrystalDecisions.CrystalReports.Engine
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.ComponentModel

Partial Public Class frmNFServico
    Inherits System.Windows.Forms.Form

#Region "Declaração de Variáveis"

#End Region

#Region "Componentes Gerados Pelo Designer (ocultar para melhor desempenho)"

#End Region
    
#Region "Eventos do Form Fora do Designer (alterar apenas quando necessário)"

    ''' <summary>
    ''' Linha is a row index of DataGridView1. Any error, such as a null cell making Value.ToString
    ''' fail, is shown in a message box, and the steps after the Try still run, so key fields get
    ''' locked and PerguntarSalvar is cleared even when loading failed.
    ''' </summary>
    Private Sub Seleciona_Linha(ByVal Linha As Integer)
        Try
            Me.Cursor = Cursors.WaitCursor

            ' The invoice object is scoped to the year and month of txtCompetencia; the seven
            ' cells read next identify the invoice to load.
            Dim ObjNotaFiscalServico As New NFServico(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED, txtCompetencia.Value.Year, txtCompetencia.Value.Month, CaixaEntrada, TSPED)
            ObjNotaFiscalServico.CaixaEntrada = CaixaEntrada
            ObjNotaFiscalServico.IND_OPER = DataGridView1.Rows(Linha).Cells("IND_OPER").Value.ToString.Trim
            ObjNotaFiscalServico.IND_EMIT = DataGridView1.Rows(Linha).Cells("IND_EMIT").Value.ToString.Trim
            ObjNotaFiscalServico.COD_PART = DataGridView1.Rows(Linha).Cells("COD_PART").Value.ToString.Trim
            ObjNotaFiscalServico.COD_SIT = DataGridView1.Rows(Linha).Cells("COD_SIT").Value.ToString.Trim
            ObjNotaFiscalServico.SER = DataGridView1.Rows(Linha).Cells("SER").Value.ToString.Trim
            ObjNotaFiscalServico.OSUB = DataGridView1.Rows(Linha).Cells("SUB").Value.ToString.Trim
            ' The document number comes from the NUM_DOC_EXCLUIR column of the list grid.
            ObjNotaFiscalServico.NUM_DOC = DataGridView1.Rows(Linha).Cells("NUM_DOC_EXCLUIR").Value.ToString.Trim
            ' Item columns are created before the DataSet is bound at the end, so the binding
            ' finds them in place.
            ObjNotaFiscalServico.CriaColunasDataGridItens(Me.DataGridItens)

            Dim Retorno As New DataSet
            ' Every property read after this point, except the seven keys set above, is taken from
            ' the object after this call. The code below expects Retorno to contain a TabItens
            ' table.
            ObjNotaFiscalServico.PopulaDadosGeralNF(Retorno, Me.BaseSPED)

            ' Each combo's items begin with their code, so the loops compare a fixed-length
            ' prefix: 1 character for IND_OPER, IND_EMIT and IND_PGTO, 2 for COD_SIT and
            ' CodContribuicao, 3 for CodCred, 8 for COD_ATIV_ECON. For example, if IND_OPER is
            ' "1", the first item whose text starts with "1" is selected. With no match, the
            ' selection is left as it was.
            For ContadorI = 0 To cmbIND_OPER.Items.Count - 1
                If Mid(cmbIND_OPER.Items(ContadorI).ToString, 1, 1) = ObjNotaFiscalServico.IND_OPER Then
                    cmbIND_OPER.SelectedIndex = ContadorI
                    Exit For
                End If
            Next
            For ContadorI = 0 To cmbIND_EMIT.Items.Count - 1
                If Mid(cmbIND_EMIT.Items(ContadorI).ToString, 1, 1) = ObjNotaFiscalServico.IND_EMIT Then
                    cmbIND_EMIT.SelectedIndex = ContadorI
                    Exit For
                End If
            Next
            For ContadorI = 0 To cmbCOD_SIT.Items.Count - 1
                If Mid(cmbCOD_SIT.Items(ContadorI).ToString, 1, 2) = ObjNotaFiscalServico.COD_SIT Then
                    cmbCOD_SIT.SelectedIndex = ContadorI
                    Exit For
                End If
            Next
            For ContadorI = 0 To cmbIND_PGTO.Items.Count - 1
                If Mid(cmbIND_PGTO.Items(ContadorI).ToString, 1, 1) = ObjNotaFiscalServico.IND_PGTO Then
                    cmbIND_PGTO.SelectedIndex = ContadorI
                    Exit For
                End If
            Next
            For ContadorI = 0 To cmbCodContribuicao.Items.Count - 1
                If Mid(cmbCodContribuicao.Items(ContadorI).ToString, 1, 2) = ObjNotaFiscalServico.CodContribuicao Then
                    cmbCodContribuicao.SelectedIndex = ContadorI
                    Exit For
                End If
            Next
            ' The credit code is chosen only when the invoice has items and the first item's
            ' CST_PIS is not "70"; otherwise cmbCodCred keeps its previous selection. A missing
            ' TabItens table makes this line throw into the Catch.
            If Retorno.Tables("TabItens").Rows.Count > 0 Then
                For ContadorI = 0 To cmbCodCred.Items.Count - 1
                    If Mid(cmbCodCred.Items(ContadorI).ToString, 1, 3) = ObjNotaFiscalServico.CodCred And Retorno.Tables("TabItens").Rows(0)("CST_PIS").ToString <> "70" Then
                        cmbCodCred.SelectedIndex = ContadorI
                        Exit For
                    End If
                Next
            End If
            For ContadorI = 0 To cmbCOD_ATIV_ECON.Items.Count - 1
                If Mid(cmbCOD_ATIV_ECON.Items(ContadorI).ToString, 1, 8) = ObjNotaFiscalServico.COD_ATIV_ECON Then
                    cmbCOD_ATIV_ECON.SelectedIndex = ContadorI
                    Exit For
                End If
            Next


            Me.txtCOD_PART.Text = ObjNotaFiscalServico.COD_PART
            ' The lost-focus handler is called directly with Nothing arguments to run its
            ' participant processing for the code just loaded.
            txtCOD_PART_LostFocus(Nothing, Nothing)

            Me.txtSER.Text = ObjNotaFiscalServico.SER
            Me.txtSUB.Text = ObjNotaFiscalServico.OSUB

            Me.txtNUM_DOC.Text = ObjNotaFiscalServico.NUM_DOC
            Me.txtCHV_NFSE.Text = ObjNotaFiscalServico.CHV_NFSE
            Me.txtDiscriminacao.Text = ObjNotaFiscalServico.Discriminacao
            Me.txtDT_DOC.Text = ObjNotaFiscalServico.DT_DOC
            Me.txtDT_EXE_SERV.Text = ObjNotaFiscalServico.DT_EXE_SERV
            Me.txtDT_PGTO.Text = ObjNotaFiscalServico.DT_PGTO

            Me.txtVL_DOC.Text = ObjNotaFiscalServico.VL_DOC
            Me.txtVL_DESC.Text = ObjNotaFiscalServico.VL_DESC
            Me.txtVL_BC_PIS.Text = ObjNotaFiscalServico.VL_BC_PIS
            Me.txtVL_PIS.Text = ObjNotaFiscalServico.VL_PIS
            Me.txtVL_BC_COFINS.Text = ObjNotaFiscalServico.VL_BC_COFINS
            Me.txtVL_COFINS.Text = ObjNotaFiscalServico.VL_COFINS
            Me.txtVL_ISS.Text = ObjNotaFiscalServico.VL_ISS

            Me.txtVL_IRRF_RET.Text = ObjNotaFiscalServico.VL_IRRF_RET
            Me.txtISS_RET.Text = ObjNotaFiscalServico.ISS_RET
            Me.txtVL_INSS_RET.Text = ObjNotaFiscalServico.VL_INSS_RET
            ' Val only reads a dot as the decimal separator, so commas are replaced first; "12,50"
            ' becomes 12.5. The total must be ready here because the "N" branch below tests it.
            txtTotalPCC.Text = Format(Val(ObjNotaFiscalServico.VL_PIS_RET.Replace(",", ".")) + Val(ObjNotaFiscalServico.VL_COFINS_RET.Replace(",", ".")) + Val(ObjNotaFiscalServico.VL_CSLL_RET.Replace(",", ".")), "###########0.00")

            ' "M" selects manual retention and "A" automatic. "N" with a positive PCC total is
            ' also treated as automatic; anything else unchecks automatic calculation. Each
            ' handler is called explicitly because setting Checked raises CheckedChanged only when
            ' the value actually changes.
            If ObjNotaFiscalServico.TipoRetencao = "M" Then
                chkRetencoesManuais.Checked = True
                Call chkRetencoesManuais_CheckedChanged(Nothing, Nothing)
            ElseIf ObjNotaFiscalServico.TipoRetencao = "A" Then
                chkCalculaRetencao.Checked = True
                Call chkCalculaRetencao_CheckedChanged(Nothing, Nothing)
            ElseIf (ObjNotaFiscalServico.TipoRetencao = "N" And Val(txtTotalPCC.Text.Replace(",", ".")) > 0) Then
                chkCalculaRetencao.Checked = True
                Call chkCalculaRetencao_CheckedChanged(Nothing, Nothing)
            Else
                chkCalculaRetencao.Checked = False
                Call chkCalculaRetencao_CheckedChanged(Nothing, Nothing)
            End If
            ' The handlers above overwrite these boxes (defaults from VL_DOC, or 0.00), so the
            ' stored retentions are written back afterwards and the total is recomputed from them.
            txtVL_PIS_RET.Text = ObjNotaFiscalServico.VL_PIS_RET
            txtVL_COFINS_RET.Text = ObjNotaFiscalServico.VL_COFINS_RET
            txtVL_CSLL_RET.Text = ObjNotaFiscalServico.VL_CSLL_RET
            txtTotalPCC.Text = Format(Val(ObjNotaFiscalServico.VL_PIS_RET.Replace(",", ".")) + Val(ObjNotaFiscalServico.VL_COFINS_RET.Replace(",", ".")) + Val(ObjNotaFiscalServico.VL_CSLL_RET.Replace(",", ".")), "###########0.00")

            Me.txtNatRecPIS.Text = ObjNotaFiscalServico.NatRecPIS
            Me.txtNatRecPIS.Text = ObjNotaFiscalServico.NatRecPIS
            Me.txtNatRecCOFINS.Text = ObjNotaFiscalServico.NatRecCOFINS

            Me.txtAliq_Iss.Text = ObjNotaFiscalServico.Aliq_ISS
            Me.txtCod_Servico.Text = ObjNotaFiscalServico.Cod_Servico

            ' The service-code lookup runs only while the first tab is showing.
            If tabDadosNF.SelectedIndex = 0 Then
                txtCod_Servico_LostFocus(Nothing, Nothing)
            End If


            ' The items grid is bound to the TabItens table of the DataSet, and the gross total is
            ' recalculated from the bound items.
            If Retorno.Tables.Count > 0 Then
                Me.DataGridItens.DataSource = Retorno
                Me.DataGridItens.DataMember = "TabItens"

                Call CalculaTotalBrutoNota(False)
            End If

            ' Formatting runs after binding so that it applies to the columns now holding data.
            FormataDataGridItens()

        Catch ex As Exception
            MsgBox("Mensagem do Processamento: " & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "MENSAGEM")
        Finally
            Me.Cursor = Cursors.Default
        End Try

        ' These two lines are outside the Try, so an exception raised here is not caught by the
        ' handler above.
        TrataCamposChave(True)
        PerguntarSalvar = False
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridView1.CellContentClick
        If DataGridView1.CurrentRow Is Nothing Or modoBackground = True Then
            Exit Sub
        End If

    End Sub


    ''' <summary>
    ''' Checking manual retention clears automatic calculation, unlocks the four boxes and fills
    ''' default retentions of 0.65%, 3% and 1% of txtVL_DOC. Unchecking locks the boxes and zeroes
    ''' them.
    ''' </summary>
    Private Sub chkRetencoesManuais_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkRetencoesManuais.CheckedChanged
        If chkRetencoesManuais.Checked = True Then
            chkCalculaRetencao.Checked = False
            Me.txtVL_PIS_RET.Enabled = True
            Me.txtVL_COFINS_RET.Enabled = True
            Me.txtVL_CSLL_RET.Enabled = True
            Me.txtTotalPCC.Enabled = True
            Me.txtVL_PIS_RET.ReadOnly = False
            Me.txtVL_COFINS_RET.ReadOnly = False
            Me.txtVL_CSLL_RET.ReadOnly = False
            Me.txtTotalPCC.ReadOnly = False
            ' Example: txtVL_DOC "1000,00" gives 6.50 PIS, 30.00 COFINS and 10.00 CSLL, for a
            ' total of 46.50.
            Me.txtVL_PIS_RET.Text = Format(Val(txtVL_DOC.Text.Replace(",", ".")) * 0.0065, "###########0.00")
            Me.txtVL_COFINS_RET.Text = Format(Val(txtVL_DOC.Text.Replace(",", ".")) * 0.03, "###########0.00")
            Me.txtVL_CSLL_RET.Text = Format(Val(txtVL_DOC.Text.Replace(",", ".")) * 0.01, "###########0.00")
            txtTotalPCC.Text = Format(Val(txtVL_PIS_RET.Text.Replace(",", ".")) + Val(txtVL_COFINS_RET.Text.Replace(",", ".")) + Val(txtVL_CSLL_RET.Text.Replace(",", ".")), "###########0.00")
        Else
            Me.txtVL_PIS_RET.Enabled = False
            Me.txtVL_COFINS_RET.Enabled = False
            Me.txtVL_CSLL_RET.Enabled = False
            Me.txtTotalPCC.Enabled = False
            Me.txtVL_PIS_RET.ReadOnly = True
            Me.txtVL_COFINS_RET.ReadOnly = True
            Me.txtVL_CSLL_RET.ReadOnly = True
            Me.txtTotalPCC.ReadOnly = True
            Me.txtVL_PIS_RET.Text = "0.00"
            Me.txtVL_COFINS_RET.Text = "0.00"
            Me.txtVL_CSLL_RET.Text = "0.00"
            ' With all three boxes at "0.00", the total always formats as "0.00".
            txtTotalPCC.Text = Format(Val(txtVL_PIS_RET.Text.Replace(",", ".")) + Val(txtVL_COFINS_RET.Text.Replace(",", ".")) + Val(txtVL_CSLL_RET.Text.Replace(",", ".")), "###########0.00")
        End If
    End Sub

    ''' <summary>
    ''' The permission flag must be "S" and the connection must not be the historical database. Once
    ''' both checks pass, the handler always ends by telling the user the received-notes web service
    ''' is not available.
    ''' </summary>
    Private Sub btnWSGinfesRecebidas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWSGinfesRecebidas.Click
        If MySettingsPermNotaServico <> "S" Then
            MsgBox("Voce Não Tem Permissão Para Manutenção de Notas de Serviço.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "MENSAGEM")
            Exit Sub
        ElseIf MySettingsEstaServidorHistorico = "S" Then
            MsgBox("Esta Conexão é com o Database Histórico. Funcionalidade Não Disponível!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "MENSAGEM")
            Exit Sub
        End If

        MsgBox("Funcionalidade para Notas Recebidas (Serviços Tomados) Ainda Não é Disponibilizado pela GINFES via Web Services!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "MENSAGEM")
    End Sub

    ''' <summary>
    ''' Import is refused on the historical database and when the inbox has no municipal
    ''' registration.
    ''' </summary>
    Private Sub btnImportarArquivosXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImportarArquivosXML.Click
        If MySettingsEstaServidorHistorico = "S" Then
            MsgBox("Esta Conexão é com o Database Histórico. Funcionalidade Não Disponível!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "MENSAGEM")
            Exit Sub
        ElseIf InscricaoMunicipal.Trim.Length = 0 Then
            MsgBox("A inscrição municipal não está cadastrada na Caixa de Entrada!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "MENSAGEM")
            Exit Sub
        End If


        Dim DiretorioImportar As String = ""

        Dim ObjFolderBrowserDialog As New System.Windows.Forms.FolderBrowserDialog
        ObjFolderBrowserDialog.Description = "Diretorio Para Ler os XMLs da NFSe a Serem Importados"
        If ObjFolderBrowserDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            DiretorioImportar = ObjFolderBrowserDialog.SelectedPath.Trim
        Else
            ' Cancelling the folder dialog ends the import without changes.
            Exit Sub
        End If

        ' Answering No cancels the import. Any other answer goes on to process the chosen folder.
        If MsgBox("Importar os XMLs de NFSe da pasta abaixo: " & vbNewLine & vbNewLine & DiretorioImportar & vbNewLine & vbNewLine & "CONFIRMA ?", MsgBoxStyle.YesNo + MsgBoxStyle.OkOnly, "MENSAGEM") = vbNo Then
            Exit Sub
        End If

        ' The centralizing connection string fills both the second and third constructor
        ' arguments.
        Dim ObjRFDNFS As New RFDNFS(Me.MySettingsConnectionStringMYGASGER, Me.MySettingsConnectionStringCENTRALIZADOR, Me.MySettingsConnectionStringCENTRALIZADOR, Me.CaixaEntrada)

        Try
            ' The import table is created before any XML is parsed, so the processor has somewhere
            ' to put its rows.
            ObjRFDNFS.CriarTabelaImportacaoGINFES()

            Dim TotalItensPuladosPorPrestadorAtomador As Integer = 0
            ' The counter holds the number of records skipped because the inbox is neither
            ' provider nor taker in a file; the message below reports it.
            ObjRFDNFS.ProcessarArquivosXML(DiretorioImportar, TotalItensPuladosPorPrestadorAtomador)

            ' An empty result table ends the import with that message, and nothing is saved.
            If ObjRFDNFS.TabelaRFDNFS.Rows.Count = 0 Then
                MsgBox("Nenhuma NFS-e Retornada para o Período de Datas Processado!" & vbCrLf & vbCrLf & "Encontrado(s) " & TotalItensPuladosPorPrestadorAtomador & " registro(s) ignorado(s) porque a Caixa de Entrada Não é Prestador ou Tomador no(s) arquivo(s) processado(s).", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "MENSAGEM")
                Exit Sub
            End If

            ' Only parsed rows reach the save routine. Errors from creation, parsing or saving are
            ' shown under the "ERRO" title.
            Call Salvar_Registros(ObjRFDNFS, "X", Nothing, "P")

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "ERRO")
        End Try

    End Sub


#End Region

#Region "Eventos dos Outros Componentes do Form (alterar apenas quando necessário)"

#End Region

End Class
