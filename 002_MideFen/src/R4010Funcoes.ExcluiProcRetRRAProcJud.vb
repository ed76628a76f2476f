' Deletes rows from the R4010REINF detail tables that match the current ID, Ano, Mes and the first
' seven characters of CaixaEntrada, optionally narrowed by a chain of Sequencial keys. Three
' deletions cascade: InfoProcRet calls DedSusp, which calls DedSuspBenefPen; InfoRRA calls
' InfoRRAIdeAdv; InfoProcJud calls InfoProcJudIdeAdv. Each cascade passes an empty string for the
' child's own key, so every child row under the same parent keys is removed too. All methods share
' the class-level DB, cmd and SQL, rebuilding them on every call, and Parametro binds every value
' by position. Each method opens DB only when it is closed and closes it in Finally, so DB is
' closed once any of them returns.
Imports System.Data.OleDb
Partial Public Class R4010Funcoes

    ' Rotinas para excluir registros das tabelas =========================================================================================================
    Public Sub ExcluiRegistrosIDR4010InfoProcRet(Sequencial_idePgto As String, _
                                                 Sequencial_infoPgto As String, _
                                                 Sequencial_infoProcRet As String)
        ' Deletes InfoProcRet rows, then their DedSusp and DedSuspBenefPen descendants. Keys are
        ' hierarchical: Sequencial_infoPgto applies only when Sequencial_idePgto is non-blank, and
        ' Sequencial_infoProcRet only when both are. A blank outer key therefore widens the delete
        ' to every row of the period and box. Calling Trim on a Nothing argument raises
        ' NullReferenceException, which the generic Catch rewraps.
        Try
            ' An already open connection is reused, which is how the cascaded calls run on the
            ' same DB without reopening it.
            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If
            cmd.Connection = DB
            ' Leftover parameters must be cleared because OleDb binds '?' markers by position and
            ' Parametro appends in call order.
            cmd.Parameters.Clear()
            SQL = "delete R4010REINFInfoProcRet "
            SQL += " where ID = " & Parametro(ID)
            SQL += " and Ano = " & Parametro(Ano)
            SQL += " and Mes = " & Parametro(Mes)
            ' Both sides keep seven characters: Mid counts from 1, and a SUBSTRING that treats
            ' position 0 as before the text (as SQL Server does) returns seven characters for
            ' start 0, length 8. For example, 'ABCDEFGHIJ' becomes 'ABCDEFG' on each side.
            SQL += " and SUBSTRING(CaixaEntrada,0,8) = " & Parametro(Mid(CaixaEntrada, 1, 7))
            If Sequencial_idePgto.Trim.Length > 0 Then
                SQL += " and Sequencial_idePgto = " & Parametro(Sequencial_idePgto)
                If Sequencial_infoPgto.Trim.Length > 0 Then
                    SQL += " and Sequencial_infoPgto = " & Parametro(Sequencial_infoPgto)
                    If Sequencial_infoProcRet.Trim.Length > 0 Then
                        ' In this table the row's own key is the bare Sequencial column; child
                        ' tables hold the same value as Sequencial_infoProcRet.
                        SQL += " and Sequencial = " & Parametro(Sequencial_infoProcRet)
                    End If
                End If
            End If
            With cmd
                .CommandText = SQL
                .ExecuteNonQuery()
            End With
            ' This runs only after ExecuteNonQuery because the child rebuilds SQL and clears
            ' cmd.Parameters. With idePgto '1', infoPgto '2' and infoProcRet '3', it deletes every
            ' DedSusp row carrying those three values, whatever its own Sequencial.
            ExcluiRegistrosIDR4010DedSusp(Sequencial_idePgto, Sequencial_infoPgto, Sequencial_infoProcRet, "")
        Catch ex As OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            ' A child failure arrives already prefixed and lands here, giving 'Mensagem: Mensagem
            ' do Banco de Dados: ...'. Only the message text survives, not the original exception.
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            ' The child's Finally has usually closed DB already, so this is then a no-op. It also
            ' closes a connection the caller had opened before the call.
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Same pattern one level deeper. The parent keys are stored as Sequencial_idePgto,
    ''' Sequencial_infoPgto and Sequencial_infoProcRet, and the row's own key as Sequencial.
    ''' </summary>
    Public Sub ExcluiRegistrosIDR4010DedSusp(Sequencial_idePgto As String, _
                                             Sequencial_infoPgto As String, _
                                             Sequencial_infoProcRet As String, _
                                             Sequencial_dedSusp As String)
        Try
            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If
            cmd.Connection = DB
            cmd.Parameters.Clear()
            SQL = "delete R4010REINFDedSusp "
            SQL += " where ID = " & Parametro(ID)
            SQL += " and Ano = " & Parametro(Ano)
            SQL += " and Mes = " & Parametro(Mes)
            ' Must use the same seven-character prefix as the parent delete, or DedSusp rows of
            ' the same box would be missed.
            SQL += " and SUBSTRING(CaixaEntrada,0,8) = " & Parametro(Mid(CaixaEntrada, 1, 7))
            If Sequencial_idePgto.Trim.Length > 0 Then
                SQL += " and Sequencial_idePgto = " & Parametro(Sequencial_idePgto)
                If Sequencial_infoPgto.Trim.Length > 0 Then
                    SQL += " and Sequencial_infoPgto = " & Parametro(Sequencial_infoPgto)
                    If Sequencial_infoProcRet.Trim.Length > 0 Then
                        SQL += " and Sequencial_infoProcRet = " & Parametro(Sequencial_infoProcRet)
                        ' An empty dedSusp key, as ExcluiRegistrosIDR4010InfoProcRet passes it,
                        ' leaves the filter at the three parent keys.
                        If Sequencial_dedSusp.Trim.Length > 0 Then
                            SQL += " and Sequencial = " & Parametro(Sequencial_dedSusp)
                        End If
                    End If
                End If
            End If
            With cmd
                .CommandText = SQL
                .ExecuteNonQuery()
            End With
            ' Cascades with a blank benefPen key once this delete has executed; the callee's
            ' Finally closes DB before this method's Finally runs.
            ExcluiRegistrosIDR4010DedSuspBenefPen(Sequencial_idePgto, Sequencial_infoPgto, Sequencial_infoProcRet, Sequencial_dedSusp, "")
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
    ''' Leaf of the InfoProcRet chain, with a five-level key filter and no further cascade.
    ''' </summary>
    Public Sub ExcluiRegistrosIDR4010DedSuspBenefPen(Sequencial_idePgto As String, _
                                                     Sequencial_infoPgto As String, _
                                                     Sequencial_infoProcRet As String, _
                                                     Sequencial_dedSusp As String, _
                                                     Sequencial_benefPen As String)
        Try
            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If
            cmd.Connection = DB
            cmd.Parameters.Clear()
            SQL = "delete R4010REINFDedSuspBenefPen "
            SQL += " where ID = " & Parametro(ID)
            SQL += " and Ano = " & Parametro(Ano)
            SQL += " and Mes = " & Parametro(Mes)
            SQL += " and SUBSTRING(CaixaEntrada,0,8) = " & Parametro(Mid(CaixaEntrada, 1, 7))
            If Sequencial_idePgto.Trim.Length > 0 Then
                SQL += " and Sequencial_idePgto = " & Parametro(Sequencial_idePgto)
                If Sequencial_infoPgto.Trim.Length > 0 Then
                    SQL += " and Sequencial_infoPgto = " & Parametro(Sequencial_infoPgto)
                    If Sequencial_infoProcRet.Trim.Length > 0 Then
                        SQL += " and Sequencial_infoProcRet = " & Parametro(Sequencial_infoProcRet)
                        If Sequencial_dedSusp.Trim.Length > 0 Then
                            SQL += " and Sequencial_dedSusp = " & Parametro(Sequencial_dedSusp)
                            ' The own key counts only when all four parent keys are non-blank.
                            ' With dedSusp blank and benefPen '5', the '5' is ignored and every
                            ' BenefPen row under the first three keys is deleted.
                            If Sequencial_benefPen.Trim.Length > 0 Then
                                SQL += " and Sequencial = " & Parametro(Sequencial_benefPen)
                            End If
                        End If
                    End If
                End If
            End If
            With cmd
                .CommandText = SQL
                .ExecuteNonQuery()
            End With
        Catch ex As OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            ' Closes DB even when the call came from ExcluiRegistrosIDR4010DedSusp, which ends
            ' that whole cascade's use of the connection.
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Two-level filter on idePgto and infoPgto, after which the InfoRRAIdeAdv rows under the same
    ''' keys are removed.
    ''' </summary>
    Public Sub ExcluiRegistrosIDR4010InfoRRA(Sequencial_idePgto As String, _
                                             Sequencial_infoPgto As String)
        Try
            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If
            cmd.Connection = DB
            cmd.Parameters.Clear()
            SQL = "delete R4010REINFInfoRRA "
            SQL += " where ID = " & Parametro(ID)
            SQL += " and Ano = " & Parametro(Ano)
            SQL += " and Mes = " & Parametro(Mes)
            SQL += " and SUBSTRING(CaixaEntrada,0,8) = " & Parametro(Mid(CaixaEntrada, 1, 7))
            ' With both keys blank, every InfoRRA row for the period and box is deleted, and so is
            ' every matching IdeAdv row in the cascade.
            If Sequencial_idePgto.Trim.Length > 0 Then
                SQL += " and Sequencial_idePgto = " & Parametro(Sequencial_idePgto)
                If Sequencial_infoPgto.Trim.Length > 0 Then
                    SQL += " and Sequencial_infoPgto = " & Parametro(Sequencial_infoPgto)
                End If
            End If
            With cmd
                .CommandText = SQL
                .ExecuteNonQuery()
            End With
            ' The blank ideAdv key makes the child match on the parent keys only. The call follows
            ' ExecuteNonQuery because it reuses cmd and SQL.
            ExcluiRegistrosIDR4010InfoRRAIdeAdv(Sequencial_idePgto, Sequencial_infoPgto, "")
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
    ''' Leaf delete for InfoRRAIdeAdv, where the own key Sequencial counts only if both parent keys
    ''' are non-blank.
    ''' </summary>
    Public Sub ExcluiRegistrosIDR4010InfoRRAIdeAdv(Sequencial_idePgto As String, _
                                                   Sequencial_infoPgto As String, _
                                                   Sequencial_ideAdv As String)
        Try
            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If
            cmd.Connection = DB
            cmd.Parameters.Clear()
            SQL = "delete R4010REINFInfoRRAIdeAdv "
            SQL += " where ID = " & Parametro(ID)
            SQL += " and Ano = " & Parametro(Ano)
            SQL += " and Mes = " & Parametro(Mes)
            SQL += " and SUBSTRING(CaixaEntrada,0,8) = " & Parametro(Mid(CaixaEntrada, 1, 7))
            If Sequencial_idePgto.Trim.Length > 0 Then
                SQL += " and Sequencial_idePgto = " & Parametro(Sequencial_idePgto)
                If Sequencial_infoPgto.Trim.Length > 0 Then
                    SQL += " and Sequencial_infoPgto = " & Parametro(Sequencial_infoPgto)
                    If Sequencial_ideAdv.Trim.Length > 0 Then
                        SQL += " and Sequencial = " & Parametro(Sequencial_ideAdv)
                    End If
                End If
            End If
            With cmd
                .CommandText = SQL
                .ExecuteNonQuery()
            End With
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
    ''' Mirrors ExcluiRegistrosIDR4010InfoRRA for the InfoProcJud table, cascading to
    ''' InfoProcJudIdeAdv instead.
    ''' </summary>
    Public Sub ExcluiRegistroIDR4010InfoProcJud(Sequencial_idePgto As String, _
                                                Sequencial_infoPgto As String)
        Try
            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If
            cmd.Connection = DB
            cmd.Parameters.Clear()
            SQL = "delete R4010REINFInfoProcJud "
            SQL += " where ID = " & Parametro(ID)
            SQL += " and Ano = " & Parametro(Ano)
            SQL += " and Mes = " & Parametro(Mes)
            SQL += " and SUBSTRING(CaixaEntrada,0,8) = " & Parametro(Mid(CaixaEntrada, 1, 7))
            If Sequencial_idePgto.Trim.Length > 0 Then
                SQL += " and Sequencial_idePgto = " & Parametro(Sequencial_idePgto)
                If Sequencial_infoPgto.Trim.Length > 0 Then
                    SQL += " and Sequencial_infoPgto = " & Parametro(Sequencial_infoPgto)
                End If
            End If
            With cmd
                .CommandText = SQL
                .ExecuteNonQuery()
            End With
            ' Removes the IdeAdv rows under the same parent keys; any error thrown there reaches
            ' this method's generic Catch already prefixed.
            ExcluiRegistrosIDR4010InfoProcJudIdeAdv(Sequencial_idePgto, Sequencial_infoPgto, "")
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
    ''' Leaf delete for InfoProcJudIdeAdv with the same three-level key rule as InfoRRAIdeAdv.
    ''' </summary>
    Public Sub ExcluiRegistrosIDR4010InfoProcJudIdeAdv(Sequencial_idePgto As String, _
                                                       Sequencial_infoPgto As String, _
                                                       Sequencial_ideAdv As String)
        Try
            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If
            cmd.Connection = DB
            cmd.Parameters.Clear()
            SQL = "delete R4010REINFInfoProcJudIdeAdv "
            SQL += " where ID = " & Parametro(ID)
            SQL += " and Ano = " & Parametro(Ano)
            SQL += " and Mes = " & Parametro(Mes)
            SQL += " and SUBSTRING(CaixaEntrada,0,8) = " & Parametro(Mid(CaixaEntrada, 1, 7))
            If Sequencial_idePgto.Trim.Length > 0 Then
                SQL += " and Sequencial_idePgto = " & Parametro(Sequencial_idePgto)
                If Sequencial_infoPgto.Trim.Length > 0 Then
                    SQL += " and Sequencial_infoPgto = " & Parametro(Sequencial_infoPgto)
                    ' With infoPgto blank, a non-blank ideAdv is ignored and all rows under
                    ' idePgto are deleted.
                    If Sequencial_ideAdv.Trim.Length > 0 Then
                        SQL += " and Sequencial = " & Parametro(Sequencial_ideAdv)
                    End If
                End If
            End If
            With cmd
                .CommandText = SQL
                .ExecuteNonQuery()
            End With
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
    ''' Deletes InfoPgtoExt rows by the two payment keys; nothing cascades from here.
    ''' </summary>
    Public Sub ExcluiRegistrosIDR4010InfoPgtoExt(Sequencial_idePgto As String, _
                                                 Sequencial_infoPgto As String)
        Try
            If DB.State = ConnectionState.Closed Then
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
                DB.Open()
            End If
            cmd.Connection = DB
            cmd.Parameters.Clear()
            SQL = "delete R4010REINFInfoPgtoExt "
            SQL += " where ID = " & Parametro(ID)
            SQL += " and Ano = " & Parametro(Ano)
            SQL += " and Mes = " & Parametro(Mes)
            SQL += " and SUBSTRING(CaixaEntrada,0,8) = " & Parametro(Mid(CaixaEntrada, 1, 7))
            If Sequencial_idePgto.Trim.Length > 0 Then
                SQL += " and Sequencial_idePgto = " & Parametro(Sequencial_idePgto)
                If Sequencial_infoPgto.Trim.Length > 0 Then
                    ' Sequencial_infoPgto narrows the delete only when Sequencial_idePgto is also
                    ' given.
                    SQL += " and Sequencial_infoPgto = " & Parametro(Sequencial_infoPgto)
                End If
            End If
            With cmd
                .CommandText = SQL
                .ExecuteNonQuery()
            End With
        Catch ex As OleDbException
            Throw New Exception("Mensagem do Banco de Dados: " & ex.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " & ex.Message)
        Finally
            ' As in every method here, the connection is closed whether or not the delete
            ' succeeded.
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Appends a positional OleDb parameter and returns the '?' marker to splice into SQL, so calls
    ''' must occur in the same order as their markers in the text. For example, Parametro(ID) then
    ''' Parametro(Ano) binds ID to the first '?' and Ano to the second.
    ''' </summary>
    Private Function Parametro(valor As String) As String
        ' Nothing is bound as an empty string rather than as a null value.
        cmd.Parameters.AddWithValue("?", If(valor, String.Empty))
        Return "?"
    End Function
End Class
