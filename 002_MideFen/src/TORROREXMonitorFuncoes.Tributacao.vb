Partial Public Class TORROREXMonitorFuncoes
    ' Situações tributárias (CST) de PIS/COFINS (tabela 4.3.3 do SPED) e de IPI (tabela 4.3.2),
    ' no mesmo formato de CriaComboTributacaoICMS: texto "código-descrição", valor = código.
    Private Shared ReadOnly TabelaCSTPISCOFINS As String() = {
        "01-Operação Tributável com Alíquota Básica",
        "02-Operação Tributável com Alíquota Diferenciada",
        "03-Operação Tributável com Alíquota por Unidade de Medida de Produto",
        "04-Operação Tributável Monofásica - Revenda a Alíquota Zero",
        "05-Operação Tributável por Substituição Tributária",
        "06-Operação Tributável a Alíquota Zero",
        "07-Operação Isenta da Contribuição",
        "08-Operação sem Incidência da Contribuição",
        "09-Operação com Suspensão da Contribuição",
        "49-Outras Operações de Saída",
        "50-Crédito Vinculado Exclusivamente a Receita Tributada no Mercado Interno",
        "51-Crédito Vinculado Exclusivamente a Receita Não Tributada no Mercado Interno",
        "52-Crédito Vinculado Exclusivamente a Receita de Exportação",
        "53-Crédito Vinculado a Receitas Tributadas e Não-Tributadas no Mercado Interno",
        "54-Crédito Vinculado a Receitas Tributadas no Mercado Interno e de Exportação",
        "55-Crédito Vinculado a Receitas Não-Tributadas no Mercado Interno e de Exportação",
        "56-Crédito Vinculado a Receitas Tributadas e Não-Tributadas no Mercado Interno e de Exportação",
        "60-Crédito Presumido - Aquisição Vinculada Exclusivamente a Receita Tributada no Mercado Interno",
        "61-Crédito Presumido - Aquisição Vinculada Exclusivamente a Receita Não-Tributada no Mercado Interno",
        "62-Crédito Presumido - Aquisição Vinculada Exclusivamente a Receita de Exportação",
        "63-Crédito Presumido - Aquisição Vinculada a Receitas Tributadas e Não-Tributadas no Mercado Interno",
        "64-Crédito Presumido - Aquisição Vinculada a Receitas Tributadas no Mercado Interno e de Exportação",
        "65-Crédito Presumido - Aquisição Vinculada a Receitas Não-Tributadas no Mercado Interno e de Exportação",
        "66-Crédito Presumido - Aquisição Vinculada a Receitas Tributadas e Não-Tributadas no Mercado Interno e de Exportação",
        "67-Crédito Presumido - Outras Operações",
        "70-Operação de Aquisição sem Direito a Crédito",
        "71-Operação de Aquisição com Isenção",
        "72-Operação de Aquisição com Suspensão",
        "73-Operação de Aquisição a Alíquota Zero",
        "74-Operação de Aquisição sem Incidência da Contribuição",
        "75-Operação de Aquisição por Substituição Tributária",
        "98-Outras Operações de Entrada",
        "99-Outras Operações"}

    Private Shared ReadOnly TabelaCSTIPI As String() = {
        "00-Entrada com Recuperação de Crédito",
        "01-Entrada Tributada com Alíquota Zero",
        "02-Entrada Isenta",
        "03-Entrada Não-Tributada",
        "04-Entrada Imune",
        "05-Entrada com Suspensão",
        "49-Outras Entradas",
        "50-Saída Tributada",
        "51-Saída Tributada com Alíquota Zero",
        "52-Saída Isenta",
        "53-Saída Não-Tributada",
        "54-Saída Imune",
        "55-Saída com Suspensão",
        "99-Outras Saídas"}

    ' Preenche a coluna do grid, o combo ou o controle de edição do grid (o primeiro que não for
    ' Nothing). Tipo "D" (documento de saída) traz só os códigos de débito, abaixo de 50; os demais
    ' tipos trazem a tabela toda.
    Private Function CriaComboCST(ByVal Tabela As String(), ByVal combogrid As DataGridViewComboBoxColumn, ByVal combobox As ComboBox, ByVal comboEdit As ComboBox, ByVal Tipo As String) As Boolean
        Dim c As New ComboItem
        For Each Linha As String In Tabela
            ' The test compares two-character strings, not numbers, which works only because every
            ' code has two digits with a leading zero. For example "09" < "50" and "49" < "50"
            ' keep those entries for Tipo "D", while "50" and "99" are dropped.
            If Tipo <> "D" OrElse Left(Linha, 2) < "50" Then
                ' The whole line becomes the visible text and its first two characters become the
                ' value. For example "07-Operação Isenta da Contribuição" is stored with value
                ' "07", so the table entries must keep the code in the first two characters.
                c.add(Linha, Left(Linha, 2))
            End If
        Next
        ' Only the first target that isn't Nothing is bound, in the order grid column, combo,
        ' editing control. If all three are Nothing, the list is built but bound nowhere.
        If combogrid IsNot Nothing Then
            c.BindComboBoxCell(combogrid)
        ElseIf combobox IsNot Nothing Then
            c.Bind(combobox)
        ElseIf comboEdit IsNot Nothing Then
            ' The public wrappers pass a DataGridViewComboBoxEditingControl here, which is
            ' accepted because that control derives from ComboBox.
            c.Bind(comboEdit)
        End If
        ' The result is True in every case, including when nothing was bound, so callers cannot
        ' use it to detect a missing target.
        Return True
    End Function

    ''' <summary>
    ''' PIS and COFINS read the same table, so for the same Tipo their lists are identical.
    ''' </summary>
    Public Function CriaComboTributacaoPIS(ByRef combogrid As DataGridViewComboBoxColumn, ByRef combobox As ComboBox, ByRef comboEdit As DataGridViewComboBoxEditingControl, ByVal Tipo As String) As Boolean
        Return CriaComboCST(TabelaCSTPISCOFINS, combogrid, combobox, comboEdit, Tipo)
    End Function

    Public Function CriaComboTributacaoCOFINS(ByRef combogrid As DataGridViewComboBoxColumn, ByRef combobox As ComboBox, ByRef comboEdit As DataGridViewComboBoxEditingControl, ByVal Tipo As String) As Boolean
        Return CriaComboCST(TabelaCSTPISCOFINS, combogrid, combobox, comboEdit, Tipo)
    End Function

    ''' <summary>
    ''' "T" is fixed here, so the IPI list is never filtered and the saída codes 50 to 99 appear
    ''' alongside the entrada codes.
    ''' </summary>
    Public Function CriaComboTributacaoIPI(ByRef combogrid As DataGridViewComboBoxColumn, ByRef combobox As ComboBox, ByRef comboEdit As DataGridViewComboBoxEditingControl) As Boolean
        Return CriaComboCST(TabelaCSTIPI, combogrid, combobox, comboEdit, "T")
    End Function

    ' Tipo "ICMS": os códigos de CriaComboTributacaoICMS do regime normal (2 dígitos); "ICMS2": também
    ' os do Simples Nacional (3 dígitos); "PIS"/"COFINS": a tabela de PIS/COFINS.
    Public Function ValidaSituacaoTributaria(ByVal Tipo As String, ByVal Valor As String) As Boolean
        ' Surrounding spaces are ignored, so " 07 " validates as "07". A Valor of Nothing throws
        ' on Trim.
        Valor = Valor.Trim
        Select Case Tipo
            ' Any code not listed in either inner case falls through to Return False. For example
            ' "101" is False under "ICMS" but True under "ICMS2", and "0" or "1" fail because they
            ' are not two digits.
            Case "ICMS", "ICMS2"
                Select Case Valor
                    Case "00", "02", "10", "15", "20", "30", "40", "41", "50", "51", "53", "60", "61", "70", "90"
                        Return True
                    Case "101", "102", "103", "201", "202", "203", "300", "400", "500", "900"
                        Return Tipo = "ICMS2"
                End Select
            Case "PIS", "COFINS"
                ' The match is against the first two characters of each entry, so "7" fails while
                ' "07" passes. The Tipo "D" filter used by the combos does not apply here, so
                ' codes of 50 and above are accepted too.
                For Each Linha As String In TabelaCSTPISCOFINS
                    If Valor = Left(Linha, 2) Then Return True
                Next
        End Select
        ' Any other Tipo, including "IPI", reaches this line and returns False.
        Return False
    End Function

    ' A natureza fica no texto do combo (a tela grava cmbNaturezaOperacao.Text) e pode ser digitada
    ' quando não está na lista.
    Public Function CriaComboNaturezaOperacao(ByRef combo As ComboBox) As Boolean
        ' DataSource is cleared first because WinForms rejects changes to Items while a data
        ' source is bound. A combo previously filled by a ComboItem binding would otherwise throw
        ' on Clear or Add.
        combo.DataSource = Nothing
        ' Clearing makes repeated calls replace the list instead of appending duplicates.
        combo.Items.Clear()
        combo.Items.Add("VENDA")
        combo.Items.Add("VENDA DE MERCADORIA ADQUIRIDA DE TERCEIROS")
        combo.Items.Add("VENDA DE PRODUÇÃO DO ESTABELECIMENTO")
        combo.Items.Add("DEVOLUÇÃO DE COMPRA")
        combo.Items.Add("TRANSFERÊNCIA")
        combo.Items.Add("REMESSA")
        combo.Items.Add("RETORNO")
        combo.Items.Add("BONIFICAÇÃO")
        combo.Items.Add("OUTRAS SAÍDAS")
        ' The result is always True. It is kept for symmetry with the other CriaCombo functions.
        Return True
    End Function
End Class
