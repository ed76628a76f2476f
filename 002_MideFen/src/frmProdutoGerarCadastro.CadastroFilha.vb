' Builds a product registration from document movement over a date range and lets the user edit
' the resulting grid. The generation button reads from the main database which SPED database and
' server belong to the inbox chosen in the combo. It then runs a stored procedure there for the
' chosen dates, binds the result to the grid and drops rows whose CB is blank. A right-click menu
' then acts on the selected cells: it copies product names between columns and flags rows to save,
' or it stamps state or federal validity dates on their rows. Three handlers share one date-prompt
' pattern that writes the form's DataInicio and DataFinal, and another routine makes sure
' placeholder tax rows exist in ProdutosSefaz and ProdutosFederal for a product.
Imports System.Drawing
Imports System.Windows.Forms

Partial Public Class frmProdutoGerarCadastro
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Connection string of the main database; the generation button opens it to find the SPED
    ''' server and database of the chosen inbox.
    ''' </summary>
    Public MySettingsConnectionStringMYGASGER As String
    Public NomeDatabaseSPED As String
    Public PRD As String
    ''' <summary>
    ''' Passed with the SPED server and database names to
    ''' Funcoes.RetornaProviderDatabaseGenericoNoProvedor to build the second connection string.
    ''' </summary>
    Public MySettingsUsuarioLogin As String

    Public UF As String
    Public INTE, TSPED, WSProducaoPRD, CaixaEntradaBaseRelacionaProduto, IndAtiv As String

    ''' <summary>
    ''' Its text is used twice: it must be non-empty, and the part after its last "-" becomes the
    ''' identification sent to both queries.
    ''' </summary>
    Friend WithEvents cmbCaixaEntrada As System.Windows.Forms.ToolStripComboBox
    ''' <summary>
    ''' Read by the combo's SelectedIndex, so its items must stay in the same order as the combo's.
    ''' </summary>
    Friend WithEvents lstCaixaEntrada As System.Windows.Forms.ListBox
    ''' <summary>
    ''' Shown by DataGridView1_MouseDown; its items are handled by the mnu click handlers below.
    ''' </summary>
    Friend WithEvents mnuPopup As System.Windows.Forms.ContextMenuStrip

    ''' <summary>
    ''' For each selected cell, a ProdutoHomonimo cell is copied into Produto on the same row, while
    ''' a Produto cell restores ProdutoHomonimo from ProdutoHomonimoNoCadastro; either way the row
    ''' is flagged for saving.
    ''' </summary>
    Private Sub mnuEntrarDados_Click(ByVal sender As System.Object, _
                                           ByVal e As System.EventArgs) Handles mnuEntrarDados.Click
        Dim x As Integer

        Dim dgvCell As DataGridViewCell
        Dim dgvColuna As String

        'Entrar os Dados da Celula Selecionada no POPUP 
        '(Util Quando quero Setar todas as Linhas como 'Mantidas', por exemplo)
        For x = 0 To DataGridView1.SelectedCells.Count - 1

            dgvCell = DataGridView1.SelectedCells(x)
            dgvColuna = DataGridView1.Columns(dgvCell.ColumnIndex).Name

            ' Any other column stops the loop at that cell, but cells handled earlier in the loop
            ' keep their new values and their flag.
            If dgvColuna <> "ProdutoHomonimo" And _
                dgvColuna <> "Produto" Then
                MsgBox("Não é possível Utilizar essa Coluna.", MsgBoxStyle.Exclamation, "ERRO")
                Exit Sub
            ElseIf dgvColuna = "ProdutoHomonimo" Then
                DataGridView1.Rows(dgvCell.RowIndex).Cells("Produto").Value = DataGridView1.Rows(dgvCell.RowIndex).Cells("ProdutoHomonimo").Value
            ElseIf dgvColuna = "Produto" Then
                DataGridView1.Rows(dgvCell.RowIndex).Cells("ProdutoHomonimo").Value = DataGridView1.Rows(dgvCell.RowIndex).Cells("ProdutoHomonimoNoCadastro").Value
            End If

            ' The flag is the literal text "SIM", so code that reads FlagSalvar must compare
            ' against exactly this string.
            DataGridView1.Rows(dgvCell.RowIndex).Cells("FlagSalvar").Value = "SIM"

        Next

    End Sub

    ''' <summary>
    ''' Only the right button opens the menu, placed at the click point relative to the grid;
    ''' nothing here selects the clicked cell, so the menu acts on the cells already selected.
    ''' </summary>
    Private Sub DataGridView1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then

            ' An empty grid is ignored silently, while a filled grid with no selection gets a
            ' warning.
            If DataGridView1.Rows.Count = 0 Then
                Exit Sub
            ElseIf DataGridView1.SelectedCells.Count = 0 Then
                MsgBox("Não Existem Celulas (linhas/colunas) selecionadas", MsgBoxStyle.Exclamation, "MENSAGEM")
                Exit Sub
            End If

            mnuPopup.Show(DataGridView1, New Point(e.X, e.Y))
        End If

    End Sub

    ''' <summary>
    ''' Asks for the Sefaz validity start and end and writes them to SefazVigenciaInicio and
    ''' SefazVigenciaFinal on every row that has a selected cell. Unlike mnuEntrarDados, any column
    ''' may be selected and FlagSalvar is left untouched.
    ''' </summary>
    Private Sub mnuVigenciaEstadual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuVigenciaEstadual.Click
        Dim x As Integer
        Dim dgvCell As DataGridViewCell

        DataInicio = ""
        ' The end prompt starts pre-filled with today's date, while the start prompt starts blank.
        DataFinal = Format(Now, "dd/MM/yyyy")

        'Pede a DataInicio do Parâmetro
        Do While 1 > 0
            DataInicio = InputBox("formato dd/mm/aaaa", "Entre Com a Data Inicial Da Vigência (Sefaz) ")
            If DataInicio.Trim.Length = 0 Then Exit Sub
            If IsDate(DataInicio) = False Then MsgBox("Data Inicio Inválida!", MsgBoxStyle.Exclamation, "MENSAGEM") Else Exit Do
        Loop

        'Pede a DataFinal do Parâmetro
        Do While 1 > 0
            DataFinal = InputBox("formato dd/mm/aaaa", "Entre Com a Data Final da Vigência (Sefaz) ", DataFinal)
            If DataFinal.Trim.Length = 0 Then Exit Sub
            If IsDate(DataFinal) = False Then MsgBox("Data Final Inválida!", MsgBoxStyle.Exclamation, "MENSAGEM") Else Exit Do
        Loop

        ' Formatting both dates as yyyyMMdd makes a plain string comparison chronological, because
        ' the fixed-width year, month and day come in order of significance. For example, day 31
        ' of month 1 becomes ...0131 and sorts before day 1 of month 2, ...0201. Equal dates pass.
        If Format(CDate(DataFinal), "yyyyMMdd") < Format(CDate(DataInicio), "yyyyMMdd") Then
            MsgBox("Data Final Deve Ser Maior ou Igual a Data Inicial!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        'Entrar os Dados da Celula Selecionada no POPUP 
        '(Util Quando quero Setar todas as Linhas como 'Mantidas', por exemplo)
        For x = 0 To DataGridView1.SelectedCells.Count - 1

            dgvCell = DataGridView1.SelectedCells(x)

            ' The text is stored as typed and not reformatted, so any layout IsDate accepted is
            ' kept. Several selected cells in one row just write the same values again.
            DataGridView1.Rows(dgvCell.RowIndex).Cells("SefazVigenciaInicio").Value = DataInicio
            DataGridView1.Rows(dgvCell.RowIndex).Cells("SefazVigenciaFinal").Value = DataFinal

        Next
    End Sub

    ''' <summary>
    ''' Same prompts and checks as mnuVigenciaEstadual_Click, but the dates go to
    ''' FederalVigenciaInicio and FederalVigenciaFinal.
    ''' </summary>
    Private Sub mnuVigenciaFederal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuVigenciaFederal.Click
        Dim x As Integer
        Dim dgvCell As DataGridViewCell

        DataInicio = ""
        DataFinal = Format(Now, "dd/MM/yyyy")

        'Pede a DataInicio do Parâmetro
        Do While 1 > 0
            DataInicio = InputBox("formato dd/mm/aaaa", "Entre Com a Data Inicial Da Vigência (Federal) ")
            If DataInicio.Trim.Length = 0 Then Exit Sub
            If IsDate(DataInicio) = False Then MsgBox("Data Inicio Inválida!", MsgBoxStyle.Exclamation, "MENSAGEM") Else Exit Do
        Loop

        'Pede a DataFinal do Parâmetro
        Do While 1 > 0
            DataFinal = InputBox("formato dd/mm/aaaa", "Entre Com a Data Final da Vigência (Federal) ", DataFinal)
            If DataFinal.Trim.Length = 0 Then Exit Sub
            If IsDate(DataFinal) = False Then MsgBox("Data Final Inválida!", MsgBoxStyle.Exclamation, "MENSAGEM") Else Exit Do
        Loop

        If Format(CDate(DataFinal), "yyyyMMdd") < Format(CDate(DataInicio), "yyyyMMdd") Then
            MsgBox("Data Final Deve Ser Maior ou Igual a Data Inicial!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        'Entrar os Dados da Celula Selecionada no POPUP 
        '(Util Quando quero Setar todas as Linhas como 'Mantidas', por exemplo)
        For x = 0 To DataGridView1.SelectedCells.Count - 1

            dgvCell = DataGridView1.SelectedCells(x)

            DataGridView1.Rows(dgvCell.RowIndex).Cells("FederalVigenciaInicio").Value = DataInicio
            DataGridView1.Rows(dgvCell.RowIndex).Cells("FederalVigenciaFinal").Value = DataFinal

        Next

    End Sub

    Private Sub btnGerarCadastroFilha2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGerarCadastroFilha2.Click

        ' Only the text is checked here; the list lookup further down also needs the combo's
        ' SelectedIndex to point at an item.
        If cmbCaixaEntrada.Text.Trim.Length = 0 Then
            MsgBox("Nenhuma Caixa de Entrada 'Depedente' Selecionada!", MsgBoxStyle.Information, _
                   "MENSAGEM")
            Exit Sub
        End If

        ' The previous result is cleared before any prompt, and DoEvents repaints the empty grid.
        ' The action buttons stay hidden until a new result is bound, so a cancel or an error
        ' leaves them hidden.
        DataGridView1.Columns.Clear()
        Application.DoEvents()

        btnMarcarSalvarNaoSalvar.Visible = False
        btnVerificarNoCadastro.Visible = False
        btnExcel.Visible = False

        Dim Msg As String = "ATENÇÃO:" & vbNewLine
        Msg &= vbNewLine & "Esta Funcionalidade irá criar um Cadastro de Produtos"
        Msg &= vbNewLine & "a partir do movimento das ECFs, dos XMLs de Saída." & vbNewLine
        Msg &= vbNewLine & "Para um Cadastro mais 'rico', tenha certeza de que"
        Msg &= vbNewLine & "os arquivos ECFs e XMLs ja tenham subido ao GFE." & vbNewLine
        Msg &= vbNewLine & "Voce irá fornecer o período de Datas para a Pesquisa." & vbNewLine
        Msg &= vbNewLine & "Estas datas serão datas de emissão/geração dos documentos." & vbNewLine
        Msg &= vbNewLine & "Período curto tendem a gerar um cadastro 'pobre'."
        Msg &= vbNewLine & "Períodos longos implica em um tempo maior de processamento." & vbNewLine
        MsgBox(Msg, MsgBoxStyle.Information, "MENSAGEM")

        DataInicio = ""
        DataFinal = Format(Now, "dd/MM/yyyy")

        'Pede a DataInicio do Parâmetro
        Do While 1 > 0
            DataInicio = InputBox("formato dd/mm/aaaa", "Entre Com a Data Inicial Para a Pesquisa")
            If DataInicio.Trim.Length = 0 Then Exit Sub
            If IsDate(DataInicio) = False Then MsgBox("Data Inicio Inválida!", MsgBoxStyle.Exclamation, "MENSAGEM") Else Exit Do
        Loop

        'Pede a DataFinal do Parâmetro
        Do While 1 > 0
            DataFinal = InputBox("formato dd/mm/aaaa", "Entre Com a Data Final Para a Pesquisa", DataFinal)
            If DataFinal.Trim.Length = 0 Then Exit Sub
            If IsDate(DataFinal) = False Then MsgBox("Data Final Inválida!", MsgBoxStyle.Exclamation, "MENSAGEM") Else Exit Do
        Loop

        If Format(CDate(DataFinal), "yyyyMMdd") < Format(CDate(DataInicio), "yyyyMMdd") Then
            MsgBox("Data Final Deve Ser Maior ou Igual a Data Inicial!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        Msg = "Deseja Gerar o Cadastro do Movimento entre " & DataInicio & " e " & DataFinal & " ?"
        ' Answering No leaves the grid empty.
        If MsgBox(Msg, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then Exit Sub

        Me.Cursor = Cursors.WaitCursor

        Dim ConnectionString As String

        Dim Command As New OleDb.OleDbCommand
        Dim DadosDataTable As DataSet
        Dim DadosOleDbDataAdapter As OleDb.OleDbDataAdapter

        Dim CommandText As String = ""
        Dim Connection As New OleDb.OleDbConnection
        Dim DataReader As System.Data.OleDb.OleDbDataReader

        Dim i As Integer
        Dim Identificacao As String
        Dim CaixaEntrada As String
        Dim Cadastro As String

        Command.Connection = Connection
        ' A timeout of 0 lets the command wait without limit, which the long date ranges mentioned
        ' in the message above may need.
        Command.CommandTimeout = 0

        lblMensagens.Text = "Mensagem: Lendo Registros na Base Depedente..."
        Application.DoEvents()

        CaixaEntrada = lstCaixaEntrada.Items(cmbCaixaEntrada.SelectedIndex).ToString
        Identificacao = CaixaEntrada.Split("|")(0)

        '================================================
        'Acessar a CaixaEntrada 'Dependenete' 
        'Conectar na Database Principal e Ler as Caixas De Entrada
        '================================================

        Try
        Connection.ConnectionString = MySettingsConnectionStringMYGASGER
        If Connection.State = ConnectionState.Closed Then Connection.Open()

        ' Takes the last "-"-separated segment of the combo text: "A-B-C" gives "C", and text
        ' without "-" is used whole.
        Cadastro = cmbCaixaEntrada.Text.ToString.Split("-")(cmbCaixaEntrada.Text.ToString.Split("-").Length - 1)

        Dim DataBaseSped As String = ""
        Dim ServidorSped As String = ""

        ' Looks for an active inbox flagged SPED or PRD that has both a database name and a server
        ' filled in. Only the first row is read, and no row leaves both strings empty.
        CommandText = "select distinct NomeDatabaseSPED, IPServidorSPED"
        CommandText &= " from TORROREXCaixaEntrada e with (NOLOCK)"
        CommandText += " where e.Identificacao = " & Funcoes.aspas(Cadastro)
        CommandText &= " and ( isnull(e.SPED,'N') = 'S' or isnull(e.PRD,'N') = 'S' )"
        CommandText &= " and e.Status = 'A'"
        CommandText &= " and isnull(e.NomeDatabaseSPED,'') <> '' and isnull(e.IPServidorSPED,'') <> '' "
        Command.CommandText = CommandText
        DataReader = Command.ExecuteReader()

        If DataReader.Read Then
            DataBaseSped = DataReader.Item("NomeDatabaseSPED").ToString.Trim
            ServidorSped = DataReader.Item("IPServidorSPED").ToString.Trim
        End If
        DataReader.Close()
        ' The connection must be closed before the next step reuses it for the SPED database,
        ' because ADO.NET refuses a ConnectionString change on an open connection.
        If Connection.State = ConnectionState.Open Then Connection.Close()

        ConnectionString = Funcoes.RetornaProviderDatabaseGenericoNoProvedor(ServidorSped, DataBaseSped, MySettingsUsuarioLogin)

        Connection.ConnectionString = ConnectionString
        DadosDataTable = New DataSet

        If Connection.State = ConnectionState.Closed Then Connection.Open()

        ' Sends @Funcao 'S' with the same identification, and the typed dates are reformatted as
        ' yyyy/MM/dd.
        CommandText = "exec PrTORROREXGerarCadProduto "
        CommandText += "@Funcao = 'S',"
        CommandText = CommandText & "@identificacao = " & Funcoes.aspas(Cadastro) & ","
        CommandText = CommandText & "@DataInicio = " & Funcoes.aspas(Format(CDate(DataInicio), "yyyy/MM/dd")) & ","
        CommandText = CommandText & "@DataFinal = " & Funcoes.aspas(Format(CDate(DataFinal), "yyyy/MM/dd"))

        Command.CommandText = CommandText
        Command.CommandTimeout = 0

        DadosDataTable = New DataSet
        DadosOleDbDataAdapter = New System.Data.OleDb.OleDbDataAdapter
        DadosOleDbDataAdapter.SelectCommand = Command
        ' The table name "Tabela" must match the DataMember set after binding.
        DadosOleDbDataAdapter.Fill(DadosDataTable, "Tabela")
        Catch ex As Exception
            ' On any failure the cursor and label are restored, while the grid stays empty and the
            ' buttons stay hidden.
            If Connection.State = ConnectionState.Open Then Connection.Close()
            Me.Cursor = Cursors.Default
            lblMensagens.Text = "Mensagem:"
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub
        End Try

        DataGridView1.DataSource = DadosDataTable
        DataGridView1.DataMember = "Tabela"
        btnMarcarSalvarNaoSalvar.Visible = True
        btnVerificarNoCadastro.Visible = True
        btnExcel.Visible = True

        If Connection.State = ConnectionState.Open Then Connection.Close()
        Me.Cursor = Cursors.Default

        lblMensagens.Text = "Mensagem:"
        ProgressBar1.Visible = False

        'Dando uma visada nos dados (Excluindo Colunas e Linhas erradas)

        If DataGridView1.Columns.Count > 0 Then
            FormataDataGridView()
            ' These four columns must be in the procedure's result. Columns(name) returns Nothing
            ' for a missing name, and .Visible would then throw.
            DataGridView1.Columns("DescricaoCadastro").Visible = False
            DataGridView1.Columns("CBCadastro").Visible = False
            DataGridView1.Columns("NCM").Visible = False
            DataGridView1.Columns("DocumentoReferencia").Visible = False
        End If

' RemoveAt shifts the later rows up while the For bound stays fixed from entry, so after each
' removal the scan restarts from row 0. A DBNull CB converts to "" through ToString and is removed
' as blank.
Recomecar:
        For i = 0 To DataGridView1.Rows.Count - 1
            If DataGridView1.Rows.Item(i).Cells("CB").Value.ToString.Trim.Length = 0 Then
                DataGridView1.Rows.RemoveAt(i)
                GoTo Recomecar
            End If
        Next

        'Recebendo a Notificação de Total de Produtos Selecionados
        lblMensagens.Text = "Mensagem: " & DataGridView1.Rows.Count & " Itens Foram Selecionados"
        MsgBox(lblMensagens.Text, MsgBoxStyle.Information, "MENSAGEM")

    End Sub

    ''' <summary>
    ''' Makes sure placeholder rows exist for a product under the fixed cnpjcpfMandatorio value.
    ''' ProdutosSefaz is keyed by product, IndAtivProd and UF, and ProdutosFederal by the same key
    ''' without UF. Existing rows are left as they are, and new rows start their validity today. It
    ''' connects through ConnectionStringSPED, not the connection built by the generation button.
    ''' </summary>
    Private Sub SalvarImpostosEmBranco(ByVal Produto As String, ByVal IndAtivProd As String, ByVal UF As String)
        Dim Connection As New OleDb.OleDbConnection
        Dim Command As New OleDb.OleDbCommand

        Dim CommandText As String

        Connection.ConnectionString = ConnectionStringSPED
        Command.Connection = Connection

        Try
            If Connection.State = ConnectionState.Closed Then Connection.Open()

            CommandText = " SELECT 1 FROM ProdutosSefaz "
            CommandText += " WHERE Produto = " & Funcoes.aspas(Produto)
            CommandText += " AND IndAtivProd = " & Funcoes.aspas(IndAtivProd)
            CommandText += " AND UF = " & Funcoes.aspas(UF)
            CommandText += " AND cnpjcpfMandatorio = '99999999999999'"
            Command.CommandText = CommandText
            ' Both branches close the reader before anything else runs, because an open OleDb
            ' reader blocks further commands on the same connection.
            Dim DataReader As System.Data.OleDb.OleDbDataReader = Command.ExecuteReader
            If DataReader.Read Then
                DataReader.Close()
            Else
                DataReader.Close()

                CommandText = "INSERT ProdutosSefaz ( "
                CommandText += "IndAtivProd, "
                CommandText += "cnpjcpfMandatorio, "
                CommandText += "Produto, "
                CommandText += "UF, "
                CommandText += "VigenciaInicio "
                CommandText += " ) VALUES ( "
                CommandText += Funcoes.aspas(IndAtivProd) & ","
                CommandText += "'99999999999999' , "
                CommandText += Funcoes.aspas(Produto) & ","
                CommandText += Funcoes.aspas(UF) & ","
                CommandText += Funcoes.SQLDate(DateTime.Now, "S", "DATE")
                CommandText += ")"

                Command.CommandText = CommandText
                Command.ExecuteNonQuery()
            End If

            CommandText = " SELECT 1 FROM ProdutosFederal "
            CommandText += " WHERE Produto = " & Funcoes.aspas(Produto)
            CommandText += " AND IndAtivProd = " & Funcoes.aspas(IndAtivProd)
            CommandText += " AND cnpjcpfMandatorio = '99999999999999'"
            Command.CommandText = CommandText
            DataReader = Command.ExecuteReader
            If DataReader.Read Then
                DataReader.Close()
            Else
                DataReader.Close()

                CommandText = "INSERT ProdutosFederal ( "
                CommandText += "IndAtivProd, "
                CommandText += "cnpjcpfMandatorio, "
                CommandText += "Produto, "
                CommandText += "VigenciaInicio, "
                CommandText += "VigenciaFinal "
                CommandText += " ) VALUES ( "
                CommandText += Funcoes.aspas(IndAtivProd) & ","
                CommandText += "'99999999999999',"
                CommandText += Funcoes.aspas(Produto) & ","
                ' The federal row also gets a fixed end date given as a literal, while the Sefaz
                ' row gets only a start date.
                CommandText += Funcoes.SQLDate(DateTime.Now, "S", "DATE") + ","
                CommandText += Funcoes.SQLDate("31-12-2050", "S", "DATE")
                CommandText += ")"

                Command.CommandText = CommandText
                Command.ExecuteNonQuery()
            End If

        Catch ex As OleDb.OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub

        Finally
            If Connection.State = ConnectionState.Open Then Connection.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Lays out the grid of generated products: blank for nulls, columns sized to their cells,
    ''' no new or deleted rows, alternating row colours.
    ''' </summary>
    Private Sub FormataDataGridView()
        DataGridView1.DefaultCellStyle.NullValue = ""
        ' DisplayedCells sizes columns only from the rows on screen, so longer values further down
        ' may not fit.
        DataGridView1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.DisplayedCells
        DataGridView1.AllowUserToAddRows = False
        DataGridView1.AllowUserToDeleteRows = False
        DataGridView1.AlternatingRowsDefaultCellStyle.BackColor = Color.FromArgb(216, 228, 248)
        DataGridView1.RowHeadersVisible = False
    End Sub

End Class
