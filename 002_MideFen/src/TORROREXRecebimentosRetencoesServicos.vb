' Records, deletes and lists the amounts received against service-tax withholdings for one
' CaixaEntrada, and lays out two DataGridViews to show them. The methods take their inputs from
' the public fields, not from arguments, so callers set those fields first. Every statement runs
' on one shared connection and one shared command. Each method clears the command's parameters,
' rebuilds its SQL, opens the connection if it is closed and closes it in Finally. Both grid
' loaders fill named tables of one shared DataSet and bind the grid to it, and each Formata method
' must run after its loader because it finds columns by the names the query returns. On failure a
' method shows a message box and returns False instead of throwing.
Imports System.Windows.Forms
Imports System.Drawing

Imports System.Data
Imports System.Data.OleDb

Public Class TORROREXRecebimentosRetencoesServicos

#Region "VARIAVEIS"
	''' <summary>
	''' SQLDecimal and SQLDate turn text into literals that are spliced straight into the SQL, so
	''' those values do not use "?" placeholders.
	''' </summary>
	Dim Funcoes As New TORROREXMonitorFuncoes
	Dim DB As New OleDbConnection
	''' <summary>
	''' The constructor binds this command to DB, and every method reuses it, so a parameter list
	''' only holds until the next method clears it.
	''' </summary>
	Dim cmd As New OleDbCommand
	Dim objTran As OleDbTransaction
	''' <summary>
	''' Holds "Tabela" and "TabelaDetalhes", and both grids bind to this same object.
	''' </summary>
	Dim DataSet As New DataSet
	Dim dtAdapter As New OleDbDataAdapter
	Dim RS As OleDbDataReader
	Dim SQL As String
	Dim ConnectionStringSPED As String = ""
	Dim ConnectionStringCENTRALIZADOR As String = ""
	Dim ConnectionStringMYGASGER As String = ""
#End Region
	
#Region "PROPRIEDADES"
	
	''' <summary>
	''' These string fields are the input for every method, and they are converted only when the SQL
	''' is built.
	''' </summary>
	Public CaixaEntrada As String
	Public Ano As String
	Public Mes As String
	Public ID As String
	Public IND_OPER As String
	Public COD_PART As String
	Public SER As String
	Public SUB_SER As String
	Public NUM_DOC As String
	Public TipoImposto As String
	Public ValorRecebido As String
	Public DataRecebimento As String
	Public Usuario As String
	
#End Region

#Region "EVENTOS"

	Public Sub New(ByVal _ConnectionStringMYGASGER As String, ByVal _ConnectionStringCENTRALIZADOR As String, ByVal _ConnectionStringSPED As String, ByVal _CaixaEntrada As String)
		ConnectionStringSPED = _ConnectionStringSPED
		ConnectionStringCENTRALIZADOR = _ConnectionStringCENTRALIZADOR
		ConnectionStringMYGASGER = _ConnectionStringMYGASGER
		CaixaEntrada = _CaixaEntrada
		' Only the SPED string becomes the connection string, so every query in this class runs
		' against that database.
		DB.ConnectionString = ConnectionStringSPED
		cmd.Connection = DB
	End Sub
	
#End Region
	
#Region "METODOS"
	
	''' <summary>
	''' Inserts one receipt row built from the current field values and returns True once
	''' ExecuteNonQuery completes.
	''' </summary>
	Public Function IncluirRecebimento() As Boolean
		Try
			If DB.State = ConnectionState.Closed Then DB.Open()
			cmd.Parameters.Clear()
			
			' OleDb placeholders are positional, so each "?" must be followed by its
			' AdicionarParametro call in the same order. There are eight placeholders and eight
			' parameters here, and the two literal values add none.
			SQL = "INSERT TORROREXRecebimentosRetencoesServicos ("
			SQL += "CaixaEntrada,"
			SQL += "IND_OPER,"
			SQL += "COD_PART,"
			SQL += "SER,"
			SQL += "SUB,"
			SQL += "NUM_DOC,"
			SQL += "TipoImposto,"
			SQL += "ValorRecebido,"
			SQL += "DataRecebimento,"
			SQL += "Usuario,"
			SQL += "DataInclusao"
			SQL += ") VALUES ("
			SQL += "?," : AdicionarParametro(CaixaEntrada)
			SQL += "?," : AdicionarParametro(IND_OPER)
			SQL += "?," : AdicionarParametro(COD_PART)
			SQL += "?," : AdicionarParametro(SER)
			' The SUB column is filled from the SUB_SER field.
			SQL += "?," : AdicionarParametro(SUB_SER)
			SQL += "?," : AdicionarParametro(NUM_DOC)
			SQL += "?," : AdicionarParametro(TipoImposto)
			SQL += Funcoes.SQLDecimal(ValorRecebido) & ","
			SQL += Funcoes.SQLDate(DataRecebimento,"S","date") & ","
			SQL += "?," : AdicionarParametro(Usuario)
			' DataInclusao comes from the database server's clock, not from the client.
			SQL += "GETDATE()"
			SQL += ")"
			
			cmd.CommandText = SQL
			cmd.ExecuteNonQuery()
			Return True
		Catch E As Exception
			MsgBox("Erro ao Incluir o Recebimento: " & E.Message & "", MsgBoxStyle.Critical, "MENSAGEM")
			Return False
		Finally
			If DB.State = ConnectionState.Open Then DB.Close()
		End Try
	End Function
	
	''' <summary>
	''' Deletes only when CaixaEntrada and ID both match, so an ID from another CaixaEntrada deletes
	''' nothing. Zero affected rows still returns True because the row count is not checked.
	''' </summary>
	Public Function ExcluirRecebimentoPorId() As Boolean
		Try
			If DB.State = ConnectionState.Closed Then DB.Open()
			cmd.Parameters.Clear()
			SQL = "DELETE FROM TORROREXRecebimentosRetencoesServicos "
			SQL += " WHERE CaixaEntrada = ?" : AdicionarParametro(CaixaEntrada)
			SQL += " AND ID = ?" : AdicionarParametro(ID)
			cmd.CommandText = SQL
			cmd.ExecuteNonQuery()
			Return True
		Catch E As Exception
			MsgBox("Erro ao Excluir o Recebimento: " & E.Message & "", MsgBoxStyle.Critical, "MENSAGEM")
			Return False
		Finally
			If DB.State = ConnectionState.Open Then DB.Close()
		End Try
	End Function
	
	''' <summary>
	''' Runs a stored procedure whose named arguments are written as text, while the "?" values are
	''' still bound by position.
	''' </summary>
	Public Function PopulaGridRetencoes(ByVal dgv As DataGridView, ByVal FiltroTipoOperacao As String, ByVal FiltroStatus As String, ByVal FiltroTipoImposto As String, ByVal FiltroDataEmissaoDe As String, ByVal FiltroDataEmissaoAte As String, ByVal FiltroNumeroNFS As String) As Boolean
        Try
            If DB.State = ConnectionState.Closed Then DB.Open()
            ' Clear empties the rows of every table in the shared DataSet, including the one the
            ' other grid method binds.
            DataSet.Clear()
            cmd.Parameters.Clear()
            SQL = "EXEC PrTORROREXRecebimentosRetencoesServicos "
            SQL += " @CaixaEntrada = ?," : AdicionarParametro(CaixaEntrada)
            SQL += " @IND_OPER = ?," : AdicionarParametro(FiltroTipoOperacao)
            SQL += " @Status = ?" : AdicionarParametro(FiltroStatus)
            If FiltroStatus.Trim = "1" Or FiltroStatus = "<Todos>" Then
                ' Val reads leading digits and returns 0 for text with none, so an empty Ano sends
                ' @Ano = 0.
                SQL += ", @Ano = " & Val(Ano)
                SQL += ", @Mes = " & Val(Mes)
            Else
                SQL += ", @DataEmissaoDe = " & Funcoes.SQLDate(FiltroDataEmissaoDe, "S", "date")
                SQL += ", @DataEmissaoAte = " & Funcoes.SQLDate(FiltroDataEmissaoAte, "S", "date")
            End If
            If Not FiltroTipoImposto.Trim = "<Todos>" Then
                SQL += ", @TipoImposto = ?"
                AdicionarParametro(FiltroTipoImposto)
            End If
            ' A blank number, including one made only of spaces, leaves @NUM_DOC out.
            If Not FiltroNumeroNFS.Trim = "" Then
                SQL += ", @NUM_DOC = ?"
                AdicionarParametro(FiltroNumeroNFS)
            End If
            cmd.CommandText = SQL
            dtAdapter.SelectCommand = cmd
            ' Fill creates "Tabela" on the first call and appends rows later, which is why the
            ' Clear above is needed to avoid duplicates.
            dtAdapter.Fill(DataSet, "Tabela")
            dgv.DataSource = DataSet
            dgv.DataMember = "Tabela"
            Return True
        Catch E As Exception
            MsgBox("Erro ao Selecionar os Recebimentos das Retenções dos Servicos : " & E.Message & "", MsgBoxStyle.Critical, "MENSAGEM")
            Return False
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Function
	
	''' <summary>
	''' Lists the receipts of one document, keyed by the CaixaEntrada, IND_OPER, COD_PART, SER,
	''' SUB_SER, NUM_DOC and TipoImposto fields, which must all be set beforehand.
	''' </summary>
	Public Function PopulaGridDetalhesRecebimentos(ByVal dgv As DataGridView) As Boolean
		Try
			If DB.State = ConnectionState.Closed Then DB.Open()
			' Only this table is cleared, so the rows already bound in "Tabela" stay in place.
			If DataSet.Tables.Contains("TabelaDetalhes") Then DataSet.Tables("TabelaDetalhes").Clear()
			cmd.Parameters.Clear()

            SQL = "SELECT "
            SQL += " r.ID,"
            SQL += " r.CaixaEntrada,"
            SQL += " r.IND_OPER,"
            SQL += " r.COD_PART,"
            SQL += " r.SER,"
            SQL += " r.SUB,"
            SQL += " r.NUM_DOC,"
            SQL += " r.TipoImposto,"
            SQL += " r.ValorRecebido,"
            SQL += " r.DataRecebimento,"
            SQL += " r.Usuario,"
            SQL += " NomeUsuario = u.Nome, "
            SQL += " r.DataInclusao"
            SQL += " FROM TORROREXRecebimentosRetencoesServicos r "
            ' The LEFT JOIN keeps receipts whose Usuario matches no CPF, and NomeUsuario is then
            ' null, which the grid shows as "" through NullValue.
            SQL += " LEFT JOIN [BRANCO].[MYGASGER].dbo.TORROREXUsuariosAdmin u"
            SQL += " ON r.Usuario = u.CPF "

            SQL += " WHERE CaixaEntrada = ?" : AdicionarParametro(CaixaEntrada)
			SQL += " AND r.IND_OPER = ?" : AdicionarParametro(IND_OPER)
			SQL += " AND r.COD_PART = ?" : AdicionarParametro(COD_PART)
			SQL += " AND r.SER = ?" : AdicionarParametro(SER)
            SQL += " AND r.SUB = ?" : AdicionarParametro(SUB_SER)
			SQL += " AND r.NUM_DOC = ?" : AdicionarParametro(NUM_DOC)
			SQL += " AND r.TipoImposto = ?" : AdicionarParametro(TipoImposto)
			' Rows come back in receipt-date order, so the grid shows the payment history
			' chronologically.
			SQL += " ORDER BY r.DataRecebimento "
			
			cmd.CommandText = SQL
			dtAdapter.SelectCommand = cmd
			dtAdapter.Fill(DataSet, "TabelaDetalhes")
			dgv.DataSource = DataSet
			dgv.DataMember = "TabelaDetalhes"
			Return True
		Catch E As Exception
			MsgBox("Erro ao Selecionar os Detalhes do Recebimento: " & E.Message & "", MsgBoxStyle.Critical, "MENSAGEM")
			Return False
		Finally
			If DB.State = ConnectionState.Open Then DB.Close()
		End Try
	End Function
	
	''' <summary>
	''' OleDb ignores the "?" name and binds by the order of addition. Nothing becomes DBNull, while
	''' an empty string is sent as an empty string.
	''' </summary>
	Private Sub AdicionarParametro(ByVal Valor As String)
		cmd.Parameters.AddWithValue("?", If(Valor Is Nothing, CObj(DBNull.Value), CObj(Valor)))
	End Sub
	
	''' <summary>
	''' Expects the stored procedure's columns, including Ano, Mes, FlagSalvar, RazaoSocial, DT_DOC,
	''' VL_DOC, ValorImposto, ValorSaldo and ValorReceber, and a missing name raises an exception.
	''' </summary>
	Public Sub FormataDataGridViewRetencoes(ByVal dgv As DataGridView, ByVal Status As String)
		dgv.Columns("CaixaEntrada").Visible = False
		dgv.Columns("IND_OPER").Visible = False
		dgv.Columns("Ano").Visible = False
		dgv.Columns("Mes").Visible = False
		dgv.Columns("SER").Visible = False
        dgv.Columns("SUB").Visible = False
		dgv.Columns("FlagSalvar").Visible = False
		
		dgv.Columns("TipoImposto").HeaderText = "Tipo Imposto"
		dgv.Columns("TipoImposto").Width = 60
		dgv.Columns("TipoImposto").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
		dgv.Columns("TipoImposto").ReadOnly = True
		
		dgv.Columns("COD_PART").HeaderText = "CNPJ/CPF"
		dgv.Columns("COD_PART").Width = 100
		dgv.Columns("COD_PART").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
		dgv.Columns("COD_PART").ReadOnly = True
		
		dgv.Columns("RazaoSocial").HeaderText = "Razão Social"
		dgv.Columns("RazaoSocial").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
		dgv.Columns("RazaoSocial").ReadOnly = True
		dgv.Columns("RazaoSocial").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
		
		dgv.Columns("NUM_DOC").HeaderText = "Número NFS"
		dgv.Columns("NUM_DOC").Width = 60
		dgv.Columns("NUM_DOC").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
		
		dgv.Columns("DT_DOC").HeaderText = "Data de Emissão"
		dgv.Columns("DT_DOC").Width = 100
		dgv.Columns("DT_DOC").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
		dgv.Columns("DT_DOC").ReadOnly = True
		
		dgv.Columns("VL_DOC").HeaderText = "Valor do Serviço"
		dgv.Columns("VL_DOC").Width = 100
		dgv.Columns("VL_DOC").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
		' With this format, 1234.5 is displayed as "1,234.50" under an en-US culture.
		dgv.Columns("VL_DOC").DefaultCellStyle.Format = "###,###,##0.00"
        dgv.Columns("VL_DOC").ReadOnly = True
		
		dgv.Columns("ValorImposto").HeaderText = "Valor do Imposto"
		dgv.Columns("ValorImposto").Width = 100
		dgv.Columns("ValorImposto").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
		dgv.Columns("ValorImposto").DefaultCellStyle.Format = "###,###,##0.00"
		dgv.Columns("ValorImposto").ReadOnly = True
		
		dgv.Columns("ValorRecebido").HeaderText = "Valor já Recebido"
		dgv.Columns("ValorRecebido").Width = 100
		dgv.Columns("ValorRecebido").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
		dgv.Columns("ValorRecebido").DefaultCellStyle.Format = "###,###,##0.00"
		dgv.Columns("ValorRecebido").ReadOnly = True
		
		dgv.Columns("ValorSaldo").HeaderText = "Valor do Saldo em Aberto"
		dgv.Columns("ValorSaldo").Width = 100
		dgv.Columns("ValorSaldo").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
		dgv.Columns("ValorSaldo").DefaultCellStyle.Format = "###,###,##0.00"
		dgv.Columns("ValorSaldo").ReadOnly = True
		
		' ValorReceber and DataRecebimento are the entry columns, so they are explicitly editable
		' and drawn in bold.
		dgv.Columns("ValorReceber").HeaderText = "Valor a Receber"
		dgv.Columns("ValorReceber").Width = 100
		dgv.Columns("ValorReceber").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
		dgv.Columns("ValorReceber").DefaultCellStyle.Format = "###,###,##0.00"
		dgv.Columns("ValorReceber").ReadOnly = False
		dgv.Columns("ValorReceber").DefaultCellStyle.Font = New Font(dgv.Font, FontStyle.Bold)
		
		dgv.Columns("DataRecebimento").HeaderText = "Data do Recebimento"
		dgv.Columns("DataRecebimento").Width = 100
		dgv.Columns("DataRecebimento").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
		dgv.Columns("DataRecebimento").ReadOnly = False
		dgv.Columns("DataRecebimento").DefaultCellStyle.Font = New Font(dgv.Font, FontStyle.Bold)
	
		' Status "1" hides the entry columns. This check is not trimmed, unlike the one in
		' PopulaGridRetencoes.
		If Status = "1" Then
			dgv.Columns("ValorReceber").Visible = False
			dgv.Columns("DataRecebimento").Visible = False
		Else
			dgv.Columns("ValorReceber").Visible = True
			dgv.Columns("DataRecebimento").Visible = True
		End If
		
		' Null cells are displayed as empty text instead of the grid's default representation.
		dgv.DefaultCellStyle.NullValue = ""
		dgv.DefaultCellStyle.WrapMode = DataGridViewTriState.False
		dgv.AllowUserToAddRows = False
		dgv.AllowUserToDeleteRows = False
		dgv.AllowUserToResizeColumns = True
		dgv.AllowUserToResizeRows = False
		
		Dim AlternatingCellStyle As New DataGridViewCellStyle
		AlternatingCellStyle.BackColor = Color.FromArgb(216, 228, 248)
		dgv.AlternatingRowsDefaultCellStyle = AlternatingCellStyle
		dgv.MultiSelect = True
		' With the grid itself left editable, each column's ReadOnly flag decides which cells
		' accept input.
		dgv.ReadOnly = False
		dgv.SelectionMode = DataGridViewSelectionMode.FullRowSelect
		dgv.RowHeadersVisible = True
	End Sub
	
	''' <summary>
	''' Lays out the receipt-history grid from PopulaGridDetalhesRecebimentos, hiding the key
	''' columns that the query repeats on every row.
	''' </summary>
	Public Sub FormataDataGridViewDetalhesRecebimento(ByVal dgv As DataGridView)
		dgv.Columns("CaixaEntrada").Visible = False
		dgv.Columns("IND_OPER").Visible = False
		dgv.Columns("ID").Visible = False
		dgv.Columns("COD_PART").Visible = False
		dgv.Columns("SER").Visible = False
        dgv.Columns("SUB").Visible = False
        dgv.Columns("NUM_DOC").Visible = False
        dgv.Columns("Usuario").Visible = False
		
		dgv.Columns("TipoImposto").HeaderText = "Tipo Imposto"
		dgv.Columns("TipoImposto").Width = 120
		dgv.Columns("TipoImposto").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
		dgv.Columns("TipoImposto").ReadOnly = True
		
		dgv.Columns("DataRecebimento").HeaderText = "Data do Recebimento"
		dgv.Columns("DataRecebimento").Width = 150
		dgv.Columns("DataRecebimento").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
		
		dgv.Columns("ValorRecebido").HeaderText = "Valor Recebido"
		dgv.Columns("ValorRecebido").Width = 150
		dgv.Columns("ValorRecebido").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgv.Columns("ValorRecebido").DefaultCellStyle.Format = "###,###,##0.00"

        dgv.Columns("NomeUsuario").HeaderText = "Usuário"
        dgv.Columns("NomeUsuario").Width = 250
        dgv.Columns("NomeUsuario").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

        dgv.Columns("DataInclusao").HeaderText = "Data da Inclusão"
        dgv.Columns("DataInclusao").Width = 100
        dgv.Columns("DataInclusao").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ' Fill makes this column stretch into the remaining width, so the Width above acts only as
        ' its starting size.
        dgv.Columns("DataInclusao").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

        dgv.DefaultCellStyle.NullValue = ""
		dgv.DefaultCellStyle.WrapMode = DataGridViewTriState.False
		dgv.AllowUserToAddRows = False
		dgv.AllowUserToDeleteRows = False
		dgv.AllowUserToResizeColumns = True
		dgv.AllowUserToResizeRows = False
		Dim AlternatingCellStyle As New DataGridViewCellStyle
		AlternatingCellStyle.BackColor = Color.FromArgb(216, 228, 248)
		dgv.AlternatingRowsDefaultCellStyle = AlternatingCellStyle
		dgv.MultiSelect = True
		' Setting the whole grid to ReadOnly makes every column non-editable, whatever its own
		' flag says.
		dgv.ReadOnly = True
		dgv.SelectionMode = DataGridViewSelectionMode.FullRowSelect
		dgv.RowHeadersVisible = True
	End Sub
	
#End Region
	
End Class
