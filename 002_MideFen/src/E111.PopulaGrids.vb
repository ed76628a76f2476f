Imports System.Data.OleDb
Imports System.Windows.Forms.DataGridView

Partial Public Class E111
#Region "Declarações"
    ''' <summary>
    ''' Second connection, separate from DB, used here only by ComplementoPadrao; it is re-pointed
    ''' at ConnectionStringCENTRALIZADOR on every call of that method.
    ''' </summary>
    Private DB2 As OleDbConnection
    Private cmd2 As OleDbCommand

    Private ConnectionStringCENTRALIZADOR As String
#End Region

#Region "Campos"

#End Region

    ''' <summary>
    ''' The IN clause is appended as raw text, so ListaCombo must already hold the parenthesised
    ''' list, e.g. "('A','B')"; an empty or unparenthesised value makes the query fail, and the
    ''' error surfaces only as a message box.
    ''' </summary>
    Public Sub PopulaGridE111(ByRef dgv As DataGridView, ByVal _Mes As String, _Ano As String, ListaCombo As String)
        Try
            ' Columns are cleared so the grid rebuilds them from the new DataMember instead of
            ' keeping columns from an earlier binding.
            dgv.Columns.Clear()
            ' DB is opened only when closed, but Finally closes it whenever it is open, so the
            ' connection never stays open after this call, even if it was open on entry.
            If DB.State = ConnectionState.Closed Then DB.Open()
            SQL = "SELECT COD_AJ_APUR, OrigemTela, VL_AJ_APUR FROM E111 (nolock)"
            SQL += " where CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
            SQL += " and Ano = " & Funcoes.aspas(_Ano)
            SQL += " and Mes = " & Funcoes.aspas(_Mes)
            SQL += " and COD_AJ_APUR in " & ListaCombo
            cmd.CommandText = SQL
            dtAdapter.SelectCommand = cmd
            ' Unlike the other grid methods, which assign a new DataSet, this empties the existing
            ' instance in place, so any grid still bound to that same object loses its rows as
            ' well.
            DataSet.Clear()
            dtAdapter.Fill(DataSet, "Tabela")
            dgv.DataSource = DataSet
            dgv.DataMember = "Tabela"

        Catch err As OleDbException
            MsgBox("Erro No Banco de Dados: " & err.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")

        Finally
            If DB.State = ConnectionState.Open Then DB.Close()

        End Try
    End Sub

    ''' <summary>
    ''' COD_AJ_APUR comes from the class member, not a parameter, so the caller must set it before
    ''' calling. Val turns OrigemTela text into a number: "12" gives 12, "12x" gives 12 and "" gives
    ''' 0.
    ''' </summary>
    Public Sub PopulaGridE112(ByRef dgv As DataGridView, ByVal _Mes As String, _Ano As String, OrigemTela As String)
        Try
            dgv.Columns.Clear()

            If DB.State = ConnectionState.Closed Then DB.Open()
            SQL = "SELECT NUM_DA, NUM_PROC, PROCESSO FROM E112 (nolock)"
            SQL += " where CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
            SQL += " and Ano = " & Funcoes.aspas(_Ano)
            SQL += " and Mes = " & Funcoes.aspas(_Mes)
            SQL += " and COD_AJ_APUR = " & Funcoes.aspas(COD_AJ_APUR)
            SQL += " AND OrigemTela=" & Val(OrigemTela)
            cmd.CommandText = SQL

            dtAdapter.SelectCommand = cmd
            DataSet = New DataSet
            dtAdapter.Fill(DataSet, "Tabela")
            dgv.DataSource = DataSet
            dgv.DataMember = "Tabela"

        Catch err As OleDbException
            MsgBox("Erro No Banco de Dados: " & err.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")

        Finally
            If DB.State = ConnectionState.Open Then DB.Close()

        End Try
    End Sub

    Public Sub PopulaGridE113(ByRef dgv As DataGridView, ByVal _Mes As String, _Ano As String, OrigemTela As String)

        Try
            dgv.Columns.Clear()
            If DB.State = ConnectionState.Closed Then DB.Open()
            ' NUM_DOC is listed twice; when filling, the adapter keeps the first name and gives
            ' the duplicate a numbered name (NUM_DOC1).
            SQL = "SELECT COD_PART, COD_MOD, SER, SUB, NUM_DOC, DT_DOC, VL_AJ_ITEM, COD_ITEM, NUM_ITEM, NUM_DOC FROM E113 (nolock)"
            SQL += " WHERE CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
            SQL += " AND Ano = " & Funcoes.aspas(_Ano)
            SQL += " AND Mes = " & Funcoes.aspas(_Mes)
            SQL += " AND COD_AJ_APUR = " & Funcoes.aspas(COD_AJ_APUR)
            SQL += " AND OrigemTela = " & Val(OrigemTela)
            ' Combined with the equality above, an OrigemTela of "18" always yields an empty grid.
            SQL += " AND OrigemTela <> '18'"
            cmd.CommandText = SQL
            dtAdapter.SelectCommand = cmd
            DataSet = New DataSet
            dtAdapter.Fill(DataSet, "Tabela")
            dgv.DataSource = DataSet
            dgv.DataMember = "Tabela"
        Catch err As OleDb.OleDbException
            MsgBox("Erro No Banco de Dados: " & err.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            ' An error whose message contains this text is dropped without a message box; every
            ' other non-OleDb error is shown.
            If InStr(ex.Message, "Não é possível executar a operação neste manipulador de eventos.") = 0 Then
                MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            End If
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Sub

    Public Sub PopulaGridE115(ByRef dgv As DataGridView, ByVal _Mes As String, _Ano As String)
        Try
            dgv.Columns.Clear()

            If DB.State = ConnectionState.Closed Then DB.Open()
            ' E115 and E116 filter only by CaixaEntrada, year and month, so every adjustment and
            ' origin of the period is listed.
            SQL = "SELECT COD_INF_ADIC, VL_INF_ADIC FROM E115 (nolock)"
            SQL += " where CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
            SQL += " and Ano = " & Funcoes.aspas(_Ano)
            SQL += " and Mes = " & Funcoes.aspas(_Mes)

            cmd.CommandText = SQL
            dtAdapter.SelectCommand = cmd
            DataSet = New DataSet
            dtAdapter.Fill(DataSet, "Tabela")
            dgv.DataSource = DataSet
            dgv.DataMember = "Tabela"

        Catch err As OleDbException
            MsgBox("Erro No Banco de Dados: " & err.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")

        Finally
            If DB.State = ConnectionState.Open Then DB.Close()

        End Try
    End Sub

    Public Sub PopulaGridE116(ByRef dgv As DataGridView, ByVal _Mes As String, _Ano As String)
        Try
            dgv.Columns.Clear()

            If DB.State = ConnectionState.Closed Then DB.Open()
            SQL = "SELECT Sequencial, COD_OR, VL_OR, DT_VCTO, NUM_PROC FROM E116 (nolock)"
            SQL += " where CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
            SQL += " and Ano = " & Funcoes.aspas(_Ano)
            SQL += " and Mes = " & Funcoes.aspas(_Mes)

            cmd.CommandText = SQL
            dtAdapter.SelectCommand = cmd
            DataSet = New DataSet
            dtAdapter.Fill(DataSet, "Tabela")
            dgv.DataSource = DataSet
            dgv.DataMember = "Tabela"

        Catch err As OleDbException
            MsgBox("Erro No Banco de Dados: " & err.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")

        Finally
            If DB.State = ConnectionState.Open Then DB.Close()

        End Try
    End Sub

    ''' <summary>
    ''' The caller's DataSet is cleared first because Fill appends rows, and repeated calls would
    ''' otherwise accumulate them. COD_AJ_APUR and OrigemTela here are class members, not
    ''' parameters.
    ''' </summary>
    Public Sub Busca_CFOP(ByRef DtResultados As DataSet, _Mes As String, _Ano As String)
        Try
            DtResultados.Clear()
            If DB.State = ConnectionState.Closed Then DB.Open()
            SQL = "SELECT e.COD_PART, e.COD_MOD, e.SER, e.SUB, e.NUM_DOC, e.DT_DOC, e.VL_AJ_ITEM, e.COD_ITEM, e.NUM_ITEM, e.NUM_DOC, CFOP = b.C170_CFOP "
            ' This is an inner join on the document keys plus item number. E113 rows without a
            ' matching Buffer_C100 item are left out, and an E113 row that matches several buffer
            ' rows appears once per match.
            SQL += " FROM E113 e(nolock), Buffer_C100 b (Nolock)"
            SQL += " WHERE e.CaixaEntrada = b.CaixaEntrada"
            SQL += " AND e.Ano = b.Ano"
            SQL += " AND e.Mes = b.Mes"
            SQL += " AND e.NUM_DOC = b.NUM_DOC"
            SQL += " AND e.SER = b.SER"
            SQL += " AND e.COD_PART = b.COD_PART"
            SQL += " AND e.COD_MOD = b.COD_MOD"
            SQL += " AND e.IND_OPER = b.IND_OPER"
            SQL += " AND e.NUM_ITEM = b.C170_NUM_ITEM"
            SQL += " AND e.CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
            SQL += " AND e.Ano = " & Funcoes.aspas(_Ano)
            SQL += " AND e.Mes = " & Funcoes.aspas(_Mes)
            SQL += " AND e.COD_AJ_APUR = " & Funcoes.aspas(COD_AJ_APUR)
            SQL += " AND e.OrigemTela = " & Val(OrigemTela)

            cmd.CommandText = SQL
            dtAdapter.SelectCommand = cmd
            dtAdapter.Fill(DtResultados, "Tabela")

        Catch err As OleDbException
            MsgBox("Erro No Banco de Dados: " & err.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' OrigemTela picks which column of the inbox table links to the adjustment code. The ByRef
    ''' outputs receive only the first matching row and keep the caller's values when no row is
    ''' found.
    ''' </summary>
    Private Sub ComplementoPadrao(ByVal CodigoAjuste As String, ByRef COD_AJ_APUR As String, ByRef DESCR_COMPL_AJ As String, ByRef FundamentacaoLegalParaGIA As String, OrigemTela As String)
        Try
            ' The connection is opened before the Select Case, so even the early Exit Sub in Case
            ' Else passes through Finally, which closes it.
            DB2.ConnectionString = ConnectionStringCENTRALIZADOR
            If DB2.State = ConnectionState.Closed Then DB2.Open()
            cmd2.Connection = DB2
            SQL = "SELECT a.DESCR_COMPL_AJ, a.FundamentacaoLegalParaGIA "
            SQL += " FROM TORROREXCodAjusteE111 a (nolock), TORROREXCaixaEntrada b (nolock)"
            SQL += " WHERE b.Identificacao = " & Funcoes.aspas(CaixaEntrada)
            ' A String is compared with Integer cases here, so the text is converted to a number:
            ' "11" matches Case 11, while non-numeric text raises a conversion error that the
            ' general Catch shows.
            Select Case OrigemTela
                Case 11 : SQL += " AND b.COD_AJ_APUR = a.CodigoAjuste"
                Case 12 : SQL += " AND COD_AJ_APUR_ENTRADA = a.CodigoAjuste"
                Case 13 : SQL += " AND COD_AJ_APUR_13 = a.CodigoAjuste"
                ' Origin 14 is the only case that filters on the CodigoAjuste argument. All other
                ' cases join to a column of the inbox row.
                Case 14 : SQL += " AND a.COD_AJ_APUR = " & Funcoes.aspas(CodigoAjuste)
                Case 15 : SQL += " AND COD_AJ_APUR_15 = a.CodigoAjuste"
                Case 16 : SQL += " AND COD_AJ_APUR_16 = a.CodigoAjuste"
                Case 17 : SQL += " AND COD_AJ_APUR_17 = a.CodigoAjuste"
                Case 18 : SQL += " AND COD_AJ_APUR_18 = a.CodigoAjuste"
                Case 19 : SQL += " AND COD_AJ_APUR_19 = a.CodigoAjuste"
                Case 21 : SQL += " AND COD_AJ_APUR_21 = a.CodigoAjuste"
                Case 22 : SQL += " AND COD_AJ_APUR_22 = a.CodigoAjuste"
                Case 23 : SQL += " AND COD_AJ_APUR_23 = a.CodigoAjuste"
                Case 24 : SQL += " AND COD_AJ_APUR_24 = a.CodigoAjuste"
                Case 25 : SQL += " AND COD_AJ_APUR_25 = a.CodigoAjuste"
                Case 26 : SQL += " AND COD_AJ_APUR_26 = a.CodigoAjuste"
                Case 29 : SQL += " AND COD_AJ_APUR_29 = a.CodigoAjuste"
                Case 30 : SQL += " AND COD_AJ_APUR_30 = a.CodigoAjuste"
                Case 31 : SQL += " AND COD_AJ_APUR_31 = a.CodigoAjuste"
                Case 32 : SQL += " AND COD_AJ_APUR_32 = a.CodigoAjuste"
                Case 33 : SQL += " AND COD_AJ_APUR_33 = a.CodigoAjuste"
                Case 34 : SQL += " AND COD_AJ_APUR_34 = a.CodigoAjuste"
                Case 35 : SQL += " AND COD_AJ_APUR_35 = a.CodigoAjuste"
                Case 36 : SQL += " AND COD_AJ_APUR_36 = a.CodigoAjuste"
                Case 37 : SQL += " AND COD_AJ_APUR_37 = a.CodigoAjuste"
                Case 44 : SQL += " AND COD_AJ_APUR_44 = a.CodigoAjuste"
                Case 45 : SQL += " AND COD_AJ_APUR_45 = a.CodigoAjuste"
                Case 50 : SQL += " AND COD_AJ_APUR_50 = a.CodigoAjuste"
                Case 51 : SQL += " AND COD_AJ_APUR_51 = a.CodigoAjuste"
                ' Unlisted origins, such as 20 or 27, blank both outputs and run no query.
                Case Else
                    DESCR_COMPL_AJ = ""
                    FundamentacaoLegalParaGIA = ""
                    Exit Sub
            End Select

            cmd2.CommandText = SQL
            RS = cmd2.ExecuteReader()
            If RS.Read() = True Then
                DESCR_COMPL_AJ = RS("DESCR_COMPL_AJ").ToString.Trim
                FundamentacaoLegalParaGIA = RS("FundamentacaoLegalParaGIA").ToString.Trim
            End If
            RS.Close()

        Catch err As OleDbException
            MsgBox("Erro No Banco de Dados: " & err.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB2.State = ConnectionState.Open Then DB2.Close()

        End Try
    End Sub

    ''' <summary>
    ''' The result starts as False, and each Catch leaves through Exit Function with that value,
    ''' after Finally has closed DB. True is returned whenever the command runs, even if no row
    ''' matched.
    ''' </summary>
    Public Function ExcluirNotaE113() As Boolean
        ExcluirNotaE113 = False
        Try
            If DB.State = ConnectionState.Closed Then DB.Open()

            ' Every E113 item row of the note identified by the member fields is removed, not just
            ' a single item. ANO and MES go in as numbers through Val, while the other methods
            ' pass the year and month through Funcoes.aspas.
            SQL = "DELETE E113"
            SQL += " WHERE CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
            SQL += " AND ANO=" & Val(ANO)
            SQL += " AND MES=" & Val(MES)
            SQL += " AND IND_OPER=" & Funcoes.aspas(IND_OPER)
            SQL += " AND COD_MOD=" & Funcoes.aspas(COD_MOD)
            SQL += " AND SER=" & Funcoes.aspas(SER)
            SQL += " AND NUM_DOC=" & Funcoes.aspas(NUM_DOC)
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

        Catch err As OleDbException
            MsgBox("Erro No Banco de Dados: " & err.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Function

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Function

        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
        ExcluirNotaE113 = True
    End Function

End Class
