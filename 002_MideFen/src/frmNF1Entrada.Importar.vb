' Imports a pipe-delimited REDEF text file of entry notes into the form, saving each note through
' the form's own button handlers. A first pass only counts lines and rejects the file if any
' non-blank record type is outside 10, 20, 30, 40, 50, 60 and 90. After the user confirms and the
' three log files in the application directory are deleted, a second pass fills the form line by
' line: record 10 checks issuer and period, 20 fills the header, each 30 adds a grid item, and 40
' fills totals and triggers btnSalvar_Click. A note's 20 and 30 records must therefore come before
' its 40. The shared NF1Entrada instance, Identificacao, modoBackground and the progress bar carry
' state across the whole run, and each note's outcome goes to the processed or not-processed log.
Partial Public Class frmNF1Entrada

    ''' <summary>
    ''' Runs the whole import on the UI thread. Any Return below ends it, and an error not caught
    ''' locally ends it through the outer Catch.
    ''' </summary>
    Private Sub btnImportar_Click(sender As System.Object, e As System.EventArgs) Handles btnImportar.Click
        ' Imports are refused on a historical database connection, before any file is chosen.
        If MySettingsEstaServidorHistorico = "S" Then
            MsgBox("Esta Conexão é com o Database Histórico. Funcionalidade Não Disponível!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Return
        End If

        modoBackground = True
        Dim Arquivo As String = ""
        ofd.DefaultExt = "TXT"
        ofd.Filter = "(texto)|*.TXT"
        ' Cancelling the dialog ends the method with nothing read.
        If ofd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Arquivo = ofd.FileName
        Else
            Return
        End If

        Dim NotaImportada As Boolean = False

        ' One NF1Entrada serves every note in the file. Each 20 record overwrites its Serie,
        ' Numero and CNPJCPFEmitente, and each product lookup refills its item properties.
        Dim NotaEntrada As New NF1Entrada(MySettingsConnectionStringDB, Identificacao, MySettingsUsuarioLogin)

        ' Per-item working values, reset at each 30 record. Only the product lookup gives
        ' vPercRedBaseICMS and vBaseICMS a value. vDescricaoProduto, vPercIPI and the PIS and
        ' COFINS strings stay empty, so the file or fixed defaults fill those cells.
        Dim TipoItem As String = ""
        Dim vCodigoProduto As String = ""
        Dim vDescricaoProduto As String = ""
        Dim vPercIPI As String = ""
        Dim CodTribPIS As String = ""
        Dim vSitTributariaPIS As String = ""
        Dim CodTribCOFINS As String = ""
        Dim vSitTributariaCOFINS As String = ""
        Dim vPercRedBaseICMS As String = ""
        Dim vBaseICMS As String = ""
        Dim vCodTribIPI As String = ""
        Dim PercICMS As String = ""
        Dim CFOPItemAux As String = ""
        Dim vObs As String = ""


        ' All three logs live in the application's base directory, and each run starts by deleting
        ' them, so they describe only the latest import.
        Dim LogProdutoInexistente As String = System.AppDomain.CurrentDomain.BaseDirectory & "LogImportacaoREDF_ProdutoInexistente.TXT"
        Dim LogNotasProcessadas As String = System.AppDomain.CurrentDomain.BaseDirectory & "LogImportacaoREDEF_NotasProcessadas.TXT"
        Dim LogNotasNaoProcessadas As String = System.AppDomain.CurrentDomain.BaseDirectory & "LogImportacaoREDEF_NotasNaoProcessadas.TXT"

        Try


            ' The first pass counts every line, blank ones included, so the count matches the
            ' ReadLine calls of the second pass.
            Dim QtdLinhas As Int64 = 0
            Dim IndValidoREDEF As Boolean = True
            ' Read as Windows-1252, as the project's other text readers do, so accented names and
            ' addresses arrive intact.
            Using readerArquivo As New IO.StreamReader(Arquivo, System.Text.Encoding.GetEncoding(1252))
                Do While Not readerArquivo.EndOfStream
                    QtdLinhas = QtdLinhas + 1
                    Dim TextoLinha As String = readerArquivo.ReadLine
                    Dim Coluna As String() = TextoLinha.Split("|")

                    ' Lines whose first field is blank are skipped. Only the record type is
                    ' checked here, not how many fields a line has.
                    If Not Coluna(0).ToString.Trim = "" Then

                        ' Any other record type marks the file invalid and stops counting at once.
                        ' Types 50, 60 and 90 pass this check, but the second pass does nothing
                        ' with them.
                        If Not Coluna(0).ToString.Trim = "10" Then
                            If Not Coluna(0).ToString.Trim = "20" Then
                                If Not Coluna(0).ToString.Trim = "30" Then
                                    If Not Coluna(0).ToString.Trim = "40" Then
                                        If Not Coluna(0).ToString.Trim = "50" Then
                                            If Not Coluna(0).ToString.Trim = "60" Then
                                                If Not Coluna(0).ToString.Trim = "90" Then
                                                    IndValidoREDEF = False
                                                    Exit Do
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If

                    End If

                Loop
                readerArquivo.Close()
            End Using

            ' An invalid file is rejected before the user is asked anything and before any log is
            ' touched.
            If Not IndValidoREDEF Then
                MsgBox("Arquivo Não Contem Somente os Registros Válidos do REDEF.", MsgBoxStyle.Exclamation, "MENSAGEM")
                Return
            End If

            ' The user confirms only after the whole file has passed the record-type check.
            If MsgBox("Deseja importar o arquivo abaixo?" & vbNewLine & Arquivo, vbQuestion + vbYesNo, "MENSAGEM") = MsgBoxResult.No Then
                Return
            End If

            ' A log that cannot be deleted, for example because it is open, ends the run: the
            ' rethrown exception reaches the outer Catch.
            Try

                IO.File.Delete(LogProdutoInexistente)

            Catch ex As Exception
                Throw New Exception("Não foi possível excluir o arquivo de log da importação: " & LogProdutoInexistente & vbNewLine & "Verifique se o mesmo não encontra-se aberto - ERRO: " & ex.Message.Trim)
            End Try

            Try

                IO.File.Delete(LogNotasProcessadas)

            Catch ex As Exception
                Throw New Exception("Não foi possível excluir o arquivo de log de Notas Processadas: " & LogNotasProcessadas & vbNewLine & "Verifique se o mesmo não encontra-se aberto - ERRO: " & ex.Message.Trim)
            End Try

            Try

                IO.File.Delete(LogNotasNaoProcessadas)

            Catch ex As Exception
                Throw New Exception("Não foi possível excluir o arquivo de log de Notas NÃO Processadas: " & LogNotasNaoProcessadas & vbNewLine & "Verifique se o mesmo não encontra-se aberto - ERRO: " & ex.Message.Trim)
            End Try


            ' The maximum comes from the first pass over the same file, and the loop below adds
            ' one per line from zero, so Value ends equal to Maximum. Value is set here because an
            ' earlier run that ended with a Return skipped the reset at the end.
            ProgressBar1.Minimum = 0
            ProgressBar1.Maximum = QtdLinhas
            ProgressBar1.Value = 0

            ' idEmitente keeps the caller's Identificacao so it can be restored at each line and
            ' after the loop.
            Dim idEmitente As String = Identificacao
            Dim CNPJCPFEmitente As String = ""
            NotaImportada = False

            Using readerArquivo As New IO.StreamReader(Arquivo, System.Text.Encoding.GetEncoding(1252))


                Do While Not readerArquivo.EndOfStream
                    ProgressBar1.Value = ProgressBar1.Value + 1

                    lblStatus.Text = "Processando Linha: " & ProgressBar1.Value & " / " & ProgressBar1.Maximum
                    ' DoEvents lets the label and progress bar repaint while this loop holds the
                    ' UI thread.
                    Application.DoEvents()

                    ' Restoring Identificacao at every line means the record 10 check and the log
                    ' lines see the inbox chosen before the run, whatever value the called
                    ' handlers leave in it.
                    Identificacao = idEmitente
                    Dim TextoLinha As String = readerArquivo.ReadLine
                    Dim Coluna As String() = TextoLinha.Split("|")
                    ' A record with fewer fields than an index read below raises
                    ' IndexOutOfRangeException, which ends the run through the outer Catch. In
                    ' record 20, only fields 22 and 23 are optional.
                    If Coluna(0).ToString.Trim = "10" Then

                        ' Record 10's issuer must equal the selected inbox. A failed check returns
                        ' mid-file, so notes saved before it stay saved, and a file with no 10
                        ' record skips these checks entirely.
                        If Not Coluna(2).ToString.Trim = Identificacao Then
                            MsgBox("Arquivo é do Emitente " & Coluna(2).ToString.Trim & " e não pertence à Caixa de Entrada Selecionada.", MsgBoxStyle.Exclamation, "MENSAGEM")
                            Return
                        End If

                        If Not IsDate(Coluna(3).ToString.Trim) Then
                            MsgBox("Arquivo Não Possui Data de Movimento Válida no Registro '10'.", MsgBoxStyle.Exclamation, "MENSAGEM")
                            Return
                        End If

                        ' Only year and month are compared, so any day in the month shown in
                        ' txtCompetencia passes. IsDate and CDate read the date in the current
                        ' culture.
                        If Not Format(CDate(Coluna(3).ToString.Trim), "yyyyMM") = Format(txtCompetencia.Value, "yyyyMM") Then
                            MsgBox("Arquivo é da Competência " & Format(CDate(Coluna(3).ToString.Trim), "MM/yyyy") & " de diverge da Competência  Selecionada na Tela'.", MsgBoxStyle.Exclamation, "MENSAGEM")
                            Return
                        End If

                    ElseIf Coluna(0).ToString.Trim = "20" Then
                        ' Each 20 record starts a new note through the form's own btnNovo_Click
                        ' before the header fields are filled.
                        btnNovo_Click(sender, e)

                        NotaEntrada.Serie = Coluna(4).ToString.Trim
                        ' Dots are stripped from the stored number, so "1.234" becomes "1234".
                        ' txtNumero below keeps the raw text, cut to its MaxLength.
                        NotaEntrada.Numero = Coluna(5).ToString.Trim.Replace(".", "")
                        cmbModeloDocumento.SelectedValue = "01"

                        ' Field 8 picks the option: "0" checks optE, and any other value checks
                        ' optS.
                        If Coluna(8).ToString.Trim = "0" Then
                            optE.Checked = True
                        Else
                            optS.Checked = True
                        End If

                        ' Mid(s, 1, MaxLength) cuts a value to what the text box accepts; with
                        ' MaxLength 14, an 18-character value keeps its first 14 characters. The
                        ' text fields below use the same pattern.
                        CNPJCPFEmitente = Mid(Coluna(12).ToString.Trim, 1, txtCnpjCpf.MaxLength)
                        txtCnpjCpf.Text = CNPJCPFEmitente
                        ' The TextChanged handler is called directly after the text is set. The
                        ' issuer stored on NotaEntrada is then read from txtCNPJCPFEmitente, a
                        ' different control.
                        txtCnpjCpf_TextChanged(sender, e)
                        NotaEntrada.CNPJCPFEmitente = txtCNPJCPFEmitente.Text

                        txtSerie.Text = IIf(Coluna(4).ToString.Trim.Length > 0, Mid(Coluna(4).ToString.Trim, 1, txtSerie.MaxLength), "")
                        txtNumero.Text = IIf(Coluna(5).ToString.Trim.Length > 0, Mid(Coluna(5).ToString.Trim, 1, txtNumero.MaxLength), "")
                        txtBairro.Text = IIf(Coluna(17).ToString.Trim.Length > 0, Mid(Coluna(17).ToString.Trim, 1, txtBairro.MaxLength), "")
                        txtComplemento.Text = IIf(Coluna(16).ToString.Trim.Length > 0, Mid(Coluna(16).ToString.Trim, 1, txtComplemento.MaxLength), "")
                        ' Fields 22 and 23 are optional; shorter lines leave the telephone and IE
                        ' text boxes untouched.
                        If Coluna.Length > 22 Then
                            txtTelefone.Text = IIf(Coluna(22).ToString.Trim.Length > 0, Mid(Coluna(22).ToString.Trim, 1, txtTelefone.MaxLength), "")
                        End If
                        txtCodigoCidade.Text = ""
                        txtCodigoPais.Text = "1058"
                        txtPais.Text = "BRASIL"
                        txtCep.Text = IIf(Coluna(20).ToString.Trim.Length > 0, Mid(Coluna(20).ToString.Trim, 1, txtCep.MaxLength), "")

                        ' The CFOP's first digit is mapped 1 to 5, 2 to 6 and 3 to 7, keeping the
                        ' next three characters, so "2102" becomes "6102". Other first digits are
                        ' kept.
                        If Mid(Coluna(9).ToString.Trim, 1, 1) = "1" Then
                            Coluna(9) = "5" & Mid(Coluna(9).ToString.Trim, 2, 3)
                        ElseIf Mid(Coluna(9).ToString.Trim, 1, 1) = "2" Then
                            Coluna(9) = "6" & Mid(Coluna(9).ToString.Trim, 2, 3)
                        ElseIf Mid(Coluna(9).ToString.Trim, 1, 1) = "3" Then
                            Coluna(9) = "7" & Mid(Coluna(9).ToString.Trim, 2, 3)
                        End If

                        ' FindString selects the first list item starting with the mapped code, or
                        ' gives -1 when none does. cmbCFOP.Text is later read for each item's
                        ' CFOPItem and for the 020 rules.
                        cmbCFOP.SelectedIndex = cmbCFOP.FindString(Coluna(9).ToString.Trim)

                        txtCGCTransp.Text = ""
                        txtCidade.Text = IIf(Coluna(18).ToString.Trim.Length > 0, Mid(Coluna(18).ToString.Trim, 1, txtCidade.MaxLength), "")
                        txtCidadeTransp.Text = ""
                        optI.Checked = True
                        txtCondicaoPagto.Text = ""
                        txtDataEmissao.Text = Coluna(6).ToString.Trim
                        txtDataEntradaSaida.Text = IIf(Coluna(7).ToString.Trim.Length > 0, Mid(Coluna(7).ToString.Trim, 1, txtDataEntradaSaida.MaxLength), "")
                        txtEndereco.Text = IIf(Coluna(14).ToString.Trim.Length > 0, Mid(Coluna(14).ToString.Trim, 1, txtEndereco.MaxLength), "")
                        txtEnderecoTransp.Text = ""
                        txtEspecieVolume.Text = ""
                        txtSuframa.Text = ""
                        If Coluna.Length > 23 Then
                            txtIE.Text = IIf(Coluna(23).ToString.Trim.Length > 0, Mid(Coluna(23).ToString.Trim, 1, txtIE.MaxLength), "")
                        End If
                        txtIESubst.Text = ""
                        txtIETransp.Text = ""
                        txtValorISS.Text = ""
                        txtMarcaVolume.Text = ""
                        txtMotivoCancelamento.Text = ""

                        ' In record 20, field 3 is the nature of operation. When no list item
                        ' starts with it, the raw text is put in the combo instead.
                        cmbNaturezaOperacao.SelectedIndex = cmbNaturezaOperacao.FindString(Coluna(3).ToString.Trim)
                        If cmbNaturezaOperacao.SelectedIndex = -1 Then
                            cmbNaturezaOperacao.Text = Coluna(3).ToString.Trim
                        End If

                        txtNro.Text = IIf(Coluna(15).ToString.Trim.Length > 0, Mid(Coluna(15).ToString.Trim, 1, txtNro.MaxLength), "")
                        txtNumeroVolume.Text = ""

                        txtObsContribuinte.Text = ""

                        txtObsFisco.Text = ""
                        txtCodObsFisco.Text = ""

                        txtPesoBruto.Text = ""
                        txtPesoLiquido.Text = ""
                        txtPlacaTransp.Text = ""
                        txtANTTPlaca.Text = ""
                        txtQtdeVolume.Text = ""
                        txtRazaoSocial.Text = IIf(Coluna(13).ToString.Trim.Length > 0, Mid(Coluna(13).ToString.Trim, 1, txtRazaoSocial.MaxLength), "")
                        txtTransportador.Text = ""
                        ' The state is written through SelectedText into the combo's edit text,
                        ' rather than by choosing a list item.
                        cmbUF.SelectedText = Coluna(19).ToString.Trim
                        txtUFPlaca.Text = ""
                        txtUFTransp.Text = ""

                    ElseIf Coluna(0).ToString.Trim = "30" Then    '************ItensNota

                        ' Each 30 record adds one item row. The row filled is the grid's last one,
                        ' right after btnNovoItem_Click.
                        TipoItem = "P"
                        vCodigoProduto = Coluna(1).ToString.Trim
                        vDescricaoProduto = ""
                        vPercIPI = ""
                        CodTribPIS = ""
                        vSitTributariaPIS = ""
                        CodTribCOFINS = ""
                        vSitTributariaCOFINS = ""
                        vPercRedBaseICMS = ""
                        vBaseICMS = ""
                        CFOPItemAux = ""
                        btnNovoItem_Click(sender, e)
                        With DataGridItens.Rows(DataGridItens.Rows.Count - 1)
                            .Cells("TipoItem").Value = TipoItem
                            .Cells("CodigoProduto").Value = vCodigoProduto
                            ' vDescricaoProduto was just reset to empty, so the file's field 2 is
                            ' used here. A product found below replaces it.
                            .Cells("Descricao").Value = IIf(vDescricaoProduto.Trim.Length > 0, vDescricaoProduto, Coluna(2).ToString.Trim)
                            .Cells("UsoNFEntrada").Value = "1"
                            .Cells("Unidade").Value = Coluna(4).ToString.Trim
                            .Cells("Qtde").Value = Coluna(5).ToString.Trim
                            .Cells("ValUni").Value = Coluna(6).ToString.Trim
                            .Cells("ValTot").Value = Coluna(7).ToString.Trim
                            .Cells("CFOPItem").Value = Mid(cmbCFOP.Text, 1, 4)
                            ' Field 8 carries origin and ICMS situation together: "020" gives
                            ' origin "0" and Tributacao "20".
                            .Cells("OrigemMercadoria").Value = Mid(Coluna(8).ToString.Trim, 1, 1)
                            .Cells("Tributacao").Value = Mid(Coluna(8).ToString.Trim, 2, 2)

                            .Cells("ICMS").Value = Coluna(9).ToString.Trim
                            .Cells("ICMSSubs").Value = "0,00"

                            .Cells("ValorBaseICMS").Value = "0,00"
                            ' Situation "060" starts with a zero ICMS base, and the others start
                            ' with the item total. The check after the 020 block then zeroes the
                            ' base again whenever ValorICMS is zero.
                            If Not Coluna(8).ToString.Trim = "060" Then
                                .Cells("ValorBaseICMS").Value = Coluna(7).ToString.Trim
                            End If
                            .Cells("ValorICMS").Value = "0,00"

                            .Cells("ValorBaseICMSSubs").Value = "0,00"
                            .Cells("ValorICMSSubs").Value = "0,00"

                            .Cells("IPI").Value = IIf(vPercIPI.Trim.Length > 0, vPercIPI, Coluna(10).ToString.Trim)
                            .Cells("ValorIPI").Value = Coluna(11).ToString.Trim

                            .Cells("ISS").Value = "0,00"
                            .Cells("ValorISS").Value = "0,00"
                            .Cells("SitTribISSQN").Value = ""
                            .Cells("CodigoServicoISS").Value = "0"
                            .Cells("RateioOutras").Value = "0,00"
                            .Cells("DescontoItem").Value = "0,00"

                            ' Without lookup values, PIS and COFINS fall back to code "49" and
                            ' rate "0,00", and "<autom>" is left in their value cells.
                            .Cells("TributacaoPIS").Value = IIf(CodTribPIS.Trim.Length > 0, CodTribPIS, "49")

                            .Cells("PIS").Value = IIf(vSitTributariaPIS.Trim.Length > 0, vSitTributariaPIS, "0,00")
                            .Cells("ValorPIS").Value = "<autom>"

                            .Cells("TributacaoCOFINS").Value = IIf(CodTribCOFINS.Trim.Length > 0, CodTribCOFINS, "49")
                            .Cells("COFINS").Value = IIf(vSitTributariaCOFINS.Trim.Length > 0, vSitTributariaCOFINS, "0,00")
                            .Cells("ValorCOFINS").Value = "<autom>"

                            If Not vCodigoProduto.Trim.Length = 0 Then

                                Dim ConexaoProdutos As String = MySettingsConnectionStringDB
                                If PRD = "S" Then ConexaoProdutos = ConnectionStringSPED

                                ' CDate raises if the header's entry/exit date is not a date,
                                ' which ends the run through the outer Catch.
                                If Not NotaEntrada.BuscaDadosProdutos(vCodigoProduto, "", PRD, CaixaEntradaUF, TSPED, IndAtiv, CDate(txtDataEntradaSaida.Text)) Then
                                    ' A missing product blanks the item code only when PRD is "S".
                                    ' Otherwise the item keeps the file's values without any
                                    ' message.
                                    If PRD = "S" Then
                                        MsgBox("Produto Inexistente No Cadastro", MsgBoxStyle.Exclamation, "MENSAGEM")
                                        .Cells("CodigoProduto").Value = ""
                                    End If
                                Else
                                    .Cells("TipoItem").Value = NotaEntrada.TipoItem
                                    .Cells("Descricao").Value = NotaEntrada.Descricao.Trim
                                    .Cells("NCM").Value = NotaEntrada.NCM
                                    .Cells("Unidade").Value = NotaEntrada.Unidade
                                    .Cells("OrigemMercadoria").Value = NotaEntrada.OrigemMercadoria
                                    ' CFOP and tax situation from the product replace the file's
                                    ' values only when non-empty. The other lookup values always
                                    ' overwrite the row.
                                    If Not NotaEntrada.CFOPItem.Trim.Length = 0 Then .Cells("CFOPItem").Value = NotaEntrada.CFOPItem
                                    If Not NotaEntrada.Tributacao.Trim.Length = 0 Then .Cells("Tributacao").Value = NotaEntrada.Tributacao
                                    .Cells("CodigoServicoISS").Value = NotaEntrada.CodigoServicoISS
                                    .Cells("TributacaoPIS").Value = NotaEntrada.CSTPis
                                    .Cells("TributacaoCOFINS").Value = NotaEntrada.CSTCofins
                                    ' The product's ICMS base reduction is what the "020" block below applies.
                                    vPercRedBaseICMS = NotaEntrada.ICMSReducOpeInt
                                    vBaseICMS = NotaEntrada.ICMSReducOpeInt
                                    DataGridItens.Refresh()

                                End If

                            End If

                        End With

                        ' For situation "020", the base is reduced only when the header CFOP,
                        ' taken from cmbCFOP.Text rather than the item's CFOPItem cell, is in one
                        ' of two lists. Val needs a dot decimal, hence the comma replacements.
                        ' Example: total "1000,00" with reduction "33,33" gives 333.30 off, a base
                        ' of 666.70, and at 18 percent an ICMS of 120.006, formatted as 120.01.
                        If Coluna(8).ToString.Trim = "020" Then
                            Dim vAliqBASECALCREDUZIDA As String = ""

                            If Mid(cmbCFOP.Text, 1, 4) = "5102" Or Mid(cmbCFOP.Text, 1, 4) = "6102" Or Mid(cmbCFOP.Text, 1, 4) = "5152" Or Mid(cmbCFOP.Text, 1, 4) = "6152" Or Mid(cmbCFOP.Text, 1, 4) = "5405" Or Mid(cmbCFOP.Text, 1, 4) = "6404" Or Mid(cmbCFOP.Text, 1, 4) = "5409" Or Mid(cmbCFOP.Text, 1, 4) = "6409" Then
                                ' A zero reduction, or a CFOP outside the list, leaves the base at
                                ' the item total.
                                If Not Val(vPercRedBaseICMS.Replace(",", ".")) = 0 Then
                                    With DataGridItens.Rows(DataGridItens.Rows.Count - 1)
                                        vAliqBASECALCREDUZIDA = Format(((Val(.Cells("ValTot").Value.ToString.Replace(",", ".")) * Val(vPercRedBaseICMS.Replace(",", "."))) / 100), "#0.00")
                                        .Cells("ValorBaseICMS").Value = Format(((Val(.Cells("ValTot").Value.ToString.Replace(",", ".")) - Val(vAliqBASECALCREDUZIDA.Replace(",", ".")))), "#0.00")
                                    End With
                                End If
                            End If

                            ' The second list uses vBaseICMS, which holds the same lookup value as
                            ' vPercRedBaseICMS, so both lists reduce the base by the same
                            ' percentage.
                            If Mid(cmbCFOP.Text, 1, 4) = "5202" Or Mid(cmbCFOP.Text, 1, 4) = "6202" Or Mid(cmbCFOP.Text, 1, 4) = "5411" Or Mid(cmbCFOP.Text, 1, 4) = "6411" Then
                                If Not Val(vBaseICMS.Replace(",", ".")) = 0 Then
                                    With DataGridItens.Rows(DataGridItens.Rows.Count - 1)
                                        vAliqBASECALCREDUZIDA = Format(((Val(.Cells("ValTot").Value.ToString.Replace(",", ".")) * Val(vBaseICMS.Replace(",", "."))) / 100), "#0.00")
                                        .Cells("ValorBaseICMS").Value = Format(((Val(.Cells("ValTot").Value.ToString.Replace(",", ".")) - Val(vAliqBASECALCREDUZIDA.Replace(",", ".")))), "#0.00")
                                    End With
                                End If
                            End If

                            ' ValorICMS is computed only here, as base times rate over 100, so
                            ' only 020 items can end with a nonzero ICMS value.
                            With DataGridItens.Rows(DataGridItens.Rows.Count - 1)
                                .Cells("ValorICMS").Value = Format(((Val(.Cells("ValorBaseICMS").Value.ToString.Replace(",", ".")) * Val(.Cells("ICMS").Value.ToString.Replace(",", "."))) / 100), "#0.00")
                            End With
                        End If

                        With DataGridItens.Rows(DataGridItens.Rows.Count - 1)
                            ' Because ValorICMS stays "0,00" outside the 020 block, every item
                            ' with another situation ends here with a zero base, as does any item
                            ' with a zero rate.
                            If Val(.Cells("ValorICMS").Value.ToString.Replace(",", ".")) = 0 Or Val(.Cells("ICMS").Value.ToString.Replace(",", ".")) = 0 Then
                                .Cells("ValorBaseICMS").Value = "0,00"
                            End If
                        End With

                        'Fim dos Itens
                    ElseIf Coluna(0).ToString.Trim = "40" Then

                        ' Record 40 carries the note totals: discount is field 8, freight 6,
                        ' insurance 7 and other charges 10, and the withholding fields are zeroed.
                        ' Setting NotaImportada saves the note on this same line, so its 20 and 30
                        ' records must already have been read.
                        txtDesconto.Text = IIf(Coluna(8).ToString.Trim.Length > 0, Mid(Coluna(8).ToString.Trim, 1, txtDesconto.MaxLength), "")
                        txtValorFrete.Text = IIf(Coluna(6).ToString.Trim.Length > 0, Mid(Coluna(6).ToString.Trim, 1, txtValorFrete.MaxLength), "")
                        txtValorSeguro.Text = IIf(Coluna(7).ToString.Trim.Length > 0, Mid(Coluna(7).ToString.Trim, 1, txtValorSeguro.MaxLength), "")
                        txtValorOutras.Text = IIf(Coluna(10).ToString.Trim.Length > 0, Mid(Coluna(10).ToString.Trim, 1, txtValorOutras.MaxLength), "")
                        txtBaseIRRF.Text = "0,00"
                        txtValorRetidoIRRF.Text = "0,00"
                        txtValorRetidoPIS.Text = "0,00"
                        txtValorRetidoCOFINS.Text = "0,00"
                        txtValorRetidoCSLL.Text = "0,00"
                        txtBaseRetidoPrev.Text = "0,00"
                        txtValorRetidoPrev.Text = "0,00"
                        NotaImportada = True

                    End If

                    ' A failed save is logged with the inbox and note number, and the loop moves
                    ' on to the next line, so one bad note does not stop the file. NotaImportada
                    ' is cleared either way.
                    If NotaImportada Then

                        Dim NotaProcessada As String = ""
                        Try

                            btnSalvar_Click(sender, e)
                            NotaProcessada = "Arquivo: " & Arquivo & " -> Caixa de Entrada: " & Identificacao & " Nota Fiscal: " & txtNumero.Text & " incluída com sucesso." & vbNewLine
                            IO.File.AppendAllText(LogNotasProcessadas, NotaProcessada)
                            NotaImportada = False


                        Catch ex As Exception
                            NotaProcessada = "Arquivo: " & Arquivo & " -> Caixa de Entrada: " & Identificacao & " Nota Fiscal: " & txtNumero.Text & " Erro no Processamento!" & vbNewLine
                            IO.File.AppendAllText(LogNotasNaoProcessadas, NotaProcessada)
                            NotaImportada = False
                        End Try

                    End If

                Loop

            End Using

            ' Restored once more so the form leaves the run with the inbox it started with.
            Identificacao = idEmitente

            ' Nothing in this method writes this log. It exists at the end only if other code
            ' wrote it during the run, and the user may then open it in Notepad.
            If IO.File.Exists(LogProdutoInexistente) Then
                If MsgBox("Importação concluída com Alertas e/ou Erros. Deseja abrir agora o arquivo: " & LogProdutoInexistente & " com os erros Agora ?", vbYesNo + vbCritical, "MENSAGEM") = MsgBoxResult.Yes Then
                    Dim Comando = "notepad.exe " & LogProdutoInexistente
                    Shell(Comando, AppWinStyle.MaximizedFocus)
                End If
            Else
                MsgBox("Importação concluída com sucesso, sem Alertas ou Erros.", vbCritical, "MENSAGEM")
                IO.File.Delete(LogProdutoInexistente)
            End If


            ' modoBackground stays True until the Finally below. Any text in
            ' MensagemModoBackground at this point is shown once in a frmMsg dialog.
            If MensagemModoBackground.Length > 0 Then
                Dim frmMensagem As New frmMsg
                frmMensagem.Texto = MensagemModoBackground
                frmMensagem.ShowDialog()
            End If

            ' This notice is shown on every completed run, whether or not the log exists.
            MsgBox("Arquivo " & LogProdutoInexistente & " existente no caminho " & System.AppDomain.CurrentDomain.BaseDirectory, vbCritical, "MENSAGEM")

        Catch ex As Exception

            ' Any uncaught error ends the run. Its message is shown to the user and appended to the
            ' not-processed log.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            IO.File.AppendAllText(LogNotasNaoProcessadas, ex.Message)

        Finally

            ' Finally resets modoBackground even when a Return or an exception leaves the Try
            ' block.
            modoBackground = False

        End Try

        ' Reached only when the Try block runs to its end or an exception is caught; each Return
        ' inside it skips this reset.
        lblStatus.Text = ""
        ProgressBar1.Minimum = 0
        ProgressBar1.Maximum = 0
        ProgressBar1.Value = 0

    End Sub

End Class
