Imports System.Data.OleDb

Partial Public Class R4020Funcoes

    'Grava Grid
#Region "Grava Itens dos Grids no Banco de Dados"

    ''' <summary>
    ''' Replaces the stored R4020REINFInfoProcRet rows of one payment with the grid's rows. One
    ''' delete and one insert per row run in a single transaction, so either the whole grid is saved
    ''' or, on any failure, the earlier rows are kept. DB and cmd are shared class members, and
    ''' Finally closes DB even if it was open on entry, so callers can't expect the connection to
    ''' stay open afterwards.
    ''' </summary>
    Function SalvaGridR4020InfoProcRet(ByVal datagridview1 As System.Windows.Forms.DataGridView)
        Dim trans As OleDbTransaction = Nothing
        Try
            ' Only a Closed connection gets its connection string set and is opened here; an
            ' already open connection is reused as it is.
            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If

            cmd.Connection = DB

            ' The delete key is read from row 0 only, so all grid rows are expected to share the
            ' same Sequencial_idePgto and Sequencial_infoPgto; a row with other keys is inserted
            ' without its older rows being removed. An empty grid makes Rows(0) throw here, before
            ' the transaction starts, so nothing is deleted. A cell whose Value is Nothing throws
            ' at ToString.
            Dim Sequencial_idePgto As String = datagridview1.Rows(0).Cells("Sequencial_idePgto").Value.ToString
            Dim Sequencial_infoPgto As String = datagridview1.Rows(0).Cells("Sequencial_infoPgto").Value.ToString

            ' The transaction begins only after the key cells are read. cmd must be given it,
            ' because OleDb rejects a command on a connection with a pending local transaction
            ' unless the command is enlisted in it.
            trans = DB.BeginTransaction()
            cmd.Transaction = trans

            SQL = "delete R4020REINFInfoProcRet "
            SQL &= " where  ID = " & Funcoes.aspas(ID)
            ' In SQL Server, SUBSTRING with start 0 and length 8 returns the first 7 characters,
            ' the same as Mid(CaixaEntrada, 1, 7). For "ABCDEFGHIJ" both sides give "ABCDEFG", so
            ' rows whose CaixaEntrada differs only after the seventh character are deleted too.
            SQL &= " and SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 7))
            SQL &= " and Ano = " & Funcoes.aspas(Ano)
            SQL &= " and Mes = " & Funcoes.aspas(Mes)
            SQL &= " and Sequencial_idePgto = " & Funcoes.aspas(Sequencial_idePgto)
            SQL &= " and Sequencial_infoPgto = " & Funcoes.aspas(Sequencial_infoPgto)

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            ' One insert per grid row, row 0 included. The full CaixaEntrada is stored even though
            ' the delete matched only its first seven characters.
            For I As Integer = 0 To datagridview1.Rows.Count - 1
                SQL = "insert into R4020REINFInfoProcRet ("
                SQL += "CaixaEntrada,"
                SQL += "Ano,"
                SQL += "Mes,"
                SQL += "ID,"
                SQL += "Sequencial,"
                SQL += "Sequencial_idePgto,"
                SQL += "Sequencial_infoPgto,"
                SQL += "tpProcRet,"
                SQL += "nrProcRet,"
                SQL += "codSusp,"
                SQL += "vlrBaseSuspIR,"
                SQL += "vlrNIR,"
                SQL += "vlrDepIR,"
                SQL += "vlrBaseSuspCSLL,"
                SQL += "vlrNCSLL,"
                SQL += "vlrDepCSLL,"
                SQL += "vlrBaseSuspCofins,"
                SQL += "vlrNCofins,"
                SQL += "vlrDepCofins,"
                SQL += "vlrBaseSuspPP,"
                SQL += "vlrNPP,"
                SQL += "vlrDepPP"
                SQL += ") values ("
                SQL &= Funcoes.aspas(CaixaEntrada) & ","
                SQL &= Funcoes.aspas(Ano) & ","
                SQL &= Funcoes.aspas(Mes) & ","
                SQL &= Funcoes.aspas(ID) & ","
                ' The row keys come from each row's own cells, not from the two values read from
                ' row 0 for the delete.
                SQL &= Funcoes.aspas(datagridview1.Rows(I).Cells("Sequencial").Value.ToString) & ","
                SQL &= Funcoes.aspas(datagridview1.Rows(I).Cells("Sequencial_idePgto").Value.ToString) & ","
                SQL &= Funcoes.aspas(datagridview1.Rows(I).Cells("Sequencial_infoPgto").Value.ToString) & ","
                SQL &= Funcoes.aspas(datagridview1.Rows(I).Cells("tpProcRet").Value.ToString) & ","
                SQL &= Funcoes.aspas(datagridview1.Rows(I).Cells("nrProcRet").Value.ToString) & ","
                SQL &= Funcoes.aspas(datagridview1.Rows(I).Cells("codSusp").Value.ToString) & ","
                ' The twelve amount columns, a vlrBaseSusp, vlrN and vlrDep value for each of IR,
                ' CSLL, Cofins and PP, go through Funcoes.SQLDecimal instead of Funcoes.aspas. The
                ' cell text is what that helper receives.
                SQL += Funcoes.SQLDecimal(datagridview1.Rows(I).Cells("vlrBaseSuspIR").Value.ToString) & ","
                SQL += Funcoes.SQLDecimal(datagridview1.Rows(I).Cells("vlrNIR").Value.ToString) & ","
                SQL += Funcoes.SQLDecimal(datagridview1.Rows(I).Cells("vlrDepIR").Value.ToString) & ","
                SQL += Funcoes.SQLDecimal(datagridview1.Rows(I).Cells("vlrBaseSuspCSLL").Value.ToString) & ","
                SQL += Funcoes.SQLDecimal(datagridview1.Rows(I).Cells("vlrNCSLL").Value.ToString) & ","
                SQL += Funcoes.SQLDecimal(datagridview1.Rows(I).Cells("vlrDepCSLL").Value.ToString) & ","
                SQL += Funcoes.SQLDecimal(datagridview1.Rows(I).Cells("vlrBaseSuspCofins").Value.ToString) & ","
                SQL += Funcoes.SQLDecimal(datagridview1.Rows(I).Cells("vlrNCofins").Value.ToString) & ","
                SQL += Funcoes.SQLDecimal(datagridview1.Rows(I).Cells("vlrDepCofins").Value.ToString) & ","
                SQL += Funcoes.SQLDecimal(datagridview1.Rows(I).Cells("vlrBaseSuspPP").Value.ToString) & ","
                SQL += Funcoes.SQLDecimal(datagridview1.Rows(I).Cells("vlrNPP").Value.ToString) & ","
                SQL += Funcoes.SQLDecimal(datagridview1.Rows(I).Cells("vlrDepPP").Value.ToString)
                SQL += ")"
                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()
            Next

            ' Clearing trans after Commit keeps the Finally block from calling Rollback on a
            ' transaction that has already been committed.
            trans.Commit()
            trans = Nothing

            Return True
        Catch ex As OleDbException
            ' Both catches rethrow a new Exception that carries only the prefixed message text, so
            ' callers see neither the original exception type nor its stack. Return True is
            ' reached only on success, so a caller never receives False.
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            ' trans is still set here only when an exception left it uncommitted. Rolling it back
            ' undoes the delete and any inserts that already ran.
            If trans IsNot Nothing Then
                trans.Rollback()
            End If
            ' The shared cmd is detached from the finished transaction so the next method that
            ' uses it doesn't carry a stale one.
            cmd.Transaction = Nothing
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Function


    ''' <summary>
    ''' Writes the infoProcJud_* columns onto one existing R4020REINFInfoPgto row, taking the values
    ''' from class members the caller must set first. The row is matched by period, ID, Sequencial =
    ''' Sequencial_infoPgto and Sequencial_idePgto. No transaction is used, and if no row matches,
    ''' the update changes nothing and True is still returned.
    ''' </summary>
    Function SalvaGridR4020InfoProcJud(ByVal Sequencial_idePgto As String, ByVal Sequencial_infoPgto As String)
        Try
            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If
            cmd.Connection = DB

            ' These columns are not in the inserts of SalvaGridR4020InfoPgto or
            ' SalvaItemR4020InfoPgto, and those methods delete and reinsert whole rows. This
            ' update therefore has to run after them, or its values are lost.
            SQL = "UPDATE R4020REINFInfoPgto SET "
            SQL &= " infoProcJud_nrProc = " & Funcoes.aspas(infoProcJud_nrProc) & ","
            SQL &= " infoProcJud_indOrigRec = " & Funcoes.aspas(infoProcJud_indOrigRec) & ","
            SQL &= " infoProcJud_cnpjOrigRecurso = " & Funcoes.aspas(infoProcJud_cnpjOrigRecurso) & ","
            SQL &= " infoProcJud_desc = " & Funcoes.aspas(infoProcJud_desc) & ","
            SQL += " infoProcJud_vlrDespCustas = " & Funcoes.SQLDecimal(infoProcJud_vlrDespCustas) & ","
            SQL += " infoProcJud_vlrDespAdvogados = " & Funcoes.SQLDecimal(infoProcJud_vlrDespAdvogados)
            SQL &= " where  ID = " & Funcoes.aspas(ID)
            SQL &= " and SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 7))
            SQL &= " and Ano = " & Funcoes.aspas(Ano)
            SQL &= " and Mes = " & Funcoes.aspas(Mes)
            ' In R4020REINFInfoPgto the row's own key column is Sequencial, so the infoPgto
            ' sequence is compared to it, not to a Sequencial_infoPgto column.
            SQL &= " and Sequencial = " & Funcoes.aspas(Sequencial_infoPgto)
            SQL &= " and Sequencial_idePgto = " & Funcoes.aspas(Sequencial_idePgto)
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()
            Return True
        Catch ex As OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Function


    ''' <summary>
    ''' Follows the same replace-in-one-transaction pattern for R4020REINFInfoProcJudIdeAdv. It
    ''' deletes the rows under the payment key taken from grid row 0, then inserts each grid row and
    ''' commits. An empty grid throws at Rows(0) before anything is deleted.
    ''' </summary>
    Function SalvaGridR4020InfoProcJudIdeAdv(ByVal datagridview1 As System.Windows.Forms.DataGridView)
        Dim trans As OleDbTransaction = Nothing
        Try
            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If

            cmd.Connection = DB

            Dim Sequencial_idePgto As String = datagridview1.Rows(0).Cells("Sequencial_idePgto").Value.ToString
            Dim Sequencial_infoPgto As String = datagridview1.Rows(0).Cells("Sequencial_infoPgto").Value.ToString

            trans = DB.BeginTransaction()
            cmd.Transaction = trans
            SQL = "delete R4020REINFInfoProcJudIdeAdv "
            SQL &= " where  ID = " & Funcoes.aspas(ID)
            SQL &= " and SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 7))
            SQL &= " and Ano = " & Funcoes.aspas(Ano)
            SQL &= " and Mes = " & Funcoes.aspas(Mes)
            SQL &= " and Sequencial_idePgto = " & Funcoes.aspas(Sequencial_idePgto)
            SQL &= " and Sequencial_infoPgto = " & Funcoes.aspas(Sequencial_infoPgto)

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            For I As Integer = 0 To datagridview1.Rows.Count - 1
                SQL = "insert into R4020REINFInfoProcJudIdeAdv ("
                SQL += "CaixaEntrada,"
                SQL += "Ano,"
                SQL += "Mes,"
                SQL += "ID,"
                SQL += "Sequencial,"
                SQL += "Sequencial_idePgto,"
                SQL += "Sequencial_infoPgto,"
                SQL += "tpInscAdv,"
                SQL += "nrInscAdv,"
                SQL += "vlrAdv"
                SQL += ") values ("
                SQL &= Funcoes.aspas(CaixaEntrada) & ","
                SQL &= Funcoes.aspas(Ano) & ","
                SQL &= Funcoes.aspas(Mes) & ","
                SQL &= Funcoes.aspas(ID) & ","
                SQL &= Funcoes.aspas(datagridview1.Rows(I).Cells("Sequencial").Value.ToString) & ","
                SQL &= Funcoes.aspas(datagridview1.Rows(I).Cells("Sequencial_idePgto").Value.ToString) & ","
                SQL &= Funcoes.aspas(datagridview1.Rows(I).Cells("Sequencial_infoPgto").Value.ToString) & ","
                SQL &= Funcoes.aspas(datagridview1.Rows(I).Cells("tpInscAdv").Value.ToString) & ","
                SQL &= Funcoes.aspas(datagridview1.Rows(I).Cells("nrInscAdv").Value.ToString) & ","
                ' vlrAdv is the only numeric column and the only one passed through
                ' Funcoes.SQLDecimal; the rest go through Funcoes.aspas.
                SQL += Funcoes.SQLDecimal(datagridview1.Rows(I).Cells("vlrAdv").Value.ToString)
                SQL += ")"
                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()
            Next


            ' After Commit the transaction's Connection becomes Nothing, which the check in
            ' Finally relies on.
            trans.Commit()
            Return True
        Catch ex As OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            ' Rollback runs only for a transaction that exists and is still bound to a connection,
            ' which means it was begun but not committed.
            If trans IsNot Nothing AndAlso trans.Connection IsNot Nothing Then trans.Rollback()
            cmd.Transaction = Nothing
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Function


    ''' <summary>
    ''' Works like SalvaGridR4020InfoProcJud, but for the twelve infoPgtoExt_* columns. It runs one
    ''' UPDATE, without a transaction, on an existing R4020REINFInfoPgto row, taking values from
    ''' class members set beforehand. True is returned even when no row matches.
    ''' </summary>
    Function SalvaGridR4020InfoPgtoExt(ByVal Sequencial_idePgto As String, ByVal Sequencial_infoPgto As String)
        Try
            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If
            cmd.Connection = DB

            SQL = "UPDATE R4020REINFInfoPgto SET "
            ' Every infoPgtoExt_* value is written through Funcoes.aspas, none as a decimal. Like
            ' the infoProcJud_* columns, they are dropped when the InfoPgto row is deleted and
            ' reinserted.
            SQL &= " infoPgtoExt_indNIF = " & Funcoes.aspas(infoPgtoExt_indNIF) & ","
            SQL &= " infoPgtoExt_nifBenef = " & Funcoes.aspas(infoPgtoExt_nifBenef) & ","
            SQL &= " infoPgtoExt_relFontPg = " & Funcoes.aspas(infoPgtoExt_relFontPg) & ","
            SQL &= " infoPgtoExt_frmTribut = " & Funcoes.aspas(infoPgtoExt_frmTribut) & ","
            SQL &= " infoPgtoExt_dscLograd = " & Funcoes.aspas(infoPgtoExt_dscLograd) & ","
            SQL &= " infoPgtoExt_nrLograd = " & Funcoes.aspas(infoPgtoExt_nrLograd) & ","
            SQL &= " infoPgtoExt_complem = " & Funcoes.aspas(infoPgtoExt_complem) & ","
            SQL &= " infoPgtoExt_bairro = " & Funcoes.aspas(infoPgtoExt_bairro) & ","
            SQL &= " infoPgtoExt_cidade = " & Funcoes.aspas(infoPgtoExt_cidade) & ","
            SQL &= " infoPgtoExt_estado = " & Funcoes.aspas(infoPgtoExt_estado) & ","
            SQL &= " infoPgtoExt_codPostal = " & Funcoes.aspas(infoPgtoExt_codPostal) & ","
            SQL &= " infoPgtoExt_telef = " & Funcoes.aspas(infoPgtoExt_telef)

            SQL &= " where  ID = " & Funcoes.aspas(ID)
            SQL &= " and SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 7))
            SQL &= " and Ano = " & Funcoes.aspas(Ano)
            SQL &= " and Mes = " & Funcoes.aspas(Mes)
            SQL &= " and Sequencial = " & Funcoes.aspas(Sequencial_infoPgto)
            SQL &= " and Sequencial_idePgto = " & Funcoes.aspas(Sequencial_idePgto)
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()
            Return True
        Catch ex As OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Function
#End Region

    ''' <summary>
    ''' Deletes every R4020REINF row with the current ID, whatever its CaixaEntrada, Ano or Mes,
    ''' then calls ExcluiRegistrosIDR4020IdePgto with an empty string. No transaction is used, so
    ''' the first delete stays applied if that later call throws.
    ''' </summary>
    Sub ExcluiRegistroIDR4020()
        Try
            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If

            cmd.Connection = DB

            SQL = "delete R4020REINF"
            SQL += " where ID = " & Funcoes.aspas(ID)

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            ' This runs before Finally, so the called method finds DB still open; Finally then
            ' closes it whether or not the call succeeded.
            ExcluiRegistrosIDR4020IdePgto("")
        Catch ex As OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Sub

End Class
