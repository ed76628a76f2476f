Imports System.Data.OleDb

Partial Public Class LMC2

    ''' <summary>
    ''' Saves C171 rows for the current CaixaEntrada, ANO and MES and records each row's NUM_TANQUE
    ''' on the matching RFDNota1Item line, all in one transaction. It returns True only when the
    ''' commit is reached. On any failure it returns False, and the error is either appended to
    ''' ColecaoErros or shown in a message box.
    ''' </summary>
    Private Function SalvarRegistroC171(ByRef Tabela As DataTable, ByRef ColecaoErros As String) As Boolean

        ' The result starts as False, so every exception path returns False without setting it
        ' again.
        SalvarRegistroC171 = False

        Try

            ' The connection may arrive open or closed. The Finally block closes it in both cases,
            ' so callers must not expect it to stay open afterwards.
            If DB.State = ConnectionState.Closed Then DB.Open()

            ' The shared cmd object is enlisted in the new transaction. Every statement below runs
            ' through cmd, so one Rollback undoes the whole batch.
            objTran = DB.BeginTransaction
            cmd.Transaction = objTran

            ' The first pass only clears and deletes, and it runs over every row before any
            ' insert. Several rows can share one document key. If delete and insert were mixed in
            ' one loop, a later row's DELETE would remove C171 rows that an earlier row had just
            ' inserted.
            For i As Integer = 0 To Tabela.Rows.Count - 1
                ' Rows with a blank COD_ITEM are skipped here and in the insert pass, so both
                ' passes touch the same set of rows.
                If Tabela.Rows(i).Item("COD_ITEM").ToString.Trim.Length <> 0 Then

                    ' Tanques is reset so the append in the second pass starts from nothing.
                    ' Without this, a second save would keep the old tank list and add the new one
                    ' after it.
                    SQL = "update RFDNota1Item set "
                    SQL += "Tanques = '' "
                    SQL += " WHERE CaixaEntrada = " & Funcoes.aspas(Me.CaixaEntrada)
                    SQL += " AND CNPJCPFEmitente = " & Funcoes.aspas(Tabela.Rows(i).Item("COD_PART").ToString.Trim)
                    SQL += " AND Serie = " & Funcoes.aspas(Tabela.Rows(i).Item("SER").ToString.Trim)
                    SQL += " AND Numero = " & Funcoes.aspas(Tabela.Rows(i).Item("NUM_DOC").ToString.Trim)
                    SQL += " AND Sequencial = " & Funcoes.aspas(Tabela.Rows(i).Item("NUM_ITEM").ToString.Trim)
                    cmd.CommandText = SQL
                    cmd.ExecuteNonQuery()

                    ' C171 is matched by the full document key (operation, issuer, participant,
                    ' model, series, number) within the period. The item number is not part of the
                    ' match, so one delete removes every item of that document.
                    SQL = "DELETE C171"
                    SQL += " WHERE CaixaEntrada = " & Funcoes.aspas(Me.CaixaEntrada)
                    SQL += " AND ANO = " & Funcoes.aspas(ANO)
                    SQL += " AND MES = " & Funcoes.aspas(MES)
                    SQL += " AND IND_OPER=" & Funcoes.aspas(Tabela.Rows(i).Item("IND_OPER").ToString.Trim)
                    SQL += " AND IND_EMIT=" & Funcoes.aspas(Tabela.Rows(i).Item("IND_EMIT").ToString.Trim)
                    SQL += " AND COD_PART=" & Funcoes.aspas(Tabela.Rows(i).Item("COD_PART").ToString.Trim)
                    SQL += " AND COD_MOD=" & Funcoes.aspas(Tabela.Rows(i).Item("COD_MOD").ToString.Trim)
                    SQL += " AND SER=" & Funcoes.aspas(Tabela.Rows(i).Item("SER").ToString.Trim)
                    SQL += " AND NUM_DOC=" & Funcoes.aspas(Tabela.Rows(i).Item("NUM_DOC").ToString.Trim)
                    cmd.CommandText = SQL
                    cmd.ExecuteNonQuery()

                End If
            Next

            ' The second pass inserts each row and appends its tank to the note item. By this
            ' point every target document has already been cleared.
            For i As Integer = 0 To Tabela.Rows.Count - 1
                If Tabela.Rows(i).Item("COD_ITEM").ToString.Trim.Length <> 0 Then

                    SQL = "INSERT INTO C171("
                    SQL += "CaixaEntrada,"
                    SQL += "ANO,"
                    SQL += "MES,"
                    SQL += "IND_OPER,"
                    SQL += "IND_EMIT,"
                    SQL += "COD_PART,"
                    SQL += "COD_MOD,"
                    SQL += "COD_SIT,"
                    SQL += "SER,"
                    SQL += "NUM_DOC,"
                    SQL += "NUM_ITEM,"
                    SQL += "NUM_TANQUE,"
                    SQL += "QTDE,"
                    SQL += "DT_FECH,"
                    SQL += "DT_DOC,"
                    SQL += "COD_ITEM"
                    SQL += ") VALUES ("

                    SQL += Funcoes.aspas(Me.CaixaEntrada) & ","
                    SQL += Funcoes.aspas(ANO) & ","
                    SQL += Funcoes.aspas(MES) & ","
                    SQL += Funcoes.aspas(Tabela.Rows(i).Item("IND_OPER").ToString.Trim) & ","
                    SQL += Funcoes.aspas(Tabela.Rows(i).Item("IND_EMIT").ToString.Trim) & ","
                    SQL += Funcoes.aspas(Tabela.Rows(i).Item("COD_PART").ToString.Trim) & ","
                    SQL += Funcoes.aspas(Tabela.Rows(i).Item("COD_MOD").ToString.Trim) & ","
                    SQL += Funcoes.aspas(Tabela.Rows(i).Item("COD_SIT").ToString.Trim) & ","
                    SQL += Funcoes.aspas(Tabela.Rows(i).Item("SER").ToString.Trim) & ","
                    SQL += Funcoes.aspas(Tabela.Rows(i).Item("NUM_DOC").ToString.Trim) & ","
                    SQL += Funcoes.aspas(Tabela.Rows(i).Item("NUM_ITEM").ToString.Trim) & ","
                    SQL += Funcoes.aspas(Tabela.Rows(i).Item("NUM_TANQUE").ToString.Trim) & ","
                    ' CDate throws on a date text it cannot parse. The generic Catch then handles
                    ' it, and the rollback discards the statements already run in this call.
                    SQL += Funcoes.SQLDecimal(Tabela.Rows(i).Item("QTDE").ToString.Trim) & ","
                    ' Both dates are sent as text in yyyy/MM/dd order, rebuilt from whatever form
                    ' CDate accepted.
                    SQL += Funcoes.aspas(Microsoft.VisualBasic.Format(CDate(Tabela.Rows(i).Item("DT_FECH").ToString.Trim), "yyyy/MM/dd")) & ","
                    SQL += Funcoes.aspas(Microsoft.VisualBasic.Format(CDate(Tabela.Rows(i).Item("DT_DOC").ToString.Trim), "yyyy/MM/dd")) & ","

                    SQL += Funcoes.aspas(Tabela.Rows(i).Item("COD_ITEM").ToString.Trim)

                    SQL += ")"
                    cmd.CommandText = SQL
                    cmd.ExecuteNonQuery()

                    ' Tank numbers accumulate with a pipe separator. For example, two rows for the
                    ' same item, with tanks 01 and then 02, leave Tanques as 01|02. The first tank
                    ' hits the empty branch, and the second is appended after a '|'.
                    SQL = "update RFDNota1Item set "
                    SQL += "Tanques = case "
                    SQL += " when isnull(Tanques,'') = '' then " & Funcoes.aspas(Tabela.Rows(i).Item("NUM_TANQUE").ToString.Trim)
                    SQL += " else isnull(Tanques,'') + '|' + " & Funcoes.aspas(Tabela.Rows(i).Item("NUM_TANQUE").ToString.Trim)
                    SQL += " end"
                    SQL += " WHERE CaixaEntrada = " & Funcoes.aspas(Me.CaixaEntrada)
                    SQL += " AND CNPJCPFEmitente = " & Funcoes.aspas(Tabela.Rows(i).Item("COD_PART").ToString.Trim)
                    SQL += " AND Serie = " & Funcoes.aspas(Tabela.Rows(i).Item("SER").ToString.Trim)
                    SQL += " AND Numero = " & Funcoes.aspas(Tabela.Rows(i).Item("NUM_DOC").ToString.Trim)
                    SQL += " AND Sequencial = " & Funcoes.aspas(Tabela.Rows(i).Item("NUM_ITEM").ToString.Trim)
                    cmd.CommandText = SQL
                    cmd.ExecuteNonQuery()

                End If
            Next

            ' Commit happens only after every row succeeded. A failure on any row leaves both
            ' tables as they were before the call.
            objTran.Commit()

            SalvarRegistroC171 = True

        Catch ex As System.Data.OleDb.OleDbException

            ' Rollback is attempted only while the connection is still open and a transaction
            ' object exists. For example, DB.Open itself failing leaves no new transaction to
            ' undo.
            If DB.State = ConnectionState.Open Then
                If Not (objTran Is Nothing) Then objTran.Rollback()
            End If

            ' ColecaoErros set to Nothing means interactive use, so a message box is shown. Any
            ' other value collects messages line by line for batch processing.
            If Not (ColecaoErros Is Nothing) Then
                ColecaoErros += "Erro No Banco de Dados: " & ex.Message & vbCrLf
            Else
                MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            End If

        Catch ex As Exception

            If DB.State = ConnectionState.Open Then
                If Not (objTran Is Nothing) Then objTran.Rollback()
            End If

            If Not (ColecaoErros Is Nothing) Then
                ColecaoErros += ex.Message & vbCrLf
            Else
                MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            End If

        Finally

            ' Runs on success and on failure alike, so the connection is always closed when the
            ' method returns.
            If DB.State = ConnectionState.Open Then DB.Close()

        End Try

    End Function
    ''' <summary>
    ''' Saves R1310 rows for the current CaixaEntrada, ANO and MES in one transaction.
    ''' EntensaoDoArquivo chooses how old rows are removed and whether volume figures come from the
    ''' table or are zeroed. TelaOrigem only controls the success message.
    ''' </summary>
    Public Function SalvarRegistroR1310(ByRef Tabela As DataTable, ByVal EntensaoDoArquivo As String, ByVal TelaOrigem As String, ByRef ColecaoErros As String) As Boolean

        SalvarRegistroR1310 = False

        Try

            If DB.State = ConnectionState.Closed Then DB.Open()

            objTran = DB.BeginTransaction
            cmd.Transaction = objTran

            ' TXT and XLS imports replace the whole period. Every R1310 row of the month is
            ' deleted once, before the loop starts.
            If EntensaoDoArquivo = "TXT" Or EntensaoDoArquivo = "XLS" Then
                SQL = "DELETE R1310"
                SQL += " WHERE CaixaEntrada = " & Funcoes.aspas(Me.CaixaEntrada)
                SQL += " AND ANO = " & Funcoes.aspas(ANO)
                SQL += " AND MES = " & Funcoes.aspas(MES)
                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()
            End If

            For i As Integer = 0 To Tabela.Rows.Count - 1
                If Tabela.Rows(i).Item("COD_ITEM").ToString.Trim.Length <> 0 Then

                    ' Any other source replaces rows one at a time, keyed by closing date and
                    ' tank. Other rows of the month are kept. A table holding two rows with the
                    ' same date and tank ends with only the last one stored.
                    If Not (EntensaoDoArquivo = "TXT" Or EntensaoDoArquivo = "XLS") Then
                        SQL = "DELETE R1310"
                        SQL += " WHERE CaixaEntrada = " & Funcoes.aspas(Me.CaixaEntrada)
                        SQL += " AND ANO = " & Funcoes.aspas(ANO)
                        SQL += " AND MES = " & Funcoes.aspas(MES)
                        SQL += " AND DT_FECH = " & Funcoes.aspas(Microsoft.VisualBasic.Format(CDate(Tabela.Rows(i).Item("DT_FECH").ToString.Trim), "yyyy/MM/dd"))
                        SQL += " AND NUM_TANQUE = " & Funcoes.aspas(Tabela.Rows(i).Item("NUM_TANQUE").ToString.Trim)
                        cmd.CommandText = SQL
                        cmd.ExecuteNonQuery()
                    End If

                    SQL = "INSERT INTO R1310("
                    SQL += "CaixaEntrada,"
                    SQL += "ANO,"
                    SQL += "MES,"
                    SQL += "DT_FECH,"
                    SQL += "COD_ITEM,"
                    SQL += "NUM_TANQUE,"
                    SQL += "ESTQ_ABERTO,"
                    SQL += "VOL_ENTR,"
                    SQL += "VOL_DISP,"
                    SQL += "VOL_SAIDAS,"
                    SQL += "ESTQ_ESCR,"
                    SQL += "VAL_AJ_PERDA,"
                    SQL += "VAL_AJ_GANHO,"
                    SQL += "FECH_FISICO"
                    ' ValUni is written only when the source is not XLS and the table has that
                    ' column. The same test guards the value further down, so the column list and
                    ' the VALUES list stay the same length.
                    If Not (EntensaoDoArquivo = "XLS") And Tabela.Columns.Contains("ValUni") Then
                        SQL += ",ValUni"
                    End If
                    SQL += ") VALUES ("

                    SQL += Funcoes.aspas(Me.CaixaEntrada) & ","
                    SQL += Funcoes.aspas(ANO) & ","
                    SQL += Funcoes.aspas(MES) & ","
                    SQL += Funcoes.aspas(Microsoft.VisualBasic.Format(CDate(Tabela.Rows(i).Item("DT_FECH").ToString.Trim), "yyyy/MM/dd")) & ","
                    SQL += Funcoes.aspas(Tabela.Rows(i).Item("COD_ITEM").ToString.Trim) & ","
                    SQL += Funcoes.aspas(Tabela.Rows(i).Item("NUM_TANQUE").ToString.Trim) & ","
                    ' Non-XLS sources supply the seven volume and adjustment figures from the
                    ' table. For XLS, each of the seven is written as 0.000.
                    If Not (EntensaoDoArquivo = "XLS") Then
                        SQL += Funcoes.SQLDecimal(Tabela.Rows(i).Item("ESTQ_ABERTO").ToString.Trim) & ","
                        SQL += Funcoes.SQLDecimal(Tabela.Rows(i).Item("VOL_ENTR").ToString.Trim) & ","
                        SQL += Funcoes.SQLDecimal(Tabela.Rows(i).Item("VOL_DISP").ToString.Trim) & ","
                        SQL += Funcoes.SQLDecimal(Tabela.Rows(i).Item("VOL_SAIDAS").ToString.Trim) & ","
                        SQL += Funcoes.SQLDecimal(Tabela.Rows(i).Item("ESTQ_ESCR").ToString.Trim) & ","
                        SQL += Funcoes.SQLDecimal(Tabela.Rows(i).Item("VAL_AJ_PERDA").ToString.Trim) & ","
                        SQL += Funcoes.SQLDecimal(Tabela.Rows(i).Item("VAL_AJ_GANHO").ToString.Trim) & ","
                    Else
                        SQL += Funcoes.SQLDecimal("0.000") & ","
                        SQL += Funcoes.SQLDecimal("0.000") & ","
                        SQL += Funcoes.SQLDecimal("0.000") & ","
                        SQL += Funcoes.SQLDecimal("0.000") & ","
                        SQL += Funcoes.SQLDecimal("0.000") & ","
                        SQL += Funcoes.SQLDecimal("0.000") & ","
                        SQL += Funcoes.SQLDecimal("0.000") & ","
                        If Not (EntensaoDoArquivo = "XLS") And Tabela.Columns.Contains("ValUni") Then
                            SQL += Funcoes.SQLDecimal("0.000") & ","
                        End If
                    End If
                    ' FECH_FISICO is always read from the table, including XLS sources, and closes
                    ' the list of fixed columns.
                    SQL += Funcoes.SQLDecimal(Tabela.Rows(i).Item("FECH_FISICO").ToString.Trim)
                    ' This test must stay identical to the one at the column list. If they differ,
                    ' the INSERT gets a column count that does not match its value count, and the
                    ' database rejects it.
                    If Not (EntensaoDoArquivo = "XLS") And Tabela.Columns.Contains("ValUni") Then
                        SQL += "," & Funcoes.SQLDecimal(Tabela.Rows(i).Item("ValUni").ToString.Trim)
                    End If
                    SQL += ")"
                    cmd.CommandText = SQL
                    cmd.ExecuteNonQuery()

                End If
            Next

            ' The commit covers the period-wide or per-row deletes as well as every insert. A
            ' failure anywhere restores the previous R1310 contents.
            objTran.Commit()

            SalvarRegistroR1310 = True

            ' The success message appears only for the monitor screen named here, and only in
            ' interactive mode. In batch mode, no news in ColecaoErros means success.
            If TelaOrigem.ToUpper = "FRMRFDMONITORLMC1310" Then
                If ColecaoErros Is Nothing Then MsgBox("Registro(s) salvo(s) com sucesso!", MsgBoxStyle.Exclamation, "MENSAGEM")
            End If

        Catch ex As System.Data.OleDb.OleDbException

            If DB.State = ConnectionState.Open Then
                If Not (objTran Is Nothing) Then objTran.Rollback()
            End If

            If Not (ColecaoErros Is Nothing) Then
                ColecaoErros += "Erro No Banco de Dados: " & ex.Message & vbCrLf
            Else
                MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            End If

        Catch ex As Exception

            If DB.State = ConnectionState.Open Then
                If Not (objTran Is Nothing) Then objTran.Rollback()
            End If

            If Not (ColecaoErros Is Nothing) Then
                ' Unlike the C171 save, non-database errors get an "Erro: " prefix here when
                ' collected for batch output.
                ColecaoErros += "Erro: " & ex.Message & vbCrLf
            Else
                MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            End If

        Finally

            ' Closes the connection on every path, as in the C171 save. Callers sharing DB find it
            ' closed after either method.
            If DB.State = ConnectionState.Open Then DB.Close()

        End Try

    End Function

End Class
