' Loads one fiscal note, chosen in the main grid, into this form, and handles a few actions on the
' loaded note. A cell click reads the row's series, number, issuer and access key and has an
' ArquivoNF1 load the note's header, totals, items and invoices. It then binds the items grid and
' copies each loaded value into its control, and for non-NFP notes also fills the Sefaz events and
' time-line grids. The XML viewer, the GNRE calculation and the Sefaz event query work on what
' that click left in the controls and grids, so the click must come first. The Suframa focus
' handler is also called during the load to enable or clear the Suframa fields.
Imports RaldaTor.RFDMonitorWS
Imports MideFen
Imports MideFen.MontaTelas
Imports MideFen.TORROREXMonitorFuncoes
Imports MideFen.ArquivoNF1
Imports MideFen.ListaNFEDes
Imports MideFen.NFEEVE
Imports System.IO.File
Imports System.Xml
Imports System.Data.SqlClient
Imports MideFen.BDRFD
Imports MideFen.InfoGeralNF
Imports MideFen.InfoCobranca
Imports MideFen.InfoItens
Imports MideFen.InfoDuplicata
Imports MideFen.OBRF
Imports MideFen.TipoTributo
Imports MideFen.CorrecaoEstoqueNota
Imports MideFen.ConsultaNFE
Imports MideFen.ManifestacaoDest

