Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.OleDb
''' <summary>
''' This class loads a fiscal printer day's records into one DataTable per record type, using the
''' RFDLayOut field layout. It then rebuilds the partial totals and computes the day's accounting
''' figures. All amounts are kept as strings formatted with Format, so their decimal separator
''' follows the current culture.
''' </summary>
Public Class LerArquivoECF

    Private Funcoes As New TORROREXMonitorFuncoes '--- INSTANCIA AS CLASSES


    Private DB As New OleDbConnection
    Private cmd As New OleDbCommand
    Private RS As OleDbDataReader
    Private SQL As String
    Public DataSet As New DataSet '--- ARMAZENA O DATASET
    ''' <summary>
    ''' This is filled by GeraDadosContabilizacao with the Totalizador, Aliquota and CFOP rows for
    ''' this equipment. The rates found there override or complete the rates read from the totalizer
    ''' codes.
    ''' </summary>
    Public DataTableTotalizadoresExcessao As New DataTable


    Public Data As String = "" '--- DATA IMPRESSO NO MARCO CNT-AE
    Public Endereco As String = "" '--- ENDERECO DO EQUIPAMENTO IMPRESSO NO MARCO CNT-AE
    Public IE As String = "" '--- INSCRICAO ESTADUAL DA EMPRESA IMPRESSO NO MARCO CNT-AE
    Public CodigoLocal As String = "" '--- CODIGO LOCAL DO EQUIPAMENTO

    ''' <summary>
    ''' Slots 1..5 are used and slot 0 stays empty. BaseICMS(i) pairs with AliqICMS(i).
    ''' </summary>
    Public BaseICMS(5) As String '--- BASE DE ICMS IMPRESSO NO MARCO CNT-AE
    Public AliqICMS(5) As String ' PORCENTAGEM DE ICMS IMPRESSO NO MARCO CNT-AE
    ''' <summary>
    ''' This is indexed 0..9 by the digit after "F" in the totalizer code.
    ''' </summary>
    Public Fn(9) As String '--- TOTALIZADOR DE NAO TRIBUTADO DE ICMS
    Public FnTG As String = "" '--- ACUMULAVAR QUE IRA ACUMULAR OS VALORES DE FnTG
    Public In_ As String = "" '--- VARIAVEL QUE GUARDA O VALOR DO TOTALIZADOR DE ISENCAO DE ICMS IMPRESSO NO MARCO CNT-AE
    Public Nn As String = "" '--- VARIAVEL QUE GUARDA O VALOR DO TOTALIZADOR DE IMUNIDADE DE ICMS IMPRESSO NO MARCO CNT-AE
    Public DT As String = "" '--- VARIAVEL QUE GUARDA O VALOR DO TOTALIZADOR DE DESCONTOS SOBRE ITENS TRIBUTADOS POR ICMS IMPRESSO NO MARCO CNT-AE
    Public AT As String = "" '--- VARIAVEL QUE GUARDA O VALOR DO TOTALIZADOR DE ACRESCIMOS SOBRE ITENS TRIBUTADOS POR ICMS IMPRESSO NO MARCO CNT-AE
    Public Can_T As String = "" '--- VARIAVEL QUE GUARDA O VALOR DO TOTALIZADOR DE CANCELAMENTOS DE ITENS TRIBUTADOS POR ICMS IMPRESSO NO MARCO CNT-AE

    ''' <summary>
    ''' Slots 1..5 are used, with BaseISS(i) pairing with AliqISS(i), as for ICMS.
    ''' </summary>
    Public BaseISS(5) As String '--- BASE DE ISS IMPRESSO NO MARCO CNT-AE
    Public AliqISS(5) As String ' PORCENTAGEM DE ISS IMPRESSO NO MARCO CNT-AE
    Public FSn As String = "" '--- VARIAVEL QUE GUARDA O VALOR DO TOTALIZADOR DE FSn IMPRESSO NO MARCO CNT-AE
    Public Isn As String = "" '--- VARIAVEL QUE GUARDA O VALOR DO TOTALIZADOR DE Isn IMPRESSO NO MARCO CNT-AE
    Public NSn As String = "" '--- VARIAVEL QUE GUARDA O VALOR DO TOTALIZADOR DE NSn IMPRESSO NO MARCO CNT-AE
    Public DS As String = "" '--- VARIAVEL QUE GUARDA O VALOR DO TOTALIZADOR DE DESCONTOS SOBRE ITENS TRIBUTADOS POR ISS IMPRESSO NO MARCO CNT-AE
    Public AS_ As String = "" '--- VARIAVEL QUE GUARDA O VALOR DO TOTALIZADOR DE ACRESCIMOS SOBRE ITENS TRIBUTADOS POR ISS IMPRESSO NO MARCO CNT-AE
    Public Can_S As String = "" '--- VARIAVEL QUE GUARDA O VALOR DO TOTALIZADOR DE CANCELAMENTOS DE ITENS TRIBUTADOS POR ISS IMPRESSO NO MARCO CNT-AE

    Public TotalDia As String = "" ''--- ACUMULAVAR QUE IRA ACUMULAR NO TOTAL DO DIA
    Public ImpostoDebitado As String = "" '---ACUMULAVAR QUE GUARDARA O VALOR DO IMPOSTO DEBITADO
    Public Base7 As String = "" ''VARIAVEL QUE ARMAZENARA O VALOR DA BASE DE 7%
    Public Base12 As String = "" 'VARIAVEL QUE ARMAZENARA O VALOR DA BASE DE 12%
    Public Base18 As String = "" 'VARIAVEL QUE ARMAZENARA O VALOR DA BASE DE 18%
    Public Base25 As String = "" 'VARIAVEL QUE ARMAZENARA O VALOR DA BASE DE 25%

    Public ValorContabil As String = "" 'VARIAVEL QUE RECEBERA O VALOR CONTABIL
    Public TotalISSBase As String = "" 'ACUMULAVAR QUE ARMAZENARA O TOTAL DE ISS DE BASE
    Public TotalISSValor As String = "" 'ACUMULAVAR QUE ARMAZENARA O TOTAL DE ISS DE VALOR
    Public CanceladasDia As String = "" 'ACUMULAVAR QUE ARMAZENARA O TOTAL DE CANCELADAS NO DIA
    Public DescontosDia As String = "" 'ACUMULAVAR QUE ARMAZENARA O TOTAL DE DESCONTOS NO DIA
    Public CanceladasDescontos As String = "" 'ACUMULAVAR QUE ARMAZENARA O TOTAL DE CANCELADAS COM DESCONTOS

    Public COOCuponsPrimeiro As String = ""
    Public COOCuponsUltimo As String = ""
    Public COOLeituraZ As String = ""
    Public CRO As String = "" '--- CONTADOR DE REINICIO DE OPERACAO
    Public NroLeituraZ As String = ""

    ''' <summary>
    ''' GeraDadosContabilizacao resets this to "" and sets it only when E02 has a row.
    ''' </summary>
    Public GTInicioDia As String = " " '--- VARIAVEL QUE GUARDA O VALOR DO GRAN TOTAL INICIAL WFS 21181
    Public GTFinalDia As String = " " '--- VARIAVEL QUE GUARDA O VALOR DO GRAN TOTAL FINAL WFS 21181
    Public ContadorReinicioOperacao As String = ""
    Public NumeroSequencialECF As String

    Private vIdentificacao As String = ""
    Private vNroFabricacao As String = ""


    '--- VARIAVEIS DE LAY-OUT
    Public E00 As New DataTable("E00") '--- DADOS DO USUÁRIO
    Public E01 As New DataTable("E01") '--- DADOS DO PAF/SWBASE - DADOS DO ECF 
    Public E02 As New DataTable("E02") '--- DADOS DO ECF
    Public E12 As New DataTable("E12") '--- As informações (totalizadores parciais de redução Z) selecionadas do arquivo REDUZ.TXT (Lei 9.532/97, art. 47) são os definidos em vigor pela legislação tributária
    Public E13 As New DataTable("E13") '--- As informações do E13 são as relativas aos totalizadores parciais
    Public E14 As New DataTable("E14") '--- As informações do E14 são as relativas aos documentos emitidos no ECF
    Public E15 As New DataTable("E15") '--- As informações do E15 são as relativas aos produtos de um documento fiscal emitido no ECF
    Public E16 As New DataTable("E16") '--- As informações do E16  identificam os documentos não fiscais emitidos pelo ECF
    Public E19 As New DataTable("E19") '--- As informações do E19  são as relativas à formas, segundo os documentos emitidos pelo ECF
    Public E20 As New DataTable("E20") '--- As informações do E20  são as relativas às operações com terceiros
    Public E21 As New DataTable("E21") '--- As informações do E21  são as relativas ao Responsável (Anexo III)

    Public EAD As New DataTable("EAD") '--- CRIANDO UMA TABELA PARA ARMAZENAR O CODIGO HASH

    ''' <summary>
    ''' These are parallel arrays holding one RFDLayOut row per index, starting at 1. Index 0 is an
    ''' empty placeholder, so every loop over them starts at 1.
    ''' </summary>
    Public tabLayOut_1() As String 'Tipo
    Public tabLayOut_2() As String 'Coluna
    Public tabLayOut_3() As String 'Descricao
    Public tabLayOut_4() As String 'Tamanho
    Public tabLayOut_5() As String 'Inicio
    Public tabLayOut_6() As String 'Fim
    Public tabLayOut_7() As String 'Formato
    Public tabLayOut_8() As String 'Mascara


    ''' <summary>
    ''' ArquivoFonte empty means the records are read back from RFDRegistros. Otherwise the text
    ''' file is parsed. CriticasTamanho returns one "|"-terminated message per line rejected by the
    ''' size check.
    ''' </summary>
    Sub New(ByVal ConnectionStringDB As String, ByVal Identificacao As String, ByVal NroFabricacao As String, ByVal DataMovimento As String, ByVal DataMovimentoAte As String, ByVal SeqRecepcao As String, ByVal ArquivoFonte As String, ByRef CriticasTamanho As String, ByVal JaLidoConteudoECF As Boolean)

        vIdentificacao = Identificacao
        vNroFabricacao = NroFabricacao

        Data = DataMovimento

        DB.ConnectionString = ConnectionStringDB
        cmd.Connection = DB

        ' With JaLidoConteudoECF set, only the identifiers and connection are kept. No query runs,
        ' the tables get no columns, and DataSet stays empty.
        If JaLidoConteudoECF Then Exit Sub


        If DB.State = ConnectionState.Closed Then DB.Open()

        CodigoLocal = ""
        SQL = "select CodigoLocal from RFDCaixaEntradaEquipamentos (nolock)"
        SQL &= " where identificacao = ?"
        SQL &= " and NroFabricacao = ?"
        cmd.CommandText = SQL
        cmd.Parameters.Clear()
        ' OLE DB binds "?" markers by position, not by name. The AddWithValue calls must follow
        ' the order of the markers in the SQL.
        cmd.Parameters.AddWithValue("identificacao", If(vIdentificacao, ""))
        cmd.Parameters.AddWithValue("NroFabricacao", If(vNroFabricacao, ""))
        RS = cmd.ExecuteReader
        If RS.Read Then
            CodigoLocal = RS("CodigoLocal").ToString.Trim()
        End If
        RS.Close()


        Dim j As Integer
        Dim Texto As String
        Dim Tamanho As Integer
        Dim Inicio As Integer
        Dim Formato As String
        Dim Mascara As String
        Dim vlrFormatado As String

        Dim x As Integer
        Dim y As Integer
        Dim Coluna As Integer
        Dim Titulo As String
        Dim NomeColuna As String
        Dim TipoRegistro As String
        Dim Linha As String = ""

        Dim DivisorDecimal As Integer

        Dim Sarr() As String

        ReDim Preserve tabLayOut_1(0)
        ReDim Preserve tabLayOut_2(0)
        ReDim Preserve tabLayOut_3(0)
        ReDim Preserve tabLayOut_4(0)
        ReDim Preserve tabLayOut_5(0)
        ReDim Preserve tabLayOut_6(0)
        ReDim Preserve tabLayOut_7(0)
        ReDim Preserve tabLayOut_8(0)

        Try

            If DB.State = ConnectionState.Closed Then DB.Open()

            SQL = "select * from RFDLayOut (nolock)"
            SQL &= " where modelo = " & Funcoes.aspas("ECF")
            SQL &= " order by Tipo,Coluna"


            cmd.Connection = DB
            cmd.CommandText = SQL
            cmd.Parameters.Clear()
            RS = cmd.ExecuteReader

            ' The first row is consumed by this Read, which is why the Do…Loop While below stores
            ' the current row before reading the next.
            If Not RS.Read Then
                MsgBox("Tabela de Lay-Out não Atualizada! " & vbNewLine &
                "Acesse no menu Arquivos a tela C002 - Ferramentas e faça a atualização do Lay-Out NFP/CAT-52! ", MsgBoxStyle.Exclamation + vbOKOnly, "MENSAGEM")

                ' Returning here leaves the tables without columns and DataSet empty. The Finally
                ' block still closes the connection.
                Exit Sub
            End If

            ' After the loop this holds the number of layout rows, equal to the upper bound of
            ' every tabLayOut array.
            Dim vRefNovoLayout As Integer = 0
            ''=== CRIA DATATABLE DO LAYOUT
            Do
                vRefNovoLayout += 1

                ReDim Preserve tabLayOut_1(vRefNovoLayout)
                ReDim Preserve tabLayOut_2(vRefNovoLayout)
                ReDim Preserve tabLayOut_3(vRefNovoLayout)
                ReDim Preserve tabLayOut_4(vRefNovoLayout)
                ReDim Preserve tabLayOut_5(vRefNovoLayout)
                ReDim Preserve tabLayOut_6(vRefNovoLayout)
                ReDim Preserve tabLayOut_7(vRefNovoLayout)
                ReDim Preserve tabLayOut_8(vRefNovoLayout)

                tabLayOut_1(vRefNovoLayout) = RS("Tipo").ToString.Trim
                tabLayOut_2(vRefNovoLayout) = RS("Coluna").ToString.Trim
                tabLayOut_3(vRefNovoLayout) = StrConv(RS("Descricao").ToString.Trim, VbStrConv.ProperCase) '--- transforma a primeira letra de cada palavra em maiusculo
                tabLayOut_4(vRefNovoLayout) = RS("Tamanho").ToString.Trim
                tabLayOut_5(vRefNovoLayout) = RS("Inicio").ToString.Trim
                tabLayOut_6(vRefNovoLayout) = RS("fim").ToString.Trim
                tabLayOut_7(vRefNovoLayout) = RS("Formato").ToString.Trim
                tabLayOut_8(vRefNovoLayout) = RS("Mascara").ToString.Trim
            Loop While RS.Read
            RS.Close()

            '=== CRIA AS COLUNAS NOS DATASETS
            For x = 1 To UBound(tabLayOut_1)
                '--- verifica o tipo do registro
                '--- verifica se na proxima posicao o tipo e o mesmo, ou seja, entao a coluna aponta para o mesmo tipo de registro

                ''=== PEGA TODOS OS CAMPOS DO LAY OUT, E CRIA UMA COLUNA PARA CADA CAMPO DO LAY-OUT
                TipoRegistro = tabLayOut_1(x)
                Titulo = tabLayOut_3(x)
                If TipoRegistro = "E00" Then '===ADICIONA A COLUNA SOMENTE A QUANTIDADE DE COLUNAS NECESSARIA, SENAO IRA INSERIR MAIS COLUNAS VAZIAS E O RELATORIO FICARÁ NESTAS COLUNAS
                    ' Columns are named by count, so the k-th layout row of a type becomes "ck".
                    ' This naming is what lets 357 write by Coluna - 1.
                    NomeColuna = "c" & Trim(CStr(E00.Columns.Count + 1))
                    E00.Columns.Add(NomeColuna)
                ElseIf TipoRegistro = "E01" Then '===ADICIONA A COLUNA SOMENTE A QUANTIDADE DE COLUNAS NECESSARIA, SENAO IRA INSERIR MAIS COLUNAS VAZIAS E O RELATORIO FICARÁ NESTAS COLUNAS
                    NomeColuna = "c" & Trim(CStr(E01.Columns.Count + 1))
                    E01.Columns.Add(NomeColuna)
                ElseIf TipoRegistro = "E02" Then '===ADICIONA A COLUNA SOMENTE A QUANTIDADE DE COLUNAS NECESSARIA, SENAO IRA INSERIR MAIS COLUNAS VAZIAS E O RELATORIO FICARÁ NESTAS COLUNAS
                    NomeColuna = "c" & Trim(CStr(E02.Columns.Count + 1))
                    E02.Columns.Add(NomeColuna)
                ElseIf TipoRegistro = "E12" Then '===ADICIONA A COLUNA SOMENTE A QUANTIDADE DE COLUNAS NECESSARIA, SENAO IRA INSERIR MAIS COLUNAS VAZIAS E O RELATORIO FICARÁ NESTAS COLUNAS
                    NomeColuna = "c" & Trim(CStr(E12.Columns.Count + 1))
                    E12.Columns.Add(NomeColuna)
                ElseIf TipoRegistro = "E13" Then '===ADICIONA A COLUNA SOMENTE A QUANTIDADE DE COLUNAS NECESSARIA, SENAO IRA INSERIR MAIS COLUNAS VAZIAS E O RELATORIO FICARÁ NESTAS COLUNAS
                    NomeColuna = "c" & Trim(CStr(E13.Columns.Count + 1))
                    E13.Columns.Add(NomeColuna)
                ElseIf TipoRegistro = "E14" Then '===ADICIONA A COLUNA SOMENTE A QUANTIDADE DE COLUNAS NECESSARIA, SENAO IRA INSERIR MAIS COLUNAS VAZIAS E O RELATORIO FICARÁ NESTAS COLUNAS
                    NomeColuna = "c" & Trim(CStr(E14.Columns.Count + 1))
                    E14.Columns.Add(NomeColuna)
                ElseIf TipoRegistro = "E15" Then '===ADICIONA A COLUNA SOMENTE A QUANTIDADE DE COLUNAS NECESSARIA, SENAO IRA INSERIR MAIS COLUNAS VAZIAS E O RELATORIO FICARÁ NESTAS COLUNAS
                    NomeColuna = "c" & Trim(CStr(E15.Columns.Count + 1))
                    E15.Columns.Add(NomeColuna)
                ElseIf TipoRegistro = "E16" Then '===ADICIONA A COLUNA SOMENTE A QUANTIDADE DE COLUNAS NECESSARIA, SENAO IRA INSERIR MAIS COLUNAS VAZIAS E O RELATORIO FICARÁ NESTAS COLUNAS
                    NomeColuna = "c" & Trim(CStr(E16.Columns.Count + 1))
                    E16.Columns.Add(NomeColuna)
                ElseIf TipoRegistro = "E19" Then '===ADICIONA A COLUNA SOMENTE A QUANTIDADE DE COLUNAS NECESSARIA, SENAO IRA INSERIR MAIS COLUNAS VAZIAS E O RELATORIO FICARÁ NESTAS COLUNAS
                    NomeColuna = "c" & Trim(CStr(E19.Columns.Count + 1))
                    E19.Columns.Add(NomeColuna)
                ElseIf TipoRegistro = "E20" Then '===ADICIONA A COLUNA SOMENTE A QUANTIDADE DE COLUNAS NECESSARIA, SENAO IRA INSERIR MAIS COLUNAS VAZIAS E O RELATORIO FICARÁ NESTAS COLUNAS
                    NomeColuna = "c" & Trim(CStr(E20.Columns.Count + 1))
                    E20.Columns.Add(NomeColuna)
                ElseIf TipoRegistro = "E21" Then '===ADICIONA A COLUNA SOMENTE A QUANTIDADE DE COLUNAS NECESSARIA, SENAO IRA INSERIR MAIS COLUNAS VAZIAS E O RELATORIO FICARÁ NESTAS COLUNAS
                    NomeColuna = "c" & Trim(CStr(E21.Columns.Count + 1))
                    E21.Columns.Add(NomeColuna)

                ElseIf TipoRegistro = "EAD" Then '===ADICIONA A COLUNA SOMENTE A QUANTIDADE DE COLUNAS NECESSARIA, SENAO IRA INSERIR MAIS COLUNAS VAZIAS E O RELATORIO FICARÁ NESTAS COLUNAS
                    ' EAD always gets the single name "c1". A second EAD layout row would repeat
                    ' that name, and Columns.Add would throw.
                    NomeColuna = "c1"
                    EAD.Columns.Add(NomeColuna)

                End If
            Next

            ''=== CRIA O CAMPO SEQUENCIA REGISTRO EM TODOS OS DATASETS
            E00.Columns.Add("SeqRegistro") '=== ADICIONA COLUNA REFERENTE CRIADA PARA REFERENCIAR O INDICE
            E01.Columns.Add("SeqRegistro") '=== ADICIONA COLUNA REFERENTE CRIADA PARA REFERENCIAR O INDICE
            E02.Columns.Add("SeqRegistro") '=== ADICIONA COLUNA REFERENTE CRIADA PARA REFERENCIAR O INDICE
            E12.Columns.Add("SeqRegistro") '=== ADICIONA COLUNA REFERENTE CRIADA PARA REFERENCIAR O INDICE
            E13.Columns.Add("SeqRegistro") '=== ADICIONA COLUNA REFERENTE CRIADA PARA REFERENCIAR O INDICE
            E14.Columns.Add("SeqRegistro") '=== ADICIONA COLUNA REFERENTE CRIADA PARA REFERENCIAR O INDICE
            E15.Columns.Add("SeqRegistro") '=== ADICIONA COLUNA REFERENTE CRIADA PARA REFERENCIAR O INDICE
            E16.Columns.Add("SeqRegistro") '=== ADICIONA COLUNA REFERENTE CRIADA PARA REFERENCIAR O INDICE
            E19.Columns.Add("SeqRegistro") '=== ADICIONA COLUNA REFERENTE CRIADA PARA REFERENCIAR O INDICE
            E20.Columns.Add("SeqRegistro") '=== ADICIONA COLUNA REFERENTE CRIADA PARA REFERENCIAR O INDICE
            E21.Columns.Add("SeqRegistro") '=== ADICIONA COLUNA REFERENTE CRIADA PARA REFERENCIAR O INDICE
            EAD.Columns.Add("SeqRegistro") '=== ADICIONA COLUNA REFERENTE CRIADA PARA REFERENCIAR O INDICE

            ''=== SE FOI ENVIADO ARQUIVO PELA CAIXA, PENDURA OS CAMPOS RETIRANDO AS INFORMACOES E ADQUIRINDO PELO LAY-OUT
            Dim dr2 As DataRow
            ' This gives dr2 a row before the loop. A record with an unknown type then only
            ' touches this throwaway row and is never added to a table.
            dr2 = E00.NewRow '=== Dummy

            '=== LER OS DADOS A PARTIR DO TXT JÁ PROCESSADO
            If ArquivoFonte.Trim.Length = 0 Then

                SQL = "select * from RFDRegistros (nolock)"
                SQL &= " where identificacao = ?"
                SQL &= " and   Modelo = " & Funcoes.aspas("ECF")
                SQL &= " and   NroFabricacao = ?"
                SQL &= " and   DataMovimento = ?"
                SQL &= " and   DataMovimentoAte = ?"
                ' SeqRecepcao goes through SQLDecimal into the text. Only the four "?" values are
                ' parameters, in the order identificacao, NroFabricacao, DataMovimento,
                ' DataMovimentoAte.
                SQL &= " and   SeqRecepcao   = " & Funcoes.SQLDecimal(SeqRecepcao)
                SQL &= " order by SeqRegistro"

                cmd.Connection = DB
                cmd.CommandText = SQL
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("identificacao", If(Identificacao, ""))
                cmd.Parameters.AddWithValue("NroFabricacao", If(NroFabricacao, ""))
                ' CDate parses with the current culture. The value is then sent as "yyyy/MM/dd"
                ' text.
                cmd.Parameters.AddWithValue("DataMovimento", Format(CDate(DataMovimento), "yyyy/MM/dd"))
                cmd.Parameters.AddWithValue("DataMovimentoAte", Format(CDate(DataMovimentoAte), "yyyy/MM/dd"))
                RS = cmd.ExecuteReader

                Do While RS.Read

                    TipoRegistro = RS("Registro").ToString.Substring(0, 3)

                    If TipoRegistro = "E00" Then dr2 = E00.NewRow()
                    If TipoRegistro = "E01" Then dr2 = E01.NewRow()
                    If TipoRegistro = "E02" Then dr2 = E02.NewRow()
                    If TipoRegistro = "E12" Then dr2 = E12.NewRow()
                    If TipoRegistro = "E13" Then dr2 = E13.NewRow()
                    If TipoRegistro = "E14" Then dr2 = E14.NewRow()
                    If TipoRegistro = "E15" Then dr2 = E15.NewRow()
                    If TipoRegistro = "E16" Then dr2 = E16.NewRow()
                    If TipoRegistro = "E19" Then dr2 = E19.NewRow()
                    If TipoRegistro = "E20" Then dr2 = E20.NewRow()
                    If TipoRegistro = "E21" Then dr2 = E21.NewRow()
                    If TipoRegistro = "EAD" Then
                        dr2 = EAD.NewRow()
                        ' EAD rows skip field parsing and SeqRegistro, so they are added with
                        ' every column null.
                        GoTo AdicionaRegistroBanco
                    End If

                    For x = 1 To UBound(tabLayOut_1)
                        If tabLayOut_1(x) = TipoRegistro Then '--- esta linha de registro contem informação do tipo que estiver aqui no Lay Out?

                            ' Rows are ordered by Tipo, so all fields of this type are contiguous
                            ' from x onward. One pass fills the whole row.
                            For y = x To UBound(tabLayOut_1)

                                If tabLayOut_1(y) = TipoRegistro Then

                                    Coluna = CInt(Val(tabLayOut_2(y)))
                                    Tamanho = CInt(Val(tabLayOut_4(y)))
                                    Inicio = CInt(Val(tabLayOut_5(y)))
                                    Formato = Trim(tabLayOut_7(y))
                                    Mascara = Trim(tabLayOut_8(y))

                                    vlrFormatado = ""


                                    Texto = Mid(RS("Registro"), Inicio, Tamanho)

                                    If Formato = "X" Then '--- STRING
                                        vlrFormatado = Trim(Texto)

                                    ElseIf Formato = "D" Then '--- DATA
                                        ' Converts "yyyyMMdd" to "dd/MM/yyyy". Texto needs at
                                        ' least 8 characters because Mid returns a shorter string
                                        ' past the record's end and Substring then throws.
                                        vlrFormatado = Texto.Substring(6, 2) & "/" & Texto.Substring(4, 2) & "/" & Texto.Substring(0, 4)

                                    ElseIf Formato = "H" Then '--- HORA
                                        ' Converts "hhmmss" to "hh:mm:ss", for example "143005"
                                        ' becomes "14:30:05". Texto needs at least 6 characters.
                                        vlrFormatado = Texto.Substring(0, 2) & ":" & Texto.Substring(2, 2) & ":" & Texto.Substring(4, 2)

                                    ElseIf Formato = "N" Then '--- NUMERICO

                                        If Len(Trim(Mascara)) = 0 Then
                                            vlrFormatado = Trim(Texto)
                                        Else
                                            DivisorDecimal = 1
                                            Sarr = Split(Mascara, ".")
                                            If UBound(Sarr) > 0 Then
                                                ' The divisor is 10 raised to the number of digits
                                                ' after "." in the mask. For example, mask "0.00"
                                                ' gives 100, so "000012345" becomes 123,45 under a
                                                ' comma culture.
                                                DivisorDecimal = 10
                                                For j = 1 To Len(Sarr(1)) - 1
                                                    DivisorDecimal *= 10
                                                Next
                                            End If
                                            vlrFormatado = Format(Val(Texto) / DivisorDecimal, Mascara)
                                        End If

                                    End If

                                    ' Values are written by position, not by name. Columns
                                    ' "c1".."cN" were created in the layout's Tipo, Coluna order,
                                    ' so each record type's Coluna values must run 1, 2, 3…
                                    ' without gaps, or values land in the wrong column.
                                    dr2(Coluna - 1) = vlrFormatado

                                End If
                            Next
                            ' All fields of this type were handled by the inner loop, so the outer
                            ' search ends at its first match.
                            Exit For
                        End If
                    Next

                    ' Keeping the stored SeqRegistro preserves the original line order of the
                    ' file.
                    dr2.Item("SeqRegistro") = RS("SeqRegistro")

