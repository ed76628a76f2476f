Imports System.Data.SqlClient
Imports System.Net.Mail
Imports System.Windows.Forms


Partial Public Class DadosSPED


    ''' <summary>
    ''' C3 picks the category and is also the third digit of every code it yields. "2" gives
    ''' 00201 to 00226, "3" gives 00301 to 00310, "7" gives 00701 to 00748 and "8" gives 00801
    ''' to 00806. The grid's DataSource and DataMember are replaced on each call that succeeds.
    ''' </summary>
    Public Sub CriaTabelaCodigosSubItensGIA(ByRef DataGridView As DataGridView, ByVal C3 As String)

        ' Holds the single table built on this call. The grid is bound to this DataSet plus a
        ' member name rather than to the table directly, so the table has to be inside the DataSet
        ' before binding for the name to resolve.
        Dim DataSet As DataSet
        ' The same table receives the rows of whichever category C3 selects, not only one kind of
        ' entry. Its column order is what every Rows.Add call below relies on.
        Dim TabelaCreditoIC As DataTable

        ' One Try covers building the columns, adding rows and binding. The grid's properties are
        ' assigned only after every row is in place, so a failure at any earlier step leaves the
        ' grid as it was.
        Try

            ' Created fresh before the table, so it never already holds a table named Tabela from
            ' a prior call. Adding a second table with the same name to one DataSet would throw a
            ' duplicate-name error.
            DataSet = New DataSet
            ' DataMember refers to the table by the name "Tabela" when the grid is bound.
            ' Renaming one without the other leaves the grid with no matching member.
            TabelaCreditoIC = New DataTable("Tabela")

            ' Columns added without a type hold strings, so CodSubItem, Valor and Sequencial
            ' are all text. Codes are zero-padded to five digits, so sorting them as text
            ' gives numeric order. Valor is written as "0,00" with a comma as the decimal
            ' separator, so it must be parsed with a culture that uses the comma before any
            ' arithmetic.
            TabelaCreditoIC.Columns.Add("CodSubItem")
            ' Ocorrencia is the second value of each row and holds the Portuguese description.
            ' Some descriptions carry their own notes, such as a validity limit, that another
            ' column repeats.
            TabelaCreditoIC.Columns.Add("Ocorrencia")
            ' FLegal holds the legal citation as free text and is not unique. Artigo 70 do
            ' RICMS/00 appears under 00205, 00225, 00701 and 00747, so it cannot serve as a key.
            ' CodSubItem is the column that stays distinct within each category.
            TabelaCreditoIC.Columns.Add("FLegal")
            ' Every row built here gets the same starting text, "0,00", whatever its category. The
            ' table therefore carries no amounts of its own, and a sum over a freshly loaded
            ' category is zero.
            TabelaCreditoIC.Columns.Add("Valor")
            ' Only this column is typed. Each row's month/year text, such as "04/2010", is
            ' converted to DateTime when the row is added, using the table's culture. Text
            ' that does not convert throws, and the catch shows the message. The grid then
            ' keeps whatever it showed before, because it is rebound only after the table is
            ' filled.
            TabelaCreditoIC.Columns.Add("DataVigencia", GetType(DateTime))
            ' Rows.Add fills these columns by position, in this order: code, description,
            ' legal basis, value, validity, sequence. Passing more values than there are
            ' columns throws, and passing fewer leaves the remaining columns empty.
            TabelaCreditoIC.Columns.Add("Sequencial")

            ' Any value other than "2", "3", "7" or "8" matches no case, and there is no Case
            ' Else. The grid is then bound to a table with the six columns and no rows, and no
            ' error is raised.
            Select Case C3

                ' Twenty-five rows. The codes skip 00224, because 00223 is followed directly by
                ' 00225. Counting from 00201 therefore does not give a row's position past that
                ' point: 00225 is the 24th row, not the 25th.
                Case "2"
                    ' outros creditos
                    TabelaCreditoIC.Rows.Add("00201", "Crédito acumulado utilizável apropriado no período.", "Artigo 72 do RICMS/00 e Portaria CAT-53/96", "0,00", "04/2010", "1")
                    ' Validity values in this category are 04/2010, 12/2011, 08/2000 and 12/2055,
                    ' and they do not follow code order. For example, 00202 has 12/2055 between
                    ' two rows with 04/2010. Filtering by date must read each row's DataVigencia
                    ' rather than assume a range of codes.
                    TabelaCreditoIC.Rows.Add("00202", "Diferença de imposto apurada por contribuinte.", "Artigo 108 do RICMS/00", "0,00", "12/2055", "1")
                    ' The last value, Sequencial, is "1" on every row of every category. It
                    ' therefore distinguishes no row from another; only CodSubItem does.
                    TabelaCreditoIC.Rows.Add("00203", "Reserva de Crédito Acumulado para liquidação de débito fiscal.", "Artigo 588, § 1º do RICMS/00 e Artigo 15 da Portaria CAT-53/96", "0,00", "04/2010", "1")
                    ' 00204 and 00220 both cite Artigo 77 do RICMS/00. 00204 carries 04/2010 and
                    ' 00220 carries 12/2055, and each row stores its own text independently.
                    TabelaCreditoIC.Rows.Add("00204", "Devolução de Crédito Acumulado.", "Artigo 77 do RICMS/00 e Portaria CAT-53/96", "0,00", "04/2010", "1")
                    ' 00205 shares the 12/2011 validity with 00701 and 00715 in category 7.
                    ' Changing one of these limits does not change the others, because each row
                    ' holds its own literal.
                    TabelaCreditoIC.Rows.Add("00205", "Transferência de Crédito Simples do ICMS.", "Artigo 70 do RICMS/00", "0,00", "12/2011", "1")
                    TabelaCreditoIC.Rows.Add("00206", "Entrada de mercadoria com imposto a pagar ou utilização de serviços com i mposto a pagar.", "Artigo 116, I do RICMS/00", "0,00", "12/2055", "1")
                    TabelaCreditoIC.Rows.Add("00207", "Entrada de mercadoria, oriunda de outro Estado, destinada a uso, consumo ou integração no ativo imobilizado ou utilização de serviço iniciado fora do território paulista - Diferencial de alíquota.", "Artigo 117, II do RICMS/00", "0,00", "12/2055", "1")
                    ' 00208 to 00211 all cite Portaria CAT-17/99, as do 00719, 00720 and 00728 in
                    ' category 7. An edit to that citation has to be repeated in each row.
                    TabelaCreditoIC.Rows.Add("00208", "Complemento do imposto por contribuinte substituído - Complemento de Substituição Tributária.", "Artigo 265 do RICMS/00 e Artigo 7º, I, da Portaria CAT-17/99", "0,00", "12/2055", "1")
                    TabelaCreditoIC.Rows.Add("00209", "Ressarcimento de substituição tributária por Pedido de Liquidação de Débito Fiscal.", "Artigo 270, § 2º do RICMS/00 e Artigo 7º, § 1º da Portaria CAT-17/99", "0,00", "12/2055", "1")
                    TabelaCreditoIC.Rows.Add("00210", "Ressarcimento de substituição tributária por Nota Fiscal de Ressarci mento.", "Artigo 270, II do RICMS/00 e Artigo 7º, § 1º da Portaria CAT-17/99", "0,00", "12/2055", "1")
                    TabelaCreditoIC.Rows.Add("00211", "Ressarcimento de substituição tributária por Pedido de Ressarci mento.", "Artigo 270, III do RICMS/00 e Artigo 7º, § 1º da Portaria CAT-17/99", "0,00", "12/2055", "1")
                    TabelaCreditoIC.Rows.Add("00212", "Estabelecimento que receber de outro Estado, mercadoria abrangida pela substituição tributária, quando a responsabilidade pelo pagamento do imposto seja a ele atribuída - valor do imposto incidente sobre sua própria operação.", "Artigo 277, § 2º, itens 1, e 2 do RICMS/00", "0,00", "12/2055", "1")
                    TabelaCreditoIC.Rows.Add("00213", "Sujeito passivo por substituição que realizar operação fora do estabelecimento,  sem destinatário certo, com mercadoria abrangida pela Substituição Tributária - ICMS próprio em remessa para venda fora do estabelecimento.", "Artigo 284, II, b do RICMS/00", "0,00", "12/2055", "1")
                    ' The legal-basis string is joined with vbTab, so this FLegal cell ends with a
                    ' tab character. A lookup that compares FLegal to the printed citation by
                    ' exact equality misses this row unless trailing whitespace is stripped first.
                    TabelaCreditoIC.Rows.Add("00214", "Entrada de resíduo de materiais em estabelecimento industrial.", "Artigo 392, § 1º, 3 do RICMS/00" & vbTab, "0,00", "12/2055", "1")
                    ' The description's "Validade até a referência 08/2000" and the
                    ' DataVigencia value 08/2000 state the same limit, so change both
                    ' together.
                    TabelaCreditoIC.Rows.Add("00215", "Entrada de metais não-ferrosos  em estabelecimentos industriais. (Validade até a referência 08/2000).", "Artigo 379-A, , III do RICMS/91", "0,00", "08/2000", "1")
                    ' Artigo 434 is cited again under 00727 and 00806, in categories 7 and 8. Each
                    ' category's rows are loaded only when its own C3 value is passed, so a single
                    ' call never shows these rows together.
                    TabelaCreditoIC.Rows.Add("00216", "Remessa para venda fora do estabelecimento.", "Artigo 434, § 1º, 2 do RICMS/00", "0,00", "12/2055", "1")
                    TabelaCreditoIC.Rows.Add("00217", "Diferença paga por empresa seguradora relativamente a peças adquiridas para emprego em conserto de veículo acidentado.", "Artigo 7º, Anexo XIV do RICMS/00", "0,00", "12/2055", "1")
                    ' 00218 and 00219 cite Artigo 98, III and Artigo 99, the same articles as
                    ' 00729 and 00730 in category 7.
                    TabelaCreditoIC.Rows.Add("00218", "Transferência de saldo credor  para stabelecimento centralizador", "Artigo 98, III do RICMS/00", "0,00", "12/2055", "1")
                    TabelaCreditoIC.Rows.Add("00219", "Recebimento de saldo devedor - estabelecimento centralizador", "Artigo 99 do RICMS/00", "0,00", "12/2055", "1")
                    TabelaCreditoIC.Rows.Add("00220", "Devolução de crédito acumulado mediante autorização eletrônica", "Artigo 77 do RICMS/00", "0,00", "12/2055", "1")
                    TabelaCreditoIC.Rows.Add("00221", "Apropriação de crédito acumulado mediante autorização eletrônica", "Artigo 72, II do RICMS/00", "0,00", "12/2055", "1")
                    ' The citation Protocolo ICM 12/84 appears again in category 7, both in the
                    ' description of 00743 and as its whole FLegal value.
                    TabelaCreditoIC.Rows.Add("00222", "Transferência de crédito acumulado – Protocolo ICM 12/84", "Artigo 73, V do RICMS/00", "0,00", "12/2055", "1")
                    TabelaCreditoIC.Rows.Add("00223", "Devolução de crédito recebido de Produtor Rural ou Cooperativa de Produtores Rurais mediante autorização eletrônica", "Artigo 70-E do RICMS/00", "0,00", "12/2055", "1")
                    ' Rows are inserted in ascending code order, so the grid lists them in code
                    ' order until a column is sorted.
                    TabelaCreditoIC.Rows.Add("00225", "Transferência de Crédito Simples do ICMS, decorrente da entrada de bem destinado ao ativo permanente", "Artigo 70 do RICMS/00", "0,00", "12/2055", "1")
                    ' 00226 cites Artigo 70-I do RICMS/00, the same article as 00748 in category
                    ' 7.
                    TabelaCreditoIC.Rows.Add("00226", "Transferência de crédito do ICMS para cooperativa centralizadora de vendas", "Artigo 70-I do RICMS/00", "0,00", "12/2055", "1")

                ' Ten rows, 00301 to 00310, with no gaps, all with validity 12/2055.
                Case "3"
                    ' outros debitos
                    TabelaCreditoIC.Rows.Add("00301", "Estorno de imposto creditado quando a mercadoria entrada no estabelecimento vier a perecer, deteriorar-se ou for objeto de roubo, furto ou extravio.", "Artigo 67, I do RICMS/00", "0,00", "12/2055", "1")
                    TabelaCreditoIC.Rows.Add("00302", "Estorno de imposto creditado quando o serviço tomado ou a mercadoria adquirida for objeto de saída ou prestação de serviço não tributada.", "Artigo 67, II do RICMS/00", "0,00", "12/2055", "1")
                    TabelaCreditoIC.Rows.Add("00303", "Estorno de imposto creditado quando a mercadoria adquirida for integrada ou consumida em processo de industrialização ou produção rural, quando a saída não for tributada ou estiver isenta do imposto.", "Artigo 67, III do RICMS/00", "0,00", "12/2055", "1")
                    ' This row cites RICMS/91 while its neighbours cite RICMS/00. The citation is
                    ' stored exactly as written, and nothing in this method checks or normalises
                    ' it.
                    TabelaCreditoIC.Rows.Add("00304", "Estorno de imposto creditado quando a mercadoria adquirida for integrada ou consumida em processo de industrialização ou produção rural, quando a saída tiver base de cálculo reduzida.", "Artigo 64, IV do RICMS/91", "0,00", "12/2055", "1")
                    TabelaCreditoIC.Rows.Add("00305", "Estorno do valor do crédito deduzido na guia de recolhimento nas saídas de café cru, em coco ou em grão.", "Artigo 339, parágrafo único do RICMS/00", "0,00", "12/2055", "1")
                    TabelaCreditoIC.Rows.Add("00306", "Estorno do valor do crédito deduzido na guia de recolhimento nas saídas de gado em pé bovino e suíno.", "Artigo 371, parágrafo único do RICMS/00", "0,00", "12/2055", "1")
                    TabelaCreditoIC.Rows.Add("00307", "Ativo Permanente - transferência de crédito remanescente.", "Artigo 4º DDTT, I, b, do RICMS/00", "0,00", "12/2055", "1")
                    TabelaCreditoIC.Rows.Add("00308", "Saídas de produtos agrícolas - ICMS recolhido pelo armazém geral, por guia de recolhimentos especiais.", "Artigo 3º, § 2º, Anexo VIII do RICMS/00", "0,00", "12/2055", "1")
                    TabelaCreditoIC.Rows.Add("00309", "Uso ou consumo da mercadoria ou serviço destinado à comercialização ou Industrialização.", "Artigo 67, V do RICMS/00", "0,00", "12/2055", "1")
                    ' Here the description ends with vbTab, not the legal basis. For this row the
                    ' trailing tab sits in Ocorrencia rather than in FLegal, as it does for 00214.
                    TabelaCreditoIC.Rows.Add("00310", "Estorno do imposto creditado na ocorrência 007.08" & vbTab, "Artigo 61, § 2º, Anexo VIII do RICMS/00", "0,00", "12/2055", "1")

                ' Forty-eight rows, 00701 to 00748, with no gaps. This is the largest of the four
                ' categories.
                Case "7"
                    'outras deducoes
                    TabelaCreditoIC.Rows.Add("00701", "Recebimento de crédito simples do ICMS.", "Artigo 70 do RICMS/00", "0,00", "12/2011", "1")
                    ' 00702 to 00707 all carry 04/2010 as validity, the same value as 00201, 00203
                    ' and 00204 in category 2.
                    TabelaCreditoIC.Rows.Add("00702", "Reincorporação de crédito acumulado.", "Artigo 80, I do RICMS/00 e Artigo 12 da Portaria CAT-53/96", "0,00", "04/2010", "1")
                    TabelaCreditoIC.Rows.Add("00703", "Reincorporação de crédito acumulado para reserva.", "Artigo 80 do RICMS/00 e Artigo 15 da Portaria CAT-53/96", "0,00", "04/2010", "1")
                    TabelaCreditoIC.Rows.Add("00704", "Recebimento de crédito acumulado por fornecimento de matéria-prima, material secundário e de embalagem.", "Artigo 76, II do RICMS/00 e Artigo 9º a Portaria CAT-53/96", "0,00", "04/2010", "1")
                    TabelaCreditoIC.Rows.Add("00705", "Recebimento de crédito acumulado por fornecimento de máquina, aparelho ou equipamento industrial.", "Artigo 76, II do RICMS/00 e Artigo 9º da Portaria CAT-53/96", "0,00", "04/2010", "1")
                    TabelaCreditoIC.Rows.Add("00706", "Recebimento de crédito acumulado de estabelecimento da mesma empresa.", "Artigo 76, II do RICMS/00 e Artigo 9º da Portaria CAT-53/96", "0,00", "04/2010", "1")
                    TabelaCreditoIC.Rows.Add("00707", "Recebimento de crédito acumulado de estabelecimento de empresa interdependente.", "Artigo 76, II do RICMS/00 e Artigo 9º da Portaria CAT-53/96", "0,00", "04/2010", "1")
                    ' From 00708 on, every row in this category uses 12/2055 except 00715, which
                    ' uses 12/2011.
                    TabelaCreditoIC.Rows.Add("00708", "Importação de bem ou mercadoria com direito a crédito de ICMS.", "Artigo 61, § 8º do RICMS/00", "0,00", "12/2055", "1")
                    TabelaCreditoIC.Rows.Add("00709", "Crédito outorgado sobre o imposto devido na pre stação de serviço de transporte, exceto aéreo.", "Artigo 62 e Artigo 11, Anexo III do ICMS/00", "0,00", "12/2055", "1")
                    TabelaCreditoIC.Rows.Add("00710", "Imposto pago indevidamente, em virtude de erro de fato ocorrido na escrituração dos livros fiscais ou no pre paro da guia de recolhimento.", "Artigo 63, II do RICMS/00", "0,00", "12/2055", "1")
                    ' Some FLegal values end with a period, such as this one, and most do not.
                    ' Exact text comparisons on FLegal have to allow for that.
                    TabelaCreditoIC.Rows.Add("00711", "Imposto correspondente à diferença verificada entre a importância recolhida e a apurada decorrente do desenquadramento do regime de estimativa", "Artigo 63, III e Artigo 92, II, a do RICMS/00.", "0,00", "12/2055", "1")
                    TabelaCreditoIC.Rows.Add("00712", "Imposto pago indevidamente, objeto de pedido admini strativo de restituição quando a decisão não tiver sido proferida no prazo de 45 dias, contados da data do respectivo pedido.", "Artigo 63, V do RICMS/00", "0,00", "12/2055", "1")
                    TabelaCreditoIC.Rows.Add("00713", "Imposto pago indevidamente em razão de destaque a maior em documento fiscal, até o limite estabelecido pela Secretaria da Fazenda.", "Artigo 63, VII do RICMS/00 e Portaria CAT-83/91", "0,00", "12/2055", "1")
                    TabelaCreditoIC.Rows.Add("00714", "Valor do imposto destacado na nota fiscal relativa mercantil  pela empresa arrendadora, por ocasião da entrada no estabelecimento. à aquisição de bem, objeto de arrendamento", "Artigo 63, VIII do RICMS/00", "0,00", "12/2055", "1")
                    TabelaCreditoIC.Rows.Add("00715", "Recebimento de crédito transferido por produtor rural.", "Artigo 70, I e Artigo 8º das DDTT do RICMS/00 e Portaria CAT-28/91", "0,00", "12/2011", "1")
                    TabelaCreditoIC.Rows.Add("00716", "Imposto recolhido por guia de recolhimentos especiais nas saídas de álcool carburante e  de produtos resultantes da industrialização do petróleo.", "Artigo 115, § 6º do RICMS/00", "0,00", "12/2055", "1")
                    TabelaCreditoIC.Rows.Add("00717", "Imposto recolhido pelo destinatário por guia de recolhimentos especiais, relativo a serviço tomado ou mercadoria entrada no estabelecimento.", "Artigo 116, parágrafo único, 2, b do RICMS/00", "0,00", "12/2055", "1")
                    TabelaCreditoIC.Rows.Add("00718", "Entrada de mercadoria, oriunda de outro Estado, destinada a uso, consumo ou integração no ativo imobilizado, ou utilização de serviço iniciado noutro Estado - Diferencial de alíquota.", "Artigo 117, I do RICMS/00", "0,00", "12/2055", "1")
                    TabelaCreditoIC.Rows.Add("00719", "Ressarcimento de substituição tributária, por estabelecimento de contribuinte substituído.", "Artigos 269 e 270 do RICMS/00 e Artigo 7º, II da Portaria CAT-17/99", "0,00", "12/2055", "1")
                    TabelaCreditoIC.Rows.Add("00720", "Compensação de imposto pago na operação própria do substituto, por estabelecimento de contribuinte substituído, relativamente a operações com veículos.", "Artigos 269 e 270 do RICMS/00 e Artigo 7º, III da Portaria CAT-17/99", "0,00", "12/2055", "1")
                    TabelaCreditoIC.Rows.Add("00721", "Crédito relativo à operação própria do Substituto em operação interestadual promovida pelo contribuinte substituído.", "Artigo 271 do RICMS/00", "0,00", "12/2055", "1")
                    TabelaCreditoIC.Rows.Add("00722", "Imposto recolhido mediante guia de recolhimentos especiais nas operações com café cru.", "Artigo 344, II do RICMS/00", "0,00", "12/2055", "1")
                    TabelaCreditoIC.Rows.Add("00723", "Imposto recolhido por guia de recolhimentos especiais pelo abate de gado.", "Artigo 367, § 2º e Artigo 381, I do RICMS/00", "0,00", "12/2055", "1")
                    ' This row and 00731 to 00736 and 00738 put an en dash after "Crédito
                    ' outorgado", while 00737 uses a hyphen. A text search for "Crédito outorgado
                    ' -" matches only 00737 and misses the others.
                    TabelaCreditoIC.Rows.Add("00724", "Crédito outorgado – abate de bovinos e suínos.", "Artigo 372 do RICMS/00", "0,00", "12/2055", "1")
                    TabelaCreditoIC.Rows.Add("00725", "Imposto recolhido mediante guia de recolhimentos especiais nas operações com gado em pé.", "Artigo 380, II do RICMS/00", "0,00", "12/2055", "1")
                    TabelaCreditoIC.Rows.Add("00726", "Imposto relativo à entrada de gado em pé originário de outro Estado.", "Artigo 381, II do RICMS/00", "0,00", "12/2055", "1")
                    TabelaCreditoIC.Rows.Add("00727", "Recolhi mento em outros Estados nas operações de vendas fora do estabelecimento.", "Artigo 434, § 4º, 5, b do RICMS/00", "0,00", "12/2055", "1")
                    TabelaCreditoIC.Rows.Add("00728", "Na desistência de ressarcimento por Nota Fiscal de Ressarcimento, Pedido de Ressarcimento ou Pedido de Liquidação de Débito Fiscal - Reincorporação do imposto.", "Artigo 7º, § 2º da Portaria CAT-17/99", "0,00", "12/2055", "1")
                    TabelaCreditoIC.Rows.Add("00729", "Transferência de saldo devedor para estabelecimento centralizador", "Artigo 98, III do RICMS/00", "0,00", "12/2055", "1")
                    TabelaCreditoIC.Rows.Add("00730", "Recebimento de saldo credor – estabelecime nto centralizador", "Artigo 99 do RICMS/00", "0,00", "12/2055", "1")
                    TabelaCreditoIC.Rows.Add("00731", "Crédito outorgado – abate de aves", "Artigo 363, § 2º do RICMS/00", "0,00", "12/2055", "1")
                    TabelaCreditoIC.Rows.Add("00732", "Crédito outorgado – outros produtos alimentícios.", "Artigos 1º, 2º, 6º e 9º, exceto item XXIX do Artigo 9º, anexo III do RICMS/00", "0,00", "12/2055", "1")
                    TabelaCreditoIC.Rows.Add("00733", "Crédito outorgado – informática periférico", "Artigo 7º, Anexo III,  itens I, II, V, VI,VII, XIV, XV, XVI, XVII e XVIII do RICMS/00", "0,00", "12/2055", "1")
                    TabelaCreditoIC.Rows.Add("00734", "Crédito outorgado – telefone celular", "Artigo 7º, Anexo III, itens III e IV do RICMS/00", "0,00", "12/2055", "1")
                    TabelaCreditoIC.Rows.Add("00735", "Crédito outorgado – unidade de processamento", "Artigo 7º, Anexo III, itens VIII, IX, XII e XIII do RICMS/00", "0,00", "12/2055", "1")
                    TabelaCreditoIC.Rows.Add("00736", "Crédito outorgado –  informática outros", "Artigo 7º, Anexo III, itens X e XI do RICMS/00", "0,00", "12/2055", "1")
                    TabelaCreditoIC.Rows.Add("00737", "Crédito outorgado - leite esterilizado UHT (longa vida)", "Artigo 9º, Anexo III, item XXIX do RICMS/00", "0,00", "12/2055", "1")
                    TabelaCreditoIC.Rows.Add("00738", "Crédito outorgado – adesivo hidroxilado - garrafas PET", "Artigo 14, Anexo III do RICMS/00", "0,00", "12/2055", "1")
                    TabelaCreditoIC.Rows.Add("00739", "Valor destinado ao Programa de Ação Cultural - PAC", "Artigo 20, Anexo III do RICMS/00", "0,00", "12/2055", "1")
                    TabelaCreditoIC.Rows.Add("00740", "Recebimento de crédito acumulado mediante autorização eletrônica", "Artigo 76, II do RICMS/00", "0,00", "12/2055", "1")
                    TabelaCreditoIC.Rows.Add("00741", "Reincorporação de crédito acumulado mediante autorização eletrônica", "Artigo 80 do RICMS/00", "0,00", "12/2055", "1")
                    TabelaCreditoIC.Rows.Add("00742", "Valor destinado ao Programa de Incentivo ao Esporte - PIE", "Artigo 30, Anexo III do RICMS/00", "0,00", "12/2055", "1")
                    TabelaCreditoIC.Rows.Add("00743", "Recebimento de Crédito Acumulado – Protocolo ICM 12/84", "Protocolo ICM 12/84", "0,00", "12/2055", "1")
                    TabelaCreditoIC.Rows.Add("00744", "Recebimento de crédito de estabelecimento de Produtor Rural ou de estabelecimento de Cooperativas de Produtores Rurais mediante autorização eletrônica", "Artigo 70-A, inc. I do RICMS/00", "0,00", "12/2055", "1")
                    TabelaCreditoIC.Rows.Add("00745", "Incorporação de Crédito por estabelecimento de Cooperativas de Produtores Rurais mediante autorização eletrônica", "Artigo 70-F do RICMS/00", "0,00", "12/2055", "1")
                    TabelaCreditoIC.Rows.Add("00746", "Crédito oriundo de serviço de comunicação utilizado na prestação de serviço de mesma natureza a usuário localizado neste Estado, na hipótese de inexistência de estabelecimento do pre stador no território paulista", "Artigo 2º, § 4º do Anexo XVII do RICMS/00", "0,00", "12/2055", "1")
                    ' 00747 and 00701 both describe receipt of simple ICMS credit under Artigo 70
                    ' do RICMS/00. They differ in validity, 12/2055 against 12/2011.
                    TabelaCreditoIC.Rows.Add("00747", "Recebimento de Crédito Simples do ICMS, a que se refere o Decreto 56.133/2010.", "Artigo 70 do RICMS/00", "0,00", "12/2055", "1")
                    TabelaCreditoIC.Rows.Add("00748", "Recebimento de crédito do ICMS de estabelecimento fabricante de açúcar ou etanol.", "Artigo 70-I do RICMS/00", "0,00", "12/2055", "1")

                ' Six rows, 00801 to 00806, all with validity 12/2055.
                Case "8"
                    'Estornos
                    TabelaCreditoIC.Rows.Add("00801", "Devolução de mercadoria oriunda de outro Estado, destinada a uso, consumo ou integração no ativo imobilizado, ou de utilização de serviço iniciado em outro Estado.", "Artigo 117, § 3º do RICMS/00", "0,00", "12/2055", "1")
                    TabelaCreditoIC.Rows.Add("00802", "Regularização de documentos fiscais em virtude de diferença no preço, em operação ou prestação, ou na quantidade de mercadoria, quando a regularização se efetuar após o período de apuração.", "Artigo 182, III, § 2º, 3 do RICMS/00", "0,00", "12/2055", "1")
                    TabelaCreditoIC.Rows.Add("00803", "Lançamento do imposto, não efetuado em época própria, em virtude de erro de cálculo ou de classificação fiscal, ou outro, quando a regularização se efetuar após o período de apuração.", "Artigo 182, IV, § 2º, 3 do RICMS/00", "0,00", "12/2055", "1")
                    TabelaCreditoIC.Rows.Add("00804", "Imposto relativo à operações realizadas pelo sujeito passivo por substituição fora do estabelecimento com mercadoria abrangida pela substituição tributária - Estorno do ICMS próprio no retorno - venda fora do estabelecimento.", "Artigo 284, III, c do RICMS/00", "0,00", "12/2055", "1")
                    TabelaCreditoIC.Rows.Add("00805", "Operações com café cru: imposto a ser recolhido em período posterior.", "Artigo 344, III do RICMS/00", "0,00", "12/2055", "1")
                    TabelaCreditoIC.Rows.Add("00806", "Imposto destacado em Nota Fiscal de remessa para venda fora do estabelecimento.", "Artigo 434, § 4º, 5, a do RICMS/00", "0,00", "12/2055", "1")

            End Select

            ' The table is added only after all rows are in it, so the DataSet holds the complete
            ' set by the time the grid sees it. This must happen before DataMember is set, because
            ' the grid resolves that name among the DataSource's tables.
            DataSet.Tables.Add(TabelaCreditoIC)

            ' DataMember is set after DataSource so that the name refers to a table in this
            ' new DataSet. A new DataSet is built on every call, so no rows from an earlier
            ' category remain.
            DataGridView.DataSource = DataSet
            ' If the grid generates its columns automatically, they follow the six table columns
            ' in the order declared above. Headers then show the column names as written, such as
            ' CodSubItem and FLegal.
            DataGridView.DataMember = "Tabela"

        Catch ex As Exception
            ' Every exception ends here and is shown to the user without being rethrown. The
            ' caller gets no sign that the grid was not refreshed.
            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "MENSAGEM DE ERRO")
            ' The Finally block is empty and nothing follows End Try, so leaving here has the same
            ' effect as falling through to End Sub.
            Exit Sub
        Finally
        End Try

    End Sub
End Class
