Imports EFDContribuicoes.Funcoes.Db
Imports EFDContribuicoes.Funcoes.Mensagens
Imports EFDContribuicoes.Funcoes.Formata
Imports Microsoft.Office.Interop
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class R4020Funcoes

    ''' <summary>
    ''' Builds the fixed list of income-nature codes and binds it to the grid column when one is
    ''' given, otherwise to the ComboBox. Pass Nothing for the target that is not used. Neither
    ''' parameter is assigned inside the function, so ByRef leaves the caller's variables unchanged.
    ''' </summary>
    Public Function CriaComboNatRend(ByRef combogrid As DataGridViewComboBoxColumn, ByRef combobox As ComboBox) As Boolean
        ' The result stays False until every entry has been added and the binding step has run.
        CriaComboNatRend = False

        ' A new ComboItem is created on every call, so each call builds the full list again from
        ' these literals rather than reusing an earlier one.
        Dim itens As ComboItem = New ComboItem()
        ' Each entry pairs display text with a value. The text starts with the five-digit code,
        ' then " - ", then the description, and the value is that same code alone. For example,
        ' "12001 - Lucro e Dividendo" is paired with "12001". When editing an entry, change both
        ' arguments so the prefix and the value stay equal.
        itens.add("11001 - Decorrente de Decisão da Justiça do Trabalho", "11001")
        ' Every value string in this list is exactly five digits. Compared as strings, they
        ' therefore fall in the same order as the numbers: "11002" sorts before "11003" just as
        ' 11002 is less than 11003. A new entry with a shorter or longer value would break that.
        itens.add("11002 - Decorrente de Decisão da Justiça Federal", "11002")
        ' Only the double quote needs escaping inside a VB string literal. The slash in
        ' "Estados/Distrito Federal" and the commas and parentheses in later entries are ordinary
        ' text. The comma that separates the two add arguments is the one after the closing quote.
        itens.add("11003 - Decorrente de Decisão da Justiça dos Estados/Distrito Federal", "11003")
        ' The descriptions contain accented letters and en dashes. The source file must be saved
        ' in an encoding that keeps them, or the displayed text will change.
        itens.add("11004 - Decisão Judicial – Responsabilidade Civil - juros e indenizações por lucros cessantes, inclusive astreinte", "11004")
        ' The display text and the value are two independent literals, and nothing in this
        ' function checks that the code at the start of the text matches the value. A mistyped
        ' digit in either one would pass silently at runtime, so read both when copying or editing
        ' a line.
        itens.add("11005 - Decisão Judicial – Importâncias pagas a título de indenizações por danos morais, decorrentes de sentença judicial", "11005")
        ' The list goes from 11005 straight to 11007, so no entry here carries the value 11006.
        ' Ascending order inside a group is the rule the list keeps, not unbroken numbering.
        itens.add("11007 - Decorrente de Decisão da Justiça dos Estados/Distrito Federal – IRRF pertencente aos Estados/Municípios", "11007")
        ' Entries are added in ascending code order, and the first two digits group them. Here 11
        ' covers court decisions and 12 covers capital income. A new code goes at its numeric
        ' position inside its group.
        itens.add("12001 - Lucro e Dividendo", "12001")
        ' Likewise 12001 is followed directly by 12016, and nothing from 12002 to 12015 is added.
        ' A code inserted into that gap belongs between these two lines to keep the ascending
        ' order.
        itens.add("12016 - Juros sobre o Capital Próprio", "12016")
        ' Long descriptions like this one are passed whole as a single literal, with their
        ' internal commas, parentheses and clauses. Only the leading code and the value need to
        ' stay in step; the wording after " - " can be edited freely.
        itens.add("12017 - Rendimento de Aplicações Financeiras de Renda Fixa, decorrentes de alienação, liquidação (total ou parcial), resgate, cessão ou repactuação do título ou aplicação", "12017")
        itens.add("12018 - Rendimentos auferidos pela entrega de recursos à pessoa jurídica, sob qualquer forma e a qualquer título, independentemente de ser ou não a fonte pagadora instituição autorizada a funcionar pelo Banco Central", "12018")
        ' This text contains a colon, several semicolons and a closing period. All of them are
        ' part of the displayed string, so punctuation changes here alter what the user sees.
        itens.add("12019 - Rendimentos predeterminados obtidos em operações conjugadas realizadas: nos mercados de opções de compra e venda em bolsas de valores, de mercadorias e de futuros (box); no mercado a termo nas bolsas de valores, de mercadorias e de futuros, em operações de venda coberta e sem ajustes diários, e no mercado de balcão.", "12019")
        itens.add("12020 - Rendimentos obtidos nas operações de transferência de dívidas realizadas com instituição financeira e outras instituições autorizadas a funcionar pelo Banco Central do Brasil", "12020")
        itens.add("12021 - Rendimentos periódicos produzidos por título ou aplicação, bem como qualquer remuneração adicional aos rendimentos prefixados", "12021")
        itens.add("12022 - Rendimentos auferidos nas operações de mútuo de recursos financeiros entre pessoa física e pessoa jurídica e entre pessoas jurídicas, inclusive controladoras, controladas, coligadas e interligadas", "12022")
        itens.add("12023 - Rendimentos auferidos em operações de adiantamento sobre contratos de câmbio de exportação, não sacado (trava de câmbio), bem como operações com export notes, com debêntures, com depósitos voluntários para garantia de instância e com depósitos judiciais ou administrativos, quando seu levantamento se der em favor do depositante", "12023")
        itens.add("12024 - Rendimentos obtidos nas operações de mútuo e de compra vinculada à revenda tendo por objeto ouro, ativo financeiro", "12024")
        itens.add("12026 - Rendimentos auferidos sobre juros produzidos por letras hipotecárias", "12026")
        itens.add("12027 - Rendimentos ou ganhos decorrentes da negociação de títulos ou valores mobiliários de renda fixa em bolsas de valores, de mercadorias, de futuros e assemelhadas", "12027")
        itens.add("12028 - Rendimentos auferidos em outras aplicações financeiras de renda fixa ou de renda variável", "12028")
        ' From 12029 to 12032 the descriptions differ by only a few words, such as "em ações" or
        ' "em quotas de fundos". When editing one of these four, check its code prefix and value
        ' rather than matching on the wording.
        itens.add("12029 - Rendimentos auferidos em Fundo de Investimento", "12029")
        itens.add("12030 - Rendimentos auferidos em Fundos de investimento em quotas de fundos de investimento", "12030")
        itens.add("12031 - Rendimentos produzidos por aplicações em fundos de investimento em ações", "12031")
        itens.add("12032 - Rendimentos produzidos por aplicações em fundos de investimento em quotas de fundos de investimento em ações", "12032")
        itens.add("12033 - Rendimentos produzidos por aplicações em Fundos Mútuos de Privatização com recursos do Fundo de Garantia por Tempo de Serviço (FGTS)", "12033")
        ' 12034, 12035 and 12036 describe the same three cases as 12037, 12038 and 12039 below,
        ' which add "Distribuição semestral". Each semestral code is its plain counterpart plus 3:
        ' for example, 12035 + 3 = 12038.
        itens.add("12034 - Rendimentos auferidos pela carteira dos Fundos de Investimento Imobiliário", "12034")
        itens.add("12035 - Rendimentos distribuídos pelo Fundo de Investimento Imobiliário aos seus cotistas", "12035")
        itens.add("12036 - Rendimento auferido pelo cotista no resgate de cotas na liquidação do Fundo de Investimento Imobiliário", "12036")
        ' This is the first of the three semestral variants. It must stay three codes above its
        ' counterpart 12034, so renumbering one side of the pair means checking the other.
        itens.add("12037 - Rendimentos auferidos pela carteira dos Fundos de Investimento Imobiliário – Distribuição semestral", "12037")
        itens.add("12038 - Rendimentos distribuídos pelo Fundo de Investimento Imobiliário aos seus cotistas - – Distribuição semestral", "12038")
        itens.add("12039 - Rendimento auferido pelo cotista no resgate de cotas na liquidação do Fundo de Investimento Imobiliário - – Distribuição semestral", "12039")
        ' 12040 and 12041 share the same opening and differ only in the fund named in parentheses
        ' at the end.
        itens.add("12040 - Rendimentos e ganhos de capital distribuídos pelo Fundo de Investimento Cultural e Artístico (Ficart)", "12040")
        itens.add("12041 - Rendimentos e ganhos de capital distribuídos pelo Fundo de Financiamento da Indústria Cinematográfica Nacional (Funcines)", "12041")
        itens.add("12042 - Rendimentos auferidos no resgate de quotas de fundos de investimento mantidos com recursos provenientes de conversão de débitos externos brasileiros, e de que participem, exclusivamente, residentes ou domiciliados no exterior", "12042")
        itens.add("12043 - Ganho de capital decorrente da integralização de cotas de fundos ou clubes de investimento por meio da entrega de ativos financeiros", "12043")
        itens.add("12044 - Distribuição de Juros sobre o Capital Próprio pela companhia emissora de ações objeto de empréstimo", "12044")
        itens.add("12045 - Rendimentos de Partes Beneficiárias ou de Fundador", "12045")
        itens.add("12046 - Rendimentos auferidos em operações de swap", "12046")
        itens.add("12047 - Rendimentos auferidos em operações day trade realizadas em bolsa de valores, de mercadorias, de futuros e assemelhadas", "12047")
        itens.add("12048 - Rendimento decorrente de Operação realizada em bolsas de valores, de mercadorias, de futuros, e assemelhadas, exceto day trade", "12048")
        itens.add("12049 - Rendimento decorrente de Operação realizada no mercado de balcão, com intermediação, tendo por objeto ações, ouro ativo financeiro e outros valores mobiliários negociados no mercado à vista", "12049")
        itens.add("12050 - Rendimento decorrente de Operação realizada em mercados de liquidação futura fora de bolsa", "12050")
        ' 12051 is the highest specific code in the 12 group. The list jumps from here to the
        ' catch-all 12099, so a new specific 12xxx code above 12051 goes right after this line.
        itens.add("12051 - Rendimentos de debêntures emitidas por sociedade de propósito específico conforme previsto no art. 2º da Lei nº 12.431 de 2011", "12051")
        ' 12099 is the catch-all for the 12 group and comes after every specific 12xxx code. A new
        ' specific 12xxx code goes above it.
        itens.add("12099 - Demais rendimentos de Capital", "12099")
        ' The 13 group covers rents, leases, rights and royalties.
        itens.add("13001 - Rendimentos de Aforamento", "13001")
        itens.add("13002 - Rendimentos de Aluguéis, Locação ou Sublocação", "13002")
        itens.add("13003 - Rendimentos de Arrendamento ou Subarrendamento", "13003")
        itens.add("13004 - Importâncias pagas por terceiros por conta do locador do bem (juros, comissões etc.)", "13004")
        itens.add("13005 - Importâncias pagas ao locador pelo contrato celebrado (luvas, prêmios etc.)", "13005")
        itens.add("13006 - Benfeitorias e quaisquer melhoramentos realizados no bem locado", "13006")
        itens.add("13007 - Juros decorrente da alienação a prazo de bens", "13007")
        itens.add("13008 - Rendimentos de Direito de Uso ou Passagem de Terrenos e de aproveitamento de águas", "13008")
        itens.add("13009 - Rendimentos de Direito de colher ou extrair recursos vegetais, pesquisar e extrair recursos minerais", "13009")
        itens.add("13010 - Rendimentos de Direito Autoral", "13010")
        itens.add("13011 - Rendimentos de Direito Autoral (quando não percebidos pelo autor ou criador da obra)", "13011")
        itens.add("13012 - Rendimentos de Direito de Imagem", "13012")
        itens.add("13013 - Rendimentos de Direito de exploração de películas cinematográficas, Obras Audiovisuais, e Videofônicas", "13013")
        itens.add("13014 - Rendimento de Direito relativo a radiodifusão de sons e imagens e serviço de comunicação eletrônica de massa por assinatura", "13014")
        itens.add("13015 - Rendimentos de Direito de Conjuntos Industriais e Invenções", "13015")
        itens.add("13016 - Rendimento de Direito de marcas de indústria e comércio, patentes de invenção e processo ou fórmulas de fabricação", "13016")
        itens.add("13017 - Importâncias pagas por terceiros por conta do cedente dos direitos (juros, comissões etc.)", "13017")
        itens.add("13018 - Importâncias pagas ao cedente do direito, pelo contrato celebrado (luvas, prêmios etc.)", "13018")
        itens.add("13019 - Despesas para conservação dos direitos cedidos (quando compensadas pelo uso do bem ou direito)", "13019")
        ' 13020 to 13023 form two pairs with the same opening, split at the end by "prestação de
        ' serviço" or "aquisição de bens". In each pair the even code is the service case and the
        ' odd code is the goods case.
        itens.add("13020 - Juros de mora e quaisquer outras compensações pelo atraso no pagamento de royalties – decorrente de prestação de serviço", "13020")
        itens.add("13021 - Juros de mora e quaisquer outras compensações pelo atraso no pagamento de royalties - decorrente de aquisição de bens", "13021")
        itens.add("13022 - Juros decorrente da alienação a prazo de direitos – decorrente de prestação de serviço", "13022")
        itens.add("13023 - Juros decorrente da alienação a prazo de direitos – decorrente de aquisição de bens", "13023")
        itens.add("13024 - Alienação de bens e direitos do ativo não circulante localizados no Brasil", "13024")
        itens.add("13025 - Rendimento de Direito decorrente da transferência atleta profissional", "13025")
        ' 13026 is the last specific code of the 13 group. The numbering then jumps to the two
        ' catch-alls, 13098 and 13099.
        itens.add("13026 - Juros e comissões correspondentes à parcela dos créditos de que trata o inciso XI do art. 1º da Lei nº 9.481, de 1997, não aplicada no financiamento de exportações", "13026")
        ' 13098 and 13099 are the two catch-alls of the 13 group and close it. New specific 13xxx
        ' codes go above them.
        itens.add("13098 - Demais rendimentos de Royalties", "13098")
        ' The next line starts the 14 group, so this entry is also the boundary between groups.
        ' Any specific 13xxx code must be added above 13098, never after this line.
        itens.add("13099 - Demais rendimentos de Direito", "13099")
        ' The 14 group covers prizes, draws and capitalisation-bond benefits.
        itens.add("14001 - Prêmios distribuídos, sob a forma de bens e serviços, mediante loterias, concursos e sorteios, exceto a distribuição realizada por meio de vale-brinde", "14001")
        ' 14001 and 14002 share the lottery-and-draw theme and differ by whether the prize is
        ' goods and services or money. The bingo pair 14006 and 14007 below follows the same
        ' split.
        itens.add("14002 - Prêmios distribuídos, sob a forma de dinheiro, mediante loterias, concursos e sorteios, exceto os de antecipação nos títulos de capitalização e os de amortização e resgate das ações das sociedades anônimas", "14002")
        itens.add("14003 - Prêmios de Proprietários e Criadores de Cavalos de Corrida", "14003")
        itens.add("14004 - Benefícios líquidos mediante sorteio de títulos de capitalização, sem amortização antecipada", "14004")
        itens.add("14005 - Benefícios líquidos resultantes da amortização antecipada, mediante sorteio, dos titulos de capitalização e benefícios atribuídos aos portadores de títulos de capitalização nos lucros da empresa emitente", "14005")
        itens.add("14006 - Prêmios distribuídos, sob a forma de bens e serviços, mediante sorteios de jogos de bingo permanente ou eventual", "14006")
        itens.add("14007 - Prêmios distribuídos, em dinheiro, obtido mediante sorteios de jogos de bingo permanente ou eventual", "14007")
        ' 14008 is the last specific code of the 14 group and sits just before the catch-all
        ' 14099.
        itens.add("14008 - Importâncias correspondentes a multas e qualquer outra vantagem, ainda que a título de indenização, em virtude de rescisão de contrato", "14008")
        ' 14099 is the catch-all of the 14 group and stays last in it.
        itens.add("14099 - Demais Benefícios Líquidos decorrentes de título de capitalização", "14099")
        ' The 15 group covers payments for services. The trailing semicolons and periods in these
        ' descriptions are part of the displayed text.
        itens.add("15001 - Importâncias pagas ou creditadas a cooperativas de trabalho relativas a serviços pessoais que lhes forem prestados por associados destas ou colocados à disposição", "15001")
        ' 15001 covers work cooperatives and 15002 covers professional associations. Both have the
        ' same closing clause about personal services provided by their members.
        itens.add("15002 - Importâncias pagas ou creditadas a associações de profissionais ou assemelhadas, relativas a serviços pessoais que lhes forem prestados por associados destas ou colocados à disposição", "15002")
        ' From 15003 through 15042, every description starts "Remuneração de Serviços de", and the
        ' activity names run in alphabetical order, from "administração" to "veterinária". A new
        ' activity inserted here would have to break either the numeric or the alphabetical order,
        ' because consecutive codes leave no gaps.
        itens.add("15003 - Remuneração de Serviços de administração de bens ou negócios em geral, exceto consórcios ou fundos mútuos para aquisição de bens", "15003")
        itens.add("15004 - Remuneração de Serviços de advocacia", "15004")
        itens.add("15005 - Remuneração de Serviços de análise clínica laboratorial", "15005")
        itens.add("15006 - Remuneração de Serviços de análises técnicas", "15006")
        itens.add("15007 - Remuneração de Serviços de arquitetura", "15007")
        itens.add("15008 - Remuneração de Serviços de assessoria e consultoria técnica, exceto serviço de assistência técnica prestado a terceiros e concernente a ramo de indústria ou comércio explorado pelo prestador do serviço;", "15008")
        itens.add("15009 - Remuneração de Serviços de assistência social;", "15009")
        itens.add("15010 - Remuneração de Serviços de auditoria;", "15010")
        itens.add("15011 - Remuneração de Serviços de avaliação e perícia;", "15011")
        itens.add("15012 - Remuneração de Serviços de  biologia e biomedicina;", "15012")
        itens.add("15013 - Remuneração de Serviços de cálculo em geral;", "15013")
        itens.add("15014 - Remuneração de Serviços de consultoria;", "15014")
        itens.add("15015 - Remuneração de Serviços de  contabilidade;", "15015")
        itens.add("15016 - Remuneração de Serviços de desenho técnico;", "15016")
        itens.add("15017 - Remuneração de Serviços de economia;", "15017")
        itens.add("15018 - Remuneração de Serviços de elaboração de projetos;", "15018")
        itens.add("15019 - Remuneração de Serviços de engenharia, exceto construção de estradas, pontes, prédios e obras assemelhadas;", "15019")
        itens.add("15020 - Remuneração de Serviços de  ensino e treinamento;", "15020")
        itens.add("15021 - Remuneração de Serviços de estatística;", "15021")
        itens.add("15022 - Remuneração de Serviços de fisioterapia;", "15022")
        itens.add("15023 - Remuneração de Serviços de fonoaudiologia;", "15023")
        itens.add("15024 - Remuneração de Serviços de geologia;", "15024")
        itens.add("15025 - Remuneração de Serviços de leilão;", "15025")
        ' 15026 carries a long list of excluded establishments after "exceto". That whole clause
        ' is part of the displayed text.
        itens.add("15026 - Remuneração de Serviços de medicina, exceto aquela prestada por ambulatório, banco de sangue, casa de saúde, casa de recuperação ou repouso sob orientação médica, hospital e pronto-socorro;", "15026")
        itens.add("15027 - Remuneração de Serviços de nutricionismo e dietética;", "15027")
        itens.add("15028 - Remuneração de Serviços de odontologia;", "15028")
        itens.add("15029 - Remuneração de Serviços de organização de feiras de amostras, congressos, seminários, simpósios e congêneres;", "15029")
        itens.add("15030 - Remuneração de Serviços de pesquisa em geral;", "15030")
        itens.add("15031 - Remuneração de Serviços de planejamento;", "15031")
        itens.add("15032 - Remuneração de Serviços de programação;", "15032")
        itens.add("15033 - Remuneração de Serviços de  prótese;", "15033")
        itens.add("15034 - Remuneração de Serviços de  psicologia e psicanálise;", "15034")
        itens.add("15035 - Remuneração de Serviços de química;", "15035")
        itens.add("15036 - Remuneração de Serviços de radiologia e radioterapia;", "15036")
        itens.add("15037 - Remuneração de Serviços de relações públicas;", "15037")
        itens.add("15038 - Remuneração de Serviços de  serviço de despachante;", "15038")
        itens.add("15039 - Remuneração de Serviços de  terapêutica ocupacional;", "15039")
        itens.add("15040 - Remuneração de Serviços de  tradução ou interpretação comercial;", "15040")
        itens.add("15041 - Remuneração de Serviços de urbanismo;", "15041")
        ' 15042 ends the alphabetical run. From 15043 on, the descriptions no longer follow that
        ' order, and some drop the trailing punctuation.
        itens.add("15042 - Remuneração de Serviços de  veterinária.", "15042")
        itens.add("15043 - Remuneração de Serviços de Limpeza", "15043")
        itens.add("15044 - Remuneração de Serviços de Conservação/ Manutenção, exceto reformas e obras assemelhadas", "15044")
        itens.add("15045 - Remuneração de Serviços de Segurança/Vigilância/Transporte de valores", "15045")
        itens.add("15046 - Remuneração de Serviços Locação de Mão de obra", "15046")
        itens.add("15047 - Remuneração de Serviços de Assessoria Creditícia, Mercadológica, Gestão de Crédito, Seleção e Riscos e Administração de Contas a Pagar e a Receber", "15047")
        ' The list goes from 15048 to 15050, so no entry carries 15049.
        itens.add("15048 - Pagamentos Referentes à Aquisição de Autopeças", "15048")
        itens.add("15050 - Pagamento a título de transporte internacional de valores efetuado por empresas nacionais estaleiros navais brasileiros nas atividades de conservação, modernização, conversão e reparo de embarcações pré-registradas ou registradas no Registro Especial Brasileiro (REB)", "15050")
        itens.add("15051 - Pagamento efetuado a empresas estrangeiras de transporte de valores", "15051")
        ' 15052 is the last specific code of the 15 group; the catch-all 15099 follows it.
        itens.add("15052 - Demais comissões, corretagens, ou qualquer outra importância paga/creditada pela representação", "15052")
        ' 15099 is the catch-all of the 15 group. Keep specific 15xxx codes above it.
        itens.add("15099 - Demais Rendimentos de serviços técnicos, de assistência técnica, de assistência administrativa e semelhantes", "15099")
        ' The 16 group starts here and ends with the catch-all 16005, not with a 99 code.
        itens.add("16001 - Demais Rendimentos de serviços técnicos, de assistência técnica, de assistência administrativa e semelhantes", "16001")
        ' 16001 on the line above has exactly the same description as 15099. Those two entries
        ' differ only in their code prefix and value, so the code is the only thing that tells
        ' them apart in the text.
        itens.add("16002 - Demais Rendimentos de juros e comissões", "16002")
        itens.add("16003 - Rendimento pago a companhia de navegação aérea e marítima", "16003")
        itens.add("16004 - Rendimento de Direito relativo a exploração de obras audiovisuais estrangeiras, radiodifusão de sons e imagens e serviço de comunicação eletrônica de massa por assinatura", "16004")
        ' 16005 closes the 16 group. The following line starts 17001 with no gap group in between.
        itens.add("16005 - Demais Rendimentos de qualquer natureza", "16005")
        ' The 17 group covers purchases of goods and services. Many descriptions cite IN RFB
        ' 1.234/2012 and appear exactly as written.
        itens.add("17001 - Alimentação", "17001")
        itens.add("17002 - Energia elétrica", "17002")
        ' 17003 and 17004 both involve "com emprego de materiais"; 17004 narrows it to civil
        ' construction by contract.
        itens.add("17003 - Serviços prestados com emprego de materiais", "17003")
        itens.add("17004 - Construção Civil por empreitada com emprego de materiais", "17004")
        itens.add("17005 - Serviços hospitalares de que trata o art. 30 da Instrução Normativa RFB nº 1.234, de 11 de janeiro de 2012", "17005")
        ' This description refers to code 17017 by number. If 17017 is renumbered or removed, this
        ' text has to be changed with it.
        itens.add("17006 - Transporte de cargas , exceto os relacionados na natureza de rendimento 17017", "17006")
        itens.add("17007 - Serviços de auxílio diagnóstico e terapia, patologia clínica, imagenologia, anatomia patológica e citopatológica, medicina nuclear e análises e patologias clínicas, exames por métodos gráficos, procedimentos endoscópicos, radioterapia, quimioterapia, diálise e oxigenoterapia hiperbárica de que trata o art. 31 e parágrafo único da Instrução Normativa RFB nº 1.234, de 2012", "17007")
        ' This description refers to the range 17019 to 17022, and all four codes are added
        ' further down. Keep this text in line with those entries if any of them change.
        itens.add("17008 - Produtos farmacêuticos, de perfumaria, de toucador ou de higiene pessoal adquiridos de produtor, importador, distribuidor ou varejista, exceto os relacionados nas naturezas de rendimentos de 17019 a 17022", "17008")
        itens.add("17009 - Mercadorias e bens em geral", "17009")
        ' The fuel codes form pairs three apart by type of seller. 17010 and 17013 are gasoline
        ' and other petroleum products, 17011 and 17014 are hydrated ethanol, and 17012 and 17015
        ' are biodiesel. For example, ethanol bought from a producer is 17011, and from a retailer
        ' it is 17011 + 3 = 17014.
        itens.add("17010 - Gasolina, inclusive de aviação, óleo diesel, gás liquefeito de petróleo (GLP), combustíveis derivados de petróleo ou de gás natural, querosene de aviação (QAV), e demais produtos derivados de petróleo, adquiridos de refinarias de petróleo, de demais produtores, de importadores, de distribuidor ou varejista", "17010")
        itens.add("17011 - Álcool etílico hidratado, inclusive para fins carburantes, adquirido diretamente de produtor, importador ou do distribuidor", "17011")
        itens.add("17012 - Biodiesel adquirido de produtor ou importador", "17012")
        itens.add("17013 - Gasolina, exceto gasolina de aviação, óleo diesel e gás liquefeito de petróleo (GLP), derivados de petróleo ou de gás natural e querosene de aviação adquiridos de distribuidores e comerciantes varejistas", "17013")
        itens.add("17014 - Álcool etílico hidratado nacional, inclusive para fins carburantes adquirido de comerciante varejista", "17014")
        itens.add("17015 - Biodiesel adquirido de distribuidores e comerciantes varejistas", "17015")
        ' Inside a VB string literal, "" produces one quote character, so the displayed text reads
        ' "Combustível Social" in single quotes. The same applies to the doubled quotes in 17021
        ' and 17040.
        itens.add("17016 - Biodiesel adquirido de produtor detentor regular do selo ""Combustível Social"", fabricado a partir de mamona ou fruto, caroço ou amêndoa de palma produzidos nas regiões norte e nordeste e no semiárido, por agricultor familiar enquadrado no Programa Nacional de Fortalecimento da Agricultura Familiar (Pronaf)", "17016")
        ' 17017 is international cargo transport and 17024 further down is international passenger
        ' transport. 17023 explicitly excludes the international passenger case, so these three
        ' codes have to be read together.
        itens.add("17017 - Transporte internacional de cargas efetuado por empresas nacionais", "17017")
        itens.add("17018 - Estaleiros navais brasileiros nas atividades de Construção, conservação, modernização, conversão e reparo de embarcações pré-registradas ou registradas no REB", "17018")
        itens.add("17019 - Produtos de perfumaria, de toucador e de higiene pessoal a que se refere o § 1º do art. 22 da Instrução Normativa RFB nº 1.234, de 2012, adquiridos de distribuidores e de comerciantes varejistas", "17019")
        itens.add("17020 - Produtos a que se refere o § 2º do art. 22 da Instrução Normativa RFB nº 1.234, de 2012", "17020")
        itens.add("17021 - Produtos de que tratam as alíneas ""c"" a ""k"" do inciso I do art. 5º da Instrução Normativa RFB nº 1.234, de 2012", "17021")
        itens.add("17022 - Outros produtos ou serviços beneficiados com isenção, não incidência ou Alíquotas zero da Cofins e da Contribuição para o PIS/Pasep, observado o disposto no § 5º do art. 2º da Instrução Normativa RFB nº 1.234, de 2012", "17022")
        itens.add("17023 - Passagens aéreas, rodoviárias e demais serviços de transporte de passageiros, inclusive, tarifa de embarque, exceto transporte internacional de passageiros, efetuado por empresas nacionais", "17023")
        itens.add("17024 - Transporte internacional de passageiros efetuado por empresas nacionais", "17024")
        ' 17025 is the general entry for associations and cooperatives. 17040 and 17041 further
        ' down split the case where third parties supply part of the services, into services with
        ' materials and all other services.
        itens.add("17025 - Serviços prestados por associações profissionais ou assemelhadas e cooperativas", "17025")
        itens.add("17026 - Serviços prestados por bancos comerciais, bancos de investimento, bancos de desenvolvimento, caixas econômicas, sociedades de crédito, financiamento e investimento, sociedades de crédito imobiliário, e câmbio, distribuidoras de títulos e valores mobiliários, empresas de arrendamento mercantil, cooperativas de crédito, empresas de seguros privados e de capitalização e entidades abertas de previdência complementar.", "17026")
        itens.add("17027 - Seguro Saúde", "17027")
        itens.add("17028 - Serviços de abastecimento de água", "17028")
        itens.add("17029 - Telefone", "17029")
        itens.add("17030 - Correio e telégrafos", "17030")
        itens.add("17031 - Vigilância", "17031")
        itens.add("17032 - Limpeza", "17032")
        itens.add("17033 - Locação de mão de obra", "17033")
        itens.add("17034 - Intermediação de negócios;", "17034")
        itens.add("17035 - Administração, locação ou cessão de bens imóveis, móveis e direitos de qualquer natureza", "17035")
        itens.add("17036 - Factoring", "17036")
        itens.add("17037 - Plano de saúde humano, veterinário ou odontológico com valores fixos por servidor, por empregado ou por animal", "17037")
        itens.add("17038 - Pagamento efetuado a sociedade cooperativa pelo fornecimento de bens, conforme art. 24, da IN 1234/12.", "17038")
        ' The list goes from 17038 to 17040 with no 17039. 17040 and 17041 share a long opening
        ' and only diverge after the last dash, so the distinguishing words sit at the very end of
        ' the text.
        itens.add("17040 - Serviços prestados por associações profissionais ou assemelhadas e cooperativas que envolver parcela de serviços fornecidos por terceiros não cooperados ou não associados, contratados ou conveniados, para cumprimento de contratos – Serviços prestados com emprego de materiais, inclusive o de que trata a alínea ""C"" do Inciso II do art. 27 da IN 1.1234.", "17040")
        itens.add("17041 - Serviços prestados por associações profissionais ou assemelhadas e cooperativas que envolver parcela de serviços fornecidos por terceiros não cooperados ou não associados, contratados ou conveniados, para cumprimento de contratos - Demais serviços", "17041")
        itens.add("17042 - Pagamentos efetuados às associações e às cooperativas de médicos e de odontólogos, relativamente às importâncias recebidas a título de comissão, taxa de administração ou de adesão ao plano", "17042")
        itens.add("17043 - Pagamento efetuado a sociedade cooperativa de produção, em relação aos atos decorrentes da comercialização ou de industrialização, pelas cooperativas agropecuárias e de pesca, de produtos adquiridos de não associados, agricultores, pecuaristas ou pescadores, para completar lotes destinados aoa cumprimento de contratos ou para suprir capacidade ociosa de suas instalações industriais, conforme § 1º do art. 25, da IN 1234/12.", "17043")
        itens.add("17044 - Pagamento referente a aluguel de imóvel quando efetuado à entidade aberta de previdência complementar sem fins lucrativos, de que trata o art 34, § 2º da IN 1.234/2012.", "17044")
        itens.add("17045 - Serviços prestados por cooperativas de radiotaxi, bem como àquelas cujos cooperados se dediquem a serviços relacionados a atividades culturais e demais cooperativas de serviços, conforme art. 5º–A, da IN RFB 1.234/2012.", "17045")
        ' 17046, 17047 and 17048 are all property purchases, and each cites a successive inciso of
        ' the same article: I, II and III. The code order follows the inciso order.
        itens.add("17046 - Pagamento efetuado na aquisição de bem imóvel, quando o vendedor for pessoa jurídica que exerce a atividade de compra e venda de imóveis, ou quando se tratar de imóveis adquiridos de entidades abertas de previdência complementar com fins lucrativos, conforme art. 23, inc I, da IN RFB 1234/2012.", "17046")
        itens.add("17047 - Pagamento efetuado na aquisição de bem imóvel adquirido pertencente ao ativo não circulante da empresa vendedora, conforme art. 23, inc II da IN RFB 1234/2012.", "17047")
        itens.add("17048 - Pagamento efetuado na aquisição de bem imóvel adquirido de entidade aberta de previdência complementar sem fins lucrativos, conforme art. 23, inc III, da IN RFB 1234/2012.", "17048")
        ' 17049 and 17050 differ only by "des" in "desconformidade" versus "conformidade".
        ' Swapping their values would go unnoticed in the text, so check the value against the
        ' prefix when editing either one.
        itens.add("17049 - Propaganda e Publicidade, em desconformidade ao art 16 da IN RFB 1234/2012, referente ao § 4º do citado artigo.", "17049")
        itens.add("17050 - Propaganda e Publicidade, em conformidade ao art 16 da IN RFB 1234/2012, referente ao § 4º do citado artigo.", "17050")
        ' 17099 is the catch-all of the 17 group. New 17xxx codes go above it.
        itens.add("17099 - Demais serviços", "17099")
        ' The 18 group descriptions cite Lei 10.833/2003 and IN SRF 475/2004.
        itens.add("18001 - Fornecimento de bens, nos termos do art. 33 da Lei nº 10.833, de 2003", "18001")
        ' 18001 is supply of goods and 18002 is provision of services under the same cited
        ' article. 18003 to 18008 then cite articles of the second instruction.
        itens.add("18002 - Prestação de serviços em geral, nos termos do art. 33 da Lei nº 10.833, de 2003", "18002")
        itens.add("18003 - Transporte internacional de cargas ou de passageiros efetuados por empresas nacionais, aos estaleiros navais brasileiros e na aquisição de produtos isentos ou com Alíquota zero da Cofins e Ips/Pasep, conforme art. 4º, da IN SRF nº 475 de 2004.", "18003")
        itens.add("18004 - Pagamentos efetuados às cooperativas, em relação aos atos cooperativos, conforme art. 5º, da IN SRF nº 475 de 2004.", "18004")
        itens.add("18005 - Aquisição de imóvel pertencente a ativo permanente da empresa vendedora, conforme art. 19, II, da IN SRF nº 475 de 2004.", "18005")
        itens.add("18006 - Pagamentos efetuados às sociedades cooperativas, pelo fornecimento de bens ou serviços, conforme art. 24, II, da IN SRF nº 475 de 2004.", "18006")
        ' The list goes from 18006 to 18008, so no entry carries 18007. No 19xxx code is added, so
        ' the next group starts at 20001.
        itens.add("18008 - Pagamentos efetuados às cooperativas de trabalho, pela prestação de serviços pessoais prestados pelos cooperados, nos termos do art. 26, da IN SRF nº 475 de 2004.", "18008")
        ' The 20 group covers advertising fees, commissions and brokerage, and it is the last
        ' group in the list.
        itens.add("20001 - Rendimento de Serviços de propaganda e publicidade", "20001")
        ' 20002 to 20009 all begin "Importâncias a título de comissões e corretagens relativas a"
        ' and differ only in the kind of operation that follows.
        itens.add("20002 - Importâncias a título de comissões e corretagens relativas a colocação ou negociação de títulos de renda fixa", "20002")
        itens.add("20003 - Importâncias a título de comissões e corretagens relativas a operações realizadas em Bolsas de Valores e em Bolsas de Mercadorias", "20003")
        itens.add("20004 - Importâncias a título de comissões e corretagens relativas a distribuição de emissão de valores mobiliários, quando a pessoa jurídica atuar como agente da companhia emissora", "20004")
        itens.add("20005 - Importâncias a título de comissões e corretagens relativas a operações de câmbio", "20005")
        itens.add("20006 - Importâncias a título de comissões e corretagens relativas a vendas de passagens, excursões ou viagens", "20006")
        itens.add("20007 - Importâncias a título de comissões e corretagens relativas a administração de cartões de crédito", "20007")
        itens.add("20008 - Importâncias a título de comissões e corretagens relativas a prestação de serviços de distribuição de refeições pelo sistema de refeições-convênio", "20008")
        ' This is the last entry. After it the list is complete and is handed, as a whole, to
        ' whichever target the caller supplied.
        itens.add("20009 - Importâncias a título de comissões e corretagens relativas a prestação de serviço de administração de convênios", "20009")


        'Se tiver preenchimento cria o combo da célula. Se não, então cria no combobox.
        If (Not combogrid Is Nothing) Then
            ' If both a column and a ComboBox are passed, only the column is filled and the
            ' ComboBox is left untouched, so callers wanting the ComboBox must pass Nothing for
            ' the column.
            itens.BindComboBoxCell(combogrid)
        ElseIf (Not combobox Is Nothing) Then
            ' When both arguments are Nothing, neither branch runs. The list is built and
            ' discarded, and the function still returns True.
            itens.Bind(combobox)
        End If


        ' True means the end was reached. It does not mean anything was bound, because the
        ' both-Nothing case returns True as well.
        CriaComboNatRend = True

    End Function


End Class