AdicionaRegistroBanco:
                    If TipoRegistro = "E00" Then E00.Rows.Add(dr2)
                    If TipoRegistro = "E01" Then E01.Rows.Add(dr2)
                    If TipoRegistro = "E02" Then E02.Rows.Add(dr2)
                    If TipoRegistro = "E12" Then E12.Rows.Add(dr2)
                    If TipoRegistro = "E13" Then E13.Rows.Add(dr2)
                    If TipoRegistro = "E14" Then E14.Rows.Add(dr2)
                    If TipoRegistro = "E15" Then E15.Rows.Add(dr2)
                    If TipoRegistro = "E16" Then E16.Rows.Add(dr2)
                    If TipoRegistro = "E19" Then E19.Rows.Add(dr2)
                    If TipoRegistro = "E20" Then E20.Rows.Add(dr2)
                    If TipoRegistro = "E21" Then E21.Rows.Add(dr2)
                    If TipoRegistro = "EAD" Then EAD.Rows.Add(dr2)

                Loop

                RS.Close()

            End If


            If ArquivoFonte.Trim.Length <> 0 Then

                Dim ArquivoDatagridOK As Boolean = False
                Dim ArquivoConvenioOK As Boolean = False
                Dim ArquivoConvenio2OK As Boolean = False
                Dim MarcoCriptoOK As Boolean = False
                Dim MarcoCnteAEOK As Boolean = False
                Dim TamanhoRegistroOK As Boolean = False
                Dim PafECFOK As Boolean = False
                Dim IdentificaECFOK As Boolean = False
                Dim RegistroPermissao As Boolean = False
                Dim TemRegistroPermissao As Boolean = False


                Dim MotivoCritica As String = ""

                ' This is reset only when a file is parsed. The database path leaves the caller's
                ' value as it was.
                CriticasTamanho = ""

                '=== POSSIBILITA LEITURA DE ARQUIVOS COM CARACTERES ESPECIAIS | PROBLEMA ERA COM OS ACENTOS - 16/05/2014
                Dim encoding As System.Text.Encoding = System.Text.Encoding.GetEncoding(1252)
                Dim arquivo As New System.IO.StreamReader(ArquivoFonte, encoding)
                Try

                Dim ContaLinha As Long = 0

                ' The first line is read before the loop. The loop stops as soon as the last line
                ' has been read, leaving it unprocessed, so the GoTo Reinicio below handles it. A
                ' one-line file skips the loop and goes there directly. An empty file yields
                ' Nothing and produces no rows.
                Linha = arquivo.ReadLine

                Do While Not arquivo.EndOfStream
