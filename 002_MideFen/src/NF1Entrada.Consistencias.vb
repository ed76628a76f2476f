' Validates a nota fiscal's header fields and its item grid for NF1Entrada, before the note is
' saved or integrated. Both functions return a pipe-terminated error message, or an empty string
' when every check passes. Each check that fails either returns at once or ends an If/ElseIf
' chain, so the result holds only the first problem found. While validating, the header check
' strips dots, slashes and hyphens from document numbers and inscriptions and upper-cases the
' inscriptions, and the item check blanks "<digite>" placeholder cells. Both can stop to ask the
' user a Yes/No question that decides whether a doubtful value is accepted.
Imports System.Windows.Forms

Partial Public Class NF1Entrada


    ''' <summary>
    ''' Checks run in a fixed order: serie and number first, then the CNPJ/CPF fields, then the
    ''' inscriptions, document data, dates, address, totals and transport UFs. cmbUF is only read,
    ''' as the list of known UFs.
    ''' </summary>
    Public Function ConsistenciasHeaderGeral(ByRef cmbUF As ComboBox) As String
        Dim retorno As String = ""
        ' A serie made only of blanks counts as missing.
        If Len(Me.Serie.Trim()) = 0 Then
            retorno &= "Numero da Serie da Nota Fiscal Invalida|"
        ElseIf Val(Me.Numero) = 0 Then
            retorno &= "Numero da Nota Fiscal Invalida|"
        ElseIf Len(Me.Numero) > 9 Then

            retorno &= "Nota Fiscal manual contendo mais de 9 digitos no campo de Numero de Nota Fiscal." & vbCrLf & _
            "Impossivel realizar a Integracao deste documentos, pois esta com a numeracao em desacordo com as Regras Legais.|"

        Else
            ' The cleaned value is written back to the field, so a formatted document such as
            ' "12.345.678/0001-90" is stored as digits only after this call.
            Me.CNPJCPFEmitente = Replace(Me.CNPJCPFEmitente, ".", "")
            Me.CNPJCPFEmitente = Replace(Me.CNPJCPFEmitente, "/", "")
            Me.CNPJCPFEmitente = Replace(Me.CNPJCPFEmitente, "-", "")
            If Len(Trim(Me.CNPJCPFEmitente)) = 0 Then
                retorno &= "CNPJ/CPF Invalido do Emitente|"
            ElseIf Funcoes.ValidaCNPJ_CPF(Trim(Me.CNPJCPFEmitente)) = False Then
                retorno &= "CNPJ/CPF Invalido do Emitente|"
            Else
                ' The recipient document is normalized and validated only after the issuer's
                ' passed.
                Me.CnpjCpf = Replace(Me.CnpjCpf, ".", "")
                Me.CnpjCpf = Replace(Me.CnpjCpf, "/", "")
                Me.CnpjCpf = Replace(Me.CnpjCpf, "-", "")
                If Len(Trim(Me.CnpjCpf)) = 0 Then
                    retorno &= "CNPJ/CPF Invalido do Emitente/Destinatario|"
                ElseIf Funcoes.ValidaCNPJ_CPF(Trim(Me.CnpjCpf)) = False Then
                    retorno &= "CNPJ/CPF Invalido do Destinatario|"
                Else
                    Me.CnpjCpf = Replace(Me.CnpjCpf, ".", "")
                    Me.CnpjCpf = Replace(Me.CnpjCpf, "/", "")
                    Me.CnpjCpf = Replace(Me.CnpjCpf, "-", "")
                    If Len(Trim(Me.CnpjCpf)) = 0 Then
                        retorno &= "CNPJ/CPF Invalido do Emitente/Destinatario|"
                    ElseIf Funcoes.ValidaCNPJ_CPF(Trim(Me.CnpjCpf)) = False Then
                        retorno &= "CNPJ/CPF Invalido do Destinatario|"
                    Else
                        ' The carrier document is optional; an empty value skips the check, and a
                        ' filled one must validate.
                        Me.CGCTransp = Replace(Me.CGCTransp, ".", "")
                        Me.CGCTransp = Replace(Me.CGCTransp, "/", "")
                        Me.CGCTransp = Replace(Me.CGCTransp, "-", "")

                        If Len(Trim(Me.CGCTransp)) <> 0 Then


                            If Funcoes.ValidaCNPJ_CPF(Trim(Me.CGCTransp)) = False Then
                                retorno &= "CNPJ/CPF Do Transportador Invalido|"
                                Return retorno
                            End If

                        End If

                        ' The recipient IE is trimmed and upper-cased before comparing, so "isento
                        ' " is accepted as "ISENTO".
                        Me.IE = Me.IE.Trim.ToUpper
                        Me.IE = Replace(Me.IE, ".", "")
                        Me.IE = Replace(Me.IE, "/", "")
                        Me.IE = Replace(Me.IE, "-", "")

                        ' Any value other than ISENTO must be numeric once the punctuation is
                        ' stripped, and is then checked against the recipient UF.
                        If Me.IE <> "ISENTO" Then
                            If Not IsNumeric(Me.IE) Then
                                retorno &= "INSCRICAO ESTADUAL Destinatario Deve Conter Apenas Numeros ou a literal 'ISENTO'|"
                                Return retorno
                            ElseIf Funcoes.ValidaIE(Me.IE, Me.UF) = False Then
                                ' A failed IE check is only a warning here: answering Yes keeps
                                ' the value and validation goes on; No returns the error.
                                If MsgBox("INSCRICAO ESTADUAL Destinatario PARECE SER Invalida!" & _
                                            vbNewLine & _
                                            "Deseja Salvar Assim Mesmo?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then
                                    retorno &= "INSCRICAO ESTADUAL Destinatario Invalida|"
                                    Return retorno
                                End If

                            End If
                        End If

                        ' The carrier IE is checked only when filled. Unlike the recipient IE, a
                        ' failed ValidaIE for the carrier (using UFTransp) is rejected outright,
                        ' with no prompt.
                        If IETransp.Trim.Length <> 0 Then

                            IETransp = Me.IETransp.Trim.ToUpper
                            IETransp = Replace(IETransp, ".", "")
                            IETransp = Replace(IETransp, "/", "")
                            IETransp = Replace(IETransp, "-", "")

                            If Me.IETransp <> "ISENTO" Then
                                If Not IsNumeric(Me.IETransp) Then
                                    retorno &= "INSCRICAO ESTADUAL TRANSPORTADOR Deve Conter Apenas Numeros ou a literal 'ISENTO'|"
                                    Return retorno
                                ElseIf Funcoes.ValidaIE(Me.IETransp, Me.UFTransp) = False Then
                                    retorno &= "INSCRICAO ESTADUAL TRANSPORTADOR Invalida|"
                                    Return retorno
                                End If
                            End If

                        End If

                        ' The substitute IE is upper-cased before the blank test; an empty value
                        ' skips its checks.
                        Me.IESubst = Me.IESubst.Trim.ToUpper

                        If IESubst.Trim.Length <> 0 Then

                            Me.IESubst = Replace(Me.IESubst, ".", "")
                            Me.IESubst = Replace(Me.IESubst, "/", "")
                            Me.IESubst = Replace(Me.IESubst, "-", "")

                            ' For the tax-substitute IE, ISENTO is rejected rather than allowed,
                            ' and a numeric value is validated against the recipient UF (Me.UF).
                            If Me.IESubst = "ISENTO" Then
                                retorno &= "INSCRICAO ESTADUAL SUBST. TRIBUTARIO Nao pode Conter a literal 'ISENTO'|"
                                Return retorno
                            ElseIf Not IsNumeric(Me.IESubst) Then
                                retorno &= "INSCRICAO ESTADUAL SUBST. TRIBUTARIO Deve Conter Apenas Numeros|"
                                Return retorno
                            ElseIf Funcoes.ValidaIE(Me.IESubst, Me.UF) = False Then
                                retorno &= "INSCRICAO ESTADUAL SUBST. TRIBUTARIO Invalida|"
                                Return retorno
                            End If

                        End If


                        ' This chain reports only its first failing condition; the later address
                        ' and value checks run only when all of these pass.
                        If Me.ModeloDocumento.Trim.Length = 0 Then
                            retorno &= "Modelo Documento Nao Definido|"
                        ElseIf Me.NaturezaOperacao.Trim = "" Then
                            retorno &= "Natureza da Operacao Nao Definida|"
                        ElseIf Not IsDate(Me.DataEmissao) Then
                            retorno &= "Data de Emissao da NF Invalida|"
                        ElseIf Not IsDate(Me.DataEntradaSaida) Then
                            retorno &= "Data de Entrada/Saida da NF Invalida|"
                        ElseIf Format(CDate(DataEntradaSaida), "yyyy/MM/dd") < Format(CDate(DataEmissao), "yyyy/MM/dd") Then
                            retorno &= "Data de Entrada/Saida da NF Nao Pode Ser Menor que Data de Emissao|"
                        ElseIf Not IsDate(Me.DataEntradaSaidaApuracao) Then
                            retorno &= "Data de Entrada/Saida Apuracao da NF Invalida|"
                        ElseIf Format(CDate(DataEntradaSaidaApuracao), "yyyy/MM/dd") < Format(CDate(DataEmissao), "yyyy/MM/dd") Then
                            retorno &= "Data de Entrada/Saida Apuracao da NF Nao Pode Ser Menor que Data de Emissao|"
                        Else
                            ' When ComandoNFP is "C", the cancellation reason must have at least
                            ' 15 characters after trimming.
                            If ComandoNFP = "C" Then
                                If Me.MotivoCancelamento.Trim.Length < 15 Then
                                    retorno &= "Motivo do Cancelamento Nao Informado ou Tem Menos do que 15 caracteres de Descricao|"
                                    Return retorno
                                End If
                            End If

                            If Me.CFOP.Trim.Length = 0 Then
                                retorno &= "CFOP da Nota Fiscal Invalida|"
                            ElseIf Me.RazaoSocial.Trim.Length = 0 Then
                                retorno &= "Razao Social da Nota Fiscal Invalida|"
                            ElseIf Me.Endereco.Trim.Length = 0 Then
                                retorno &= "Endereco da Nota Fiscal Invalido|"
                            ElseIf Me.Nro.Trim.Length = 0 Then
                                retorno &= "Numero do Endereco da Nota Fiscal Invalido|"
                            ElseIf Me.Bairro.Trim.Length = 0 Then
                                retorno &= "Bairro do Endereco da Nota Fiscal Invalido|"
                            ElseIf Me.Cidade.Trim.Length = 0 Then
                                retorno &= "Cidade do Endereco da Nota Fiscal Invalido|"
                            Else
                                ' CEP is optional, but when given it must be exactly 8 characters
                                ' after trimming; "01234-567" has 9 and fails, since the hyphen is
                                ' not stripped.
                                If Me.CEP.Trim.Length <> 0 Then
                                    If Me.CEP.Trim.Length <> 8 Then
                                        retorno &= "CEP Se Informado, deve ter 8 digitos|"
                                        Return retorno
                                    End If
                                End If

                                ' Commas become dots because Val only understands a dot as the
                                ' decimal separator: "12,50" becomes "12.50" and reads as 12.5.
                                ' The note passes if either the products or the services total is
                                ' non-zero.
                                If Val(Me.TotalProduto.Replace(",", ".")) = 0 And Val(Me.TotalServicos.Replace(",", ".")) = 0 Then
                                    retorno &= "Valor Total de Produtos e/ou Servicos Invalidos|"
                                ElseIf Val(Me.ValorTotal.Replace(",", ".")) = 0 Then
                                    retorno &= "Valor Total da Nota Invalida|"
                                ElseIf Me.UF.Trim.Length = 0 Then
                                    retorno &= "UF do Destinatario Invalido|"
                                Else
                                    ' FindString returns the index of the first combo item that
                                    ' begins with the text, ignoring case, or -1 when none does;
                                    ' -1 marks the UF as unknown.
                                    If Not Me.UFPlaca.Trim.Length = 0 Then

                                        If cmbUF.FindString(Me.UFPlaca.Trim) < 0 Then retorno &= "UF da Placa do Transportador Invalido|" : Return retorno

                                    End If

                                    If Not Me.UFTransp.Trim.Length = 0 Then

                                        If cmbUF.FindString(Me.UFTransp.Trim) < 0 Then retorno &= "UF do Transportador Invalido|" : Return retorno

                                    End If

                                    ' For model "01" the EmitenteTransp field must be filled.
                                    If Me.EmitenteTransp.Length = 0 And Me.ModeloDocumento = "01" Then
                                        retorno &= "Modalidade do Frete nao informada para Modelo 01|"
                                    Else
                                        ' City and country codes may stay blank only on model
                                        ' "02"; for any other model, a blank or zero code fails.
                                        If Me.CodigoCidade.Trim <> "" Or Me.ModeloDocumento <> "02" Then
                                            If Val(Me.CodigoCidade) = 0 Then
                                                retorno &= "CODIGO DA CIDADE Destinatario Invalido|"
                                                Return retorno
                                            End If
                                        End If

                                        If Me.CodigoPais.Trim <> "" Or Me.ModeloDocumento <> "02" Then
                                            If Val(Me.CodigoPais) = 0 Then
                                                retorno &= "CODIGO DO PAIS Destinatario Invalido|"
                                                Return retorno
                                            End If
                                        End If

                                        ' The country name is required for every model except
                                        ' "02".
                                        If Me.ModeloDocumento <> "02" Then
                                            If Me.Pais.Trim.Length = 0 Then
                                                retorno &= "NOME PAIS Destinatario Invalido|"
                                                Return retorno
                                            End If
                                        End If

                                        ' For UF "EX", the city code must be exactly the text
                                        ' "9999999"; this message is the only one in the method
                                        ' not followed by a return, because nothing runs after it.
                                        If Me.UF.Trim = "EX" Then
                                            If Me.CodigoCidade <> "9999999" Then
                                                retorno &= "Codigo da Cidade Para Operacao com Exterior Invalida!|"
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If


                End If
            End If
        End If
        ' An empty string here means the header passed every check.
        Return retorno
    End Function


    ''' <summary>
    ''' Validates each grid row and then requires at least one item whose CFOP equals the header
    ''' CFOP. CaixaEntradaUF is compared with Me.UF to check the first digit of each CFOP; Nothing
    ''' skips that comparison. VIEWNotas "1" suppresses the zero-ICMS prompt. Cell values in the
    ''' grid may be changed.
    ''' </summary>
    Public Function ConsistenciasItensGeral(ByRef DataGridItens As DataGridView, ByVal CaixaEntradaUF As String, Optional ByVal VIEWNotas As String = "0") As String
        Dim Cont As Integer
        Dim retorno As String = ""
        Dim ContaCFOPItemPrincipal As Boolean
        Dim i As Integer
        Dim dado As String


        ' An empty grid gives a single message, and the CFOP-match rule is not checked.
        If DataGridItens.Rows.Count = 0 Then
            retorno &= "Nenhum Item da Nota Informado|"
        Else
            'Apagar Itens Marcados com '<digite>' para "" para forçar o usuario a informar o item

            For Cont = 0 To DataGridItens.Rows.Count - 1
                ' Placeholders are cleared only on rows whose OrigemMercadoria cell holds a value,
                ' so that the required-field checks below see them as empty.
                If Not IsDBNull(DataGridItens.Rows(Cont).Cells("OrigemMercadoria").Value) And Not DataGridItens.Rows(Cont).Cells("OrigemMercadoria").Value Is Nothing Then

                    For i = 0 To DataGridItens.Columns.Count - 1

                        If Not DataGridItens.Rows(Cont).Cells(i).Value Is Nothing Then

                            ' The comparison is on trimmed, upper-cased text, so "<digite>" in any
                            ' casing is blanked.
                            If DataGridItens.Rows(Cont).Cells(i).Value.ToString.Trim.ToUpper = "<DIGITE>" Then

                                DataGridItens.Rows(Cont).Cells(i).Value = ""

                            End If

                        End If

                    Next

                End If
            Next

            ' Set to True by any row whose CFOP matches the header CFOP; it is tested once all
            ' rows are done.
            ContaCFOPItemPrincipal = False
            'Consistencias a partir do Item 1 para o Ultimo. Campo Obrigatorio = Cod.Origem Mercadoria
            For i = 0 To DataGridItens.Rows.Count - 1
                ' Rows whose TipoItem is DBNull or Nothing are skipped entirely, including by the
                ' CFOP-match rule. Error messages number rows from one, padded to two digits, so
                ' index 0 is shown as "01".
                If Not IsDBNull(DataGridItens.Rows(i).Cells("TipoItem").Value) And Not DataGridItens.Rows(i).Cells("TipoItem").Value Is Nothing Then
                    If Convert.ToString(DataGridItens.Rows(i).Cells("OrigemMercadoria").Value).Trim.Length = 0 Then
                        retorno &= "Origem Mercadoria do Item: " & Format(i + 1, "00") & " Nao Informada|"
                        Return retorno
                    ElseIf Convert.ToString(DataGridItens.Rows(i).Cells("CodigoProduto").Value).Trim.Length = 0 Then
                        retorno &= " Codigo do Produto no Item: " & Format(i + 1, "00") & " Nao Informado|"
                        Return retorno
                    End If

                    ' The usage code is required only when the note is an entry (TipoEntrada
                    ' True).
                    If Me.TipoEntrada Then

                        If DataGridItens.Rows(i).Cells("UsoNFEntrada").Value.ToString.Trim.Length = 0 Then
                            retorno &= " Codigo do Uso do Item: " & Format(i + 1, "00") & " Nao Informado|"
                            Return retorno
                        End If

                    End If

                    ' NCM is accepted with exactly 2 or exactly 8 characters after trimming;
                    ' "1234" fails.
                    If Not (DataGridItens.Rows(i).Cells("NCM").Value.ToString.Trim.Length = 2) And Not (DataGridItens.Rows(i).Cells("NCM").Value.ToString.Trim.Length = 8) Then
                        retorno &= "NCM do Item na linha: " & Format(i + 1, "00") & " Codigo NCM Deve Ter 8 Digitos ou 2 Digitos do Gênero do Produto|"
                        Return retorno
                    ElseIf DataGridItens.Rows(i).Cells("Tributacao").Value.ToString.Trim.Length = 0 Then
                        retorno &= "Tributacao ICMS do Item: " & Format(i + 1, "00") & " Nao Informada|"
                        Return retorno
                    ElseIf DataGridItens.Rows(i).Cells("Descricao").Value.ToString.Trim.Length = 0 Or DataGridItens.Rows(i).Cells("Descricao").Value.ToString.Trim = "<digite>" Then
                        retorno &= "Descricao do Item: " & Format(i + 1, "00") & " Nao Informada|"
                        Return retorno
                    ElseIf DataGridItens.Rows(i).Cells("Unidade").Value.ToString.Trim.Length = 0 Or DataGridItens.Rows(i).Cells("Unidade").Value.ToString.Trim.Length > 6 Then
                        retorno &= "Unidade do Item: " & Format(i + 1, "00") & " Nao Informada|"
                        Return retorno
                    ElseIf DataGridItens.Rows(i).Cells("CFOPItem").Value Is Nothing Then
                        retorno &= "CFOP do Item: " & Format(i + 1, "00") & " Nao Informado|"
                        Return retorno
                    ElseIf DataGridItens.Rows(i).Cells("CFOPItem").Value.ToString.Trim.Length = 0 Then
                        retorno &= "CFOP do Item: " & Format(i + 1, "00") & " Nao Informado|"
                        Return retorno
                    ElseIf Me.ModeloDocumento.Trim <> "08" Then
                        If Not CaixaEntradaUF Is Nothing Then

                            If (DataGridItens.Rows(i).Cells("CFOPItem").Value.ToString.Trim.Substring(0, 1) = "5") And (Me.UF <> CaixaEntradaUF) Then
                                retorno &= "CFOP do Item: " & Format(i + 1, "00") & " Incoerente Com o UF do Emitente"
                                Return retorno
                            ElseIf (DataGridItens.Rows(i).Cells("CFOPItem").Value.ToString.Trim.Substring(0, 1) = "6") And (Me.UF = CaixaEntradaUF) Then
                                retorno &= "CFOP do Item: " & Format(i + 1, "00") & " Incoerente Com o UF do Emitente"
                                Return retorno
                            End If
                        End If
                    ElseIf DataGridItens.Rows(i).Cells("CFOPItem").Value.ToString.Trim <> Me.CFOP Then
                        retorno &= "CFOP do Item: " & Format(i + 1, "00") & " Diverge da CFOP Principal Informada"
                        Return retorno
                    End If

                    ' The CFOP-match flag is set here, after the row has passed the CFOP checks.
                    If DataGridItens.Rows(i).Cells("CFOPItem").Value.ToString.Trim = Me.CFOP.Trim Then ContaCFOPItemPrincipal = True

                    ' A zero ICMS rate is questioned only for product rows ("P") and only when
                    ' VIEWNotas is not "1".
                    If Val(DataGridItens.Rows(i).Cells("ICMS").Value.ToString.Replace(",", ".")) = 0 And DataGridItens.Rows(i).Cells("TipoItem").Value.ToString = "P" And VIEWNotas <> "1" Then

                        dado = "Aliq. ICMS do Item: " & Format(i + 1, "00") & " Nao Informada"

                        ' Answering Yes accepts the zero rate and checking continues with the
                        ' quantity.
                        If MsgBox(dado & ". Deseja Salvar Assim Mesmo?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "MENSAGEM") = MsgBoxResult.No Then
                            retorno &= dado & "|"

                            Return retorno
                        End If

                    End If

                    ' Quantity, unit value and total must each read as non-zero after the
                    ' comma-to-dot conversion; negative values pass this test.
                    If Val(DataGridItens.Rows(i).Cells("Qtde").Value.ToString.Replace(",", ".")) = 0 Then
                        retorno &= "Quantidade do Item: " & Format(i + 1, "00") & " Nao Informada|"
                        Return retorno
                    ElseIf Val(DataGridItens.Rows(i).Cells("ValUni").Value.ToString.Replace(",", ".")) = 0 Then
                        retorno &= "Valor Unitario do Item: " & Format(i + 1, "00") & " Nao Informado|"
                        Return retorno

                    ElseIf Val(DataGridItens.Rows(i).Cells("ValTot").Value.ToString.Replace(",", ".")) = 0 Then
                        retorno &= "Valor Total do Item: " & Format(i + 1, "00") & " Nao Calculado|"
                        Return retorno

                    ElseIf DataGridItens.Rows(i).Cells("TipoItem").Value.ToString.Trim.Length = 0 Then
                        retorno &= "Tipo do Item: " & Format(i + 1, "00") & " Nao Informado|"
                        Return retorno

                    ElseIf DataGridItens.Rows(i).Cells("TipoItem").Value.ToString.Trim = "S" Then


                    ElseIf DataGridItens.Rows(i).Cells("TipoItem").Value.ToString.Trim = "P" Then
                        ' Service rows ("S") get no extra checks. Product rows may not have a
                        ' negative ICMS substitution value, though zero is allowed.
                        If Val(DataGridItens.Rows(i).Cells("ValorICMSSubs").Value.ToString.Replace(",", ".")) < 0 Then
                            retorno &= "Valor ICMS Subst. Tributaria do Item: " & Format(i + 1, "00") & " Nao Pode Ser Negativo|"
                            Return retorno
                        End If
                    End If

                End If

            Next


            ' Reached only when no row returned early, so this message never joins another error.
            If ContaCFOPItemPrincipal = False Then
                retorno &= "Pelo Menos um Item do Documento Deve Ter a sua CFOP igual a CFOP Geral do Documento|"
            End If


        End If
        ' An empty string means the grid passed and at least one counted row carries the header
        ' CFOP.
        Return retorno
    End Function

End Class
