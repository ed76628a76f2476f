' Maps each Produto to a ClasseConsumo for one CaixaEntrada in the RFDPLUxClasseConsumo table of
' the CENTRALIZADOR database, and looks up product descriptions in the Produtos table. Callers set
' the public Produto and ClasseConsumo fields, then call SelectRegistro, IncluirRegistro or
' ExcluirRegistro, which all key on Produto plus the CaixaEntrada given to the constructor. All
' data methods share one connection and one command, open the connection on demand and close it in
' Finally. Errors are caught and shown in a message box, and the caller only sees False, an empty
' string, or nothing in the case of PopulaGrid.
Imports System.Data.OleDb

Public Class PLUxClasseConsumo

    Dim Funcoes As New TORROREXMonitorFuncoes

    ''' <summary>
    ''' Shared by every method, and each call rewrites CommandText and Parameters, so calls on one
    ''' instance must not overlap.
    ''' </summary>
    Dim DB As New OleDbConnection
    Private cmd As New OleDbCommand
    Private objTran As OleDbTransaction
    Private DataSet As New DataSet
    Private dtAdapter As New OleDbDataAdapter
    Private RS As OleDbDataReader
    Private SQL As String

    Dim ConnectionStringCENTRALIZADOR As String = ""
    Dim CaixaEntrada As String = ""
    ''' <summary>
    ''' Inputs for the keyed methods, which SelectRegistro also overwrites from the database when a
    ''' row is found.
    ''' </summary>
    Public Produto As String = ""
    Public ClasseConsumo As String = ""


    Public Sub New(ByVal _ConnectionStringCENTRALIZADOR As String, _
               ByVal _CaixaEntrada As String)

        ConnectionStringCENTRALIZADOR = _ConnectionStringCENTRALIZADOR
        CaixaEntrada = _CaixaEntrada

        DB.ConnectionString = ConnectionStringCENTRALIZADOR
        cmd.Connection = DB

    End Sub
    Public Function SelectRegistro() As Boolean

        ' Exit Function in either Catch leaves this False, and only the last line sets True.
        SelectRegistro = False

        Try

            If DB.State = ConnectionState.Closed Then DB.Open()
            SQL = "SELECT * FROM RFDPLUxClasseConsumo (nolock)"
            SQL &= " WHERE Produto = ?"
            SQL &= " AND   CaixaEntrada = ?"
            cmd.CommandText = SQL
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@Produto", Produto)
            cmd.Parameters.AddWithValue("@CaixaEntrada", CaixaEntrada)
            RS = cmd.ExecuteReader
            ' With no matching row, Produto and ClasseConsumo keep the caller's values and the
            ' method still returns True, so True means the query ran, not that a row exists.
            If RS.Read Then
                Produto = RS("Produto").ToString.Trim
                ClasseConsumo = RS("ClasseConsumo").ToString.Trim
            End If
            RS.Close()

        Catch krsi As OleDbException
            MsgBox("Erro No Banco de Dados: " & krsi.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Function
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Function
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

        SelectRegistro = True

    End Function
    Public Function IncluirRegistro() As Boolean

        IncluirRegistro = False

        Try

            If DB.State = ConnectionState.Closed Then DB.Open()

            SQL = "SELECT COUNT(*) FROM RFDPLUxClasseConsumo "
            SQL &= " WHERE Produto =?"
            SQL &= " AND   CaixaEntrada = ?"
            cmd.CommandText = SQL
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@Produto", Produto)
            cmd.Parameters.AddWithValue("@CaixaEntrada", CaixaEntrada)
            ' COUNT(*) comes back as a number whose text Val reads, e.g. "1" gives 1, so an
            ' existing pair skips the insert and leaves IncluirRegistro False. Exit Function
            ' inside Try still runs Finally, which closes the connection.
            If Val(cmd.ExecuteScalar().ToString) > 0 Then
                'Já existe
                MsgBox("Lançamento já existente!", MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
                Exit Function
            End If


            SQL = "INSERT INTO RFDPLUxClasseConsumo(CaixaEntrada,"
            SQL &= "Produto,"
            SQL &= "ClasseConsumo"
            SQL &= ") VALUES ("
            SQL &= "?,"
            SQL &= "?,"
            SQL &= "?"
            SQL &= ")"
            ' OleDb binds ? by position, so the parameters follow the column order CaixaEntrada,
            ' Produto, ClasseConsumo rather than the order used in the count above.
            cmd.CommandText = SQL
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@CaixaEntrada", CaixaEntrada)
            cmd.Parameters.AddWithValue("@Produto", Produto)
            cmd.Parameters.AddWithValue("@ClasseConsumo", ClasseConsumo)
            cmd.ExecuteNonQuery()
        Catch krsi As OleDbException
            MsgBox("Erro No Banco de Dados: " & krsi.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Function
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Function
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

        IncluirRegistro = True

    End Function
    Public Function ExcluirRegistro() As Boolean

        ExcluirRegistro = False

        Try

            If DB.State = ConnectionState.Closed Then DB.Open()
            SQL = "DELETE RFDPLUxClasseConsumo"
            SQL &= " WHERE Produto = ?"
            SQL &= " AND CaixaEntrada = ?"
            cmd.CommandText = SQL
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@Produto", Produto)
            cmd.Parameters.AddWithValue("@CaixaEntrada", CaixaEntrada)
            cmd.ExecuteNonQuery()
            ' Set to True even when no row matched, because the count returned by ExecuteNonQuery
            ' is not checked.
            ExcluirRegistro = True
        Catch krsi As OleDbException
            MsgBox("Erro No Banco de Dados: " & krsi.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Function
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Function
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

    End Function
    Public Sub PopulaGrid(ByRef dgv As DataGridView)

        Try
            ' Existing grid columns are removed before the grid is bound again to Tabela.
            dgv.Columns.Clear()

            If DB.State = ConnectionState.Closed Then DB.Open()

            SQL = "SELECT * FROM RFDPLUxClasseConsumo (nolock)"
            SQL &= " WHERE CaixaEntrada = ?"

            cmd.CommandText = SQL
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@CaixaEntrada", CaixaEntrada)
            dtAdapter.SelectCommand = cmd
            ' The DataSet is reused between calls and emptied here, otherwise Fill would append to
            ' the rows of the previous call.
            DataSet.Clear()

            dtAdapter.Fill(DataSet, "Tabela")

            dgv.DataSource = DataSet
            dgv.DataMember = "Tabela"
        Catch krsi As OleDbException
            MsgBox("Erro No Banco de Dados: " & krsi.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Sub
    ''' <summary>
    ''' The Produto argument shadows the public field, which this lookup neither reads nor changes.
    ''' It queries Produtos, not RFDPLUxClasseConsumo.
    ''' </summary>
    Public Function DescricaoProduto(ByVal Produto As String) As String

        DescricaoProduto = ""

        Try

            If DB.State = ConnectionState.Closed Then DB.Open()
            SQL = "SELECT descricao FROM Produtos (nolock)"
            SQL &= " WHERE Produto = ?"
            cmd.CommandText = SQL
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@Produto", Produto)
            RS = cmd.ExecuteReader
            If RS.Read Then
                DescricaoProduto = RS("descricao").ToString.Trim
            End If
            RS.Close()

        Catch krsi As OleDbException
            MsgBox("Erro No Banco de Dados: " & krsi.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Function
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Function
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

        ' Empty when the product is not found or an error occurred, because the result was set to
        ' "" before the Try.
        Return DescricaoProduto

    End Function


End Class
