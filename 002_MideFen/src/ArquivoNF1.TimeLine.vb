Partial Public Class ArquivoNF1

    ''' <summary>
    ''' Fills the grid with table "Tabela" of the note's dated steps, oldest first: the dates of
    ''' its TORROREXNota1 and RFDNFE rows and its RFDNFEEVE events, in the inbox Identificacao,
    ''' for the ChaveAcessoNFE field. Steps of this inbox go to Direita, those of another party
    ''' (the emitter, or an event's author) to Esquerda. Null and 1900-01-01 dates are left out.
    ''' </summary>
    Public Sub PopulaGridTimeLine(ByRef DataGridTimeLine As DataGridView, ByVal Identificacao As String)
        ' Any failure is rethrown as a plain Exception whose message prefix tells database errors
        ' apart from the rest; the original exception is not attached as an inner exception.
        Try
            ' The data source must be detached first, because clearing the rows of a data-bound
            ' grid throws.
            DataGridTimeLine.DataSource = Nothing
            DataGridTimeLine.Rows.Clear()
            DataGridTimeLine.Columns.Clear()
            ' The shared connection is opened only when it is closed, but the Finally block closes
            ' it whatever its state was on entry.
            If DB.State = ConnectionState.Closed Then DB.Open()

            ' The "?" placeholders are OleDb positional parameters, bound in the order the
            ' parameters are added below and not by their names, so the six AddWithValue calls
            ' must follow the six "?" from left to right.
            SQL = "select Esquerda = case when t.Autor = ? then '' else t.Atividade end, t.Data,"
            SQL += " Direita = case when t.Autor = ? then t.Atividade else '' end"
            SQL += " from (select a.Atividade, a.Data, a.Autor"
            SQL += " from RFDNFE e with (nolock)"
            SQL += " inner join TORROREXNota1 n with (nolock) on (e.CaixaEntrada = n.CaixaEntrada and e.CNPJCPFEmitente = n.CNPJCPFEmitente and e.ChaveAcessoNFE = n.ChaveAcessoNFE)"
            ' The cross apply turns each matching note row into seven rows, one per date column,
            ' and tags each row with the party the step is credited to.
            SQL += " cross apply (values ('Data de Emissão', n.DataEmissao, n.CNPJCPFEmitente),"
            SQL += " ('Processada pela SEFAZ', e.DataHoraRecibo, n.CNPJCPFEmitente),"
            SQL += " ('Gravação do XML', e.DataHoraGravacao, n.CaixaEntrada),"
            SQL += " ('Validação', e.DataHoraConsultaNFe, n.CaixaEntrada),"
            ' A TipoSaida of 'X' labels the date as an exit; any other value, including null,
            ' labels it as an entry.
            SQL += " (case when n.TipoSaida = 'X' then 'Data Saida' else 'Data Entrada' end, n.DataEntradaSaida, n.CaixaEntrada),"
            SQL += " ('Data Entrada/Saida Apuração', n.DataEntradaSaidaApuracao, n.CaixaEntrada),"
            SQL += " ('Data/Hora Imp. SPED', n.DataHoraImpSPED, n.CaixaEntrada)) a (Atividade, Data, Autor)"
            SQL += " where e.CaixaEntrada = ? and e.ChaveAcessoNFE = ?"
            SQL += " union all"
            ' Events are added with union all using the same three columns, so each event author's
            ' CNPJ/CPF is compared with Identificacao just like the note's own steps.
            SQL += " select v.descEvento, v.DataHoraEnvio, v.CNPJCPFAutorEvento"
            SQL += " from RFDNFEEVE v with (nolock)"
            SQL += " where v.CaixaEntrada = ? and v.ChaveAcessoNFE = ?) t"
            SQL += " where t.Data > '19000101'"
            SQL += " order by t.Data"
            Dim Comando As New OleDb.OleDbCommand(SQL, DB)
            Comando.Parameters.AddWithValue("@Esquerda", Identificacao)
            Comando.Parameters.AddWithValue("@Direita", Identificacao)
            Comando.Parameters.AddWithValue("@CaixaEntrada", Identificacao)
            ' ChaveAcessoNFE here is a class member, not an argument of this method, so it must be
            ' set before this method is called.
            Comando.Parameters.AddWithValue("@Chave", ChaveAcessoNFE)
            Comando.Parameters.AddWithValue("@CaixaEntradaEventos", Identificacao)
            Comando.Parameters.AddWithValue("@ChaveEventos", ChaveAcessoNFE)
            Dim DS As New DataSet
            Dim DA As New OleDb.OleDbDataAdapter(Comando)
            DA.Fill(DS, "Tabela")
            DataGridTimeLine.DataSource = DS
            DataGridTimeLine.DataMember = "Tabela"

        Catch ex As OleDb.OleDbException
            Throw New System.Exception("Aviso do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New System.Exception("Mensagem do Processamento: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Sub

End Class
