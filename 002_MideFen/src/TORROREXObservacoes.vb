' Reads and writes rows of the observations table, which pairs an observation code (COD_OBS) with
' its text (TXT_COMPL), through one shared OleDb connection and command. The public COD_OBS and
' TXT_COMPL fields act as the current record: callers set COD_OBS (and TXT_COMPL where needed)
' before calling the select, insert, update or delete methods, and SelectRegistro fills them back
' from the database. Each method opens the connection if it is closed, runs its SQL and closes it
' again. PopulaGrid and PopulaCombo fill user-interface controls from the same table, and another
' method seeds a fixed set of standard adjustment observations. Every failure is shown in a
' message box instead of being raised, and the Boolean functions then return False.
Imports System.Data.OleDb

Public Class TORROREXObservacoes

    Dim Funcoes As New MideFen.TORROREXMonitorFuncoes
    ''' <summary>
    ''' This single connection is shared by every method. The constructor points it at the SPED or
    ''' the centralizer database, and PopulaCombo can later repoint it.
    ''' </summary>
    Dim DB As New OleDbConnection
    Dim cmd As New OleDbCommand
    Dim objTran As OleDbTransaction
    Dim DataSet As New DataSet
    Dim dtAdapter As New OleDbDataAdapter
    Dim RS As OleDbDataReader
    ''' <summary>
    ''' Holds the SQL text of the method currently running; each method starts it with a plain
    ''' assignment, so no text carries over from an earlier call.
    ''' </summary>
    Dim SQL As String
    Dim ConnectionStringSPED As String = ""
    Dim ConnectionStringCENTRALIZADOR As String = ""
    Dim ConnectionStringMYGASGER As String = ""
    Dim CaixaEntrada As String = ""

    ''' <summary>
    ''' These two fields form the record buffer: they are the input parameters of the write and
    ''' lookup methods and the output of SelectRegistro.
    ''' </summary>
    Public COD_OBS As String = ""
    Public TXT_COMPL As String = ""

    ''' <summary>
    ''' The connection strings are kept for the object's lifetime. The SPED string, when not blank,
    ''' wins over the centralizer string for all record methods.
    ''' </summary>
    Public Sub New(ByVal _ConnectionStringMYGASGER As String, ByVal _ConnectionStringCENTRALIZADOR As String, ByVal _ConnectionStringSPED As String, ByVal _CaixaEntrada As String)

        ConnectionStringSPED = _ConnectionStringSPED
        ConnectionStringCENTRALIZADOR = _ConnectionStringCENTRALIZADOR
        ConnectionStringMYGASGER = _ConnectionStringMYGASGER
        CaixaEntrada = _CaixaEntrada

        DB.ConnectionString = ConnectionStringCENTRALIZADOR
        ' Example: a SPED string of only spaces trims to length 0, so the centralizer string set
        ' just above stays in effect.
        If ConnectionStringSPED.Trim.Length > 0 Then
            DB.ConnectionString = ConnectionStringSPED
        End If

        ' The command is bound to the connection once, and each method then replaces its text and
        ' parameters before running it.
        cmd.Connection = DB

    End Sub

    ''' <summary>
    ''' Looks up the row whose code equals COD_OBS and copies its trimmed values into the public
    ''' fields. It returns True whether or not a row was found, so callers cannot tell a missing
    ''' code from a hit by the result alone.
    ''' </summary>
    Public Function SelectRegistro() As Boolean

        Try

            ' The open step is skipped when the connection is already open, for example after an
            ' earlier call failed before reaching its close step.
            If DB.State = ConnectionState.Closed Then DB.Open()

            SQL = "SELECT"
            SQL = SQL & " COD_OBS,"
            SQL = SQL & " TXT_COMPL"
            SQL = SQL & " FROM TabelaObservacoes (nolock)"

            SQL += " WHERE COD_OBS=?"

            cmd.CommandText = SQL
            cmd.Parameters.Clear()
            ' OleDb binds parameters by position, so the name given here is ignored. What matters
            ' is that this parameter is added first, matching the single ? in the WHERE clause.
            cmd.Parameters.AddWithValue("@COD_OBS", COD_OBS)

            RS = cmd.ExecuteReader
            ' Only the first matching row is read. When nothing matches, COD_OBS and TXT_COMPL
            ' keep the values the caller had set.
            If RS.Read Then

                COD_OBS = RS("COD_OBS").ToString.Trim
                TXT_COMPL = RS("TXT_COMPL").ToString.Trim

            End If
            RS.Close()

            If DB.State = ConnectionState.Open Then DB.Close()

        Catch ex As OleDbException
            ' Exit Function leaves the Boolean result at its default, so any failure reports False
            ' to the caller after the message box.
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Function
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Function
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Inserts the current COD_OBS and TXT_COMPL as a new row. The parameters are added in the same
    ''' order as the column list, because the ? placeholders are matched by position.
    ''' </summary>
    Public Function IncluirRegistro() As Boolean

        Try
            If DB.State = ConnectionState.Closed Then DB.Open()

            SQL = "INSERT INTO TabelaObservacoes("
            SQL = SQL & " COD_OBS,"
            SQL = SQL & " TXT_COMPL"
            SQL = SQL & ") VALUES ("

            SQL += "?,"
            SQL += "?"
            SQL += ")"

            cmd.CommandText = SQL
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@COD_OBS", COD_OBS)
            cmd.Parameters.AddWithValue("@TXT_COMPL", TXT_COMPL)
            cmd.ExecuteNonQuery()

            If DB.State = ConnectionState.Open Then DB.Close()

        Catch ex As OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Function
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Function
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Rewrites TXT_COMPL for the row keyed by COD_OBS. The code itself is never changed, so
    ''' renaming a code needs a delete followed by an insert.
    ''' </summary>
    Public Function AlterarRegistro() As Boolean

        Try

            If DB.State = ConnectionState.Closed Then DB.Open()

            SQL = "UPDATE TabelaObservacoes"
            SQL += " SET"
            SQL += " TXT_COMPL=?"
            SQL += " WHERE COD_OBS = ?"

            cmd.CommandText = SQL
            cmd.Parameters.Clear()
            ' Order is significant here. The SET placeholder comes before the WHERE placeholder,
            ' so TXT_COMPL must be added first; swapping the two lines would write the code into
            ' the text column and filter by the text.
            cmd.Parameters.AddWithValue("@TXT_COMPL", TXT_COMPL)
            cmd.Parameters.AddWithValue("@COD_OBS", COD_OBS)
            cmd.ExecuteNonQuery()

            If DB.State = ConnectionState.Open Then DB.Close()

        Catch ex As OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Function
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Function
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Deletes every row carrying the current COD_OBS. It still returns True when no row matched.
    ''' </summary>
    Public Function ExcluirRegistro() As Boolean

        Try

            If DB.State = ConnectionState.Closed Then DB.Open()

            SQL = "DELETE TabelaObservacoes"
            SQL += " WHERE COD_OBS = ?"

            cmd.CommandText = SQL
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@COD_OBS", COD_OBS)
            cmd.ExecuteNonQuery()

            If DB.State = ConnectionState.Open Then DB.Close()

        Catch ex As OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Function
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Function
        End Try

        Return True

    End Function

