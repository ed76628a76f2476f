Imports System.Data.OleDb
Imports Ionic 
Imports System.Windows.Forms
Imports System.Linq
Imports System
Partial Public Class TSPED

    ''' <summary>
    ''' Used in this class only by ListaCaixaEntradaPermissoes, which passes each inbox identifier
    ''' through its aspas method.
    ''' </summary>
    Dim Funcoes As TORROREXMonitorFuncoes = New TORROREXMonitorFuncoes
    Dim ListaModeloNF1 As String = "01|06|07|08|21|22|28|29"

    Public descCentralizador As String
    Public descCaixaEntrada As String

     ''' <summary>
     ''' Rebuilds cmbCentralizador from RFDCentralizador and lists only centralizers that have at
     ''' least one inbox. When SomenteTSPED is set, that inbox must also have TSPED = 'S'.
     ''' </summary>
     Sub PopularCentralizadores(ByVal ConnectionStringDB2 As String _
                              , ByVal UsuarioLogin As String _
                              , ByRef cmbCentralizador As ToolStripComboBox _
                              , ByVal SomenteTSPED As Boolean _
                              , Optional ByVal PerfilUsuario As String = "")

        Dim Connection As New OleDbConnection
        Dim Command As New OleDbCommand
        Dim DataReader As OleDbDataReader

        Dim Comando As String = ""
        Command.Connection = Connection
        cmbCentralizador.Items.Clear()
        cmbCentralizador.Items.Add("<Todos>")

        Try
            'Conecta no banco
            Connection.ConnectionString = ConnectionStringDB2
            If Connection.State = ConnectionState.Closed Then
                Connection.Open()
            End If

            Comando = "SELECT"
            Comando = Comando + " c.Identificacao, c.Nome"
            Comando = Comando + " FROM RFDCentralizador c (NOLOCK)"
            Comando = Comando + " WHERE EXISTS (SELECT 1 FROM RFDCaixaEntrada e with (NOLOCK)"
            Comando = Comando + " where e.Centralizador = c.Identificacao"
            If SomenteTSPED Then
                Comando = Comando + " AND isnull(TSPED,'N') = 'S'"
            End If
            Comando = Comando + " )"

            ' The comparison ignores case. Any login other than NSQP only sees centralizers linked
            ' to its CPF in RFDUsuariosAdminCentralizadores, and the trimmed login is what gets
            ' bound.
            If UsuarioLogin.ToUpper <> "NSQP".ToUpper Then
                Comando = Comando + " and exists (select 1 from RFDUsuariosAdminCentralizadores a (nolock)"
                Comando = Comando + " where a.centralizador = c.identificacao"
                ' OleDb binds "?" placeholders in the order parameters are added and ignores the
                ' "@CPF" name.
                Comando += " and a.CPF = ?)"
                Command.Parameters.AddWithValue("@CPF", UsuarioLogin.Trim)
            End If

            Comando = Comando + " ORDER BY c.Nome ASC"

            Command.CommandText = Comando
            DataReader = Command.ExecuteReader

            'Lê banco de dados
            While DataReader.Read()
                ' A name "Loja" with identifier "12" becomes "Loja" followed by 31 spaces, then
                ' "-12". Names longer than 35 characters are cut, so the hyphen always sits at
                ' position 36.
                cmbCentralizador.Items.Add(Mid(DataReader("Nome").ToString.Trim + Space(35), 1, 35) + "-" + DataReader("Identificacao").ToString.Trim)
            End While
            DataReader.Close()

        Catch ex As OleDbException
            MsgBox("Erro No Banco de Dados: " + ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If Connection.State = ConnectionState.Open Then
                Connection.Close()
            End If

        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds cmbCaixaEntrada with the inboxes of one centralizer. The same entries are also
    ''' stored as a List(Of String) in the combo's Tag.
    ''' </summary>
    Sub PopularCaixaEntrada(ByVal ConnectionStringDB2 As String, ByVal UsuarioLogin As String, ByVal AdminUser As String, _
                            ByRef cmbCaixaEntrada As ToolStripComboBox, ByVal Centralizador As String, ByVal SomenteTSPED As Boolean)
        

        Dim Connection As New OleDbConnection
        Dim Command As New OleDbCommand
        Dim DataReader As OleDbDataReader

        Dim Comando As String = ""
        Command.Connection = Connection
        cmbCaixaEntrada.Items.Clear()
        cmbCaixaEntrada.Items.Add("<Todos>")
        ' Tag stays the string "" unless the read finishes, so code reading Tag must check its
        ' type before treating it as a list.
        cmbCaixaEntrada.Tag = ""
        Dim ListaCaixaEntrada As New List(Of String)

        If Centralizador = "<Todos>" Then
            Exit Sub
        End If

        Try
            'Conecta no banco
            Connection.ConnectionString = ConnectionStringDB2
            If Connection.State = ConnectionState.Closed Then
                Connection.Open()
            End If

            Comando = "SELECT"
            Comando = Comando + " e.Identificacao, e.Nome"
            Comando = Comando + " FROM RFDCaixaEntrada e with (NOLOCK)"
            Comando += " WHERE e.Centralizador = ?"
            ' This parameter is added before the CPF one because its "?" comes first in the text;
            ' keep the two in the same order as their placeholders.
            Command.Parameters.AddWithValue("@Centralizador", Centralizador)

            If SomenteTSPED Then
                Comando = Comando + " AND isnull(e.TSPED,'N') = 'S'"
            End If

            ' The CPF filter applies only when the trimmed login is neither NSQP nor TELVEZA and
            ' AdminUser reads as 6. Val returns 0 for non-numeric text, so such a value leaves all
            ' inboxes visible.
            If UsuarioLogin.Trim.ToUpper <> "NSQP" And UsuarioLogin.Trim.ToUpper <> "TELVEZA" And Val(AdminUser.Trim) = 6 Then
                Comando = Comando + " and exists (select * from RFDUsuariosAdminCaixasEntradas u (nolock)"
                Comando = Comando + " where u.CPF = ?"
                Command.Parameters.AddWithValue("@CPF", UsuarioLogin)
                Comando = Comando + " and u.Centralizador = e.Centralizador"
                Comando = Comando + " and u.CaixaEntrada = e.Identificacao)"
            End If

            Comando = Comando + " ORDER BY e.Nome ASC"
            Command.CommandText = Comando
            DataReader = Command.ExecuteReader

            'Lê banco de dados
            While DataReader.Read()
                cmbCaixaEntrada.Items.Add(Mid(DataReader("Nome").ToString.Trim + Space(35), 1, 35) + "-" + DataReader("Identificacao").ToString.Trim)
                ListaCaixaEntrada.Add(Mid(DataReader("Nome").ToString.Trim + Space(35), 1, 35) + "-" + DataReader("Identificacao").ToString.Trim)
            End While
            DataReader.Close()

            cmbCaixaEntrada.Tag = ListaCaixaEntrada


        Catch ex As OleDbException
            MsgBox("Erro No Banco de Dados: " + ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If Connection.State = ConnectionState.Open Then
                Connection.Close()
            End If

        End Try

    End Sub

    ''' <summary>
    ''' Appends the identifier of each TSPED inbox, under the same login filter, to the string
    ''' passed in, separated by commas. It does not filter by centralizer and does not sort.
    ''' </summary>
    Sub ListaCaixaEntradaPermissoes(ByVal ConnectionStringDB2 As String, ByVal UsuarioLogin As String, ByVal AdminUser As String, _
                                    ByRef ListaCaixaEntrada As String)

        Dim Connection As New OleDbConnection
        Dim Command As New OleDbCommand
        Dim DataReader As OleDbDataReader

        Dim Comando As String = ""
        Command.Connection = Connection

        Try
            'Conecta no banco
            Connection.ConnectionString = ConnectionStringDB2
            If Connection.State = ConnectionState.Closed Then
                Connection.Open()
            End If

            Comando = "SELECT"
            Comando = Comando + " e.Identificacao"
            Comando = Comando + " FROM RFDCaixaEntrada e with (NOLOCK)"
            Comando = Comando + " WHERE isnull(e.TSPED,'N') = 'S'"

            If UsuarioLogin.Trim.ToUpper <> "NSQP" And UsuarioLogin.Trim.ToUpper <> "TELVEZA" And Val(AdminUser.Trim) = 6 Then
                Comando = Comando + " and exists (select * from RFDUsuariosAdminCaixasEntradas u (nolock)"
                Comando = Comando + " where u.CPF = ?"
                Command.Parameters.AddWithValue("@CPF", UsuarioLogin)
                Comando = Comando + " and u.Centralizador = e.Centralizador"
                Comando = Comando + " and u.CaixaEntrada = e.Identificacao)"
            End If

            Command.CommandText = Comando
            DataReader = Command.ExecuteReader

            'Lê banco de dados
            While DataReader.Read()
                ' The existing text of ListaCaixaEntrada is kept, so a caller that passes a
                ' non-empty string gets the new identifiers added after it.
                ListaCaixaEntrada = ListaCaixaEntrada.ToString + Funcoes.aspas(DataReader("Identificacao").ToString) + ","
            End While
            DataReader.Close()
            ' Only the last character, the trailing comma, is removed. For example, 'A','B',
            ' becomes 'A','B'; an empty string is left as it is.
            If ListaCaixaEntrada.Length > 0 Then
                ListaCaixaEntrada = Microsoft.VisualBasic.Left(ListaCaixaEntrada.ToString, ListaCaixaEntrada.Length - 1)
            End If


        Catch ex As OleDbException
            MsgBox("Erro No Banco de Dados: " + ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If Connection.State = ConnectionState.Open Then
                Connection.Close()
            End If

        End Try

    End Sub

    ''' <summary>
    ''' Adds every TSPED inbox allowed by the login filter to the caller's list in the 35-character
    ''' layout, sorted by name. The list is not cleared first, so repeat calls add the entries
    ''' again.
    ''' </summary>
    Sub PopularCaixaEntradaPermissoes(ByVal ConnectionStringDB2 As String, ByVal UsuarioLogin As String, ByVal AdminUser As String, _
                            ByRef ListaCaixaEntrada As List(Of String))

        Dim Connection As New OleDbConnection
        Dim Command As New OleDbCommand
        Dim DataReader As OleDbDataReader

        Dim Comando As String = ""
        Command.Connection = Connection

        Try
            'Conecta no banco
            Connection.ConnectionString = ConnectionStringDB2
            If Connection.State = ConnectionState.Closed Then
                Connection.Open()
            End If

            Comando = "SELECT"
            Comando = Comando + " e.Identificacao, e.Nome"
            Comando = Comando + " FROM RFDCaixaEntrada e with (NOLOCK)"
            Comando = Comando + " WHERE isnull(e.TSPED,'N') = 'S'"

            If UsuarioLogin.Trim.ToUpper <> "NSQP" And UsuarioLogin.Trim.ToUpper <> "TELVEZA" And Val(AdminUser.Trim) = 6 Then
                Comando = Comando + " and exists (select * from RFDUsuariosAdminCaixasEntradas u (nolock)"
                Comando = Comando + " where u.CPF = ?"
                Command.Parameters.AddWithValue("@CPF", UsuarioLogin)
                Comando = Comando + " and u.Centralizador = e.Centralizador"
                Comando = Comando + " and u.CaixaEntrada = e.Identificacao)"
            End If

            Comando = Comando + " ORDER BY e.Nome ASC"
            Command.CommandText = Comando
            DataReader = Command.ExecuteReader

            'Lê banco de dados
            While DataReader.Read()
                ListaCaixaEntrada.Add(Mid(DataReader("Nome").ToString.Trim + Space(35), 1, 35) + "-" + DataReader("Identificacao").ToString.Trim)
            End While
            DataReader.Close()


        Catch ex As OleDbException
            MsgBox("Erro No Banco de Dados: " + ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If Connection.State = ConnectionState.Open Then
                Connection.Close()
            End If

        End Try

    End Sub

End Class
