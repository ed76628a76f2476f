' Saves, deletes and lists R1320 rows for the current CaixaEntrada, ANO and MES, using the shared
' connection DB, command cmd and SQL string. SalvarRegistroR1320 first deletes the rows that the
' incoming table will replace, then inserts each DataTable row, all inside one transaction.
' ExcluirRegistroR1320 removes a date range from R1320 and C171. The PopulaGrid methods fill a
' DataGridView from the PrRFDLMC2 procedure or from the RFDBicosLMC table. Every statement binds
' its values through DefinirParametros, which replaces cmd's parameter list, and each public
' method clears the parameters and closes DB in Finally, so two calls cannot share cmd at the same
' time.
Imports System.Collections.Generic
Imports System.Data.OleDb

Partial Public Class LMC2

#Region "LMC - SAIDAS"

    ''' <summary>
    ''' Returns True only after the commit. Any exception rolls back, reports the error and reaches
    ''' the end with no Return, so the result is the default False. If ColecaoErros is Nothing,
    ''' errors appear in message boxes; otherwise they are appended to it with CR LF, so a batch
    ''' caller can collect them.
    ''' </summary>
    Public Function SalvarRegistroR1320(ByRef Tabela As DataTable, ByVal EntensaoDoArquivo As String, ByVal TelaOrigem As String, ByVal DT_FECH As String, ByRef ColecaoErros As String, Optional ByVal Bico As String = "", Optional ByVal ModoDeEntrada As String = "") As Boolean

        Dim x As Integer
        Try
            Dim salvou As Boolean = False

            ' The connection is opened only when closed, and Finally closes it again, so each call
            ' opens its own session.
            If DB.State = ConnectionState.Closed Then DB.Open()
            ' Attaching the transaction to cmd makes every delete and insert below commit or roll
            ' back together, because OleDb requires the command's Transaction to match the
            ' connection's pending transaction.
            objTran = DB.BeginTransaction
            cmd.Transaction = objTran

            ' For TXT or XLS sources, the whole month for this CaixaEntrada is cleared first, so
            ' the file replaces it completely.
            If EntensaoDoArquivo = "TXT" Or EntensaoDoArquivo = "XLS" Then
                SQL = "DELETE R1320"
                SQL += " WHERE CaixaEntrada = ?"
                SQL += " AND ANO = ?"
                SQL += " AND MES = ?"

                ' OleDb binds "?" markers by position, so values must be passed in the order the
                ' markers appear.
                DefinirParametros(CaixaEntrada, ANO, MES)
                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()
            End If

            ' In mode "D", only a non-file source deletes the rows of the given closing date,
            ' because a file import has already cleared the whole month.
            If ModoDeEntrada = "D" Then

                If Not (EntensaoDoArquivo = "TXT" Or EntensaoDoArquivo = "XLS") Then
                    '31/01/2014
                    SQL = "DELETE R1320"
                    SQL += " WHERE CaixaEntrada = ?"
                    SQL += " AND ANO=?"
                    SQL += " AND MES=?"
                    SQL += " AND DT_FECH=?"
                    ' DT_FECH is parsed with CDate and sent as year/month/day text. A string CDate
                    ' cannot parse throws, and the handler below then rolls back.
                    DefinirParametros(CaixaEntrada, ANO, MES, Format(CDate(DT_FECH), "yyyy/MM/dd"))
                    cmd.CommandText = SQL
                    cmd.ExecuteNonQuery()
                    '31/01/2014
                End If
            ElseIf ModoDeEntrada = "B" Then
                ' Mode "B" removes the month's rows for nozzle Bico, even after a file's month
                ' delete. Any other mode deletes nothing beyond the file case.
                SQL = "DELETE R1320"
                SQL += " WHERE CaixaEntrada = ?"
                SQL += " AND ANO=?"
                SQL += " AND MES=?"
                SQL += " AND NUM_BICO=?"
                DefinirParametros(CaixaEntrada, ANO, MES, Bico)
                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()
            End If

            ' An empty Tabela inserts nothing, so only the deletes above are committed.
            For x = 0 To Tabela.Rows.Count - 1

                SQL = "INSERT INTO R1320("

                '-------------------------------------------------------
                'CHAVE PRIMARIA
                SQL += "CaixaEntrada,"
                SQL += "ANO,"
                SQL += "MES,"
                SQL += "COD_ITEM,"
                SQL += "DT_FECH,"
                SQL += "NUM_TANQUE,"
                SQL += "NUM_BICO,"
                SQL += "DESDOBRA,"
                SQL += "NR_INTERV,"
                '-------------------------------------------------------
                SQL += "MOT_INTERV,"
                SQL += "NOM_INTERV,"
                SQL += "CNPJ_INTERV,"
                SQL += "CPF_INTERV,"
                SQL += "VAL_FECHA,"
                SQL += "VAL_ABERT,"
                SQL += "VOL_AFERI,"
                SQL += "VOL_VENDAS,"
                SQL += "OBSERVACAO"
                If ModoDeEntrada = "D" Then
                    SQL += ",Editado"
                    SQL += ",UsuarioEdicao"
                    SQL += ",DataHoraAlteracao"
                End If

                ' Valores holds values only for the "?" markers, in marker order. Inline literals
                ' below take no entry, so adding a marker without its value shifts every later
                ' binding.
                Dim Valores As New List(Of Object)

                SQL += ") VALUES ("
                SQL += "?,"
                Valores.Add(Me.CaixaEntrada)
                SQL += "?,"
                Valores.Add(ANO)
                SQL += "?,"
                Valores.Add(MES)
                SQL += "?,"
                Valores.Add(Tabela.Rows(x)("COD_ITEM").ToString.Trim())
                SQL += "?,"
                Valores.Add(Format(CDate(Tabela.Rows(x)("DT_FECH").ToString.Trim()), "yyyy/MM/dd"))
                SQL += "?,"
                Valores.Add(Tabela.Rows(x)("NUM_TANQUE").ToString.Trim())
                ' NUM_BICO, DESDOBRA and NR_INTERV are written as literal numbers produced by Val,
                ' which reads leading digits: "" becomes 0 and "12A" becomes 12.
                SQL += Val(Tabela.Rows(x)("NUM_BICO").ToString.Trim()) & ","
                SQL += Val(Tabela.Rows(x)("DESDOBRA").ToString.Trim()) & ","
                SQL += Val(Tabela.Rows(x)("NR_INTERV").ToString.Trim()) & ","
                SQL += "?,"
                Valores.Add(Tabela.Rows(x)("MOT_INTERV").ToString.Trim())
                SQL += "?,"
                Valores.Add(Tabela.Rows(x)("NOM_INTERV").ToString.Trim())
                SQL += "?,"
                Valores.Add(Tabela.Rows(x)("CNPJ_INTERV").ToString.Trim())
                SQL += "?,"
                Valores.Add(Tabela.Rows(x)("CPF_INTERV").ToString.Trim())
                ' These four values are placed into the text as returned by Funcoes.SQLDecimal, so
                ' they also consume no parameter.
                SQL += Funcoes.SQLDecimal(Tabela.Rows(x)("VAL_FECHA").ToString.Trim()) & ","
                SQL += Funcoes.SQLDecimal(Tabela.Rows(x)("VAL_ABERT").ToString.Trim()) & ","
                SQL += Funcoes.SQLDecimal(Tabela.Rows(x)("VOL_AFERI").ToString.Trim()) & ","
                SQL += Funcoes.SQLDecimal(Tabela.Rows(x)("VOL_VENDAS").ToString.Trim()) & ","
                SQL += "?"
                Valores.Add(Tabela.Rows(x)("OBSERVACAO").ToString.Trim())


                '01/10/2014
                If ModoDeEntrada = "D" Then
                    ' Edit mode reads an Editado column from each row, so in mode "D" the table
                    ' must carry that column or the lookup throws and the whole save rolls back.
                    SQL += ",?"
                    Valores.Add(Tabela.Rows(x)("Editado").ToString.Trim())
                    SQL += ",?"
                    Valores.Add(MySettingsUsuarioLogin)
                    ' GETDATE() is evaluated by the server, so the change time comes from the
                    ' database clock.
                    SQL += "," & "GETDATE()"
                End If
                '01/10/2014

                SQL += ")"

                ' One insert runs per row. A failure on any row undoes the deletes and every
                ' earlier insert.
                DefinirParametros(Valores.ToArray())
                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()
            Next

            objTran.Commit()
            salvou = True

            ' The success box appears only for that screen, compared case-insensitively, and only
            ' when no error collection was passed.
            If TelaOrigem.ToUpper = "frmRFDMonitorLMC1320".ToUpper Then
                If ColecaoErros Is Nothing Then
                    MsgBox("Registro(s) salvo(s) com sucesso!", MsgBoxStyle.Exclamation, "MENSAGEM")
                End If
            End If

            Return salvou

            '05/09/2014
        Catch ex As OleDbException
            '05/09/2014

            If DB.State = ConnectionState.Open Then
                ' Rollback needs the connection still open and a transaction in place.
                If Not objTran Is Nothing Then
                    objTran.Rollback()
                End If
            End If

            If Not (ColecaoErros Is Nothing) Then
                ColecaoErros &= "Erro No Banco de Dados: " & ex.Message & Chr(13) & Chr(10)
            Else
                MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            End If

        Catch ex As Exception
            If DB.State = ConnectionState.Open Then
                If Not objTran Is Nothing Then
                    objTran.Rollback()
                End If
            End If


            If Not (ColecaoErros Is Nothing) Then
                ColecaoErros &= "Erro: " & ex.Message & Chr(13) & Chr(10)
            Else
                MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            End If

        Finally
            ' Clearing here means the next call starts with no leftover parameters, even after a
            ' failure.
            cmd.Parameters.Clear()
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Deletes the R1320 rows and then the C171 rows whose DT_FECH lies between the two bounds,
    ''' both inclusive. No transaction is begun here, so an error in the second delete leaves the
    ''' first delete in effect. Returns True after the success box and the default False after an
    ''' error.
    ''' </summary>
    Public Function ExcluirRegistroR1320(ByVal DT_FECH_DE As String, ByVal DT_FECH_ATE As String) As Boolean
        Try
            If DB.State = ConnectionState.Closed Then DB.Open()

            SQL = "DELETE R1320"
            SQL += " WHERE CaixaEntrada = ?"
            SQL += " AND DT_FECH >=?"
            SQL += " AND DT_FECH <=?"
            ' The bounds use the same year/month/day text layout that SalvarRegistroR1320 writes.
            DefinirParametros(CaixaEntrada, Format(CDate(DT_FECH_DE), "yyyy/MM/dd"), Format(CDate(DT_FECH_ATE), "yyyy/MM/dd"))
            cmd.CommandText = SQL

            cmd.ExecuteNonQuery()

            SQL = "DELETE C171"
            SQL += " WHERE CaixaEntrada = ?"
            SQL += " AND DT_FECH >=?"
            SQL += " AND DT_FECH <=?"
            ' DefinirParametros clears and rebinds the same three values for the second statement.
            DefinirParametros(CaixaEntrada, Format(CDate(DT_FECH_DE), "yyyy/MM/dd"), Format(CDate(DT_FECH_ATE), "yyyy/MM/dd"))
            cmd.CommandText = SQL

            cmd.ExecuteNonQuery()

            MsgBox("Registros Excluídos Com Sucesso!", MsgBoxStyle.Information, "MENSAGEM")
            Return True
        Catch ex As OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            cmd.Parameters.Clear()
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Clearing the columns first lets the grid build new columns from whatever table the procedure
    ''' returns.
    ''' </summary>
    Public Sub PopulaGridR1310(ByRef DataGridView1 As System.Windows.Forms.DataGridView, ByVal Tanque As String, ByVal Produto As String)
        Try

            DataGridView1.Columns.Clear()

            If DB.State = System.Data.ConnectionState.Closed Then DB.Open()

            SQL = "exec PrRFDLMC2 "
            ' The @Funcao value is built into the text from Funcoes.aspas, so it takes no
            ' parameter.
            SQL += " @Funcao = " & Funcoes.aspas("C") & ","
            SQL += " @CaixaEntrada = ?,"
            SQL += " @ANO = ?,"
            SQL += " @MES = ?,"
            SQL += " @NUM_TANQUE = ?,"

            If Produto <> "<todos>" Then
                SQL += " @COD_ITEM = ?"
                DefinirParametros(CaixaEntrada, ANO, MES, Tanque, Produto)
            Else
                SQL += " @COD_ITEM = NULL"
                DefinirParametros(CaixaEntrada, ANO, MES, Tanque)
            End If

            cmd.CommandText = SQL

            Dim dt As New System.Data.DataSet
            Dim da As New System.Data.OleDb.OleDbDataAdapter

            da.SelectCommand = cmd
            da.Fill(dt, "Tabela")

            ' Because DB was opened before Fill, the adapter leaves it open, so it is closed here
            ' before the grid is bound.
            If DB.State = System.Data.ConnectionState.Open Then DB.Close()

            DataGridView1.DataSource = dt
            DataGridView1.DataMember = "Tabela"
        Catch ex As OleDb.OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            cmd.Parameters.Clear()
            If DB.State = System.Data.ConnectionState.Open Then DB.Close()
        End Try
    End Sub


    '25/08/2014
    Public Sub PopulaGridR1320(ByRef DataGridView1 As System.Windows.Forms.DataGridView, ByVal DT_FECH_DE As String, ByVal DT_FECH_ATE As String, ByVal Bico As String, ByVal Modo As String)
        ' Modo is passed as @Funcao, so the caller picks which procedure branch runs. Its seven
        ' values bind in marker order, with the range bounds formatted like the stored dates.
        Try

            DataGridView1.Columns.Clear()

            If DB.State = System.Data.ConnectionState.Closed Then DB.Open()

            SQL = "exec PrRFDLMC2 "
            SQL += " @Funcao = ?,"
            SQL += " @CaixaEntrada = ?,"
            SQL += " @ANO = ?,"
            SQL += " @MES = ?,"
            SQL += " @DT_FECH = ?,"
            '@DT_FECH_ATE
            SQL += " @DT_FECH_ATE = ?,"
            SQL += " @NUM_BICO = ?"

            DefinirParametros(Modo, CaixaEntrada, ANO, MES, Format(CDate(DT_FECH_DE), "yyyy/MM/dd"), Format(CDate(DT_FECH_ATE), "yyyy/MM/dd"), Bico)
            cmd.CommandText = SQL

            Dim dt As New System.Data.DataSet
            Dim da As New System.Data.OleDb.OleDbDataAdapter

            da.SelectCommand = cmd
            da.Fill(dt, "Tabela")

            If DB.State = System.Data.ConnectionState.Open Then DB.Close()

            DataGridView1.DataSource = dt
            DataGridView1.DataMember = "Tabela"
        Catch ex As OleDb.OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            cmd.Parameters.Clear()
            If DB.State = System.Data.ConnectionState.Open Then DB.Close()
        End Try
    End Sub

    '16/09/2014
    Public Sub PopulaGridRFDBicosLMC(ByRef dgv As System.Windows.Forms.DataGridView, ByVal BombaFiltro As String)
        ' Lists nozzles with their SERIE. After trimming, a BombaFiltro of "<todas>" returns every
        ' nozzle for CaixaEntrada; any other value keeps only rows with an equal SERIE.
        Try

            dgv.Columns.Clear()

            If DB.State = System.Data.ConnectionState.Closed Then DB.Open()

            SQL = "SELECT"
            SQL += " NUM_BICO,"
            SQL += " SERIE "
            ' The nolock hint reads without shared locks, so rows from transactions not yet
            ' committed can appear.
            SQL += " FROM RFDBicosLMC with (nolock)"
            SQL += " WHERE CaixaEntrada = ?"

            '05/11/2014
            If BombaFiltro.Trim <> "<todas>" Then
                SQL += " and SERIE = ?"
                DefinirParametros(CaixaEntrada, BombaFiltro)
            Else
                DefinirParametros(CaixaEntrada)
            End If
            '05/11/2014

            SQL += " ORDER BY NUM_BICO"

            cmd.CommandText = SQL
            Dim DStabela As New DataSet
            Dim da As New OleDbDataAdapter

            da.SelectCommand = cmd
            da.Fill(DStabela, "Tabela")


            ' Unlike the other grid methods, the connection stays open during binding until
            ' Finally closes it.
            dgv.DataSource = DStabela
            dgv.DataMember = "Tabela"

        Catch ex As OleDb.OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            cmd.Parameters.Clear()
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Replaces cmd's parameters with one unnamed parameter per value, in order. The type of each
    ''' parameter is inferred from the runtime type of its value.
    ''' </summary>
    Private Sub DefinirParametros(ByVal ParamArray Valores() As Object)
        cmd.Parameters.Clear()
        For Each Valor As Object In Valores
            ' A Nothing value becomes DBNull.Value, so the column receives SQL NULL instead of
            ' failing to bind.
            cmd.Parameters.AddWithValue("?", If(Valor, CObj(DBNull.Value)))
        Next
    End Sub
#End Region


End Class
