Imports System.Data.OleDb
Imports System.Web.Services.Protocols

Partial Public Class NFServico


    ''' <summary>
    ''' Deletes the invoice matching all ten key fields (CaixaEntrada, ANO, MES, IND_OPER, IND_EMIT,
    ''' COD_PART, COD_SIT, SER, OSUB, NUM_DOC) inside one transaction. BaseSPED true deletes from
    ''' A170 and then A100. False deletes only from Buffer_A100.
    ''' </summary>
    Public Sub ExcluiRegistro(ByVal BaseSPED As Boolean)
        Try

            ' An already open connection is reused here, but Finally still closes it.
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            ' A transaction already held in objTran is reused, but this method commits and clears
            ' it, so a caller's transaction ends here.
            If objTran Is Nothing Then
                objTran = DB.BeginTransaction()
                cmd.Transaction = objTran
            End If

            If BaseSPED Then

                'Exclui os registros da Base do SPED
                SQL = "DELETE FROM A170"
                SQL += " WHERE CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
                SQL += " AND ANO=" & Funcoes.aspas(ANO)
                SQL += " AND MES=" & Funcoes.aspas(MES)
                SQL += " AND IND_OPER=" & Funcoes.aspas(IND_OPER)
                SQL += " AND IND_EMIT=" & Funcoes.aspas(IND_EMIT)
                SQL += " AND COD_PART=" & Funcoes.aspas(COD_PART)
                SQL += " AND COD_SIT=" & Funcoes.aspas(COD_SIT)
                SQL += " AND SER=" & Funcoes.aspas(SER)
                SQL += " AND SUB=" & Funcoes.aspas(OSUB)
                SQL += " AND NUM_DOC=" & Funcoes.aspas(NUM_DOC)

                cmd.CommandText = SQL
                ' The A170 item rows go first, then the A100 header row. Both deletes share one
                ' transaction, so a failure in the second also undoes the first.
                cmd.ExecuteNonQuery()


                'Exclui os registros da Base do SPED
                SQL = "DELETE FROM A100"
                SQL += " WHERE CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
                SQL += " AND ANO=" & Funcoes.aspas(ANO)
                SQL += " AND MES=" & Funcoes.aspas(MES)
                SQL += " AND IND_OPER=" & Funcoes.aspas(IND_OPER)
                SQL += " AND IND_EMIT=" & Funcoes.aspas(IND_EMIT)
                SQL += " AND COD_PART=" & Funcoes.aspas(COD_PART)
                SQL += " AND COD_SIT=" & Funcoes.aspas(COD_SIT)
                SQL += " AND SER=" & Funcoes.aspas(SER)
                SQL += " AND SUB=" & Funcoes.aspas(OSUB)
                SQL += " AND NUM_DOC=" & Funcoes.aspas(NUM_DOC)

                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()

            Else
                'Exclui os registros da Base buffer
                SQL = "DELETE FROM Buffer_A100"
                SQL += " WHERE CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
                SQL += " AND ANO=" & Funcoes.aspas(ANO)
                SQL += " AND MES=" & Funcoes.aspas(MES)
                SQL += " AND IND_OPER=" & Funcoes.aspas(IND_OPER)
                SQL += " AND IND_EMIT=" & Funcoes.aspas(IND_EMIT)
                SQL += " AND COD_PART=" & Funcoes.aspas(COD_PART)
                SQL += " AND COD_SIT=" & Funcoes.aspas(COD_SIT)
                SQL += " AND SER=" & Funcoes.aspas(SER)
                SQL += " AND SUB=" & Funcoes.aspas(OSUB)
                SQL += " AND NUM_DOC=" & Funcoes.aspas(NUM_DOC)

                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()

            End If

            ' A DELETE that matches no rows is not an error, so the commit also runs when nothing
            ' was removed.
            objTran.Commit()

        Catch ex1 As System.Data.OleDb.OleDbException
            Dim msg As String
            msg = ex1.Message
            ' The rollback undoes every delete run so far in this call.
            If objTran IsNot Nothing Then
                objTran.Rollback()
            End If
            ' The OleDbException is rethrown as a plain Exception, so only this message prefix
            ' marks a database error.
            Throw New System.Exception("Aviso do Banco de Dados: " & msg)

        Catch ex As Exception
            Dim msg As String
            msg = ex.Message
            If objTran IsNot Nothing Then
                objTran.Rollback()
            End If
            Throw New System.Exception("Mensagem do Processamento: " & msg)

        Finally
            ' Clearing objTran makes the next call start a new transaction. Until then,
            ' cmd.Transaction still points at the finished one.
            objTran = Nothing
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Sub



End Class
