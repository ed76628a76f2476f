' Database lookups and fixed field lists used while reviewing inbound tax documents and product
' tax data. Two queries list the documents of a given month that are still waiting for an event
' consultation. Two builders return pipe-separated names of matrix fields that may not be edited.
' Three checks validate an NCM, a referential tax code and an accounting account. Each database
' method opens its own OleDbConnection from the connection string it receives, binds values as
' positional ? parameters, shows failures in a MsgBox instead of throwing, and closes the
' connection in Finally; the methods share no state and need no call order.
Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports.Engine
Imports TORROREXGravaOperacoes
Imports RestSharp

Partial Public Class TORROREXMonitorFuncoes

    ''' <summary>
    ''' Returns one text line per joined TORROREXNota1/RFDNFE document of the month that has status
    ''' '4', an access key, no consultation timestamps and none of three event types recorded.
    ''' Contexto "S" restricts the query to one CaixaEntrada, and "F" restricts it to every
    ''' CaixaEntrada sharing its first 8 characters.
    ''' </summary>
    Public Function TrazQuaisDocumentosAindaSemConsultaEventos(Contexto As String, CaixaEntrada As String, Ano As String, Mes As String, ConnectionStringDB As String) As String
        TrazQuaisDocumentosAindaSemConsultaEventos = ""
        Dim MyConnectionGravar As OleDbConnection
        Dim MyCommandGravar As OleDbCommand
        Dim MyDataReaderGravar As OleDbDataReader
        Dim MySQL As String = ""
        '
        MyConnectionGravar = New OleDbConnection
        MyCommandGravar = New OleDbCommand
        '
        MyConnectionGravar.ConnectionString = ConnectionStringDB
        MyCommandGravar.Connection = MyConnectionGravar
        '
        Dim Msg As String = ""
        ' Ano is padded to four digits and Mes to two, so Mes "3" becomes "03" and the start is
        ' always day 01. The next line moves one month ahead and back one day to reach the last
        ' day, which is 30 for month 4 and 28 or 29 for month 2. Both lines run before the Try, so
        ' a month of 13 or a non-numeric year makes CDate throw straight to the caller, bypassing
        ' the message boxes.
        Dim DtaIni As String = Format(Val(Ano), "0000") + "/" + Format(Val(Mes), "00") + "/01"
        Dim DtaFin As String = Format(CDate(DtaIni).AddMonths(1).AddDays(-1), "yyyy/MM/dd")
        Try
            If MyConnectionGravar.State = ConnectionState.Closed Then
                MyConnectionGravar.Open()
            End If
            '
            MySQL = "select  distinct e.CaixaEntrada, n.Numero, e.ChaveAcessoNFE"
            ' The NOLOCK hints let the read proceed without waiting on locks, so rows still being
            ' written by other sessions may be seen.
            MySQL = MySQL + " from	TORROREXNota1 n with (NOLOCK), RFDNFE e with (NOLOCK)"
            MySQL = MySQL + " where	e.CaixaEntrada  = n.CaixaEntrada"
            MySQL = MySQL + " and e.CNPJCPFEmitente	= n.CNPJCPFEmitente"
            MySQL = MySQL + " and e.Serie    = n.Serie"
            MySQL = MySQL + " and e.Numero   = n.Numero"
            MySQL = MySQL + " and e.ChaveAcessoNFE = n.ChaveAcessoNFE"
            '               
            If Contexto = "S" Then 'Pesquisa por Sequencial
                ' OleDb binds parameters by position, not by name, so each AddWithValue must
                ' follow the order of the ? marks; this query has only this one. A Contexto other
                ' than "S" or "F" adds no inbox filter and lists every inbox. A Nothing
                ' CaixaEntrada is bound as "".
                MySQL += " and e.CaixaEntrada = ?"
                MyCommandGravar.Parameters.AddWithValue("@CaixaEntrada", If(CaixaEntrada, ""))
            ElseIf Contexto = "F" Then 'Pesquisa por Filial
                ' Mid returns the whole string when it is shorter than 8 characters, so a
                ' 5-character value is compared against 8-character prefixes.
                MySQL += " and substring(e.CaixaEntrada, 1, 8) = ?"
                MyCommandGravar.Parameters.AddWithValue("@Filial", If(Mid(CaixaEntrada, 1, 8), ""))
            End If
            '
            MySQL += " and e.Status = '4'"
            MySQL += " and e.ChaveAcessoNFE <> ''"
            ' The document date is DataEntradaSaida, or DataEmissao when that is null. Both bounds
            ' are inclusive, and they are spliced in through aspas rather than bound, which keeps
            ' the inbox value as the only ? parameter.
            MySQL += " and isnull(n.DataEntradaSaida, n.DataEmissao) >= " & aspas(DtaIni)
            MySQL += " and isnull(n.DataEntradaSaida, n.DataEmissao) <= " & aspas(DtaFin)
            MySQL += " and e.DataHoraConsultaEventoRobo IS NULL and n.DataHoraUltimaConsultaEvento IS NULL"
            ' Any event row of the three listed tpEvento codes for the same inbox and access key
            ' removes the document from the list.
            MySQL += " and not exists (select 1 from RFDNFEEVE v with (NOLOCK)"
            MySQL += " where v.CaixaEntrada = e.CaixaEntrada"
            MySQL += " and v.ChaveAcessoNFE = e.ChaveAcessoNFE"
            MySQL += " and v.tpEvento IN ('210200','210220','210240') )"
            ' Only documents with TipoEntrada 'X' are filtered here, and they must have
            ' StatusConsultaNFe 'V'. For any other type, the CASE yields the column's own value
            ' (null treated as ''), so the comparison is always true.
            MySQL += " and isnull(e.StatusConsultaNFe,'') = case when n.TipoEntrada = 'X' then 'V' else isnull(e.StatusConsultaNFe,'') end"

            ' A timeout of 0 lets the query run with no time limit.
            MyCommandGravar.CommandTimeout = 0
            MyCommandGravar.CommandText = MySQL
            MyDataReaderGravar = MyCommandGravar.ExecuteReader()
            ' In "F" mode each line reads "CaixaEntrada = X - Número = N", so rows from different
            ' inboxes of the branch can be told apart. In "S" mode the inbox is already known, so
            ' only "Número = N" is written.
            While MyDataReaderGravar.Read
                If Contexto = "F" Then
                    Msg += "CaixaEntrada = " + MyDataReaderGravar("CaixaEntrada").ToString.Trim + " - "
                End If
                Msg += "Número = " + MyDataReaderGravar("Numero").ToString.Trim + vbCrLf
            End While
            MyDataReaderGravar.Close()
        Catch ex As OleDb.OleDbException
            MsgBox("Erro No Banco de Dados: " + ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            ' Close is skipped when Open itself failed and the connection never left Closed.
            If MyConnectionGravar.State = ConnectionState.Open Then
                MyConnectionGravar.Close()
            End If
        End Try

        ' The result is "" when no row matched or the failure came before reading. If a read fails
        ' midway, the lines gathered so far are returned.
        Return Msg

    End Function

    ''' <summary>
    ''' Same month window and Contexto filters as the method above, but run against the single table
    ''' RFDNFC. Dates come from DataEmissao only. A row is excluded when either the robot or the
    ''' manual consultation timestamp is set, and there is no event-table check.
    ''' </summary>
    Public Function TrazNFCAindaSemConsultaEventos(Contexto As String, CaixaEntrada As String, Ano As String, Mes As String, ConnectionStringDB As String) As String
        TrazNFCAindaSemConsultaEventos = ""
        Dim MyConnectionGravar As OleDbConnection
        Dim MyCommandGravar As OleDbCommand
        Dim MyDataReaderGravar As OleDbDataReader
        Dim MySQL As String = ""
        '
        MyConnectionGravar = New OleDbConnection
        MyCommandGravar = New OleDbCommand
        '
        MyConnectionGravar.ConnectionString = ConnectionStringDB
        MyCommandGravar.Connection = MyConnectionGravar
        '
        Dim Msg As String = ""
        Dim DtaIni As String = Format(Val(Ano), "0000") + "/" + Format(Val(Mes), "00") + "/01"
        Dim DtaFin As String = Format(CDate(DtaIni).AddMonths(1).AddDays(-1), "yyyy/MM/dd")
        Try
            If MyConnectionGravar.State = ConnectionState.Closed Then
                MyConnectionGravar.Open()
            End If
            ' The timeout is set before the SQL is built; it only needs to be in place before
            ' ExecuteReader.
            MyCommandGravar.CommandTimeout = 0
            '
            MySQL = "select Top 1 n.CaixaEntrada, n.NumeroNFE, n.ChaveAcessoNFE"
            MySQL = MySQL + " from RFDNFC n with (NOLOCK)"
            MySQL = MySQL + " where n.Status = '4'"
            '               
            If Contexto = "S" Then 'Pesquisa por Sequencial
                MySQL += " and n.CaixaEntrada = ?"
                MyCommandGravar.Parameters.AddWithValue("@CaixaEntrada", If(CaixaEntrada, ""))
            ElseIf Contexto = "F" Then 'Pesquisa por Filial
                MySQL += " and substring(n.CaixaEntrada, 1, 8) = ?"
                MyCommandGravar.Parameters.AddWithValue("@Filial", If(Mid(CaixaEntrada, 1, 8), ""))
            End If
            '
            MySQL += " and n.ChaveAcessoNFE <> ''"
            MySQL += " and n.DataEmissao >= " & aspas(DtaIni)
            MySQL += " and n.DataEmissao <= " & aspas(DtaFin)
            MySQL += " and n.DataHoraConsultaEventoRobo IS NULL and n.DataHoraConsultaEventoManual IS NULL"
            '
            MyCommandGravar.CommandText = MySQL
            MyDataReaderGravar = MyCommandGravar.ExecuteReader()
            While MyDataReaderGravar.Read
                If Contexto = "F" Then
                    Msg += "CaixaEntrada = " + MyDataReaderGravar("CaixaEntrada").ToString.Trim + " - "
                End If
                Msg += "Número = " + MyDataReaderGravar("NumeroNFE").ToString.Trim + vbCrLf
            End While
            MyDataReaderGravar.Close()
        Catch ex As OleDb.OleDbException
            MsgBox("Erro No Banco de Dados: " + ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If MyConnectionGravar.State = ConnectionState.Open Then
                MyConnectionGravar.Close()
            End If
        End Try

        Return Msg

    End Function

    ''' <summary>
    ''' Returns the federal matrix field names locked for editing as one '|'-separated string. Tipo
    ''' "B" gives 3 names and "Z" gives 8. Any other Tipo, including Nothing, gives "".
    ''' </summary>
    Public Function MontaListaCamposFederalNegado(Tipo As String) As String

        'Campos que não podem ser alterados na Matriz de Produtos (Federal)
        MontaListaCamposFederalNegado = ""

        '**************************BLOCO B ************************************
        If Tipo = "B" Then
            ' The last name of each block has no trailing '|'; for "B" the result is
            ' "CSTPis|CSTCofins|LeiICMSPauta", so splitting on '|' leaves no empty trailing item.
            MontaListaCamposFederalNegado = MontaListaCamposFederalNegado + "CSTPis|"
            MontaListaCamposFederalNegado = MontaListaCamposFederalNegado + "CSTCofins|"

            'BLOCO B LegislacaoICMS
            MontaListaCamposFederalNegado = MontaListaCamposFederalNegado + "LeiICMSPauta"
        End If

        '**************************BLOCO Z ************************************
        If Tipo = "Z" Then

            'PIS
            MontaListaCamposFederalNegado = MontaListaCamposFederalNegado + "LRealPISAliq|"
            MontaListaCamposFederalNegado = MontaListaCamposFederalNegado + "LRealPISValor|"
            MontaListaCamposFederalNegado = MontaListaCamposFederalNegado + "LRealPISMonofasico|"
            'COFINS
            MontaListaCamposFederalNegado = MontaListaCamposFederalNegado + "LRealCOFINSAliq|"
            MontaListaCamposFederalNegado = MontaListaCamposFederalNegado + "LRealCOFINSValor|"
            MontaListaCamposFederalNegado = MontaListaCamposFederalNegado + "LRealCOFINSMonofasico|"
            'Uteis
            MontaListaCamposFederalNegado = MontaListaCamposFederalNegado + "ICMSPauta|"
            MontaListaCamposFederalNegado = MontaListaCamposFederalNegado + "ValorICMSPauta"
        End If
    End Function

    ''' <summary>
    ''' Returns the state (Sefaz) matrix field names locked for editing, '|'-separated like the
    ''' federal list. Tipo "B" gives 21 names and "Z" gives 52. Any other Tipo gives "".
    ''' </summary>
    Public Function MontaListaCamposSefazNegado(Tipo As String) As String

        'Campos que não podem ser alterados na Matriz de Produtos (Estadual)
        MontaListaCamposSefazNegado = ""

        '**************************BLOCO B ************************************
        If Tipo = "B" Then

            'Codigo da Operacao CFOP Interna
            MontaListaCamposSefazNegado = MontaListaCamposSefazNegado + "CSTInd|"
            MontaListaCamposSefazNegado = MontaListaCamposSefazNegado + "LeiICMSOpetInt|"

            'Codigo da Operacao CFOP Interna Variavel
            MontaListaCamposSefazNegado = MontaListaCamposSefazNegado + "CSTVar|"
            MontaListaCamposSefazNegado = MontaListaCamposSefazNegado + "LeiICMSOpetIntVar|"

            'Codigo da Operacao CFOP Interna Conselho
            MontaListaCamposSefazNegado = MontaListaCamposSefazNegado + "CSTAtc|"
            MontaListaCamposSefazNegado = MontaListaCamposSefazNegado + "LeiICMSOpetIntAtc|"

            'Legislacao ICMS
            MontaListaCamposSefazNegado = MontaListaCamposSefazNegado + "LeiICMSConfaz|"

            'Outorga de Credito
            MontaListaCamposSefazNegado = MontaListaCamposSefazNegado + "CreditoOutorgado|"

            'Legislacao Estadual
            MontaListaCamposSefazNegado = MontaListaCamposSefazNegado + "LeiICMSOpeInterEst|"

            'Fundo de Combate Pobreza (FCP)
            'Interna
            MontaListaCamposSefazNegado = MontaListaCamposSefazNegado + "LeiICMSOpetIntFCPAtc|"
            MontaListaCamposSefazNegado = MontaListaCamposSefazNegado + "LeiICMSOpetIntFCPVar|"

            'Beneficios para o Economia ou Endustria
            'Benef Ind - Codigo da Operacao CFOP Interna
            MontaListaCamposSefazNegado = MontaListaCamposSefazNegado + "CSTBenefEspEntradaInd|"
            MontaListaCamposSefazNegado = MontaListaCamposSefazNegado + "LeiBenefEspEntradaInd|"
            'Benef Atacadista - Codigo da Operacao CFOP Interna
            MontaListaCamposSefazNegado = MontaListaCamposSefazNegado + "CSTBenefEspEntradaAtc|"
            MontaListaCamposSefazNegado = MontaListaCamposSefazNegado + "LeiBenefEspEntradaAtc|"
            'Benef Varejista - Codigo da Operacao CFOP Interna
            MontaListaCamposSefazNegado = MontaListaCamposSefazNegado + "CSTBenefEspEntradaVar|"
            MontaListaCamposSefazNegado = MontaListaCamposSefazNegado + "LeiBenefEspEntradaVar|"
            'Beneficios para o Cliente Interno
            'Benef Ind - Codigo da Operacao CFOP InterEstadual
            MontaListaCamposSefazNegado = MontaListaCamposSefazNegado + "CSTBenefEspSaidaInterEst|"
            MontaListaCamposSefazNegado = MontaListaCamposSefazNegado + "SaidaCSTInterEst|"
            MontaListaCamposSefazNegado = MontaListaCamposSefazNegado + "LeiBenefEspSaidaInterEst|"
            ' This final "B" entry has no trailing '|', so the string ends without an empty item.
            MontaListaCamposSefazNegado = MontaListaCamposSefazNegado + "LeiICMSOpetIntFCP"
        End If

        '**************************BLOCO Z ************************************
        If Tipo = "Z" Then

            'Reducao do ICMS Benef Espec Costumizado Entrada Ind
            MontaListaCamposSefazNegado = MontaListaCamposSefazNegado + "ICMSReducBenefEspEntradaInd|"
            'Reducao do ICMS Benef Espec Costumizado Entrada Atc
            MontaListaCamposSefazNegado = MontaListaCamposSefazNegado + "ICMSReducBenefEspEntradaAtc|"
            'Aliq Beneficio Economia ou Endustria - Cliente Varejista
            MontaListaCamposSefazNegado = MontaListaCamposSefazNegado + "AliqBenefEspEntradaVar|"
            'Reducao do ICMS Benef Espec Costumizado Entrada Var
            MontaListaCamposSefazNegado = MontaListaCamposSefazNegado + "ICMSReducBenefEspEntradaVar|"
            'BLOCO Z CST63 Aliquota Benef Espec Custom Cliente Ext
            MontaListaCamposSefazNegado = MontaListaCamposSefazNegado + "AliqBenefEspSaidaInterEst|"
            'IVA Ajustado_   Aliq 1 Reducao 2
            MontaListaCamposSefazNegado = MontaListaCamposSefazNegado + "IVAAjustadoConfaz|"
            MontaListaCamposSefazNegado = MontaListaCamposSefazNegado + "IVAAjustadoImpConfaz|"

            '*****************INTERNA************************
            'BLOCO Z Interna ICMS  Aliq Final Reduc1 
            MontaListaCamposSefazNegado = MontaListaCamposSefazNegado + "ICMSAliqOpeInt|"
            MontaListaCamposSefazNegado = MontaListaCamposSefazNegado + "ICMSAliqOpeIntFCP|"
            MontaListaCamposSefazNegado = MontaListaCamposSefazNegado + "ICMSReducOpeInt|"
            MontaListaCamposSefazNegado = MontaListaCamposSefazNegado + "ICMSAliqFinalOpeInt|"
            'IVA Ajustado_   Aliq 1 Reducao 2
            MontaListaCamposSefazNegado = MontaListaCamposSefazNegado + "IVAOpeInt|"
            MontaListaCamposSefazNegado = MontaListaCamposSefazNegado + "ICMSValorPautaOpeInt|"
            MontaListaCamposSefazNegado = MontaListaCamposSefazNegado + "IVAAjustado|"
            MontaListaCamposSefazNegado = MontaListaCamposSefazNegado + "IVAAjustadoImp|"
            MontaListaCamposSefazNegado = MontaListaCamposSefazNegado + "Artigo|"

            '******************INTERNA VARIAVEL***********
            'BLOCO Z Interna Var ICMS  Aliq Final Reduc1 
            MontaListaCamposSefazNegado = MontaListaCamposSefazNegado + "ICMSAliqOpeIntVar|"
            MontaListaCamposSefazNegado = MontaListaCamposSefazNegado + "ICMSAliqOpeIntFCPVar|"
            MontaListaCamposSefazNegado = MontaListaCamposSefazNegado + "ICMSReducOpeIntVar|"
            MontaListaCamposSefazNegado = MontaListaCamposSefazNegado + "ICMSAliqFinalOpeIntVar|"
            'IVA Ajustado_   Aliq 1 Reducao 2
            MontaListaCamposSefazNegado = MontaListaCamposSefazNegado + "IVAOpeIntVar|"
            MontaListaCamposSefazNegado = MontaListaCamposSefazNegado + "ICMSValorPautaOpeIntVar|"
            MontaListaCamposSefazNegado = MontaListaCamposSefazNegado + "IVAAjustadoVar|"
            MontaListaCamposSefazNegado = MontaListaCamposSefazNegado + "IVAAjustadoImpVar|"
            MontaListaCamposSefazNegado = MontaListaCamposSefazNegado + "ArtigoVar|"

            '***************INTERNA CONSELHO **************************
            'BLOCO Z Interna Atc ICMS  Aliq Final Reduc1 
            MontaListaCamposSefazNegado = MontaListaCamposSefazNegado + "ICMSAliqOpeIntAtc|"
            MontaListaCamposSefazNegado = MontaListaCamposSefazNegado + "ICMSAliqOpeIntFCPAtc|"
            MontaListaCamposSefazNegado = MontaListaCamposSefazNegado + "ICMSReducOpeIntAtc|"
            MontaListaCamposSefazNegado = MontaListaCamposSefazNegado + "ICMSAliqFinalOpeIntAtc|"
            'IVA Ajustado_   Aliq 1 Reducao 2
            MontaListaCamposSefazNegado = MontaListaCamposSefazNegado + "IVAOpeIntAtc|"
            MontaListaCamposSefazNegado = MontaListaCamposSefazNegado + "ICMSValorPautaOpeIntAtc|"
            MontaListaCamposSefazNegado = MontaListaCamposSefazNegado + "IVAAjustadoAtc|"
            MontaListaCamposSefazNegado = MontaListaCamposSefazNegado + "IVAAjustadoImpAtc|"
            MontaListaCamposSefazNegado = MontaListaCamposSefazNegado + "ArtigoAtc|"

            '**************INTERESTADUAL
            'Interestadual Fixo
            'BLOCO Z InterEstadual ICMS  Aliq Final  = Aliq Conselho Reduc1 Aliq1
            MontaListaCamposSefazNegado = MontaListaCamposSefazNegado + "ICMSAliqConfaz|"
            'IVA Fixo Fixo_  Aliq 1 Aliq Final 12,  MVA,  Aliq 4 Reduc 5,
            MontaListaCamposSefazNegado = MontaListaCamposSefazNegado + "IVAConfaz|"
            MontaListaCamposSefazNegado = MontaListaCamposSefazNegado + "ICMSReducOpeInterEst|"
            MontaListaCamposSefazNegado = MontaListaCamposSefazNegado + "ICMSAliqOpeInterEst|"

            'Beneficio para o Economia ou Endustria
            'Beneficio para o Cliente Interno
            MontaListaCamposSefazNegado = MontaListaCamposSefazNegado + "AliqBenefEspEntradaInd|"
            MontaListaCamposSefazNegado = MontaListaCamposSefazNegado + "AliqBenefEspEntradaAtc|"

            '*****************INTERNA CARGA DE TRIBUTACAO FEDERAL REDUZIDA************************

            MontaListaCamposSefazNegado = MontaListaCamposSefazNegado + "ICMSReducOpeInterAliq1|"
            MontaListaCamposSefazNegado = MontaListaCamposSefazNegado + "ICMSReducOpeInterReduc1|"
            MontaListaCamposSefazNegado = MontaListaCamposSefazNegado + "ICMSReducOpeInterAliq2|"
            MontaListaCamposSefazNegado = MontaListaCamposSefazNegado + "ICMSReducOpeInterReduc2|"
            MontaListaCamposSefazNegado = MontaListaCamposSefazNegado + "ICMSReducOpeInterAliq3|"
            MontaListaCamposSefazNegado = MontaListaCamposSefazNegado + "ICMSReducOpeInterReduc3|"
            MontaListaCamposSefazNegado = MontaListaCamposSefazNegado + "ICMSReducOpeInterAliq4|"
            MontaListaCamposSefazNegado = MontaListaCamposSefazNegado + "ICMSReducOpeInterReduc4|"
            MontaListaCamposSefazNegado = MontaListaCamposSefazNegado + "ICMSReducOpeInterAliq5|"
            MontaListaCamposSefazNegado = MontaListaCamposSefazNegado + "ICMSReducOpeInterReduc5|"
            MontaListaCamposSefazNegado = MontaListaCamposSefazNegado + "ICMSReducOpeInterAliq6|"
            ' This final "Z" entry has no trailing '|'; a name appended after it needs a '|' added
            ' here first.
            MontaListaCamposSefazNegado = MontaListaCamposSefazNegado + "ICMSReducOpeInterReduc6"

        End If

    End Function

    ''' <summary>
    ''' Returns True when EFDMatrizNCM holds a row whose capitulo and item match the two halves of
    ''' the NCM. It returns False when no row matches or when the query fails.
    ''' </summary>
    Public Function SelectNCM(NCM As String, _ConnectionStringDB As String) As Boolean

        SelectNCM = False

        Dim MyConnectionGravar As OleDbConnection
        Dim MyCommandGravar As OleDbCommand
        Dim MyDataReaderGravar As OleDbDataReader

        Dim MySQL As String = ""
        '
        MyConnectionGravar = New OleDbConnection
        MyCommandGravar = New OleDbCommand
        '
        MyConnectionGravar.ConnectionString = _ConnectionStringDB
        MyCommandGravar.Connection = MyConnectionGravar
        Try
            If MyConnectionGravar.State = ConnectionState.Closed Then
                MyConnectionGravar.Open()
            End If
            '
            MySQL = "select capitulo, item from EFDMatrizNCM with (NOLOCK)"
            MySQL += " where capitulo = ?"
            ' The NCM is split by position: "12345678" gives capitulo "1234" and item "5678". A
            ' 6-character value gives item "56", and these two parameters must stay in the order
            ' of their ? marks.
            MyCommandGravar.Parameters.AddWithValue("@capitulo", If(Mid(NCM, 1, 4), ""))
            MySQL += " and item = ?"
            MyCommandGravar.Parameters.AddWithValue("@item", If(Mid(NCM, 5, 4), ""))
            '
            MyCommandGravar.CommandText = MySQL
            MyDataReaderGravar = MyCommandGravar.ExecuteReader()
            '
            If MyDataReaderGravar.Read Then
                ' Finding one row is enough; the selected columns are never read.
                SelectNCM = True
            End If

            MyDataReaderGravar.Close()
        Catch ex As OleDb.OleDbException
            ' Exit Function inside Catch still runs Finally, and the result stays at its initial
            ' False.
            MsgBox("Erro No Banco de Dados: " + ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO") : Exit Function
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO") : Exit Function
        Finally
            If MyConnectionGravar.State = ConnectionState.Open Then
                MyConnectionGravar.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Resolves the typed referential tax code and reports back through the two ByRef arguments.
    ''' txtProdutoReferencialSPED receives the validated code, or "" when it cannot be resolved.
    ''' HouveMultiplosReferenciais is True only when the lookup found several candidates.
    ''' </summary>
    Public Sub btnValidar_Click(ByRef txtProdutoReferencialSPED As String, ByRef HouveMultiplosReferenciais As Boolean, cmbNCMCapitulo As String, cmbNCMItem As String, InstrucaoComplementarRevisaoCadastro As String, IgnorarMultiplosReferenciais As Boolean, UFCaixaEntrada As String, MySettingsConnectionStringDB2 As String, MySettingsUsuarioLogin As String)
        ' The flag is reset first, so every path except the multiple-candidates one leaves it
        ' False.
        HouveMultiplosReferenciais = False
        'Código Referencial Validado
        If txtProdutoReferencialSPED.Trim.Length = 0 Then
            MsgBox("Nenhum Código Referencial de Impostos Informados. Digite ou Selecione um NCM", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "MENSAGEM")
            Exit Sub
        End If

        Dim varCodigoReferencialTributario As String = ""

        Dim MeusProdutos As Produtos

        'Recupera o Cadastro do Produto no SPED
        MeusProdutos = New Produtos(MySettingsConnectionStringDB2, "", "")
        ' Mode "R" asks Produtos for the code. The result is compared below against "", "NAO_TEM"
        ' and "TEM_MULTIPLOS", and any other value is taken as the resolved code.
        varCodigoReferencialTributario = MeusProdutos.RecuperaImpostosMatriz(txtProdutoReferencialSPED.Trim, cmbNCMCapitulo, cmbNCMItem, "R", "", "", "", "", "", "")

        ' An empty answer shows an error and clears the caller's code. An input of only blanks
        ' never gets here, because the trimmed length check above exits first, leaving the text
        ' unchanged.
        If varCodigoReferencialTributario.Trim.Length = 0 Then
            MsgBox("Não Foi Possível Validar este Código Referencial de Impostos", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "MENSAGEM")
            txtProdutoReferencialSPED = ""
            Exit Sub
        End If

        'Código Referencial Invalido
        If (Not varCodigoReferencialTributario = "NAO_TEM" And Not varCodigoReferencialTributario = "TEM_MULTIPLOS") Then
            txtProdutoReferencialSPED = varCodigoReferencialTributario
            Exit Sub
        End If

        'Código Referencial Inexistente: Mas existe com mais de um igual
        If varCodigoReferencialTributario = "TEM_MULTIPLOS" Then
            HouveMultiplosReferenciais = True
            Dim TAGs As String = ""
            Dim frmMultiTAGs99 As frmProdutoReferencial
            Dim Cancelar99 As Boolean = True

            If Not Cancelar99 Then
                If MsgBox("Deseja incluir TAGs para Refinar a Pesquisa dos Referenciais?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.Yes Then
                    TAGs = InputBox("Entre com as TAGs separadas por Ponto e Vírgula", "TAGs dos Referenciais")
                End If
            End If

            ' When the caller asks to ignore multiple matches, the code is cleared, but
            ' HouveMultiplosReferenciais stays True so the caller can tell why.
            If IgnorarMultiplosReferenciais Then
                txtProdutoReferencialSPED = "" : Exit Sub
            End If

            frmMultiTAGs99 = New frmProdutoReferencial
            frmMultiTAGs99.Tabela = "EFDMatrizProdutos"
            frmMultiTAGs99.ConnectionStringDB = MySettingsConnectionStringDB2
            ' Each combo text is trimmed and cut to its first 4 characters, so "0101 x" and "2100
            ' y" give "01012100". A combo shorter than 4 characters makes Substring throw, and
            ' with no Try here that exception reaches the caller.
            frmMultiTAGs99.DescricaoDefault = cmbNCMCapitulo.Trim.Substring(0, 4) + cmbNCMItem.Trim.Substring(0, 4)
            frmMultiTAGs99.TAGs = TAGs
            frmMultiTAGs99.RestringirVigenciaParaEFDMatrizProdutos = True
            frmMultiTAGs99.InstrucaoComplementarRevisaoCadastro = InstrucaoComplementarRevisaoCadastro
            frmMultiTAGs99.RestringeVisaoNCMPermissoesUsuario = MySettingsUsuarioLogin
            frmMultiTAGs99.UF = UFCaixaEntrada
            ' ShowDialog blocks until the form closes, so SelecionadoCodigo is read only after the
            ' user has chosen or cancelled.
            frmMultiTAGs99.ShowDialog()
            varCodigoReferencialTributario = frmMultiTAGs99.SelecionadoCodigo.Trim
            txtProdutoReferencialSPED = varCodigoReferencialTributario
            If txtProdutoReferencialSPED.Trim.Length = 0 Then txtProdutoReferencialSPED = ""
        Else
            ' This branch is reached only for "NAO_TEM", and it clears the code without any
            ' message.
            txtProdutoReferencialSPED = ""
        End If

    End Sub

    ''' <summary>
    ''' Returns True when PlanoContasReferencial contains the given CodigoConta. It returns False
    ''' when the account is absent or the query fails.
    ''' </summary>
    Public Function ValidaContaContabil(ContaContabil As String, ConnectionStringDB As String) As Boolean
        ValidaContaContabil = False

        Dim MyConnectionGravarAux As OleDbConnection
        Dim MyCommandGravarAux As OleDbCommand
        Dim MyDataReaderGravarAux As OleDbDataReader
        Dim MySQL As String = ""
        '
        MyConnectionGravarAux = New OleDbConnection
        MyCommandGravarAux = New OleDbCommand
        '
        MyConnectionGravarAux.ConnectionString = ConnectionStringDB
        MyCommandGravarAux.Connection = MyConnectionGravarAux
        '
        Try
            If MyConnectionGravarAux.State = ConnectionState.Closed Then
                MyConnectionGravarAux.Open()
            End If
            '
            MySQL = "select 1 From PlanoContasReferencial WITH (NOLOCK)"
            MySQL += " where CodigoConta = ?"
            ' A Nothing account is bound as "", so it is looked up as an empty code rather than
            ' raising an error.
            MyCommandGravarAux.Parameters.AddWithValue("@CodigoConta", If(ContaContabil, ""))
            '
            MyCommandGravarAux.CommandText = MySQL
            MyDataReaderGravarAux = MyCommandGravarAux.ExecuteReader()

            If MyDataReaderGravarAux.Read Then
                ValidaContaContabil = True
            End If

            MyDataReaderGravarAux.Close()
        Catch ex As OleDb.OleDbException
            ' On either error the message is shown, Finally closes the connection and the method
            ' returns False.
            MsgBox("Erro No Banco de Dados: " + ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO") : Exit Function
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO") : Exit Function
        Finally
            If MyConnectionGravarAux.State = ConnectionState.Open Then
                MyConnectionGravarAux.Close()
            End If
        End Try
    End Function


End Class
