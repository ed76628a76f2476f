''' <summary>
''' Reads and writes rows of the TORROREXCodigoServicoCodigoRendimento table, which pairs a service
''' code with an income code, and shows them in a grid. The public fields act as the record. Callers
''' set them and then call a method that sends them as positional parameters, and SelecionarRegistro
''' writes a found row back into them. Each method opens the one shared connection if it is closed,
''' reuses the single shared command after clearing its parameters, and closes the connection in its
''' Finally block. Errors do not reach the caller: they are shown in a message box and the method
''' returns False or an empty string. PopularGrid must run before FormataDataGridView, which styles
''' the columns that PopularGrid's query creates.
''' </summary>
Public Class TORROREXCodigoServicoCodigoRendimento

#Region "Propriedades"

    Private Funcoes As New TORROREXMonitorFuncoes

    ''' <summary>
    ''' The one connection used by every method; each method opens it when closed and closes it
    ''' again in its Finally block.
    ''' </summary>
    Private DB As New OleDb.OleDbConnection
    ''' <summary>
    ''' Reused by every method; each one clears Parameters before adding its own, so values from an
    ''' earlier call do not carry into the next query.
    ''' </summary>
    Private cmd As New OleDb.OleDbCommand
    Private objTran As OleDb.OleDbTransaction
    ''' <summary>
    ''' PopularGrid fills this and binds it to the grid, so the grid shows whatever this DataSet
    ''' holds after each fill.
    ''' </summary>
    Private DataSet As New DataSet
    Private dtAdapter As New OleDb.OleDbDataAdapter
    ''' <summary>
    ''' Holds the reader of the latest query; only its first row is read.
    ''' </summary>
    Private RS As OleDb.OleDbDataReader

    Private SQL As String

    Private ConnectionStringSPED As String = ""
    Private ConnectionStringCENTRALIZADOR As String = ""
    Private ConnectionStringMYGASGER As String = ""
    Private CaixaEntrada As String = ""

    ''' <summary>
    ''' ID is the key used by AlterarRegistro and ExcluirRegistroPorID; in this class it is filled
    ''' from the database only by SelecionarRegistro, because IncluirRegistro does not set it.
    ''' </summary>
    Public ID As String = ""
    Public CodigoServico As String = ""
    Public CodigoRendimento As String = ""
    ''' <summary>
    ''' DataManutencao is not sent to the database; the insert and update write GETDATE() instead,
    ''' and this field only receives the stored value in SelecionarRegistro.
    ''' </summary>
    Public DataManutencao As String = ""
    ''' <summary>
    ''' PopularGrid matches this value against the CPF column of the users table to show the user's
    ''' name.
    ''' </summary>
    Public UsuarioManutencao As String = ""

#End Region

#Region "Construtor Classe"

    Sub New(ByVal _ConnectionStringMYGASGER As String, ByVal _ConnectionStringCENTRALIZADOR As String,
            ByVal _ConnectionStringSPED As String, ByVal _CaixaEntrada As String)

        ConnectionStringSPED = _ConnectionStringSPED
        ConnectionStringCENTRALIZADOR = _ConnectionStringCENTRALIZADOR
        ConnectionStringMYGASGER = _ConnectionStringMYGASGER
        CaixaEntrada = _CaixaEntrada

        ' Every query in this class runs against the SPED connection string; the other three
        ' values are only kept in fields.
        DB.ConnectionString = ConnectionStringSPED
        cmd.Connection = DB

    End Sub

#End Region

#Region "Métodos de Manipulação da Classe"

    Public Function SelecionarRegistro() As Boolean

        ' Starts as False so that a caught exception, which only shows a message, also returns
        ' False.
        SelecionarRegistro = False

        Try

            'cria instância ao banco de dados; caso a conexão esteja fechada, a mesma é aberta
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            ' The OleDb provider binds '?' markers by position, not by name, so parameters must be
            ' added in the same order as the markers; the '@' names are only labels.
            SQL = "SELECT * FROM TORROREXCodigoServicoCodigoRendimento (nolock)"
            SQL += " WHERE CodigoServico = ?"
            SQL += " AND CodigoRendimento = ?"

            cmd.CommandText = SQL
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@CodigoServico", CodigoServico)
            cmd.Parameters.AddWithValue("@CodigoRendimento", CodigoRendimento)

            RS = cmd.ExecuteReader

            ' Only the first matching row is read. On a match every public field is overwritten
            ' from it; on no match the fields keep the values the caller set.
            If RS.Read = True Then

                ' ToString turns a DBNull column into an empty string, so null columns come back
                ' as "" instead of raising an error.
                ID = RS("ID").ToString
                CodigoServico = RS("CodigoServico").ToString
                CodigoRendimento = RS("CodigoRendimento").ToString
                UsuarioManutencao = RS("UsuarioManutencao").ToString
                DataManutencao = RS("DataManutencao").ToString

                SelecionarRegistro = True

            Else
                SelecionarRegistro = False
            End If


        Catch ex1 As OleDb.OleDbException

            MsgBox("Erro No Banco de Dados: " & ex1.Message, vbCritical, "MENSAGEM DE ERRO")

        Catch ex As Exception

            MsgBox(ex.Message, vbCritical, "MENSAGEM DE ERRO")

        Finally

            'fecha a conexão
            If DB.State = ConnectionState.Open Then

                DB.Close()

            End If

        End Try

    End Function

    ''' <summary>
    ''' Returns the income code for the service code held in CodigoServico, taken from whichever row
    ''' the reader returns first when several rows share that code; it returns "" when there is no
    ''' row or when an error is caught.
    ''' </summary>
    Public Function SelecionarCodigoRendimentoPeloCodigoServico() As String

        Try

            'cria instância ao banco de dados; caso a conexão esteja fechada, a mesma é aberta
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            SQL = "SELECT CodigoRendimento FROM TORROREXCodigoServicoCodigoRendimento (nolock)"
            SQL += " WHERE CodigoServico = ?"

            cmd.CommandText = SQL
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@CodigoServico", CodigoServico)

            RS = cmd.ExecuteReader

            If RS.Read = True Then

                SelecionarCodigoRendimentoPeloCodigoServico = RS("CodigoRendimento").ToString

            Else
                SelecionarCodigoRendimentoPeloCodigoServico = ""
            End If

        Catch ex1 As OleDb.OleDbException

            MsgBox("Erro No Banco de Dados: " & ex1.Message, vbCritical, "MENSAGEM DE ERRO")

            SelecionarCodigoRendimentoPeloCodigoServico = ""

        Catch ex As Exception

            MsgBox(ex.Message, vbCritical, "MENSAGEM DE ERRO")

            SelecionarCodigoRendimentoPeloCodigoServico = ""

        Finally

            'fecha a conexão
            If DB.State = ConnectionState.Open Then

                DB.Close()

            End If

        End Try

    End Function

    ''' <summary>
    ''' Inserts CodigoServico, CodigoRendimento and UsuarioManutencao as a new row; ID is not
    ''' supplied and the date comes from the server's GETDATE(). Returns True once the statement
    ''' runs without an exception.
    ''' </summary>
    Public Function IncluirRegistro() As Boolean

        IncluirRegistro = False

        Try

            'cria instância ao banco de dados; caso a conexão esteja fechada, a mesma é aberta
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            SQL = "INSERT TORROREXCodigoServicoCodigoRendimento("
            SQL += "CodigoServico,"
            SQL += "CodigoRendimento,"
            SQL += "UsuarioManutencao, "
            SQL += "DataManutencao "
            SQL += ") VALUES ("
            SQL += "?,"
            SQL += "?,"
            SQL += "?,"
            SQL += "GETDATE()"
            SQL += ")"

            cmd.CommandText = SQL
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@CodigoServico", CodigoServico)
            cmd.Parameters.AddWithValue("@CodigoRendimento", CodigoRendimento)
            cmd.Parameters.AddWithValue("@UsuarioManutencao", UsuarioManutencao)
            cmd.ExecuteNonQuery()
            IncluirRegistro = True

        Catch ex1 As OleDb.OleDbException

            MsgBox("Erro No Banco de Dados: " & ex1.Message, vbCritical, "MENSAGEM DE ERRO")

        Catch ex As Exception

            MsgBox(ex.Message, vbCritical, "MENSAGEM DE ERRO")

        Finally

            'fecha a conexão
            If DB.State = ConnectionState.Open Then

                DB.Close()

            End If

        End Try

    End Function

    Public Function AlterarRegistro() As Boolean

        AlterarRegistro = False

        Try

            'cria instância ao banco de dados; caso a conexão esteja fechada, a mesma é aberta
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            SQL = "UPDATE TORROREXCodigoServicoCodigoRendimento SET "
            SQL += " CodigoServico = ?,"
            SQL += " CodigoRendimento = ?,"
            SQL += " UsuarioManutencao = ?,"
            SQL += " DataManutencao = GETDATE()"
            SQL += " WHERE ID = ?"

            cmd.CommandText = SQL
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@CodigoServico", CodigoServico)
            cmd.Parameters.AddWithValue("@CodigoRendimento", CodigoRendimento)
            cmd.Parameters.AddWithValue("@UsuarioManutencao", UsuarioManutencao)
            cmd.Parameters.AddWithValue("@ID", ID)
            cmd.ExecuteNonQuery()
            ' True only means no exception was raised: an ID that matches no row changes nothing
            ' and still returns True.
            AlterarRegistro = True

        Catch ex1 As OleDb.OleDbException

            MsgBox("Erro No Banco de Dados: " & ex1.Message, vbCritical, "MENSAGEM DE ERRO")

        Catch ex As Exception

            MsgBox(ex.Message, vbCritical, "MENSAGEM DE ERRO")

        Finally

            'fecha a conexão
            If DB.State = ConnectionState.Open Then

                DB.Close()

            End If

        End Try

    End Function

    ''' <summary>
    ''' Deletes by ID alone; as in AlterarRegistro, True is returned even when no row had that ID.
    ''' </summary>
    Public Function ExcluirRegistroPorID() As Boolean

        ExcluirRegistroPorID = False

        Try

            'cria instância ao banco de dados; caso a conexão esteja fechada, a mesma é aberta
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            SQL = "DELETE FROM TORROREXCodigoServicoCodigoRendimento"
            SQL += " WHERE ID = ?"

            cmd.CommandText = SQL
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@ID", ID)
            cmd.ExecuteNonQuery()
            ExcluirRegistroPorID = True

        Catch ex1 As OleDb.OleDbException

            MsgBox("Erro No Banco de Dados: " & ex1.Message, vbCritical, "MENSAGEM DE ERRO")

        Catch ex As Exception

            MsgBox(ex.Message, vbCritical, "MENSAGEM DE ERRO")

        Finally

            'fecha a conexão
            If DB.State = ConnectionState.Open Then

                DB.Close()

            End If

        End Try

    End Function

    ''' <summary>
    ''' Runs a filtered select and binds the result to the given grid. An empty or whitespace-only
    ''' filter adds no condition, so two empty strings list every row.
    ''' </summary>
    Public Sub PopularGrid(ByRef dgv As DataGridView, ByVal FiltroCodigoServico As String, ByVal FiltroCodigoRendimento As String)

        Try

            ' Existing columns are removed so that the grid's columns come only from the table
            ' bound below.
            dgv.Columns.Clear()

            'cria instância ao banco de dados; caso a conexão esteja fechada, a mesma é aberta
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            ' Cleared before the SQL is built, because parameters are added inside the filter
            ' checks below in the same order as their '?' markers.
            cmd.Parameters.Clear()

            SQL = "SELECT "
            SQL += " c.ID, "
            SQL += " c.CodigoServico, "
            SQL += " c.CodigoRendimento, "
            SQL += " c.DataManutencao, "
            SQL += " c.UsuarioManutencao, "
            SQL += " NomeUsuarioManutencao = u.Nome "
            SQL += " FROM TORROREXCodigoServicoCodigoRendimento c (NOLOCK)"
            ' LEFT JOIN keeps rows whose UsuarioManutencao matches no CPF in the users table
            ' reached through BRANCO.MYGASGER; in those rows NomeUsuarioManutencao is null, which
            ' FormataDataGridView shows as an empty cell.
            SQL += " LEFT JOIN BRANCO.MYGASGER.dbo.TORROREXUsuariosAdmin u with (NOLOCK) "
            SQL += " ON (u.CPF = c.UsuarioManutencao) "
            ' '1=1' is always true, so each optional filter can be appended with ' AND ' whichever
            ' filters are present. Example: with only FiltroCodigoRendimento = "5", the query ends
            ' WHERE 1=1 AND CodigoRendimento = ? and has a single parameter, "5".
            SQL += " WHERE 1=1"
            If FiltroCodigoServico.Trim.Length > 0 Then
                SQL += " AND CodigoServico = ?"
                cmd.Parameters.AddWithValue("@CodigoServico", FiltroCodigoServico)
            End If
            If FiltroCodigoRendimento.Trim.Length > 0 Then
                SQL += " AND CodigoRendimento = ?"
                cmd.Parameters.AddWithValue("@CodigoRendimento", FiltroCodigoRendimento)
            End If
            SQL += " ORDER BY CodigoServico, CodigoRendimento "

            cmd.CommandText = SQL
            dtAdapter.SelectCommand = cmd
            ' Fill adds rows to the same "Tabela", so the rows of an earlier call are cleared first.
            DataSet.Clear()
            dtAdapter.Fill(DataSet, "Tabela")
            ' The grid binds to the shared DataSet and its "Tabela" table, whose column names are
            ' the ones FormataDataGridView looks up.
            dgv.DataSource = DataSet
            dgv.DataMember = "Tabela"

        Catch ex1 As OleDb.OleDbException

            MsgBox("Erro No Banco de Dados: " & ex1.Message, vbCritical, "MENSAGEM DE ERRO")
            ' Exit Sub inside Catch still runs the Finally block, so the connection is closed on
            ' error as well.
            Exit Sub

        Catch ex As Exception

            MsgBox(ex.Message, vbCritical, "MENSAGEM DE ERRO")
            Exit Sub

        Finally

            'fecha a conexão
            If DB.State = ConnectionState.Open Then

                DB.Close()

            End If

        End Try

    End Sub

    ''' <summary>
    ''' Styles the grid filled by PopularGrid. It looks columns up by the names in that query, so it
    ''' must be called after PopularGrid has bound data, and a column renamed there must be renamed
    ''' here too.
    ''' </summary>
    Public Sub FormataDataGridView(ByVal dgv As DataGridView)

        ' ID and the CPF in UsuarioManutencao stay in the bound data for the caller to read, but
        ' only the codes, the user name and the date are visible.
        dgv.Columns.Item("ID").Visible = False
        dgv.Columns.Item("UsuarioManutencao").Visible = False

        dgv.Columns.Item("CodigoServico").HeaderText = "Código de Serviço"
        dgv.Columns.Item("CodigoServico").Width = 100
        dgv.Columns.Item("CodigoServico").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        dgv.Columns.Item("CodigoRendimento").HeaderText = "Código de Rendimento"
        dgv.Columns.Item("CodigoRendimento").Width = 100
        dgv.Columns.Item("CodigoRendimento").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        dgv.Columns.Item("NomeUsuarioManutencao").HeaderText = "Nome Usuário Manutenção"
        ' Fill makes the name column take the width left over after the three fixed 100-pixel
        ' columns.
        dgv.Columns.Item("NomeUsuarioManutencao").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        dgv.Columns.Item("NomeUsuarioManutencao").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        dgv.Columns.Item("DataManutencao").HeaderText = "Data Manutenção"
        dgv.Columns.Item("DataManutencao").Width = 100
        dgv.Columns.Item("DataManutencao").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

        dgv.DefaultCellStyle.NullValue = "" 'esconde o NULL que fica em campos de texto
        dgv.DefaultCellStyle.WrapMode = DataGridViewTriState.False 'desabilita quebra de linha
        dgv.AllowUserToAddRows = False 'desabilita o botão para adicionar dados
        dgv.AllowUserToDeleteRows = False 'desabilita o botão para deletar dados
        dgv.AllowUserToResizeColumns = False 'desabilita o ajuste de coluna
        dgv.AllowUserToResizeRows = False 'desabilita o ajuste de linhas
        Dim dgvColors As New DataGridViewCellStyle 'cor de fundo dos registros
        ' Only alternating rows get this light blue background; the others keep the default style.
        dgvColors.BackColor = Color.FromArgb(216, 228, 248)
        dgv.AlternatingRowsDefaultCellStyle = dgvColors
        dgv.MultiSelect = False 'desabilita multiplas linhas selecionadas
        dgv.ReadOnly = True 'tabela somente leitura
        dgv.SelectionMode = DataGridViewSelectionMode.FullRowSelect 'seleção somente de linhas inteiras

        dgv.RowHeadersVisible = False 'permite/desabilita primeira coluna da tabela

    End Sub

#End Region

End Class
