' Reads and writes RFDBicosLMC rows, RFDLacresLMC rows and the split rows of R1320 for the current
' CaixaEntrada. Each method builds SQL text in the shared SQL field and runs it on the shared cmd
' over the DB connection. Key values come from class fields that must be set before each call, and
' SelectRegistroRFDBicosLMC writes its results back into those same fields. Each method opens DB
' when it is closed and closes it in Finally, so no call leaves the connection open. Failures are
' shown in a message box and leave each function's Boolean result False.
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports RalvaNia

Partial Public Class LMC2
    'Atributos das Classe

    Public Function SelectRegistroRFDBicosLMC() As Boolean
        ' The result starts False and becomes True only after the reader is closed, so a missing
        ' row still returns True with the fields left unchanged.
        SelectRegistroRFDBicosLMC = False
        Try

            If DB.State = ConnectionState.Closed Then DB.Open()

            SQL = "SELECT "
            SQL = SQL & " SERIE,"
            SQL = SQL & " NUM_BICO,"
            SQL = SQL & " COD_ITEM,"
            SQL = SQL & " NUM_TANQUE "
            ' The nolock hint reads without waiting on locks held by other sessions, so
            ' uncommitted rows can be returned.
            SQL = SQL & " FROM RFDBicosLMC with (nolock)"
            SQL += " WHERE CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
            SQL += " AND SERIE = " & Funcoes.aspas(SERIE)
            ' Val turns NUM_BICO into a number, so "03" matches 3 and text with no leading digits
            ' becomes 0.
            SQL = SQL & " AND NUM_BICO = " & Val(NUM_BICO)

            cmd.CommandText = SQL

            RS = cmd.ExecuteReader
            ' Only the first matching row is copied. The values overwrite the same fields that
            ' served as the search key, trimmed of spaces.
            If RS.Read = True Then
                SERIE = RS.Item("SERIE").ToString.Trim
                NUM_BICO = RS.Item("NUM_BICO").ToString.Trim
                COD_ITEM = RS.Item("COD_ITEM").ToString.Trim
                NUM_TANQUE = RS.Item("NUM_TANQUE").ToString.Trim
            End If

            ' RS must be closed before cmd runs another statement on the same connection.
            RS.Close()

            SelectRegistroRFDBicosLMC = True
        Catch ex As OleDb.OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Function

    Public Function IncluirRegistroRFDBicosLMC() As Boolean
        IncluirRegistroRFDBicosLMC = False
        Try

            If DB.State = ConnectionState.Closed Then DB.Open()

            ' Inserts the current field values. NUM_BICO goes in as a bare number and every other
            ' value passes through Funcoes.aspas.
            SQL = "INSERT INTO RFDBicosLMC("
            SQL = SQL & " CaixaEntrada,"
            SQL = SQL & " SERIE,"
            SQL = SQL & " NUM_BICO,"
            SQL = SQL & " COD_ITEM,"
            SQL = SQL & " NUM_TANQUE "
            SQL = SQL & ") VALUES ("
            SQL += Funcoes.aspas(CaixaEntrada) & ","
            SQL += Funcoes.aspas(SERIE) & ","
            SQL = SQL & Val(NUM_BICO) & ","
            SQL += Funcoes.aspas(COD_ITEM) & ","
            SQL += Funcoes.aspas(NUM_TANQUE)
            SQL = SQL & ")"

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            IncluirRegistroRFDBicosLMC = True
        Catch ex As OleDb.OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Function

    Public Function AlterarRegistroRFDBicosLMC() As Boolean
        AlterarRegistroRFDBicosLMC = False
        Try

            If DB.State = ConnectionState.Closed Then DB.Open()

            ' SERIE itself may change here. The row is found by SerieAnterior, which must hold the
            ' series stored before the edit, while NUM_BICO stays as the fixed part of the key.
            SQL = "UPDATE RFDBicosLMC"
            SQL = SQL & " SET"
            SQL += " COD_ITEM=" & Funcoes.aspas(COD_ITEM) & ","
            SQL += " NUM_TANQUE = " & Funcoes.aspas(NUM_TANQUE) & ","
            SQL += " SERIE = " & Funcoes.aspas(SERIE)
            SQL += " WHERE CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
            SQL += " AND SERIE = " & Funcoes.aspas(SerieAnterior)
            SQL = SQL & " AND NUM_BICO = " & Val(NUM_BICO)

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            AlterarRegistroRFDBicosLMC = True
        Catch ex As OleDb.OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Function

    Public Function ExcluirRegistroRFDBicosLMC() As Boolean
        ExcluirRegistroRFDBicosLMC = False
        Try

            If DB.State = ConnectionState.Closed Then DB.Open()

            ' Checks R1320 by CaixaEntrada and NUM_BICO only, not by series, before anything is
            ' deleted.
            SQL = "SELECT DT_FECH FROM R1320 WITH (NOLOCK)"
            SQL += " WHERE CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
            SQL = SQL & " AND NUM_BICO = '" & Val(NUM_BICO) & "'"

            cmd.CommandText = SQL

            RS = cmd.ExecuteReader

            Dim Datas As String = ""

            While RS.Read
                ' Each date gets ", " appended, so two dates d1 and d2 give "d1, d2, ".
                Datas = Datas & RS.Item("DT_FECH").ToString.Trim & ", "
            End While

            RS.Close()

            If Not Datas.Trim.Length = 0 Then
                ' Trim drops the trailing space and Mid then cuts the last comma, so "d1, d2, "
                ' becomes "d1, d2".
                Datas = Mid(Datas.Trim, 1, Datas.Trim.Length - 1)
                ' This exception lands in the generic Catch below, which shows the dates and
                ' returns False without running the DELETE.
                Throw New Exception("Existem as Datas de Movimento Abaixo Com Lançamentos deste Bico: " & vbNewLine & vbNewLine & Datas)
            End If

            SQL = "DELETE RFDBicosLMC"
            SQL += " WHERE CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
            SQL += " AND SERIE = " & Funcoes.aspas(SERIE)
            SQL = SQL & " AND NUM_BICO = '" & Val(NUM_BICO) & "'"

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            ExcluirRegistroRFDBicosLMC = True
        Catch ex As OleDb.OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Function

    Public Sub PopulaGridRFDLacresLMC(ByRef dgv As DataGridView, ByVal SERIE As String)
        Try
            ' Clearing the columns first lets the grid take its columns from the newly bound table
            ' instead of keeping the previous ones.
            dgv.Columns.Clear()

            If DB.State = ConnectionState.Closed Then DB.Open()

            SQL = "SELECT NUM_LACRE, DT_APLICACAO FROM RFDLacresLMC with (nolock)"
            SQL = SQL & " WHERE CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
            ' The SERIE parameter shadows the class field, so this filter uses the caller's value,
            ' not the field.
            SQL = SQL & " AND SERIE = " & Funcoes.aspas(SERIE)

            cmd.CommandText = SQL

            Dim ds As New DataSet
            Dim da As New OleDbDataAdapter
            da.SelectCommand = cmd
            ' The adapter runs cmd itself and fills a table named "Tabela", which DataMember must
            ' match for the grid to show rows.
            da.Fill(ds, "Tabela")
            dgv.DataSource = ds
            dgv.DataMember = "Tabela"


        Catch ex As OleDb.OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            ' Exit Sub still runs the Finally block, so the connection is closed on both error
            ' paths.
            Exit Sub
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Sub

    Public Function ExcluirRegistroRFDLacresLMC() As Boolean
        ExcluirRegistroRFDLacresLMC = False
        Try

            If DB.State = ConnectionState.Closed Then DB.Open()

            SQL = "DELETE RFDLacresLMC"
            SQL += " WHERE CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
            ' Seals are deleted by number within CaixaEntrada and SERIE. The same seal number
            ' under other series is kept.
            SQL += " AND SERIE = ?"
            SQL += " AND NUM_LACRE = " & Funcoes.aspas(NUM_LACRE)

            cmd.CommandText = SQL
            ' OleDb binds ? placeholders by position, so cmd must hold exactly one parameter for
            ' the series when ExecuteNonQuery runs. The parameters are set only after CommandText
            ' is assigned.
            DefinirParametros(SERIE)
            cmd.ExecuteNonQuery()

            ExcluirRegistroRFDLacresLMC = True
        Catch ex As OleDb.OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            ' Parameters are cleared on success and failure alike, because cmd is shared and the
            ' other statements here use no placeholders.
            cmd.Parameters.Clear()
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Function

    Public Function IncluirRegistroRFDLacresLMC() As Boolean
        IncluirRegistroRFDLacresLMC = False
        Try

            If DB.State = ConnectionState.Closed Then DB.Open()

            SQL = "INSERT INTO RFDLacresLMC("
            SQL = SQL & " CaixaEntrada,"
            SQL = SQL & " SERIE,"
            SQL = SQL & " NUM_LACRE,"
            SQL = SQL & " DT_APLICACAO"
            SQL = SQL & ") VALUES ("
            SQL += Funcoes.aspas(CaixaEntrada) & ","
            SQL += Funcoes.aspas(SERIE) & ","
            SQL += Funcoes.aspas(NUM_LACRE) & ","
            ' CDate parses DT_APLICACAO with the current culture. Text that is not a date raises
            ' an exception caught below, so nothing is inserted and the result is False. Valid
            ' dates are written in year/month/day order.
            SQL += Funcoes.aspas(Format(CDate(DT_APLICACAO), "yyyy/MM/dd"))
            SQL = SQL & ")"

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            IncluirRegistroRFDLacresLMC = True
        Catch ex As OleDb.OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Function

    ''' <summary>
    ''' Replaces the split R1320 row, marked desdobra = -1, for one date, item, tank and number
    ''' within the ANO and MES period. The parameters shadow the fields of the same names, so those
    ''' fields are ignored here.
    ''' </summary>
    Public Function DesdobrarRegistroR1320(ByVal DT_FECH As String, ByVal COD_ITEM As String, ByVal NUM_TANQUE As String, ByVal NUM_BICO As String, ByVal Acao As String) As Boolean
        DesdobrarRegistroR1320 = False
        Try

            If DB.State = ConnectionState.Closed Then DB.Open()

            ' The delete runs first, so saving again leaves a single split row instead of a
            ' duplicate. Rows not flagged -1 are left alone.
            SQL = "delete R1320"
            SQL = SQL & " WHERE CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
            SQL = SQL & " AND ANO = " & Funcoes.aspas(ANO)
            SQL = SQL & " and MES = " & Funcoes.aspas(MES)
            SQL = SQL & " AND DT_FECH = " & Funcoes.aspas(Format(CDate(DT_FECH), "yyyy/MM/dd"))
            SQL = SQL & " and COD_ITEM = " & Funcoes.aspas(COD_ITEM)
            SQL = SQL & " and NUM_TANQUE = " & Funcoes.aspas(NUM_TANQUE)
            SQL = SQL & " and NUM_BICO = " & Val(NUM_BICO)
            SQL = SQL & " and desdobra= -1"

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()


            ' When Acao is "E", nothing is inserted and the split row stays deleted. Any other
            ' value inserts it again.
            If Not Acao = "E" Then
                SQL = "INSERT INTO R1320("
                SQL = SQL & "CaixaEntrada,"
                SQL = SQL & "ANO,"
                SQL = SQL & "MES,"
                SQL = SQL & "COD_ITEM,"
                SQL = SQL & "DT_FECH,"
                SQL = SQL & "NUM_TANQUE,"
                SQL = SQL & "NUM_BICO,"
                SQL = SQL & "desdobra,"
                SQL = SQL & "NR_INTERV,"
                SQL = SQL & "MOT_INTERV,"
                SQL = SQL & "NOM_INTERV,"
                SQL = SQL & "CNPJ_INTERV,"
                SQL = SQL & "CPF_INTERV,"
                SQL = SQL & "VAL_FECHA,"
                SQL = SQL & "VAL_ABERT,"
                SQL = SQL & "VOL_AFERI,"
                SQL = SQL & "VOL_VENDAS"
                SQL = SQL & ") VALUES ("
                SQL = SQL & Funcoes.aspas(CaixaEntrada) & ","
                SQL = SQL & Funcoes.aspas(ANO) & ","
                SQL = SQL & Funcoes.aspas(MES) & ","
                SQL = SQL & Funcoes.aspas(COD_ITEM) & ","
                SQL = SQL & Funcoes.aspas(Format(CDate(DT_FECH), "yyyy/MM/dd")) & ","
                SQL = SQL & Funcoes.aspas(NUM_TANQUE) & ","
                SQL = SQL & Val(NUM_BICO) & ","
                ' The new row is flagged -1 so the delete above finds it on the next call. The
                ' intervention texts are empty, and the readings and volumes are 0.
                SQL = SQL & Val(-1) & ","
                SQL = SQL & Val("0") & ","
                SQL = SQL & Funcoes.aspas("") & ","
                SQL = SQL & Funcoes.aspas("") & ","
                SQL = SQL & Funcoes.aspas("") & ","
                SQL = SQL & Funcoes.aspas("") & ","
                SQL = SQL & "0,"
                SQL = SQL & "0,"
                SQL = SQL & "0,"
                SQL = SQL & "0)"
            End If

            ' When Acao is "E", SQL still holds the DELETE text, so this runs it a second time and
            ' finds no flagged rows left.
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()


            ' The success message appears only after both statements have run without an
            ' exception.
            MsgBox("Dados Salvos Com Sucesso!", MsgBoxStyle.Information, "MENSAGEM")

            DesdobrarRegistroR1320 = True
        Catch ex As OleDb.OleDbException
            If DB.State = ConnectionState.Open Then
                ' Rolls back objTran only when the connection is still open and objTran holds a
                ' transaction object. The same check is repeated in the generic Catch.
                If objTran IsNot Nothing Then objTran.Rollback()
            End If

            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            If DB.State = ConnectionState.Open Then
                If objTran IsNot Nothing Then objTran.Rollback()
            End If

            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Function
End Class
