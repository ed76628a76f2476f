' Deletes rows in a health-plan operator record and its dependent records. The four tables are
' linked by sequence columns. Each delete shares one class connection (DB), one command (cmd) and
' the SQL string field, and filters by the object's ID, Ano, Mes and a seven-character
' CaixaEntrada prefix. Deleting an operator cascades down the chain operator → reimbursements and
' dependents → dependent reimbursements, with child calls receiving empty child sequences so they
' remove everything under that parent.
Imports System.Data.OleDb
Imports System.Xml.Schema
Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Cryptography.Xml
Imports Microsoft.Win32
Imports Ionic.Utils.Zip
Imports System.Security.Cryptography
Imports System.Xml.Serialization
Imports System.Web.HttpServerUtility
Imports System.Data.SqlClient
Imports System.Math
Imports RestSharp

Partial Public Class R4010Funcoes

#Region "IDE operadora de Planos de Saúde"

    ''' <summary>
    ''' Removes one operator row, or every operator row for the current ID/period/mailbox when the
    ''' sequence is blank, then calls the two child deletes with the same operator sequence and an
    ''' empty child sequence.
    ''' </summary>
    Public Sub ExcluiRegistrosIDR4010IdeOpSaude(Sequencial_ideOpSaude As String)


        Try

            ' The check lets nested calls reuse an already open connection. After any child call
            ' returns, its Finally has closed DB, so the next call reopens it here.
            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = Me.ConnectionStringCENTRALIZADOR
                DB.Open()
            End If

            Me.cmd.Connection = Me.DB
            ' cmd and SQL are shared by every method here, so parameters are cleared before
            ' building and again after executing; a stale parameter would shift the positional
            ' bindings.
            Me.cmd.Parameters.Clear()

            SQL = "delete R4010REINFIdeOpSaude "
            SQL = SQL & " where ID = ?"
            ' OleDb binds "?" markers by position, not by name, so AddWithValue calls must stay in
            ' the same order as the appended clauses. A Nothing ID is sent as an empty string.
            Me.cmd.Parameters.AddWithValue("@ID", If(ID, ""))
            SQL = SQL & " and Ano = ?"
            Me.cmd.Parameters.AddWithValue("@Ano", If(Me.Ano, ""))
            SQL = SQL & " and Mes = ?"
            Me.cmd.Parameters.AddWithValue("@Mes", If(Me.Mes, ""))
            ' Both sides compare a seven-character prefix. For a CaixaEntrada of "ABCDEFGHIJ", Mid
            ' gives "ABCDEFG".
            SQL = SQL & " and SUBSTRING(CaixaEntrada,0,8) = ?"
            Me.cmd.Parameters.AddWithValue("@CaixaEntrada", Mid(Me.CaixaEntrada, 1, 7))

            ' A blank or whitespace sequence adds no filter, deleting all matching operator rows.
            ' Passing Nothing makes Trim throw, which is rewrapped by the generic Catch.
            If Sequencial_ideOpSaude.Trim.Length > 0 Then
                SQL = SQL & " and Sequencial = ?"
                Me.cmd.Parameters.AddWithValue("@Sequencial", Sequencial_ideOpSaude)
            End If

            Me.cmd.CommandText = SQL
            Me.cmd.ExecuteNonQuery()
            Me.cmd.Parameters.Clear()

            ' These deletes run one after another without a shared transaction in this code. If a
            ' child delete throws, the rows already deleted above remain deleted.
            ExcluiRegistrosIDR4010InfoReemb(Sequencial_ideOpSaude, "")

            ExcluiRegistrosIDR4010InfoDependPl(Sequencial_ideOpSaude, "")

        Catch odbcEx As OleDb.OleDbException

            ' Only the message is kept. A child's "Mensagem do Banco de Dados: x" reaching the
            ' Catch below becomes "Mensagem: Mensagem do Banco de Dados: x".
            Throw New Exception("Mensagem do Banco de Dados: " + odbcEx.Message)

        Catch ex As Exception

            Throw New Exception("Mensagem: " + ex.Message)

        Finally

            ' A child call may already have closed DB, hence the state check.
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If

        End Try

    End Sub

    ''' <summary>
    ''' Reimbursement rows are matched to their operator through Sequencial_ideOpSaude.
    ''' </summary>
    Public Sub ExcluiRegistrosIDR4010InfoReemb(Sequencial_ideOpSaude As String, Sequencial_infoReemb As String)


        Try

            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = Me.ConnectionStringCENTRALIZADOR
                DB.Open()
            End If

            Me.cmd.Connection = Me.DB
            Me.cmd.Parameters.Clear()

            SQL = "delete R4010REINFInfoReemb "
            SQL = SQL & " where ID = ?"
            Me.cmd.Parameters.AddWithValue("@ID", If(ID, ""))
            SQL = SQL & " and Ano = ?"
            Me.cmd.Parameters.AddWithValue("@Ano", If(Me.Ano, ""))
            SQL = SQL & " and Mes = ?"
            Me.cmd.Parameters.AddWithValue("@Mes", If(Me.Mes, ""))
            SQL = SQL & " and SUBSTRING(CaixaEntrada,0,8) = ?"
            Me.cmd.Parameters.AddWithValue("@CaixaEntrada", Mid(Me.CaixaEntrada, 1, 7))

            If Sequencial_ideOpSaude.Trim.Length > 0 Then
                SQL = SQL & " and Sequencial_ideOpSaude = ?"
                Me.cmd.Parameters.AddWithValue("@Sequencial_ideOpSaude", Sequencial_ideOpSaude)

                ' The reimbursement's own sequence is applied only inside the operator filter.
                ' With a blank operator sequence it is ignored, and every reimbursement row in the
                ' period is deleted.
                If Sequencial_infoReemb.Trim.Length > 0 Then
                    SQL = SQL & " and Sequencial = ?"
                    Me.cmd.Parameters.AddWithValue("@Sequencial", Sequencial_infoReemb)
                End If
            End If

            Me.cmd.CommandText = SQL
            Me.cmd.ExecuteNonQuery()
            Me.cmd.Parameters.Clear()

        Catch odbcEx As OleDb.OleDbException

            Throw New Exception("Mensagem do Banco de Dados: " + odbcEx.Message)

        Catch ex As Exception

            Throw New Exception("Mensagem: " + ex.Message)

        Finally

            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If

        End Try

    End Sub

    ''' <summary>
    ''' Deletes dependent rows, then their reimbursements, using the same nesting rule: an inner
    ''' sequence counts only when the outer one is non-blank.
    ''' </summary>
    Public Sub ExcluiRegistrosIDR4010InfoDependPl(Sequencial_ideOpSaude As String, Sequencial_infoDependPl As String)


        Try

            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = Me.ConnectionStringCENTRALIZADOR
                DB.Open()
            End If

            Me.cmd.Connection = Me.DB
            Me.cmd.Parameters.Clear()

            SQL = "delete R4010REINFInfoDependPl "
            SQL = SQL & " where ID = ?"
            Me.cmd.Parameters.AddWithValue("@ID", If(ID, ""))
            SQL = SQL & " and Ano = ?"
            Me.cmd.Parameters.AddWithValue("@Ano", If(Me.Ano, ""))
            SQL = SQL & " and Mes = ?"
            Me.cmd.Parameters.AddWithValue("@Mes", If(Me.Mes, ""))
            SQL = SQL & " and SUBSTRING(CaixaEntrada,0,8) = ?"
            Me.cmd.Parameters.AddWithValue("@CaixaEntrada", Mid(Me.CaixaEntrada, 1, 7))

            If Sequencial_ideOpSaude.Trim.Length > 0 Then
                SQL = SQL & " and Sequencial_ideOpSaude = ?"
                Me.cmd.Parameters.AddWithValue("@Sequencial_ideOpSaude", Sequencial_ideOpSaude)

                If Sequencial_infoDependPl.Trim.Length > 0 Then
                    SQL = SQL & " and Sequencial = ?"
                    Me.cmd.Parameters.AddWithValue("@Sequencial", Sequencial_infoDependPl)
                End If
            End If

            Me.cmd.CommandText = SQL
            Me.cmd.ExecuteNonQuery()
            Me.cmd.Parameters.Clear()

            ' The dependent sequence is forwarded as received. If it was blank, every
            ' dependent-reimbursement row under the operator is removed.
            ExcluiRegistrosIDR4010InfoReembDep(Sequencial_ideOpSaude, Sequencial_infoDependPl, "")

        Catch odbcEx As OleDb.OleDbException

            Throw New Exception("Mensagem do Banco de Dados: " + odbcEx.Message)

        Catch ex As Exception

            Throw New Exception("Mensagem: " + ex.Message)

        Finally

            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If

        End Try

    End Sub

    ''' <summary>
    ''' Leaf of the cascade; it calls nothing further. Filters narrow level by level, operator, then
    ''' dependent, then the row's own sequence.
    ''' </summary>
    Public Sub ExcluiRegistrosIDR4010InfoReembDep(Sequencial_ideOpSaude As String, Sequencial_infoDependPl As String, Sequencial_infoReembDep As String)


        Try

            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = Me.ConnectionStringCENTRALIZADOR
                DB.Open()
            End If

            Me.cmd.Connection = Me.DB
            Me.cmd.Parameters.Clear()

            SQL = "delete R4010REINFInfoReembDep "
            SQL = SQL & " where ID = ?"
            Me.cmd.Parameters.AddWithValue("@ID", If(ID, ""))
            SQL = SQL & " and Ano = ?"
            Me.cmd.Parameters.AddWithValue("@Ano", If(Me.Ano, ""))
            SQL = SQL & " and Mes = ?"
            Me.cmd.Parameters.AddWithValue("@Mes", If(Me.Mes, ""))
            SQL = SQL & " and SUBSTRING(CaixaEntrada,0,8) = ?"
            Me.cmd.Parameters.AddWithValue("@CaixaEntrada", Mid(Me.CaixaEntrada, 1, 7))

            If Sequencial_ideOpSaude.Trim.Length > 0 Then
                SQL = SQL & " and Sequencial_ideOpSaude = ?"
                Me.cmd.Parameters.AddWithValue("@Sequencial_ideOpSaude", Sequencial_ideOpSaude)
                If Sequencial_infoDependPl.Trim.Length > 0 Then
                    SQL = SQL & " and Sequencial_infoDependPl = ?"
                    Me.cmd.Parameters.AddWithValue("@Sequencial_infoDependPl", Sequencial_infoDependPl)
                    ' With operator "1", dependent "" and any third value, only the operator
                    ' clause is added.
                    If Sequencial_infoReembDep.Trim.Length > 0 Then
                        SQL = SQL & " and Sequencial = ?"
                        Me.cmd.Parameters.AddWithValue("@Sequencial", Sequencial_infoReembDep)
                    End If
                End If
            End If

            Me.cmd.CommandText = SQL
            Me.cmd.ExecuteNonQuery()
            Me.cmd.Parameters.Clear()

        Catch odbcEx As OleDb.OleDbException

            Throw New Exception("Mensagem do Banco de Dados: " + odbcEx.Message)

        Catch ex As Exception

            Throw New Exception("Mensagem: " + ex.Message)

        Finally

            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If

        End Try

    End Sub


#End Region

End Class
