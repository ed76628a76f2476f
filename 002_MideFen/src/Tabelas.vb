' Fills Windows Forms combo boxes with fixed lists of codes and descriptions for tax reporting
' fields, and checks PIS and COFINS entries for consistency. Most Cria builders clear a ComboBox's
' Items and then add plain strings in which a code comes before a hyphen or dash. A few builders
' narrow or change the list according to a parameter. The two ValidacaoCoerencia functions return
' an empty string when a row passes, or else the first error message they find.
' PegaMensagemSolucaoErro and ValidaCFOPxNatBcCred look codes up in dictionaries that are rebuilt
' on every call, so no method depends on an earlier call.
Imports System.Windows.Forms

Public Class Tabelas

    Private Funcoes As TORROREXMonitorFuncoes = New TORROREXMonitorFuncoes

    ''' <summary>
    ''' Every builder of this shape clears the list before adding, so calling it twice still leaves
    ''' one copy. ByRef would only let the method reassign the caller's variable, and the builders
    ''' change only Items. The code before the hyphen is three digits, e.g. "090".
    ''' </summary>
    Public Sub CriaTabelaObrigacoes(ByRef combo As ComboBox)
        combo.Items.Clear()
        combo.Items.Add("000- ICMS a recolher")
        combo.Items.Add("001- ICMS da substituição tributária pelas entradas")
        combo.Items.Add("002- ICMS da substituição tributária pelas saídas para o Estado")
        combo.Items.Add("003- Antecipação do diferencial de alíquotas do ICMS")
        combo.Items.Add("004- Antecipação do ICMS da importação")
        combo.Items.Add("005- Antecipação tributária")
        combo.Items.Add("006- ICMS resultante da alíquota adicional dos itens incluídos no FCP")
        combo.Items.Add("090- Outras obrigações do ICMS")
        combo.Items.Add("999- ICMS da substituição tributária pelas saídas para outro Estado")

    End Sub

    ''' <summary>
    ''' The list opens with the code and description pairs that follow the blank entry below.
    ''' </summary>
    Public Sub CriaTabelaOrigemProcessos(ByRef combo As ComboBox)
        combo.Items.Clear()
        ' This single space is an empty choice at index 0. The real origins therefore start at
        ' index 1, and "0- SEFAZ" has SelectedIndex 1, not 0.
        combo.Items.Add(" ")
        combo.Items.Add("0- SEFAZ")
        combo.Items.Add("1- Justiça Federal")
        combo.Items.Add("2- Justiça Estadual")
        combo.Items.Add("9- Outros")

    End Sub

    ''' <summary>
    ''' Codes mix digits and letters, e.g. "1B", "2D" and "8B", so they cannot be read as numbers.
    ''' Items keep the insertion order shown unless the combo itself is set to sort.
    ''' </summary>
    Public Sub CriaTabelaModeloDocumentos(ByRef combo As ComboBox)
        combo.Items.Clear()
        combo.Items.Add("01- Nota Fiscal")
        combo.Items.Add("1B- Nota Fiscal Avulsa")
        combo.Items.Add("02- Nota Fiscal de Venda a Consumidor")
        combo.Items.Add("2D- Cupom Fiscal")
        combo.Items.Add("2E- Cupom Fiscal Bilhete de Passagem")
        combo.Items.Add("04- Nota Fiscal de Produtor")
        combo.Items.Add("06- Nota Fiscal/Conta de Energia Elétrica")
        combo.Items.Add("07- Nota Fiscal de Serviço de Transporte")
        combo.Items.Add("08- Conhecimento de Transporte Rodoviário de Cargas")
        combo.Items.Add("8B- Conhecimento de Transporte de Cargas Avulso")
        combo.Items.Add("09- Conhecimento de Transporte Aquaviário de Cargas")
        combo.Items.Add("10- Conhecimento Aéreo")
        combo.Items.Add("11- Conhecimento de Transporte Ferroviário de Cargas")
        combo.Items.Add("13- Bilhete de Passagem Rodoviário")
        combo.Items.Add("14- Bilhete de Passagem Aquaviário")
        combo.Items.Add("15- Bilhete de Passagem e Nota de Bagagem")
        combo.Items.Add("17- Despacho de Transporte")
        combo.Items.Add("16- Bilhete de Passagem Ferroviário")
        combo.Items.Add("18- Resumo de Movimento Diário")
        combo.Items.Add("21- Nota Fiscal de Serviço de Comunicação")
        combo.Items.Add("22- Nota Fiscal de Serviço de Telecomunicação")
        combo.Items.Add("26- Conhecimento de Transporte Multimodal de Cargas")
        combo.Items.Add("27- Nota Fiscal De Transporte Ferroviário De Carga")
        combo.Items.Add("28- Nota Fiscal/Conta de Fornecimento de Gás Canalizado")
        combo.Items.Add("29- Nota Fiscal/Conta De Fornecimento D'água Canalizada")
        combo.Items.Add("55- Nota Fiscal Eletrônica")
        combo.Items.Add("57- Conhecimento de Transporte Eletrônico - CT-e")
        combo.Items.Add("59- Cupom Fiscal Eletrônico - CF-e-SAT ")
        combo.Items.Add("60- Conhecimento de Transporte Eletrônico - CT-e")
        combo.Items.Add("63- Bilhete de Passagem Eletrônico - BP-e")
        combo.Items.Add("65- Nota Fiscal Eletrônica ao Consumidor Final - NFC-e")
        combo.Items.Add("66- Nota Fiscal Eletrônica ao Consumidor Final - NFC-e")
        combo.Items.Add("67- Conhecimento de Transporte Eletrônico - CT-e OS")

    End Sub

    ''' <summary>
    ''' The items are bare digits with no description, so the selected text is the code itself.
    ''' </summary>
    Public Sub CriaTabelaIndiceApuracao(ByRef combo As ComboBox)
        combo.Items.Clear()
        combo.Items.Add("1")
        combo.Items.Add("2")
        combo.Items.Add("3")

    End Sub

    ''' <summary>
    ''' The code is the single digit before the hyphen. The CST ranges in parentheses are only part
    ''' of the display text and are not checked here.
    ''' </summary>
    Public Sub CriaTabelaIndicadorTipoOperacao(ByRef combo As ComboBox)
        combo.Items.Clear()
        combo.Items.Add("0-Operação Representativa de Aquisição, Custos, Despesa ou Encargos, Sujeita à Incidência de Crédito de PIS/Pasep ou Cofins (CST 50 a 66)")
        combo.Items.Add("1-Operação Representativa de Receita Auferida Sujeita ao Pagamento da Contribuição para o PIS/Pasep e da Cofins (CST 01,02,03 ou 05)")
        combo.Items.Add("2-Operação Representativa de Receita Auferida Não Sujeita ao Pagamento da Contribuição para o PIS/Pasep e da Cofins (CST 04,06,07,08,09, 49 ou 99)")
    End Sub
    Public Sub CriaTabelaIndicadorOrigemCredito(ByRef combo As ComboBox)
        combo.Items.Clear()
        combo.Items.Add("0-Operação no Mercado Interno")
        combo.Items.Add("1-Operação de Importação")
    End Sub
    ''' <summary>
    ''' Overload of the ComboBox builder above. Instead of adding raw strings, it builds a ComboItem
    ''' table that pairs each display text with its code, "0" or "1", and then binds that table to
    ''' one target.
    ''' </summary>
    Public Function CriaTabelaIndicadorOrigemCredito(ByRef combogrid As System.Windows.Forms.DataGridViewComboBoxColumn, ByRef combobox As ComboBox, ByRef comboedit As System.Windows.Forms.DataGridViewComboBoxEditingControl, ByVal Quais As String) As Boolean
        Dim retorno As Boolean = False
        Dim Tabela As ComboItem = New ComboItem
        Tabela.add("0-Operação no Mercado Interno", "0")
        Tabela.add("1-Operação de Importação", "1")
        ' Only the first target that is not Nothing is bound, in the order grid column, combo box,
        ' editing control. If a grid column is given, the other two are ignored even when set.
        If Not (combogrid Is Nothing) Then
            Tabela.BindComboBoxCell(combogrid)
        ElseIf Not (combobox Is Nothing) Then
            Tabela.Bind(combobox)
        ElseIf Not (comboedit Is Nothing) Then
            Tabela.Bind(comboedit)
        End If
        ' The result is True even when all three targets are Nothing and nothing was bound.
        retorno = True
        Return retorno

    End Function
    ''' <summary>
    ''' Only one item is added, chosen by IndAtiv, so the combo offers just the activity already
    ''' known. Any value other than exactly "0", "1" or "2" leaves the combo empty; " 1" with a
    ''' space also does, because nothing is trimmed.
    ''' </summary>
    Public Sub CriaTabelaIndicadorAtividade(ByRef combo As ComboBox, ByVal IndAtiv As String)
        combo.Items.Clear()
        If IndAtiv = "0" Then
            combo.Items.Add("0-Industrial ou Equiparado a Indústria")
        ElseIf IndAtiv = "1" Then
            combo.Items.Add("1-Comércio Varejo")
        ElseIf IndAtiv = "2" Then
            combo.Items.Add("2-Comércio Atacado")
        End If

    End Sub
    Public Sub CriaTabelaIdentificacaoBensGrupo(ByRef combo As ComboBox, Optional ByVal RegistroPVA As String = "")
        combo.Items.Clear()
        combo.Items.Add("01-Edificações e Benfeitorias em Imóveis Próprios")
        ' When RegistroPVA is exactly "F130", group 02 is left out and the list jumps from 01 to
        ' 03. With the default empty string, or any other register, all seven groups appear.
        If RegistroPVA <> "F130" Then combo.Items.Add("02-Edificações e Benfeitorias em Imóveis de Terceiros")
        combo.Items.Add("03-Instalações")
        combo.Items.Add("04-Máquinas")
        combo.Items.Add("05-Equipamentos")
        combo.Items.Add("06-Veículos")
        combo.Items.Add("99-Outros")
    End Sub

    Public Sub CriaTabelaIndicadorUtilizacaoBensInc(ByRef combo As ComboBox)
        combo.Items.Clear()
        combo.Items.Add("1-Produção de Bens Destinados a Venda")
        combo.Items.Add("2-Prestação de Serviços")
        combo.Items.Add("3-Locação a Terceiros")
        combo.Items.Add("9-Outros")

    End Sub

    ''' <summary>
    ''' The code is the single digit before the hyphen: 1 to 5, then 9. The parentheses and month
    ''' counts belong to the description only.
    ''' </summary>
    Public Sub CriaTabelaIndicadorNumeroParcelas(ByRef combo As ComboBox)
        combo.Items.Clear()
        combo.Items.Add("1-Integral(Mês de Aquisição)")
        combo.Items.Add("2-12 Meses")
        combo.Items.Add("3-24 Meses")
        combo.Items.Add("4-48 Meses")
        combo.Items.Add("5-6 Meses (Embalagens de Bebidas Frias)")
        combo.Items.Add("9-Outra Periodicidade definida em Lei")

    End Sub

    ''' <summary>
    ''' These are the same six entries that CriaTabelaIndicadorMotivoRetencao gives for any regime
    ''' other than "P".
    ''' </summary>
    Public Sub CriaTabelaIndicadorNaturezaRetencaoNaFonte(ByRef combo As ComboBox)
        combo.Items.Clear()
        combo.Items.Add("01-Retenção por Órgãos, Autarquias e Fundações Federais")
        combo.Items.Add("02-Retenção por outras Entidades da Administração Pública Federal")
        combo.Items.Add("03-Retenção por Pessoas Jurídicas de Direito Privado")
        combo.Items.Add("04-Recolhimento por Sociedade Cooperativa")
        combo.Items.Add("05-Retenção por Fabricante de Máquinas e Veículos")
        combo.Items.Add("99-Outras Retenções")

    End Sub

    Public Sub CriaTabelaIndicadorNaturezaReceita(ByRef combo As ComboBox)
        combo.Items.Clear()
        combo.Items.Add("0-Receita de Natureza Não Cumulativa")
        combo.Items.Add("1-Receita de Natureza Cumulativa")

    End Sub

    Public Sub CriaTabelaIndicadorCondicaoPessoaJuridica(ByRef combo As ComboBox)
        combo.Items.Clear()
        combo.Items.Add("0-Beneficiária da Retenção / Recolhimento")
        combo.Items.Add("1-Responsável pela Retenção / Recolhimento")

    End Sub

    Public Sub CriaTabelaIndicadorCreditoOriundo(ByRef combo As ComboBox)
        combo.Items.Clear()
        combo.Items.Add("0-Operações próprias")
        combo.Items.Add("1-Evento de incorporação, cisão ou fusão")

    End Sub

    Public Sub CriaTabelaOrigemCredito(ByRef combo As ComboBox)
        combo.Items.Clear()
        combo.Items.Add("01-Decorrente de Operações próprias")
        combo.Items.Add("02-Tranferido por P.J. Sucedida")

    End Sub

    Public Sub CriaTabelaIndicadorOpcaoUtilizacaoCreditoDisponivel(ByRef combo As ComboBox, ByVal TabelaReferencia As String)
        ' This builder appends without clearing, so items already in the combo stay ahead of these
        ' two. TabelaReferencia is joined to the end of each description, so "M200" gives "... no
        ' Registro M200". The code is separated by an en dash (–), not a hyphen.
        combo.Items.Add("0–Utilização do valor total para desconto da contribuição apurada no período, no Registro " & TabelaReferencia)
        combo.Items.Add("1–Utilização de valor parcial para desconto da contribuição apurada no período, no Registro " & TabelaReferencia)

    End Sub

    Public Sub CriaTabelaRegimeTributario(ByRef combo As ComboBox, ByVal RegimeTributario As String)
        combo.Items.Clear()
        ' A blank or whitespace-only regime offers both options, R first, then P. "P" after
        ' trimming offers only P. Any other value, e.g. "R" or "X", offers only R.
        If RegimeTributario.Trim.Length = 0 Then
            combo.Items.Add("R-Não Cumulativo")
            combo.Items.Add("P-Cumulativo")
        ElseIf RegimeTributario.Trim = "P" Then
            combo.Items.Add("P-Cumulativo")
        Else
            combo.Items.Add("R-Não Cumulativo")
        End If

    End Sub

    Public Sub CriaTabelaIndicadorOrigemDeducoesDiversas(ByRef combo As ComboBox)
        combo.Items.Clear()
        combo.Items.Add("01-Créditos Presumidos - Medicamentos")
        combo.Items.Add("02-Créditos Admitidos no Regime Cumulativo - Bebidas Frias")
        combo.Items.Add("03-Contribuição Paga pelo Substituto Tributário - ZFM")
        combo.Items.Add("04-Substituição Tributária - Não Ocorrência do Fato")
        combo.Items.Add("99-Outras Deduções")

    End Sub

    Public Sub CriaTabelaIndicadorNaturezaDeducao(ByRef combo As ComboBox)
        combo.Items.Clear()
        combo.Items.Add("0-Dedução de Natureza Não Cumulativa")
        combo.Items.Add("1-Dedução de Natureza Cumulativa")

    End Sub

    Public Sub CriaTabelaIndicadorTipoAjuste(ByRef combo As ComboBox)
        combo.Items.Clear()
        combo.Items.Add("0-Ajuste de redução")
        combo.Items.Add("1-Ajuste de acréscimo")

    End Sub

    ''' <summary>
    ''' Single-digit codes 0 to 6 follow in order. Code 0 is the generic choice for items with no
    ''' specific use.
    ''' </summary>
    Public Sub CriaTabelaUsoItem(ByRef combo As ComboBox)
        combo.Items.Clear()
        combo.Items.Add("0-Não Específico")
        combo.Items.Add("1-Revenda")
        combo.Items.Add("2-Industrialização / Insumo")
        combo.Items.Add("3-Uso e Consumo / Despesa")
        combo.Items.Add("4-Ativo Imobilizado")
        combo.Items.Add("5-Outros")
        combo.Items.Add("6-Formulação Direta")

    End Sub

    ''' <summary>
    ''' These are bare flags with no description, so the selected text is "S" or "N" itself.
    ''' </summary>
    Public Sub CriaTabelaSimNao(ByRef combo As ComboBox)
        combo.Items.Clear()
        combo.Items.Add("S")
        combo.Items.Add("N")

    End Sub

    ''' <summary>
    ''' The codes are two-digit, 01 to 06, separated from the description by a hyphen.
    ''' </summary>
    Public Sub CriaTabela_438(ByRef combo As ComboBox)
        combo.Items.Clear()
        combo.Items.Add("01-Ajuste Oriundo de Ação Judicial")
        combo.Items.Add("02-Ajuste Oriundo de Processo Administrativo")
        combo.Items.Add("03-Ajuste Oriundo da Legislação Tributária")
        combo.Items.Add("04-Ajuste Oriundo Especificamente do RTT")
        combo.Items.Add("05-Ajuste Oriundo de Outras Situações")
        combo.Items.Add("06-Estorno")

    End Sub

    Public Sub CriaTabelaIndicadorMotivoRetencao(ByRef combo As ComboBox, ByVal RegimeTributario As String)
        combo.Items.Clear()
        ' This comparison is exact and untrimmed, unlike CriaTabelaRegimeTributario. "P" gives
        ' codes 51 to 55 and 59. Anything else, including " P" or "", gives 01 to 05 and 99. The
        ' descriptions match one to one between the two sets; only the codes differ.
        If RegimeTributario = "P" Then
            combo.Items.Add("51-Retenção por Órgãos, Autarquias e Fundações Federais")
            combo.Items.Add("52-Retenção por outras Entidades da Administração Pública Federal")
            combo.Items.Add("53-Retenção por Pessoas Jurídicas de Direito Privado")
            combo.Items.Add("54-Recolhimento por Sociedade Cooperativa")
            combo.Items.Add("55-Retenção por Fabricante de Máquinas e Veículos")
            combo.Items.Add("59-Outras Retenções")
        Else
            combo.Items.Add("01-Retenção por Órgãos, Autarquias e Fundações Federais")
            combo.Items.Add("02-Retenção por outras Entidades da Administração Pública Federal")
            combo.Items.Add("03-Retenção por Pessoas Jurídicas de Direito Privado")
            combo.Items.Add("04-Recolhimento por Sociedade Cooperativa")
            combo.Items.Add("05-Retenção por Fabricante de Máquinas e Veículos")
            combo.Items.Add("99-Outras Retenções")
        End If

    End Sub

    ''' <summary>
    ''' Two entries, 0 and 1, each a single digit before the hyphen.
    ''' </summary>
    Public Sub CriaTabelaDocumentoImportacao(ByRef combo As ComboBox)
        combo.Items.Clear()
        combo.Items.Add("0-Declaração de Importação")
        combo.Items.Add("1-Declaração Simplificada de Importação")

    End Sub

    'Verifica a consistencia dos campos de PIS
    Public Function ValidacaoCoerenciaPIS(ByVal Operacao As String, _
                                          ByVal CST As String, _
                                          ByVal Aliquota As String, _
                                          ByVal AliquotaValor As String, _
                                          ByVal NatRecPIS As String, _
                                          ByVal NatBCCred As String, _
                                          ByVal CodCred As String) As String

        ' Retorno stays empty when every check that applies passes. Each failing check sets its
        ' message and jumps to Linha, so at most one message is returned and later checks are
        ' skipped.
        Dim Retorno As String = ""

        ' A blank or whitespace-only CST fails at once, before Operacao is looked at. Any Operacao
        ' other than "D" or "C" then skips every check and returns "".
        If CST.Trim.Length = 0 Then
            Retorno = "CST PIS Inválido."
        Else
            If Operacao = "D" Then 'Saídas
                ' For output CST 01 the percentage rate must be nonzero and the per-unit value
                ' zero. Example: Aliquota "1,65" becomes Val("1.65") = 1.65 and passes.
                ' AliquotaValor "" becomes Val("") = 0 and passes. Since "01" is below "50", the
                ' result is "".
                If CST = "01" Then
                    ' The comma becomes a period because Val reads only the period as a decimal
                    ' point and stops at the first other character. Without it, "1,65" would read
                    ' as 1, and "0,5" would read as 0 and fail.
                    If Val(Aliquota.Trim.Replace(",", ".")) = 0 Then
                        Retorno = "Aliquota do PIS Inválido para CST não igual a 01"
                        GoTo Linha
                    End If
                    If Val(AliquotaValor.Trim.Replace(",", ".")) <> 0 Then
                        Retorno = "Alíquota Valor do PIS Inválido para CST igual a 01"
                        GoTo Linha
                    End If
                ElseIf CST = "02" Then
                    ' CST 02 uses the same rule as CST 01: a nonzero percentage rate and a zero
                    ' per-unit value.
                    If Val(Aliquota.Trim.Replace(",", ".")) = 0 Then
                        Retorno = "Aliquota do PIS Inválido para CST não igual a 02. Aliquota Deve Constar da Tabela 4.3.10 ou 4.3.17"
                        GoTo Linha
                    End If
                    If Val(AliquotaValor.Trim.Replace(",", ".")) <> 0 Then
                        Retorno = "Alíquota Valor do PIS Inválido para CST não igual a 02. Aliquota Deve Constar da Tabela 4.3.10 ou 4.3.17"
                        GoTo Linha
                    End If
                ElseIf CST = "03" Then

                    ' CST 03 reverses the rule: the per-unit value must be nonzero and the
                    ' percentage rate zero. The value is checked first, so when both are zero the
                    ' value message is the one returned.
                    If Val(AliquotaValor.Trim.Replace(",", ".")) = 0 Then
                        Retorno = "Alíquota Valor do PIS Inválido para CST não igual a 03"
                        GoTo Linha
                    End If

                    If Val(Aliquota.Trim.Replace(",", ".")) <> 0 Then
                        Retorno = "Aliquota do PIS Inválido para CST não igual a 03"
                        GoTo Linha
                    End If

                ElseIf CST = "06" Or CST = "07" Or CST = "08" Or CST = "09" Then
                    ' CSTs 06 to 09 need both rates to be zero. "0,00" becomes Val("0.00") = 0 and
                    ' passes, and so does an empty string.
                    If Val(Aliquota.Trim.Replace(",", ".")) <> 0 Then
                        Retorno = "Aliquota do PIS Inválido para CST igual a 06, 07, 08 e 09"
                        GoTo Linha
                    End If
                    If Val(AliquotaValor.Trim.Replace(",", ".")) <> 0 Then
                        Retorno = "Alíquota Valor do PIS Inválido para CST igual a 06, 07, 08 e 09"
                        GoTo Linha
                    End If
                End If

                ' CSTs 04 to 09 also need a three-character numeric nature-of-revenue code. This
                ' runs only after the rate checks passed, so for CST 06 with a nonzero rate the
                ' rate message wins. Or is not short-circuit, so both tests are evaluated. "401"
                ' passes; "40", "4010" and "A01" fail.
                If CST = "04" Or CST = "05" Or CST = "06" Or CST = "07" Or CST = "08" Or CST = "09" Then
                    If Not IsNumeric(NatRecPIS) Or NatRecPIS.Trim.Length <> 3 Then
                        Retorno = "Código da Natureza Receita Isentas para o PIS Inválido. Deve Possuir Valor para o CST: " & CST
                        GoTo Linha
                    End If
                End If

                ' For two-digit codes, string comparison follows numeric order. Output CSTs "50"
                ' to "98" are rejected, while "99" and codes below "50" pass. A one-digit "5"
                ' sorts before "50" and also passes. This is reached only if no earlier check
                ' jumped.
                If CST >= "50" And CST <> "99" Then Retorno = "CST " & CST & " Inválido Para o Tipo da Operação"

            ElseIf Operacao = "C" Then 'Entradas

                ' For inputs, only credit CSTs 50 to 69 need the credit fields. CSTs 70 to 99 pass
                ' with no checks, because "70" is not less than "70".
                If CST >= "50" And CST < "70" Then

                    If NatBCCred.Trim.Length = 0 Then
                        Retorno = "Código da Natureza Base de Crédito do PIS Inválido"
                        GoTo Linha
                    End If

                    ' Both length checks must run before the Substring below. After them the
                    ' trimmed credit code has at least one character, so Substring(0, 1) cannot
                    ' fail on an empty string.
                    If CodCred.Trim.Length = 0 Then
                        Retorno = "Código de Crédito Inválido"
                        GoTo Linha
                    End If

                    ' The first character of the credit code picks its group, 1xx, 2xx or 3xx, and
                    ' each group allows eight CSTs. CodCred "201" with CST "55" passes. CodCred
                    ' "101" with CST "55" gets the group-100 message. A first character other than
                    ' 1, 2 or 3 skips the group check.
                    If CodCred.Trim.Substring(0, 1) = "1" Then
                        If CST <> "50" And CST <> "53" And _
                           CST <> "54" And CST <> "56" And _
                           CST <> "60" And CST <> "63" And _
                           CST <> "64" And CST <> "66" Then
                            ' This message, like the other two group messages, is set without
                            ' jumping. The below-50 check that follows cannot overwrite it,
                            ' because the CST is already at least "50" here.
                            Retorno = "Código do Crédito do PIS é incompatível com o CST do PIS. Para o Grupo Código do Crédito = 100 o CST deve ser 50,53,54,56,60,63,64 ou 66."
                        End If

                    ElseIf CodCred.Trim.Substring(0, 1) = "2" Then
                        If CST <> "51" And CST <> "53" And _
                           CST <> "55" And CST <> "56" And _
                           CST <> "61" And CST <> "63" And _
                           CST <> "65" And CST <> "66" Then
                            Retorno = "Código do Crédito do PIS é incompatível com o CST do PIS. Para o Grupo Código do Crédito = 200 o CST deve ser 51,53,55,56,61,63,65 ou 66."
                        End If

                    ElseIf CodCred.Trim.Substring(0, 1) = "3" Then
                        If CST <> "52" And CST <> "54" And _
                           CST <> "55" And CST <> "56" And _
                           CST <> "62" And CST <> "64" And _
                           CST <> "65" And CST <> "66" Then
                            Retorno = "Código do Crédito do PIS é incompatível com o CST do PIS. Para o Grupo Código do Crédito = 300 o CST deve ser 52,54,55,56,62,64,65 ou 66."
                        End If
                    End If

                End If

                ' Input CSTs below "50", such as "01", are rejected. Codes of 70 and above reach
                ' here untouched and return "".
                If CST < "50" Then Retorno = "CST " & CST & " Inválido Para o Tipo da Operação"

            End If
        End If