Reinicio:
                    ContaLinha += 1

                    ' The flag variables are declared outside the loop and passed by reference, so
                    ' they carry state from line to line within this file.
                    If Not Funcoes.TamanhoRegistroOK(Linha, MotivoCritica, ArquivoDatagridOK, ArquivoConvenioOK, ArquivoConvenio2OK, MarcoCriptoOK, MarcoCnteAEOK, TamanhoRegistroOK, PafECFOK, IdentificaECFOK, RegistroPermissao, TemRegistroPermissao) Then
                        ' A rejected line still advances ContaLinha, so SeqRegistro always matches
                        ' the physical line number.
                        CriticasTamanho += "A Linha: " & Format(ContaLinha, "####0") & " Tamanho Inválido!|"
                    Else

                        TipoRegistro = Linha.ToString.Substring(0, 3)

                        If TipoRegistro = "E00" Then dr2 = E00.NewRow()
                        If TipoRegistro = "E01" Then dr2 = E01.NewRow()
                        If TipoRegistro = "E02" Then dr2 = E02.NewRow()
                        If TipoRegistro = "E12" Then dr2 = E12.NewRow()
                        If TipoRegistro = "E13" Then dr2 = E13.NewRow()
                        If TipoRegistro = "E14" Then dr2 = E14.NewRow()
                        If TipoRegistro = "E15" Then dr2 = E15.NewRow()
                        If TipoRegistro = "E16" Then dr2 = E16.NewRow()
                        If TipoRegistro = "E19" Then dr2 = E19.NewRow()
                        If TipoRegistro = "E20" Then dr2 = E20.NewRow()
                        If TipoRegistro = "E21" Then dr2 = E21.NewRow()
                        If TipoRegistro = "EAD" Then
                            dr2 = EAD.NewRow()
                            GoTo AdicionaRegistroArquivo
                        End If

                        For x = 1 To UBound(tabLayOut_1)
                            If tabLayOut_1(x) = TipoRegistro Then '--- esta linha de registro contem informação do tipo que estiver aqui no Lay Out?

                                For y = x To UBound(tabLayOut_1)


                                    If tabLayOut_1(y) = TipoRegistro Then

                                        Coluna = CInt(Val(tabLayOut_2(y)))
                                        Tamanho = CInt(Val(tabLayOut_4(y)))
                                        Inicio = CInt(Val(tabLayOut_5(y)))
                                        Formato = Trim(tabLayOut_7(y))
                                        Mascara = Trim(tabLayOut_8(y))

                                        vlrFormatado = ""


                                        Texto = Mid(Linha, Inicio, Tamanho)

                                        If Formato = "X" Then '--- STRING
                                            vlrFormatado = Trim(Texto)

                                        ElseIf Formato = "D" Then '--- DATA
                                            vlrFormatado = Texto.Substring(6, 2) & "/" & Texto.Substring(4, 2) & "/" & Texto.Substring(0, 4)

                                        ElseIf Formato = "H" Then '--- HORA
                                            vlrFormatado = Texto.Substring(0, 2) & ":" & Texto.Substring(2, 2) & ":" & Texto.Substring(4, 2)

                                        ElseIf Formato = "N" Then '--- NUMERICO

                                            If Len(Trim(Mascara)) = 0 Then
                                                vlrFormatado = Trim(Texto)
                                            Else
                                                DivisorDecimal = 1
                                                Sarr = Split(Mascara, ".")
                                                If UBound(Sarr) > 0 Then
                                                    DivisorDecimal = 10
                                                    For j = 1 To Len(Sarr(1)) - 1
                                                        DivisorDecimal *= 10
                                                    Next
                                                End If
                                                vlrFormatado = Format(Val(Texto) / DivisorDecimal, Mascara)

                                            End If

                                        End If

                                        dr2(Coluna - 1) = vlrFormatado

                                    End If

                                Next

                                Exit For

                            End If

                        Next

                        ' SeqRegistro here is the file line number counted from 1.
                        dr2.Item("SeqRegistro") = ContaLinha

