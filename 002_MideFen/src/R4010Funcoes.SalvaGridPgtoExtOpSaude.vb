Imports System.Web.Services
Imports System.Windows.Forms
Imports System.Data.OleDb
Imports MideFen.TORROREXMonitorFuncoes
Imports MideFen.TORROREXMonitorFuncoes.Globais

Partial Public Class R4010Funcoes

    ''' <summary>
    ''' Saves the single extra-information row for one Sequencial_idePgto and Sequencial_infoPgto
    ''' pair, which is given as arguments rather than read from a grid. The pair's old rows are
    ''' deleted and one new row is inserted inside a transaction. Field values come from the
    ''' InfoPgtoExt_ members, so they have to be assigned before the call.
    ''' </summary>
    Public Function SalvaGridR4010InfoPgtoExt(ByVal Sequencial_idePgto As String, ByVal Sequencial_infoPgto As String)
        Dim trans As OleDbTransaction = Nothing
        Try
            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If
            cmd.Connection = DB
            trans = DB.BeginTransaction()
            cmd.Transaction = trans
            SQL = "delete R4010REINFInfoPgtoExt "
            SQL += " where  ID = " & Funcoes.aspas(ID)
            ' Uses the same seven-character prefix match as the other saves, while the insert
            ' below stores the full CaixaEntrada.
            SQL += " and SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 7))
            SQL += " and Ano = " & Funcoes.aspas(Ano)
            SQL += " and Mes = " & Funcoes.aspas(Mes)
            SQL += " and Sequencial_idePgto = " & Funcoes.aspas(Sequencial_idePgto)
            SQL += " and Sequencial_infoPgto = " & Funcoes.aspas(Sequencial_infoPgto)
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()
            SQL = "insert into R4010REINFInfoPgtoExt ("
            SQL += "CaixaEntrada,"
            SQL += "Ano,"
            SQL += "Mes,"
            SQL += "ID,"
            SQL += "Sequencial,"
            SQL += "Sequencial_idePgto,"
            SQL += "Sequencial_infoPgto,"
            SQL += "indNIF,"
            SQL += "nifBenef,"
            SQL += "frmTribut,"
            SQL += "dscLograd,"
            SQL += "nrLograd,"
            SQL += "complem,"
            SQL += "bairro,"
            SQL += "cidade,"
            SQL += "estado,"
            SQL += "codPostal,"
            SQL += "telef"
            SQL += ") values ("
            SQL += Funcoes.aspas(CaixaEntrada) & ","
            SQL += Funcoes.aspas(Ano) & ","
            SQL += Funcoes.aspas(Mes) & ","
            SQL += Funcoes.aspas(ID) & ","
            ' Sequencial is always 0, and each call leaves exactly one row for the pair under this
            ' scope.
            SQL += Funcoes.aspas(0) & ","
            SQL += Funcoes.aspas(Sequencial_idePgto) & ","
            SQL += Funcoes.aspas(Sequencial_infoPgto) & ","
            SQL += Funcoes.aspas(InfoPgtoExt_indNIF) & ","
            SQL += Funcoes.aspas(InfoPgtoExt_nifBenef) & ","
            SQL += Funcoes.aspas(InfoPgtoExt_frmTribut) & ","
            SQL += Funcoes.aspas(InfoPgtoExt_dscLograd) & ","
            SQL += Funcoes.aspas(InfoPgtoExt_nrLograd) & ","
            SQL += Funcoes.aspas(InfoPgtoExt_complem) & ","
            SQL += Funcoes.aspas(InfoPgtoExt_bairro) & ","
            SQL += Funcoes.aspas(InfoPgtoExt_cidade) & ","
            SQL += Funcoes.aspas(InfoPgtoExt_estado) & ","
            SQL += Funcoes.aspas(InfoPgtoExt_codPostal) & ","
            SQL += Funcoes.aspas(InfoPgtoExt_telef)
            SQL += ")"
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()
            trans.Commit()
            Return True
        Catch ex As OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " + ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " + ex.Message)
        Finally
            ' Rollback runs only while the transaction still reports a connection. On an exception
            ' the transaction is uncommitted, so the delete is undone and the pair keeps its
            ' previous row.
            If trans IsNot Nothing AndAlso trans.Connection IsNot Nothing Then trans.Rollback()
            cmd.Transaction = Nothing
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Function


    ''' <summary>
    ''' Replaces all health-operator rows for the current ID, Ano, Mes and CaixaEntrada prefix with
    ''' the grid's rows. No first-row key is read, so an empty grid commits the delete alone and
    ''' leaves the period with no rows.
    ''' </summary>
    Public Function SalvaGridR4010IdeOpSaude(ByVal datagridview1 As DataGridView)
        Dim Trans As OleDbTransaction = Nothing
        Try
            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If
            cmd.Connection = DB
            Trans = DB.BeginTransaction()
            cmd.Transaction = Trans
            SQL = "delete R4010REINFIdeOpSaude "
            SQL += " where  ID = " & Funcoes.aspas(ID)
            SQL += " and SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 7))
            SQL += " and Ano = " & Funcoes.aspas(Ano)
            SQL += " and Mes = " & Funcoes.aspas(Mes)
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()
            Dim Cont As Integer

            ' Every row counted by Rows.Count is inserted, including any placeholder add-row. A
            ' cell holding Nothing fails at ToString, and the save is undone.
            For Cont = 0 To datagridview1.Rows.Count - 1
                SQL = "insert into R4010REINFIdeOpSaude ("
                SQL += "CaixaEntrada,"
                SQL += "Ano,"
                SQL += "Mes,"
                SQL += "ID,"
                SQL += "Sequencial,"
                SQL += "nrInscOperadora,"
                SQL += "regANS,"
                SQL += "vlrSaude"
                SQL += ") values ("
                SQL += Funcoes.aspas(CaixaEntrada) & ","
                SQL += Funcoes.aspas(Ano) & ","
                SQL += Funcoes.aspas(Mes) & ","
                SQL += Funcoes.aspas(ID) & ","
                SQL += Funcoes.aspas(datagridview1.Rows(Cont).Cells("Sequencial").Value.ToString) & ","
                SQL += Funcoes.aspas(datagridview1.Rows(Cont).Cells("nrInscOperadora").Value.ToString) & ","
                SQL += Funcoes.aspas(datagridview1.Rows(Cont).Cells("regANS").Value.ToString) & ","
                SQL += Funcoes.SQLDecimal(datagridview1.Rows(Cont).Cells("vlrSaude").Value.ToString)
                SQL += ")"
                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()
            Next

            ' Return True is reached only after Commit. Every failure leaves the method as an
            ' exception, never as False.
            Trans.Commit()
            Return True
        Catch ex As OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " + ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " + ex.Message)
        Finally
            ' The command is detached before the transaction is disposed. Disposing an uncommitted
            ' transaction rolls it back, so on the error path the delete does not persist.
            cmd.Transaction = Nothing
            If Trans IsNot Nothing Then
                Trans.Dispose()
            End If
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Replaces the reimbursement rows under one Sequencial_ideOpSaude, read from the grid's first
    ''' row, with a delete and per-row inserts in one transaction. The grid has to hold at least one
    ''' row: an empty grid throws at Rows(0) before the transaction starts, so nothing is deleted.
    ''' </summary>
    Public Function SalvaGridR4010InfoReemb(ByVal datagridview1 As DataGridView)
        Dim trans As OleDbTransaction = Nothing
        Try
            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If
            cmd.Connection = DB
            Dim Sequencial_ideOpSaude As String
            Sequencial_ideOpSaude = datagridview1.Rows(0).Cells("Sequencial_ideOpSaude").Value.ToString
            trans = DB.BeginTransaction()
            cmd.Transaction = trans
            SQL = "delete R4010REINFInfoReemb "
            SQL += " where  ID = " & Funcoes.aspas(ID)
            SQL += " and SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 7))
            SQL += " and Ano = " & Funcoes.aspas(Ano)
            SQL += " and Mes = " & Funcoes.aspas(Mes)
            ' The delete is scoped to the first row's parent key only. Each insert writes its own
            ' row's Sequencial_ideOpSaude, so a row with another value is added beside that
            ' parent's existing rows.
            SQL += " and Sequencial_ideOpSaude = " & Funcoes.aspas(Sequencial_ideOpSaude)
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()
            Dim Cont As Integer

            For Cont = 0 To datagridview1.Rows.Count - 1
                SQL = "insert into R4010REINFInfoReemb ("
                SQL += "CaixaEntrada,"
                SQL += "Ano,"
                SQL += "Mes,"
                SQL += "ID,"
                SQL += "Sequencial,"
                SQL += "Sequencial_ideOpSaude,"
                SQL += "tpInscPrestador,"
                SQL += "nrInscPrestador,"
                SQL += "vlrReemb,"
                SQL += "vlrReembAnt"
                SQL += ") values ("
                SQL += Funcoes.aspas(CaixaEntrada) & ","
                SQL += Funcoes.aspas(Ano) & ","
                SQL += Funcoes.aspas(Mes) & ","
                SQL += Funcoes.aspas(ID) & ","
                SQL += Funcoes.aspas(datagridview1.Rows(Cont).Cells("Sequencial").Value.ToString) & ","
                SQL += Funcoes.aspas(datagridview1.Rows(Cont).Cells("Sequencial_ideOpSaude").Value.ToString) & ","
                SQL += Funcoes.aspas(datagridview1.Rows(Cont).Cells("tpInscPrestador").Value.ToString) & ","
                SQL += Funcoes.aspas(datagridview1.Rows(Cont).Cells("nrInscPrestador").Value.ToString) & ","
                ' Both amounts go through Funcoes.SQLDecimal instead of Funcoes.aspas, so their
                ' literal form is set by that helper.
                SQL += Funcoes.SQLDecimal(datagridview1.Rows(Cont).Cells("vlrReemb").Value.ToString) & ","
                SQL += Funcoes.SQLDecimal(datagridview1.Rows(Cont).Cells("vlrReembAnt").Value.ToString)
                SQL += ")"
                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()
            Next

            trans.Commit()
            Return True
        Catch ex As OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " + ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " + ex.Message)
        Finally
            ' As in the other OleDbTransaction saves, Rollback runs only while the transaction
            ' still has a connection, which undoes the delete when an insert fails.
            If trans IsNot Nothing AndAlso trans.Connection IsNot Nothing Then trans.Rollback()
            cmd.Transaction = Nothing
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Function
    ''' <summary>
    ''' Follows the same save pattern as the reimbursement grid, for the dependant rows under one
    ''' Sequencial_ideOpSaude taken from row 0. The same non-empty-grid requirement and first-row
    ''' scoping apply.
    ''' </summary>
    Public Function SalvaGridR4010InfoDependPl(ByVal datagridview1 As DataGridView)
        Dim trans As OleDbTransaction = Nothing
        Try
            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If
            cmd.Connection = DB
            Dim Sequencial_ideOpSaude As String
            Sequencial_ideOpSaude = datagridview1.Rows(0).Cells("Sequencial_ideOpSaude").Value.ToString
            trans = DB.BeginTransaction()
            cmd.Transaction = trans
            SQL = "delete R4010REINFInfoDependPl "
            SQL += " where  ID = " & Funcoes.aspas(ID)
            SQL += " and SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 7))
            SQL += " and Ano = " & Funcoes.aspas(Ano)
            SQL += " and Mes = " & Funcoes.aspas(Mes)
            SQL += " and Sequencial_ideOpSaude = " & Funcoes.aspas(Sequencial_ideOpSaude)
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()
            Dim Cont As Integer

            ' Rows are inserted in grid order with the Sequencial each row already carries.
            ' Nothing here renumbers them, so duplicate values in the grid reach the table as they
            ' are.
            For Cont = 0 To datagridview1.Rows.Count - 1
                SQL = "insert into R4010REINFInfoDependPl ("
                SQL += "CaixaEntrada,"
                SQL += "Ano,"
                SQL += "Mes,"
                SQL += "ID,"
                SQL += "Sequencial,"
                SQL += "Sequencial_ideOpSaude,"
                SQL += "cpfDep,"
                SQL += "vlrSaude"
                SQL += ") values ("
                SQL += Funcoes.aspas(CaixaEntrada) & ","
                SQL += Funcoes.aspas(Ano) & ","
                SQL += Funcoes.aspas(Mes) & ","
                SQL += Funcoes.aspas(ID) & ","
                SQL += Funcoes.aspas(datagridview1.Rows(Cont).Cells("Sequencial").Value.ToString) & ","
                SQL += Funcoes.aspas(datagridview1.Rows(Cont).Cells("Sequencial_ideOpSaude").Value.ToString) & ","
                SQL += Funcoes.aspas(datagridview1.Rows(Cont).Cells("cpfDep").Value.ToString) & ","
                SQL += Funcoes.SQLDecimal(datagridview1.Rows(Cont).Cells("vlrSaude").Value.ToString)
                SQL += ")"
                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()
            Next

            trans.Commit()
            Return True
        Catch ex As OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " + ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " + ex.Message)
        Finally
            ' Finally runs on success as well. It clears cmd.Transaction and closes DB whether or
            ' not DB was open when the method began.
            If trans IsNot Nothing AndAlso trans.Connection IsNot Nothing Then trans.Rollback()
            cmd.Transaction = Nothing
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Function
End Class