Linha:
        Return Retorno

    End Function

    'Verifica a consistencia dos campos de COFINS
    Public Function ValidacaoCoerenciaCOFINS(ByVal Operacao As String, _
                                              ByVal CST As String, _
                                              ByVal Aliquota As String, _
                                              ByVal AliquotaValor As String, _
                                              ByVal NatRecCOFINS As String, _
                                              ByVal NatBCCred As String, _
                                              ByVal CodCred As String) As String


        ' The rules, order and jumps here are the same as in ValidacaoCoerenciaPIS, with COFINS in
        ' the messages and NatRecCOFINS in place of NatRecPIS. A rule changed in one function
        ' stays unchanged in the other until it is copied.
        Dim Retorno As String = ""

        If CST.Trim.Length = 0 Then
            Retorno = "CST COFINS Inválido."
        Else
            If Operacao = "D" Then 'Saídas
                If CST = "01" Then
                    If Val(Aliquota.Trim.Replace(",", ".")) = 0 Then
                        Retorno = "Aliquota do COFINS Inválido para CST não igual a 01"
                        GoTo Linha
                    End If
                    If Val(AliquotaValor.Trim.Replace(",", ".")) <> 0 Then
                        Retorno = "Alíquota Valor do COFINS Inválido para CST igual a 01"
                        GoTo Linha
                    End If
                ElseIf CST = "02" Then
                    If Val(Aliquota.Trim.Replace(",", ".")) = 0 Then
                        Retorno = "Aliquota do COFINS Inválido para CST não igual a 02. Aliquota Deve Constar da Tabela 4.3.10 ou 4.3.17"
                        GoTo Linha
                    End If
                    If Val(AliquotaValor.Trim.Replace(",", ".")) <> 0 Then
                        Retorno = "Alíquota Valor do COFINS Inválido para CST não igual a 02. Aliquota Deve Constar da Tabela 4.3.10 ou 4.3.17"
                        GoTo Linha
                    End If
                ElseIf CST = "03" Then

                    ' For CST 03 the per-unit value is checked before the percentage rate, as in
                    ' the PIS function, so with both zero the value message is returned.
                    If Val(AliquotaValor.Trim.Replace(",", ".")) = 0 Then
                        Retorno = "Alíquota Valor do COFINS Inválido para CST não igual a 03"
                        GoTo Linha
                    End If

                    If Val(Aliquota.Trim.Replace(",", ".")) <> 0 Then
                        Retorno = "Aliquota do COFINS Inválido para CST não igual a 03"
                        GoTo Linha
                    End If

                ElseIf CST = "06" Or CST = "07" Or CST = "08" Or CST = "09" Then
                    If Val(Aliquota.Trim.Replace(",", ".")) <> 0 Then
                        Retorno = "Aliquota do COFINS Inválido para CST igual a 06, 07, 08 e 09"
                        GoTo Linha
                    End If
                    If Val(AliquotaValor.Trim.Replace(",", ".")) <> 0 Then
                        Retorno = "Alíquota Valor do COFINS Inválido para CST igual a 06, 07, 08 e 09"
                        GoTo Linha
                    End If
                End If

                ' The numeric and three-character tests are both evaluated because Or does not
                ' short-circuit. " 401" trims to three characters but must still satisfy IsNumeric
                ' as given.
                If CST = "04" Or CST = "05" Or CST = "06" Or CST = "07" Or CST = "08" Or CST = "09" Then
                    If Not IsNumeric(NatRecCOFINS) Or NatRecCOFINS.Trim.Length <> 3 Then
                        Retorno = "Código da Natureza Receita Isentas para o COFINS Inválido. Deve Possuir Valor para o CST: " & CST
                        GoTo Linha
                    End If
                End If

                If CST >= "50" And CST <> "99" Then Retorno = "CST " & CST & " Inválido Para o Tipo da Operação"

            ElseIf Operacao = "C" Then 'Entradas

                ' Input CSTs from "50" up to "69" need a base-nature code and a credit code. "70"
                ' and above skip these checks.
                If CST >= "50" And CST < "70" Then

                    If NatBCCred.Trim.Length = 0 Then
                        Retorno = "Código da Natureza Base de Crédito do COFINS Inválido"
                        GoTo Linha
                    End If

                    If CodCred.Trim.Length = 0 Then
                        Retorno = "Código da Crédito do COFINS Inválido"
                        GoTo Linha
                    End If

                    ' Substring is reached only after the credit code was shown to be non-blank.
                    ' The group is taken from the first character, so "101" and "1" both fall in
                    ' group 100.
                    If CodCred.Trim.Substring(0, 1) = "1" Then
                        If CST <> "50" And CST <> "53" And _
                           CST <> "54" And CST <> "56" And _
                           CST <> "60" And CST <> "63" And _
                           CST <> "64" And CST <> "66" Then
                            Retorno = "Código do Crédito do COFINS é incompatível com o CST do COFINS. Para o Grupo Código do Crédito = 100 o CST deve ser 50,53,54,56,60,63,64 ou 66."
                        End If

                    ElseIf CodCred.Trim.Substring(0, 1) = "2" Then
                        If CST <> "51" And CST <> "53" And _
                           CST <> "55" And CST <> "56" And _
                           CST <> "61" And CST <> "63" And _
                           CST <> "65" And CST <> "66" Then
                            Retorno = "Código do Crédito do COFINS é incompatível com o CST do COFINS. Para o Grupo Código do Crédito = 200 o CST deve ser 51,53,55,56,61,63,65 ou 66."
                        End If

                    ElseIf CodCred.Trim.Substring(0, 1) = "3" Then
                        If CST <> "52" And CST <> "54" And _
                           CST <> "55" And CST <> "56" And _
                           CST <> "62" And CST <> "64" And _
                           CST <> "65" And CST <> "66" Then
                            Retorno = "Código do Crédito do COFINS é incompatível com o CST do COFINS. Para o Grupo Código do Crédito = 300 o CST deve ser 52,54,55,56,62,64,65 ou 66."
                        End If
                    End If

                End If

                If CST < "50" Then Retorno = "CST " & CST & " Inválido Para o Tipo da Operação"

            End If
        End If
