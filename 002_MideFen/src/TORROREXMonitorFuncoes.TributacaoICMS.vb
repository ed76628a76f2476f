' Builds fixed tax code lists (ICMS situation codes, PIS/Pasep contribution codes and judicial or
' adjustment indicators) into combo boxes and grid combo columns. It also provides small lookups:
' mapping a CST to a modality code, deciding whether a record type is kept, reading a flag from
' TORROREXCaixaEntrada, reading a CFOP/CST conversion rule from TORROREXRegrasConvCFOP, and
' summing a PIS/COFINS base. Each combo builder clears or creates its list before filling it, so
' it can be called again on the same control. The two database methods use positional OleDb
' parameters, so each AddWithValue must follow the order of its ? marker in the SQL text. The
' methods share no state, and each call stands alone.
Imports System.Data.OleDb

Partial Public Class TORROREXMonitorFuncoes
    ''' <summary>
    ''' Fills the full ICMS CST list, with the two-digit normal-regime codes first and then the
    ''' three-digit Simples Nacional codes, pairing each display text with its bare code as the
    ''' value. When both targets are given, only the grid column is bound. When both are Nothing,
    ''' the list is built and then dropped. The result is always True.
    ''' </summary>
    Public Function CriaComboTributacaoICMS(ByRef combogrid As DataGridViewComboBoxColumn, ByRef combobox As ComboBox) As Boolean
        Dim b As Boolean = False
        Dim c As New ComboItem
        c.add("00-Tributada Integralmente", "00")
        c.add("02-Tributação monofásica própria sobre combustíveis", "02")
        c.add("10-Tributada / Subst. Tributária", "10")
        c.add("15-Tributação monofásica própria e com responsabilidade pela retenção sobre combustíveis", "15")
        c.add("20-Com Redução Base Cálculo", "20")
        c.add("30-Isenta/Não Tributada c/ Cobrança Subst.Trib.", "30")
        c.add("40-Isenta", "40")
        c.add("41-Nao Tributada", "41")
        c.add("50-Suspensão", "50")
        c.add("51-Diferimento", "51")
        c.add("53-Tributação monofásica sobre combustíveis com recolhimento diferido", "53")
        c.add("60-Cobrado Anteriormente por Subst. Tributária", "60")
        c.add("61-Tributação monofásica sobre combustíveis cobrada anteriormente", "61")
        c.add("70-Redução Base de Cálculo e Cobrança Subst. Tributada", "70")
        c.add("90-Outras", "90")

        ' This Simples Nacional block repeats the entries that CriaComboTributacaoICMSSN offers on
        ' its own.
        c.add("101?Tributada pelo Simples Nacional com permissão de crédito", "101")
        c.add("102?Tributada pelo Simples Nacional sem permissão de crédito", "102")
        c.add("103?Isenção do ICMS no Simples Nacional para faixa de receita bruta", "103")
        c.add("201?Tributada S.Nac. com Permissão Crédito com Cobr. ICMS Subst.Trib.", "201")
        c.add("202?Tributada S.Nac. sem Permissão Crédito com Cob. ICMS Subst.Trib.", "202")
        c.add("203?Isenção ICMS S.Nac. Faixa Rec.Bruta com Cobr. ICMS Subst.Trib.", "203")
        c.add("300?Imune", "300")
        c.add("400?Não tributada pelo Simples Nacional", "400")
        c.add("500?ICMS Cobr. Anteriormente Subst.Trib. (substituído) ou por antecip.", "500")
        c.add("900-Outros", "900")

        If combogrid IsNot Nothing Then
            c.BindComboBoxCell(combogrid)
        ElseIf combobox IsNot Nothing Then
            c.Bind(combobox)
        End If
        b = True
        Return b
    End Function

    ''' <summary>
    ''' Uses the same binding rules as CriaComboTributacaoICMS, but the list holds only the
    ''' three-digit Simples Nacional codes. The result is always True.
    ''' </summary>
    Public Function CriaComboTributacaoICMSSN(ByRef combogrid As DataGridViewComboBoxColumn, ByRef combobox As ComboBox) As Boolean
        Dim b As Boolean = False
        Dim c As New ComboItem
        c.add("101?Tributada pelo Simples Nacional com permissão de crédito", "101")
        c.add("102?Tributada pelo Simples Nacional sem permissão de crédito", "102")
        c.add("103?Isenção do ICMS no Simples Nacional para faixa de receita bruta", "103")
        c.add("201?Tributada S.Nac. com Permissão Crédito com Cobr. ICMS Subst.Trib.", "201")
        c.add("202?Tributada S.Nac. sem Permissão Crédito com Cob. ICMS Subst.Trib.", "202")
        c.add("203?Isenção ICMS S.Nac. Faixa Rec.Bruta com Cobr. ICMS Subst.Trib.", "203")
        c.add("300?Imune", "300")
        c.add("400?Não tributada pelo Simples Nacional", "400")
        c.add("500?ICMS Cobr. Anteriormente Subst.Trib. (substituído) ou por antecip.", "500")
        c.add("900-Outros", "900")

        If combogrid IsNot Nothing Then
            c.BindComboBoxCell(combogrid)
        ElseIf combobox IsNot Nothing Then
            c.Bind(combobox)
        End If
        b = True
        Return b
    End Function
    ''' <summary>
    ''' Maps a CST to a modality code returned as a string: "0", "3" or "4". For example, "20" gives
    ''' "3", "60" gives "4" and "102" gives "0". Any code not listed falls to Case Else and also
    ''' gives "0". That includes "02", "15", "53" and "61" from the full combo, as well as Nothing
    ''' or an empty string.
    ''' </summary>
    Public Function PegaModalidadeBaseICMS(CST As String) As String
        Dim RB = ""
        Select Case CST
            Case "101",
                 "102",
                 "103",
                 "300",
                 "400",
                 "500"
                ' The numeric literals are converted to strings on return, so the caller sees "0"
                ' here exactly as from Case Else.
                RB = 0
            Case "00",
                 "20",
                 "40",
                 "41",
                 "50",
                 "51",
                 "90"
                RB = 3
            Case "10",
                 "30",
                 "60",
                 "70",
                 "201",
                 "202",
                 "203",
                 "900"
                RB = 4
            Case Else
                RB = "0"
        End Select
        Return RB
    End Function
    ''' <summary>
    ''' Reads the TORROREXSpedSinc flag for one Centralizador/Identificacao pair into the ByRef
    ''' argument. The output is cleared first, so it stays empty when no row matches or when an
    ''' error occurs. A row with a NULL flag gives "N". Errors are shown in a message box and not
    ''' rethrown, so an error and a missing row both leave an empty result.
    ''' </summary>
    Public Sub VerificaHabilitacaoRobos(MySettingsConnectionStringDB2 As String, MySettingsIDCentralizador As String, Identificacao As String, ByRef TORROREXSpedSinc As String)
        TORROREXSpedSinc = ""
        Dim DB As New System.Data.OleDb.OleDbConnection
        Dim CMD As New System.Data.OleDb.OleDbCommand
        DB.ConnectionString = MySettingsConnectionStringDB2
        CMD.Connection = DB
        Try
            If DB.State = System.Data.ConnectionState.Closed Then
                DB.Open()
            End If
            Dim strC As String

            strC = "select TORROREXSpedSinc = isnull(TORROREXSpedSinc,'N')"
            strC &= " from TORROREXCaixaEntrada e WITH (nolock)"
            strC &= " where e.Centralizador = ?"
            ' OleDb binds parameters by position, not by name, so this parameter must be added
            ' before the Identificacao one to match the order of the ? markers. A Nothing argument
            ' is sent as an empty string.
            CMD.Parameters.AddWithValue("@Centralizador", If(MySettingsIDCentralizador, ""))
            strC &= " and   e.Identificacao = ?"
            CMD.Parameters.AddWithValue("@Identificacao", If(Identificacao, ""))
            CMD.CommandText = strC
            Dim DR As System.Data.OleDb.OleDbDataReader = CMD.ExecuteReader()
            ' Only the first matching row is read, and any further rows are ignored.
            If DR.Read() Then
                TORROREXSpedSinc = DR("TORROREXSpedSinc").ToString.Trim
            End If
            DR.Close()
        Catch excDB As System.Data.OleDb.OleDbException
            MsgBox("Aviso do Banco de Dados: " & excDB.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Finally
            If DB.State = System.Data.ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Decides whether a record type is kept. When SistemaFiscalUsado is "PROSOFT", every record is
    ''' accepted. Otherwise the first three characters are checked against the E-prefixed list, and
    ''' failing that, the first two against the numeric list. For example, "E0012" and "1000" give
    ''' True, while "E05xx" gives False because neither "E05" nor "E0" is listed. An empty record
    ''' gives False.
    ''' </summary>
    Public Function RegistroPertenceNFP(Registro As String, SistemaFiscalUsado As String) As Boolean
        Dim RB As Boolean = True
        If SistemaFiscalUsado = "PROSOFT" Then
            Return RB
        End If
        Select Case Left(Registro, 3)
            ' The Case bodies are empty on purpose: a match simply leaves RB at its initial True.
            Case "E00",
                 "E01",
                 "E02",
                 "E12",
                 "E13",
                 "E14",
                 "E15",
                 "E16",
                 "E19",
                 "E20",
                 "E21",
                 "EAD"

            Case Else
                Select Case Left(Registro, 2)
                    Case "10", "20", "30", "40", "50", "60", "90"

                    Case Else
                        RB = False
                End Select
        End Select
        Return RB
    End Function
    ''' <summary>
    ''' Rebuilds the contribution code list for the company regime. "R" adds the non-cumulative
    ''' codes, "P" adds the cumulative ones, and a blank regime adds both, so 31, 32 and 70 then
    ''' appear twice. Any other value leaves only the optional blank entry and 99, which is always
    ''' added last. RegimeTributario must not be Nothing, because Or evaluates the Trim call even
    ''' when the first comparison is true.
    ''' </summary>
    Public Sub CriaTabela_435(ByRef combo As ComboBox,
                              PrimeiroBranco As Boolean,
                              RegimeTributario As String)
        ' Clearing first lets the same combo be refilled when the regime changes, without keeping
        ' the old items.
        combo.Items.Clear()
        If PrimeiroBranco Then
            combo.Items.Add("")
        End If
        If RegimeTributario = "R" Or RegimeTributario.Trim.Length = 0 Then
            combo.Items.Add("01-Contribuição não-cumulativa apurada a alíquota básica")
            combo.Items.Add("02-Contribuição não-cumulativa apurada a alíquotas diferenciadas")
            combo.Items.Add("03-Contribuição não-cumulativa apurada a alíquota por unidade de medida de produto")
            combo.Items.Add("04-Contribuição não-cumulativa apurada a alíquota básica ? Atividade Imobiliária")
            combo.Items.Add("31-Contribuição apurada por substituição tributária")
            combo.Items.Add("32-Contribuição apurada por substituição tributária ? Vendas à Zona Franca de Manaus")
            combo.Items.Add("70-Contribuição apurada da Atividade Imobiliária - RET")
            combo.Items.Add("71-Contribuição apurada de SCP ? Incidência Não Cumulativa")
        End If
        If RegimeTributario = "P" Or RegimeTributario.Trim.Length = 0 Then
            combo.Items.Add("31-Contribuição apurada por substituição tributária")
            combo.Items.Add("32-Contribuição apurada por substituição tributária ? Vendas à Zona Franca de Manaus")
            combo.Items.Add("51-Contribuição cumulativa apurada a alíquota básica")
            combo.Items.Add("52-Contribuição cumulativa apurada a alíquotas diferenciadas")
            combo.Items.Add("53-Contribuição cumulativa apurada a alíquota por unidade de medida de produto")
            combo.Items.Add("54-Contribuição cumulativa apurada a alíquota básica ? Atividade Imobiliária")
            combo.Items.Add("70-Contribuição apurada da Atividade Imobiliária - RET")
            combo.Items.Add("72-Contribuição apurada de SCP ? Incidência Cumulativa")
        End If
        combo.Items.Add("99-Contribuição para o PIS/Pasep ? Folha de Salários")
    End Sub
    ''' <summary>
    ''' Clears and refills the fixed suspension indicator list, with an optional leading blank
    ''' entry.
    ''' </summary>
    Public Sub CriaTabela_R1010(ByRef combo As ComboBox,
                                PrimeiroBranco As Boolean)
        combo.Items.Clear()
        If PrimeiroBranco Then
            combo.Items.Add("")
        End If
        combo.Items.Add("01 ? Decisão judicial transitada em julgado, a favor da pessoa jurídica.")
        combo.Items.Add("02 ? Decisão judicial não transitada em julgado, a favor da pessoa jurídica.")
        combo.Items.Add("03 ? Decisão judicial oriunda de liminar em mandado de segurança.")
        combo.Items.Add("04 ? Decisão judicial oriunda de liminar em medida cautelar.")
        combo.Items.Add("05 ? Decisão judicial oriunda de antecipação de tutela.")
        combo.Items.Add("06 - Decisão judicial vinculada a depósito administrativo ou judicial em montante integral.")
        combo.Items.Add("07 ? Medida judicial em que a pessoa jurídica não é o autor.")
        combo.Items.Add("08 ? Súmula vinculante aprovada pelo STF ou STJ.")
        combo.Items.Add("09 ? Decisão judicial oriunda de liminar em mandado de segurança coletivo.")
        combo.Items.Add("12 ? Decisão judicial não transitada em julgado, a favor da pessoa jurídica - Exigibilidade suspensa de contribuição.")
        combo.Items.Add("13 ? Decisão judicial oriunda de liminar em mandado de segurança - Exigibilidade suspensa de contribuição.")
        combo.Items.Add("14 ? Decisão judicial oriunda de liminar em medida cautelar - Exigibilidade suspensa de contribuição.")
        combo.Items.Add("15 ? Decisão judicial oriunda de antecipação de tutela - Exigibilidade suspensa de contribuição.")
        combo.Items.Add("16 - Decisão judicial vinculada a depósito administrativo ou judicial em montante integral - Exigibilidade suspensa de contribuição.")
        combo.Items.Add("17 ? Medida judicial em que a pessoa jurídica não é o autor - Exigibilidade suspensa de contribuição.")
        combo.Items.Add("19 ? Decisão judicial oriunda de liminar em mandado de segurança coletivo - Exigibilidade suspensa de contribuição.")
        combo.Items.Add("99 - Outros.")
    End Sub
    ''' <summary>
    ''' Follows the same clear-and-fill pattern for the five adjustment nature indicators.
    ''' </summary>
    Public Sub CriaTabela_R1050_IND_NAT(ByRef combo As ComboBox,
                                        PrimeiroBranco As Boolean)
        combo.Items.Clear()
        If PrimeiroBranco Then
            combo.Items.Add("")
        End If
        combo.Items.Add("01 ? Vendas canceladas de receitas tributadas em períodos anteriores.")
        combo.Items.Add("02 ? Devoluções de vendas  tributadas em períodos anteriores.")
        combo.Items.Add("21 ? ICMS  a recolher sobre operações próprias (PJs com decisão judicial transitada em julgado).")
        combo.Items.Add("41 ? Outros valores a excluir, vinculados a decisão judicial com trânsito em julgado.")
        combo.Items.Add("42 ? Outros valores a excluir, não vinculados a decisão judicial.")
    End Sub
    ''' <summary>
    ''' Follows the same clear-and-fill pattern for the three apportionment indicators.
    ''' </summary>
    Public Sub CriaTabela_R1050_IND_APROP(ByRef combo As ComboBox,
                                          PrimeiroBranco As Boolean)
        combo.Items.Clear()
        If PrimeiroBranco Then
            combo.Items.Add("")
        End If
        combo.Items.Add("01 ? Referente ao PIS/Pasep e a COFINS.")
        combo.Items.Add("02 ? Referente unicamente ao PIS/Pasep.")
        combo.Items.Add("03 ? Referente unicamente ao COFINS.")
    End Sub
    ''' <summary>
    ''' Removes every item whose third character is not among the pipe-separated values of FiltroC3,
    ''' or whose fourth character is not among those of FiltroC4. An item stays only if both match.
    ''' If either filter is blank, the list is left untouched. For example, with FiltroC3 "1|2" and
    ''' FiltroC4 "0", an item with "2" at position 3 and "0" at position 4 stays, while one with "2"
    ''' and "5" is removed. Neither filter may be Nothing.
    ''' </summary>
    Public Sub RemoveCodigosNaoAplicaveis(ByRef combo As ComboBox,
                                          FiltroC3 As String,
                                          FiltroC4 As String)
        If FiltroC3.Trim.Length = 0 Or
           FiltroC4.Trim.Length = 0 Then
            Exit Sub
        End If
        Dim VetorC3() As String = FiltroC3.Split("|")
        Dim VetorC4() As String = FiltroC4.Split("|")
        ' Removing an item shifts the indexes of the items after it, so after each removal the
        ' scan restarts from the top. t stays 0 only on a pass that removes nothing, and that pass
        ' ends the loop.
        Do
            Dim t = 0
            For i = 0 To combo.Items.Count - 1
                Dim aplicavelC3 As Boolean = False
                For j = 0 To VetorC3.Length - 1
                    ' Mid is 1-based and returns an empty string for items shorter than three
                    ' characters. Such an item matches no filter value unless the filter contains
                    ' an empty element, as "1||2" would.
                    If Mid(combo.Items(i).ToString, 3, 1) = VetorC3(j) Then
                        aplicavelC3 = True
                        Exit For
                    End If
                Next
                Dim aplicavelC4 As Boolean = False
                For j = 0 To VetorC4.Length - 1
                    If Mid(combo.Items(i).ToString, 4, 1) = VetorC4(j) Then
                        aplicavelC4 = True
                        Exit For
                    End If
                Next
                If Not (aplicavelC3 And aplicavelC4) Then
                    combo.Items.RemoveAt(i)
                    t = 1
                    Exit For
                End If
            Next
            If t = 0 Then
                Exit Do
            End If
        Loop
    End Sub
    ''' <summary>
    ''' Looks up the conversion rule for one tax type, rule name, CFOP, CST and application. It
    ''' returns CFOPPara, CSTPara and CodContIntegracao through the ByRef arguments, and all three
    ''' are empty when no rule matches. The connection belongs to the caller: it is opened here if
    ''' closed but never closed. Errors are shown in a message box and then rethrown, so the caller
    ''' must handle them.
    ''' </summary>
    Public Sub ConverteVisaoEntradaPelaRegra(ByRef DB As OleDbConnection,
                                             TipoImposto As String,
                                             NomeRegra As String,
                                             CFOP As String,
                                             CST As String,
                                             Aplicacao As String,
                                             ByRef CFOPPara As String,
                                             ByRef CSTPara As String,
                                             ByRef CodContIntegracao As String)

        Dim CMD As New System.Data.OleDb.OleDbCommand
        Try
            If DB.State = System.Data.ConnectionState.Closed Then
                DB.Open()
            End If
            Dim strC As String
            ' The outputs are cleared only after the connection is open, so if Open throws they
            ' keep the values the caller passed in.
            CFOPPara = ""
            CSTPara = ""
            CodContIntegracao = ""
            strC = "select CFOPPara,"
            strC &= " CSTPara,"
            strC &= " CodContIntegracao"
            strC &= " from TORROREXRegrasConvCFOP WITH (NOLOCK)"
            strC &= " where TipoImposto = ?"
            ' The five parameters are added in the same order as the ? markers, as OleDb
            ' positional binding requires. Nothing values are sent as empty strings.
            CMD.Parameters.AddWithValue("@TipoImposto", If(TipoImposto, ""))
            strC &= " and NomeRegra = ?"
            CMD.Parameters.AddWithValue("@NomeRegra", If(NomeRegra, ""))
            strC &= " and CFOP = ?"
            CMD.Parameters.AddWithValue("@CFOP", If(CFOP, ""))
            strC &= " and CST = ?"
            CMD.Parameters.AddWithValue("@CST", If(CST, ""))
            strC &= " and Aplicacao = ?"
            CMD.Parameters.AddWithValue("@Aplicacao", If(Aplicacao, ""))
            CMD.CommandText = strC
            CMD.Connection = DB
            Dim DR As System.Data.OleDb.OleDbDataReader = CMD.ExecuteReader()
            ' If several rules match, only the first row the database returns is used.
            If DR.Read() Then
                CFOPPara = DR("CFOPPara").ToString.Trim
                CSTPara = DR("CSTPara").ToString.Trim
                CodContIntegracao = DR("CodContIntegracao").ToString.Trim
            End If
            DR.Close()

        Catch excDB As System.Data.OleDb.OleDbException
            MsgBox("Aviso do Banco de Dados: " & excDB.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Throw
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Throw
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' Builds the PIS/COFINS base from string amounts that may use either a comma or a dot as the
    ''' decimal separator. CST "05" adds IPI to the item total, and every other CST leaves IPI out.
    ''' Freight, insurance and other amounts are added in both cases. For example, ValTot "100,00",
    ''' ValorIPI "10", ValorFreteItem "5,5", ValorSeguroItem "0" and ValorOutrasItem "" give 115.50
    ''' for CST "05" and 105.50 otherwise. Empty strings count as 0 through Val, and no argument may
    ''' be Nothing.
    ''' </summary>
    Public Function CalculaBaseCalculoPisCofins(ValTot As String,
                                                ValorIPI As String,
                                                ValorFreteItem As String,
                                                ValorSeguroItem As String,
                                                ValorOutrasItem As String,
                                                CST As String) As String
        ' Val reads only a dot as the decimal separator, so commas are replaced before every
        ' parse. Format writes the current culture's separator, which is why each intermediate RB
        ' is converted again before the next addition. Each step rounds to two decimals.
        Dim RB As String = Format(Val(ValTot.Replace(",", ".")), "###########0.00")
        If CST = "05" Then
            RB = Format(Val(RB.Replace(",", ".")) + Val(ValorIPI.Replace(",", ".")), "###########0.00")
            RB = Format(Val(RB.Replace(",", ".")) + Val(ValorFreteItem.Replace(",", ".")), "###########0.00")
            RB = Format(Val(RB.Replace(",", ".")) + Val(ValorSeguroItem.Replace(",", ".")), "###########0.00")
            RB = Format(Val(RB.Replace(",", ".")) + Val(ValorOutrasItem.Replace(",", ".")), "###########0.00")
        Else
            ' This recomputes the same rounded total already held in RB, so both branches start
            ' from the same value before the additions.
            RB = Format(Val(ValTot.Replace(",", ".")), "###########0.00")
            RB = Format(Val(RB.Replace(",", ".")) + Val(ValorFreteItem.Replace(",", ".")), "###########0.00")
            RB = Format(Val(RB.Replace(",", ".")) + Val(ValorSeguroItem.Replace(",", ".")), "###########0.00")
            RB = Format(Val(RB.Replace(",", ".")) + Val(ValorOutrasItem.Replace(",", ".")), "###########0.00")
        End If
        Return RB
    End Function


End Class
