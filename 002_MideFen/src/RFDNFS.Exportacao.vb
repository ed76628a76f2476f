Imports System.Data.OleDb

Partial Public Class RFDNFS

    ''' <summary>
    ''' Fills table "Tabela" with the service notes (Buffer_A100) of the inbox, operation type and
    ''' period, each with its participant (Participante) and the inbox's own data
    ''' (TORROREXCaixaEntrada), under the column names of the fixed-width export.
    ''' </summary>
    Public Sub CarregaNotasGDFELightParaExportar(ByRef DataSetNotas As DataSet, ByVal TipoOperacao As String, ByVal DataInicio As String, ByVal DataFim As String)
        Dim cn As New OleDbConnection
        Dim cmd As New OleDbCommand
        Dim SQL As String
        Try
            cn.ConnectionString = ConnectionStringCENTRALIZADOR
            cmd.Connection = cn
            ' OleDb binds "?" markers by position, not by name. The two markers in this select
            ' list come before the four in the WHERE clause, so the parameters are added in that
            ' same order while the text is built. The names given to AddWithValue are ignored.
            SQL = "SELECT a.NUM_DOC, a.DT_DOC, a.VL_DOC, VL_DEDUCOES = 0, Cod_Servico = a.Cod_Servico, a.Aliq_ISS, a.ISS_RET,"
            SQL += " ISS_RETVal = isnull(a.VL_ISS,0), ValorPIS = isnull(a.VL_PIS_RET,0), ValorCOFINS = isnull(a.VL_COFINS_RET,0),"
            SQL += " ValorINSS = isnull(a.VL_INSS_RET,0), ValorIR = isnull(a.VL_IRRF_RET,0), ValorCSLL = isnull(a.VL_CSLL_RET,0),"
            SQL += " ValorCargaTributaria = 0, PercentualCargaTributaria = 0, FonteCargaTributaria = '', CodigoCEI = '', MatriculaObra = '',"
            SQL += " NumeroEncapsulamento = '', a.A170_DESCR_COMPL, a.COD_PART,"
            ' A participant code of exactly 11 characters gives '1'; any other length, or a NULL
            ' code, gives '2'.
            SQL += " IndicadorPart = case when len(a.COD_PART) = 11 then '1' else '2' end, InscricaoMunicipalPart = p.InscricaoMunicipal,"
            SQL += " razaosocial = p.RazaoSocial, TipoEnderecoPart = '', EnderecoPart = p.Endereco, NroPart = p.Nro,"
            SQL += " ComplementoPart = p.Complemento, BairroPart = p.Bairro, CidadePart = p.Cidade, UFPart = p.UF, CEPPart = p.CEP,"
            SQL += " emailPart = p.email, MunicipioPrestacao = p.CodigoCidade,"
            SQL += " IndicadorTomador = '2', CNPJTomador = a.CaixaEntrada, InscricaoMunicipal = c.InscricaoMunicipal,"
            SQL += " InscricaoMunicipalTomador = c.InscricaoMunicipal, IETomador = c.IE, c.Nome, TipoEnderecoTomador = '',"
            SQL += " c.Endereco, c.Nro, c.Complemento, c.Bairro, c.Cidade, c.UF, c.CEP, email = '',"
            ' Style 112 returns the period bounds as yyyymmdd text, repeated on every row.
            SQL += " DataInicio = convert(char(8), convert(smalldatetime, ?), 112), DataFim = convert(char(8), convert(smalldatetime, ?), 112)"
            ' CDate parses the caller's text with the current culture before it is reformatted as
            ' yyyy/MM/dd for SQL.
            cmd.Parameters.AddWithValue("@DataInicio", Format(CDate(DataInicio), "yyyy/MM/dd"))
            cmd.Parameters.AddWithValue("@DataFim", Format(CDate(DataFim), "yyyy/MM/dd"))
            SQL += " FROM Buffer_A100 a WITH (NOLOCK)"
            ' The left joins keep notes that have no participant or inbox row; those columns come
            ' back NULL.
            SQL += " left join Participante p on (a.COD_PART = p.CnpjCPF)"
            SQL += " left join [branco].mygasger.dbo.TORROREXCaixaEntrada c on (c.Identificacao = a.CaixaEntrada)"
            ' Both date bounds are inclusive.
            SQL += " WHERE a.CaixaEntrada = ? AND a.IND_OPER = ? AND a.DT_DOC >= ? AND a.DT_DOC <= ?"
            cmd.Parameters.AddWithValue("@CaixaEntrada", CaixaEntrada)
            cmd.Parameters.AddWithValue("@IND_OPER", TipoOperacao)
            cmd.Parameters.AddWithValue("@De", Format(CDate(DataInicio), "yyyy/MM/dd"))
            cmd.Parameters.AddWithValue("@Ate", Format(CDate(DataFim), "yyyy/MM/dd"))
            SQL += " ORDER BY a.NUM_DOC"
            cmd.CommandText = SQL
            Dim Adaptador As New OleDbDataAdapter(cmd)
            ' The connection is never opened here: Fill opens it and closes it again. If the
            ' DataSet already has "Tabela", the rows are added to it.
            Adaptador.Fill(DataSetNotas, "Tabela")
        Catch ex As OleDbException
            ' Only database errors are rewrapped. A date that CDate cannot parse surfaces as its
            ' own exception.
            Throw New Exception("Aviso do Banco de Dados: " & ex.Message)
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
        End Try
    End Sub

End Class