#Region "POPULA GRID, LIST, TREE, COMBOS"
    ''' <summary>
    ''' Rebinds the grid to the whole table sorted by text. The grid's existing columns are removed
    ''' first so they are regenerated from the query result.
    ''' </summary>
    Public Sub PopulaGrid(ByRef dgv As DataGridView)

        Try

            dgv.Columns.Clear()

            If DB.State = ConnectionState.Closed Then DB.Open()

            SQL = "SELECT"
            SQL = SQL & " COD_OBS,"
            SQL = SQL & " TXT_COMPL"
            SQL = SQL & " FROM TabelaObservacoes (nolock)"
            SQL = SQL & " ORDER BY TXT_COMPL"

            cmd.CommandText = SQL
            cmd.Parameters.Clear()

            dtAdapter.SelectCommand = cmd
            ' The shared DataSet is emptied before filling; otherwise repeated calls would append
            ' the same rows again to the "Tabela" table.
            DataSet.Clear()
            dtAdapter.Fill(DataSet, "Tabela")

            ' The connection is closed before binding because the grid reads from the filled
            ' DataSet, not from the database.
            If DB.State = ConnectionState.Open Then DB.Close()

            dgv.DataSource = DataSet
            dgv.DataMember = "Tabela"


        Catch ex As OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        End Try

    End Sub

    ''' <summary>
    ''' Fills one combo with lines of the form "code-text". When both controls are passed, only the
    ''' toolbar combo is filled; passing both as Nothing runs the query but adds nothing.
    ''' </summary>
    Public Sub PopulaCombo(ByRef combo As Windows.Forms.ToolStripComboBox, ByRef comboBox As Windows.Forms.ComboBox, ByVal AdicionarOpcaoTodos As Boolean)

        Try

            If combo IsNot Nothing Then
                combo.Items.Clear()
            ElseIf comboBox IsNot Nothing Then
                comboBox.Items.Clear()
            End If

            If AdicionarOpcaoTodos Then
                If combo IsNot Nothing Then
                    combo.Items.Add("<todos>")
                ElseIf comboBox IsNot Nothing Then
                    comboBox.Items.Add("<todos>")
                End If
            End If

            ' Switching the connection string here lasts beyond this call. Afterwards every method
            ' of this instance works against the centralizer database, even if the constructor had
            ' chosen SPED.
            DB.ConnectionString = ConnectionStringCENTRALIZADOR
            If DB.State = ConnectionState.Closed Then DB.Open()

            SQL = "SELECT"
            SQL = SQL & " COD_OBS,"
            SQL = SQL & " TXT_COMPL"
            SQL = SQL & " FROM TabelaObservacoes (nolock)"
            ' Codes 999998 and 999999 are kept out of the list offered to the user.
            SQL = SQL & " where COD_OBS not in ('999998', '999999')"
            SQL = SQL & " ORDER BY COD_OBS"

            cmd.CommandText = SQL
            cmd.Parameters.Clear()
            RS = cmd.ExecuteReader

            While RS.Read
                If combo IsNot Nothing Then
                    ' Mid over the code padded with six spaces gives a fixed six-character prefix.
                    ' For example, "98" becomes "98    -Texto", and a seven-character code
                    ' "1234567" is cut to "123456".
                    combo.Items.Add(Mid(RS("COD_OBS").ToString.Trim & Space(6), 1, 6) & "-" & RS("TXT_COMPL").ToString.Trim)
                ElseIf comboBox IsNot Nothing Then
                    comboBox.Items.Add(Mid(RS("COD_OBS").ToString.Trim & Space(6), 1, 6) & "-" & RS("TXT_COMPL").ToString.Trim)
                End If
            End While

            RS.Close()

            If DB.State = ConnectionState.Open Then DB.Close()

        Catch ex As OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        End Try

    End Sub

