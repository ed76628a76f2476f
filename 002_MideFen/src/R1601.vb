' Inserts, deletes and lists rows of table R1601 keyed by CaixaEntrada, ANO and MES, over a
' connection built from the SPED connection string given to the constructor. Callers set the
' public fields first and then call a method. Each method opens the shared connection if it is
' closed, rebuilds the shared command's parameters, runs its SQL and closes the connection in
' Finally. Errors are shown in a message box instead of being thrown, and the Boolean results tell
' callers whether the statement ran. PopulaGridR1601 binds a grid to the period's rows joined with
' participant names and returns formatted column totals through ByRef arguments.
Imports System.Data.OleDb
Imports System.Windows.Forms
Public Class R1601
    ''' <summary>
    ''' Supplies the SQLDecimal and MyVal helpers used to write and read the total columns.
    ''' </summary>
    Private Funcoes As New TORROREXMonitorFuncoes
    Dim DB As New OleDbConnection
    Dim cmd As New OleDbCommand
    Dim objTran As OleDbTransaction
    Dim DataSet As New DataSet
    Dim dtAdapter As New OleDbDataAdapter
    Dim RS As OleDbDataReader
    Dim SQL As String
    Dim ConnectionStringSPED As String = ""
    Dim ConnectionStringCENTRALIZADOR As String = ""
    Dim ConnectionStringMYGASGER As String = ""
    ''' <summary>
    ''' MES, ANO and CaixaEntrada filter every statement below, so they must be set before any
    ''' method is called.
    ''' </summary>
    Public MES As String = ""
    Public ANO As String = ""
    Public CaixaEntrada As String = ""
    Public COD_PART_IP As String = ""
    Public COD_PART_IT As String = ""
    ''' <summary>
    ''' The totals are held as text and reach the INSERT only through Funcoes.SQLDecimal.
    ''' </summary>
    Public TOT_VS As String = ""
    Public TOT_ISS As String = ""
    Public TOT_OUTROS As String = ""

    Public Sub New(ByVal _ConnectionStringMYGASGER As String, ByVal _ConnectionStringCENTRALIZADOR As String, ByVal _ConnectionStringSPED As String, ByVal _CaixaEntrada As String)
        Me.ConnectionStringSPED = _ConnectionStringSPED
        Me.ConnectionStringCENTRALIZADOR = _ConnectionStringCENTRALIZADOR
        Me.ConnectionStringMYGASGER = _ConnectionStringMYGASGER
        Me.CaixaEntrada = _CaixaEntrada
        ' Only the SPED string is bound to the connection; the other two strings are stored but
        ' not read by these methods.
        DB.ConnectionString = Me.ConnectionStringSPED
        cmd.Connection = DB
    End Sub
    Public Function IncluirRegistroR1601() As Boolean
        IncluirRegistroR1601 = False
        Try
            If DB.State = ConnectionState.Closed Then DB.Open()
            ' The command is shared across methods, so leftover parameters from an earlier call
            ' would otherwise shift the positional markers.
            cmd.Parameters.Clear()
            SQL = "INSERT INTO R1601("
            SQL = SQL + "CaixaEntrada,"
            SQL = SQL + "ANO,"
            SQL = SQL + "MES,"
            SQL = SQL + "COD_PART_IP,"
            SQL = SQL + "COD_PART_IT,"
            SQL = SQL + "TOT_VS,"
            SQL = SQL + "TOT_ISS,"
            SQL = SQL + "TOT_OUTROS"
            SQL = SQL + ") VALUES ("
            ' OleDb binds each ? by position, so the AddWithValue calls must follow the column
            ' list order; names such as @ANO are only labels.
            SQL = SQL + "?,"
            cmd.Parameters.AddWithValue("@CaixaEntrada", Me.CaixaEntrada)
            SQL = SQL + "?,"
            cmd.Parameters.AddWithValue("@ANO", Me.ANO)
            SQL = SQL + "?,"
            cmd.Parameters.AddWithValue("@MES", Me.MES)
            SQL = SQL + "?,"
            cmd.Parameters.AddWithValue("@COD_PART_IP", Me.COD_PART_IP)
            SQL = SQL + "?,"
            cmd.Parameters.AddWithValue("@COD_PART_IT", Me.COD_PART_IT)
            ' The three totals are written into the SQL text rather than bound, so the statement
            ' has five markers for five parameters.
            SQL = SQL + Funcoes.SQLDecimal(Me.TOT_VS) + ","
            SQL = SQL + Funcoes.SQLDecimal(Me.TOT_ISS) + ","
            SQL = SQL + Funcoes.SQLDecimal(Me.TOT_OUTROS)
            SQL = SQL + ")"
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()
            ' Reached only after the statement runs; on any exception the result stays False after
            ' the message is shown.
            IncluirRegistroR1601 = True
        Catch Ex As OleDb.OleDbException
            MsgBox("Erro No Banco de Dados: " + Ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch e As Exception
            MsgBox(e.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Function
    Public Function ExcluirRegistroR1601() As Boolean
        ExcluirRegistroR1601 = False
        Try
            If DB.State = ConnectionState.Closed Then DB.Open()
            cmd.Parameters.Clear()
            ' Removes every row of the box, year and month, narrowed to one participant only when
            ' COD_PART_IP is given.
            SQL = "DELETE R1601"
            SQL = SQL + " WHERE CaixaEntrada = ?"
            cmd.Parameters.AddWithValue("@CaixaEntrada", Me.CaixaEntrada)
            SQL = SQL + " AND ANO=?"
            cmd.Parameters.AddWithValue("@ANO", Me.ANO)
            SQL = SQL + " AND MES=?"
            cmd.Parameters.AddWithValue("@MES", Me.MES)
            ' A blank or whitespace-only COD_PART_IP, such as " ", skips this filter and deletes
            ' all rows of that period.
            If Me.COD_PART_IP.Trim.Length > 0 Then
                SQL = SQL + " AND COD_PART_IP=?"
                cmd.Parameters.AddWithValue("@COD_PART_IP", Me.COD_PART_IP)
            End If
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()
            ' True even when no row matched, since the affected-row count is not checked.
            ExcluirRegistroR1601 = True
        Catch Ex As OleDb.OleDbException
            MsgBox("Erro No Banco de Dados: " + Ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch e As Exception
            MsgBox(e.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Function
    ''' <summary>
    ''' The ByRef totals shadow the fields of the same names and are assigned only when the sum
    ''' query returns a row.
    ''' </summary>
    Public Sub PopulaGridR1601(ByRef dgv As DataGridView, ByRef TOT_VS As String, ByRef TOT_ISS As String, ByRef TOT_OUTROS As String)
        Try
            ' Clearing the columns lets the grid generate them again from the new data source.
            dgv.Columns.Clear()
            If DB.State = ConnectionState.Closed Then DB.Open()
            cmd.Parameters.Clear()
            SQL = "SELECT "
            SQL = SQL + " r.COD_PART_IP,"
            ' The LEFT JOINs keep rows whose participant code has no Participante match; the name
            ' column is then null.
            SQL = SQL + " RAZAOSOCIAL_COD_PART_IP = UPPER(p1.RazaoSocial), "
            SQL = SQL + " r.COD_PART_IT,"
            SQL = SQL + " RAZAOSOCIAL_COD_PART_IT = UPPER(p2.RazaoSocial), "
            SQL = SQL + " r.TOT_VS,"
            SQL = SQL + " r.TOT_ISS,"
            SQL = SQL + " r.TOT_OUTROS"
            ' The NOLOCK hints make SQL Server read without taking shared locks.
            SQL = SQL + " FROM R1601 r with (nolock)"
            SQL = SQL + " LEFT JOIN Participante p1 with (nolock)"
            SQL = SQL + " ON r.COD_PART_IP = p1.CnpjCPF"
            SQL = SQL + " LEFT JOIN Participante p2 with (nolock)"
            SQL = SQL + " ON r.COD_PART_IT = p2.CnpjCPF "
            SQL = SQL + " where CaixaEntrada = ?"
            cmd.Parameters.AddWithValue("@CaixaEntrada", Me.CaixaEntrada)
            SQL = SQL + " AND ANO = ?"
            cmd.Parameters.AddWithValue("@ANO", Me.ANO)
            SQL = SQL + " AND MES = ?"
            cmd.Parameters.AddWithValue("@MES", Me.MES)
            cmd.CommandText = SQL
            dtAdapter.SelectCommand = cmd
            ' The DataSet is reused between calls, so earlier rows are emptied before Fill.
            DataSet.Clear()
            dtAdapter.Fill(DataSet, "Tabela")
            dgv.DataSource = DataSet
            dgv.DataMember = "Tabela"

            SQL = "SELECT "
            SQL = SQL + " SUM(r.TOT_VS) TOT_VS, "
            SQL = SQL + " SUM(r.TOT_ISS) TOT_ISS, "
            SQL = SQL + " SUM(r.TOT_OUTROS) TOT_OUTROS"
            SQL = SQL + " FROM R1601 r"
            ' The same command runs the sum query, so its parameters are cleared and added again
            ' in marker order.
            cmd.Parameters.Clear()
            SQL = SQL + " WHERE CaixaEntrada = ?"
            cmd.Parameters.AddWithValue("@CaixaEntrada", Me.CaixaEntrada)
            SQL = SQL + " AND ANO = ?"
            cmd.Parameters.AddWithValue("@ANO", Me.ANO)
            SQL = SQL + " AND MES = ?"
            cmd.Parameters.AddWithValue("@MES", Me.MES)
            cmd.CommandText = SQL
            RS = cmd.ExecuteReader
            ' An aggregate with no GROUP BY returns one row even when nothing matches; the sums
            ' are then DBNull, whose text is empty, and that empty text goes through
            ' Funcoes.MyVal.
            If RS.Read Then
                ' Under a culture using comma and point, 1234567.5 formats as 1,234,567.50.
                TOT_VS = Format(Funcoes.MyVal(RS("TOT_VS").ToString.Trim), "###,###,##0.00")
                TOT_ISS = Format(Funcoes.MyVal(RS("TOT_ISS").ToString.Trim), "###,###,##0.00")
                TOT_OUTROS = Format(Funcoes.MyVal(RS("TOT_OUTROS").ToString.Trim), "###,###,##0.00")
            End If
            RS.Close()
        Catch Ex As OleDb.OleDbException
            MsgBox("Erro No Banco de Dados: " + Ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            ' Exit Sub still runs the Finally block, so the connection is closed.
            Exit Sub
        Catch e As Exception
            MsgBox(e.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Sub
End Class
