Imports System.Data.OleDb

Partial Public Class R4010Funcoes

    ''' <summary>
    ''' Rewrites the reimbursement rows of one dependent's plan under one health operator from the
    ''' grid, inside a single transaction. The two parent sequences come from grid row 0: matching
    ''' rows are deleted, then each real grid row is inserted. Returns True or throws. If the grid
    ''' has no rows, Rows(0) throws before anything is deleted.
    ''' </summary>
    Public Function SalvaGridR4010InfoReembDep(ByVal datagridview1 As System.Windows.Forms.DataGridView)

        ' Stays Nothing until BeginTransaction succeeds, so the Finally block can tell whether
        ' there is anything to roll back.
        Dim tr As OleDbTransaction = Nothing

        Try

            ' Opens the shared connection only when it is closed. An already open connection is
            ' reused, and the Finally block closes it either way.
            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If

            cmd.Connection = DB
            ' OleDb refuses to run a command on a connection with a pending local transaction
            ' unless the command's Transaction is set, so both lines are needed before any
            ' ExecuteNonQuery.
            tr = DB.BeginTransaction()
            cmd.Transaction = tr

            ' Only row 0 supplies the keys for the delete, so every row is expected to share them.
            ' The inserts below take each row's own cells, so a row with other keys is added
            ' without its earlier rows being removed.
            Dim Sequencial_ideOpSaude As String = datagridview1.Rows(0).Cells("Sequencial_ideOpSaude").Value.ToString()
            Dim Sequencial_infoDependPl As String = datagridview1.Rows(0).Cells("Sequencial_infoDependPl").Value.ToString()

            '**** Apaga registros p/ reinserir 
            SQL = "delete R4010REINFInfoReembDep "
            ' Values are put into the SQL text through Funcoes.aspas instead of bound with
            ' AdicionaParametro, so no ? markers are used here.
            SQL = SQL & " where  ID = " & Funcoes.aspas(ID)
            ' The delete matches on the inbox prefix, but the insert stores the full CaixaEntrada.
            ' For example, a save from inbox "ABCDEFG2" also replaces rows saved from "ABCDEFG1",
            ' because both share the prefix "ABCDEFG".
            SQL = SQL & " and SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 7))
            SQL = SQL & " and Ano = " & Funcoes.aspas(Ano)
            SQL = SQL & " and Mes = " & Funcoes.aspas(Mes)
            SQL = SQL & " and Sequencial_ideOpSaude = " & Funcoes.aspas(Sequencial_ideOpSaude)
            SQL = SQL & " and Sequencial_infoDependPl = " & Funcoes.aspas(Sequencial_infoDependPl)

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            ' Rows.Count includes the grid's blank row for new entries, if one is shown. That row
            ' is skipped so it is not inserted.
            For I As Integer = 0 To datagridview1.Rows.Count - 1

                If datagridview1.Rows(I).IsNewRow Then Continue For

                SQL = "insert into R4010REINFInfoReembDep ("

                SQL = SQL & "CaixaEntrada,"
                SQL = SQL & "Ano,"
                SQL = SQL & "Mes,"
                SQL = SQL & "ID,"
                SQL = SQL & "Sequencial,"
                SQL = SQL & "Sequencial_ideOpSaude,"
                SQL = SQL & "Sequencial_infoDependPl,"
                SQL = SQL & "tpInscPrestador,"
                SQL = SQL & "nrInscPrestador,"
                SQL = SQL & "vlrReemb,"
                SQL = SQL & "vlrReembAnt"

                SQL = SQL & ") values ("

                SQL = SQL & Funcoes.aspas(CaixaEntrada) & ","
                SQL = SQL & Funcoes.aspas(Ano) & ","
                SQL = SQL & Funcoes.aspas(Mes) & ","
                SQL = SQL & Funcoes.aspas(ID) & ","
                SQL = SQL & Funcoes.aspas(datagridview1.Rows(I).Cells("Sequencial").Value.ToString()) & ","
                SQL = SQL & Funcoes.aspas(datagridview1.Rows(I).Cells("Sequencial_ideOpSaude").Value.ToString()) & ","
                SQL = SQL & Funcoes.aspas(datagridview1.Rows(I).Cells("Sequencial_infoDependPl").Value.ToString()) & ","
                SQL = SQL & Funcoes.aspas(datagridview1.Rows(I).Cells("tpInscPrestador").Value.ToString()) & ","
                SQL = SQL & Funcoes.aspas(datagridview1.Rows(I).Cells("nrInscPrestador").Value.ToString()) & ","
                ' The two amounts go through Funcoes.SQLDecimal rather than Funcoes.aspas, unlike
                ' every other value in the row.
                SQL = SQL & Funcoes.SQLDecimal(datagridview1.Rows(I).Cells("vlrReemb").Value.ToString()) & ","
                SQL = SQL & Funcoes.SQLDecimal(datagridview1.Rows(I).Cells("vlrReembAnt").Value.ToString())
                SQL = SQL & ")"

                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()

            Next

            ' After Commit the transaction's Connection becomes Nothing, so the Rollback check in
            ' the Finally block is skipped on success.
            tr.Commit()

            Return True

        Catch ex As OleDbException

            ' Only the message is kept. The original exception is not attached, so callers see a
            ' plain Exception with this prefix.
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)

        Catch ex As Exception

            Throw New Exception("Mensagem: " & ex.Message)

        Finally

            ' This is reached only when Commit did not happen, for example when an insert failed,
            ' so the delete is undone together with any rows already inserted.
            If tr IsNot Nothing AndAlso tr.Connection IsNot Nothing Then
                tr.Rollback()
            End If
            ' Detaches the finished transaction from the shared cmd, so later commands are not
            ' tied to it.
            cmd.Transaction = Nothing

            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If

        End Try

    End Function

    ''' <summary>
    ''' Deletes the main record, then its dependents, payments with all their children, and health
    ''' operators, each through its own call. No transaction wraps these steps, so a failure partway
    ''' leaves the earlier deletes in place.
    ''' </summary>
    Public Sub ExcluiRegistroIDR4010()

        Try

            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If

            cmd.Connection = DB

            ' The main table is filtered by ID alone, so rows for every Ano, Mes and inbox of that
            ' ID are removed. The child deletes below are limited to the current Ano, Mes and
            ' inbox prefix.
            SQL = "delete R4010REINF"
            SQL += " where ID = " & Funcoes.aspas(ID)

            cmd.CommandText = SQL
            ' Each child delete closes DB in its own Finally block, and the next one reopens it
            ' because it finds DB closed.
            cmd.ExecuteNonQuery()

            'exclui ideDep
            ExcluiRegistroIDR4010IdeDep("")

            'exclui idePgto e filhos
            ExcluiRegistrosIDR4010IdePgto("")

            'exclui ideOpSaude
            ExcluiRegistrosIDR4010IdeOpSaude("")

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

    ''' <summary>
    ''' Deletes dependents of the current ID, period and inbox prefix. A blank Sequencial_ideDep
    ''' deletes all of them, and any other value deletes only that one. Nothing throws at Trim and
    ''' comes back wrapped as "Mensagem: ...".
    ''' </summary>
    Public Sub ExcluiRegistroIDR4010IdeDep(ByVal Sequencial_ideDep As String)

        Try

            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If

            cmd.Connection = DB

            SQL = "delete R4010REINFIdeDep "
            SQL += " where ID = " & Funcoes.aspas(ID)
            SQL += " and Ano = " & Funcoes.aspas(Ano)
            SQL += " and Mes = " & Funcoes.aspas(Mes)
            SQL += " and SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 7))
            ' Trim makes a value of only spaces count as blank, so "  " deletes every dependent,
            ' the same as "".
            If Sequencial_ideDep.Trim.Length > 0 Then
                SQL += " and Sequencial = " & Funcoes.aspas(Sequencial_ideDep)
            End If

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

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

    ''' <summary>
    ''' Deletes payment groups and then their InfoPgto rows with the same key. For example, "3"
    ''' removes payment 3 and every InfoPgto row whose Sequencial_idePgto is 3, while "" removes all
    ''' payments of the record and all their InfoPgto rows.
    ''' </summary>
    Public Sub ExcluiRegistrosIDR4010IdePgto(ByVal Sequencial_idePgto As String)

        Try

            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If

            cmd.Connection = DB

            SQL = "delete R4010REINFIdePgto "
            SQL += " where ID = " & Funcoes.aspas(ID)
            SQL += " and Ano = " & Funcoes.aspas(Ano)
            SQL += " and Mes = " & Funcoes.aspas(Mes)
            SQL += " and SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 7))
            If Sequencial_idePgto.Trim.Length > 0 Then
                SQL += " and Sequencial = " & Funcoes.aspas(Sequencial_idePgto)
            End If

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            'exclui infoPgto e filhos
            ExcluiRegistrosIDR4010InfoPgto(Sequencial_idePgto, "")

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

    ''' <summary>
    ''' Deletes InfoPgto rows and then calls six child deletes with the same two keys. DetDed,
    ''' RendIsento and InfoProcRet also get "" as their own key, so all of their rows under these
    ''' keys go.
    ''' </summary>
    Public Sub ExcluiRegistrosIDR4010InfoPgto(ByVal Sequencial_idePgto As String, ByVal Sequencial_infoPgto As String)

        Try

            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If

            cmd.Connection = DB

            SQL = "delete R4010REINFInfoPgto "
            SQL += " where ID = " & Funcoes.aspas(ID)
            SQL += " and Ano = " & Funcoes.aspas(Ano)
            SQL += " and Mes = " & Funcoes.aspas(Mes)
            SQL += " and SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 7))
            ' The filters nest, so Sequencial_infoPgto is applied only when Sequencial_idePgto is
            ' given. For example, ("", "5") ignores the 5 and deletes every InfoPgto row of the
            ' record.
            If Sequencial_idePgto.Trim.Length > 0 Then
                SQL += " and Sequencial_idePgto = " & Funcoes.aspas(Sequencial_idePgto)
                If Sequencial_infoPgto.Trim.Length > 0 Then
                    SQL += " and Sequencial = " & Funcoes.aspas(Sequencial_infoPgto)
                End If
            End If

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            'exclui detDed e infoCRBenefPen 1-1:*
            ExcluiRegistrosIDR4010DetDed(Sequencial_idePgto, Sequencial_infoPgto, "")

            'exclui rendIsento
            ExcluiRegistrosIDR4010RendIsento(Sequencial_idePgto, Sequencial_infoPgto, "")

            'exclui infoProcRet
            ExcluiRegistrosIDR4010InfoProcRet(Sequencial_idePgto, Sequencial_infoPgto, "")

            'exclui infoRRA
            ExcluiRegistrosIDR4010InfoRRA(Sequencial_idePgto, Sequencial_infoPgto)

            'exclui infoProcJud
            ExcluiRegistroIDR4010InfoProcJud(Sequencial_idePgto, Sequencial_infoPgto)

            'exclui infoPgtoExt
            ExcluiRegistrosIDR4010InfoPgtoExt(Sequencial_idePgto, Sequencial_infoPgto)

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

    ''' <summary>
    ''' Same nesting over three keys, so each key counts only when every key before it is non-blank.
    ''' Afterwards, BenefPen rows under the same keys are deleted with a blank fourth key. For
    ''' example, ("2", "4", "") removes all DetDed rows of payment 2, info 4, and all BenefPen rows
    ''' beneath them.
    ''' </summary>
    Public Sub ExcluiRegistrosIDR4010DetDed(ByVal Sequencial_idePgto As String, ByVal Sequencial_infoPgto As String, ByVal Sequencial_detDed As String)

        Try

            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If

            cmd.Connection = DB

            SQL = "delete R4010REINFDetDed "
            SQL += " where ID = " & Funcoes.aspas(ID)
            SQL += " and Ano = " & Funcoes.aspas(Ano)
            SQL += " and Mes = " & Funcoes.aspas(Mes)
            SQL += " and SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 7))
            If Sequencial_idePgto.Trim.Length > 0 Then
                SQL += " and Sequencial_idePgto = " & Funcoes.aspas(Sequencial_idePgto)
                If Sequencial_infoPgto.Trim.Length > 0 Then
                    SQL += " and Sequencial_infoPgto = " & Funcoes.aspas(Sequencial_infoPgto)
                    If Sequencial_detDed.Trim.Length > 0 Then
                        SQL += " and Sequencial = " & Funcoes.aspas(Sequencial_detDed)
                    End If
                End If
            End If

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            'excluir infoCRBenefPen
            ExcluiRegistrosIDR4010DetDedBenefPen(Sequencial_idePgto, Sequencial_infoPgto, Sequencial_detDed, "")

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

    ''' <summary>
    ''' Four nested keys. For example, ("2", "4", "", "9") stops at the blank third key, so the 9 is
    ''' ignored and every BenefPen row of payment 2, info 4 is deleted.
    ''' </summary>
    Public Sub ExcluiRegistrosIDR4010DetDedBenefPen(ByVal Sequencial_idePgto As String, ByVal Sequencial_infoPgto As String, ByVal Sequencial_detDed As String, ByVal Sequencial_benefPen As String)

        Try

            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If

            cmd.Connection = DB

            SQL = "delete R4010REINFDetDedBenefPen"
            SQL += " where ID = " & Funcoes.aspas(ID)
            SQL += " and Ano = " & Funcoes.aspas(Ano)
            SQL += " and Mes = " & Funcoes.aspas(Mes)
            SQL += " and SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 7))
            If Sequencial_idePgto.Trim.Length > 0 Then
                SQL += " and Sequencial_idePgto = " & Funcoes.aspas(Sequencial_idePgto)
                If Sequencial_infoPgto.Trim.Length > 0 Then
                    SQL += " and Sequencial_infoPgto = " & Funcoes.aspas(Sequencial_infoPgto)
                    If Sequencial_detDed.Trim.Length > 0 Then
                        SQL += " and Sequencial_detDed = " & Funcoes.aspas(Sequencial_detDed)
                        If Sequencial_benefPen.Trim.Length > 0 Then
                            SQL += " and Sequencial = " & Funcoes.aspas(Sequencial_benefPen)
                        End If
                    End If
                End If
            End If

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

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

    ''' <summary>
    ''' Same three-level nesting as DetDed, but this method deletes nothing further down.
    ''' </summary>
    Public Sub ExcluiRegistrosIDR4010RendIsento(ByVal Sequencial_idePgto As String, ByVal Sequencial_infoPgto As String, ByVal Sequencial_rendIsento As String)

        Try

            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If

            cmd.Connection = DB

            SQL = "delete R4010REINFRendIsento "
            SQL += " where ID = " & Funcoes.aspas(ID)
            SQL += " and Ano = " & Funcoes.aspas(Ano)
            SQL += " and Mes = " & Funcoes.aspas(Mes)
            SQL += " and SUBSTRING(CaixaEntrada,0,8) = " & Funcoes.aspas(Mid(CaixaEntrada, 1, 7))
            If Sequencial_idePgto.Trim.Length > 0 Then
                SQL += " and Sequencial_idePgto = " & Funcoes.aspas(Sequencial_idePgto)
                If Sequencial_infoPgto.Trim.Length > 0 Then
                    SQL += " and Sequencial_infoPgto = " & Funcoes.aspas(Sequencial_infoPgto)
                    ' The third key narrows the delete to a single exempt-income row. This happens
                    ' only when both parent keys are also given.
                    If Sequencial_rendIsento.Trim.Length > 0 Then
                        SQL += " and Sequencial = " & Funcoes.aspas(Sequencial_rendIsento)
                    End If
                End If
            End If

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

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
