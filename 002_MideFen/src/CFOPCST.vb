' Reads and writes the CFOPCST table over an OLE DB connection built from the connection string
' passed to the constructor, and fills Windows Forms grids and combo boxes from it. Each method
' opens the shared connection only when it is closed. IncluirRegistro and ExcluirRegistro take
' their values from the public CFO, CST, Origem and IndAtiv fields, which must be set before the
' call, while the lookups take arguments. Errors are shown in a message box instead of being
' thrown, and the Boolean methods then return False.
Imports System.Data.OleDb
Public Class CFOPCST
    Dim Funcoes As New MideFen.TORROREXMonitorFuncoes
    Dim DB As New OleDbConnection
    ''' <summary>
    ''' Shared command bound to DB in the constructor; every method except ExcluirRegistro reuses it
    ''' by replacing CommandText.
    ''' </summary>
    Dim cmd As New OleDbCommand
    Dim objTran As OleDbTransaction
    Dim DataSet As New DataSet
    Dim dtAdapter As New OleDbDataAdapter
    Dim RS As OleDbDataReader
    Dim SQL As String
    Dim ConnectionStringSPED As String = ""
    Dim CaixaEntrada As String = ""
    ''' <summary>
    ''' Values for the next IncluirRegistro or ExcluirRegistro call; ExcluirRegistro reads only CFO
    ''' and CST.
    ''' </summary>
    Public CFO As String = ""
    Public CST As String = ""
    Public Origem As String = ""
    Public IndAtiv As String = ""

    Public Sub New(_ConnectionStringSPED As String, _CaixaEntrada As String)
        ConnectionStringSPED = _ConnectionStringSPED
        CaixaEntrada = _CaixaEntrada
        DB.ConnectionString = ConnectionStringSPED
        cmd.Connection = DB
    End Sub
    ''' <summary>
    ''' Matches all three keys and returns True only when no row is found, so True means the
    ''' combination is still free; a found row or an error both yield False.
    ''' </summary>
    Public Function SelectRegistro(CFO As String, CST As String, Ind_Ativ As String) As Boolean
        Dim AchouReg As Boolean = False
        Try
            If DB.State = ConnectionState.Closed Then DB.Open()
            SQL = "SELECT * FROM CFOPCST (nolock)"
            SQL += " Where CFO =" & Funcoes.aspas(CFO)
            SQL += " And CST =" & Funcoes.aspas(CST)
            SQL += " And IndicadorAtividade =" & Funcoes.aspas(Ind_Ativ)
            cmd.CommandText = SQL
            RS = cmd.ExecuteReader()
            If RS.Read Then
                AchouReg = False
            Else
                AchouReg = True
            End If
        Catch ex As OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
        Return AchouReg
    End Function
    ''' <summary>
    ''' Inserts one row from the public fields; returns True only if ExecuteNonQuery finished
    ''' without an exception.
    ''' </summary>
    Public Function IncluirRegistro() As Boolean
        Dim ok As Boolean = False

        Try
            If DB.State = ConnectionState.Closed Then DB.Open()
            SQL = "INSERT INTO CFOPCST("
            SQL += "IndicadorAtividade,"
            SQL += "CFO,"
            SQL += "CST,"
            SQL += "Origem  "
            SQL += ") VALUES ("
            SQL += Funcoes.aspas(IndAtiv) & ","
            SQL += Funcoes.aspas(CFO) & ","
            SQL += Funcoes.aspas(CST) & ","
            SQL += Funcoes.aspas(Origem)
            SQL += ")"
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()
            ok = True
        Catch ex As OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
        Return ok
    End Function
    Public Function ExcluirRegistro() As Boolean
        Dim ok As Boolean = False

        Try
            If DB.State = ConnectionState.Closed Then DB.Open()
            SQL = "DELETE CFOPCST"
            SQL += " WHERE CFO= ?"
            SQL += " AND CST = ?"
            SQL += " AND Origem = 'C'"
            ' OLE DB binds ? markers by position, not by name, so the parameters must be added CFO
            ' first, then CST. Only rows whose Origem is 'C' are removed, and ok becomes True even
            ' when no row matched.
            Using cmdExcluir As New OleDbCommand(SQL, DB)
                cmdExcluir.Parameters.AddWithValue("@CFO", CFO)
                cmdExcluir.Parameters.AddWithValue("@CST", CST)
                cmdExcluir.ExecuteNonQuery()
            End Using
            ok = True
        Catch ex As OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
        Return ok
    End Function
    ''' <summary>
    ''' Rebinds the grid to the "Tabela" table of the shared DataSet, filtered by IndAtiv, and adds
    ''' a CFO filter only when cfop holds non-blank text.
    ''' </summary>
    Public Sub PopularGrid(ByRef dgv As DataGridView, cfop As String, IndAtiv As String)
        Try
            dgv.Columns.Clear()
            If DB.State = ConnectionState.Closed Then DB.Open()
            SQL = "SELECT  CFOP = CFO, CST, Origem FROM CFOPCST (NOLOCK)"
            SQL += " Where IndicadorAtividade =" & Funcoes.aspas(IndAtiv)
            If cfop.Trim.Length > 0 Then
                SQL += " and cfo  =" & Funcoes.aspas(cfop)
            End If

            SQL += " order by CST, CFO "

            cmd.CommandText = SQL
            dtAdapter.SelectCommand = cmd
            ' The DataSet lives across calls, so clearing it stops rows from an earlier fill from
            ' piling up under the new ones.
            DataSet.Clear()
            dtAdapter.Fill(DataSet, "Tabela")
            dgv.DataSource = DataSet
            dgv.DataMember = "Tabela"
        Catch ex As OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Sub

    Public Sub PopulaComboCFO(ByRef ComboBox As ComboBox)
        Try
            ComboBox.Items.Clear()
            If DB.State = ConnectionState.Closed Then DB.Open()
            SQL = "select distinct CFO, r.descricao  from CFOPCST c  (nolock)"
            ' CFO is stored with dots while rfdcfop.CFOP is matched without them, e.g. 5.102 joins
            ' to 5102. With no match, descricao is DBNull, which converts to an empty string, so
            ' the item ends in a dash.
            SQL += " left join rfdcfop r on   replace(c.CFO,'.','') = r.CFOP"
            SQL += " order by cfo"
            cmd.CommandText = SQL
            RS = cmd.ExecuteReader
            While RS.Read
                ComboBox.Items.Add(RS("CFO").ToString.Trim & "-" & RS("descricao").ToString.Trim)
            End While
            RS.Close()
            If DB.State = ConnectionState.Open Then DB.Close()
        Catch ex As OleDbException
            MsgBox("Aviso do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        End Try
    End Sub

    Public Sub PopulaComboCST(ByRef ComboBox As ComboBox)
        Try
            ComboBox.Items.Clear()
            If DB.State = ConnectionState.Closed Then DB.Open()
            SQL = " Select distinct CST  from CFOPCST c  (nolock)"
            ' Lists only CSTs from rows whose origem is null, each once, in CST order.
            SQL += " Where c.origem is null order by c.cst"
            cmd.CommandText = SQL
            RS = cmd.ExecuteReader
            While RS.Read
                ComboBox.Items.Add(RS("CST").ToString.Trim)
            End While
            RS.Close()
            If DB.State = ConnectionState.Open Then DB.Close()
        Catch ex As OleDbException
            MsgBox("Aviso do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        End Try
    End Sub
End Class
