' Fills the group and inbox selectors, the inbox grid and a CNAE table by building SQL text
' against RFDCaixaEntrada and related tables. All of these methods share the class members DB,
' cmd, SQL, RS and dtAdapter, with DB2 and cmd2 used for the CNAE table. Each opens its connection
' when it is closed and closes it once reading ends. The group combo starts with four bracketed
' sentinel items, and the inbox methods branch on those same texts, so the literals must stay
' identical in both places. Access filters are appended after a leading where, so each later
' condition must begin with and. Database errors are shown in a message box rather than rethrown,
' except in ProcessoCentralizado and PopulaGrid.
Partial Public Class CaixaEntrada


    ''' <summary>
    ''' Returns True when at least one RFDCaixaEntrada row has CentralizaValores equal to 'S'; a
    ''' null column never matches because isnull maps it to an empty string. There is no error
    ''' handling here, so failures reach the caller.
    ''' </summary>
    Public Function ProcessoCentralizado() As Boolean
        Dim retorno As Boolean = False

        If DB.State = ConnectionState.Closed Then DB.Open()

        SQL = "select count(*) from RFDCaixaEntrada e (nolock)"
        SQL += " where isnull(CentralizaValores,'') = 'S'"

        cmd.CommandText = SQL
        ' ExecuteScalar returns the count as an object, compared late-bound against zero; a count
        ' of 0 leaves retorno False.
        If cmd.ExecuteScalar > 0 Then retorno = True

        If DB.State = ConnectionState.Open Then DB.Close()

        Return retorno
    End Function

    ''' <summary>
    ''' Rebuilds the group list: the four sentinels come first, then each distinct non-empty
    ''' GrupoEconomico the user may see, sorted by group.
    ''' </summary>
    Public Sub PopulaComboGrupoEconomicos(ByRef ComboBox As System.Windows.Forms.ToolStripComboBox, ByVal MySettingsUsuarioLogin As String, ByVal FechaSPED As Boolean, ByVal MySettingsAdminUser As String, ByVal MySettingsCaixasEntradasRestritas As String)
        Try
            ComboBox.Items.Clear()
            ComboBox.Items.Add("<todos>")
            ComboBox.Items.Add("<individuais>")
            ComboBox.Items.Add("<matriz>")
            ComboBox.Items.Add("<filtrar>")

            If DB.State = ConnectionState.Closed Then DB.Open()

            SQL = "select distinct GrupoEconomico from RFDCaixaEntrada e (nolock)"
            SQL += " where isnull(GrupoEconomico,'') <> ''"

            ' A login other than NSQP whose admin flag is not "S" sees only groups that have at
            ' least one inbox linked to that login in RFDUsuariosCaixaEntrada; the login is
            ' trimmed and upper-cased first. The SPED filter sits inside this branch, so NSQP and
            ' "S" users see groups regardless of FechaSPED.
            If MySettingsUsuarioLogin.Trim.ToUpper <> "NSQP" And MySettingsAdminUser.Trim <> "S" Then
                SQL += " and exists (select * from RFDUsuariosCaixaEntrada u (nolock) where u.identificacao = e.identificacao and u.usuario = " & Funcoes.aspas(MySettingsUsuarioLogin.Trim.ToUpper) & ")"

                If FechaSPED Then
                    SQL += " and SPED = 'S'"
                End If
            End If

            ' A non-empty restricted-inbox setting further limits groups to those holding an inbox
            ' in that comma-separated list, for every user.
            If MySettingsCaixasEntradasRestritas.Trim.Length <> 0 Then
                SQL += "  and e.Identificacao in (" & ListaIdentificacoes(MySettingsCaixasEntradasRestritas) & ")"
            End If

            SQL += " order by e.GrupoEconomico"

            cmd.CommandText = SQL
            RS = cmd.ExecuteReader

            While RS.Read
                ComboBox.Items.Add(RS.Item("GrupoEconomico").ToString.Trim)
            End While

            RS.Close()

            If DB.State = ConnectionState.Open Then DB.Close()

        Catch ex As OleDb.OleDbException
            MsgBox("Aviso do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM")

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")

        Finally
            ' These close steps repeat so that a failure mid-read still releases the reader and
            ' connection; the IsClosed check skips a second close after the normal path.
            If RS IsNot Nothing AndAlso Not RS.IsClosed Then RS.Close()
            If DB.State = ConnectionState.Open Then DB.Close()

        End Try
    End Sub

    ''' <summary>
    ''' Variant keyed on a numeric admin level: Val turns MySettingsAdminUser into a number, so "6"
    ''' gives 6 and a non-numeric value such as "S" gives 0.
    ''' </summary>
    Public Sub PopulaComboGrupoEconomicos2(ByRef ComboBox As System.Windows.Forms.ToolStripComboBox, ByVal MySettingsUsuarioLogin As String, ByVal FechaSPED As Boolean, ByVal MySettingsAdminUser As String, ByVal MySettingsCaixasEntradasRestritas As String)
        Try
            ComboBox.Items.Clear()
            ComboBox.Items.Add("<todos>")
            ComboBox.Items.Add("<individuais>")
            ComboBox.Items.Add("<matriz>")
            ComboBox.Items.Add("<filtrar>")

            If DB.State = ConnectionState.Closed Then DB.Open()

            SQL = "select distinct GrupoEconomico from RFDCaixaEntrada e (nolock)"
            SQL += " where isnull(GrupoEconomico,'') <> ''"

            ' Extra filters are added only for a login other than NSQP whose admin level parses to
            ' 6; all other users reach only the restricted-list check below.
            If MySettingsUsuarioLogin.Trim.ToUpper <> "NSQP" And Val(MySettingsAdminUser.Trim) = 6 Then
                If Val(MySettingsAdminUser.Trim) = 0 Then
                    SQL += " and exists (select * from RFDUsuariosCaixaEntrada u (nolock) where u.identificacao = e.identificacao and u.usuario = " & Funcoes.aspas(MySettingsUsuarioLogin.Trim.ToUpper) & ")"
                Else
                    ' With a restricted list, groups are limited to those identifiers; without
                    ' one, membership is found by joining usuario on its usuario column and
                    ' comparing its CPF with the upper-cased login.
                    If MySettingsCaixasEntradasRestritas.Trim.Length <> 0 Then
                        SQL += "  and e.Identificacao in (" & ListaIdentificacoes(MySettingsCaixasEntradasRestritas) & ")"
                    Else
                        SQL += " and exists (select * from RFDUsuariosCaixaEntrada u (nolock), usuario uu (nolock)"
                        SQL += " where u.usuario = uu.usuario and u.identificacao = e.identificacao and uu.CPF = " & Funcoes.aspas(MySettingsUsuarioLogin.Trim.ToUpper) & ")"
                    End If

                End If

                If FechaSPED Then
                    SQL += " and SPED = 'S'"
                End If
            End If

            ' This restricted-list clause is appended for every user, whatever the branch above
            ' decided.
            If MySettingsCaixasEntradasRestritas.Trim.Length <> 0 Then
                SQL += "  and e.Identificacao in (" & ListaIdentificacoes(MySettingsCaixasEntradasRestritas) & ")"
            End If

            SQL += " order by e.GrupoEconomico"

            cmd.CommandText = SQL
            RS = cmd.ExecuteReader

            While RS.Read
                ComboBox.Items.Add(RS.Item("GrupoEconomico").ToString.Trim)
            End While

            RS.Close()

            If DB.State = ConnectionState.Open Then DB.Close()

        Catch ex As OleDb.OleDbException
            MsgBox("Aviso do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM")

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")

        Finally
            If RS IsNot Nothing AndAlso Not RS.IsClosed Then RS.Close()
            If DB.State = ConnectionState.Open Then DB.Close()

        End Try
    End Sub

    ''' <summary>
    ''' Fills the inbox combo for the chosen group text; each item is the name padded or cut to 45
    ''' characters, a hyphen, then the identifier, and the same strings are kept as a List(Of
    ''' String) in Tag.
    ''' </summary>
    Public Sub PopulaComboCaixaEntrada(ByRef ComboBox As System.Windows.Forms.ToolStripComboBox, ByVal GrupoEconomico As String, ByVal MySettingsUsuarioLogin As String, ByVal FechaSPED As Boolean, ByVal MySettingsAdminUser As String, ByVal MySettingsCaixasEntradasRestritas As String, ByVal MySettingsEstaServidorHistorico As String)
        Try
            ComboBox.Items.Clear()
            ' Tag becomes the list only after all rows are read, so after any error it still holds
            ' a String; code reading Tag should check its type.
            ComboBox.Tag = ""

            Dim ListaEmpresas As New List(Of String)

            If GrupoEconomico.Trim = "<todos>" Or GrupoEconomico.Trim = "<individuais>" Then
                If FechaSPED = False Then
                    ComboBox.Items.Add("<todas as caixas de entrada que tenho permissão>")
                Else
                    ComboBox.Items.Add("<todas as caixas de entrada que tenho permissão dentro desse centralizador>")
                    ComboBox.Items.Add("<todas as caixas de entrada que tenho permissão no meu usuário>")
                End If
            End If

            If DB.State = ConnectionState.Closed Then DB.Open()

            SQL = "select Identificacao, Nome from RFDCaixaEntrada e (nolock)"

            If GrupoEconomico.Trim = "<todos>" Or GrupoEconomico.Trim = "<filtrar>" Then
                SQL += " where Identificacao = Identificacao"
            ElseIf GrupoEconomico.Trim = "<individuais>" Then
                SQL += " where isnull(GrupoEconomico,'') = ''"
            ElseIf GrupoEconomico.Trim = "<matriz>" Then
                ' Characters 9 to 12 of the identifier are tested: for "AAAAAAAA0001BB" the
                ' substring is '0001' and the row is kept. Rows with ConsiderarComoMatrizFederal =
                ' 'S' are kept too, a null flag being read as 'N'.
                SQL += " where (substring(Identificacao, 9, 4) = '0001' or isnull(ConsiderarComoMatrizFederal,'N') = 'S')"
            Else
                ' Any other text is taken as a real group name and matched exactly after trimming.
                SQL += " where  GrupoEconomico = " & Funcoes.aspas(GrupoEconomico.Trim)
            End If

            ' When the connection string contains this server name (compared case-insensitively),
            ' inboxes listed in the [BRANCO].MYGASGER table with Centralizador equal to the
            ' current database name and Status 'C' are excluded.
            If DB.ConnectionString.ToUpper.IndexOf("servidorcentral.example".ToUpper) <> -1 Then
                SQL += " and not exists (select 1 from [BRANCO].MYGASGER.dbo.RFDCaixaEntrada ee (NOLOCK)"
                SQL += " where ee.Identificacao = e.Identificacao"
                SQL += " and ee.Centralizador = db_name()"
                SQL += " and ee.Status = 'C' )"
            End If

            ' Same rule as the group combo: only NSQP and users with admin flag "S" skip the
            ' per-login membership check.
            If MySettingsUsuarioLogin.Trim.ToUpper <> "NSQP" And MySettingsAdminUser.Trim <> "S" Then
                SQL += " and exists (select * from RFDUsuariosCaixaEntrada u (nolock) where u.identificacao = e.identificacao and u.usuario = " & Funcoes.aspas(MySettingsUsuarioLogin.Trim.ToUpper) & ")"
            End If

            If MySettingsCaixasEntradasRestritas.Trim.Length <> 0 Then
                SQL += "  and e.Identificacao in (" & ListaIdentificacoes(MySettingsCaixasEntradasRestritas) & ")"
            End If

            ' Unless the history-server setting is exactly "S", only active inboxes are listed; a
            ' null Ativo counts as active.
            If MySettingsEstaServidorHistorico <> "S" Then
                SQL += " and isnull(e.Ativo,'S') = 'S'"
            End If

            If FechaSPED Then
                SQL += " and SPED = 'S'"
            End If

            ' Rows whose characters 9 to 12 are '0001' sort first, then every row is ordered by
            ' name.
            SQL += " ORDER BY CASE WHEN Substring(Identificacao, 9, 4) = '0001' THEN 1 ELSE 2 END, e.Nome"

            cmd.CommandText = SQL
            RS = cmd.ExecuteReader

            While RS.Read
                ' Example: Nome "ACME" and Identificacao "X1" give "ACME" followed by 41 spaces
                ' and "-X1"; a name longer than 45 characters is cut, so the hyphen stays at
                ' character 46.
                ComboBox.Items.Add(Microsoft.VisualBasic.Left(RS.Item("Nome").ToString.Trim & Space(45), 45) & "-" & RS.Item("Identificacao").ToString.Trim)
                ListaEmpresas.Add(Microsoft.VisualBasic.Left(RS.Item("Nome").ToString.Trim & Space(45), 45) & "-" & RS.Item("Identificacao").ToString.Trim)
            End While

            RS.Close()

            ComboBox.Tag = ListaEmpresas

        Catch ex As OleDb.OleDbException
            MsgBox("Aviso do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM")

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")

        Finally
            If DB.State = ConnectionState.Open Then DB.Close()

        End Try
    End Sub

    ''' <summary>
    ''' Variant of PopulaComboCaixaEntrada that uses the numeric admin level and handles
    ''' SUPORTEGERAL like NSQP; sentinel, server, activity and SPED handling match the first
    ''' version.
    ''' </summary>
    Public Sub PopulaComboCaixaEntrada2(ByRef ComboBox As System.Windows.Forms.ToolStripComboBox, ByVal GrupoEconomico As String, ByVal MySettingsUsuarioLogin As String, ByVal FechaSPED As Boolean, ByVal MySettingsAdminUser As String, ByVal MySettingsCaixasEntradasRestritas As String, ByVal MySettingsEstaServidorHistorico As String)
        Try
            ComboBox.Items.Clear()
            ComboBox.Tag = ""

            Dim ListaEmpresas As New List(Of String)

            If GrupoEconomico.Trim = "<todos>" Or GrupoEconomico.Trim = "<individuais>" Then
                If FechaSPED = False Then
                    ComboBox.Items.Add("<todas as caixas de entrada que tenho permissão>")
                Else
                    ComboBox.Items.Add("<todas as caixas de entrada que tenho permissão dentro desse centralizador>")
                    ComboBox.Items.Add("<todas as caixas de entrada que tenho permissão no meu usuário>")
                End If
            End If

            If DB.State = ConnectionState.Closed Then DB.Open()

            SQL = "select Identificacao, Nome from RFDCaixaEntrada e (nolock)"

            If GrupoEconomico.Trim = "<todos>" Or GrupoEconomico.Trim = "<filtrar>" Then
                SQL += " where Identificacao = Identificacao"
            ElseIf GrupoEconomico.Trim = "<individuais>" Then
                SQL += " where isnull(GrupoEconomico,'') = ''"
            ElseIf GrupoEconomico.Trim = "<matriz>" Then
                SQL += " where (substring(Identificacao, 9, 4) = '0001' or isnull(ConsiderarComoMatrizFederal,'N') = 'S')"
            Else
                SQL += " where  GrupoEconomico = " & Funcoes.aspas(GrupoEconomico.Trim)
            End If

            If DB.ConnectionString.ToUpper.IndexOf("servidorcentral.example".ToUpper) <> -1 Then
                SQL += " and not exists (select 1 from [BRANCO].MYGASGER.dbo.RFDCaixaEntrada ee (NOLOCK)"
                SQL += " where ee.Identificacao = e.Identificacao"
                SQL += " and ee.Centralizador = db_name()"
                SQL += " and ee.Status = 'C' )"
            End If

            ' A login other than NSQP and SUPORTEGERAL with level 6 is narrowed by the restricted
            ' list, or without one by the CPF join through usuario; every other user is limited
            ' only by the restricted list when it is set.
            If MySettingsUsuarioLogin.Trim.ToUpper <> "NSQP" And UCase(MySettingsUsuarioLogin.Trim.ToUpper) <> "SUPORTEGERAL" And Val(MySettingsAdminUser.Trim) = 6 Then
                If Val(MySettingsAdminUser.Trim) = 0 Then
                    SQL += " and exists (select * from RFDUsuariosCaixaEntrada u (nolock) where u.identificacao = e.identificacao and u.usuario = " & Funcoes.aspas(MySettingsUsuarioLogin.Trim.ToUpper) & ")"
                Else
                    If MySettingsCaixasEntradasRestritas.Trim.Length <> 0 Then
                        SQL += "  and e.Identificacao in (" & ListaIdentificacoes(MySettingsCaixasEntradasRestritas) & ")"
                    Else
                        SQL += " and exists (select * from RFDUsuariosCaixaEntrada u (nolock), usuario uu (nolock)"
                        SQL += " where u.usuario = uu.usuario and u.identificacao = e.identificacao and uu.CPF = " & Funcoes.aspas(MySettingsUsuarioLogin.Trim.ToUpper) & ")"
                    End If
                End If
            Else
                If MySettingsCaixasEntradasRestritas.Trim.Length <> 0 Then
                    SQL += "  and e.Identificacao in (" & ListaIdentificacoes(MySettingsCaixasEntradasRestritas) & ")"
                End If
            End If

            If MySettingsEstaServidorHistorico <> "S" Then
                SQL += " and isnull(Ativo,'S') = 'S'"
            End If

            If FechaSPED Then
                SQL += " and SPED = 'S'"
            End If

            SQL += " ORDER BY CASE WHEN Substring(Identificacao, 9, 4) = '0001' THEN 1 ELSE 2 END, e.Nome"

            cmd.CommandText = SQL
            RS = cmd.ExecuteReader

            While RS.Read
                ComboBox.Items.Add(Microsoft.VisualBasic.Left(RS.Item("Nome").ToString.Trim & Space(40), 40) & "-" & RS.Item("Identificacao").ToString.Trim)
                ListaEmpresas.Add(Microsoft.VisualBasic.Left(RS.Item("Nome").ToString.Trim & Space(45), 45) & "-" & RS.Item("Identificacao").ToString.Trim)
            End While

            RS.Close()

            ComboBox.Tag = ListaEmpresas

        Catch ex As OleDb.OleDbException
            MsgBox("Aviso do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM")

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")

        Finally
            If DB.State = ConnectionState.Open Then DB.Close()

        End Try
    End Sub


    ''' <summary>
    ''' Appends one grid row per permitted active inbox with the identifier, the name and True in
    ''' the third cell; rows already in the grid are kept.
    ''' </summary>
    Public Sub PopulaGridCaixaEntradas(ByRef datagridview As System.Windows.Forms.DataGridView, ByVal GrupoEconomico As String, ByVal MySettingsUsuarioLogin As String, ByVal FechaSPED As Boolean, ByVal MySettingsAdminUser As String, ByVal MySettingsCaixasEntradasRestritas As String)
        Try
            If DB.State = ConnectionState.Closed Then DB.Open()

            SQL = "select Identificacao, Nome from RFDCaixaEntrada e (nolock)"

            If GrupoEconomico.Trim = "<todos>" Then
                SQL += " where Identificacao = Identificacao"
            ElseIf GrupoEconomico.Trim = "<individuais>" Then
                SQL += " where isnull(GrupoEconomico,'') = ''"
            ElseIf GrupoEconomico.Trim = "<matriz>" Then
                ' Unlike the combos, <matriz> here uses only the '0001' position test and does not
                ' consider ConsiderarComoMatrizFederal.
                SQL += " where substring(Identificacao, 9, 4) = '0001'"
            Else
                SQL += " where  GrupoEconomico = " & Funcoes.aspas(GrupoEconomico.Trim)
            End If

            If DB.ConnectionString.ToUpper.IndexOf("servidorcentral.example".ToUpper) <> -1 Then
                SQL += " and not exists (select 1 from [BRANCO].MYGASGER.dbo.RFDCaixaEntrada ee (NOLOCK)"
                SQL += " where ee.Identificacao = e.Identificacao"
                SQL += " and ee.Centralizador = db_name()"
                SQL += " and ee.Status = 'C' )"
            End If

            ' Three cases by admin level: 0, which includes "S" and an empty string, requires a
            ' membership link for the login and also applies any restricted list; 6 uses the
            ' restricted list or, without one, the CPF join; any other level, NSQP or SUPORTEGERAL
            ' gets only the restricted list.
            If MySettingsUsuarioLogin.Trim.ToUpper <> "NSQP" And UCase(MySettingsUsuarioLogin.Trim.ToUpper) <> "SUPORTEGERAL" And (Val(MySettingsAdminUser.Trim) = 6 Or Val(MySettingsAdminUser.Trim) = 0) Then
                If Val(MySettingsAdminUser.Trim) = 0 Then
                    SQL += " and exists (select * from RFDUsuariosCaixaEntrada u (nolock) where u.identificacao = e.identificacao and u.usuario = " & Funcoes.aspas(MySettingsUsuarioLogin.Trim.ToUpper) & ")"
                    If MySettingsCaixasEntradasRestritas.Trim.Length <> 0 Then
                        SQL += "  and e.Identificacao in (" & ListaIdentificacoes(MySettingsCaixasEntradasRestritas) & ")"
                    End If
                Else
                    If MySettingsCaixasEntradasRestritas.Trim.Length <> 0 Then
                        SQL += "  and e.Identificacao in (" & ListaIdentificacoes(MySettingsCaixasEntradasRestritas) & ")"
                    Else
                        SQL += " and exists (select * from RFDUsuariosCaixaEntrada u (nolock), usuario uu (nolock)"
                        SQL += " where u.usuario = uu.usuario and u.identificacao = e.identificacao and uu.CPF = " & Funcoes.aspas(MySettingsUsuarioLogin.Trim.ToUpper) & ")"
                    End If
                End If
            Else
                If MySettingsCaixasEntradasRestritas.Trim.Length <> 0 Then
                    SQL += "  and e.Identificacao in (" & ListaIdentificacoes(MySettingsCaixasEntradasRestritas) & ")"
                End If
            End If

            ' Inactive inboxes are hidden here for every user; there is no history-server setting
            ' in this method.
            SQL += " and isnull(Ativo,'S') = 'S'"

            If FechaSPED Then
                SQL += " and SPED = 'S'"
            End If

            SQL += " order by e.nome"

            cmd.CommandText = SQL
            RS = cmd.ExecuteReader

            While RS.Read
                datagridview.Rows.Add(RS.Item("Identificacao"), RS.Item("Nome"), True)
            End While

            RS.Close()

            If DB.State = ConnectionState.Open Then DB.Close()

        Catch ex As OleDb.OleDbException
            MsgBox("Aviso do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM")

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Finally
            If RS IsNot Nothing AndAlso Not RS.IsClosed Then RS.Close()
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Loads every CNAE code and description into the given DataSet as table "Tabela" through DB2
    ''' and cmd2, sharing dtAdapter with PopulaGrid.
    ''' </summary>
    Public Sub PopularTabelaCNAE(ByRef DataSetCNAE As DataSet)
        Try
            If DB2.State = ConnectionState.Closed Then DB2.Open()

            SQL = "select CNAE, DESCRICAO from EFDMatrizCNAE with (NOLOCK)"

            cmd2.CommandText = SQL
            dtAdapter.SelectCommand = cmd2
            ' If "Tabela" already exists in the DataSet, Fill adds rows to it rather than
            ' replacing the table.
            dtAdapter.Fill(DataSetCNAE, "Tabela")

        Catch ex As OleDb.OleDbException
            MsgBox("Aviso do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM")

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")

        Finally
            If DB2.State = ConnectionState.Open Then DB2.Close()

        End Try
    End Sub

    ''' <summary>
    ''' Binds the grid to the shared DataSet: columns are cleared first, then the Identificacao and
    ''' Nome of inboxes are loaded into "Tabela". Exceptions are not caught here and reach the
    ''' caller.
    ''' </summary>
    Public Sub PopulaGrid(ByRef DataGridView1 As System.Windows.Forms.DataGridView)
        DataGridView1.Columns.Clear()

        If DB.State = ConnectionState.Closed Then DB.Open()

        SQL = "select e.Identificacao, e.Nome from RFDCaixaEntrada (nolock) e"

        ' Here the server-name exclusion opens the where clause itself; without that name no
        ' filter applies and all inboxes are loaded.
        If DB.ConnectionString.ToUpper.IndexOf("servidorcentral.example".ToUpper) <> -1 Then
            SQL += " where not exists (select 1 from [BRANCO].MYGASGER.dbo.RFDCaixaEntrada ee (NOLOCK)"
            SQL += " where ee.Identificacao = e.Identificacao"
            SQL += " and ee.Centralizador = db_name()"
            SQL += " and ee.Status = 'C')"
        End If

        SQL += " order by nome"
        cmd.CommandText = SQL

        dtAdapter.SelectCommand = cmd

        dtAdapter.Fill(DataSet, "Tabela")

        If DB.State = ConnectionState.Open Then DB.Close()

        ' DataMember picks the "Tabela" table inside the DataSet that Fill has just populated.
        DataGridView1.DataSource = DataSet
        DataGridView1.DataMember = "Tabela"
    End Sub

    ''' <summary>
    ''' Turns a comma-separated setting into the contents of an SQL IN list: each item is trimmed,
    ''' stripped of surrounding single quotes, trimmed again and passed through Funcoes.aspas, and
    ''' empty items are dropped. Example: "A, 'B',,C" yields entries for A, B and C joined by
    ''' commas.
    ''' </summary>
    Private Function ListaIdentificacoes(ByVal Lista As String) As String
        Dim itens As New List(Of String)
        For Each item As String In Lista.Split(","c)
            Dim valor As String = item.Trim.Trim("'"c).Trim
            If valor.Length <> 0 Then itens.Add(Funcoes.aspas(valor))
        Next
        ' When nothing remains, two single-quote characters are returned so the IN list still has
        ' an element.
        If itens.Count = 0 Then Return "''"
        Return String.Join(",", itens)
    End Function

End Class
