' Runs LMC processing for one inbox and period, keeps pump records in TORROREXBombasLMC, and fills
' WinForms grids and combo boxes from that table and from R1320. The constructor stores the
' connection string and the inbox, year and month that scope every query. Pump record methods
' exchange data through public fields: the caller sets SERIE (plus the attributes for writes), and
' SelectRegistroTORROREXBombasLMC writes what it finds back into them. Most methods open the
' shared connection on demand and close it in Finally, while ValidarLMC and GerarLMC build their
' own from a connection string argument. Record and populate methods show errors in a MsgBox and
' return False, whereas the two LMC methods wrap the error and rethrow it.
Imports MideFen.TORROREXMonitorFuncoes
Imports System.Windows.Forms
Imports System.Data.OleDb

Partial Public Class LMC2
    ''' <summary>
    ''' Used here only for Funcoes.aspas, which quotes the literal function code in GerarLMC.
    ''' </summary>
    Private Funcoes As New TORROREXMonitorFuncoes()
    ''' <summary>
    ''' Shared connection for the instance-level methods; each call opens it if closed and closes it
    ''' again in its Finally block.
    ''' </summary>
    Private DB As New OleDb.OleDbConnection
    ''' <summary>
    ''' Shared command reused by every instance-level method; each one clears Parameters before
    ''' binding its own, so values from an earlier call are not sent again.
    ''' </summary>
    Private cmd As New OleDb.OleDbCommand
    Private objTran As OleDb.OleDbTransaction
    Private RS As OleDb.OleDbDataReader
    ''' <summary>
    ''' Shared scratch buffer for the statement text; every method rebuilds it from scratch before
    ''' use, including ValidarLMC and GerarLMC.
    ''' </summary>
    Private SQL As String
    ''' <summary>
    ''' Inbox key that appears in the WHERE clause or parameter list of every query in this class.
    ''' </summary>
    Private CaixaEntrada As String = ""
    Private MES As String = ""
    Private ANO As String = ""
    Public MySettingsUsuarioLogin As String = ""
    ''' <summary>
    ''' Pump key: input to Select, Alterar, Excluir and Incluir, and overwritten with the trimmed
    ''' stored value when Select finds a row.
    ''' </summary>
    Public SERIE As String = ""
    Public COD_ITEM As String = ""
    Public NUM_TANQUE As String = ""
    Public NUM_BICO As String = ""
    ''' <summary>
    ''' FABRICANTE, MODELO and TIPO_MEDICAO are the pump attributes written by Incluir and Alterar
    ''' and filled by Select.
    ''' </summary>
    Public FABRICANTE As String = ""
    Public MODELO As String = ""
    Public TIPO_MEDICAO As String = ""
    Public NUM_LACRE As String = ""
    Public DT_APLICACAO As String = ""
    Public SerieAnterior As String = ""

    ''' <summary>
    ''' Only stores values; no connection is opened until a method needs one.
    ''' </summary>
    Public Sub New(ByVal ConnectionStringDB As String, ByVal _CaixaEntrada As String, ByVal _Ano As String, ByVal _Mes As String)
        DB.ConnectionString = ConnectionStringDB
        cmd.Connection = DB
        Me.CaixaEntrada = _CaixaEntrada
        Me.ANO = _Ano
        Me.MES = _Mes
        cmd.Connection = DB
    End Sub

    'Processo de geração do LMC
    Public Function ValidarLMC(ByVal ConnectionStringDB As String, ByRef DataSet As DataSet, Optional ByVal Funcao As String = "V") As Boolean
        ' The local DB and cmd shadow the fields, so this call uses the connection string
        ' argument, while inbox, year and month still come from the fields set in the constructor.
        ValidarLMC = False
        Dim DB As OleDb.OleDbConnection = New OleDb.OleDbConnection
        Dim cmd As OleDb.OleDbCommand = New OleDb.OleDbCommand
        Try
            DB.ConnectionString = ConnectionStringDB
            cmd.Connection = DB

            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            'RFDLMC2
            SQL = "EXEC PrRFDLMC2"
            ' OleDb binds "?" placeholders by position, so the four AdicionarParametro calls below
            ' must stay in the order Funcao, CaixaEntrada, ANO, MES.
            SQL = SQL & " @Funcao = ?,"
            SQL = SQL & " @CaixaEntrada = ?,"
            SQL = SQL & " @ANO = ?,"
            SQL = SQL & " @MES = ?"

            cmd.CommandText = SQL
            cmd.Parameters.Clear()
            ' Funcao defaults to "V" when the caller passes nothing.
            AdicionarParametro(cmd, Funcao)
            AdicionarParametro(cmd, Me.CaixaEntrada)
            AdicionarParametro(cmd, Me.ANO)
            AdicionarParametro(cmd, Me.MES)
            Dim da As New OleDb.OleDbDataAdapter
            da.SelectCommand = cmd
            ' The procedure's result set goes into the caller's DataSet under
            ' TabelaRetornoValidacao; if that table already exists there, Fill adds the new rows
            ' to it rather than replacing it.
            da.Fill(DataSet, "TabelaRetornoValidacao")
            ValidarLMC = True
        Catch exept As OleDbException
            ' The original exception type is lost; callers receive a plain Exception whose message
            ' carries the prefix.
            Throw New Exception("Erro No Banco de Dados: " + exept.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " + ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Function

    'Processo de geração do LMC
    Public Function GerarLMC(ByVal ConnectionStringDB As String) As Boolean
        GerarLMC = False
        Dim DB As OleDb.OleDbConnection = New OleDb.OleDbConnection
        Dim cmd As OleDb.OleDbCommand = New OleDb.OleDbCommand
        Try
            DB.ConnectionString = ConnectionStringDB
            cmd.Connection = DB

            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            'RFDLMC2
            SQL = "EXEC PrRFDLMC2"
            ' The function code is embedded as the quoted literal "G", so only three placeholders
            ' remain and the first bound parameter is CaixaEntrada.
            SQL = SQL & " @Funcao = " & Funcoes.aspas("G") & ","
            SQL = SQL & " @CaixaEntrada = ?,"
            SQL = SQL & " @ANO = ?,"
            SQL = SQL & " @MES = ?"

            cmd.CommandText = SQL
            cmd.Parameters.Clear()
            AdicionarParametro(cmd, Me.CaixaEntrada)
            AdicionarParametro(cmd, Me.ANO)
            AdicionarParametro(cmd, Me.MES)
            ' Any rows the procedure returns are discarded; success means only that execution
            ' raised no error.
            cmd.ExecuteNonQuery()
            GerarLMC = True


        Catch exept As OleDbException
            Throw New Exception("Erro No Banco de Dados: " + exept.Message)
        Catch ex As Exception
            Throw New Exception("Mensagem: " + ex.Message)
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Binds the pumps of the current inbox to the grid; on error the grid is left with its columns
    ''' cleared and a message is shown.
    ''' </summary>
    Public Sub PopulaGridTORROREXBombasLMC(ByRef dgv As DataGridView)
        Dim myDataSet As DataSet
        Dim myDataAdapter As OleDbDataAdapter
        Try
            ' Clearing the columns lets the grid regenerate them from the new table.
            dgv.Columns.Clear()
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If
            SQL = "SELECT SERIE, FABRICANTE, MODELO, TIPO_MEDICAO " & _
                  " FROM TORROREXBombasLMC with (nolock)"
            SQL = SQL & " WHERE CaixaEntrada = ?"
            cmd.CommandText = SQL
            cmd.Parameters.Clear()
            AdicionarParametro(cmd, Me.CaixaEntrada)

            myDataSet = New DataSet
            myDataAdapter = New OleDbDataAdapter
            myDataAdapter.SelectCommand = cmd
            myDataAdapter.Fill(myDataSet, "Tabela")

            ' The DataSet is disconnected, so the grid keeps its data after the connection closes
            ' in Finally.
            dgv.DataSource = myDataSet
            dgv.DataMember = "Tabela"

        Catch exept As OleDbException
            MsgBox("Erro No Banco de Dados: " + exept.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Returns True whenever the query runs, even if no row matches; in that case the public fields
    ''' keep whatever values they held before the call.
    ''' </summary>
    Public Function SelectRegistroTORROREXBombasLMC() As Boolean
        Dim result As Boolean = False
        Try
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If
            SQL = "SELECT"
            SQL = SQL + " SERIE,"
            SQL = SQL + " FABRICANTE,"
            SQL = SQL + " MODELO,"
            SQL = SQL + " TIPO_MEDICAO"
            SQL = SQL + " FROM TORROREXBombasLMC with (nolock)"
            SQL = SQL + " WHERE CaixaEntrada = ?"
            SQL = SQL + " AND SERIE = ?"
            cmd.CommandText = SQL
            cmd.Parameters.Clear()
            AdicionarParametro(cmd, Me.CaixaEntrada)
            AdicionarParametro(cmd, SERIE)
            RS = cmd.ExecuteReader()
            ' CaixaEntrada plus SERIE is treated as the key, so at most the first matching row is
            ' read.
            If RS.Read() Then
                SERIE = RS("SERIE").ToString.Trim
                FABRICANTE = RS("FABRICANTE").ToString.Trim
                MODELO = RS("MODELO").ToString.Trim
                TIPO_MEDICAO = RS("TIPO_MEDICAO").ToString.Trim
            End If
            RS.Close()
            result = True

        Catch exept As OleDbException
            MsgBox("Erro No Banco de Dados: " + exept.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
        Return (result)
    End Function

    ''' <summary>
    ''' Inserts one pump from the current field values; a database error is shown to the user and
    ''' the method returns False.
    ''' </summary>
    Public Function IncluirRegistroTORROREXBombasLMC() As Boolean
        Dim result As Boolean = False
        Try
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If
            SQL = "INSERT INTO TORROREXBombasLMC("
            SQL = SQL + " CaixaEntrada,"
            SQL = SQL + " SERIE,"
            SQL = SQL + " FABRICANTE,"
            SQL = SQL + " MODELO,"
            SQL = SQL + " TIPO_MEDICAO"
            SQL = SQL + ") VALUES ("
            SQL = SQL + "?,"
            SQL = SQL + "?,"
            SQL = SQL + "?,"
            SQL = SQL + "?,"
            SQL = SQL + "?"
            SQL = SQL + ")"
            cmd.CommandText = SQL
            cmd.Parameters.Clear()
            AdicionarParametro(cmd, Me.CaixaEntrada)
            AdicionarParametro(cmd, SERIE)
            AdicionarParametro(cmd, FABRICANTE)
            AdicionarParametro(cmd, MODELO)
            AdicionarParametro(cmd, TIPO_MEDICAO)
            cmd.ExecuteNonQuery()
            result = True

        Catch exept As OleDbException
            MsgBox("Erro No Banco de Dados: " + exept.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
        Return (result)
    End Function

    ''' <summary>
    ''' SERIE cannot be changed here because it is part of the WHERE key; the affected-row count is
    ''' ignored, so True is returned even when no pump matched.
    ''' </summary>
    Public Function AlterarRegistroTORROREXBombasLMC() As Boolean
        Dim result As Boolean = False
        Try
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If
            SQL = "UPDATE TORROREXBombasLMC"
            SQL = SQL + " SET"
            SQL = SQL + " FABRICANTE=?,"
            SQL = SQL + " MODELO=?,"
            SQL = SQL + " TIPO_MEDICAO=?"
            SQL = SQL + " WHERE CaixaEntrada = ?"
            SQL = SQL + " AND SERIE = ?"
            cmd.CommandText = SQL
            cmd.Parameters.Clear()
            AdicionarParametro(cmd, FABRICANTE)
            AdicionarParametro(cmd, MODELO)
            AdicionarParametro(cmd, TIPO_MEDICAO)
            AdicionarParametro(cmd, Me.CaixaEntrada)
            AdicionarParametro(cmd, SERIE)
            cmd.ExecuteNonQuery()
            result = True

        Catch exept As OleDbException
            MsgBox("Erro No Banco de Dados: " + exept.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
        Return (result)
    End Function

    ''' <summary>
    ''' Deletes one pump only after confirming that no nozzle record references it.
    ''' </summary>
    Public Function ExcluirRegistroTORROREXBombasLMC() As Boolean
        Dim result As Boolean = False
        Try
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If
            ' Deletion is refused while any nozzle in TORROREXBicosLMC still refers to this pump
            ' in the same inbox.
            SQL = "select NUM_BICO from TORROREXBicosLMC with (nolock)"
            SQL = SQL + " WHERE CaixaEntrada = ?"
            SQL = SQL + " AND SERIE = ?"
            cmd.CommandText = SQL
            cmd.Parameters.Clear()
            AdicionarParametro(cmd, Me.CaixaEntrada)
            AdicionarParametro(cmd, SERIE)
            RS = cmd.ExecuteReader()
            Dim Str As String = ""
            ' Builds a list such as "1, 2, " from the nozzle numbers, with a separator after every
            ' item.
            While RS.Read()
                Str = Str + RS("NUM_BICO").ToString.Trim + ", "
            End While
            RS.Close()
            If Str.Trim.Length <> 0 Then
                ' Trim drops the trailing space, leaving "1, 2,"; Mid from position 1 with length
                ' minus one then removes the final comma to give "1, 2".
                Str = Mid(Str.Trim, 1, Str.Trim.Length - 1)
                ' This exception is caught by the general Catch below, so the user sees the nozzle
                ' list, nothing is deleted and the method returns False.
                Throw New Exception("Existem os Bicos Abaixo Associados a Esta Bomba: " + vbCrLf + vbCrLf + Str + vbCrLf + vbCrLf + "Desfaça o relacionamento destes Bicos antes para não ficarem associados a Bombas 'fantasmas'")
            End If
            SQL = "DELETE TORROREXBombasLMC"
            SQL = SQL + " WHERE CaixaEntrada = ?"
            SQL = SQL + " AND SERIE = ?"
            cmd.CommandText = SQL
            cmd.Parameters.Clear()
            AdicionarParametro(cmd, Me.CaixaEntrada)
            AdicionarParametro(cmd, SERIE)
            cmd.ExecuteNonQuery()
            result = True

        Catch exept As OleDbException
            MsgBox("Erro No Banco de Dados: " + exept.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
        Return (result)
    End Function

    Public Sub PopulaComboProdutosTanquesFiltro(ByRef cmb As ToolStripComboBox, ByVal Produto As String)
        Try
            cmb.Items.Clear()
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If
            ' Cleared before the branch because both paths bind their own parameters.
            cmd.Parameters.Clear()
            If Produto.Trim.Length = 0 Then
                cmb.Items.Add("<todos>")
                SQL = "SELECT DISTINCT COD_ITEM FROM R1320 WITH (NOLOCK)"
                SQL = SQL + " WHERE CaixaEntrada = ?"
                SQL = SQL + " AND ANO=?"
                SQL = SQL + " AND MES=?"
                AdicionarParametro(cmd, CaixaEntrada)
                AdicionarParametro(cmd, ANO)
                AdicionarParametro(cmd, MES)
            Else
                SQL = "SELECT DISTINCT NUM_TANQUE FROM R1320 WITH (NOLOCK)"
                SQL = SQL + " WHERE CaixaEntrada = ?"
                SQL = SQL + " AND ANO=?"
                SQL = SQL + " AND MES=?"
                AdicionarParametro(cmd, CaixaEntrada)
                AdicionarParametro(cmd, ANO)
                AdicionarParametro(cmd, MES)
                ' The product placeholder is appended after ANO and MES, which keeps it in step
                ' with the positional parameter order.
                If Produto <> "<todos>" Then
                    SQL = SQL + " AND COD_ITEM=?"
                    AdicionarParametro(cmd, Produto)
                End If
                SQL = SQL + " ORDER BY NUM_TANQUE"
            End If
            cmd.CommandText = SQL
            RS = cmd.ExecuteReader()
            While RS.Read()
                ' Repeats the same test that chose the query, so the column read always matches
                ' the column selected.
                If Produto.Trim.Length = 0 Then
                    cmb.Items.Add(RS("COD_ITEM").ToString.Trim)
                Else
                    cmb.Items.Add(RS("NUM_TANQUE").ToString.Trim)
                End If
            End While
            RS.Close()

        Catch exept As OleDbException
            MsgBox("Erro No Banco de Dados: " + exept.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Either control may be Nothing; the toolbar combo receives "&lt;todas&gt;" as its first entry
    ''' before the pump serial numbers.
    ''' </summary>
    Public Sub PopulaComboBomba(ByRef cmb As ComboBox, ByRef comboStrip As ToolStripComboBox)
        Try
            If cmb IsNot Nothing Then cmb.Items.Clear()
            If comboStrip IsNot Nothing Then
                comboStrip.Items.Clear()
                comboStrip.Items.Add("<todas>")
            End If
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If
            SQL = "SELECT SERIE FROM TORROREXBombasLMC with (nolock)"
            SQL = SQL + " WHERE CaixaEntrada = ?"
            cmd.CommandText = SQL
            cmd.Parameters.Clear()
            AdicionarParametro(cmd, CaixaEntrada)
            RS = cmd.ExecuteReader()
            While RS.Read()
                If cmb IsNot Nothing Then
                    cmb.Items.Add(RS("SERIE").ToString.Trim)
                End If
                If comboStrip IsNot Nothing Then
                    comboStrip.Items.Add(RS("SERIE").ToString.Trim)
                End If
            End While
            RS.Close()

        Catch exept As OleDbException
            MsgBox("Erro No Banco de Dados: " + exept.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Every parameter is bound as an unnamed VarWChar in call order, so year and month are sent as
    ''' text, and a Nothing value is bound as an empty string.
    ''' </summary>
    Private Shared Sub AdicionarParametro(ByVal comando As OleDbCommand, ByVal valor As String)
        comando.Parameters.Add("?", OleDbType.VarWChar).Value = If(valor, String.Empty)
    End Sub

End Class