Linha:
        Return Retorno

    End Function

    Public Function PegaMensagemSolucaoErro(ByVal Codigo As String) As String
        Dim Retorno As String = ""
        ' The dictionary is rebuilt on every call. Dictionary.Add throws on a duplicate key, so
        ' any new code must use a key not already listed.
        Dim dicionario As System.Collections.Generic.Dictionary(Of String, String) = New Dictionary(Of String, String)


        dicionario.Add("001", "Cliente tem contratado a revisão do cadastro de produto mas o item não está cadastrado")
        dicionario.Add("002", "Cliente tem contratado a revisão do cadastro de produto mas o item não está cadastrado ou CST do IPI não presente no documento")
        dicionario.Add("003", "Cliente tem contratado a revisão do cadastro de produto mas o item não está cadastrado")
        dicionario.Add("004", "Alíquota do Documento e do cadastro estão divergentes e necessitam definição na intervenção")
        dicionario.Add("005", "Regra De-Para inexistente para combinação")

        dicionario.Add("006", "Regra De-Para indica tomada de crédito mas CST PIS está inexistente")
        dicionario.Add("007", "Regra De-Para indica tomada de crédito mas CST PIS não é de crédito")
        dicionario.Add("008", "Regra De-Para indica tomada de crédito mas Código da Natureza da Base de Crédito (Tabela 4.3.7) inexistente")
        dicionario.Add("009", "Regra De-Para indica tomada de crédito mas Código da Natureza da Base de Crédito inválido para os documentos do registro C500")
        dicionario.Add("010", "Regra De-Para indica tomada de crédito mas Código da Natureza da Base de Crédito inválido para os documentos do registro D500")
        dicionario.Add("011", "Regra De-Para indica tomada de crédito mas Código do Tipo de Crédito (Tabela 4.3.6) inexistente")
        dicionario.Add("012", "Regra De-Para indica tomada de crédito mas Código do Tipo de Crédito (Tabela 4.3.6) incompativel com o CST")

        dicionario.Add("013", "Regra De-Para indica tomada de crédito mas CST COFINS está inexistente")
        dicionario.Add("014", "Regra De-Para indica tomada de crédito mas CST COFINS não é de crédito")

        dicionario.Add("015", "CFOP do Documento inexistente ou Regra De-Para inexistente")
        dicionario.Add("016", "Falta definir Código de Contribuição (Tabela 4.3.5) na aba SPED do Cadastro da Caixa de Entrada")
        dicionario.Add("017", "Alíquota do PIS está igual a zero")
        dicionario.Add("018", "Alíquota do PIS (em valor) está diferente de zero")
        dicionario.Add("019", "Cliente tem contratado a revisão do cadastro de produto mas o item não está cadastrado ou não parametrizado o código da natureza da receita")
        dicionario.Add("020", "Alíquota do COFINS está igual a zero")
        dicionario.Add("021", "Alíquota do COFINS (em valor) está diferente de zero")
        dicionario.Add("022", "CFOP incompatível com a UF do Destinatário X UF do Emitente")
        dicionario.Add("023", "Arquivo da ECF com erro de estrutura")
        dicionario.Add("024", "Falta definir Código de Contribuição (Tabela 4.3.5) na aba SPED do Cadastro da Caixa de Entrada")
        dicionario.Add("025", "CPF constante do arquivo inválido ou arquivo da ECF com erro de estrutura")
        dicionario.Add("026", "Quantidade menor ou igual a zero ou arquivo da ECF com erro de estrutura")
        dicionario.Add("027", "Unidade inexistente ou arquivo da ECF com erro de estrutura")
        dicionario.Add("028", "Valor menor ou igual a zero ou arquivo da ECF com erro de estrutura")
        dicionario.Add("029", "Falta parametrização dos totalizadores no Cadastro de Equipamentos no Cadastro da Caixa de Entrada")

        ' Keys are zero-padded three-digit strings matched exactly, so "1" or "01" finds nothing
        ' and "" is returned. Several codes share the same text, e.g. "001" and "003", or "016"
        ' and "024".
        If dicionario.ContainsKey(Codigo) Then
            retorno = dicionario(Codigo)
        End If

        Return Retorno
    End Function

    Public Function ValidaCFOPxNatBcCred(ByVal CFOP As String, ByVal NatBCCred As String) As Boolean
        ' Retorno starts True, so a CFOP missing from the table passes whatever NatBCCred holds.
        ' For example, "5102" returns True.
        Dim Retorno As Boolean = True
        Dim dicionario As System.Collections.Generic.Dictionary(Of String, String) = New Dictionary(Of String, String)


        ' Each CFOP maps to exactly one base-nature code. Listing a CFOP a second time would make
        ' Add throw before any lookup.
        dicionario.Add("1102", "01")
        dicionario.Add("1113", "01")
        dicionario.Add("1117", "01")
        dicionario.Add("1118", "01")
        dicionario.Add("1121", "01")
        dicionario.Add("1251", "01")
        dicionario.Add("1403", "01")
        dicionario.Add("1652", "01")
        dicionario.Add("2102", "01")
        dicionario.Add("2113", "01")
        dicionario.Add("2117", "01")
        dicionario.Add("2118", "01")
        dicionario.Add("2121", "01")
        dicionario.Add("2251", "01")
        dicionario.Add("2403", "01")
        dicionario.Add("2652", "01")
        dicionario.Add("3102", "01")
        dicionario.Add("3251", "01")
        dicionario.Add("3652", "01")

        dicionario.Add("1101", "02")
        dicionario.Add("1111", "02")
        dicionario.Add("1116", "02")
        dicionario.Add("1120", "02")
        dicionario.Add("1122", "02")
        dicionario.Add("1126", "02")
        dicionario.Add("1128", "02")
        dicionario.Add("1401", "02")
        dicionario.Add("1407", "02")
        dicionario.Add("1556", "02")
        dicionario.Add("1651", "02")
        dicionario.Add("1653", "02")
        dicionario.Add("2101", "02")
        dicionario.Add("2111", "02")
        dicionario.Add("2116", "02")
        dicionario.Add("2120", "02")
        dicionario.Add("2122", "02")
        dicionario.Add("2126", "02")
        dicionario.Add("2128", "02")
        dicionario.Add("2401", "02")
        dicionario.Add("2407", "02")
        dicionario.Add("2556", "02")
        dicionario.Add("2651", "02")
        dicionario.Add("2653", "02")
        dicionario.Add("3101", "02")
        dicionario.Add("3126", "02")
        dicionario.Add("3128", "02")
        dicionario.Add("3556", "02")
        dicionario.Add("3651", "02")
        dicionario.Add("3653", "02")

        dicionario.Add("1124", "03")
        dicionario.Add("1125", "03")
        dicionario.Add("1933", "03")
        dicionario.Add("2124", "03")
        dicionario.Add("2125", "03")
        dicionario.Add("2933", "03")

        dicionario.Add("1252", "04")
        dicionario.Add("1253", "04")
        dicionario.Add("1254", "04")
        dicionario.Add("1255", "04")
        dicionario.Add("1256", "04")
        dicionario.Add("1257", "04")
        dicionario.Add("2252", "04")
        dicionario.Add("2253", "04")
        dicionario.Add("2254", "04")
        dicionario.Add("2255", "04")
        dicionario.Add("2256", "04")
        dicionario.Add("2257", "04")

        dicionario.Add("1201", "12")
        dicionario.Add("1202", "12")
        dicionario.Add("1203", "12")
        dicionario.Add("1204", "12")
        dicionario.Add("1410", "12")
        dicionario.Add("1411", "12")
        dicionario.Add("1660", "12")
        dicionario.Add("1661", "12")
        dicionario.Add("1662", "12")
        dicionario.Add("2201", "12")
        dicionario.Add("2202", "12")
        dicionario.Add("2410", "12")
        dicionario.Add("2411", "12")
        dicionario.Add("2660", "12")
        dicionario.Add("2661", "12")
        dicionario.Add("2662", "12")

        dicionario.Add("1922", "13")
        dicionario.Add("2922", "13")

        ' Both values are compared as exact strings. "1102" with "01" gives True; "1102" with "02"
        ' or with "1" gives False. A code with a trailing space also gives False.
        If dicionario.ContainsKey(CFOP) Then
            If NatBCCred <> dicionario(CFOP) Then
                Retorno = False
            End If
        End If

        Return Retorno
    End Function

    ''' <summary>
    ''' Two-letter codes come before a hyphen and a space. The list runs from opening balance (SI)
    ''' through additions to the exit types AT, PE and OT.
    ''' </summary>
    Public Sub CriaTabelaTipoMovimentacao(ByRef combo As ComboBox)
        combo.Items.Clear()
        combo.Items.Add("SI- Saldo inicial de bens imobilizados")
        combo.Items.Add("IM- Imobilização de bem individual")
        combo.Items.Add("IA- Imobilização em andamento - componente")
        combo.Items.Add("CI- Conclusão de imobilização em andamento - bem resultante")
        combo.Items.Add("MC- Imobilização oriunda do ativo circulante")
        combo.Items.Add("BA- Baixa do bem - fim do período de apropriação")
        combo.Items.Add("AT- Alienação e transferência")
        combo.Items.Add("PE- Perecimento, extravio ou deterioração")
        combo.Items.Add("OT- Outras saídas do imobilizado")
    End Sub

    Public Sub CriaTabelaIndicadorNaturezaEventoSucessao(ByRef combo As ComboBox)
        combo.Items.Clear()
        ' The code is followed by a space, an en dash and another space, not a hyphen, so the
        ' description starts after " – ".
        combo.Items.Add("01 – Incorporação")
        combo.Items.Add("02 – Fusão")
        combo.Items.Add("03 – Cisão Total")
        combo.Items.Add("04 – Cisão Parcial")
        combo.Items.Add("99 – Outros")
    End Sub

End Class
