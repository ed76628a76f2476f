' Builds a plain-text report of fiscal documents that block processing for one period, reading
' through a single OleDb connection and returning the report as a String. When EmStatusNaoCorretos
' is set, rows that are not in Status 'C' in three buffer tables are gathered into temporary table
' #c. When EmStatusNaoImportados is set, documents that still have no import time are gathered
' into #f from the note, CT-e, file, SAT and NFC tables. Each temporary table is then read twice,
' once row by row for detail lines and once grouped for counts, and the four texts are joined
' under fixed headings. Errors raised inside the main block are shown in a message box and the
' function still returns, so the caller gets an empty string both when nothing was found and when
' a step failed.
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO
Imports System.Data.OleDb 
Imports System.Data.SqlTypes
Imports System.Security.Cryptography
Imports System.Web.Services

Partial Public Class TORROREXMonitorFuncoes

    ''' <summary>
    ''' Ano and Mes must be numeric text, because both are converted before use. Contexto "S" limits
    ''' every query to one CaixaEntrada, "F" limits it to all CaixaEntrada values sharing its first
    ''' eight characters, and any other value adds no box filter. The SQL is written in the SQL
    ''' Server dialect (temporary #tables, NOLOCK hints, isnull, convert style 103).
    ''' </summary>
    Public Function TrazInfoDocumentosNaoConformidade( ByVal EmStatusNaoCorretos As Boolean, _
                                                       ByVal EmStatusNaoImportados As Boolean, _
                                                       ByVal Contexto As String, _
                                                       ByVal CaixaEntrada As String, _
                                                       ByVal Ano As String, _
                                                       ByVal Mes As String, _
                                                       ByVal TSPED As String, _
                                                       ByVal ConnectionStringDB As String ) As String

        ' Stays empty unless at least one summary text has content; it is the only value returned.
        Dim BuscaMSG                As String = ""

        Dim cn                      As New System.Data.OleDb.OleDbConnection()
        Dim cm                      As New System.Data.OleDb.OleDbCommand()
        ' Every statement runs through the single command cm on cn. The temporary tables #c, #f
        ' and #t exist only in this connection's session, so all steps must share it and it must
        ' stay open until the last read.
        Dim mySQL                   As String = ""

        Dim sr                      As System.Data.OleDb.OleDbDataReader

        'TITULOS
        Dim Msg1                    As String = ""
        ' Msg1 and Msg2 hold one line per document, while Msg1Resumo and Msg2Resumo hold one line
        ' per box/model/direction group. The texts numbered 1 belong to the not-correct block and
        ' those numbered 2 to the not-imported block.
        Dim Msg1Resumo              As String = ""
        Dim Msg2                    As String = ""
        Dim Msg2Resumo              As String = ""

        'Definição Das Conexões Com o Banco de Dados
        cn.ConnectionString  = ConnectionStringDB

        'Definição da Conexão do Objeto de Leitura de Dados
        cm.Connection        = cn

        Try

            'Abre a Conexão Com o Banco de Dados
            If cn.State = ConnectionState.Closed Then cn.Open()
            ' Zero removes the command time limit, so a slow query waits instead of failing.
            cm.CommandTimeout   = 0

            'Redefine o Objeto de Captura de Dados no Banco de Dados
            If EmStatusNaoCorretos Then

                ' #c gives rows from all three buffer tables the same shape, so a single ordered
                ' read and a single grouped count cover all of them.
                mySQL           = "create table #c (CaixaEntrada Char(14), COD_MOD char(2), IND_OPER char(1), Documento varchar(50))"

                cm.CommandText  = mySQL
                cm.ExecuteNonQuery()

                mySQL           = "insert  #c (CaixaEntrada, COD_MOD, IND_OPER, Documento) "
                ' Documento is built as number / series / participant. Under SQL Server's default
                ' settings a null part makes the whole concatenation null, which later reads back
                ' as an empty string.
                mySQL           = mySQL & " select CaixaEntrada, COD_MOD, IND_OPER, Documento = rtrim(convert(char(15), NUM_DOC)) + ' / ' + SER + ' / ' + COD_PART "
                mySQL           = mySQL & " from Buffer_C100 WITH (NOLOCK)"
                ' CInt throws for text that isn't a number, and the exception goes to the generic
                ' Catch before anything is written to the report.
                mySQL           = mySQL & " where ANO =" & CInt(Ano)
                mySQL           = mySQL & " AND MES =" & CInt(Mes)
                mySQL           = mySQL & " AND Status <> 'C'"

                ' Example: for CaixaEntrada "12345678000199", Contexto "F" compares
                ' CaixaEntradaMatriz to "12345678", while "S" compares all fourteen characters.
                ' Any other Contexto adds no condition, so every box in the period is listed.
                If Contexto = "S" Then
                    mySQL       = mySQL & " and CaixaEntrada = " & aspas(CaixaEntrada)
                ElseIf Contexto = "F" Then
                    mySQL       = mySQL & " and CaixaEntradaMatriz = " & aspas( Mid(CaixaEntrada, 1, 8) )
                End If

                cm.CommandText  = mySQL
                cm.ExecuteNonQuery()

                mySQL           = "insert  #c (CaixaEntrada, COD_MOD, IND_OPER, Documento) "
                ' ECF rows have no direction column, so IND_OPER is fixed to '1' and they always
                ' show as output. Documento is ECF_FAB / SeqRecepcao / C405 date in dd/mm/yyyy
                ' (style 103).
                mySQL           = mySQL & " select CaixaEntrada, COD_MOD, IND_OPER = '1', Documento = ECF_FAB + ' / ' + rtrim(convert(char(5), SeqRecepcao)) + ' / ' + CONVERT(char(10), C405_DT_DOC, 103)"
                mySQL           = mySQL & " from Buffer_C400 b WITH (NOLOCK)"
                mySQL           = mySQL & " where ANO = " & CInt(Ano)
                mySQL           = mySQL & " AND MES = " & CInt(Mes)
                mySQL           = mySQL & " AND Status <> 'C'"

                If Contexto = "S" Then
                    mySQL       = mySQL & " and CaixaEntrada = " & aspas(CaixaEntrada)
                ElseIf Contexto = "F" Then
                    mySQL       = mySQL & " and CaixaEntradaMatriz = " & aspas( Mid(CaixaEntrada, 1, 8) )
                End If

                cm.CommandText  = mySQL
                cm.ExecuteNonQuery()

                mySQL           = "insert  #c (CaixaEntrada, COD_MOD, IND_OPER, Documento) "
                ' SAT rows from Buffer_C800 take model '59' and direction '1' as constants set in
                ' the select.
                mySQL           = mySQL & " select CaixaEntrada, COD_MOD = '59', IND_OPER = '1', Documento = NR_SAT + ' / ' + rtrim(convert(char(15), NUM_CFE)) + ' / ' + CONVERT(char(10), DT_DOC, 103) "
                mySQL           = mySQL & " from Buffer_C800 WITH (NOLOCK)"
                mySQL           = mySQL & " where ANO =" & CInt(Ano)
                mySQL           = mySQL & " AND MES =" & CInt(Mes)
                mySQL           = mySQL & " AND Status <> 'C'"

                If Contexto = "S" Then
                    mySQL       = mySQL & " and CaixaEntrada = " & aspas(CaixaEntrada)
                ElseIf Contexto = "F" Then
                    mySQL       = mySQL & " and CaixaEntradaMatriz = " & aspas( Mid(CaixaEntrada, 1, 8) )
                End If

                cm.CommandText  = mySQL
                cm.ExecuteNonQuery()

                ' The ORDER BY sorts detail lines by box, model and direction, which is the same
                ' order as the grouped summary read next.
                mySQL           = "select CaixaEntrada, COD_MOD, IND_OPER, Documento from #c with (NOLOCK)"
                mySQL           = mySQL & " order by CaixaEntrada, COD_MOD, IND_OPER, Documento"

                cm.CommandText  = mySQL
                sr              = cm.ExecuteReader
                While sr.Read

                    ' The box is printed only in the "F" context, the only one that restricts
                    ' results to a set of related boxes. With "S" the box is implied, and in other
                    ' contexts it is left out too.
                    If Contexto = "F" Then Msg1             = Msg1 & "CaixaEntrada = " & sr.Item("CaixaEntrada").ToString.Trim & " - "

                    Msg1        = Msg1 & "Mod. = " & sr.Item("COD_MOD").ToString.Trim & " - "
                    ' Only '0' maps to entry. A '1', a blank or any other value shows as output.
                    Msg1        = Msg1 & "Tipo = " & IIf( sr.Item("IND_OPER").ToString.Trim = "0", "Entr.", "Saída" ) & " - "
                    Msg1        = Msg1 & "Documento = " & sr.Item("Documento").ToString.Trim & vbNewLine
                End While
                ' The reader must be closed before cm runs another statement on this connection.
                sr.close


                ' Example: three rows for one box with model '55' and direction '0' collapse into
                ' one line, "Mod. = 55 - Tipo = Entr. - Qtde = 3".
                mySQL           = "select CaixaEntrada, COD_MOD, IND_OPER, Qtde = count(*) from #c with (NOLOCK)"
                mySQL           = mySQL & " group by CaixaEntrada, COD_MOD, IND_OPER"
                mySQL           = mySQL & " order by CaixaEntrada, COD_MOD, IND_OPER"

                cm.CommandText  = mySQL
                sr              = cm.ExecuteReader
                While sr.Read

                    If Contexto = "F" Then Msg1Resumo       = Msg1Resumo & "CaixaEntrada = " & sr.Item("CaixaEntrada").ToString.Trim & " - "

                    Msg1Resumo  = Msg1Resumo & "Mod. = " & sr.Item("COD_MOD").ToString.Trim & " - "
                    Msg1Resumo  = Msg1Resumo & "Tipo = " & IIf( sr.Item("IND_OPER").ToString.Trim = "0", "Entr.", "Saída" ) & " - "
                    Msg1Resumo  = Msg1Resumo & "Qtde = " & sr.Item("Qtde").ToString.Trim & vbNewLine
                End While
                sr.close

            End If


            If EmStatusNaoImportados Then

                ' The text is built day first: Mes "3" becomes "03", giving "01/03/" plus Ano,
                ' which CDate reads in the current culture's date order. Val returns 0 for a
                ' non-numeric Mes, and the resulting "00" month makes CDate throw into the Catch.
                Dim WDataInicial    As Date = CDate("01/" & VB.Format(VB.Val(Mes), "00") & "/" & Ano)
                ' Finds the last day of the month by moving one month ahead and then one day back.
                ' Example: from day 1 of month 3 it reaches day 1 of month 4 and then day 31 of
                ' month 3. For month 2 the result is day 28 or 29, depending on Ano.
                Dim WDataFinal      As Date = WDataInicial.AddMonths(1).AddDays(-1)

                ' #f has the same columns as #c, so the reading and formatting code at the end of
                ' this block mirrors the first block.
                mySQL           = "create table #f (CaixaEntrada Char(14), COD_MOD char(2), IND_OPER char(1), Documento varchar(50) )"

                cm.CommandText  = mySQL
                cm.ExecuteNonQuery()

                'Documento Fiscal Eletrônico So
                mySQL           = "insert  #f (CaixaEntrada, COD_MOD, IND_OPER, Documento) "
                ' Entries of electronic notes that carry a model. ModeloDocumento is required to
                ' be non-empty here, so the '55' fallback never applies in this query. The join
                ' needs all six key columns to match between the note and its electronic record.
                mySQL           = mySQL & " select n.CaixaEntrada, COD_MOD = isnull(ModeloDocumento,'55'), IND_OPER = '0', Documento = rtrim(convert(char(10), n.Numero)) + ' / ' + rtrim(n.Serie) + ' / ' + n.CNPJCPFEmitente "
                mySQL           = mySQL & " from	RFDNota1 n with (nolock), RFDNFE e with (nolock)"
                mySQL           = mySQL & " where	e.CaixaEntrada = n.CaixaEntrada"
                mySQL           = mySQL & " and e.CNPJCPFEmitente = n.CNPJCPFEmitente"
                mySQL           = mySQL & " and e.Serie = n.Serie"
                mySQL           = mySQL & " and e.Numero = n.Numero"
                mySQL           = mySQL & " and e.NumeroNFE = n.NumeroNFE"
                mySQL           = mySQL & " and e.ChaveAcessoNFE	= n.ChaveAcessoNFE"
                mySQL           = mySQL & " and isnull(n.ModeloDocumento,'') <> ''"
                ' A note is left out when RFDNFEEVE holds an event of either listed tpEvento for
                ' the same box and access key.
                mySQL           = mySQL & " and not exists (	select	1 from RFDNFEEVE v with (NOLOCK)"
                mySQL           = mySQL & "                   where	v.CaixaEntrada = n.CaixaEntrada "
                mySQL           = mySQL & "                   and v.ChaveAcessoNFE = n.ChaveAcessoNFE"
                mySQL           = mySQL & "                   and v.tpEvento	in ('210240', '210220'))"
                ' NOT IN also drops rows whose Status is null, because a comparison with null is
                ' never true.
                mySQL           = mySQL & " and e.Status			not in ('X', 'E', '5')"

                If Contexto = "S" Then
                    mySQL       = mySQL & " and n.CaixaEntrada = " & aspas(CaixaEntrada)
                ElseIf Contexto = "F" Then
                    mySQL       = mySQL & " and substring(n.CaixaEntrada, 1, 8) = " & aspas( Mid(CaixaEntrada, 1, 8) )
                End If

                ' Dates are sent as 'yyyy/MM/dd' text. The upper bound is the last day itself, so
                ' the range runs from day 1 through the last day of the month.
                mySQL           = mySQL & " and n.DataEntradaSaidaApuracao	>= " & aspas( Format( WDataInicial, "yyyy/MM/dd" ))
                mySQL           = mySQL & " and n.DataEntradaSaidaApuracao	<= " & aspas( Format( WDataFinal,   "yyyy/MM/dd" ))
                mySQL           = mySQL & " and n.DataHoraImpSPED is null"
                mySQL           = mySQL & " and n.TipoEntrada = 'X'"
                mySQL           = mySQL & " and isnull(n.UsuarioImpSPED,'') <> 'CANCELADA'"
                ' Replacing 'Ã' with 'A' means the marker excludes the note whether or not it is
                ' spelled with the tilde.
                mySQL           = mySQL & " and replace(isnull(n.UsuarioImpSPED,''),'Ã','A') <> 'NAO_GERA_SPED'"
                ' isnull turns a missing status into 'N', so only notes explicitly marked 'V' are
                ' listed.
                mySQL           = mySQL & " and isnull(StatusConsultaNFe, 'N') = 'V'"

                cm.CommandText  = mySQL
                cm.ExecuteNonQuery()

                mySQL           = "insert  #f (CaixaEntrada, COD_MOD, IND_OPER, Documento) "
                ' This second entry query takes notes whose ModeloDocumento is null or empty.
                ' Together with the first query's non-empty test, the pair splits the notes so
                ' that no note is inserted twice by them. A null model is reported as '55' and an
                ' empty one as ''.
                mySQL           = mySQL & " select n.CaixaEntrada, COD_MOD = isnull(ModeloDocumento,'55'), IND_OPER = '0', Documento = rtrim(convert(char(10), n.Numero)) + ' / ' + rtrim(n.Serie) + ' / ' + n.CNPJCPFEmitente "
                mySQL           = mySQL & " from	RFDNota1 n with (nolock), RFDNFE e with (nolock)"
                mySQL           = mySQL & " where	e.CaixaEntrada = n.CaixaEntrada"
                mySQL           = mySQL & " and e.CNPJCPFEmitente = n.CNPJCPFEmitente"
                mySQL           = mySQL & " and e.Serie = n.Serie"
                mySQL           = mySQL & " and e.Numero = n.Numero"
                mySQL           = mySQL & " and e.NumeroNFE = n.NumeroNFE"
                mySQL           = mySQL & " and e.ChaveAcessoNFE	= n.ChaveAcessoNFE"

                If Contexto = "S" Then
                    mySQL       = mySQL & " and e.CaixaEntrada = " & aspas(CaixaEntrada)
                ElseIf Contexto = "F" Then
                    mySQL       = mySQL & " and substring(e.CaixaEntrada, 1, 8) = " & aspas( Mid(CaixaEntrada, 1, 8) )
                End If

                mySQL           = mySQL & " and n.DataEntradaSaidaApuracao	>= " & aspas( Format( WDataInicial, "yyyy/MM/dd" ))
                mySQL           = mySQL & " and n.DataEntradaSaidaApuracao	<= " & aspas( Format( WDataFinal,   "yyyy/MM/dd" ))
                mySQL           = mySQL & " and n.TipoEntrada		= 'X'"
                mySQL           = mySQL & " and e.Status			not in ('X', 'E', '5')"
                ' Besides passing the status exclusion list, the note must have e.Status '4' or
                ' 'W', or be emitted by the box itself.
                mySQL           = mySQL & " and (e.Status           in ('4', 'W') or n.CNPJCPFEmitente = n.CaixaEntrada)"
                mySQL           = mySQL & " and isnull(n.ModeloDocumento,'') = ''"
                mySQL           = mySQL & " and		isnull(e.ChaveAcessoNFE,'') <> ''"
                mySQL           = mySQL & " and n.DataHoraImpSPED	is null"
                mySQL           = mySQL & " and isnull(n.UsuarioImpSPED,'') <> 'CANCELADA'"
                mySQL           = mySQL & " and replace(isnull(n.UsuarioImpSPED,''),'Ã','A') <> 'NAO_GERA_SPED'"
                mySQL           = mySQL & " and not exists (	select	1 from RFDNFEEVE v with (NOLOCK)"
                mySQL           = mySQL & "                   where	v.CaixaEntrada = n.CaixaEntrada "
                mySQL           = mySQL & "                   and v.ChaveAcessoNFE = n.ChaveAcessoNFE"
                mySQL           = mySQL & "                   and v.tpEvento	in ('210240', '210220'))"
                mySQL           = mySQL & " and isnull(StatusConsultaNFe, 'N') = 'V'"

                cm.CommandText  = mySQL
                cm.ExecuteNonQuery()

                mySQL           = "insert  #f (CaixaEntrada, COD_MOD, IND_OPER, Documento) "
                ' Outputs are selected by TipoSaida, and the month is checked against
                ' e.DataEmissao instead of the entry/apuration date. No event, model or
                ' consultation-status filter applies here.
                mySQL           = mySQL & " select n.CaixaEntrada, COD_MOD = isnull(ModeloDocumento,'55'), IND_OPER = '1', Documento = rtrim(convert(char(10), n.Numero)) + ' / ' + rtrim(n.Serie) + ' / ' + n.CNPJCPFEmitente "
                mySQL           = mySQL & " from	RFDNota1 n with (nolock), RFDNFE e with (nolock)"
                mySQL           = mySQL & " where	e.CaixaEntrada		= n.CaixaEntrada"
                mySQL           = mySQL & " and	e.CNPJCPFEmitente	= n.CNPJCPFEmitente"
                mySQL           = mySQL & " and	e.Serie				= n.Serie"
                mySQL           = mySQL & " and	e.Numero			= n.Numero"
                mySQL           = mySQL & " and	e.NumeroNFE			= n.NumeroNFE"
                mySQL           = mySQL & " and	e.ChaveAcessoNFE	= n.ChaveAcessoNFE"

                If Contexto = "S" Then
                    mySQL       = mySQL & " and e.CaixaEntrada = " & aspas(CaixaEntrada)
                ElseIf Contexto = "F" Then
                    mySQL       = mySQL & " and substring(e.CaixaEntrada, 1, 8) = " & aspas( Mid(CaixaEntrada, 1, 8) )
                End If

                mySQL           = mySQL & " and	e.DataEmissao		>= " & aspas( Format( WDataInicial, "yyyy/MM/dd" ))
                mySQL           = mySQL & " and	e.DataEmissao		<= " & aspas( Format( WDataFinal,   "yyyy/MM/dd" ))
                mySQL           = mySQL & " and	n.TipoSaida			= 'X'"
                mySQL           = mySQL & " and	e.Status			not in ('X', 'E', '5')"
                mySQL           = mySQL & " and   isnull(e.ChaveAcessoNFE,'') <> '' "
                mySQL           = mySQL & " and	n.DataHoraImpSPED	is null"
                mySQL           = mySQL & " and	isnull(n.UsuarioImpSPED,'') <> 'CANCELADA'"

                cm.CommandText  = mySQL
                cm.ExecuteNonQuery()

                'Documentos Conhecidos
                mySQL           = "insert  #f (CaixaEntrada, COD_MOD, IND_OPER, Documento) "
                ' Notes with no access key. Here the model falls back to '' instead of '55'.
                mySQL           = mySQL & " select n.CaixaEntrada, COD_MOD = isnull(ModeloDocumento,''), IND_OPER = '0', Documento = rtrim(convert(char(10), n.Numero)) + ' / ' + rtrim(n.Serie) + ' / ' + n.CNPJCPFEmitente "
                mySQL           = mySQL & " from	RFDNota1 n with (nolock)"
                mySQL           = mySQL & " where"
                mySQL           = mySQL & " isnull(n.ChaveAcessoNFE,'') = ''"
                If Contexto = "S" Then
                    mySQL       = mySQL & " and n.CaixaEntrada = " & aspas(CaixaEntrada)
                ElseIf Contexto = "F" Then
                    mySQL       = mySQL & " and substring(n.CaixaEntrada, 1, 8) = " & aspas( Mid(CaixaEntrada, 1, 8) )
                End If
                mySQL           = mySQL & " and n.DataEntradaSaidaApuracao	>= " & aspas( Format( WDataInicial, "yyyy/MM/dd" ))
                mySQL           = mySQL & " and n.DataEntradaSaidaApuracao	<= " & aspas( Format( WDataFinal,   "yyyy/MM/dd" ))
                mySQL           = mySQL & " and n.TipoEntrada		= 'X'"
                mySQL           = mySQL & " and n.DataHoraImpSPED	is null"
                mySQL           = mySQL & " and isnull(n.UsuarioImpSPED,'') <> 'CANCELADA'"

                cm.CommandText  = mySQL
                cm.ExecuteNonQuery()

                mySQL           = "insert  #f (CaixaEntrada, COD_MOD, IND_OPER, Documento) "
                ' Output counterpart of the key-less entry query, filtered by emission date
                ' instead of the apuration date.
                mySQL           = mySQL & " select n.CaixaEntrada, COD_MOD = isnull(ModeloDocumento,''), IND_OPER = '1', Documento = rtrim(convert(char(10), n.Numero)) + ' / ' + rtrim(n.Serie) + ' / ' + n.CNPJCPFEmitente "
                mySQL           = mySQL & " from	RFDNota1 n with (nolock)"
                mySQL           = mySQL & " where "
                mySQL           = mySQL & " isnull(n.ChaveAcessoNFE,'') = '' "

                If Contexto = "S" Then
                    mySQL       = mySQL & " and n.CaixaEntrada = " & aspas(CaixaEntrada)
                ElseIf Contexto = "F" Then
                    mySQL       = mySQL & " and substring(n.CaixaEntrada, 1, 8) = " & aspas( Mid(CaixaEntrada, 1, 8) )
                End If

                mySQL           = mySQL & " and	n.DataEmissao		>= " & aspas( Format( WDataInicial, "yyyy/MM/dd" ))
                mySQL           = mySQL & " and	n.DataEmissao		<= " & aspas( Format( WDataFinal,   "yyyy/MM/dd" ))
                mySQL           = mySQL & " and	n.TipoSaida			= 'X'"
                mySQL           = mySQL & " and	n.DataHoraImpSPED	is null"
                mySQL           = mySQL & " and	isnull(n.UsuarioImpSPED,'') <> 'CANCELADA'"

                cm.CommandText  = mySQL
                cm.ExecuteNonQuery()

                'CT_es
                mySQL           = "insert  #f (CaixaEntrada, COD_MOD, IND_OPER, Documento) "
                ' For CT-e the direction comes from the emitter. When the emitter differs from the
                ' box the row is an entry '0', and the next query lists emitter = box as output
                ' '1'. Example: box "A" with emitter "B" is an entry.
                mySQL           = mySQL & " select n.CaixaEntrada, COD_MOD = ModeloCT, IND_OPER = '0', Documento = rtrim(convert(char(10), n.Numero)) + ' / ' + rtrim(n.Serie) + ' / ' + n.CNPJCPFEmitente "
                mySQL           = mySQL & " from	RFDCTE n with (NOLOCK)"
                mySQL           = mySQL & " where isnull(n.ChaveAcessoCTE,'') <> '' "
                mySQL           = mySQL & " and	n.CNPJCPFEmitente <> n.CaixaEntrada"
                mySQL           = mySQL & " and	n.DataHoraImpSPED	is null"
                mySQL           = mySQL & " and	isnull(n.UsuarioImpSPED,'') <> 'CANCELADA'"
                ' Rows with a null CodigoResposta also fail this test, for the same reason as the
                ' NOT IN filters.
                mySQL           = mySQL & " and	n.CodigoResposta    <> '101'"

                If Contexto = "S" Then
                    mySQL       = mySQL & " and n.CaixaEntrada = " & aspas(CaixaEntrada)
                ElseIf Contexto = "F" Then
                    mySQL       = mySQL & " and substring(n.CaixaEntrada, 1, 8) = " & aspas( Mid(CaixaEntrada, 1, 8) )
                End If

                mySQL           = mySQL & " and	n.DataEmissao		>= " & aspas( Format( WDataInicial, "yyyy/MM/dd" ))
                mySQL           = mySQL & " and	n.DataEmissao		<= " & aspas( Format( WDataFinal,   "yyyy/MM/dd" ))
                ' CT-e rows require StatusConsultaNFe 'S', where notes require 'V'.
                mySQL           = mySQL & " and	isnull(n.StatusConsultaNFe, 'N') = 'S'"

                cm.CommandText  = mySQL
                cm.ExecuteNonQuery()

                mySQL           = "insert  #f (CaixaEntrada, COD_MOD, IND_OPER, Documento) "
                mySQL           = mySQL & " select n.CaixaEntrada, COD_MOD = ModeloCT, IND_OPER = '1', Documento = rtrim(convert(char(10), n.Numero)) + ' / ' + rtrim(n.Serie) + ' / ' + n.CNPJCPFEmitente "
                mySQL           = mySQL & " from	RFDCTE n with (NOLOCK)"
                mySQL           = mySQL & " where isnull(n.ChaveAcessoCTE,'') <> '' "
                mySQL           = mySQL & " and	n.CNPJCPFEmitente = n.CaixaEntrada"
                mySQL           = mySQL & " and	n.DataHoraImpSPED	is null"
                mySQL           = mySQL & " and	isnull(n.UsuarioImpSPED,'') <> 'CANCELADA'"
                mySQL           = mySQL & " and	n.CodigoResposta    <> '101'"

                If Contexto = "S" Then
                    mySQL       = mySQL & " and n.CaixaEntrada = " & aspas(CaixaEntrada)
                ElseIf Contexto = "F" Then
                    mySQL       = mySQL & " and substring(n.CaixaEntrada, 1, 8) = " & aspas( Mid(CaixaEntrada, 1, 8) )
                End If

                mySQL           = mySQL & " and	n.DataEmissao		>= " & aspas( Format( WDataInicial, "yyyy/MM/dd" ))
                mySQL           = mySQL & " and	n.DataEmissao		<= " & aspas( Format( WDataFinal,   "yyyy/MM/dd" ))
                mySQL           = mySQL & " and	isnull(n.StatusConsultaNFe, 'N') = 'S'"

                cm.CommandText  = mySQL
                cm.ExecuteNonQuery()


                'NFS
                mySQL           = "select a.Identificacao, a.NroFabricacao, a.DataMovimento, SeqRecepcao = max(a.SeqRecepcao)"
                ' #t keeps, for each Identificacao/NroFabricacao/DataMovimento, the highest
                ' SeqRecepcao among files that pass the situation tests. SELECT INTO creates the
                ' table on this connection.
                mySQL           = mySQL & " into	#t"
                mySQL           = mySQL & " from RFDArquivos a WITH (nolock) "

                If Contexto = "S" Then
                    mySQL       = mySQL & " where a.Identificacao = " & aspas(CaixaEntrada)
                ElseIf Contexto = "F" Then
                    mySQL       = mySQL & " where substring(a.Identificacao, 1, 8) = " & aspas( Mid(CaixaEntrada, 1, 8) )
                Else
                    ' This query has no WHERE of its own, so each branch opens it. The fallback "1
                    ' = 1" lets the following "and" clauses attach.
                    mySQL       = mySQL & " where 1 = 1"
                End If
                mySQL           = mySQL & " and a.DataMovimento >= " & aspas( Format( WDataInicial, "yyyy/MM/dd" ))
                mySQL           = mySQL & " and a.DataMovimento <= " & aspas( Format( WDataFinal,   "yyyy/MM/dd" ))
                mySQL           = mySQL & " and isnull(a.NroFabricacao,'') <> ''"
                mySQL           = mySQL & " and ("
                ' Example: VisaoSitSPED 'V' with UltimaMensagemSefaz starting "104" qualifies,
                ' while 'V' with any other first three characters does not. 'B' qualifies whatever
                ' the message.
                mySQL           = mySQL & " ( VisaoSitSPED = 'V' and substring(a.UltimaMensagemSefaz,1,3) in ( '104', '124' ) )"
                mySQL           = mySQL & " or VisaoSitSPED = 'B' )"
                ' Files whose LogAuditoriaJust contains the text '(11' are left out. isnull makes
                ' a null log count as not containing it.
                mySQL           = mySQL & " and charindex( '(11' , isnull(LogAuditoriaJust,'') ) = 0"
                mySQL           = mySQL & " group by a.Identificacao, a.NroFabricacao, a.DataMovimento"

                cm.CommandText  = mySQL
                cm.ExecuteNonQuery()

                mySQL           = "insert  #f (CaixaEntrada, COD_MOD, IND_OPER, Documento) "
                ' These rows are reported as model '2D' output. Documento is fabrication number /
                ' SeqRecepcao / movement date in dd/mm/yyyy.
                mySQL           = mySQL & " select a.Identificacao, COD_MOD = '2D', IND_OPER = '1', Documento = a.NroFabricacao + ' / ' + rtrim(convert(char(6), a.SeqRecepcao)) + ' / ' + CONVERT(char(10), a.DataMovimento, 103) "
                mySQL           = mySQL & "  from RFDArquivos a WITH (nolock)"

                If Contexto = "S" Then
                    mySQL       = mySQL & " where a.Identificacao = " & aspas(CaixaEntrada)
                ElseIf Contexto = "F" Then
                    mySQL       = mySQL & " where substring(a.Identificacao, 1, 8) = " & aspas( Mid(CaixaEntrada, 1, 8) )
                Else
                    mySQL       = mySQL & " where 1 = 1"
                End If
                mySQL           = mySQL & " and a.DataMovimento >= " & aspas( Format( WDataInicial, "yyyy/MM/dd" ))
                mySQL           = mySQL & " and a.DataMovimento <= " & aspas( Format( WDataFinal,   "yyyy/MM/dd" ))
                mySQL           = mySQL & " and isnull(a.NroFabricacao,'') <> ''"
                mySQL           = mySQL & " and a.DataHoraImpSPED	is null"
                mySQL           = mySQL & " and ("
                mySQL           = mySQL & " ( VisaoSitSPED = 'V' and substring(a.UltimaMensagemSefaz,1,3) in ( '104', '124' ) )"
                mySQL           = mySQL & " or VisaoSitSPED = 'C'"
                mySQL           = mySQL & " or VisaoSitSPED = 'B' )"
                mySQL           = mySQL & " and charindex( '(11' , isnull(LogAuditoriaJust,'') ) = 0"
                ' The exists ties each row to the highest sequence in #t. Example: with receptions
                ' 3 and 5 of the same file and day, only 5 can be listed. If 5 already has
                ' DataHoraImpSPED, nothing is listed for that file and day, even though 3 has
                ' none.
                mySQL           = mySQL & " and exists (select 1 from #t with (NOLOCK)"
                mySQL           = mySQL & " where	#t.Identificacao = a.Identificacao "
                mySQL           = mySQL & " and #t.NroFabricacao = a.NroFabricacao "
                mySQL           = mySQL & " and #t.DataMovimento = a.DataMovimento "
                mySQL           = mySQL & " and #t.SeqRecepcao = a.SeqRecepcao  )"

                cm.CommandText  = mySQL
                cm.ExecuteNonQuery()

                'SAT
                mySQL           = "insert  #f (CaixaEntrada, COD_MOD, IND_OPER, Documento) "
                ' Documento is the SAT serial / number, with no date part.
                mySQL           = mySQL & " select n.CaixaEntrada, COD_MOD = '59', IND_OPER = '1', Documento = n.nserieSAT + ' / ' + rtrim(convert(varchar(10), n.NumeroNFE)) "
                mySQL           = mySQL & " from	RFDSAT n with (NOLOCK)"
                mySQL           = mySQL & " where n.DataHoraImpSPED	is null"
                mySQL           = mySQL & " and	isnull(n.UsuarioImpSPED,'') <> 'CANCELADA'"
                mySQL           = mySQL & " and	n.Status not in ('X')"

                If Contexto = "S" Then
                    mySQL       = mySQL & " and n.CaixaEntrada = " & aspas(CaixaEntrada)
                ElseIf Contexto = "F" Then
                    mySQL       = mySQL & " and substring(n.CaixaEntrada, 1, 8) = " & aspas( Mid(CaixaEntrada, 1, 8) )
                End If

                mySQL           = mySQL & " and	n.DataEmissao		>= " & aspas( Format( WDataInicial, "yyyy/MM/dd" ))
                mySQL           = mySQL & " and	n.DataEmissao		<= " & aspas( Format( WDataFinal,   "yyyy/MM/dd" ))

                cm.CommandText  = mySQL
                cm.ExecuteNonQuery()


                'NFC
                mySQL           = "insert  #f (CaixaEntrada, COD_MOD, IND_OPER, Documento) "
                ' NFC rows use model '65'. Neither the SAT nor the NFC query checks a consultation
                ' status.
                mySQL           = mySQL & " select n.CaixaEntrada, COD_MOD = '65', IND_OPER = '1', Documento = rtrim(convert(varchar(15), n.NumeroNFE)) + ' / ' + rtrim(n.Serie) + ' / ' + CONVERT(char(10), n.DataEmissao, 103) "
                mySQL           = mySQL & " from RFDNFC n with (NOLOCK)"
                mySQL           = mySQL & " where n.DataHoraImpSPED	is null"
                mySQL           = mySQL & " and	isnull(n.UsuarioImpSPED,'') <> 'CANCELADA'"
                mySQL           = mySQL & " and	n.Status not in ('X')"

                If Contexto = "S" Then
                    mySQL       = mySQL & " and n.CaixaEntrada = " & aspas(CaixaEntrada)
                ElseIf Contexto = "F" Then
                    mySQL       = mySQL & " and substring(n.CaixaEntrada, 1, 8) = " & aspas( Mid(CaixaEntrada, 1, 8) )
                End If

                mySQL           = mySQL & " and	n.DataEmissao		>= " & aspas( Format( WDataInicial, "yyyy/MM/dd" ))
                mySQL           = mySQL & " and	n.DataEmissao		<= " & aspas( Format( WDataFinal,   "yyyy/MM/dd" ))

                cm.CommandText  = mySQL
                cm.ExecuteNonQuery()

                ' Same two-pass read as for #c: detail lines first, grouped counts after.
                mySQL           = "select CaixaEntrada, COD_MOD, IND_OPER, Documento from #f with (NOLOCK)"
                mySQL           = mySQL & " order by CaixaEntrada, COD_MOD, IND_OPER, Documento"

                cm.CommandText  = mySQL
                sr              = cm.ExecuteReader
                While sr.Read

                    If Contexto = "F" Then Msg2             = Msg2 & "CaixaEntrada = " & sr.Item("CaixaEntrada").ToString.Trim & " - "

                    ' This block's labels differ from the first block's ("Mod =", the full words
                    ' "Entrada"/"Saída", and no "Tipo ="), so the two sections do not read the
                    ' same.
                    Msg2        = Msg2 & "Mod = " & sr.Item("COD_MOD").ToString.Trim & " / "
                    Msg2        = Msg2 & IIf( sr.Item("IND_OPER").ToString.Trim = "0", "Entrada", "Saída" ) & " - "

                    Msg2        = Msg2 & "Documento = " & sr.Item("Documento").ToString.Trim & vbNewLine
                End While
                sr.close


                mySQL           = "select CaixaEntrada, COD_MOD, IND_OPER, Qtde = count(*) from #f with (NOLOCK)"
                mySQL           = mySQL & " group by CaixaEntrada, COD_MOD, IND_OPER"
                mySQL           = mySQL & " order by CaixaEntrada, COD_MOD, IND_OPER"

                cm.CommandText  = mySQL
                sr              = cm.ExecuteReader
                While sr.Read

                    If Contexto = "F" Then Msg2Resumo     = Msg2Resumo & "CaixaEntrada = " & sr.Item("CaixaEntrada").ToString.Trim & " - "

                    Msg2Resumo  = Msg2Resumo & "Mod = " & sr.Item("COD_MOD").ToString.Trim & " / "
                    Msg2Resumo  = Msg2Resumo & IIf( sr.Item("IND_OPER").ToString.Trim = "0", "Entrada", "Saída" ) & " - "

                    Msg2Resumo  = Msg2Resumo & "Qtde = " & sr.Item("Qtde").ToString.Trim & vbNewLine
                End While
                sr.close

            End If


            ' "Length = 0 = False" evaluates left to right, so each test is true when the text is
            ' not blank. The report, headings included, is written only when at least one summary
            ' has lines; otherwise "" is returned.
            If Msg2Resumo.Trim.Length = 0 = False Or _
               Msg1Resumo.Trim.Length = 0 = False Then

                BuscaMSG = "====================================================================================================================" & vbNewLine
                BuscaMSG = BuscaMSG & "NÃO CONFORMIDADE DE DOCUMENTOS PARA O PROCESSAMENTO" & vbNewLine
                BuscaMSG = BuscaMSG & "====================================================================================================================" & vbNewLine
                BuscaMSG = BuscaMSG & vbNewLine

                ' Summaries are written first and details after. Each row of #c or #f produces
                ' both a detail line and a share of a summary line, so a non-empty summary always
                ' has a matching detail section.
                If Msg1Resumo.Trim.Length = 0 = False Then
                    BuscaMSG = BuscaMSG & "Documentos Em Status 'NÃO CORRETOS NA ESCRITURAÇÃO'" & vbNewLine
                    BuscaMSG = BuscaMSG & "--------------------------------------------------------------------------------------------------------------------" & vbNewLine
                    BuscaMSG = BuscaMSG & Msg1Resumo & vbNewLine
                End If

                If Msg2Resumo.Trim.Length = 0 = False Then
                    BuscaMSG = BuscaMSG & "Documentos Na Condição de 'NÃO IMPORTADOS PARA ESCRITURAÇÃO'" & vbNewLine
                    BuscaMSG = BuscaMSG & "--------------------------------------------------------------------------------------------------------------------" & vbNewLine
                    BuscaMSG = BuscaMSG & Msg2Resumo & vbNewLine
                End If

                BuscaMSG = BuscaMSG & vbNewLine
                BuscaMSG = BuscaMSG & "====================================================================================================================" & vbNewLine
                BuscaMSG = BuscaMSG & "DETALHAMENTO DAS INFORMAÇÕES ACIMA" & vbNewLine
                BuscaMSG = BuscaMSG & "====================================================================================================================" & vbNewLine
                BuscaMSG = BuscaMSG & vbNewLine

                If Msg1.Trim.Length = 0 = False Then
                    BuscaMSG = BuscaMSG & "Documentos 'NÃO CORRETOS NA ESCRITURAÇÃO' por Modelo/Tipo:" & vbNewLine
                    BuscaMSG = BuscaMSG & "--------------------------------------------------------------------------------------------------------------------" & vbNewLine
                    BuscaMSG = BuscaMSG & Msg1 & vbNewLine
                End If

                If Msg2.Trim.Length = 0 = False Then
                    BuscaMSG = BuscaMSG & "Documentos 'NÃO IMPORTADOS PARA ESCRITURAÇÃO' por Modelo/Tipo:" & vbNewLine
                    BuscaMSG = BuscaMSG & "-----------------------------------------------------------------------------------------------------------------------" & vbNewLine
                    BuscaMSG = BuscaMSG & Msg2 & vbNewLine
                End If

            End If

        Catch ex As System.Data.OleDb.OleDbException

            ' The message box reports the error and execution continues to Finally. BuscaMSG is
            ' still "" at this point, because it is filled only after every query has run.
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")

        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")

        Finally

            'Encerra a Conexão Com o Banco de Dados
            If cn.State = ConnectionState.Open Then cn.Close()

        End Try

        ' Runs after Finally has closed the connection, and is also reached after a caught error.
        Return BuscaMSG

    End Function

End Class