#End Region


    ''' <summary>
    ''' Makes sure a fixed list of standard observations exists. Codes already present keep their
    ''' current text and are not updated.
    ''' </summary>
    Public Function IncluirObservacoesPadroesDeAjustes() As Boolean

        Try
            If DB.State = ConnectionState.Closed Then DB.Open()

            ' Each INSERT ... SELECT ... WHERE NOT EXISTS adds its row only when that code is
            ' absent, so running the method again adds only the missing codes.
            SQL = " INSERT INTO TabelaObservacoes (COD_OBS,TXT_COMPL )"
            SQL += " SELECT COD_OBS = '098', TXT_COMPL = 'SP90090104 - Valor correspondente à coluna Isentas/Não tributadas e Outras (artigos 214 e 215 do RICMS/2000)'"
            SQL += " WHERE NOT EXISTS (SELECT COD_OBS FROM TabelaObservacoes WHERE COD_OBS = '098')"

            SQL += " INSERT INTO TabelaObservacoes (COD_OBS,TXT_COMPL )"
            SQL += " select COD_OBS = '099', TXT_COMPL = 'SP90090278 - Valor correspondente ao ICMS/ST na condição de substituído ( artigo 278, § 1º, do RICMS/2000). (NR)'"
            SQL += " WHERE NOT EXISTS (SELECT COD_OBS FROM TabelaObservacoes WHERE COD_OBS = '099')"

            SQL += " INSERT INTO TabelaObservacoes (COD_OBS,TXT_COMPL )"
            SQL += " SELECT COD_OBS = '100',TXT_COMPL = 'NFE Complementar'"
            SQL += " WHERE NOT EXISTS (SELECT COD_OBS FROM TabelaObservacoes WHERE COD_OBS = '100')    "

            SQL += " INSERT INTO TabelaObservacoes (COD_OBS,TXT_COMPL )"
            SQL += " SELECT COD_OBS = '101', TXT_COMPL = 'NFE Ajuste'"
            SQL += " WHERE NOT EXISTS (SELECT COD_OBS FROM TabelaObservacoes WHERE COD_OBS = '101')  "

            SQL += " INSERT INTO TabelaObservacoes (COD_OBS,TXT_COMPL )"
            SQL += " SELECT COD_OBS = '102', TXT_COMPL = 'NFE Devolução '"
            SQL += " WHERE NOT EXISTS (SELECT COD_OBS FROM TabelaObservacoes WHERE COD_OBS = '102')  "

            SQL += " INSERT INTO TabelaObservacoes (COD_OBS,TXT_COMPL )"
            SQL += " SELECT COD_OBS = '103', TXT_COMPL = 'Crédito Ativo Permanente'"
            SQL += " WHERE NOT EXISTS (SELECT COD_OBS FROM TabelaObservacoes WHERE COD_OBS = '103')  "

            SQL += " INSERT INTO TabelaObservacoes (COD_OBS,TXT_COMPL )"
            SQL += " SELECT COD_OBS = '104', TXT_COMPL = 'Transferência de Saldo Devedor'"
            SQL += " WHERE NOT EXISTS (SELECT COD_OBS FROM TabelaObservacoes WHERE COD_OBS = '104')  "

            SQL += " INSERT INTO TabelaObservacoes (COD_OBS,TXT_COMPL )"
            SQL += " SELECT COD_OBS = '105', TXT_COMPL = 'Transferência de Saldo Credor'"
            SQL += " WHERE NOT EXISTS (SELECT COD_OBS FROM TabelaObservacoes WHERE COD_OBS = '105')  "

            SQL += " INSERT INTO TabelaObservacoes (COD_OBS,TXT_COMPL )"
            SQL += " SELECT COD_OBS = '106', TXT_COMPL = 'Lançamento em decorrência de cupom Fiscal'"
            SQL += " WHERE NOT EXISTS (SELECT COD_OBS FROM TabelaObservacoes WHERE COD_OBS = '106')  "

            SQL += " INSERT INTO TabelaObservacoes (COD_OBS,TXT_COMPL )"
            SQL += " SELECT COD_OBS = '107', TXT_COMPL = 'NFE Aquisição a ordem'"
            SQL += " WHERE NOT EXISTS (SELECT COD_OBS FROM TabelaObservacoes WHERE COD_OBS = '107')  "

            SQL += " INSERT INTO TabelaObservacoes (COD_OBS,TXT_COMPL )"
            SQL += " SELECT COD_OBS = '108', TXT_COMPL = 'Aquisição que não deva por ele transitar'"
            SQL += " WHERE NOT EXISTS (SELECT COD_OBS FROM TabelaObservacoes WHERE COD_OBS = '108')  "

            SQL += " INSERT INTO TabelaObservacoes (COD_OBS,TXT_COMPL )"
            SQL += " SELECT COD_OBS = '109', TXT_COMPL = 'Aquisição recebida em consignação'"
            SQL += " WHERE NOT EXISTS (SELECT COD_OBS FROM TabelaObservacoes WHERE COD_OBS = '109')  "

            SQL += " INSERT INTO TabelaObservacoes (COD_OBS,TXT_COMPL )"
            SQL += " SELECT COD_OBS = '110', TXT_COMPL = 'Aquisição de encomenda para entrega Futura'"
            SQL += " WHERE NOT EXISTS (SELECT COD_OBS FROM TabelaObservacoes WHERE COD_OBS = '110')  "

            SQL += " INSERT INTO TabelaObservacoes (COD_OBS,TXT_COMPL )"
            SQL += " SELECT COD_OBS = '111', TXT_COMPL = 'Retorno de mercadoria por conta e ordem'"
            SQL += " WHERE NOT EXISTS (SELECT COD_OBS FROM TabelaObservacoes WHERE COD_OBS = '111')  "

            SQL += " INSERT INTO TabelaObservacoes (COD_OBS,TXT_COMPL )"
            SQL += " SELECT COD_OBS = '112', TXT_COMPL = 'Industrialização efetuada por outra empresa'"
            SQL += " WHERE NOT EXISTS (SELECT COD_OBS FROM TabelaObservacoes WHERE COD_OBS = '112')  "

            SQL += " INSERT INTO TabelaObservacoes (COD_OBS,TXT_COMPL )"
            SQL += " SELECT COD_OBS = '113', TXT_COMPL = 'Remessa contrato de comodato'"
            SQL += " WHERE NOT EXISTS (SELECT COD_OBS FROM TabelaObservacoes WHERE COD_OBS = '113')  "

            SQL += " INSERT INTO TabelaObservacoes (COD_OBS,TXT_COMPL )"
            SQL += " SELECT COD_OBS = '114', TXT_COMPL = 'Remessa por conta e ordem de terceiros'"
            SQL += " WHERE NOT EXISTS (SELECT COD_OBS FROM TabelaObservacoes WHERE COD_OBS = '114')  "

            SQL += " INSERT INTO TabelaObservacoes (COD_OBS,TXT_COMPL )"
            SQL += " SELECT COD_OBS = '115', TXT_COMPL = 'Lançamento  faturamento decorrente entrega futura'"
            SQL += " WHERE NOT EXISTS (SELECT COD_OBS FROM TabelaObservacoes WHERE COD_OBS = '115')  "

            SQL += " INSERT INTO TabelaObservacoes (COD_OBS,TXT_COMPL )"
            SQL += " SELECT COD_OBS = '116', TXT_COMPL = 'Crédito Calculado Conforme Artigo 272 do RICMS/2000'"
            SQL += " WHERE NOT EXISTS (SELECT COD_OBS FROM TabelaObservacoes WHERE COD_OBS = '116')  "

            SQL += " INSERT INTO TabelaObservacoes (COD_OBS,TXT_COMPL )"
            SQL += " SELECT COD_OBS = '117', TXT_COMPL = 'CREDITO OUTORGADO ART.22 ANEXO III'"
            SQL += " WHERE NOT EXISTS (SELECT COD_OBS FROM TabelaObservacoes WHERE COD_OBS = '117')  "

            SQL += " INSERT INTO TabelaObservacoes (COD_OBS,TXT_COMPL )"
            SQL += " SELECT COD_OBS = '123', TXT_COMPL = 'Recebimento Saldo Devedor '"
            SQL += " WHERE NOT EXISTS (SELECT COD_OBS FROM TabelaObservacoes WHERE COD_OBS = '123')  "

            SQL += " INSERT INTO TabelaObservacoes (COD_OBS,TXT_COMPL )"
            SQL += " SELECT COD_OBS = '124', TXT_COMPL = 'Recebimento Saldo Credor '"
            SQL += " WHERE NOT EXISTS (SELECT COD_OBS FROM TabelaObservacoes WHERE COD_OBS = '124')  "

            ' All the INSERT statements are sent in one command text as a single batch, with no
            ' parameters.
            cmd.CommandText = SQL
            cmd.Parameters.Clear()
            cmd.ExecuteNonQuery()

            If DB.State = ConnectionState.Open Then DB.Close()

        Catch ex As OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Function
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Function
        End Try

        Return True

    End Function

End Class
