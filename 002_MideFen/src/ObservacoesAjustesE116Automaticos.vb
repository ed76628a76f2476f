' Keeps one free-text observation per Ano, Mes, CaixaEntrada and OrigemTela in the
' TORROREXObservacoesAjustesE116Automaticos table of the SPED database, and saves, lists and reads
' those observations back. The caller sets the public Ano, Mes, OrigemTela and Observacao fields
' before each call, while CaixaEntrada is fixed by the constructor. Saving deletes the matching
' row first and then inserts, so each key ends up with the single row just written. Each data
' method opens the shared connection on demand and closes it in Finally. Each data method also
' catches every exception, shows it in a message box and returns False or an empty string instead
' of throwing.
Imports System.Data.OleDb
Imports RalvaNia.ListaEnvio
Public Class ObservacoesAjustesE116Automaticos
    Dim Funcoes As New TORROREXMonitorFuncoes

    ''' <summary>
    ''' One connection and one command are shared by all methods, and each method rewrites
    ''' CommandText and Parameters, so calls on one instance must not overlap.
    ''' </summary>
    Private DB As New OleDbConnection
    Private cmd As New OleDbCommand
    Private objTran As OleDbTransaction
    Private DataSet As New DataSet
    Private dtAdapter As New OleDbDataAdapter
    Private RS As OleDbDataReader
    Private SQL As String

    Dim ConnectionStringSPED As String = ""
    Dim ConnectionStringCENTRALIZADOR As String = ""
    Dim ConnectionStringMYGASGER As String = ""
    ''' <summary>
    ''' Fixed per instance and part of every WHERE clause and insert in this class.
    ''' </summary>
    Dim CaixaEntrada As String = ""

    ''' <summary>
    ''' Callers must set Ano, Mes and OrigemTela before ExcluirRegistro or IncluirRegistro, and
    ''' Observacao before IncluirRegistro. PopulaGridObservacoesCadastradas reads only Ano and Mes.
    ''' </summary>
    Public Ano As String
    Public Mes As String
    Public OrigemTela As String
    Public Observacao As String

    Public Sub New(ByVal _ConnectionStringMYGASGER As String, _
                   ByVal _ConnectionStringCENTRALIZADOR As String, _
                   ByVal _ConnectionStringSPED As String, _
                   ByVal _CaixaEntrada As String)

        ConnectionStringSPED = _ConnectionStringSPED
        ConnectionStringCENTRALIZADOR = _ConnectionStringCENTRALIZADOR
        ConnectionStringMYGASGER = _ConnectionStringMYGASGER
        CaixaEntrada = _CaixaEntrada

        DB.ConnectionString = ConnectionStringSPED
        cmd.Connection = DB

    End Sub
    Public Function IncluirRegistro() As Boolean

        Try
            ' Delete-then-insert replaces any existing row for the same Ano, Mes, CaixaEntrada and
            ' OrigemTela. ExcluirRegistro closes the connection in its Finally, so it is reopened
            ' below.
            If Not ExcluirRegistro() Then Return False

            If DB.State = ConnectionState.Closed Then DB.Open()

            SQL = "Insert TORROREXObservacoesAjustesE116Automaticos ("
            SQL &= "Ano,"
            SQL &= "Mes,"
            SQL &= "CaixaEntrada,"
            SQL &= "OrigemTela,"
            SQL &= "Observacao"
            SQL &= ") values ("
            SQL &= "?,"
            SQL &= "?,"
            SQL &= "?,"
            SQL &= "?,"
            SQL &= "?"
            SQL &= ")"

            ' OleDb binds the ? placeholders by position, not by the @names, so the AddWithValue
            ' order must match the column list.
            cmd.CommandText = SQL
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@Ano", Ano)
            cmd.Parameters.AddWithValue("@Mes", Mes)
            cmd.Parameters.AddWithValue("@CaixaEntrada", CaixaEntrada)
            cmd.Parameters.AddWithValue("@OrigemTela", OrigemTela)
            ' Line breaks become single spaces so the text is stored on one line, e.g. "a" &
            ' vbNewLine & "b " becomes "a b". If Observacao is Nothing, Trim throws, the Catch
            ' shows the message and the method returns False after the delete has already run.
            cmd.Parameters.AddWithValue("@Observacao", Observacao.Trim.Replace(vbNewLine, Space(1)))
            cmd.ExecuteNonQuery()

            IncluirRegistro = True
        Catch ex As Exception
            MsgBox("Erro ao Incluir as Observações: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            IncluirRegistro = False
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

    End Function
    Public Function ExcluirRegistro() As Boolean

        Try
            If DB.State = ConnectionState.Closed Then DB.Open()

            SQL = "Delete from TORROREXObservacoesAjustesE116Automaticos "
            SQL &= " Where Ano = ?"
            SQL &= " and Mes = ?"
            SQL &= " and CaixaEntrada = ?"
            SQL &= " and OrigemTela = ?"

            cmd.CommandText = SQL
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@Ano", Ano)
            cmd.Parameters.AddWithValue("@Mes", Mes)
            cmd.Parameters.AddWithValue("@CaixaEntrada", CaixaEntrada)
            cmd.Parameters.AddWithValue("@OrigemTela", OrigemTela)
            cmd.ExecuteNonQuery()

            Return True
        Catch ex As Exception
            MsgBox("Erro ao Excluir as Observações: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Return False
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

    End Function
    Public Function PopulaGridObservacoesCadastradas(ByVal dgv As DataGridView) As Boolean

        Try
            If DB.State = ConnectionState.Closed Then DB.Open()

            ' The DataSet is reused between calls, and Clear empties Tabela so Fill does not
            ' append to the rows of the previous call.
            DataSet.Clear()

            SQL = "SELECT * from TORROREXObservacoesAjustesE116Automaticos "
            SQL &= " WHERE Ano = ?"
            SQL &= " AND Mes = ?"
            SQL &= " AND CaixaEntrada = ?"

            cmd.CommandText = SQL
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@Ano", Ano)
            cmd.Parameters.AddWithValue("@Mes", Mes)
            cmd.Parameters.AddWithValue("@CaixaEntrada", CaixaEntrada)
            dtAdapter.SelectCommand = cmd
            dtAdapter.Fill(DataSet, "Tabela")

            ' SELECT * yields all table columns, and FormataDataGridView looks them up by those
            ' names.
            dgv.DataSource = DataSet
            dgv.DataMember = "Tabela"

            Return True
        Catch ex As Exception
            MsgBox("Erro ao Selecionar as Observações: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Return False
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try


    End Function
    Public Function RetornaObservacaoPorOrigemTela(ByVal OrigemTela As String) As String
        Try

            If DB.State = ConnectionState.Closed Then DB.Open()

            ' Stays the result when no row matches.
            RetornaObservacaoPorOrigemTela = ""

            SQL = "SELECT "
            SQL &= " IsNull(Observacao,'') as Observacao "
            SQL &= " FROM TORROREXObservacoesAjustesE116Automaticos (nolock)"
            SQL &= " WHERE CaixaEntrada = ?"
            SQL &= " AND ANO=?"
            SQL &= " AND MES=?"
            SQL &= " AND OrigemTela = ?"
            cmd.CommandText = SQL
            cmd.Parameters.Clear()
            ' The OrigemTela argument shadows the public field, so the field is ignored here.
            ' Parameter order follows the WHERE clause: CaixaEntrada, Ano, Mes, OrigemTela.
            cmd.Parameters.AddWithValue("@CaixaEntrada", CaixaEntrada)
            cmd.Parameters.AddWithValue("@Ano", Ano)
            cmd.Parameters.AddWithValue("@Mes", Mes)
            cmd.Parameters.AddWithValue("@OrigemTela", OrigemTela)
            RS = cmd.ExecuteReader
            ' Only the first matching row is read, and IsNull in the SQL turns a NULL observation
            ' into an empty string.
            If RS.Read Then RetornaObservacaoPorOrigemTela = RS("Observacao").ToString.Trim
            RS.Close()

            Return RetornaObservacaoPorOrigemTela
        Catch ex As Exception
            MsgBox("Erro ao Selecionar a Observação por Origem Tela: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            ' An error and a missing row both give the caller an empty string.
            Return ""
        Finally
            cmd.Parameters.Clear()
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Function
    ''' <summary>
    ''' Call after PopulaGridObservacoesCadastradas has bound the grid. Columns are found by the
    ''' table's column names, and with no Try here any failure from a missing column reaches the
    ''' caller.
    ''' </summary>
    Public Sub FormataDataGridView(ByVal dgv As DataGridView)

        dgv.Columns.Item("CaixaEntrada").Visible = False
        dgv.Columns.Item("Ano").Visible = False
        dgv.Columns.Item("Mes").Visible = False
        dgv.Columns.Item("OrigemTela").HeaderText = "Código Ajuste (Origem Tela)"
        dgv.Columns.Item("OrigemTela").Width = 100
        dgv.Columns.Item("OrigemTela").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter


        dgv.Columns.Item("Observacao").HeaderText = "Observação"
        dgv.Columns.Item("Observacao").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

        ' Observacao takes the remaining width while OrigemTela stays at 100, since user resizing
        ' is turned off below.
        dgv.Columns.Item("Observacao").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

        dgv.DefaultCellStyle.NullValue = ""
        dgv.DefaultCellStyle.WrapMode = DataGridViewTriState.False
        dgv.AllowUserToAddRows = False
        dgv.AllowUserToDeleteRows = False
        dgv.AllowUserToResizeColumns = False
        dgv.AllowUserToResizeRows = False

        Dim dgvCellStyle2 As New DataGridViewCellStyle()
        dgvCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        dgv.AlternatingRowsDefaultCellStyle = dgvCellStyle2

        dgv.MultiSelect = False
        ' Read-only, single full-row selection without row headers, so the grid only displays the
        ' saved observations.
        dgv.ReadOnly = True
        dgv.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        dgv.RowHeadersVisible = False

    End Sub

End Class
