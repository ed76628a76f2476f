' Writes and checks records for the current CaixaEntrada, ANO and MES through OleDb, using the
' connection DB, command cmd, transaction objTran, reader RS and SQL text that the class shares.
' The two save methods replace a period's rows: they delete the existing rows and insert every
' qualifying DataTable row inside one transaction, so the period ends up either fully replaced or
' unchanged. The three check methods run a SELECT 1 and report whether any row came back. Each
' method opens DB if it is closed and closes it in Finally, so the connection never stays open
' between calls.
Imports System.Data.OleDb

Partial Public Class LMC2

    ''' <summary>
    ''' Returns True only after the commit. When ColecaoErros is Nothing, errors appear in a message
    ''' box; otherwise each message is appended to it with a newline, so a caller can collect errors
    ''' from several saves.
    ''' </summary>
    Public Function SalvarRegistroH005(ByRef Tabela As DataTable, ByRef ColecaoErros As String) As Boolean
        SalvarRegistroH005 = False

        Try

            If DB.State = ConnectionState.Closed Then DB.Open()

            ' The transaction is attached to the shared cmd, so the DELETE and every INSERT below
            ' run inside it and are committed or rolled back together.
            objTran = DB.BeginTransaction()
            cmd.Transaction = objTran

            ' Deleting first makes a repeated save replace the period's rows instead of
            ' duplicating them. With an empty Tabela the loop does nothing, the deletion is still
            ' committed and the method returns True.
            SQL = "DELETE H005"
            SQL += " WHERE CaixaEntrada = ?"
            SQL += " AND ANO=?"
            SQL += " AND MES=?"

            cmd.CommandText = SQL
            cmd.Parameters.Clear()
            ' OleDb binds placeholders by position. The "?" names are ignored, so the order of
            ' AddWithValue calls must match the order of ? marks in the SQL.
            cmd.Parameters.AddWithValue("?", Me.CaixaEntrada)
            cmd.Parameters.AddWithValue("?", ANO)
            cmd.Parameters.AddWithValue("?", MES)
            cmd.ExecuteNonQuery()

            For i As Integer = 0 To Tabela.Rows.Count - 1

                SQL = "INSERT INTO H005("
                SQL += "CaixaEntrada,"
                SQL += "ANO,"
                SQL += "MES,"
                SQL += "MOT_INV,"
                SQL += "DT_INV,"
                SQL += "VL_INV"
                SQL += ") VALUES ("

                SQL += "?,"
                SQL += "?,"
                SQL += "?,"
                SQL += "?,"
                SQL += "?,"
                ' VL_INV is placed into the SQL text through Funcoes.SQLDecimal rather than bound
                ' as a parameter. It takes no ? slot, so the five parameters below fill the five ?
                ' marks in order.
                SQL += Funcoes.SQLDecimal(Tabela.Rows(i).Item("VL_INV").ToString.Trim)
                SQL += ")"

                cmd.CommandText = SQL
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("?", CaixaEntrada)
                cmd.Parameters.AddWithValue("?", ANO)
                cmd.Parameters.AddWithValue("?", MES)
                cmd.Parameters.AddWithValue("?", Tabela.Rows(i).Item("MOT_INV").ToString.Trim)
                ' DT_INV is converted to a Date through its text and then passed as a "yyyy/MM/dd"
                ' string. Text that cannot be converted throws an exception, and the general Catch
                ' rolls back the whole save, including the DELETE.
                cmd.Parameters.AddWithValue("?", Format(CType(Tabela.Rows(i).Item("DT_INV").ToString.Trim, Date), "yyyy/MM/dd"))
                cmd.ExecuteNonQuery()

            Next

            objTran.Commit()
            cmd.Parameters.Clear()

            SalvarRegistroH005 = True

        Catch ex As OleDbException
            ' The rollback runs only while the connection is still open, because a transaction
            ' cannot be rolled back on a closed connection.
            If DB.State = ConnectionState.Open Then
                If Not objTran Is Nothing Then objTran.Rollback()
            End If
            If Not ColecaoErros Is Nothing Then
                ColecaoErros += "Erro No Banco de Dados: " & ex.Message & vbNewLine
            Else
                MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            End If
        Catch ex As Exception
            If DB.State = ConnectionState.Open Then
                If Not objTran Is Nothing Then objTran.Rollback()
            End If
            If Not ColecaoErros Is Nothing Then
                ColecaoErros += ex.Message & vbNewLine
            Else
                MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            End If
        Finally
            ' The connection is closed whether the method succeeded or failed, so the next call
            ' opens it again.
            If DB.State = ConnectionState.Open Then DB.Close()

        End Try

    End Function

    ''' <summary>
    ''' Follows the same delete-then-insert transaction pattern as SalvarRegistroH005, but rows
    ''' whose QTD evaluates to zero are skipped.
    ''' </summary>
    Public Function SalvarRegistroH010(ByRef Tabela As DataTable, ByRef ColecaoErros As String) As Boolean
        SalvarRegistroH010 = False

        Try

            If DB.State = ConnectionState.Closed Then DB.Open()

            objTran = DB.BeginTransaction()
            cmd.Transaction = objTran

            SQL = "DELETE H010"
            SQL += " WHERE CaixaEntrada = ?"
            SQL += " AND ANO=?"
            SQL += " AND MES=?"

            cmd.CommandText = SQL
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("?", Me.CaixaEntrada)
            cmd.Parameters.AddWithValue("?", ANO)
            cmd.Parameters.AddWithValue("?", MES)
            cmd.ExecuteNonQuery()

            For i As Integer = 0 To Tabela.Rows.Count - 1

                ' The comma is replaced because Val only accepts a dot as the decimal separator:
                ' "1,5" becomes "1.5" and gives 1.5, so the row is kept. "0,000", empty text and
                ' non-numeric text all give 0 from Val, so those rows are not inserted.
                If Val(Tabela.Rows(i).Item("QTD").ToString.Trim.Replace(",", ".")) <> 0 Then

                    SQL = "INSERT INTO H010("
                    SQL += "CaixaEntrada,"
                    SQL += "ANO,"
                    SQL += "MES,"
                    SQL += "MOT_INV,"
                    SQL += "COD_ITEM,"
                    SQL += "UNID,"
                    SQL += "QTD,"
                    SQL += "VL_UNIT,"
                    SQL += "VL_ITEM,"
                    SQL += "IND_PROP,"
                    SQL += "COD_PART,"
                    SQL += "TXT_COMPL,"
                    SQL += "COD_CTA,"
                    SQL += "VL_ITEM_IR"
                    SQL += ") VALUES ("

                    SQL += "?,"
                    SQL += "?,"
                    SQL += "?,"
                    SQL += "?,"
                    SQL += "?,"
                    SQL += "?,"
                    ' QTD, VL_UNIT, VL_ITEM and VL_ITEM_IR go into the SQL text through
                    ' Funcoes.SQLDecimal. That leaves ten ? marks, six before these values and
                    ' four after, which the ten parameters below fill in that order.
                    SQL += Funcoes.SQLDecimal(Tabela.Rows(i).Item("QTD").ToString.Trim) & ","
                    SQL += Funcoes.SQLDecimal(Tabela.Rows(i).Item("VL_UNIT").ToString.Trim) & ","
                    SQL += Funcoes.SQLDecimal(Tabela.Rows(i).Item("VL_ITEM").ToString.Trim) & ","
                    SQL += "?,"
                    SQL += "?,"
                    SQL += "?,"
                    SQL += "?,"
                    SQL += Funcoes.SQLDecimal(Tabela.Rows(i).Item("VL_ITEM_IR").ToString.Trim)
                    SQL += ")"

                    cmd.CommandText = SQL
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("?", CaixaEntrada)
                    cmd.Parameters.AddWithValue("?", ANO)
                    cmd.Parameters.AddWithValue("?", MES)
                    cmd.Parameters.AddWithValue("?", Tabela.Rows(i).Item("MOT_INV").ToString.Trim)
                    cmd.Parameters.AddWithValue("?", Tabela.Rows(i).Item("COD_ITEM").ToString.Trim)
                    cmd.Parameters.AddWithValue("?", Tabela.Rows(i).Item("UNID").ToString.Trim)
                    cmd.Parameters.AddWithValue("?", Tabela.Rows(i).Item("IND_PROP").ToString.Trim)
                    cmd.Parameters.AddWithValue("?", Tabela.Rows(i).Item("COD_PART").ToString.Trim)
                    cmd.Parameters.AddWithValue("?", Tabela.Rows(i).Item("TXT_COMPL").ToString.Trim)
                    cmd.Parameters.AddWithValue("?", Tabela.Rows(i).Item("COD_CTA").ToString.Trim)
                    cmd.ExecuteNonQuery()

                End If

            Next

            ' The commit is reached only if every INSERT succeeded. Any exception skips it and
            ' leads to a rollback, which also undoes the DELETE.
            objTran.Commit()
            cmd.Parameters.Clear()

            SalvarRegistroH010 = True

        Catch ex As OleDbException
            If DB.State = ConnectionState.Open Then
                If Not objTran Is Nothing Then objTran.Rollback()
            End If
            If Not ColecaoErros Is Nothing Then
                ColecaoErros += "Erro No Banco de Dados: " & ex.Message & vbNewLine
            Else
                MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            End If
        Catch ex As Exception
            If DB.State = ConnectionState.Open Then
                If Not objTran Is Nothing Then objTran.Rollback()
            End If
            If Not ColecaoErros Is Nothing Then
                ColecaoErros += ex.Message & vbNewLine
            Else
                MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            End If
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()

        End Try

    End Function

    ''' <summary>
    ''' Returns True when R1300 holds at least one row for the current CaixaEntrada, ANO and MES. On
    ''' an error the message is shown and False is returned, so False does not distinguish a missing
    ''' row from a failed query.
    ''' </summary>
    Public Function Verifica1300() As Boolean

        Verifica1300 = False

        Try

            If DB.State = ConnectionState.Closed Then DB.Open()

            SQL = "SELECT 1 "
            ' The SQL Server NOLOCK hint reads without waiting for other transactions' locks, so
            ' the check can see rows that are not yet committed.
            SQL += " FROM R1300 with (nolock)"
            SQL += " WHERE CaixaEntrada = ?"
            SQL += " AND Ano = ?"
            SQL += " AND Mes = ?"

            cmd.CommandText = SQL
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("?", Me.CaixaEntrada)
            cmd.Parameters.AddWithValue("?", ANO)
            cmd.Parameters.AddWithValue("?", MES)
            RS = cmd.ExecuteReader
            cmd.Parameters.Clear()

            ' One Read is enough, since only the existence of a row matters and not its contents.
            If RS.Read Then
                Verifica1300 = True
            End If

            RS.Close()
        Catch ex As OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()

        End Try

    End Function

    ''' <summary>
    ''' Checks whether tank NUM_TANQUE is registered for the current CaixaEntrada. Like
    ''' Verifica1300, it returns False both when no row exists and when the query fails.
    ''' </summary>
    Public Function Verifica_Tanque(NUM_TANQUE As String) As Boolean

        Verifica_Tanque = False

        Try

            If DB.State = ConnectionState.Closed Then DB.Open()

            SQL = "SELECT 1 "
            SQL += " FROM TORROREXTanquesLMC with (nolock)"
            SQL += " WHERE CaixaEntrada = ?"
            SQL += " AND Tanque = ?"

            cmd.CommandText = SQL
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("?", Me.CaixaEntrada)
            cmd.Parameters.AddWithValue("?", NUM_TANQUE)
            RS = cmd.ExecuteReader
            cmd.Parameters.Clear()

            If RS.Read Then
                Verifica_Tanque = True
            End If

            RS.Close()
        Catch ex As OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            ' Closing DB here also ends the reader's use of the connection on the error path,
            ' where RS.Close is not reached.
            If DB.State = ConnectionState.Open Then DB.Close()

        End Try


    End Function

    ''' <summary>
    ''' Checks whether nozzle NUM_BICO exists for the current CaixaEntrada, using the same existence
    ''' query pattern as Verifica_Tanque.
    ''' </summary>
    Public Function Verifica_Bico(NUM_BICO As String) As Boolean

        Verifica_Bico = False

        Try

            If DB.State = ConnectionState.Closed Then DB.Open()

            SQL = "SELECT 1 "
            SQL += " FROM TORROREXBicosLMC with (nolock)"
            SQL += " WHERE CaixaEntrada = ?"
            SQL += " AND NUM_BICO = ?"

            cmd.CommandText = SQL
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("?", Me.CaixaEntrada)
            ' The value is bound as passed, with no trimming, so surrounding spaces take part in
            ' the match.
            cmd.Parameters.AddWithValue("?", NUM_BICO)
            RS = cmd.ExecuteReader
            cmd.Parameters.Clear()

            If RS.Read Then
                Verifica_Bico = True
            End If

            RS.Close()
        Catch ex As OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()

        End Try

    End Function

End Class