Partial Public Class frmNF
    Inherits System.Windows.Forms.Form


    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick

        ' A click on the column header arrives with RowIndex -1; returning here keeps the
        ' Rows(...) lookups below from failing.
        If e.RowIndex < 0 Then Exit Sub

        ' Rows of inutilized numbers carry only series, number and date, so those are copied and
        ' the method returns before LimpaTela. The rest of the screen keeps whatever it held
        ' before the click.
        If cmbStatus.Text = "I-Números Inutilizados" Then
            txtSerie.Text = DataGridView1.Rows(e.RowIndex).Cells("Serie").Value.ToString.Trim
            txtNumero.Text = DataGridView1.Rows(e.RowIndex).Cells("NumeroNFE").Value.ToString.Trim
            txtNumeroNFE.Text = DataGridView1.Rows(e.RowIndex).Cells("NumeroNFE").Value.ToString.Trim
            txtDataEmissao.Value = Format(CDate(DataGridView1.Rows(e.RowIndex).Cells("DataInutilizacao").Value.ToString.Trim), "dd/MM/yyyy")
            txtDataEntradaSaida.Text = Format(CDate(DataGridView1.Rows(e.RowIndex).Cells("DataInutilizacao").Value.ToString.Trim), "dd/MM/yyyy")
            Exit Sub
        End If

        ' The screen is cleared before loading, so fields the loaded note leaves untouched do not
        ' show values from the previously selected note.
        LimpaTela(sender, e)

        Try
            Cursor = Cursors.WaitCursor
            ' Series and number go into the text boxes first because the loader below reads them
            ' back from there. They are reformatted with leading zeros once loading ends.
            txtSerie.Text = DataGridView1.Rows(e.RowIndex).Cells("Serie").Value.ToString.Trim
            txtNumero.Text = DataGridView1.Rows(e.RowIndex).Cells("Numero").Value.ToString.Trim
            Dim ArquivoNF As New ArquivoNF1
            ArquivoNF.DB.ConnectionString = My.Settings.ConnectionStringDB
            ArquivoNF.Serie = txtSerie.Text
            ArquivoNF.Numero = txtNumero.Text
            ArquivoNF.CNPJCPFEmitente = DataGridView1.Rows(e.RowIndex).Cells("CNPJCPFEmitente").Value.ToString.Trim
            ' For NFP notes the grid's NumeroNFE and ChaveAcessoNFE cells are not read, so the
            ' loader gets only series, number and issuer.
            If NFP = False Then
                ArquivoNF.NumeroNFE = DataGridView1.Rows(e.RowIndex).Cells("NumeroNFE").Value.ToString.Trim
                ArquivoNF.ChaveAcessoNFE = DataGridView1.Rows(e.RowIndex).Cells("ChaveAcessoNFE").Value.ToString.Trim
            End If

            ' The item grid's columns are built before the data is loaded; the loop below relies
            ' on them to find the columns missing from the loaded table.
            ArquivoNF.CriaColunasDataGridItens(DataGridItens, False, True)

            Dim DadosGridItens As DataSet, DadosGridFaturas As DataGridView
            DadosGridItens = New DataSet
            DadosGridFaturas = New DataGridView
            Dim Dados As New DataSet
            ' The loader fills Dados, the items DataSet and the visible DataGridFaturas;
            ' DadosGridFaturas is a grid created only for this call and never placed on the form.
            ArquivoNF.PopulaDadosGeralNF(Dados, DadosGridItens, DataGridFaturas, DadosGridFaturas, False, False, "S", Identificacao, "", "", "", "", "N")
            ' The grid's columns that the load does not fill (those the GNRE calculation writes) are
            ' added to its table, so the calculated values reach the table the GNRE screen shows.
            For Each Coluna As DataGridViewColumn In DataGridItens.Columns
                If Not DadosGridItens.Tables("TabItens").Columns.Contains(Coluna.DataPropertyName) Then DadosGridItens.Tables("TabItens").Columns.Add(Coluna.DataPropertyName)
            Next

            ' Binding happens after the missing columns are added, so the grid binds to every
            ' column it declares.
            DataGridItens.DataSource = DadosGridItens
            DataGridItens.DataMember = "TabItens"

            txtChaveAcessoNFE.Text = ArquivoNF.ChaveAcessoNFE
            txtDataEmissao.Text = ArquivoNF.DataEmissao
            txtDataEntradaSaida.Text = ArquivoNF.DataEntradaSaida
            ' The CheckedChanged handlers are called directly because WinForms raises
            ' CheckedChanged only when the state changes. If the option was already checked, its
            ' handler would otherwise not run for this note.
            If ArquivoNF.TipoEntrada = True Then
                optE.Checked = True
                optE_CheckedChanged(sender, e)

            ElseIf ArquivoNF.TipoSaida = True Then
                optS.Checked = True
                optS_CheckedChanged(sender, e)

            End If

            If NFP = False Then
                ' Val drops non-numeric text before padding, so series "1" shows as "001", number
                ' "123" as "00000123", and the NF-e number gets nine digits. NFP series are shown
                ' as stored.
                txtSerie.Text = Format(Val(ArquivoNF.Serie), "000")
            Else
                txtSerie.Text = ArquivoNF.Serie
            End If
            txtNumero.Text = Format(Val(ArquivoNF.Numero), "00000000")
            txtNumeroNFE.Text = Format(Val(ArquivoNF.NumeroNFE), "000000000")
            txtDataEmissao.Value = ArquivoNF.DataEmissao
            txtDataEntradaSaida.Text = ArquivoNF.DataEntradaSaida
            ' FindString matches the first item that starts with the given text and returns -1
            ' when none does, which leaves the combo with no selection.
            cmbCFOP.SelectedIndex = cmbCFOP.FindString(ArquivoNF.CFOP)
            If ArquivoNF.IndPres <> "" Then
                Me.cmbIndPres.SelectedIndex = Me.cmbIndPres.FindString(ArquivoNF.IndPres)
            End If
            If ArquivoNF.IndFinal <> "" Then
                Me.cmbIndFinal.SelectedIndex = Me.cmbIndFinal.FindString(ArquivoNF.IndFinal)
            End If
            txtNaturezaOperacao.Text = ArquivoNF.NaturezaOperacao.Trim
            ' When the stored purpose matches no item's value, SelectedIndex stays -1, and the
            ' first item is selected as a fallback.
            cmbFinalidadeNFE.SelectedValue = ArquivoNF.FinalidadeNFE.Trim
            If cmbFinalidadeNFE.SelectedIndex = -1 Then
                cmbFinalidadeNFE.SelectedIndex = 0
            End If

            ' ** Implementação 110-II (15/04/2014)
            cmbIND_FRT.SelectedIndex = IIf(ArquivoNF.EmitenteTransp = "", -1, cmbIND_FRT.FindString(ArquivoNF.EmitenteTransp))

            optI.Checked = True

            If ArquivoNF.ComandoNFP = "R" Then
                optR.Checked = True
            ElseIf ArquivoNF.ComandoNFP = "C" Then
                optC.Checked = True
            ElseIf ArquivoNF.ComandoNFP = "N" Then
                optN.Checked = True
            End If

            txtMotivoCancelamento.Text = ArquivoNF.MotivoCancelamento
            txtCondicaoPagto.Text = ArquivoNF.CondicaoPagto
            txtSuframa.Text = ArquivoNF.Suframa

            ' ** Implementação 307-II (04/08/2014)
            optAvista.Checked = True
            ' À vista is the default; indicator "1" selects prazo, "2" selects outros, and any
            ' other value keeps à vista.
            If ArquivoNF.IndicadorPagto = "1" Then
                optPrazo.Checked = True
            ElseIf ArquivoNF.IndicadorPagto = "2" Then
                optOutros.Checked = True
            End If
            ' ** Implementação 307-II (04/08/2014)

            ' ** Implementação 123-II (04/06/2014)
            Dim NFEReferenciadas As String = ""
            Dim strNFEReferenciadas As String()
            ' The stored references are "|"-separated and are shown one per line, each trimmed.
            ' For example "A | B|C" becomes "A", "B" and "C" on three lines.
            strNFEReferenciadas = ArquivoNF.NFEReferenciadas.Split("|")

            For i As Integer = 0 To strNFEReferenciadas.Length - 1

                ' The test is on the accumulated text, so empty leading segments add nothing. From
                ' "|A||B" the result is "A", an empty line, then "B".
                If NFEReferenciadas.Trim.Length <> 0 Then
                    NFEReferenciadas = NFEReferenciadas & vbNewLine & strNFEReferenciadas(i).Trim
                Else
                    NFEReferenciadas = strNFEReferenciadas(i).Trim
                End If

            Next

            txtNFEReferenciadas.Text = NFEReferenciadas


            ' Only the stored flag "S" shows SIM; any other value, including empty, leaves NÃO.
            txtFoiDevolConsumidor.Text = "NÃO"
            If ArquivoNF.FoiDevolConsumidor = "S" Then
                txtFoiDevolConsumidor.Text = "SIM"
            End If

            ' Implementação 123-II (04/06/2014)

            txtCnpjCpf.Text = ArquivoNF.CnpjCpf
            txtRazaoSocial.Text = ArquivoNF.RazaoSocial
            txtEndereco.Text = ArquivoNF.Endereco
            txtNro.Text = ArquivoNF.Nro
            txtBairro.Text = ArquivoNF.Bairro
            txtComplemento.Text = ArquivoNF.Complemento
            txtTelefone.Text = ArquivoNF.Telefone

            ' ** Implementação 152-II (11/06/2014)
            txtFaturas.Text = ArquivoNF.Faturas
            txtECFCupons.Text = ArquivoNF.ECFCupons
            ' ** Implementação 152-II (11/06/2014)

            txtCodigoCidade.Text = ArquivoNF.CodigoCidade
            txtCidade.Text = ArquivoNF.Cidade

            ' ** Implementação 307-II (11/08/2014)
            txtCodigoPais.Text = ArquivoNF.CodigoPais
            txtPais.Text = ArquivoNF.Pais
            ' ** Implementação 307-II (11/08/2014)

            txtCep.Text = ArquivoNF.CEP
            txtIE.Text = ArquivoNF.IE
            txtIESubst.Text = ArquivoNF.IESubst
            cmbUF.SelectedValue = ArquivoNF.UF
            ' ** Implementação 352-II (29/10/2015)
            If ArquivoNF.FlagIPInoICMS = "S" Then
                chkIPInoICMS.Checked = True
            Else
                chkIPInoICMS.Checked = False
            End If
            ' Each Suframa box is enabled only when its flag is "S". The LostFocus call below can
            ' still disable it and clear all Suframa fields.
            If ArquivoNF.SuframaICMS = "S" Then
                chkSuframaICMS.Checked = True
                chkSuframaICMS.Enabled = True
            Else
                chkSuframaICMS.Checked = False
                chkSuframaICMS.Enabled = False
            End If
            If ArquivoNF.SuframaIPI = "S" Then
                chkSuframaIPI.Checked = True
                chkSuframaIPI.Enabled = True
            Else
                chkSuframaIPI.Checked = False
                chkSuframaIPI.Enabled = False
            End If
            txtSuframa.Text = ArquivoNF.Suframa
            txtSuframaAliqBonif.Text = ArquivoNF.SuframaAliqBonif
            txtSuframaAliqDescSefaz.Text = ArquivoNF.SuframaAliqDescSefaz
            txtSuframaAliqDescPISCofins.Text = ArquivoNF.SuframaAliqDescPISCofins
            txtSuframaValBonif.Text = ArquivoNF.SuframaValBonif
            txtSuframaValDescSefaz.Text = ArquivoNF.SuframaValDescSefaz
            txtSuframaValDescPISCofins.Text = ArquivoNF.SuframaValDescPISCofins
            ' The focus handler runs here so the Suframa frame and boxes match the loaded
            ' registration. If it is empty or non-numeric, the rates and values just loaded are
            ' cleared again.
            txtSuframa_LostFocus(sender, e)
            ' ** Implementação 352-II (29/10/2015)

            txtValorFrete.Text = ArquivoNF.ValorFrete
            txtValorSeguro.Text = ArquivoNF.ValorSeguro
            txtValorOutras.Text = ArquivoNF.ValorOutras
            txtDesconto.Text = ArquivoNF.Desconto

            ' ** Implementação 246-II (19/12/2014)
            txtBaseIRRF.Text = ArquivoNF.BaseIRRF
            txtValorRetidoIRRF.Text = ArquivoNF.ValorRetidoIRRF
            txtValorRetidoPIS.Text = ArquivoNF.ValorRetidoPIS
            txtValorRetidoCOFINS.Text = ArquivoNF.ValorRetidoCOFINS
            txtValorRetidoCSLL.Text = ArquivoNF.ValorRetidoCSLL
            ' ** Implementação 246-II (19/12/2014)

            ' ** Implementação 367-II (26/02/2016)
            txtBaseRetidoPrev.Text = ArquivoNF.BaseRetidoPrev
            txtValorRetidoPrev.Text = ArquivoNF.ValorRetidoPrev
            ' ** Implementação 367-II (26/02/2016)

            txtBaseICMS.Text = ArquivoNF.BaseICMS
            txtBaseICMSSubs.Text = ArquivoNF.BaseICMSSubs
            txtValorICMS.Text = ArquivoNF.ValorICMS
            txtValorICMSSubs.Text = ArquivoNF.ValorICMSSubs

            txtvICMSDeson.Text = ArquivoNF.vICMSDeson

            ' ** Implementação 311-II (23/09/2014)
            txtBaseICMSFCP.Text = ArquivoNF.BaseICMSFCP
            txtBaseICMSSubsFCP.Text = ArquivoNF.BaseICMSSubsFCP
            txtValorICMSFCP.Text = ArquivoNF.ValorICMSFCP
            txtValorICMSSubsFCP.Text = ArquivoNF.ValorICMSSubsFCP
            ' ** Implementação 311-II (23/09/2014)

            txtTotalProduto.Text = ArquivoNF.TotalProduto
            txtTotalIPI.Text = ArquivoNF.TotalIPI
            txtTotalPIS.Text = ArquivoNF.TotalPIS
            txtTotalCOFINS.Text = ArquivoNF.TotalCOFINS
            txtTotalServicos.Text = ArquivoNF.TotalServicos
            txtValorISS.Text = ArquivoNF.ValorISS
            ' ** Implementação 135-II (31/05/2014)
            txtTotalPISServicos.Text = ArquivoNF.TotalPISServicos
            txtTotalCOFINSServicos.Text = ArquivoNF.TotalCOFINSServicos
            ' ** Implementação 135-II (31/05/2014)

            ' ** Implementação 291-II (07/07/2014)
            txtTotalValorBaseII.Text = ArquivoNF.TotalValorBaseII
            txtTotalValorDespAdu.Text = ArquivoNF.TotalValorDespAdu
            txtTotalValorII.Text = ArquivoNF.TotalValorII
            txtTotalValorIOFII.Text = ArquivoNF.TotalValorIOFII
            ' ** Implementação 291-II (07/07/2014)

            ' ** Implementação 353-II (19/11/2015)
            txtvTotTrib.Text = ArquivoNF.vTotTrib
            ' ** Implementação 353-II (19/11/2015)

            txtValorTotal.Text = ArquivoNF.ValorTotal

            ' ** Implementação 331-II (30/01/2015)
            txtTransportador.Text = ArquivoNF.Transportador

            ' ** Implementação 370-II (10/03/2016)
            txtEnderecoTransp.Text = ArquivoNF.EnderecoTransp
            txtUFTransp.Text = ArquivoNF.UFTransp
            txtPlacaTransp.Text = ArquivoNF.PlacaTransp
            txtUFPlaca.Text = ArquivoNF.UFPlaca
            txtANTTPlaca.Text = ArquivoNF.ANTTPlaca
            ' ** Implementação 370-II (10/03/2016)

            txtCGCTransp.Text = ArquivoNF.CGCTransp
            txtIETransp.Text = ArquivoNF.IETransp
            txtCidadeTransp.Text = ArquivoNF.CidadeTransp
            txtQtdeVolume.Text = ArquivoNF.QtdeVolume
            txtNumeroVolume.Text = ArquivoNF.NumeroVolume
            txtEspecieVolume.Text = ArquivoNF.EspecieVolume
            txtPesoLiquido.Text = ArquivoNF.PesoLiquido
            txtPesoBruto.Text = ArquivoNF.PesoBruto
            txtMarcaVolume.Text = ArquivoNF.MarcaVolume


            txtObsFisco.Text = ArquivoNF.ObsFisco
            ' ** Implementação 353-II (19/11/2015)
            txtCodObsFisco.Text = ArquivoNF.CodObsFisco
            ' ** Implementação 353-II (19/11/2015)
            txtObsContribuinte.Text = ArquivoNF.ObsContribuinte

            ' ** IMPLEMENTAÇÃO 307-II (04/08/2014)
            txtRetiradaCNPJ.Text = ArquivoNF.RetiradaCNPJ
            txtRetiradaEndereco.Text = ArquivoNF.RetiradaEndereco
            txtRetiradaNro.Text = ArquivoNF.RetiradaNro
            txtRetiradaComplemento.Text = ArquivoNF.RetiradaComplemento
            txtRetiradaBairro.Text = ArquivoNF.RetiradaBairro
            txtRetiradaCodigoCidade.Text = ArquivoNF.RetiradaCodigoCidade
            txtRetiradaCidade.Text = ArquivoNF.RetiradaCidade
            cmbRetiradaUF.SelectedIndex = cmbRetiradaUF.FindString(ArquivoNF.RetiradaUF)
            ' ** IMPLEMENTAÇÃO 307-II (04/08/2014)

            ' ** IMPLEMENTAÇÃO 371-II (16/03/2016)
            cmbExportaUF.SelectedIndex = cmbExportaUF.FindString(ArquivoNF.ExportaUF)
            txtExportaLocal.Text = ArquivoNF.ExportaLocal
            ' ** IMPLEMENTAÇÃO 371-II (16/03/2016)

            ' ** IMPLEMENTAÇÃO 307-II (04/08/2014)
            txtEntregaCNPJ.Text = ArquivoNF.EntregaCNPJ
            txtEntregaEndereco.Text = ArquivoNF.EntregaEndereco
            txtEntregaNro.Text = ArquivoNF.EntregaNro
            txtEntregaComplemento.Text = ArquivoNF.EntregaComplemento
            txtEntregaBairro.Text = ArquivoNF.EntregaBairro
            txtEntregaCodigoCidade.Text = ArquivoNF.EntregaCodigoCidade
            txtEntregaCidade.Text = ArquivoNF.EntregaCidade
            cmbEntregaUF.SelectedIndex = cmbEntregaUF.FindString(ArquivoNF.EntregaUF)
            ' ** IMPLEMENTAÇÃO 307-II (04/08/2014)

            ' ** IMPLEMENTAÇÃO 307-II (04/08/2014)
            txtEmail.Text = ArquivoNF.Email.Trim
            ' ** IMPLEMENTAÇÃO 307-II (04/08/2014)

            txtCNPJCPFEmitente.Text = ArquivoNF.CNPJCPFEmitente
            txtRazaoSocialEmitente.Text = ArquivoNF.RazaoSocialEmitente
            txtEnderecoEmitente.Text = ArquivoNF.EnderecoEmitente
            txtNroEmitente.Text = ArquivoNF.NroEmitente
            txtComplementoEmitente.Text = ArquivoNF.ComplementoEmitente
            txtBairroEmitente.Text = ArquivoNF.BairroEmitente
            txtCodigoCidadeEmitente.Text = ArquivoNF.CodigoCidadeEmitente
            txtCidadeEmitente.Text = ArquivoNF.CidadeEmitente
            txtUFEmitente.Text = ArquivoNF.UFEmitente
            txtCEPEmitente.Text = ArquivoNF.CEPEmitente
            txtIEEmitente.Text = ArquivoNF.IEEmitente
            txtUsuarioConsultaNFe.Text = ArquivoNF.UsuarioConsultaNFe
            txtIdentificacaoUsuarioConsultaNFe.Text = ArquivoNF.IdentificacaoUsuarioConsultaNFe
            txtStatusConsultaNFe.Text = ArquivoNF.StatusConsultaNFe
            txtDataHoraConsultaNFe.Text = ArquivoNF.DataHoraConsultaNFe

            cmbC112_COD_DA.SelectedIndex = cmbC112_COD_DA.FindString(ArquivoNF.C112_COD_DA)
            cmbC112_UF.SelectedIndex = cmbC112_UF.FindString(ArquivoNF.C112_UF)
            txtC112_NUM_DA.Text = ArquivoNF.C112_NUM_DA
            txtC112_DT_VCTO.Text = ArquivoNF.C112_DT_VCTO

            ' ** Implementação 334-II (27/02/2015)
            txtC112_DT_PGTO.Text = ArquivoNF.C112_DT_PGTO
            ' ** Implementação 334-II (27/02/2015)

            txtC112_VL_DA.Text = ArquivoNF.C112_VL_DA
            txtC112_COD_AUT.Text = ArquivoNF.C112_COD_AUT
            txtC112_COD_REC.Text = ArquivoNF.C112_COD_REC
            txtC112_VL_JUROS_DA.Text = ArquivoNF.C112_VL_JUROS_DA
            txtC112_VL_MULTA_DA.Text = ArquivoNF.C112_VL_MULTA_DA
            txtC112_VL_TOT_DA.Text = ArquivoNF.C112_VL_TOT_DA
            txtDataEntradaSaidaApuracao.Text = ArquivoNF.DataEntradaSaidaApuracao
            Dim Usuarios As String = ""
            ' IndexOf matches the login anywhere inside this comma-separated text. Any login found
            ' there sees the button whatever the status; all others see it only under status W.
            Usuarios = Usuarios & "11111111111,22222222222,33333333333,44444444444,55555555555,66666666666,77777777777"
            If Usuarios.IndexOf(My.Settings.UsuarioLogin) >= 0 Then
                btnSalvarDataEntradaApuracao.Visible = True
            Else
                If Mid(cmbStatus.Text, 1, 1) = "W" Then
                    btnSalvarDataEntradaApuracao.Visible = True
                Else
                    btnSalvarDataEntradaApuracao.Visible = False
                End If
            End If

            If NFP = False Then
                ' IsDate guards CDate, so an empty or non-date SPED import time leaves the field
                ' blank instead of throwing into the Catch below.
                If IsDate(DataGridView1.Rows(e.RowIndex).Cells("DataHoraImpSPED").Value.ToString.Trim) = True Then
                    txtDataHoraImpSPED.Text = Format(CDate(DataGridView1.Rows(e.RowIndex).Cells("DataHoraImpSPED").Value.ToString.Trim), "dd/MM/yyyy HH:mm")
                End If
                ' Only "S" reads as Sim; the validation type is Regular when empty and
                ' Responsabilidade for any other value.
                txtTudoCertoParaSPED.Text = (IIf(DataGridView1.Rows(e.RowIndex).Cells("TudoCertoParaSPED").Value.ToString.Trim = "S", "Sim", "Não"))
                txtUsuarioImpSPED.Text = ArquivoNF.IdentificacaoUsuarioImpSPED
                txtTipoValidacao.Text = (IIf(DataGridView1.Rows(e.RowIndex).Cells("TipoValidacao").Value.ToString.Trim = "", "Regular", "Responsabilidade"))
            End If
            ' ** Implementação 197-II (13/11/2014)
            txtConteudoXML.Text = ArquivoNF.ConteudoXML
            ' ** Implementação 197-II (13/11/2014)


            ' ** Implementação 212 (31/12/2014)
            txtConsultaCadEmitXML.Text = ArquivoNF.ConsultaCadEmitXML
            ' Only the codes 0, 1 and X are translated; any other cSit leaves the situation field
            ' empty.
            If ArquivoNF.cSit = "0" Then
                txtSituacaoContribuinteNaSefaz.Text = ArquivoNF.cSit & "-Não Habilitado"
            ElseIf ArquivoNF.cSit = "1" Then
                txtSituacaoContribuinteNaSefaz.Text = ArquivoNF.cSit & "-Habilitado"
            ElseIf ArquivoNF.cSit = "X" Then
                txtSituacaoContribuinteNaSefaz.Text = ArquivoNF.cSit & "-Erro na Consulta"
                ' This rejection text is overwritten below whenever indCredNFe is one of 0 to 4.
                txtIndicadorCredenciamentoNFE.Text = "Rejeição: Solicitante não habilitado para emissão da NF-e"
            End If
            ' ** Implementação 212 (31/12/2014)


            ' ** Implementação 262-II (23/07/2014)
            ProcEmi = ArquivoNF.ProcEmi
            If ArquivoNF.indCredNFe = "0" Then
                txtIndicadorCredenciamentoNFE.Text = ArquivoNF.indCredNFe & "-Não credenciado para emissão da NF-e"
            ElseIf ArquivoNF.indCredNFe = "1" Then
                txtIndicadorCredenciamentoNFE.Text = ArquivoNF.indCredNFe & "-Credenciado para emissão da NF-e"
            ElseIf ArquivoNF.indCredNFe = "2" Then
                txtIndicadorCredenciamentoNFE.Text = ArquivoNF.indCredNFe & "-Credenciado com obrigatoriedade para todas operações"
            ElseIf ArquivoNF.indCredNFe = "3" Then
                txtIndicadorCredenciamentoNFE.Text = ArquivoNF.indCredNFe & "-Credenciado com obrigatoriedade parcial"
            ElseIf ArquivoNF.indCredNFe = "4" Then
                txtIndicadorCredenciamentoNFE.Text = ArquivoNF.indCredNFe & "-SEFAZ Consultada não fornece a informação"
            End If

            ' ** Implementação 262-II (23/07/2014)

            Funcoes.FormataDataGridItens(DataGridItens, optE.Checked, OptanteSimplesNacional, "G")
            Funcoes.FaturaFormataDataGridFaturas(DataGridFaturas, txtFaturas.Text)
            DataGridItens.ReadOnly = True

            If NFP = False Then

                ' A separate NFEEVE reads the events by the access key taken from the grid row,
                ' not from ArquivoNF. The manifestation buttons are adjusted only after those
                ' events are loaded.
                Dim NFEEventosGrid = New NFEEVE(My.Settings.ConnectionStringDB2, My.Settings.ConnectionStringDB, My.Settings.NotaFiscalSQL, Identificacao)
                NFEEventosGrid.ChaveAcessoNFE = DataGridView1.Rows(e.RowIndex).Cells("ChaveAcessoNFE").Value.ToString.Trim
                Dim Dados_Eventos As New DataSet
                NFEEventosGrid.PopulaGridEventos(DataGridEventos, Dados_Eventos, "", "", "XML")
                Funcoes.FormataDataGridEventos(DataGridEventos)
                AjustaBotoesManifestacao()

            End If

            ' And evaluates both sides; Val returns 0 for a non-numeric GDFELight setting, so such
            ' a value also loads the time line.
            If NFP = False And Val(My.Settings.GDFELight) = 0 Then

                ArquivoNF.PopulaGridTimeLine(DataGridTimeLine, Identificacao)
                Funcoes.FormataDataGridTimeLine(DataGridTimeLine)

            End If

        Catch ex As Exception
            ' Any failure during loading is only reported. The code after the Try still runs, so
            ' serie and numero are locked and the buttons below are shown even for a partial load.
            MsgBox("Mensagem do Processamento: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Finally
            Cursor = Cursors.Default
        End Try


        ' Series and number become read-only after every load, including a failed one, because
        ' they identify the loaded note.
        txtSerie.ReadOnly = True
        txtNumero.ReadOnly = True

        EscondeMostraTabDocReferenciado()


        ' The validation, SPED and pending-product options show only for non-NFP entry notes. The
        ' GNRE button additionally needs one of the conditions below; these are checked on every
        ' load but never hidden again here.
        If NFP = False And cmbTipoMovimento.Text = "Entrada" And DataGridView1.Rows.Count > 0 Then
            btnValidarAutenticar.Visible = True

            ' Implementação 090-II (04/03/2014)
            If Funcoes.UsuarioHomologacaoInterna(My.Settings.UsuarioLogin) = True Or Identificacao = "11111111000111" Or Identificacao = "22222222000122" Or Identificacao = "33333333000133" Or Funcoes.LstCentralizadoresRenrirex("N", Nothing, My.Settings.ConnectionStringDB2).IndexOf(MySettingsIDCentralizador) >= 0 Then
                btnCalcularGNRE.Visible = True
            End If

            ' Implementação 090-II (04/03/2014)

            sepOpcoesParaSped.Visible = True
            btnAplicarProdutoEmitentePendente.Visible = True

        End If

    End Sub

    ''' <summary>
    ''' One handler serves three buttons; the sender's Name decides whether the note XML or the
    ''' issuer registration-query XML is shown.
    ''' </summary>
    Private Sub btnVisualizarXMLNFE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVisualizarXMLNFE.Click, btnVisualizarXMLNFE2.Click, btnVisualizarXMLCadEmit.Click

        ' Exactly one selected row is required. Statuses W and 7 only show a warning that the XML
        ' is an image, and then display continues.
        If DataGridView1.SelectedRows.Count = 0 Then
            MsgBox("Nenhuma Nota Fiscal Selecionada Para Visualização do XML", MsgBoxStyle.Information, "MENSAGEM")
            Exit Sub

        ElseIf DataGridView1.SelectedRows.Count > 1 Then
            MsgBox("Selecione Para Visualização Uma Única Nota Fiscal Por Vez!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub

        Else
            If Mid(cmbStatus.Text, 1, 1) = "W" Then
                MsgBox("IMPORTANTE:" & vbNewLine & vbNewLine & _
                       "Notas Incluídas sob o status 'W-Importado Portal Web Sefaz' Não Possuem o XML Real existente na SEFAZ." & vbNewLine & vbNewLine & _
                       "O XML visualizado é apenas uma imagem do XML existente na SEFAZ.", MsgBoxStyle.Exclamation, "MENSAGEM")

            ElseIf Mid(cmbStatus.Text, 1, 1) = "7" Then
                MsgBox("IMPORTANTE:" & vbNewLine & vbNewLine & _
                       "Notas Incluídas sob o status '7-Canceladas Import. Portal Sefaz' Não Possuem o XML Real existente na SEFAZ." & vbNewLine & vbNewLine & _
                       "O XML visualizado é apenas uma imagem do XML existente na SEFAZ.", MsgBoxStyle.Exclamation, "MENSAGEM")
            End If
        End If


        Dim ConteudoXML As String = ""

        ' sender is typed Object, so .name is resolved at run time; a sender without a Name
        ' property would throw here.
        If sender.name = "btnVisualizarXMLNFE" Or sender.name = "btnVisualizarXMLNFE2" Then
            ' The XML comes from the text boxes filled by the last cell click, not from the
            ' selected row. An empty box means nothing was stored for the loaded note.
            If txtConteudoXML.Text.Trim.Length = 0 Then
                MsgBox("Não foi Possivel Recuperar o XML na Base de Dados! Entre em Contato com o Suporte Técnico!", _
                       MsgBoxStyle.Exclamation, "MENSAGEM")
                Exit Sub
            Else
                ConteudoXML = txtConteudoXML.Text.Trim
            End If

        ElseIf sender.name = "btnVisualizarXMLCadEmit" Then
            If txtConsultaCadEmitXML.Text.Trim.Length = 0 Then
                MsgBox("Não foi Possivel Recuperar o XML na Base de Dados! (Esta Funcionalidade Só se Aplica a XMLs Recebidos no GDFE a partir de 05/07/2015)", _
                       MsgBoxStyle.Exclamation, "MENSAGEM")
                Exit Sub
            Else
                ConteudoXML = txtConsultaCadEmitXML.Text.Trim
            End If
        End If

        ' The viewer is shown modally and disposed right after, since a form closed after
        ' ShowDialog is hidden rather than disposed.
        Dim VisualizarEFD As New MideFen.frmTORROREXBrowseIE()
        VisualizarEFD.NomeArquivoVisualizar = "Visualização de XML"
        VisualizarEFD.ConteudoPaginaXML = ConteudoXML
        VisualizarEFD.ShowDialog()
        VisualizarEFD.Dispose()

    End Sub

    Private Sub txtSuframa_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSuframa.LostFocus
        ' Empty or non-numeric Suframa text disables the frame, clears all six rate and value
        ' fields and unchecks and disables both boxes. A numeric value enables the frame and both
        ' boxes but leaves their checked state as it was.
        If txtSuframa.Text.Trim.Length = 0 Or IsNumeric(txtSuframa.Text.Trim) = False Then
            frmSuframa.Enabled = False
            txtSuframaAliqBonif.Text = ""
            txtSuframaAliqDescSefaz.Text = ""
            txtSuframaAliqDescPISCofins.Text = ""
            txtSuframaValBonif.Text = ""
            txtSuframaValDescSefaz.Text = ""
            txtSuframaValDescPISCofins.Text = ""
            chkSuframaICMS.Checked = False
            chkSuframaICMS.Enabled = False
            chkSuframaIPI.Checked = False
            chkSuframaIPI.Enabled = False
        Else
            frmSuframa.Enabled = True
            chkSuframaICMS.Enabled = True
            chkSuframaIPI.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' As on the validation screen: the ST of the loaded note's items is calculated, then the GNRE
    ''' screen opens on a copy of the items.
    ''' </summary>
    Private Sub btnCalcularGNRE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalcularGNRE.Click
        ' An empty items grid means no note, or a note without items, was loaded, so there is
        ' nothing to calculate.
        If DataGridItens.Rows.Count = 0 Then
            MsgBox("Nenhuma Nota com Itens Foi Selecionada!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If
        Dim Ocorrencias As String = ""
        ' The calculation writes its results into the bound items grid, which is why the load
        ' added the missing columns to the table. The entry date and emitter fields come from the
        ' loaded note.
        Funcoes.CalculaValorICMSSTComparaGNRE(ConnectionStringSPED, IndAtiv, txtDataEntradaSaida.Text, vUF, txtCNPJCPFEmitente.Text.Trim, txtUFEmitente.Text.Trim, DataGridItens, Ocorrencias, False)
        Dim frm As New frmRFDCalculoGNRE
        ' DataSource is the DataSet bound during the cell click. Copy gives the GNRE screen its
        ' own table, so changes made there do not reach the grid here.
        Dim ds As DataSet = DataGridItens.DataSource
        frm.Tabela = ds.Tables(DataGridItens.DataMember).Copy
        frm.MySettingsConnectionStringSPED = ConnectionStringSPED
        frm.IndAtiv = IndAtiv
        frm.CaixaEntrada = Identificacao
        frm.NomeCaixaEntrada = NomeIdentificacao
        frm.UFCaixaEntrada = vUF
        frm.CNPJCPFEmitente = txtCNPJCPFEmitente.Text.Trim
        frm.RazaoSocialEmitente = txtRazaoSocialEmitente.Text.Trim
        frm.UFEmitente = txtUFEmitente.Text.Trim
        frm.DataEmissaoNFE = txtDataEmissao.Text
        frm.DataEntradaSaidaApuracao = txtDataEntradaSaida.Text
        frm.Serie = txtSerie.Text.Trim
        frm.NumeroNFE = txtNumeroNFE.Text.Trim
        ' The form is not disposed after the dialog closes.
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Queries the Sefaz events of each selected note, as the validation does for its note: each
    ''' note with its own search, so no note's events are applied to another.
    ''' </summary>
    Private Sub btnBuscarEventosSefazGDFELight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscarEventosSefazGDFELight.Click, btnBuscarEventosSefaz.Click
        ' Unlike the XML viewer, this accepts several selected rows and uses each row's own cells,
        ' not the loaded note's text boxes.
        If DataGridView1.SelectedRows.Count = 0 Then
            MsgBox("Nenhuma Nota Fiscal Selecionada", MsgBoxStyle.Information, "MENSAGEM")
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        Try
            For Each Linha As DataGridViewRow In DataGridView1.SelectedRows
                ' A new NFEEVE is built per row, so no state from one note's query is carried into
                ' the next. The first character of the status combo is passed as the status code.
                Dim Eventos As New NFEEVE(My.Settings.ConnectionStringDB2, My.Settings.ConnectionStringDB, My.Settings.NotaFiscalSQL, Identificacao)
                Eventos.NovaConsultarEventosXML(Nothing, OpcaoCertificadoPublico, Linha.Cells("CNPJCPFEmitente").Value.ToString.Trim, Linha.Cells("Serie").Value.ToString.Trim, Linha.Cells("NumeroNFE").Value.ToString.Trim, Linha.Cells("ChaveAcessoNFE").Value.ToString.Trim, Mid(cmbStatus.Text, 1, 1), My.Settings.PathNFeWSDL, My.Settings.CertificadoSerial, My.Settings.PathNFeXML, My.Settings.ConnectionStringDB2, My.Settings.IDCentralizador, TSPED)
            Next
            ' The success message appears only when every row finished; an exception stops the
            ' loop at that row, skips the remaining rows and shows only the error.
            MsgBox("Processamento Concluído Com Sucesso!", MsgBoxStyle.Exclamation, "MENSAGEM")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        End Try
        ' Resetting the cursor after the Try is reached in both outcomes because the Catch handles
        ' every Exception.
        Me.Cursor = Cursors.Default
    End Sub

End Class
