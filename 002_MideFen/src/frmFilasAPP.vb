' Lists rows from RFDAppSolicitacoes in a grid and lets the user move selected rows to status 9, 8
' or 1. The rows can be filtered by creation or status date, recent minutes, status, task, origin,
' and a centralizer/inbox pair. All handlers share one OleDbConnection and one OleDbCommand. Each
' handler opens the connection when it is closed, clears Parameters and sets CommandText before
' running, and closes the connection in Finally. Load fills the combos, and choosing a centralizer
' reloads the inbox combo. Refresh validates with Consistencias, builds and binds the query,
' enables the status buttons, then formats the grid.
Option Explicit On

Imports System.Data.OleDb
Imports RalvaNia.utilitarios

Public Class frmFilasAPP

    Dim Funcoes As New TORROREXMonitorFuncoes
    Public ConnectionStringDB2 As String = "" ' String de conexão com Banco de Dados.
    ''' <summary>
    ''' Shared by every handler. Load copies ConnectionStringDB2 into it once, so that field must be
    ''' set before the form loads.
    ''' </summary>
    Dim DB As New OleDbConnection()
    Dim cmd As New OleDbCommand()
    ''' <summary>
    ''' Reused by each lookup query and closed after its loop, so the connection can run the next
    ''' command.
    ''' </summary>
    Dim RS As OleDbDataReader
    Dim SQL As String

    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DB.ConnectionString = ConnectionStringDB2
        cmd.Connection = DB

        ' The status buttons stay off until a refresh returns rows for a status that allows a
        ' change.
        btnEnviar1.Enabled = False
        btnEnviar8.Enabled = False
        btnEnviar9.Enabled = False

        cmbStatus.Items.Add("<Todos>")
        cmbStatus.Items.Add("1|Solicitado")
        cmbStatus.Items.Add("2|Em Andamento")
        cmbStatus.Items.Add("3|Concluído com Erro")
        cmbStatus.Items.Add("4|Concluído com Sucesso")
        cmbStatus.Items.Add("8|Abortado")
        cmbStatus.Items.Add("9|Cancelado")
        cmbStatus.SelectedIndex = 0

        cmbCentralizador.Items.Add("<Todos>")
        cmbCentralizador.SelectedIndex = 0

        Try

            If DB.State = ConnectionState.Closed Then DB.Open()

            SQL = "SELECT"
            SQL += " Identificacao, Nome"
            SQL += " FROM RFDCentralizador (NOLOCK)"
            SQL += " ORDER BY Nome ASC"

            cmd.CommandText = SQL
            RS = cmd.ExecuteReader

            While RS.Read()
                ' The name is padded or cut to 35 characters, followed by "-" and the id. For
                ' example, Nome "Loja Norte" with id "123" becomes "Loja Norte" plus 25 spaces
                ' plus "-123". Later code splits on "-" and takes the last piece, "123", as the
                ' id.
                cmbCentralizador.Items.Add(Mid((RS("Nome").ToString.Trim & Space(35)), 1, 35) & "-" & RS("Identificacao").ToString.Trim)
            End While
            RS.Close()

            If DB.State = ConnectionState.Open Then DB.Close()

        Catch myerror As OleDbException
            MsgBox("Erro No Banco de Dados: " & myerror.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch e1 As Exception
            MsgBox(e1.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Sub

    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        Try

            ' Clearing the columns leaves the grid empty when validation fails, and it also makes
            ' the column check at the end skip FormataDataGridView.
            dgv.Columns.Clear()

            btnEnviar1.Enabled = False
            btnEnviar8.Enabled = False
            btnEnviar9.Enabled = False

            If Not Consistencias() Then Exit Sub

            If DB.State = ConnectionState.Closed Then DB.Open()

            ' OleDb "?" placeholders are positional, so parameters must be added in the same order
            ' as their "?" in the SQL: Centralizador before CaixaEntrada.
            cmd.Parameters.Clear()

            SQL = "SELECT"
            SQL += " IDSolicitacao,"
            SQL += " DataHora,"
            ' Minutes from creation to the last status change. It is 0 when DataHoraStatus is
            ' null, because isnull falls back to DataHora.
            SQL += " TempoMinutos = datediff(minute, DataHora, isnull(DataHoraStatus,DataHora) ),"
            SQL += " Tarefa,"
            ' MAX makes each subquery return a single value, shown as "(id) name". The value is
            ' null when no active row matches.
            SQL += " Centralizador  =   ( SELECT '(' + RTRIM(MAX(Identificacao)) + ') ' + MAX(Nome) FROM RFDCentralizador WHERE Identificacao= s.Centralizador AND Status='A' ),"
            SQL += " CaixaEntrada   =   ( SELECT '(' + RTRIM(MAX(Identificacao)) + ') ' + MAX(Nome) FROM RFDCaixaEntrada WHERE Identificacao= s.CaixaEntrada AND Status='A' ),"
            ' Shows the code next to its label, such as 3 becoming "3-CONCLUÍDO COM ERRO".
            ' FormataDataGridView keeps this alias as the "Status" column.
            SQL += " Status         =   Status + CASE"
            SQL += "                        WHEN Status=1 THEN '-SOLICITADO'"
            SQL += "                        WHEN Status=2 THEN '-EM ANDAMENTO'"
            SQL += "                        WHEN Status=3 THEN '-CONCLUÍDO COM ERRO'"
            SQL += "                        WHEN Status=4 THEN '-CONCLUÍDO COM SUCESSO'"
            SQL += "                        WHEN Status=8 THEN '-ABORTADO'"
            SQL += "                        WHEN Status=9 THEN '-CANCELADO'"
            SQL += "                    END,"
            SQL += " DataHoraStatus,"
            SQL += " OrigemSolicitacao,"
            SQL += " NomeArquivoZIPParaLog,"
            SQL += " EmailOperador,"
            SQL += " Ano,"
            SQL += " Mes,"
            SQL += " IDServidorAPP,"
            SQL += " SeuNumeroLote,"
            SQL += " MsgErro"
            SQL += " FROM RFDAppSolicitacoes s (NOLOCK)"
            ' The always-true condition lets every optional filter below start with " and".
            SQL += " WHERE 1=1"
            If IsDate(txtDe.Text) And IsDate(txtAte.Text) Then
                If cmbStatus.Text = "<Todos>" Or Mid(cmbStatus.Text, 1, 1) = "1" Then
                    SQL += " and DataHora >= " & Funcoes.aspas(Format(CDate(txtDe.Text), "yyyy/MM/dd"))
                    SQL += " and DataHora <= " & Funcoes.aspas(Format(CDate(txtAte.Text), "yyyy/MM/dd") & " 23:59:59")
                Else
                    SQL += " and DataHoraStatus >= " & Funcoes.aspas(Format(CDate(txtDe.Text), "yyyy/MM/dd"))
                    SQL += " and DataHoraStatus <= " & Funcoes.aspas(Format(CDate(txtAte.Text), "yyyy/MM/dd") & " 23:59:59")
                End If
            End If
            ' Val of non-numeric text is 0, which skips this filter. With "30", only rows whose
            ' reference time is within the last 30 minutes of server time remain.
            If Val(txtMinutos.Text) <> 0 Then
                If cmbStatus.Text = "<Todos>" Or Mid(cmbStatus.Text, 1, 1) = "1" Then
                    SQL += " and datediff(minute, DataHora ,getdate() ) <= " & Val(txtMinutos.Text)
                Else
                    SQL += " and datediff(minute, DataHoraStatus ,getdate() ) <= " & Val(txtMinutos.Text)
                End If
            End If
            If Val(txtID.Text) <> 0 Then
                SQL += " AND IDSolicitacao = " & Val(txtID.Text)
            Else
                If cmbStatus.Text <> "<Todos>" Then
                    SQL += " AND Status=" & Funcoes.aspas(Mid(cmbStatus.Text, 1, 1))
                End If
                ' The IN list is added only when some task box is unchecked. Consistencias
                ' requires at least one checked box, so the list is never empty. Each checkbox's
                ' Text is the value compared with Tarefa.
                If Not (chkPVA_FEDERAL.Checked And chkPVA_SEFAZ.Checked And chkExecutarImportacaoProdutoLote.Checked) Then
                    Dim vTarefas As New List(Of String)
                    If chkPVA_FEDERAL.Checked Then vTarefas.Add(Funcoes.aspas(chkPVA_FEDERAL.Text))
                    If chkPVA_SEFAZ.Checked Then vTarefas.Add(Funcoes.aspas(chkPVA_SEFAZ.Text))
                    If chkExecutarImportacaoProdutoLote.Checked Then vTarefas.Add(Funcoes.aspas(chkExecutarImportacaoProdutoLote.Text))
                    SQL += " AND Tarefa IN (" & String.Join(",", vTarefas) & ")"
                End If
                ' Same rule for origins: all three checked means no origin filter, and
                ' Consistencias keeps at least one checked.
                If Not (chkRFDGADGET.Checked And chkRFDSPED.Checked And chkExecutarRFDWS.Checked) Then
                    Dim vOrigens As New List(Of String)
                    If chkRFDGADGET.Checked Then vOrigens.Add(Funcoes.aspas(chkRFDGADGET.Text))
                    If chkRFDSPED.Checked Then vOrigens.Add(Funcoes.aspas(chkRFDSPED.Text))
                    If chkExecutarRFDWS.Checked Then vOrigens.Add(Funcoes.aspas(chkExecutarRFDWS.Text))
                    SQL += " AND OrigemSolicitacao IN (" & String.Join(",", vOrigens) & ")"
                End If
                ' The inbox filter is added only inside a chosen centralizer, matching the combo
                ' chain where the inbox list depends on the centralizer.
                If cmbCentralizador.Text <> "<Todos>" Then
                    SQL += " AND Centralizador=?"
                    cmd.Parameters.AddWithValue("@Centralizador", cmbCentralizador.Text.Split("-")(cmbCentralizador.Text.Split("-").Length - 1))
                    If cmbCaixaEntrada.Text <> "<Todos>" Then
                        SQL += " AND CaixaEntrada=?"
                        cmd.Parameters.AddWithValue("@CaixaEntrada", cmbCaixaEntrada.Text.Split("-")(cmbCaixaEntrada.Text.Split("-").Length - 1))
                    End If
                End If
                SQL += " ORDER BY DataHora"
            End If
            cmd.CommandText = SQL

            Dim ds01 As New DataSet()
            Dim da01 As New OleDbDataAdapter()
            ' The adapter runs the shared command, with its text and any "?" parameters, on the
            ' connection opened above.
            da01.SelectCommand = cmd
            da01.Fill(ds01, "Tabela")

            dgv.DataSource = ds01
            dgv.DataMember = "Tabela"

            ' Buttons follow the filtered status: 1 allows cancel (9), 2 allows abort (8), and 3
            ' allows resubmit (1) or cancel.
            If dgv.Rows.Count > 0 Then
                If Mid(cmbStatus.Text, 1, 1) = "1" Then
                    btnEnviar9.Enabled = True
                ElseIf Mid(cmbStatus.Text, 1, 1) = "2" Then
                    btnEnviar8.Enabled = True
                ElseIf Mid(cmbStatus.Text, 1, 1) = "3" Then
                    btnEnviar1.Enabled = True
                    btnEnviar9.Enabled = True
                End If
            End If


            If DB.State = ConnectionState.Open Then DB.Close()

        Catch myerror As OleDbException
            MsgBox("Erro No Banco de Dados: " & myerror.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub
        Catch e1 As Exception
            MsgBox(e1.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

        ' After a caught error, Exit Sub in Catch leaves the method once Finally has run, so
        ' formatting happens only after a successful bind.
        If dgv.Columns.Count > 0 Then
            FormataDataGridView()
        End If

    End Sub

    Private Sub btnMudaStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnviar9.Click, btnEnviar1.Click, btnEnviar8.Click
        Dim vMsg As String = ""
        Dim vIDSolicitacao As String
        ' sender.name is read by late binding. Which button was clicked picks both the prompt and
        ' the target status.
        If sender.name = "btnEnviar9" Then
            vMsg = "Deseja alterar o(s) status(s) do(s) registro(s) para 9-Cancelado?"
        ElseIf sender.name = "btnEnviar8" Then
            vMsg = "Deseja alterar o(s) status(s) do(s) registro(s) para 8-Abortado?"
        ElseIf sender.name = "btnEnviar1" Then
            vMsg = "Deseja alterar o(s) status(s) do(s) registro(s) para 1-Solicitado?"
        End If

        If MsgBox(vMsg, MsgBoxStyle.YesNo + MsgBoxStyle.Question, "MENSAGEM") = MsgBoxResult.No Then
            Exit Sub
        End If

        Try

            If DB.State = ConnectionState.Closed Then DB.Open()

            ' The UPDATEs use no "?" placeholders, so parameters left over from a refresh are
            ' cleared.
            cmd.Parameters.Clear()

            ' One UPDATE runs per selected row, and each sets DataHoraStatus to server time. The
            ' statements run one after another, so if one fails, the rows before it keep their new
            ' status.
            For i As Integer = 0 To dgv.SelectedRows.Count - 1
                vIDSolicitacao = dgv.SelectedRows(i).Cells("IDSolicitacao").Value.ToString.Trim
                SQL = "UPDATE RFDAppSolicitacoes SET"
                If sender.name = "btnEnviar9" Then
                    SQL += " Status='9',"
                ElseIf sender.name = "btnEnviar8" Then
                    SQL += " Status='8',"
                ElseIf sender.name = "btnEnviar1" Then
                    ' Resubmitting as 1 also empties MsgErro, so the tooltip from an earlier error
                    ' no longer shows.
                    SQL += " Status='1',"
                    SQL += " MsgErro = '',"
                End If
                SQL += " DataHoraStatus= GETDATE()"
                SQL += " WHERE IDSolicitacao=" & Funcoes.aspas(vIDSolicitacao)
                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()
            Next

            ' Re-runs the query with the current filters. That reopens and closes the shared
            ' connection, and the Finally below only closes it if it is still open.
            btnRefresh_Click(sender, e)

        Catch myerror As OleDbException
            MsgBox("Erro No Banco de Dados: " & myerror.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch e1 As Exception
            MsgBox(e1.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Sub

    Private Sub FormataDataGridView()

        With dgv
            ' Each name must match a column alias in the refresh query. This method runs outside
            ' the refresh Try, so an error from a renamed alias is not caught there.
            .Columns("IDSolicitacao").HeaderText = "IDSolicitacao"
            .Columns("DataHora").HeaderText = "Data Hora"
            .Columns("Tarefa").HeaderText = "Tarefa"
            .Columns("Centralizador").HeaderText = "Centralizador"
            .Columns("CaixaEntrada").HeaderText = "CaixaEntrada"
            .Columns("Status").HeaderText = "Status"
            .Columns("DataHoraStatus").HeaderText = "Data Hora Status"
            .Columns("OrigemSolicitacao").HeaderText = "Origem"
            .Columns("NomeArquivoZIPParaLog").HeaderText = "Arquivo PVA Zipado Gerado"
            .Columns("MsgErro").HeaderText = "Mensagem"
        End With

        dgv.DefaultCellStyle.NullValue = ""
        '**Adiciona e Mostra todas as Colunas, mas Ajusta a Ultima Coluna
        For i As Integer = 0 To dgv.ColumnCount - 1
            If i = dgv.ColumnCount - 1 Then
                dgv.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            Else
                dgv.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            End If
        Next i

        dgv.DefaultCellStyle.WrapMode = DataGridViewTriState.False
        dgv.AllowUserToAddRows = False
        dgv.AllowUserToDeleteRows = False
        dgv.AllowUserToResizeColumns = True
        dgv.AllowUserToResizeRows = False
        Dim alternatingCellStyle As New DataGridViewCellStyle()
        alternatingCellStyle.BackColor = Color.FromArgb(216, 228, 248)
        dgv.AlternatingRowsDefaultCellStyle = alternatingCellStyle

        dgv.MultiSelect = False
        If cmbStatus.Text <> "<Todos>" Then
            dgv.MultiSelect = True
        End If

        dgv.ReadOnly = True

        ' A click on a row header selects the whole row, and btnMudaStatus_Click reads only
        ' SelectedRows. Cells selected one by one are not counted.
        dgv.SelectionMode = DataGridViewSelectionMode.RowHeaderSelect
        dgv.RowHeadersVisible = True

    End Sub

    Private Function Consistencias() As Boolean

        ' The result starts False, and each failed check shows a message and exits. Only passing
        ' every check reaches True.
        Consistencias = False

        If cmbStatus.Text.Length = 0 Then
            MsgBox("campo STATUS é obrigatório!", MsgBoxStyle.Information, "MENSAGEM")
            Exit Function
        End If

        ' "  /  /" is the unfilled date mask. If either box has input, both dates must be valid
        ' and the end must not be before the start. The check compares yyyyMMdd strings, whose
        ' fixed width makes text order match date order.
        If txtDe.Text <> "  /  /" Or txtAte.Text <> "  /  /" Then
            If Not IsDate(txtDe.Text) Then
                MsgBox("Data Inicio do Período Inválida!", MsgBoxStyle.Exclamation, "MENSAGEM")
                Exit Function
            End If
            If Not IsDate(txtAte.Text) Then
                MsgBox("Data Final do Período Inválida!", MsgBoxStyle.Exclamation, "MENSAGEM")
                Exit Function
            End If
            If Format(CDate(txtAte.Text), "yyyyMMdd") < Format(CDate(txtDe.Text), "yyyyMMdd") Then
                MsgBox("Data Final do Período Deve Ser Igual ou Maior a Data Inicial!", MsgBoxStyle.Exclamation, "MENSAGEM")
                Exit Function
            End If
        End If

        ' Keeps the task IN list in the refresh query non-empty.
        If Not chkPVA_FEDERAL.Checked And Not chkPVA_SEFAZ.Checked And Not chkExecutarImportacaoProdutoLote.Checked Then
            MsgBox("Selecione pelo menos uma Tarefa para Filtro!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Function
        End If

        If Not chkRFDGADGET.Checked And Not chkRFDSPED.Checked And Not chkExecutarRFDWS.Checked Then
            MsgBox("Selecione pelo menos um Sistema Origem para Filtro!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Function
        End If

        ' At least one time bound is required, either the date range or a nonzero minutes value.
        If txtDe.Text = "  /  /" And txtAte.Text = "  /  /" And Val(txtMinutos.Text) = 0 Then
            MsgBox("Selecione pelo menos uma Opção de Filtro referente a Tempo ( Data ou Minutos )!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Function
        End If

        Consistencias = True

    End Function

    Private Sub cmbCentralizador_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCentralizador.SelectedIndexChanged
        Try

            ' The old results no longer match the new centralizer, so the grid is cleared until
            ' the next refresh.
            dgv.Columns.Clear()

            cmbCaixaEntrada.Items.Clear()
            cmbCaixaEntrada.Items.Add("<Todos>")
            cmbCaixaEntrada.SelectedIndex = 0

            If cmbCentralizador.Text = "<Todos>" Then
                Exit Sub
            End If

            If DB.State = ConnectionState.Closed Then DB.Open()

            cmd.Parameters.Clear()

            SQL = "SELECT"
            SQL += " Identificacao, Nome"
            SQL += " FROM RFDCaixaEntrada (NOLOCK)"
            SQL += " WHERE Centralizador=?"
            ' The centralizer id is the text after the last "-", as built in Form_Load.
            cmd.Parameters.AddWithValue("@Centralizador", cmbCentralizador.Text.Split("-")(cmbCentralizador.Text.Split("-").Length - 1))
            SQL += " ORDER BY Nome ASC"

            cmd.CommandText = SQL
            RS = cmd.ExecuteReader

            While RS.Read()
                ' Uses the same 35-character padding and "-id" suffix that the refresh reads back
                ' with Split.
                cmbCaixaEntrada.Items.Add(Mid((RS("Nome").ToString.Trim & Space(35)), 1, 35) & "-" & RS("Identificacao").ToString.Trim)
            End While
            RS.Close()

            If DB.State = ConnectionState.Open Then DB.Close()

        Catch myerror As OleDbException
            MsgBox("Erro No Banco de Dados: " & myerror.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch e1 As Exception
            MsgBox(e1.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

    End Sub

    Private Sub cmbCaixaEntrada_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCaixaEntrada.SelectedIndexChanged
        ' Changing the inbox filter makes the shown rows stale, so the grid is cleared.
        dgv.Columns.Clear()
    End Sub

    Private Sub dgv_CellFormatting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgv.CellFormatting
        Dim wrkCell As DataGridViewCell = dgv.Rows(e.RowIndex).Cells(e.ColumnIndex)
        ' Runs for each formatted cell and gives every cell of a row that row's MsgErro as its
        ' tooltip. A DBNull value becomes an empty string.
        wrkCell.ToolTipText = Convert.ToString(dgv.Rows(e.RowIndex).Cells("MsgErro").Value)
    End Sub

    Private Sub cmbStatus_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbStatus.SelectedIndexChanged
        dgv.Columns.Clear()
        txtID.Text = ""
        txtID.Enabled = False
        btnEnviar1.Enabled = False
        btnEnviar8.Enabled = False
        btnEnviar9.Enabled = False
        If Mid(cmbStatus.Text, 1, 1) = "1" Then
            btnEnviar9.Enabled = True
        ElseIf Mid(cmbStatus.Text, 1, 1) = "2" Then
            btnEnviar8.Enabled = True
        ElseIf Mid(cmbStatus.Text, 1, 1) = "3" Then
            btnEnviar1.Enabled = True
            btnEnviar9.Enabled = True
        ElseIf Mid(cmbStatus.Text, 1, 1) = "4" Then
        End If
        If cmbStatus.Text = "<Todos>" Then
            txtID.Enabled = True
        End If
    End Sub

    Private Sub txtDe_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDe.LostFocus
        ' An empty end date copies the start date, so a single date searches that whole day.
        If txtAte.Text = "  /  /" Then txtAte.Text = txtDe.Text
    End Sub


End Class
