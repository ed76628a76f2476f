Imports System.Windows.Forms
Imports System.Data.OleDb

Partial Public Class E111
    'Atributos da Classe


    ''' <summary>
    ''' OleDb binds "?" placeholders by position, not by name, so the order of Parametro calls must
    ''' match the order of the placeholders in the SQL text. A Nothing value is bound as an empty
    ''' string.
    ''' </summary>
    Private Function Parametro(ByVal valor As String) As String
        cmd.Parameters.AddWithValue("?", If(valor, String.Empty))
        Return "?"
    End Function


    '----------------------------------------------------
    'Nome: AlterarRegistroE116
    'Objetivo: Alterar um registro na tabela E116
    'Parametro: Nenhum
    'Retorno: Um boleano 
    '----------------------------------------------------
    Public Function AlterarRegistroE116() As Boolean
        Dim Resultado As Boolean = False
        Try

            'Verifica se a variável conexão é fechada, caso seja, a abre
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If
            ' The command object is shared by every method, so the parameters left over from the
            ' previous statement must be cleared first or positional binding shifts.
            cmd.Parameters.Clear()
            SQL = "UPDATE E116"
            SQL = SQL + " SET"
            ' COD_OR is also the filter further down with the same value, so this update never
            ' changes it. The SET parameters are added before the WHERE parameters, matching their
            ' order in the text.
            SQL = SQL + " COD_OR=" & Parametro(COD_OR) & ","
            SQL = SQL + " VL_OR=" & Funcoes.SQLDecimal(VL_OR) & ","
            ' CDate throws on text that is not a date. The general Catch shows the message and the
            ' function returns False.
            SQL = SQL + " DT_VCTO=" & Parametro(Format(CDate(DT_VCTO), "yyyy/MM/dd")) & ","
            SQL = SQL + " COD_REC=" & Parametro(COD_REC) & ","
            SQL = SQL + " NUM_PROC=" & Parametro(NUM_PROC) & ","
            SQL = SQL + " IND_PROC=" & Parametro(IND_PROC) & ","
            SQL = SQL + " PROCESSO=" & Parametro(PROCESSO) & ","
            SQL = SQL + " TXT_COMPL=" & Parametro(TXT_COMPL) & ","
            ' This is the month text followed by the year text with no padding added, so a month
            ' of "5" gives a value one character shorter than "05".
            SQL = SQL + " MES_REF=" & Parametro(MES + ANO)

            SQL = SQL + " where CaixaEntrada = " & Parametro(CaixaEntrada)
            ' Val turns non-numeric or empty text into 0, so such a year or month matches 0
            ' instead of raising an error.
            SQL = SQL & " and ANO=" & Val(ANO)
            SQL = SQL & " AND MES=" & Val(MES)


            SQL = SQL + " AND COD_OR=" & Parametro(COD_OR)
            SQL = SQL & " AND Sequencial=" & Parametro(Sequencial)
            cmd.CommandText = SQL
            ' A statement that matches no row still counts as success.
            cmd.ExecuteNonQuery()
        Catch erroBD As OleDb.OleDbException
            MsgBox("Erro No Banco de Dados: " + erroBD.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            ' Exit Function skips the assignment below, so the result stays False. The Finally
            ' block still closes the connection.
            Exit Function
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Function
        Finally
            'Verifica se a variável conexão está aberta, caso esteja, a fecha
            If DB.State = ConnectionState.Open Then
                ' This also closes a connection the caller had already opened before the call.
                DB.Close()
            End If
        End Try
        Resultado = True
        AlterarRegistroE116 = Resultado
        '^Funcão que altera um registro na tabela E116'
    End Function

    ''' <summary>
    ''' Removes every E111 row of the mailbox and period whose origin is at or above the given one,
    ''' except origins in the 200 to 250 band.
    ''' </summary>
    Public Function ExcluirAjustesCentralizadora(ByVal OrigemTela As String) As Boolean
        Dim Resultado As Boolean = False
        Try
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            cmd.Parameters.Clear()
            SQL = "DELETE E111"
            SQL = SQL + " WHERE CaixaEntrada = " & Parametro(CaixaEntrada)
            SQL = SQL + " AND ANO=" & Val(ANO)
            SQL = SQL + " and MES=" & Val(MES)
            ' The argument shadows the public OrigemTela field, so the field is ignored here.
            SQL = SQL + " AND OrigemTela >=" & Val(OrigemTela)
            ' The band is compared against text literals. If the column is text, the comparison is
            ' lexical and values such as "21" or "2000" also fall inside it.
            SQL = SQL + " AND NOT (OrigemTela >= '200' and OrigemTela <= '250')"

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()
            Resultado = True
        Catch erroBD As OleDb.OleDbException
            MsgBox("Erro No Banco de Dados: " + erroBD.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Function
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Function
        Finally
            'Verifica se a variável conexão está aberta, caso esteja, a fecha
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
        ExcluirAjustesCentralizadora = Resultado
    End Function
    '----------------------------------------------------
    'Nome: ExcluirRegistroE111
    'Objetivo: Excluir um registro na tabela E111 e os registros relacionados nas tabelas E112, C195 e E113
    'Parametro: OrigemTela
    'Retorno: Retorna verdadeiro, se os registros foram excluidos com sucesso
    '----------------------------------------------------
    Public Function ExcluirRegistroE111(ByVal OrigemTela As String) As Boolean
        Dim Resultado As Boolean = False
        Try
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            cmd.Parameters.Clear()
            SQL = "DELETE E111"
            SQL = SQL + " WHERE CaixaEntrada = " & Parametro(CaixaEntrada)
            SQL = SQL + " AND ANO=" & Val(ANO)
            SQL = SQL + " and MES=" & Val(MES)
            SQL = SQL & " AND COD_AJ_APUR=" & Parametro(COD_AJ_APUR)
            SQL = SQL + " AND OrigemTela=" & Val(OrigemTela)

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            cmd.Parameters.Clear()
            SQL = "DELETE E112"
            SQL = SQL + " where CaixaEntrada = " & Parametro(CaixaEntrada)
            SQL = SQL + " AND ANO=" & Val(ANO)
            SQL = SQL + " and MES=" & Val(MES)
            SQL = SQL & " AND COD_AJ_APUR=" & Parametro(COD_AJ_APUR)
            SQL = SQL + " AND OrigemTela=" & Val(OrigemTela)

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            cmd.Parameters.Clear()
            ' This must run before E113 is deleted, because it only finds C195 rows through
            ' matching E113 rows. If the order were reversed, these rows would be left behind.
            SQL = "DELETE C195"
            SQL = SQL + " where CaixaEntrada = " & Parametro(CaixaEntrada)
            SQL = SQL + " AND ANO=" & Val(ANO)
            SQL = SQL + " and MES=" & Val(MES)
            SQL = SQL + " and exists (select 1 from E113 e "
            ' This is the second placeholder in the statement, after CaixaEntrada above, so
            ' parameter order still follows text order.
            SQL = SQL + " Where e.COD_AJ_APUR=" & Parametro(COD_AJ_APUR)
            SQL = SQL + " AND e.OrigemTela=" & Val(OrigemTela)
            ' Documents are matched on participant, model, series, number, operation and origin.
            ' SUB and NUM_ITEM are not part of the match.
            SQL = SQL + " AND e.CaixaEntrada = C195.CaixaEntrada"
            SQL = SQL + " AND e.Ano = C195.Ano"
            SQL = SQL + " AND e.Mes = C195.Mes"
            SQL = SQL + " AND e.IND_OPER = C195.IND_OPER"
            SQL = SQL + " AND e.COD_PART = C195.COD_PART"
            SQL = SQL + " AND e.COD_MOD = C195.COD_MOD"
            SQL = SQL + " AND e.SER = C195.SER"
            SQL = SQL + " AND e.NUM_DOC = C195.NUM_DOC"
            SQL = SQL + " AND e.OrigemTela = C195.OrigemTela )"
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            cmd.Parameters.Clear()
            SQL = "DELETE E113"
            SQL = SQL + " where CaixaEntrada = " & Parametro(CaixaEntrada)
            SQL = SQL + " AND ANO=" & Val(ANO)
            SQL = SQL + " and MES=" & Val(MES)
            SQL = SQL & " AND COD_AJ_APUR=" & Parametro(COD_AJ_APUR)

            SQL = SQL + " AND OrigemTela=" & Val(OrigemTela)

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()


            Resultado = True
        Catch erroBD As OleDb.OleDbException

            MsgBox("Erro No Banco de Dados: " + erroBD.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Function
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Function
        Finally
            'Verifica se a variável conexão está aberta, caso esteja, a fecha
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
        ExcluirRegistroE111 = Resultado
    End Function
    '----------------------------------------------------
    'Nome: ExcluirRegistroE112
    'Objetivo: Excluir um registro na tabela E112
    'Parametro: OrigemTela
    'Retorno: Um boleano [indica se o registro foi deletado]
    '----------------------------------------------------  	
    Public Function ExcluirRegistroE112(ByVal OrigemTela As String) As Boolean
        Dim Resultado As Boolean = False
        Try

            'Verifica se a variável conexão é fechada, caso seja, a abre
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If
            cmd.Parameters.Clear()
            SQL = "DELETE E112"
            SQL = SQL + " where CaixaEntrada = " & Parametro(CaixaEntrada)
            SQL = SQL + " AND ANO=" & Val(ANO)
            SQL = SQL + " and MES=" & Val(MES)
            SQL = SQL & " AND COD_AJ_APUR=" & Parametro(COD_AJ_APUR)
            SQL = SQL + " AND OrigemTela=" & Val(OrigemTela)

            ' Only the row with this NUM_DA is removed, not all rows of the adjustment code.
            SQL = SQL & " AND NUM_DA=" & Parametro(NUM_DA)

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

        Catch erroBD As OleDb.OleDbException
            MsgBox("Erro No Banco de Dados: " + erroBD.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Function
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Function
        Finally
            'Verifica se a variável conexão está aberta, caso esteja, a fecha
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
        Resultado = True
        ExcluirRegistroE112 = Resultado
    End Function
    '----------------------------------------------------
    'Nome: ExcluirRegistroE113
    'Objetivo: Excluir um registro na tabela E113
    'Parametro: ExcluirTodoCodigoAjuste, OrigemTela
    'Retorno: Um boleano [indica se o registro foi deletado]
    '----------------------------------------------------  	
    Public Function ExcluirRegistroE113(ByVal ExcluirTodoCodigoAjuste As Boolean, ByVal OrigemTela As String) As Boolean
        Dim Resultado As Boolean = False
        Try

            'Verifica se a variável conexão é fechada, caso seja, a abre
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If
            cmd.Parameters.Clear()
            SQL = "DELETE E113"
            SQL = SQL + " WHERE CaixaEntrada = " & Parametro(CaixaEntrada)
            SQL = SQL & " AND ANO=" & Val(ANO)
            SQL = SQL & " AND MES=" & Val(MES)
            SQL = SQL & " AND COD_AJ_APUR=" & Parametro(COD_AJ_APUR)
            SQL = SQL + " AND OrigemTela=" & Val(OrigemTela)

            If ExcluirTodoCodigoAjuste = False Then
                SQL = SQL & " AND COD_PART=" & Parametro(COD_PART)
                SQL = SQL & " AND COD_MOD=" & Parametro(COD_MOD)
                SQL = SQL & " AND SER=" & Parametro(SER)
                ' The SUB column is filled from the oSUB field.
                SQL = SQL & " AND SUB=" & Parametro(oSUB)
                SQL = SQL & " AND NUM_DOC=" & Parametro(NUM_DOC)
                SQL = SQL & " AND NUM_ITEM=" & Parametro(NUM_ITEM)
            End If


            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()
            Resultado = True

        Catch erroBD As OleDb.OleDbException
            ' Unlike the other methods, errors here are raised to the caller rather than shown.
            ' The OleDbException type is replaced by a plain Exception carrying its message.
            Throw New Exception("Erro No Banco de Dados: " + erroBD.Message)
        Catch ex As Exception
            Throw New Exception(ex.Message)
        Finally
            'Verifica se a variável conexão está aberta, caso esteja, a fecha
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
        ExcluirRegistroE113 = Resultado
    End Function
    ''' <summary>
    ''' Removes the E113 rows of one document in the period across all adjustment codes and origins,
    ''' because neither COD_AJ_APUR nor OrigemTela is filtered.
    ''' </summary>
    Public Function ExcluirRegistroE113Geral() As Boolean
        Dim Resultado As Boolean = False
        Try

            'Verifica se a variável conexão é fechada, caso seja, a abre
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If
            cmd.Parameters.Clear()
            SQL = "DELETE E113"
            SQL = SQL + " WHERE CaixaEntrada = " & Parametro(CaixaEntrada)
            SQL = SQL & " AND ANO=" & Val(ANO)
            SQL = SQL & " AND MES=" & Val(MES)
            SQL = SQL & " AND COD_PART=" & Parametro(COD_PART)
            SQL = SQL & " AND COD_MOD=" & Parametro(COD_MOD)
            SQL = SQL & " AND SER=" & Parametro(SER)
            SQL = SQL & " AND NUM_DOC=" & Parametro(NUM_DOC)

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

        Catch erroBD As OleDb.OleDbException
            MsgBox("Erro No Banco de Dados: " + erroBD.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Function
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Function
        Finally
            'Verifica se a variável conexão está aberta, caso esteja, a fecha
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
        Resultado = True
        ExcluirRegistroE113Geral = Resultado
    End Function
    '----------------------------------------------------
    'Nome: ExcluirRegistroE115
    'Objetivo: Excluir um registro na tabela E115
    'Parametro: Nenhum
    'Retorno: Um boleano [indica se o registro foi deletado]
    '----------------------------------------------------  	
    Public Function ExcluirRegistroE115() As Boolean
        Dim Resultado As Boolean = False
        Try

            'Verifica se a variável conexão é fechada, caso seja, a abre
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If
            cmd.Parameters.Clear()
            SQL = "DELETE E115"
            SQL = SQL + " where CaixaEntrada = " & Parametro(CaixaEntrada)
            SQL = SQL & " AND ANO=" & Val(ANO)
            SQL = SQL & " and MES=" & Val(MES)
            SQL = SQL & " AND COD_INF_ADIC=" & Parametro(COD_INF_ADIC)

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

        Catch erroBD As OleDb.OleDbException
            MsgBox("Erro No Banco de Dados: " + erroBD.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Function
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Function
        Finally
            'Verifica se a variável conexão está aberta, caso esteja, a fecha
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
        Resultado = True
        ExcluirRegistroE115 = Resultado
    End Function
    '----------------------------------------------------
    'Nome: ExcluirRegistroE116
    'Objetivo: Excluir um registro na tabela E116
    'Parametro: Nenhum
    'Retorno: Um boleano [indica se o registro foi deletado]
    '----------------------------------------------------  	
    Public Function ExcluirRegistroE116() As Boolean
        Dim Resultado As Boolean = False
        Try

            'Verifica se a variável conexão é fechada, caso seja, a abre
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If
            cmd.Parameters.Clear()
            SQL = "DELETE E116"
            SQL = SQL + " where CaixaEntrada = " & Parametro(CaixaEntrada)
            SQL = SQL & " AND ANO=" & Val(ANO)
            SQL = SQL & " and MES=" & Val(MES)
            SQL = SQL & " AND COD_OR=" & Parametro(COD_OR)
            SQL = SQL & " AND COD_REC=" & Parametro(COD_REC)
            ' Sequencial picks a single row among those sharing the same code, revenue code and
            ' period.
            SQL = SQL & " AND Sequencial=" & Parametro(Sequencial)
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

        Catch erroBD As OleDb.OleDbException
            MsgBox("Erro No Banco de Dados: " + erroBD.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Function
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Function
        Finally
            'Verifica se a variável conexão está aberta, caso esteja, a fecha
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
        Resultado = True
        ExcluirRegistroE116 = Resultado
    End Function
    ''' <summary>
    ''' Removes every row with this code pair and origin, regardless of Sequencial.
    ''' </summary>
    Public Function ExcluirRegistroE116OrigemTela(ByVal OrigemTela As String) As Boolean
        Dim Resultado As Boolean = False
        Try

            'Verifica se a variável conexão é fechada, caso seja, a abre
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If
            cmd.Parameters.Clear()
            SQL = "DELETE E116"
            SQL = SQL + " where CaixaEntrada = " & Parametro(CaixaEntrada)
            SQL = SQL & " AND ANO=" & Val(ANO)
            SQL = SQL & " and MES=" & Val(MES)
            SQL = SQL & " AND COD_OR=" & Parametro(COD_OR)
            SQL = SQL & " AND COD_REC=" & Parametro(COD_REC)
            ' Here the origin is bound as a text parameter, while the other methods insert it as a
            ' number produced by Val.
            SQL = SQL & " AND OrigemTela=" & Parametro(OrigemTela)
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

        Catch erroBD As OleDb.OleDbException
            MsgBox("Erro No Banco de Dados: " + erroBD.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Function
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Function
        Finally
            'Verifica se a variável conexão está aberta, caso esteja, a fecha
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
        Resultado = True
        ExcluirRegistroE116OrigemTela = Resultado
    End Function
End Class