AdicionaRegistroArquivo:
                        If TipoRegistro = "E00" Then E00.Rows.Add(dr2)
                        If TipoRegistro = "E01" Then E01.Rows.Add(dr2)
                        If TipoRegistro = "E02" Then E02.Rows.Add(dr2)
                        If TipoRegistro = "E12" Then E12.Rows.Add(dr2)
                        If TipoRegistro = "E13" Then E13.Rows.Add(dr2)
                        If TipoRegistro = "E14" Then E14.Rows.Add(dr2)
                        If TipoRegistro = "E15" Then E15.Rows.Add(dr2)
                        If TipoRegistro = "E16" Then E16.Rows.Add(dr2)
                        If TipoRegistro = "E19" Then E19.Rows.Add(dr2)
                        If TipoRegistro = "E20" Then E20.Rows.Add(dr2)
                        If TipoRegistro = "E21" Then E21.Rows.Add(dr2)
                        If TipoRegistro = "EAD" Then EAD.Rows.Add(dr2)

                    End If


                    Linha = arquivo.ReadLine

                Loop

                '=== TRATA ULTIMA LINHA DO ARQUIVO
                If Linha Is Nothing Then
                Else
                    ' This jumps back into the loop body to process the final line. The ReadLine
                    ' at the end of the body then returns Nothing, EndOfStream is already true,
                    ' and control falls through to the close.
                    GoTo Reinicio
                End If

                arquivo.Close()
                Finally
                    arquivo.Dispose()
                End Try

            End If

            ' The tables join DataSet only when loading finishes without an exception.
            DataSet.Tables.Add(E00)
            DataSet.Tables.Add(E01)
            DataSet.Tables.Add(E02)
            DataSet.Tables.Add(E12)
            DataSet.Tables.Add(E13)
            DataSet.Tables.Add(E14)
            DataSet.Tables.Add(E15)
            DataSet.Tables.Add(E16)
            DataSet.Tables.Add(E19)
            DataSet.Tables.Add(E20)
            DataSet.Tables.Add(E21)

            DataSet.Tables.Add(EAD)


        Catch ex As OleDbException

            ' Database errors are rethrown as a plain Exception carrying the provider's message.
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)

        Catch ex As Exception

            Throw New Exception(ex.Message)

        Finally
            ' The connection is only held open during construction. Later methods reopen it
            ' themselves.
            If DB.State = ConnectionState.Open Then DB.Close()


        End Try

    End Sub


    Public Sub GeraDadosContabilizacao()
        Dim Tx As String
        Dim Cdr As OleDbDataAdapter
        Dim DataSetExcessao As DataSet
        Dim TotalizadorCNET_AE As String
        Dim i As Integer
        Dim TemESobrescreve As Boolean = False

        Cdr = New OleDbDataAdapter


        Dim strValorTotalizador As String

        Dim TotAliqAdicionada As Integer

        Dim x As Integer
        Dim y As Integer
        Dim c As Integer
        Dim d As Integer


        If DB.State = ConnectionState.Closed Then DB.Open()

        SQL = "select Totalizador, Aliquota, CFOP from RFDCaixaEntradaTotalizadores (nolock)"
        SQL &= " where identificacao = ?"
        SQL &= " and NroFabricacao = ?"

        cmd.Connection = DB
        cmd.CommandText = SQL
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("identificacao", If(vIdentificacao, ""))
        cmd.Parameters.AddWithValue("NroFabricacao", If(vNroFabricacao, ""))

        DataSetExcessao = New DataSet
        Cdr.SelectCommand = cmd
        ' Fill runs on the connection opened above. The table is named "Tabela" inside the
        ' temporary DataSet.
        Cdr.Fill(DataSetExcessao, "Tabela")
        DataTableTotalizadoresExcessao = DataSetExcessao.Tables("Tabela")

        If DB.State = ConnectionState.Open Then DB.Close()

        ' An existing override row for this equipment makes every rate code look up the table, not
        ' only codes with unreadable rates.
        If DataTableTotalizadoresExcessao.Rows.Count > 0 Then
            TemESobrescreve = True
        End If
        TotalizadorCNET_AE = ""

        '=== ZERA VARIAVEIS
        For i = 1 To 5
            BaseICMS(i) = ""
            AliqICMS(i) = ""
        Next

        GTInicioDia = ""
        GTFinalDia = ""

        TotalDia = ""
        ImpostoDebitado = ""
        Base7 = ""
        Base12 = ""
        Base18 = ""
        Base25 = ""
        ValorContabil = ""
        TotalISSBase = ""
        TotalISSValor = ""
        FnTG = ""

        For i = 0 To 9
            Fn(i) = ""
        Next

        In_ = ""
        Nn = ""
        DT = ""
        AT = ""
        Can_T = ""

        For i = 1 To 5
            BaseISS(i) = ""
            AliqISS(i) = ""
        Next

        FSn = ""
        Isn = ""
        NSn = ""
        DS = ""
        AS_ = ""
        Can_S = ""

        ' E02 must have at least one row when this is called. Row 0 supplies the address and IE.
        Endereco = DataSet.Tables("E02").Rows(0)("c8").ToString.Trim
        IE = DataSet.Tables("E02").Rows(0)("c6").ToString.Trim


        '' === DA A BAIXA NOS TOTALIZADORES CONFORME SE ENCONTRAR PARCIAIS OU EM ALGUM OUTRO TOTALIZADOR;
        '=== VARRE TODOS OS RESUMOS E CALCULA AS ALIQUOTAS ICMS E ISS DIANTE DOS VALORES DOS TOTALIZADORES
        If DataSet.Tables("E13").Rows.Count = 0 Then
            ' When the file has no E13 rows, they are rebuilt from E14/E15 for every receipt. No
            ' division by 100 is applied because the layout masks already scaled the values.
            GerarRegistrosE13(DataSet, -1, False)
        End If
        For i = 0 To DataSet.Tables("E13").Rows.Count - 1

            TotalizadorCNET_AE = DataSet.Tables("E13").Rows(i)("c7").ToString.Trim.ToUpper
            ' Amounts come back from Format, which uses the current culture's decimal separator.
            ' Val only understands '.', so every read below swaps ',' for '.' first. Without the
            ' swap, Val("1,50") returns 1.
            strValorTotalizador = DataSet.Tables("E13").Rows(i)("c8").ToString.Trim.Replace(",", ".")

            Debug.Print(TotalizadorCNET_AE & " - R$: " & strValorTotalizador)

            ' The exact names are tested before the prefix patterns. The third-character "T"/"S"
            ' rate tests come last, so they only see codes that matched nothing else.
            If TotalizadorCNET_AE = "CAN-T" Then
                Can_T = Format(Val(Can_T.Replace(",", ".")) + Val(strValorTotalizador), "###########0.00")

            ElseIf TotalizadorCNET_AE = "DT" Then
                DT = Format(Val(DT.Replace(",", ".")) + Val(strValorTotalizador), "###########0.00")

            ElseIf TotalizadorCNET_AE = "AT" Then
                AT = Format(Val(AT.Replace(",", ".")) + Val(strValorTotalizador), "###########0.00")

            ElseIf Left(TotalizadorCNET_AE, 1) = "I" And InStr("0123456789I", Mid(TotalizadorCNET_AE, 2, 1)) <> 0 Then
                In_ = Format(Val(In_.Replace(",", ".")) + Val(strValorTotalizador), "###########0.00")

            ElseIf Mid(TotalizadorCNET_AE, 1, 1) = "N" And InStr("0123456789N", Mid(TotalizadorCNET_AE, 2, 1)) <> 0 Then
                Nn = Format(Val(Nn.Replace(",", ".")) + Val(strValorTotalizador), "###########0.00")

            ElseIf Mid(TotalizadorCNET_AE, 1, 1) = "F" And InStr("0123456789F", Mid(TotalizadorCNET_AE, 2, 1)) <> 0 Then

                ' The digit after "F" selects the slot, so "F3" goes to Fn(3). "FF" gives Val("F")
                ' = 0 and goes to Fn(0).
                d = CInt(Val(Mid(TotalizadorCNET_AE, 2, 1)))

                Fn(d) = Format(Val(Fn(d).Replace(",", ".")) + Val(strValorTotalizador), "###########0.00")

            ElseIf TotalizadorCNET_AE = "CAN-S" Then
                Can_S = Format(Val(Can_S.Replace(",", ".")) + Val(strValorTotalizador), "###########0.00")

            ElseIf TotalizadorCNET_AE = "DS" Then
                DS = Format(Val(DS.Replace(",", ".")) + Val(strValorTotalizador), "###########0.00")

            ElseIf TotalizadorCNET_AE = "AS" Then
                AS_ = Format(Val(AS_.Replace(",", ".")) + Val(strValorTotalizador), "###########0.00")

            ElseIf Left(TotalizadorCNET_AE, 2) = "IS" And InStr("0123456789I", Mid(TotalizadorCNET_AE, 3, 1)) <> 0 Then
                Isn = Format(Val(Isn.Replace(",", ".")) + Val(strValorTotalizador), "###########0.00")

            ElseIf Left(TotalizadorCNET_AE, 2) = "NS" And InStr("0123456789I", Mid(TotalizadorCNET_AE, 3, 1)) <> 0 Then
                NSn = Format(Val(NSn.Replace(",", ".")) + Val(strValorTotalizador), "###########0.00")

            ElseIf Left(TotalizadorCNET_AE, 2) = "FS" And InStr("0123456789I", Mid(TotalizadorCNET_AE, 3, 1)) <> 0 Then
                FSn = Format(Val(FSn.Replace(",", ".")) + Val(strValorTotalizador), "###########0.00")

            ElseIf Mid(TotalizadorCNET_AE, 3, 1) = "T" Then '================================== É ICMS ==================================

                ' The four characters after the first "T" are the rate in hundredths. For example,
                ' "01T1800" gives "1800", which becomes 18,00.
                Tx = Mid(TotalizadorCNET_AE, InStr(TotalizadorCNET_AE, "T", CompareMethod.Binary) + 1, 4)
                If Tx.Trim.Length = 4 Then
                    Tx = Format(Val(Tx) / 100, "00.00")
                Else
                    ' The literal uses a comma, matching what Format gives for a zero rate under a
                    ' comma-decimal culture. The test at 713 relies on this text.
                    Tx = "00,00"
                End If

                ' For an ICMS rate, a non-zero rate read from the code is kept even when an
                ' override row exists. The table's Aliquota is used only when the parsed rate is
                ' zero or unreadable.
                If TemESobrescreve Or Tx = "00,00" Then
                    For x = 0 To DataTableTotalizadoresExcessao.Rows.Count - 1
                        If DataTableTotalizadoresExcessao.Rows(x)("Totalizador").ToString.Trim = TotalizadorCNET_AE.Trim Then
                            If Val(Tx.Replace(",", ".")) > 0 Then
                                Tx = Format(Val(Tx.Replace(",", ".")), "00.00")
                            Else
                                Tx = Format(Val(DataTableTotalizadoresExcessao.Rows(x)("Aliquota").ToString.Replace(",", ".")), "00.00")
                            End If
                            Exit For
                        End If
                    Next
                End If

                '--- ADICIONA ALIQUOTAS
                TotAliqAdicionada = 0
                ' There are at most five distinct ICMS rates, in slots 1..5. A rate reuses the
                ' slot already holding the same text, otherwise it takes the first empty slot.
                For y = 1 To 5


                    If Len(Trim(AliqICMS(y))) = 0 Then
                        TotAliqAdicionada = y
                        Exit For
                    ElseIf AliqICMS(y) = Tx Then
                        TotAliqAdicionada = y
                        Exit For
                    End If

                Next

                ' When all five slots hold other rates, TotAliqAdicionada stays 0 and that
                ' totalizer's value is not added to any base.
                If TotAliqAdicionada <> 0 Then

                    AliqICMS(TotAliqAdicionada) = Tx
                    BaseICMS(TotAliqAdicionada) = Format(Val(BaseICMS(TotAliqAdicionada).Replace(",", ".")) + Val(strValorTotalizador), "###########0.00")

                End If

            ElseIf Mid(TotalizadorCNET_AE, 3, 1) = "S" Then

                Tx = Mid(TotalizadorCNET_AE, InStr(TotalizadorCNET_AE, "S", CompareMethod.Binary) + 1, 4)
                If Tx.Trim.Length = 4 Then
                    Tx = Format(Val(Tx) / 100, "00.00")
                Else
                    Tx = "00,00"
                End If

                If TemESobrescreve Or Tx = "00,00" Then
                    For x = 0 To DataTableTotalizadoresExcessao.Rows.Count - 1
                        ' Unlike ICMS, for ISS a matching override row always replaces the parsed
                        ' rate.
                        If DataTableTotalizadoresExcessao.Rows(x)("Totalizador").ToString.Trim = TotalizadorCNET_AE.Trim Then
                            Tx = Format(Val(DataTableTotalizadoresExcessao.Rows(x)("Aliquota").ToString.Replace(",", ".")), "00.00")
                            Exit For
                        End If
                    Next
                End If


                '--- ADICIONA ALIQUOTAS
                TotAliqAdicionada = 0
                For y = 1 To 5

                    If Len(Trim(AliqISS(y))) = 0 Then
                        TotAliqAdicionada = y
                        Exit For
                    ElseIf AliqISS(y) = Tx Then
                        TotAliqAdicionada = y
                        Exit For
                    End If

                Next

                If TotAliqAdicionada <> 0 Then
                    AliqISS(TotAliqAdicionada) = Tx
                    BaseISS(TotAliqAdicionada) = Format(Val(BaseISS(TotAliqAdicionada).Replace(",", ".")) + Val(strValorTotalizador), "###########0.00")

                End If

            End If

        Next


        For c = 1 To 5

            ' The tax is accumulated slot by slot and rounded to cents at each step. For example,
            ' base 1000,00 at 18,00 adds 180,00.
            ImpostoDebitado = Format(Val(ImpostoDebitado.Replace(",", ".")) + (Val(BaseICMS(c).Replace(",", ".")) * Val(AliqICMS(c).Replace(",", ".")) / 100), "###########0.00")

            ' Val is applied to the rate without swapping the comma, so only the integer part
            ' before the separator is compared with 7, 12, 18 and 25.
            If Val(AliqICMS(c)) = 7 Then
                Base7 = BaseICMS(c)
            ElseIf Val(AliqICMS(c)) = 12 Then
                Base12 = BaseICMS(c)
            ElseIf Val(AliqICMS(c)) = 18 Then
                Base18 = BaseICMS(c)
            ElseIf Val(AliqICMS(c)) = 25 Then
                Base25 = BaseICMS(c)
            End If

            ''--- SOMA A BASE DOS IMPOSTOS AO TOTAL DO DIA
            TotalDia = Format(Val(TotalDia.Replace(",", ".")) + Val(BaseICMS(c).Replace(",", ".")), "###########0.00")

        Next


        '' --- SOMA OS VALORES DE Fn AO TOTAL 
        For d = 0 To 9
            TotalDia = Format(Val(TotalDia.Replace(",", ".")) + Val(Fn(d).Replace(",", ".")), "###########0.00")
            FnTG = Format(Val(FnTG.Replace(",", ".")) + Val(Fn(d).Replace(",", ".")), "###########0.00")
        Next

        '' --- SOMA TOTALIZADOR DE ISENCAO DE ICMS
        TotalDia = Format(Val(TotalDia.Replace(",", ".")) + Val(In_.Replace(",", ".")), "###########0.00")

        '' --- SOMA TOTALIZADOR DE NAO INCIDENCIA DE ICMS
        TotalDia = Format(Val(TotalDia.Replace(",", ".")) + Val(Nn.Replace(",", ".")), "###########0.00")

        ' ValorContabil is captured here, before the ISS bases and the cancellation and discount
        ' figures are added to TotalDia. It holds only the ICMS bases plus Fn, In and Nn.
        ValorContabil = TotalDia

        '' --- TOTALIZA A BASE E O VALOR DO ISS
        For d = 1 To 5
            TotalISSBase = Format(Val(TotalISSBase.Replace(",", ".")) + Val(BaseISS(d).Replace(",", ".")), "###########0.00")
            TotalISSValor = Format(Val(TotalISSValor.Replace(",", ".")) + ((Val(BaseISS(d).Replace(",", ".")) * Val(AliqISS(d).Replace(",", ".")) / 100)), "###########0.00")

        Next

        '' --- SOMA TOTAL DO ISS AO TOTAL DO DIA
        TotalDia = Format(Val(TotalDia.Replace(",", ".")) + Val(TotalISSBase.Replace(",", ".")), "###########0.00")

        '' --- SOMA TOTALIZADOR DE SUBSTITUIÇÃO TRIBUTÁRIA DE ISS AO TOTAL DO DIA
        TotalDia = Format(Val(TotalDia.Replace(",", ".")) + Val(FSn.Replace(",", ".")), "###########0.00")

        '' --- SOMA TOTALIZADOR DE ISENÇÃO DE ISS AO TOTAL DO DIA
        TotalDia = Format(Val(TotalDia.Replace(",", ".")) + Val(Isn.Replace(",", ".")), "###########0.00")

        '' --- SOMA TOTALIZADOR DE NAO INCIDENCIA DE ISS AO TOTAL DO DIA
        TotalDia = Format(Val(TotalDia.Replace(",", ".")) + Val(NSn.Replace(",", ".")), "###########0.00")

        '' --- SOMA OS TOTALIZADORES DE CANCELAMENTO DE ICMS E ISS
        CanceladasDia = Format(Val(Can_T.Replace(",", ".")) + Val(Can_S.Replace(",", ".")), "###########0.00")

        ''--- ACUMULAVAR QUE ARMAZENARA O TOTAL DE DESCONTOS QUE VEM DE DT + DS  
        DescontosDia = Format(Val(DT.Replace(",", ".")) + Val(DS.Replace(",", ".")), "###########0.00")

        ''--- ACUMULAVAR QUE ARMAZENARA O TOTAL DE CANCELADAS COM DESCONTOS
        CanceladasDescontos = Format(Val(CanceladasDia.Replace(",", ".")) + Val(DescontosDia.Replace(",", ".")), "###########0.00")


        ''--- RESOLVER A DIFERENCA DE IMPOSTOS
        TotalDia = Format(Val(TotalDia.Replace(",", ".")) + Val(CanceladasDescontos.Replace(",", ".")), "###########0.00")

        '-- Dados para mandar para o sps da contabiliazação

        ''--- VALOR DO GT FINAL E INICIO DIA
        If DataSet.Tables("E02").Rows.Count > 0 Then
            ' E02 c12 must hold the raw grand total in cents with no layout mask. For example,
            ' "123456789" becomes 1234567,89.
            GTFinalDia = Format(Val((Val(DataSet.Tables("E02").Rows(0)("c12").ToString.Trim) / 100).ToString.Replace(",", ".")), "###########0.00")
            ' The start-of-day total is derived by subtraction. For example, GT 1234567,89 minus
            ' TotalDia 5000,00 gives 1229567,89, so everything added to TotalDia above shifts this
            ' figure.
            GTInicioDia = Format(Val(GTFinalDia.Replace(",", ".")) - Val(TotalDia.Replace(",", ".")), "###########0.00")
        End If

        If DataSet.Tables("E12").Rows.Count > 0 Then

            '=== RECEBE O CRO PARA DEPOIS UTILIAR NO CANCELADO
            ContadorReinicioOperacao = DataSet.Tables("E12").Rows(0)("c8").ToString.Trim

            '=== RECEBE O CONTADOR DE ORDEM DE OPERACAO PARA DEPOIS UTILIZAR NO E14 E E16
            COOLeituraZ = DataSet.Tables("E12").Rows(0)("c7").ToString.Trim

            '=== RECEBE O NRO DA FITA QUE É GERADA
            NroLeituraZ = DataSet.Tables("E12").Rows(0)("c6").ToString.Trim

            CRO = DataSet.Tables("E12").Rows(0)("c8").ToString.Trim

        End If

        ''--- RECEBE O CONTADOR DE ORDEM DE OPERACAO PARA DEPOIS UTILIZAR NO E14 E E16
        If DataSet.Tables("E14").Rows.Count > 0 Then
            COOCuponsPrimeiro = DataSet.Tables("E14").Rows(0)("c7").ToString.Trim
        End If


        If DataSet.Tables("E16").Rows.Count > 0 Then
            ' The COOs are compared numerically with Val, so a shorter E16 value can still win.
            If Val(COOCuponsPrimeiro) = 0 Or Val(DataSet.Tables("E16").Rows(0)("c6").ToString.Trim) < Val(COOCuponsPrimeiro) Then
                COOCuponsPrimeiro = DataSet.Tables("E16").Rows(0)("c6").ToString.Trim
            End If
        End If

        If DataSet.Tables("E21").Rows.Count > 0 Then
            If Val(DataSet.Tables("E21").Rows(0)("c6").ToString.Trim) < Val(COOCuponsPrimeiro) Then
                COOCuponsPrimeiro = DataSet.Tables("E21").Rows(0)("c6").ToString.Trim
            End If
        End If


        ' If no document COO was found, this falls back to the Z reading COO plus one. For
        ' example, "000123" becomes "000124".
        If Val(COOCuponsPrimeiro) = 0 Then
            COOCuponsPrimeiro = Format(Val(COOLeituraZ.Trim) + 1, "000000")
        End If

        If DataSet.Tables("E16").Rows.Count > 0 Then
            ' The last E16 row is taken as the last document, which assumes E16 keeps file order.
            COOCuponsUltimo = DataSet.Tables("E16").Rows(DataSet.Tables("E16").Rows.Count - 1)("c6").ToString.Trim
        Else
            COOCuponsUltimo = Format(Val(COOLeituraZ.Trim) + 1, "000000")
        End If

        ''--- NUMERO DO COD LOCAL
        If DataSet.Tables("E01").Rows.Count > 0 Then
            ' NumeroSequencialECF comes from E01 c10, or from CodigoLocal when the file has no E01
            ' record.
            NumeroSequencialECF = DataSet.Tables("E01").Rows(0)("c10").ToString
        Else
            NumeroSequencialECF = CodigoLocal
        End If

    End Sub

    ''' <summary>
    ''' When RegistroE14Especifico is 0 or more, only that E14 row is processed. A negative value
    ''' processes all rows. Set DividirValoresPor100 when the E14/E15 amounts are still raw cents.
    ''' Rows are appended to the E13 of the DataSet passed in, without clearing existing rows.
    ''' </summary>
    Public Sub GerarRegistrosE13(ByRef DataSet As DataSet, ByVal RegistroE14Especifico As Integer, ByVal DividirValoresPor100 As Boolean)

        Dim x As Integer
        Dim x1 As Integer
        Dim z As Integer
        Dim z1 As Integer
        Dim z2 As Integer
        Dim y1 As Integer
        Dim c1 As Integer

        '=== ACUMULADORES GERAIS E DO CUPOM
        Dim Varia_DT As String = ""
        Dim Varia_AT As String = ""
        Dim Varia_Can_T As String = ""
        Dim Total_T As String = ""
        Dim Varia_DS As String = ""
        Dim Varia_AS As String = ""
        Dim Varia_Can_S As String = ""
        Dim Total_S As String = ""
        Dim Itens_Can_T As String = ""
        Dim Itens_Can_S As String = ""

        '=== CAMPOS DO ITEM (E15)
        Dim TipoTotalizador As String = ""
        Dim Total_SituacaoTributaria_S As String = ""
        Dim Total_As As String = ""
        Dim Aliq_T As String = ""
        Dim Can_S As String = ""
        Dim Controle_TTAL1Grupo As String = ""
        Dim TotalGeralTotalizadores As String = ""

        Dim TotalizadoresCNET_AE(0) As String
        Dim ValorTotalizadoresCNET_AE(0) As String

        '=== CAMPOS DO CUPOM (E14)
        Dim v28_Novo As String = ""
        Dim aAcrescentarTotal_T As String = ""
        Dim aAcrescentarNaoTributadoICMS As String = ""
        Dim aAcrescentarSubstituicao_S As String = ""
        Dim aCancelarAcrescimo As String = ""
        Dim CancelamentoCupom As String = ""

        Dim TotalizadoresCupom() As String
        Dim ValorTotalizadoresCupom() As String
        Dim EncontreiTotalizador As Boolean
        Dim IndiceTotalizador As Integer
        Dim IndiceGeral As Integer
        Dim Totalizou_Nao_Tributados_ICMS_S_ISS As Boolean
        Dim Totalizou_Nao_Tributados_ISS_S_ICMS As Boolean
        Dim TotalGrupo As String
        Dim Residuo As String
        Dim Novo_PCT As String
        Dim Novo_Valor As String

        Dim dr As DataRow

        ' x and x1 bound the E14 rows to process, so a single row gives x = x1.
        If RegistroE14Especifico >= 0 Then
            x = RegistroE14Especifico
            x1 = RegistroE14Especifico
        Else
            x = 0
            x1 = DataSet.Tables("E14").Rows.Count - 1
        End If


        For z1 = x To x1

            ' These per-receipt totals are reset for each receipt. The Varia_* accumulators keep
            ' growing across all receipts in the range.
            Total_T = ""
            Total_S = ""
            Itens_Can_T = ""
            Itens_Can_S = ""

            ' Slot 0 is an unused placeholder, so receipt totalizers start at index 1.
            ReDim TotalizadoresCupom(0)
            ReDim ValorTotalizadoresCupom(0)

            '=== buscar todos os totalizadores deste cupom
            '=== Cupom atual
            v28_Novo = DataSet.Tables("E14").Rows(z1)("c7").ToString.Trim ' c7 = Coo
            aAcrescentarTotal_T = DataSet.Tables("E14").Rows(z1)("c9").ToString.Trim.Replace(",", ".")
            aAcrescentarNaoTributadoICMS = DataSet.Tables("E14").Rows(z1)("c10").ToString.Trim.Replace(",", ".") ' c10 = Valor total desconto
            aAcrescentarSubstituicao_S = DataSet.Tables("E14").Rows(z1)("c12").ToString.Trim.Replace(",", ".") ' c12 = Valor total de Taxa
            CancelamentoCupom = DataSet.Tables("E14").Rows(z1)("c15").ToString.Trim.ToUpper ' c15 = Indicador de Cancelamento
            aCancelarAcrescimo = DataSet.Tables("E14").Rows(z1)("c16").ToString.Trim.Replace(",", ".")

            ''=== PROPORCIONALIZA VALORES CASO SEJA SOLICITADO A DIVISÃO POR 100
            If DividirValoresPor100 Then
                ' For example, a raw "1234" becomes "12,34" under a comma culture.
                aAcrescentarTotal_T = Format(Val(aAcrescentarTotal_T.Replace(",", ".")) / 100, "#0.00")
                aAcrescentarNaoTributadoICMS = Format(Val(aAcrescentarNaoTributadoICMS.Replace(",", ".")) / 100, "#0.00")
                aAcrescentarSubstituicao_S = Format(Val(aAcrescentarSubstituicao_S.Replace(",", ".")) / 100, "#0.00")
                aCancelarAcrescimo = Format(Val(aCancelarAcrescimo.Replace(",", ".")) / 100, "#0.00")
            End If


            Total_As = ""
            Aliq_T = ""
            Total_SituacaoTributaria_S = ""
            TipoTotalizador = ""
            Can_S = ""
            Controle_TTAL1Grupo = ""


            ''=== BUSCA TOTALIZADORES DESTE CUPOM, DENTRO DO E15 (ITENS DO DOCUMENTO)
            EncontreiTotalizador = False
            For y1 = 0 To DataSet.Tables("E15").Rows.Count - 1

                '=== SE E COO < que o do totalizador, desconsidera
                If DataSet.Tables("E15").Rows(y1)("c6").ToString.Trim < v28_Novo Then
                    Continue For
                End If

                '=== SE E COO > que o do totalizador, sai do laco
                If DataSet.Tables("E15").Rows(y1)("c6").ToString.Trim > v28_Novo Then Exit For

                EncontreiTotalizador = True

                Total_As = DataSet.Tables("E15").Rows(y1)("c14").ToString.Trim.Replace(",", ".")
                Aliq_T = DataSet.Tables("E15").Rows(y1)("c15").ToString.Trim.Replace(",", ".")
                Total_SituacaoTributaria_S = DataSet.Tables("E15").Rows(y1)("c16").ToString.Trim.Replace(",", ".")
                TipoTotalizador = DataSet.Tables("E15").Rows(y1)("c17").ToString.Trim.ToUpper
                Can_S = DataSet.Tables("E15").Rows(y1)("c18").ToString.Trim.ToUpper
                Controle_TTAL1Grupo = DataSet.Tables("E15").Rows(y1)("c21").ToString.Trim.ToUpper

                ''=== PROPORCIONALIZA VALORES CASO SEJA SOLICITADO A DIVISÃO POR 100
                If DividirValoresPor100 Then
                    Total_As = Format(Val(Total_As.Replace(",", ".")) / 100, "#0.00")
                    Aliq_T = Format(Val(Aliq_T.Replace(",", ".")) / 100, "#0.00")
                    Total_SituacaoTributaria_S = Format(Val(Total_SituacaoTributaria_S.Replace(",", ".")) / 100, "#0.00")
                    Controle_TTAL1Grupo = Format(Val(Controle_TTAL1Grupo.Replace(",", ".")) / 100, "#0.00")
                End If

                '=== Adiciona aos totalizadores para os cálculos proporcionais
                '====================================================================================================================
                IndiceTotalizador = -1
                ' The same totalizer code on several items of one receipt is summed into a single
                ' slot.
                For z = 1 To TotalizadoresCupom.Length - 1
                    If TotalizadoresCupom(z).Trim.ToUpper = TipoTotalizador Then
                        IndiceTotalizador = z
                        Exit For
                    End If
                Next
                If IndiceTotalizador = -1 Then
                    ReDim Preserve TotalizadoresCupom(TotalizadoresCupom.Length)
                    ReDim Preserve ValorTotalizadoresCupom(ValorTotalizadoresCupom.Length)
                    IndiceTotalizador = TotalizadoresCupom.Length - 1
                    ' A new slot starts at "0,00" so the addition below has a numeric base.
                    ValorTotalizadoresCupom(IndiceTotalizador) = "0,00"
                End If
                TotalizadoresCupom(IndiceTotalizador) = TipoTotalizador
                ValorTotalizadoresCupom(IndiceTotalizador) = Format(Val(ValorTotalizadoresCupom(IndiceTotalizador).Replace(",", ".")) + Val(Total_SituacaoTributaria_S.Replace(",", ".")), "###########0.00")

                '=== determina se o tipo é ICMS ou ISS
                TotalGeralTotalizadores = DescobreTipoTotalizador(TipoTotalizador)
                Totalizou_Nao_Tributados_ICMS_S_ISS = False
                Totalizou_Nao_Tributados_ISS_S_ICMS = False
                ' Items whose code fits no ICMS or ISS pattern still add to their own slot, but
                ' not to Total_T or Total_S.
                If TotalGeralTotalizadores = "xxTnnnn" Or TotalGeralTotalizadores = "In" Or TotalGeralTotalizadores = "Nn" Or TotalGeralTotalizadores = "Fn" Then
                    Total_T = Format(Val(Total_T.Replace(",", ".")) + Val(Total_SituacaoTributaria_S.Replace(",", ".")), "###########0.00")
                    Totalizou_Nao_Tributados_ICMS_S_ISS = True
                ElseIf TotalGeralTotalizadores = "xxSnnnn" Or TotalGeralTotalizadores = "Isn" Or TotalGeralTotalizadores = "NSn" Or TotalGeralTotalizadores = "FSn" Then
                    Total_S = Format(Val(Total_S.Replace(",", ".")) + Val(Total_SituacaoTributaria_S.Replace(",", ".")), "###########0.00")
                    Totalizou_Nao_Tributados_ISS_S_ICMS = True
                End If

                '=== Se o item atual estiver cancelado, lança o cancelamento
                If Can_S = "S" Then

                    If Totalizou_Nao_Tributados_ICMS_S_ISS Then
                        Itens_Can_T = Format(Val(Itens_Can_T.Replace(",", ".")) + Val(Total_SituacaoTributaria_S.Replace(",", ".")), "###########0.00")
                    ElseIf Totalizou_Nao_Tributados_ISS_S_ICMS Then
                        Itens_Can_S = Format(Val(Itens_Can_S.Replace(",", ".")) + Val(Total_SituacaoTributaria_S.Replace(",", ".")), "###########0.00")
                    End If

                    '=== Subtrai a linha cancelada tbm
                    ValorTotalizadoresCupom(IndiceTotalizador) = Format(Val(ValorTotalizadoresCupom(IndiceTotalizador).Replace(",", ".")) - Val(Total_SituacaoTributaria_S.Replace(",", ".")), "###########0.00")

                End If

                '=== Outras acumulações
                '=====================================================================================================================
                If Val(Total_As.Replace(",", ".")) > 0 And Can_S <> "S" Then

                    ' For non-cancelled items only, a positive c14 feeds DT or DS and is taken off
                    ' the item's totalizer.
                    If Totalizou_Nao_Tributados_ICMS_S_ISS Then
                        Varia_DT = Format(Val(Varia_DT.Replace(",", ".")) + Val(Total_As.Replace(",", ".")), "###########0.00")
                    ElseIf Totalizou_Nao_Tributados_ISS_S_ICMS Then
                        Varia_DS = Format(Val(Varia_DS.Replace(",", ".")) + Val(Total_As.Replace(",", ".")), "###########0.00")
                    End If

                    ValorTotalizadoresCupom(IndiceTotalizador) = Format(Val(ValorTotalizadoresCupom(IndiceTotalizador).Replace(",", ".")) - Val(Total_As.Replace(",", ".")), "###########0.00")

                End If

                ' For non-cancelled items only, a positive c15 feeds AT or AS and is also taken
                ' off the item's totalizer.
                If Val(Aliq_T.Replace(",", ".")) > 0 And Can_S <> "S" Then
                    If Totalizou_Nao_Tributados_ICMS_S_ISS Then
                        Varia_AT = Format(Val(Varia_AT.Replace(",", ".")) + Val(Aliq_T.Replace(",", ".")), "###########0.00")
                    ElseIf Totalizou_Nao_Tributados_ISS_S_ICMS Then
                        Varia_AS = Format(Val(Varia_AS.Replace(",", ".")) + Val(Aliq_T.Replace(",", ".")), "###########0.00")
                    End If

                    ValorTotalizadoresCupom(IndiceTotalizador) = Format(Val(ValorTotalizadoresCupom(IndiceTotalizador).Replace(",", ".")) - Val(Aliq_T.Replace(",", ".")), "###########0.00")

                End If

                ' For non-cancelled items only, a positive c21 is subtracted from AT or AS and
                ' added back to the item's totalizer.
                If Val(Controle_TTAL1Grupo.Replace(",", ".")) > 0 And Can_S <> "S" Then
                    If Totalizou_Nao_Tributados_ICMS_S_ISS Then
                        Varia_AT = Format(Val(Varia_AT.Replace(",", ".")) - Val(Controle_TTAL1Grupo.Replace(",", ".")), "###########0.00")
                    ElseIf Totalizou_Nao_Tributados_ISS_S_ICMS Then
                        Varia_AS = Format(Val(Varia_AS.Replace(",", ".")) - Val(Controle_TTAL1Grupo.Replace(",", ".")), "###########0.00")
                    End If

                    ValorTotalizadoresCupom(IndiceTotalizador) = Format(Val(ValorTotalizadoresCupom(IndiceTotalizador).Replace(",", ".")) + Val(Controle_TTAL1Grupo.Replace(",", ".")), "###########0.00")

                End If

            Next

            ''======================================================================================================================
            ''=== SE NÃO ENCONTROU itens e o registro E14 não tem o indicador de cancelamento = S, gera exception
            If Not EncontreiTotalizador And DataSet.Tables("E14").Rows(z1)("C15").ToString.ToUpper.Trim <> "S" Then
                Throw New Exception("Cupom " & v28_Novo & " não está com indicador de cancelamento (Este cupom não está cancelado), porém não possui itens no E15. Impossível recalcular os totalizadores.")
            End If
            ''======================================================================================================================

            Dim ParteICMS As String = ""
            Dim ParteISS As String = ""

            '=== Calcula o percentual de ICMS sobre o total do cupom
            Dim Novo_PctPE As String = Format(Val(Total_T.Replace(",", ".")) / Val(aAcrescentarTotal_T.Replace(",", ".")), "#0.0000")
            Dim vRefPct As String = Format(1 - Val(Novo_PctPE.Replace(",", ".")), "#0.0000")

            '=== CUPOM CANCELADO
            If CancelamentoCupom = "S" Then
                ParteICMS = Total_T
                ' Total_T already includes the cancelled items' values, so the whole ICMS part
                ' goes to Can-T at once. The per-item cancellations are cleared so the addition
                ' after this block does not count them twice.
                Itens_Can_T = ""
                Varia_Can_T = Format(Val(Varia_Can_T.Replace(",", ".")) + Val(ParteICMS.Replace(",", ".")), "###########0.00")

                ' Residuo starts from the receipt total in c9. When c9 is zero, it uses the sum of
                ' the ICMS and ISS item totals so the residue still nets to zero.
                Residuo = aAcrescentarTotal_T
                If Val(Residuo.Replace(",", ".")) = 0 Then
                    Residuo = Format(Val(Total_T.Replace(",", ".")) + Val(Total_S.Replace(",", ".")), "###########0.00")
                End If

                '--- reescaneia os totalizadores e calcula a proporção e subtrai o proporcional sobre os valores dos totalizadores
                TotalGrupo = TotalizaTotalizadores(TotalizadoresCupom, ValorTotalizadoresCupom, "ICMS")
                ' Each ICMS totalizer of the cancelled receipt loses its share of ParteICMS. For
                ' example, totalizers 60,00 and 40,00 with ParteICMS 100,00 give PCT 0,6000 and
                ' 0,4000, so 60,00 and 40,00 are removed and both end at zero.
                For z2 = 1 To ValorTotalizadoresCupom.Length - 1
                    TotalGeralTotalizadores = DescobreTipoTotalizador(TotalizadoresCupom(z2))
                    If TotalGeralTotalizadores = "xxTnnnn" Or TotalGeralTotalizadores = "In" Or TotalGeralTotalizadores = "Nn" Or TotalGeralTotalizadores = "Fn" Then
                        Novo_PCT = Format(Val(ValorTotalizadoresCupom(z2).Replace(",", ".")) / Val(TotalGrupo.Replace(",", ".")), "#0.0000")
                        Novo_Valor = Format(Val(ParteICMS.Replace(",", ".")) * Val(Novo_PCT.Replace(",", ".")), "###########0.00")
                        ValorTotalizadoresCupom(z2) = Format(Val(ValorTotalizadoresCupom(z2).Replace(",", ".")) - Val(Novo_Valor.Replace(",", ".")), "###########0.00")

                        Residuo = Format(Val(Residuo.Replace(",", ".")) - Val(Novo_Valor.Replace(",", ".")), "###########0.00")
                    End If
                Next

                ParteISS = Total_S
                ' This clears the item cancellations for the same reason as Itens_Can_T: Total_S
                ' already holds them and goes whole to Can-S.
                Itens_Can_S = ""
                Varia_Can_S = Format(Val(Varia_Can_S.Replace(",", ".")) + Val(ParteISS.Replace(",", ".")), "###########0.00")

                TotalGrupo = TotalizaTotalizadores(TotalizadoresCupom, ValorTotalizadoresCupom, "ISS")
                For z2 = 1 To ValorTotalizadoresCupom.Length - 1
                    TotalGeralTotalizadores = DescobreTipoTotalizador(TotalizadoresCupom(z2))
                    If TotalGeralTotalizadores = "xxSnnnn" Or TotalGeralTotalizadores = "Isn" Or TotalGeralTotalizadores = "NSn" Or TotalGeralTotalizadores = "FSn" Then
                        Novo_PCT = Format(Val(ValorTotalizadoresCupom(z2).Replace(",", ".")) / Val(TotalGrupo.Replace(",", ".")), "#0.0000")
                        Novo_Valor = Format(Val(ParteISS.Replace(",", ".")) * Val(Novo_PCT.Replace(",", ".")), "###########0.00")
                        ValorTotalizadoresCupom(z2) = Format(Val(ValorTotalizadoresCupom(z2).Replace(",", ".")) - Val(Novo_Valor.Replace(",", ".")), "###########0.00")

                        Residuo = Format(Val(Residuo.Replace(",", ".")) - Val(Novo_Valor.Replace(",", ".")), "###########0.00")
                    End If
                Next

                ''=== Da baixa da diferença no primeiro totalizador
                If Val(Residuo.Replace(",", ".")) <> 0 Then
                    ' Rounding in the four-digit shares can leave a few cents in Residuo. That
                    ' difference is taken off the first totalizer so the receipt's totalizers
                    ' close against its total.
                    If ValorTotalizadoresCupom.Length > 1 Then
                        ValorTotalizadoresCupom(1) = Format(Val(ValorTotalizadoresCupom(1).Replace(",", ".")) - Val(Residuo.Replace(",", ".")), "###########0.00")
                    End If
                End If
            End If

            ' For cancelled receipts, Itens_Can_T and Itens_Can_S were cleared above, so this adds
            ' only item cancellations of receipts that stayed valid.
            Varia_Can_T = Format(Val(Varia_Can_T.Replace(",", ".")) + Val(Itens_Can_T.Replace(",", ".")), "###########0.00")
            Varia_Can_S = Format(Val(Varia_Can_S.Replace(",", ".")) + Val(Itens_Can_S.Replace(",", ".")), "###########0.00")

            '=== DESCONTO NO SUBTOTAL
            If Val(aAcrescentarNaoTributadoICMS.Replace(",", ".")) > 0 And CancelamentoCupom <> "S" Then
                ' A discount of 10,00 with share 0,8000 gives ParteICMS 8,00 for DT. ICMS
                ' totalizers 60,00 and 20,00 (group 80,00) then lose 6,00 and 2,00.
                ParteICMS = Format(Val(aAcrescentarNaoTributadoICMS.Replace(",", ".")) * Val(Novo_PctPE.Replace(",", ".")), "###########0.00")
                Varia_DT = Format(Val(Varia_DT.Replace(",", ".")) + Val(ParteICMS.Replace(",", ".")), "###########0.00")

                ' Residuo starts at the full discount and both passes subtract from it. In the
                ' 10,00 example it ends at 0,00 unless rounding leaves cents.
                Residuo = aAcrescentarNaoTributadoICMS
                TotalGrupo = TotalizaTotalizadores(TotalizadoresCupom, ValorTotalizadoresCupom, "ICMS")
                For z2 = 1 To ValorTotalizadoresCupom.Length - 1
                    TotalGeralTotalizadores = DescobreTipoTotalizador(TotalizadoresCupom(z2))
                    If TotalGeralTotalizadores = "xxTnnnn" Or TotalGeralTotalizadores = "In" Or TotalGeralTotalizadores = "Nn" Or TotalGeralTotalizadores = "Fn" Then
                        Novo_PCT = Format(Val(ValorTotalizadoresCupom(z2).Replace(",", ".")) / Val(TotalGrupo.Replace(",", ".")), "#0.0000")
                        Novo_Valor = Format(Val(ParteICMS.Replace(",", ".")) * Val(Novo_PCT.Replace(",", ".")), "###########0.00")
                        ValorTotalizadoresCupom(z2) = Format(Val(ValorTotalizadoresCupom(z2).Replace(",", ".")) - Val(Novo_Valor.Replace(",", ".")), "###########0.00")

                        Residuo = Format(Val(Residuo.Replace(",", ".")) - Val(Novo_Valor.Replace(",", ".")), "###########0.00")
                    End If
                Next

                ' The ISS part is the remainder rather than its own product, so ParteICMS plus
                ' ParteISS always equals the subtotal discount exactly.
                ParteISS = Format(Val(aAcrescentarNaoTributadoICMS.Replace(",", ".")) - Val(ParteICMS.Replace(",", ".")), "###########0.00")
                Varia_DS = Format(Val(Varia_DS.Replace(",", ".")) + Val(ParteISS.Replace(",", ".")), "###########0.00")

                TotalGrupo = TotalizaTotalizadores(TotalizadoresCupom, ValorTotalizadoresCupom, "ISS")
                For z2 = 1 To ValorTotalizadoresCupom.Length - 1
                    TotalGeralTotalizadores = DescobreTipoTotalizador(TotalizadoresCupom(z2))
                    If TotalGeralTotalizadores = "xxSnnnn" Or TotalGeralTotalizadores = "Isn" Or TotalGeralTotalizadores = "NSn" Or TotalGeralTotalizadores = "FSn" Then
                        Novo_PCT = Format(Val(ValorTotalizadoresCupom(z2).Replace(",", ".")) / Val(TotalGrupo.Replace(",", ".")), "#0.0000")
                        Novo_Valor = Format(Val(ParteISS.Replace(",", ".")) * Val(Novo_PCT.Replace(",", ".")), "###########0.00")
                        ValorTotalizadoresCupom(z2) = Format(Val(ValorTotalizadoresCupom(z2).Replace(",", ".")) - Val(Novo_Valor.Replace(",", ".")), "###########0.00")

                        Residuo = Format(Val(Residuo.Replace(",", ".")) - Val(Novo_Valor.Replace(",", ".")), "###########0.00")
                    End If
                Next

                If Val(Residuo.Replace(",", ".")) <> 0 Then
                    ' Slot 1 always exists here. A receipt that is not cancelled and has no E15
                    ' items has already thrown above, so at least one totalizer was added.
                    ValorTotalizadoresCupom(1) = Format(Val(ValorTotalizadoresCupom(1).Replace(",", ".")) - Val(Residuo.Replace(",", ".")), "###########0.00")
                End If
            End If

            '=== ACRESCIMO NO SUBTOTAL
            If Val(aAcrescentarSubstituicao_S.Replace(",", ".")) > 0 And CancelamentoCupom <> "S" Then
                ' A subtotal increase is split like the discount: the ICMS share goes to AT and
                ' the remainder to AS, and the totalizers are reduced by their shares.
                ParteICMS = Format(Val(aAcrescentarSubstituicao_S.Replace(",", ".")) * Val(Novo_PctPE.Replace(",", ".")), "###########0.00")
                Varia_AT = Format(Val(Varia_AT.Replace(",", ".")) + Val(ParteICMS.Replace(",", ".")), "###########0.00")

                Residuo = aAcrescentarSubstituicao_S
                TotalGrupo = TotalizaTotalizadores(TotalizadoresCupom, ValorTotalizadoresCupom, "ICMS")
                For z2 = 1 To ValorTotalizadoresCupom.Length - 1
                    TotalGeralTotalizadores = DescobreTipoTotalizador(TotalizadoresCupom(z2))
                    If TotalGeralTotalizadores = "xxTnnnn" Or TotalGeralTotalizadores = "In" Or TotalGeralTotalizadores = "Nn" Or TotalGeralTotalizadores = "Fn" Then
                        Novo_PCT = Format(Val(ValorTotalizadoresCupom(z2).Replace(",", ".")) / Val(TotalGrupo.Replace(",", ".")), "#0.0000")
                        Novo_Valor = Format(Val(ParteICMS.Replace(",", ".")) * Val(Novo_PCT.Replace(",", ".")), "###########0.00")
                        ValorTotalizadoresCupom(z2) = Format(Val(ValorTotalizadoresCupom(z2).Replace(",", ".")) - Val(Novo_Valor.Replace(",", ".")), "###########0.00")

                        Residuo = Format(Val(Residuo.Replace(",", ".")) - Val(Novo_Valor.Replace(",", ".")), "###########0.00")
                    End If
                Next

                ParteISS = Format(Val(aAcrescentarSubstituicao_S.Replace(",", ".")) - Val(ParteICMS.Replace(",", ".")), "###########0.00")
                Varia_AS = Format(Val(Varia_AS.Replace(",", ".")) + Val(ParteISS.Replace(",", ".")), "###########0.00")

                TotalGrupo = TotalizaTotalizadores(TotalizadoresCupom, ValorTotalizadoresCupom, "ISS")
                For z2 = 1 To ValorTotalizadoresCupom.Length - 1
                    TotalGeralTotalizadores = DescobreTipoTotalizador(TotalizadoresCupom(z2))
                    If TotalGeralTotalizadores = "xxSnnnn" Or TotalGeralTotalizadores = "Isn" Or TotalGeralTotalizadores = "NSn" Or TotalGeralTotalizadores = "FSn" Then
                        Novo_PCT = Format(Val(ValorTotalizadoresCupom(z2).Replace(",", ".")) / Val(TotalGrupo.Replace(",", ".")), "#0.0000")
                        Novo_Valor = Format(Val(ParteISS.Replace(",", ".")) * Val(Novo_PCT.Replace(",", ".")), "###########0.00")
                        ValorTotalizadoresCupom(z2) = Format(Val(ValorTotalizadoresCupom(z2).Replace(",", ".")) - Val(Novo_Valor.Replace(",", ".")), "###########0.00")

                        Residuo = Format(Val(Residuo.Replace(",", ".")) - Val(Novo_Valor.Replace(",", ".")), "###########0.00")
                    End If
                Next

                ' Any rounding residue of the increase is taken off slot 1. That slot exists
                ' because this receipt is not cancelled.
                ValorTotalizadoresCupom(1) = Format(Val(ValorTotalizadoresCupom(1).Replace(",", ".")) - Val(Residuo.Replace(",", ".")), "###########0.00")
            End If

            '=== CANCELAMENTO DE ACRESCIMO NO SUBTOTAL
            If Val(aCancelarAcrescimo.Replace(",", ".")) > 0 And CancelamentoCupom <> "S" Then
                ' A cancelled subtotal increase reverses the increase above. It subtracts from
                ' AT/AS and adds the shares back to the totalizers.
                ParteICMS = Format(Val(aCancelarAcrescimo.Replace(",", ".")) * Val(Novo_PctPE.Replace(",", ".")), "###########0.00")
                Varia_AT = Format(Val(Varia_AT.Replace(",", ".")) - Val(ParteICMS.Replace(",", ".")), "###########0.00")

                Residuo = aCancelarAcrescimo
                TotalGrupo = TotalizaTotalizadores(TotalizadoresCupom, ValorTotalizadoresCupom, "ICMS")
                For z2 = 1 To ValorTotalizadoresCupom.Length - 1
                    TotalGeralTotalizadores = DescobreTipoTotalizador(TotalizadoresCupom(z2))
                    If TotalGeralTotalizadores = "xxTnnnn" Or TotalGeralTotalizadores = "In" Or TotalGeralTotalizadores = "Nn" Or TotalGeralTotalizadores = "Fn" Then
                        Novo_PCT = Format(Val(ValorTotalizadoresCupom(z2).Replace(",", ".")) / Val(TotalGrupo.Replace(",", ".")), "#0.0000")
                        Novo_Valor = Format(Val(ParteICMS.Replace(",", ".")) * Val(Novo_PCT.Replace(",", ".")), "###########0.00")
                        ' The sign is '+' here, unlike the discount and increase passes, because
                        ' the cancelled increase is returned to the totalizers.
                        ValorTotalizadoresCupom(z2) = Format(Val(ValorTotalizadoresCupom(z2).Replace(",", ".")) + Val(Novo_Valor.Replace(",", ".")), "###########0.00")

                        Residuo = Format(Val(Residuo.Replace(",", ".")) - Val(Novo_Valor.Replace(",", ".")), "###########0.00")
                    End If
                Next

                ParteISS = Format(Val(aCancelarAcrescimo.Replace(",", ".")) - Val(ParteICMS.Replace(",", ".")), "###########0.00")
                Varia_AS = Format(Val(Varia_AS.Replace(",", ".")) - Val(ParteISS.Replace(",", ".")), "###########0.00")

                TotalGrupo = TotalizaTotalizadores(TotalizadoresCupom, ValorTotalizadoresCupom, "ISS")
                For z2 = 1 To ValorTotalizadoresCupom.Length - 1
                    TotalGeralTotalizadores = DescobreTipoTotalizador(TotalizadoresCupom(z2))
                    If TotalGeralTotalizadores = "xxSnnnn" Or TotalGeralTotalizadores = "Isn" Or TotalGeralTotalizadores = "NSn" Or TotalGeralTotalizadores = "FSn" Then
                        Novo_PCT = Format(Val(ValorTotalizadoresCupom(z2).Replace(",", ".")) / Val(TotalGrupo.Replace(",", ".")), "#0.0000")
                        Novo_Valor = Format(Val(ParteISS.Replace(",", ".")) * Val(Novo_PCT.Replace(",", ".")), "###########0.00")
                        ValorTotalizadoresCupom(z2) = Format(Val(ValorTotalizadoresCupom(z2).Replace(",", ".")) + Val(Novo_Valor.Replace(",", ".")), "###########0.00")

                        Residuo = Format(Val(Residuo.Replace(",", ".")) - Val(Novo_Valor.Replace(",", ".")), "###########0.00")
                    End If
                Next

                ' The residue is added, not subtracted, to mirror the '+' used in this block.
                ValorTotalizadoresCupom(1) = Format(Val(ValorTotalizadoresCupom(1).Replace(",", ".")) + Val(Residuo.Replace(",", ".")), "###########0.00")
            End If

            '=== ACUMULA OS TOTALIZADORES DO CUPOM NOS TOTALIZADORES GERAIS
            For z2 = 1 To TotalizadoresCupom.Length - 1
                ' Receipt totalizers are merged into the running totals by code. A code seen for
                ' the first time gets a new slot starting at "0,00".
                IndiceGeral = -1
                For z = 1 To TotalizadoresCNET_AE.Length - 1
                    If TotalizadoresCNET_AE(z).Trim.ToUpper = TotalizadoresCupom(z2) Then
                        IndiceGeral = z
                        Exit For
                    End If
                Next
                If IndiceGeral = -1 Then
                    ReDim Preserve TotalizadoresCNET_AE(TotalizadoresCNET_AE.Length)
                    ReDim Preserve ValorTotalizadoresCNET_AE(ValorTotalizadoresCNET_AE.Length)
                    IndiceGeral = TotalizadoresCNET_AE.Length - 1
                    ValorTotalizadoresCNET_AE(IndiceGeral) = "0,00"
                End If
                TotalizadoresCNET_AE(IndiceGeral) = TotalizadoresCupom(z2)
                ValorTotalizadoresCNET_AE(IndiceGeral) = Format(Val(ValorTotalizadoresCNET_AE(IndiceGeral).Replace(",", ".")) + Val(ValorTotalizadoresCupom(z2).Replace(",", ".")), "###########0.00")
            Next

        Next

        '=== FAZ OS AJUSTES MANUAIS DOS TOTALIZADORES DE CAIXA
        '====================================================================================================================================================================================
        ReDim Preserve TotalizadoresCNET_AE(TotalizadoresCNET_AE.Length)
        ReDim Preserve ValorTotalizadoresCNET_AE(ValorTotalizadoresCNET_AE.Length)
        TotalizadoresCNET_AE(ValorTotalizadoresCNET_AE.Length - 1) = "DT"
        ValorTotalizadoresCNET_AE(ValorTotalizadoresCNET_AE.Length - 1) = Format(Val(Varia_DT.Replace(",", ".")), "###########0.00")

        ReDim Preserve TotalizadoresCNET_AE(TotalizadoresCNET_AE.Length)
        ReDim Preserve ValorTotalizadoresCNET_AE(ValorTotalizadoresCNET_AE.Length)
        TotalizadoresCNET_AE(ValorTotalizadoresCNET_AE.Length - 1) = "AT"
        ValorTotalizadoresCNET_AE(ValorTotalizadoresCNET_AE.Length - 1) = Format(Val(Varia_AT.Replace(",", ".")), "###########0.00")

        ReDim Preserve TotalizadoresCNET_AE(TotalizadoresCNET_AE.Length)
        ReDim Preserve ValorTotalizadoresCNET_AE(ValorTotalizadoresCNET_AE.Length)
        ' "Can-T" and "Can-S" are mixed case. GeraDadosContabilizacao upper-cases c7 before
        ' comparing with "CAN-T" and "CAN-S".
        TotalizadoresCNET_AE(ValorTotalizadoresCNET_AE.Length - 1) = "Can-T"
        ValorTotalizadoresCNET_AE(ValorTotalizadoresCNET_AE.Length - 1) = Format(Val(Varia_Can_T.Replace(",", ".")), "###########0.00")

        ReDim Preserve TotalizadoresCNET_AE(TotalizadoresCNET_AE.Length)
        ReDim Preserve ValorTotalizadoresCNET_AE(ValorTotalizadoresCNET_AE.Length)
        TotalizadoresCNET_AE(ValorTotalizadoresCNET_AE.Length - 1) = "DS"
        ValorTotalizadoresCNET_AE(ValorTotalizadoresCNET_AE.Length - 1) = Format(Val(Varia_DS.Replace(",", ".")), "###########0.00")

        ReDim Preserve TotalizadoresCNET_AE(TotalizadoresCNET_AE.Length)
        ReDim Preserve ValorTotalizadoresCNET_AE(ValorTotalizadoresCNET_AE.Length)
        TotalizadoresCNET_AE(ValorTotalizadoresCNET_AE.Length - 1) = "AS"
        ValorTotalizadoresCNET_AE(ValorTotalizadoresCNET_AE.Length - 1) = Format(Val(Varia_AS.Replace(",", ".")), "###########0.00")

        ReDim Preserve TotalizadoresCNET_AE(TotalizadoresCNET_AE.Length)
        ReDim Preserve ValorTotalizadoresCNET_AE(ValorTotalizadoresCNET_AE.Length)
        TotalizadoresCNET_AE(ValorTotalizadoresCNET_AE.Length - 1) = "Can-S"
        ValorTotalizadoresCNET_AE(ValorTotalizadoresCNET_AE.Length - 1) = Format(Val(Varia_Can_S.Replace(",", ".")), "###########0.00")


        '=== MONTA DATASET E13
        For c1 = 1 To TotalizadoresCNET_AE.Length - 1
            ' Totalizers that net to zero produce no E13 row.
            If Val(ValorTotalizadoresCNET_AE(c1).Replace(",", ".")) = 0 Then Continue For

            ' Only c7 (code) and c8 (value) are filled. The other columns, including SeqRegistro,
            ' stay null.
            dr = DataSet.Tables("E13").NewRow
            dr("c7") = TotalizadoresCNET_AE(c1)
            dr("c8") = ValorTotalizadoresCNET_AE(c1)
            DataSet.Tables("E13").Rows.Add(dr)

        Next

    End Sub


    ''' <summary>
    ''' This maps a totalizer code to its pattern name: In, Nn, Fn, Isn, NSn, FSn, xxTnnnn (ICMS
    ''' rate) or xxSnnnn (ISS rate). It returns "" for any other code, such as DT or CAN-T. The
    ''' tests are case-sensitive, so callers pass upper-case codes.
    ''' </summary>
    Public Function DescobreTipoTotalizador(ByVal vTotalizador As String) As String

        Dim RetTipOtotalizador As String = ""


        ' =========================================================================================================================================================== '
        ' ============================================================== PARTE TOTALIZADORES ======================================================================== '
        ' =========================================================================================================================================================== '
        If Left(vTotalizador, 1) = "I" And InStr("0123456789I", Mid(vTotalizador, 2, 1)) <> 0 Then
            RetTipOtotalizador = "In"

        ElseIf Mid(vTotalizador, 1, 1) = "N" And InStr("0123456789N", Mid(vTotalizador, 2, 1)) <> 0 Then
            RetTipOtotalizador = "Nn"

        ElseIf Mid(vTotalizador, 1, 1) = "F" And InStr("0123456789F", Mid(vTotalizador, 2, 1)) <> 0 Then
            RetTipOtotalizador = "Fn"

        ElseIf Left(vTotalizador, 2) = "IS" And InStr("0123456789I", Mid(vTotalizador, 3, 1)) <> 0 Then
            RetTipOtotalizador = "Isn"

        ElseIf Left(vTotalizador, 2) = "NS" And InStr("0123456789I", Mid(vTotalizador, 3, 1)) <> 0 Then
            RetTipOtotalizador = "NSn"

        ElseIf Left(vTotalizador, 2) = "FS" And InStr("0123456789I", Mid(vTotalizador, 3, 1)) <> 0 Then
            RetTipOtotalizador = "FSn"

        ElseIf Mid(vTotalizador, 3, 1) = "T" Then

            ' This is reached only when no prefix pattern matched. The third character "T" marks
            ' an ICMS rate code such as "01T1800".
            RetTipOtotalizador = "xxTnnnn"

        ElseIf Mid(vTotalizador, 3, 1) = "S" Then

            RetTipOtotalizador = "xxSnnnn"

        End If

        Return RetTipOtotalizador

    End Function

    ''' <summary>
    ''' This sums the current receipt values of the codes in the ICMS or ISS group. It returns ""
    ''' when no code matches, and Val reads that as 0.
    ''' </summary>
    Private Function TotalizaTotalizadores(ByVal ArrTotalizador() As String, ByVal ArrValorTotalizador() As String, ByVal QualTipo As String) As String

        Dim TotalGeralTotalizadores As String
        Dim x1 As Integer
        Dim RetValorTotalizadores As String
        Dim EncontreiTotalizador As Boolean

        RetValorTotalizadores = ""
        For x1 = 1 To ArrTotalizador.Length - 1
            TotalGeralTotalizadores = DescobreTipoTotalizador(ArrTotalizador(x1))

            EncontreiTotalizador = False
            If QualTipo = "ICMS" Then
                If TotalGeralTotalizadores = "xxTnnnn" Or TotalGeralTotalizadores = "In" Or TotalGeralTotalizadores = "Nn" Or TotalGeralTotalizadores = "Fn" Then
                    EncontreiTotalizador = True
                End If
            ElseIf QualTipo = "ISS" Then
                If TotalGeralTotalizadores = "xxSnnnn" Or TotalGeralTotalizadores = "Isn" Or TotalGeralTotalizadores = "NSn" Or TotalGeralTotalizadores = "FSn" Then
                    EncontreiTotalizador = True
                End If
            End If

            If EncontreiTotalizador Then
                ' For example, ICMS codes holding 60,00 and 20,00 next to an ISS code holding 5,00
                ' give 80,00 for "ICMS".
                RetValorTotalizadores = Format(Val(RetValorTotalizadores.Replace(",", ".")) + Val(ArrValorTotalizador(x1).Replace(",", ".")), "###########0.00")
            End If

        Next


        Return RetValorTotalizadores

    End Function


End Class
