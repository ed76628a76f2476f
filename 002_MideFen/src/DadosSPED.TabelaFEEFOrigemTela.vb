Partial Public Class DadosSPED


#Region "E500"

    ''' <summary>
    ''' Each call appends the six entries again, since the list is not cleared here. Replace swaps
    ''' every "UF" in the text, so new descriptions must not contain those letters anywhere but the
    ''' prefix.
    ''' </summary>
    Public Sub CriarTabelaFEEF(ByRef combo As ComboBox, UF As String)
        '0 - Valor do aporte de recursos conforme artigo 2º do DECRETO Nº 45.333, DE 5 DE AGOSTO DE 2015
        combo.Items.Add("UF000001 Valor do aporte de recursos conforme artigo 2º do DECRETO Nº 45.333, DE 5 DE AGOSTO DE 2015".Replace("UF",UF))
        '1 - Metas de arrecadação do ICMS fixada no  Termo de Acordo previsto na Lei 4.173/03
        combo.Items.Add("UF000002 Metas de arrecadação do ICMS fixada no  Termo de Acordo previsto na Lei 4.173/03".Replace("UF", UF))
        '2 - "Desobrigado ao depósito no FEEF conforme Art. 3º da Lei 7.428/2016
        combo.Items.Add("UF000003 Desobrigado ao depósito no FEEF conforme Art. 3º da Lei 7.428/2016".Replace("UF", UF))
        '3-  Desobrigado ao depósito no FEEF por Decisão judicial
        combo.Items.Add("UF000004 Desobrigado ao depósito no FEEF por Decisão judicial".Replace("UF", UF))
        '4 - "Não foi apurado valor a ser depositado no FEEF no período 01012017
        combo.Items.Add("UF000005 Não foi apurado valor a ser depositado no FEEF no período 01012017".Replace("UF", UF))
        '5 - Decreto 27.427/00, Livro XII, Título I de 2000 - - Diferimento
        combo.Items.Add("UF818342 - Decreto 27.427/00, Livro XII, Título I de 2000 - Diferimento".Replace("UF", UF))
    End Sub

#End Region

    Public Function UltimaDataDestaCompetencia(Mes As String, Ano As String) As String
        ' CDate reads this day-first string with the current culture, so a dd/MM order is assumed.
        ' A month or year it cannot parse makes CDate throw InvalidCastException.
        Dim HoraPrint As String = "01/" & Mes & "/" & Ano
        ' Going to the first of the next month and stepping back one day covers 28, 29, 30 and
        ' 31-day months and leap years. For example, Mes "02" and Ano "2024" give 29/02/2024.
        Dim dataFFinal As Date = DateAdd(DateInterval.Day, -1, DateAdd(DateInterval.Month, 1, CDate(HoraPrint)))
        ' The Date becomes a String by implicit conversion, formatted by the current culture.
        Return dataFFinal
    End Function

    Public Sub CriaTabelaOrigemTela(ByRef combo As ComboBox, Tipo As String)
        ' Clearing first lets the list be refilled without piling up earlier entries.
        combo.Items.Clear()
        'TABELA 5.1.1 PARA O REGISTRO E
        combo.Items.Add("10") 'Produção do próprio estabelecimento
        combo.Items.Add("11") 'Estoque Inicial
        combo.Items.Add("12") 'Devolução de mercadorias
        combo.Items.Add("13") 'Retorno de Mercadorias
        combo.Items.Add("14") 'Desfazimento de pagamento do imposto
        combo.Items.Add("15") 'Diferencial de Alíquotas
        combo.Items.Add("16") 'Correção Monetária
        combo.Items.Add("17") 'Receita Decorrentes de prestação do Serviço
        combo.Items.Add("18") 'Remanescente do crédito de ICMS do Ativo permanente CIAP
        combo.Items.Add("19") 'Transferência de crédito acumulado
        combo.Items.Add("20") 'Ressarcimento de IR retido na fonte , pagos por estab.
        combo.Items.Add("21") 'Saídas não Tributadas ou de Alíquota Zero
        combo.Items.Add("22") 'Saídas com suspensão
        combo.Items.Add("23") 'Devolução de Mercadorias
        combo.Items.Add("24") 'Saídas para o conta e ordem
        combo.Items.Add("25") 'Ajuste da Base de Cálculo
        combo.Items.Add("26") 'Estorno de Crédito
        combo.Items.Add("27") 'Perda , deterioração ou furto
        combo.Items.Add("28") 'Diferimento
        combo.Items.Add("29") 'Desenvolvimento Industrial
        combo.Items.Add("33") 'Recolhimento Simples Nacional
        combo.Items.Add("34") 'Desfazimento do recolhimento do Simples Nacional
        combo.Items.Add("52") 'Repercussão tributária recebidas
        combo.Items.Add("53") 'Repercussão tributária recebida
        combo.Items.Add("54") 'Repercussão tributária prestadas
        combo.Items.Add("71") 'Incorporação
        combo.Items.Add("72") 'Fusão,cisão
        combo.Items.Add("00") 'Outros débitos prevista na legislação estadual
        combo.Items.Add("01") 'Estorno de débitos
        combo.Items.Add("02") 'Estorno de créditos
        combo.Items.Add("03") 'ICMS - Antecipação
        combo.Items.Add("04") 'Rever.Bases calc
        combo.Items.Add("05") 'Antecipação parcial
        combo.Items.Add("06") 'Complementação de ICMS
        combo.Items.Add("07") 'Devolução de mercadorias
        combo.Items.Add("08") 'FEEF
        combo.Items.Add("09") 'Escrituração de documentos
        combo.Items.Add("23") 'Devolução de Mercadorias
        combo.Items.Add("98") 'Outros créditos prevista na legislação estadual
        combo.Items.Add("99") 'Estorno de débitos
    End Sub
End Class
