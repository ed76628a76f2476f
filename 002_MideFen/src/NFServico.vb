' Reads service-invoice data for one CaixaEntrada, year and month from the CENTRALIZADOR database.
' The constructor must run first: it stores the connection strings and the zero-padded ANO and
' MES, and binds the shared command to the shared connection. VerificaCompetenciaFechadaNFServico
' opens its own connection and returns the period's status. PopulaNFTS and PopulaNFSe run the same
' document query, joined with payer and participant data, into a caller's DataSet, filtering on
' IND_OPER '0' or '1'; PopulaNFTS also restricts rows to the numbers in ListaDoctos. Both reuse
' the shared DB, cmd and SQL fields, so calls on one instance must not overlap.
Imports System.Data.OleDb
Imports System.Data.SqlClient

Partial Public Class NFServico
    Dim Funcoes As TORROREXMonitorFuncoes = New TORROREXMonitorFuncoes
    ''' <summary>
    ''' Shared connection for both Popula methods. The constructor points it at CENTRALIZADOR, and
    ''' each call opens it and closes it in its Finally block.
    ''' </summary>
    Dim DB As OleDbConnection = New OleDbConnection()
    ''' <summary>
    ''' Shared command reused by both Popula methods. Its parameters are cleared before and after
    ''' each query so values from one call never reach the next.
    ''' </summary>
    Dim cmd As OleDbCommand = New OleDbCommand()
    Dim objTran As OleDbTransaction
    Dim DataSet As DataSet = New Data.DataSet
    Dim dtAdapter As New OleDbDataAdapter()
    Dim RS As OleDbDataReader
    ''' <summary>
    ''' Holds the SELECT text being built. Each Popula call overwrites it from the start rather than
    ''' appending.
    ''' </summary>
    Dim SQL As String
    Private ConnectionStringSPED As String = ""
    Private ConnectionStringCENTRALIZADOR As String = ""
    Private ConnectionStringMYGASGER As String = ""
    ''' <summary>
    ''' CaixaEntrada, ANO and MES are the first three positional parameters of every Popula query.
    ''' </summary>
    Public CaixaEntrada As String = ""
    Public ANO As String = ""
    Public MES As String = ""
    Public TSPED As String = "N"
    Public PRD As String = "N"
    Public IND_OPER As String = ""
    Public IND_EMIT As String = ""
    Public COD_PART As String = ""
    Public COD_SIT As String = ""
    Public SER As String = ""
    Public OSUB As String = ""
    Public NUM_DOC As String = ""
    Public CHV_NFSE As String = ""
    Public Discriminacao As String = ""
    Public DT_DOC As String = ""
    Public DT_EXE_SERV As String = ""
    Public DT_PGTO As String = ""
    Public VL_DOC As String = ""
    Public IND_PGTO As String = ""
    Public VL_DESC As String = ""
    Public VL_BC_PIS As String = ""
    Public VL_PIS As String = ""
    Public VL_BC_COFINS As String = ""
    Public VL_COFINS As String = ""
    Public VL_PIS_RET As String = ""
    Public VL_COFINS_RET As String = ""
    Public VL_IRRF_RET As String = ""
    Public VL_INSS_RET As String = ""
    Public VL_CSLL_RET As String = ""
    Public VL_ISS As String = ""
    Public ISS_RET As String = ""
    Public OrigemInformacao As String = ""
    Public TipoRetencao As String = ""
    Public Aliq_ISS As String = ""
    Public Cod_Servico As String = ""
    Public NUM_ITEM As String = ""
    Public COD_ITEM As String = ""
    Public DESCR_COMPL As String = ""
    Public VL_ITEM As String = ""
    Public VL_DESC_ITEM As String = ""
    Public NAT_BC_CRED As String = ""
    Public IND_ORIG_CRED As String = ""
    Public CST_PIS As String = ""
    Public VL_BC_PIS_ITEM As String = ""
    Public VL_PIS_ITEM As String = ""
    Public ALIQ_PIS As String = ""
    Public CST_COFINS As String = ""
    Public VL_BC_COFINS_ITEM As String = ""
    Public ALIQ_COFINS As String = ""
    Public VL_COFINS_ITEM As String = ""
    Public COD_CTA As String = ""
    Public COD_CCUS As String = ""
    Public CodContribuicao As String = ""
    Public NatRecPIS As String = ""
    Public NatRecCOFINS As String = ""
    Public CodCred As String = ""
    Public COD_ATIV_ECON As String = ""
    Public RazaoSocial As String = ""
    Public Endereco As String = ""
    Public Numero As String = ""
    Public Bairro As String = ""
    Public CodMunicipio As String = ""
    Public CodPais As String = ""
    Public IE As String = ""
    Public Suframa As String = ""
    Public COMPL As String = ""
    Public UFPart As String = ""
    Public ListaParticipantes As String = ""
    ''' <summary>
    ''' Comma-separated document numbers for PopulaNFTS. Each item is either single-quoted text,
    ''' with an embedded quote written twice, or a plain decimal number. At least one valid item is
    ''' required.
    ''' </summary>
    Public ListaDoctos As String = ""

    ''' <summary>
    ''' Sets the instance state that every query depends on. It must complete before any Popula
    ''' call.
    ''' </summary>
    Sub New(ByVal _ConnectionStringMYGASGER As String, _
            ByVal _ConnectionStringCENTRALIZADOR As String, _
            ByVal _ConnectionStringSPED As String, _
            ByVal _Ano As String, _
            ByVal _Mes As String, _
            ByVal _CaixaEntrada As String, _
            ByVal _TSPED As String)

        ConnectionStringSPED = _ConnectionStringSPED
        ConnectionStringCENTRALIZADOR = _ConnectionStringCENTRALIZADOR
        ConnectionStringMYGASGER = _ConnectionStringMYGASGER
        ' Val reads the leading number and Format pads it, so MES "5" becomes "05" and ANO "2024"
        ' stays "2024". Text with no leading digits gives 0, which becomes "0000" or "00".
        ANO = Format(Val(_ANO), "0000")
        MES = Format(Val(_MES), "00")
        CaixaEntrada = _CaixaEntrada
        TSPED = _TSPED
        ' Binding cmd to DB here lets the Popula methods just set CommandText and parameters
        ' before running.
        DB.ConnectionString = ConnectionStringCENTRALIZADOR
        cmd.Connection = DB
    End Sub

    ''' <summary>
    ''' Returns the stored StatusNFServico for the given period, or 'A' when that column is null.
    ''' The arguments, not the instance fields, filter the query. With no declared return type the
    ''' result is an Object.
    ''' </summary>
    Public Function VerificaCompetenciaFechadaNFServico(ByVal CaixaEntrada As String, _
                                                 ByVal Ano As String, _
                                                 ByVal Mes As String)

        ' Uses its own connection, not the shared DB, so it does not disturb the Popula methods'
        ' connection state.
        Dim conx As New OleDbConnection
        Dim mCommand As New OleDbCommand

        Try

            conx.ConnectionString = ConnectionStringCENTRALIZADOR

            If conx.State = ConnectionState.Closed Then conx.Open()

            Dim SSQL As String = ""
            SSQL = "SELECT"
            SSQL += " StatusNFServico = isnull(StatusNFServico, 'A')"
            SSQL += " from TORROREXGadGetCompetencia "
            SSQL += " WHERE CaixaEntrada = ?"
            SSQL += " AND ANO  = ?"
            SSQL += " AND MES = ?"

            mCommand.Connection = conx
            mCommand.CommandText = SSQL
            ' OleDb binds the ? placeholders by position and ignores these names, so the three
            ' values must be added in WHERE-clause order. A Nothing argument is sent as an empty
            ' string.
            mCommand.Parameters.AddWithValue("CaixaEntrada", If(CaixaEntrada, ""))
            mCommand.Parameters.AddWithValue("ANO", If(Ano, ""))
            mCommand.Parameters.AddWithValue("MES", If(Mes, ""))
            ' ExecuteScalar yields the first column of the first row, or Nothing when no
            ' competence row matches.
            Dim Competencia = mCommand.ExecuteScalar()

            Return Competencia

        Catch exSQL As OleDbException

            ' Errors come back as an empty string, which differs from the Nothing returned when no
            ' row exists.
            Return ""

        Catch ex As Exception

            Return ""

        Finally

            If conx.State = ConnectionState.Open Then conx.Close()

        End Try

    End Function

    ''' <summary>
    ''' Fills dtNF with the period's IND_OPER '0' documents whose NUM_DOC is in ListaDoctos, ordered
    ''' by series and number. Every failure reaches the caller as a plain Exception carrying only a
    ''' prefixed message.
    ''' </summary>
    Public Sub PopulaNFTS(ByRef dtNF As System.Data.DataSet)

        Try

            If Not dtNF Is Nothing Then
                ' Clearing first makes repeated calls replace the rows instead of adding to them.
                dtNF.Clear()
            End If

            If DB.State = ConnectionState.Closed Then DB.Open()

            SQL = "SELECT"
            SQL += " e.InscricaoMunicipal,  "
            ' A payer identification of length 11 maps to '1' and length 14 maps to '2'. Any other
            ' length, including null, falls to '3'.
            SQL += " Indicador = case	LEN(e.Identificacao) when 11 then '1' when 14 then '2' else '3' end,  "
            SQL += " e.Identificacao,  "
            SQL += " e.Nome,  "
            ' Tests run on the uppercased address, and the first matching WHEN wins. For example,
            ' "AV PAULISTA" gives 'AV.', while "RUA DA PRACA" gives 'PCA' because the PC tests
            ' come before the RUA test. No match gives three spaces.
            SQL += " TipoEnderecoTomador = case  "
            SQL += " 					when CHARINDEX('Av.', UPPER(e.Endereco)) > 0 OR CHARINDEX('AVENIDA', UPPER(e.Endereco)) > 0 or CHARINDEX('AV ', UPPER(e.Endereco)) > 0 then 'AV.'	"
            SQL += "					when CHARINDEX('ROD.', UPPER(e.Endereco)) > 0 OR CHARINDEX('RODOVIA', UPPER(e.Endereco)) > 0 or CHARINDEX('ROD ', UPPER(e.Endereco)) > 0 then 'ROD'	"
            SQL += "					when CHARINDEX('PC ', UPPER(e.Endereco)) > 0 OR CHARINDEX('PC.', UPPER(e.Endereco)) > 0 OR CHARINDEX('PRACA', UPPER(e.Endereco)) > 0 or CHARINDEX('PCA', UPPER(e.Endereco)) > 0 then 'PCA' "
            SQL += "					when CHARINDEX('AL ', UPPER(e.Endereco)) > 0 OR CHARINDEX('AL.', UPPER(e.Endereco)) > 0 OR CHARINDEX('ALAMEDA', UPPER(e.Endereco)) > 0 then 'AL.'"
            SQL += "					when CHARINDEX('EST ', UPPER(e.Endereco)) > 0 OR CHARINDEX('EST.', UPPER(e.Endereco)) > 0 OR CHARINDEX('ESTRADA', UPPER(e.Endereco)) > 0 then 'EST'				"
            SQL += "					when CHARINDEX('R:', UPPER(e.Endereco)) > 0 OR CHARINDEX('R.', UPPER(e.Endereco)) > 0 OR CHARINDEX('RUA', UPPER(e.Endereco)) > 0 or CHARINDEX('R ', UPPER(e.Endereco)) > 0 then 'RUA' "
            SQL += " else '   ' end, "
            SQL += " e.Endereco, "
            SQL += " e.Nro,  "
            SQL += " e.Complemento,  "
            SQL += " e.Bairro, "
            SQL += " e.Cidade, "
            SQL += " e.UF, "
            SQL += " e.CEP, "
            SQL += " e.email, "
            ' The first day of the period is written into the SQL as a yyyyMMdd literal.
            SQL += " DataInicio = '" & Format(CDate(("01" + "-" + MES + "-" + ANO)), "yyyyMMdd") & "', "
            ' ANO and MES are converted from strings here, so both must hold numbers. For example,
            ' "2024" and "02" give 29 and so UltimoDia "20240229".
            Dim UltimoDiaMes As String = System.DateTime.DaysInMonth(ANO, MES).ToString & "-" & MES & "-" & ANO
            Dim UltimoDia As String = Format(CDate(("" & UltimoDiaMes & "")), "yyyyMMdd")
            ' This is today's date, in the same yyyyMMdd form.
            Dim DataAtualFim As String = Format(System.DateTime.Now, "yyyyMMdd")

            ' Both strings are fixed-width yyyyMMdd, so comparing them as text gives date order.
            ' DataFim becomes today's date while the period month has not yet ended, and the
            ' month's last day otherwise.
            If UltimoDia > DataAtualFim Then
                ' For example, with period 2024-02 and today 20240215, 20240229 is greater, so
                ' DataFim is 20240215. For period 2024-01, 20240131 is not greater, so the month
                ' end is used.
                SQL += " DataFim = '" & DataAtualFim & "', "
            Else
                SQL += " DataFim = '" & Format(CDate(("" & System.DateTime.DaysInMonth(ANO, MES).ToString & "-" & MES & "-" & ANO & "")), "yyyyMMdd") & "', "
            End If

            SQL += " a.SER, "
            SQL += " a.NUM_DOC, "
            SQL += " a.DT_DOC, "
            ' This CASE has no ELSE, so any status other than '00' or '02' comes back as NULL.
            SQL += " COD_SIT = case	a.COD_SIT"
            SQL += "				when '00' then 'N'"
            SQL += "				when '02' then 'C' end,"
            SQL += " VL_DOC,"
            SQL += " VL_DEDUCOES = 0,"
            SQL += " CodigoServicoSP,"
            SQL += " Cod_Servico,"
            SQL += " Aliq_ISS,"
            SQL += " VL_ISS, "
            ' The raw retention value is kept as ISS_RETVal before the name ISS_RET is reused for
            ' a flag. A positive value gives '1'; zero, a negative value or null gives '2'.
            SQL += " ISS_RETVal = ISS_RET, "
            SQL += " ISS_RET = case    when isnull(ISS_RET, 0.00) > 0 then '1'"
            SQL += "                   else '2' end,"
            SQL += " IndicadorPart = case	LEN(COD_PART)"
            SQL += "					when 11 then '1'"
            SQL += "					when 14 then '2'"
            SQL += "					else '3' end,"
            SQL += " COD_PART,"
            ' The participant's municipal registration is returned only for UF 'SP'. Any other UF,
            ' or no matching participant, gives an empty string.
            SQL += " InscricaoMunicipalPart = case p.UF"
            SQL += "									when 'SP' then p.InscricaoMunicipal"
            SQL += "									else '' end,"
            SQL += " p.razaosocial,"
            SQL += " EnderecoPart = p.Endereco,"
            SQL += " TipoEnderecoPart = case "
            SQL += "					when CHARINDEX('Av.', UPPER(p.Endereco)) > 0 OR CHARINDEX('AVENIDA', UPPER(p.Endereco)) > 0 or CHARINDEX('AV ', UPPER(p.Endereco)) > 0 then 'AV.'"
            SQL += "					when CHARINDEX('ROD.', UPPER(p.Endereco)) > 0 OR CHARINDEX('RODOVIA', UPPER(p.Endereco)) > 0 or CHARINDEX('ROD ', UPPER(p.Endereco)) > 0 then 'ROD'"
            SQL += "					when CHARINDEX('PC ', UPPER(p.Endereco)) > 0 OR CHARINDEX('PC.', UPPER(p.Endereco)) > 0 OR CHARINDEX('PRACA', UPPER(p.Endereco)) > 0 or CHARINDEX('PCA', UPPER(p.Endereco)) > 0 then 'PCA'"
            SQL += "					when CHARINDEX('AL ', UPPER(p.Endereco)) > 0 OR CHARINDEX('AL.', UPPER(p.Endereco)) > 0 OR CHARINDEX('ALAMEDA', UPPER(p.Endereco)) > 0 then 'AL.'"
            SQL += "					when CHARINDEX('EST ', UPPER(p.Endereco)) > 0 OR CHARINDEX('EST.', UPPER(p.Endereco)) > 0 OR CHARINDEX('ESTRADA', UPPER(p.Endereco)) > 0 then 'EST'"
            SQL += "					when CHARINDEX('R:', UPPER(p.Endereco)) > 0 OR CHARINDEX('R.', UPPER(p.Endereco)) > 0 OR CHARINDEX('RUA', UPPER(p.Endereco)) > 0 or CHARINDEX('R ', UPPER(p.Endereco)) > 0 then 'RUA' "
            SQL += "					else '   '"
            SQL += "					end,"
            SQL += " NroPart = p.Nro,"
            SQL += " ComplementoPart = p.Complemento,"
            SQL += " bairroPart = p.bairro, "
            SQL += " CidadePart = p.Cidade,"
            SQL += " UFPart = p.UF, "
            SQL += " CEPPart = p.CEP, "
            SQL += " emailPart = p.email,"
            SQL += " A170_DESCR_COMPL"
            ' NOLOCK reads Buffer_A100 without shared locks, so rows that another transaction is
            ' still writing can be returned. The left joins keep documents that have no
            ' participant or payer match, with nulls in those columns.
            SQL += " FROM Buffer_A100 a (nolock) "
            SQL += " left join Participante p on (a.COD_PART = p.CnpjCPF) "
            SQL += " left join TORROREXCaixaEntrada e on (a.CaixaEntrada = e.Identificacao)"

            SQL += " WHERE CaixaEntrada = ?"
            SQL += " AND ANO  = ?"
            SQL += " AND MES = ?"
            ' IND_OPER '0' separates these documents from those read by PopulaNFSe, which uses
            ' '1'.
            SQL += " AND IND_OPER = '0'"
            ' An invalid item throws here, inside the Try. An empty ListaDoctos splits into one
            ' empty item that fails both tests, so the call throws.
            Dim ValoresDoctos As System.Collections.Generic.List(Of Object) = ValoresListaDoctos()
            ' Adds one placeholder per value, so three values give "NUM_DOC in (?, ?, ?)". The
            ' values themselves never enter the SQL text.
            SQL += " AND NUM_DOC in (" & String.Join(", ", ValoresDoctos.ConvertAll(Of String)(Function(v) "?")) & ")"

            SQL += " ORDER BY SER, NUM_DOC"

            cmd.CommandText = SQL
            cmd.Parameters.Clear()
            ' Parameter order must match the placeholders: CaixaEntrada, ANO, MES, then each
            ' ListaDoctos value in list order.
            cmd.Parameters.AddWithValue("CaixaEntrada", If(CaixaEntrada, ""))
            cmd.Parameters.AddWithValue("ANO", If(ANO, ""))
            cmd.Parameters.AddWithValue("MES", If(MES, ""))
            For i As Integer = 0 To ValoresDoctos.Count - 1
                cmd.Parameters.AddWithValue("NUM_DOC" & i, ValoresDoctos(i))
            Next

            Dim Adapter As OleDbDataAdapter = New OleDbDataAdapter
            Adapter.SelectCommand = cmd
            ' Rows go into the table named "Tabela". The adapter uses the already open DB, which
            ' is closed in Finally.
            Adapter.Fill(dtNF, "Tabela")

        Catch exSQL As OleDbException

            ' Database errors are rethrown with a database-warning prefix; the original exception
            ' is not attached.
            Throw New Exception("Aviso do Banco de Dados: " & exSQL.Message)

        Catch ex As Exception

            Throw New Exception("Mensagem do Processamento: " & ex.Message)

        Finally

            ' Clearing here as well keeps the shared command empty between calls, even after a
            ' failure.
            cmd.Parameters.Clear()
            If DB.State = ConnectionState.Open Then DB.Close()

        End Try

    End Sub

    ''' <summary>
    ''' Turns ListaDoctos into typed parameter values. For example, "'A1', 12.50, 'O''B'" gives
    ''' "A1", 12.5D and "O'B". Quoted items stay strings, so they compare as text, while unquoted
    ''' ones are sent as decimals.
    ''' </summary>
    Private Function ValoresListaDoctos() As System.Collections.Generic.List(Of Object)
        Dim Valores As New System.Collections.Generic.List(Of Object)
        For Each Item As String In If(ListaDoctos, "").Split(","c)
            Dim Valor As String = Item.Trim()
            Dim Numero As Decimal
            ' Requiring at least two characters keeps a lone quote from counting as an empty
            ' quoted value.
            If Valor.Length >= 2 AndAlso Valor.StartsWith("'") AndAlso Valor.EndsWith("'") Then
                Valores.Add(Valor.Substring(1, Valor.Length - 2).Replace("''", "'"))
            ElseIf Decimal.TryParse(Valor, System.Globalization.NumberStyles.AllowLeadingSign Or System.Globalization.NumberStyles.AllowDecimalPoint, System.Globalization.CultureInfo.InvariantCulture, Numero) Then
                Valores.Add(Numero)
            Else
                Throw New ArgumentException("Lista de documentos inválida: " & Valor)
            End If
        Next
        Return Valores
    End Function

    ''' <summary>
    ''' Fills dtNF with every IND_OPER '1' document of the period, using the same columns as
    ''' PopulaNFTS. There is no ListaDoctos filter here.
    ''' </summary>
    Public Sub PopulaNFSe(ByRef dtNF As System.Data.DataSet)

        Try

            If Not dtNF Is Nothing Then
                dtNF.Clear()
            End If

            If DB.State = ConnectionState.Closed Then DB.Open()

            SQL = "SELECT"
            SQL += " e.InscricaoMunicipal,  "
            SQL += " Indicador = case	LEN(e.Identificacao) when 11 then '1' when 14 then '2' else '3' end,  "
            SQL += " e.Identificacao,  "
            SQL += " e.Nome,  "
            SQL += " TipoEnderecoTomador = case  "
            SQL += " 					when CHARINDEX('Av.', UPPER(e.Endereco)) > 0 OR CHARINDEX('AVENIDA', UPPER(e.Endereco)) > 0 or CHARINDEX('AV ', UPPER(e.Endereco)) > 0 then 'AV.'	"
            SQL += "					when CHARINDEX('ROD.', UPPER(e.Endereco)) > 0 OR CHARINDEX('RODOVIA', UPPER(e.Endereco)) > 0 or CHARINDEX('ROD ', UPPER(e.Endereco)) > 0 then 'ROD'	"
            SQL += "					when CHARINDEX('PC ', UPPER(e.Endereco)) > 0 OR CHARINDEX('PC.', UPPER(e.Endereco)) > 0 OR CHARINDEX('PRACA', UPPER(e.Endereco)) > 0 or CHARINDEX('PCA', UPPER(e.Endereco)) > 0 then 'PCA' "
            SQL += "					when CHARINDEX('AL ', UPPER(e.Endereco)) > 0 OR CHARINDEX('AL.', UPPER(e.Endereco)) > 0 OR CHARINDEX('ALAMEDA', UPPER(e.Endereco)) > 0 then 'AL.'"
            SQL += "					when CHARINDEX('EST ', UPPER(e.Endereco)) > 0 OR CHARINDEX('EST.', UPPER(e.Endereco)) > 0 OR CHARINDEX('ESTRADA', UPPER(e.Endereco)) > 0 then 'EST'				"
            SQL += "					when CHARINDEX('R:', UPPER(e.Endereco)) > 0 OR CHARINDEX('R.', UPPER(e.Endereco)) > 0 OR CHARINDEX('RUA', UPPER(e.Endereco)) > 0 or CHARINDEX('R ', UPPER(e.Endereco)) > 0 then 'RUA' "
            SQL += " else '   ' end, "
            SQL += " e.Endereco, "
            SQL += " e.Nro,  "
            SQL += " e.Complemento,  "
            SQL += " e.Bairro, "
            SQL += " e.Cidade, "
            SQL += " e.UF, "
            SQL += " e.CEP, "
            SQL += " e.email, "
            SQL += " DataInicio = '" & Format(CDate(("01" + "-" + MES + "-" + ANO)), "yyyyMMdd") & "', "
            Dim UltimoDiaMes As String = System.DateTime.DaysInMonth(ANO, MES).ToString & "-" & MES & "-" & ANO
            Dim UltimoDia As String = Format(CDate(("" & UltimoDiaMes & "")), "yyyyMMdd")
            Dim DataAtualFim As String = Format(System.DateTime.Now, "yyyyMMdd")

            ' Same cap as in PopulaNFTS: a period that has not yet ended stops at today's date.
            If UltimoDia > DataAtualFim Then
                SQL += " DataFim = '" & DataAtualFim & "', "
            Else
                SQL += " DataFim = '" & Format(CDate(("" & System.DateTime.DaysInMonth(ANO, MES).ToString & "-" & MES & "-" & ANO & "")), "yyyyMMdd") & "', "
            End If

            SQL += " a.SER, "
            SQL += " a.NUM_DOC, "
            SQL += " a.DT_DOC, "
            SQL += " COD_SIT = case	a.COD_SIT"
            SQL += "				when '00' then 'N'"
            SQL += "				when '02' then 'C' end,"
            SQL += " VL_DOC,"
            SQL += " VL_DEDUCOES = 0,"
            SQL += " CodigoServicoSP,"
            SQL += " Cod_Servico,"
            SQL += " Aliq_ISS,"
            SQL += " VL_ISS, "
            SQL += " ISS_RETVal = ISS_RET, "
            SQL += " ISS_RET = case    when isnull(ISS_RET, 0.00) > 0 then '1'"
            SQL += "                   else '2' end,"
            SQL += " IndicadorPart = case	LEN(COD_PART)"
            SQL += "					when 11 then '1'"
            SQL += "					when 14 then '2'"
            SQL += "					else '3' end,"
            SQL += " COD_PART,"
            SQL += " InscricaoMunicipalPart = case p.UF"
            SQL += "									when 'SP' then p.InscricaoMunicipal"
            SQL += "									else '' end,"
            SQL += " p.razaosocial,"
            SQL += " EnderecoPart = p.Endereco,"
            SQL += " TipoEnderecoPart = case "
            SQL += "					when CHARINDEX('Av.', UPPER(p.Endereco)) > 0 OR CHARINDEX('AVENIDA', UPPER(p.Endereco)) > 0 or CHARINDEX('AV ', UPPER(p.Endereco)) > 0 then 'AV.'"
            SQL += "					when CHARINDEX('ROD.', UPPER(p.Endereco)) > 0 OR CHARINDEX('RODOVIA', UPPER(p.Endereco)) > 0 or CHARINDEX('ROD ', UPPER(p.Endereco)) > 0 then 'ROD'"
            SQL += "					when CHARINDEX('PC ', UPPER(p.Endereco)) > 0 OR CHARINDEX('PC.', UPPER(p.Endereco)) > 0 OR CHARINDEX('PRACA', UPPER(p.Endereco)) > 0 or CHARINDEX('PCA', UPPER(p.Endereco)) > 0 then 'PCA'"
            SQL += "					when CHARINDEX('AL ', UPPER(p.Endereco)) > 0 OR CHARINDEX('AL.', UPPER(p.Endereco)) > 0 OR CHARINDEX('ALAMEDA', UPPER(p.Endereco)) > 0 then 'AL.'"
            SQL += "					when CHARINDEX('EST ', UPPER(p.Endereco)) > 0 OR CHARINDEX('EST.', UPPER(p.Endereco)) > 0 OR CHARINDEX('ESTRADA', UPPER(p.Endereco)) > 0 then 'EST'"
            SQL += "					when CHARINDEX('R:', UPPER(p.Endereco)) > 0 OR CHARINDEX('R.', UPPER(p.Endereco)) > 0 OR CHARINDEX('RUA', UPPER(p.Endereco)) > 0 or CHARINDEX('R ', UPPER(p.Endereco)) > 0 then 'RUA' "
            SQL += "					else '   '"
            SQL += "					end,"
            SQL += " NroPart = p.Nro,"
            SQL += " ComplementoPart = p.Complemento,"
            SQL += " bairroPart = p.bairro, "
            SQL += " CidadePart = p.Cidade,"
            SQL += " UFPart = p.UF, "
            SQL += " CEPPart = p.CEP, "
            SQL += " emailPart = p.email,"
            SQL += " A170_DESCR_COMPL"
            SQL += " FROM Buffer_A100 a (nolock) "
            SQL += " left join Participante p on (a.COD_PART = p.CnpjCPF) "
            SQL += " left join TORROREXCaixaEntrada e on (a.CaixaEntrada = e.Identificacao)"

            SQL += " WHERE CaixaEntrada = ?"
            SQL += " AND ANO  = ?"
            SQL += " AND MES = ?"
            ' IND_OPER '1' with no NUM_DOC clause returns every matching document of the period.
            SQL += " AND IND_OPER = '1'"
            SQL += " ORDER BY SER, NUM_DOC"

            cmd.CommandText = SQL
            cmd.Parameters.Clear()
            ' Only the three period parameters are added, in placeholder order, since this query
            ' has no document list.
            cmd.Parameters.AddWithValue("CaixaEntrada", If(CaixaEntrada, ""))
            cmd.Parameters.AddWithValue("ANO", If(ANO, ""))
            cmd.Parameters.AddWithValue("MES", If(MES, ""))

            Dim Adapter As OleDbDataAdapter = New OleDbDataAdapter
            Adapter.SelectCommand = cmd
            Adapter.Fill(dtNF, "Tabela")

        Catch exSQL As OleDbException

            Throw New Exception("Aviso do Banco de Dados: " & exSQL.Message)

        Catch ex As Exception

            Throw New Exception("Mensagem do Processamento: " & ex.Message)

        Finally

            ' Leaves the shared command empty and the connection closed for the next call on this
            ' instance.
            cmd.Parameters.Clear()
            If DB.State = ConnectionState.Open Then DB.Close()

        End Try

    End Sub

End Class
