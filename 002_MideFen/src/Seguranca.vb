Imports System.Text.RegularExpressions
Imports System.Windows.Forms

''' <summary>
''' Holds one user's record and permission flags as public fields, and provides the database
''' routines that fill them, save them back, and manage the user's links to centralizadores, caixas
''' de entrada and menu Tela codes. Each routine opens its own OleDb connection from the connection
''' string it is given and closes it in Finally. Most routines show errors in a message box instead
''' of throwing, so their callers see a failure only as a False, zero or empty result, or not at all
''' for a Sub.
''' </summary>
Public Class Seguranca

    ''' <summary>
    ''' Helper instance. Every SQL value in this class goes through its aspas method, and it also
    ''' writes the login trace file.
    ''' </summary>
    private Funcoes As New TORROREXMonitorFuncoes
    ''' <summary>
    ''' Transaction of the most recent SalvarUsuarioOperacionalCaixaEntrada call. Each call replaces
    ''' it, and no other member reads it.
    ''' </summary>
    private objTran As System.Data.OleDb.OleDbTransaction
    ''' <summary>
    ''' Login of the acting user, set only by the constructor. GravaLogUsuarios writes it as
    ''' UsuarioAcao, and TelaAutorizada matches it against the CPF column of
    ''' TORROREXUsuariosAdminMenu.
    ''' </summary>
    private MySettingsUsuarioLogin As String = ""

    ''' <summary>
    ''' Identity fields of the loaded user. VerificaSeLoginValido,
    ''' TrazerPermissoesUsuarioNaBaseCentralizador and TrazerPermissoesDefault each overwrite a
    ''' different subset, so a value may still come from an earlier call. PerfilUsuario is also
    ''' written by SalvarUsuarioOperacionalCaixaEntradaRestricoes and read by
    ''' PopularListViewTelasAutorizados.
    ''' </summary>
    public PerfilUsuario As String = "", usuario As String = "", nome As String = "", Senha As String = "", Ativo As String = "", CPF As String = "", Localidade As String = "", Status As String = "", Email As String = ""
    ''' <summary>
    ''' Permission flags. The loaders read them through isnull(...,'N'), so a NULL column arrives as
    ''' "N" (CfopBloqueio arrives as an empty string). SalvarUsuarioOperacionalCaixaEntrada writes
    ''' each flag on these lines back in its UPDATE, so they must hold the intended values before a
    ''' save.
    ''' </summary>
    public AbaSPED As String = "", ConvSintegra As String = "", SubirXMLAdHoc As String = "", DigitarProdutoRelacionado As String = "", BloqueioAplicacao As String = "", CfopBloqueio As String = "", TrocarStatusNFE As String = "", ExcluirArquivoECF As String = "", ExcluirNF1 As String = "", VerSenha As String = ""
    public MarcarNFEImpSPED As String = "", ManifestacaoDestinatario As String = "", NaoPodeImprimirDANFE As String = "", ManifestacaoCiencia As String = "", ManifestacaoConfirmacao As String = ""
    ''' <summary>
    ''' NaoValidarPorResponsabilidade and IgnorarIntervencao are loaded only by
    ''' TrazerPermissoesDefault. TrazerPermissoesUsuarioNaBaseCentralizador leaves them as they
    ''' were.
    ''' </summary>
    public ManifestacaoDesconhecimento As String = "", ManifestacaoOperNaoRealizada As String = "", RespeitaDataLimite As String = "", NaoValidarPorResponsabilidade As String = "", IgnorarIntervencao As String = ""
    public ShadowCenter As String = "", PermCadastroProdutos As String = "", ClassificarSolicitacao As String = "", AtenderSolicitacao As String = "", CriarProdutosCAT As String = "", PermNotaServico As String = ""
    public PermSincronizacaoCad As String = "", GestaoCompetencia As String = "", PermGestaoProcesso As String = "", PermMovimento As String = "", HabilitarFilaTSPED As String = "", Intervencao As String = "", ValidaNCM As String = ""
    public TicketCompetenciaFechada As String = ""

    ''' <summary>
    ''' These address and contabilista fields have no initializer, so they are Nothing until
    ''' TrazerPermissoesDefault loads them. The save writes them back as they stand.
    ''' </summary>
    public Endereco, Bairro, CodigoCidade, Cidade, UF, CEP, Nro, Complemento, CRC As String
    public CNPJContabilista, TelefoneContabilista, FAXContabilista As String
    ''' <summary>
    ''' VisaoSAT flags are loaded only by TrazerPermissoesDefault, with NULL read as "N", and are
    ''' written back by SalvarUsuarioOperacionalCaixaEntrada.
    ''' </summary>
    public RecalcularMapaVisaoSAT As String = "", IncluiDesativadasVisaoSAT As String = "", ImprimirVisaoSAT As String = "", RelatorioQuebraSequencialVisaoSAT As String = "", AtalhoInexistenteVisaoSAT As String = ""
    public ConsultarSefazVisaoSAT As String = "", ExcelVisaoSAT As String = "", SalvarChavesRecibosVisaoSAT As String = "", ExcluirChavesRecibosVisaoSAT As String = "", InformarReciboVisaoSAT As String = ""
    public DownloadContingenciaSATVisaoSAT As String = ""
    
    ''' <summary>
    ''' Stores the acting login used by GravaLogUsuarios and TelaAutorizada. No other member assigns
    ''' it afterwards.
    ''' </summary>
    Public Sub New(_MySettingsUsuarioLogin As String)
        MySettingsUsuarioLogin = _MySettingsUsuarioLogin
    End Sub


    ''' <summary>
    ''' Clears the rows and sets a multi-select, full-row Details view. Columns are rebuilt only for
    ''' the three control names tested below. Any other ListView keeps its columns and must already
    ''' have at least two, or the TextAlign assignments at the end throw.
    ''' </summary>
    Sub FormatListViewCaixasEntradas(ByRef ListView As ListView)

        ListView.Items.Clear()
        ListView.Items.Clear()

        ListView.HideSelection = False
        ListView.MultiSelect = True
        ListView.FullRowSelect = True
        ListView.AllowColumnReorder = False
        ListView.AllowDrop = True
        ListView.View = View.Details

        If ListView.Name = "lstCxNao" Or ListView.Name = "lstCxSim" Or ListView.Name = "lstCaixaEntrada" Then

            ListView.Columns.Clear()

            ListView.Columns.Add("CaixaEntrada")
            ListView.Columns.Add("Descricao")

            ' Widths of 120 and 325 give 445 pixels in all.
            ' PopularListViewCaixasEntradasAutorizados and PopularListaCaixaEntrada put
            ' Identificacao in column 0 and Nome in column 1.
            ListView.Columns.Item(0).Width = 120 
            ListView.Columns.Item(1).Width = 325

        End If

        ListView.Columns.Item(0).TextAlign = HorizontalAlignment.Left
        ListView.Columns.Item(1).TextAlign = HorizontalAlignment.Left

    End Sub

    ''' <summary>
    ''' Unlike FormatListViewCaixasEntradas, this always rebuilds the columns. Only a control named
    ''' lstSim gets the third "Rest." column, which PopularListViewCentralizadoresAutorizados fills
    ''' with RestricaoCx.
    ''' </summary>
    Sub FormatListViewCentralizadores(ByRef ListView As ListView)

        ListView.Items.Clear()
        ListView.Items.Clear()

        ListView.HideSelection = False
        ListView.MultiSelect = True
        ListView.FullRowSelect = True
        ListView.AllowColumnReorder = False
        ListView.AllowDrop = True
        ListView.View = View.Details

        ListView.Columns.Clear()
        ListView.Columns.Add("Centralizador")
        ListView.Columns.Add("Nome")
        if ListView.name = "lstSim" then
            ListView.Columns.Add("Rest.")
        end if

        ' Totals stay close across names: lstNao is 115+325 = 440, lstSim is 115+270+50 = 435, and
        ' any other name is 120+325 = 445.
        If ListView.name = "lstNao" Then
            ListView.Columns.Item(0).Width = 115
            ListView.Columns.Item(1).Width = 325
        ElseIf ListView.name = "lstSim" Then
            ListView.Columns.Item(0).Width = 115
            ListView.Columns.Item(1).Width = 270
            ListView.Columns.Item(2).Width = 50
        Else
            ListView.Columns.Item(0).Width = 120
            ListView.Columns.Item(1).Width = 325
        End If

        ListView.Columns.Item(0).TextAlign = HorizontalAlignment.Left
        ListView.Columns.Item(1).TextAlign = HorizontalAlignment.Left

    End Sub

    ''' <summary>
    ''' Splits the active caixas de entrada of one centralizador into two lists for the given CPF.
    ''' lstCxNao gets those with no grant row in TORROREXUsuariosAdminCaixasEntradas, and lstCxSim
    ''' gets those with one. Both queries share one connection and command. An error is shown in a
    ''' message box and leaves any rows already added.
    ''' </summary>
    Sub PopularListViewCaixasEntradasAutorizados(ByRef lstCxSim As ListView, lstCxNao As ListView, ByVal xCentralizador As String, ByVal xCPF As String, ByVal ConnectionStringDB2 As String)

        Dim Conn As New System.Data.OleDb.OleDbConnection
        Dim Cmd As New System.Data.OleDb.OleDbCommand
        Dim TmpList As ListViewItem
        Dim dr As System.Data.OleDb.OleDbDataReader
        Dim SQL As String = ""

        Conn.ConnectionString = ConnectionStringDB2
        Cmd.Connection = Conn

        '=====================================================================================================================
        '          L I S T   V I E W   Q U E   U S U A R I O   N A O   T E M    A C E S S O
        '=====================================================================================================================
        Call FormatListViewCaixasEntradas(lstCxNao)
        ' Both lists are formatted before the Try, so they are cleared even when the connection or
        ' the query fails.
        Call FormatListViewCaixasEntradas(lstCxSim)

        Try

                If Conn.State = ConnectionState.Closed Then
                    Conn.Open()
                End If

            SQL = "SELECT Identificacao, Nome FROM TORROREXCaixaEntrada with (NOLOCK)"
            SQL += " WHERE Centralizador=" & Funcoes.aspas(xCentralizador) 
            SQL += " AND Status='A'"
            ' The subquery matches grants on both CPF and centralizador. A grant for the same
            ' caixa under another centralizador therefore does not count.
            SQL += " AND Identificacao NOT IN"
            SQL += " (SELECT CaixaEntrada FROM TORROREXUsuariosAdminCaixasEntradas with (NOLOCK)"
            SQL += " WHERE CPF=" & Funcoes.aspas(xCPF) 
            SQL += " AND Centralizador=" & Funcoes.aspas(xCentralizador) & ")"
            SQL += " order by Nome"

            Cmd.CommandText = SQL
            dr = Cmd.ExecuteReader()

            Do While dr.Read
                TmpList = lstCxNao.Items.Add(dr("Identificacao").ToString.Trim)
                TmpList.SubItems.Add(dr("Nome").ToString.Trim)
            Loop

            ' The reader is closed before Cmd runs the second query, because the connection serves
            ' one open reader at a time.
            dr.Close()

            '=====================================================================================================================
            '         L I S T   V I E W   Q U E   U S U A R I O   T E M    A C E S S O
            '=====================================================================================================================

            SQL = "SELECT Identificacao, Nome FROM TORROREXCaixaEntrada with (NOLOCK)"
            SQL += " WHERE Centralizador=" & Funcoes.aspas(xCentralizador) 
            SQL += " AND Status='A'"
            ' Same filters as the first query, but with IN instead of NOT IN, so no caixa appears
            ' in both lists.
            SQL += " AND Identificacao IN"
            SQL += " (SELECT CaixaEntrada FROM TORROREXUsuariosAdminCaixasEntradas with (NOLOCK) WHERE CPF=" & Funcoes.aspas(xCPF) 
            SQL += " AND Centralizador=" & Funcoes.aspas(xCentralizador) & ")"
            SQL += " order by Nome"

            Cmd.CommandText = SQL
            dr = Cmd.ExecuteReader()

            Do While dr.Read
                TmpList = lstCxSim.Items.Add(dr("Identificacao").ToString.Trim)
                TmpList.SubItems.Add(dr("Nome").ToString.Trim)
            Loop

            dr.Close()

        Catch err As System.Data.OleDb.OleDbException
            MsgBox("Erro No Banco de Dados: " & err.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If Conn.State = ConnectionState.Open Then Conn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Splits the active centralizadores in ListaContextoCentralizadores into those linked to the
    ''' CPF (lstSim, with RestricaoCx) and those not linked (lstNao). ListaContextoCentralizadores
    ''' is placed verbatim inside IN (...), so it must already be a comma-separated list of SQL
    ''' literals. An empty string gives IN (), and the resulting error goes to a message box.
    ''' </summary>
    Sub PopularListViewCentralizadoresAutorizados(ByRef lstSim As ListView, lstNao As ListView, ByVal xCPF As String, ListaContextoCentralizadores As String, ByVal ConnectionStringDB2 As String)

        Dim Conn As New System.Data.OleDb.OleDbConnection
        Dim Cmd As New System.Data.OleDb.OleDbCommand
        Dim TmpList As ListViewItem
        Dim dr As System.Data.OleDb.OleDbDataReader
        Dim SQL As String = ""

        Conn.ConnectionString = ConnectionStringDB2
        Cmd.Connection = Conn

        '=====================================================================================================================
        '          L I S T   V I E W   Q U E   U S U A R I O   N A O   T E M    A C E S S O
        '=====================================================================================================================
        Call FormatListViewCentralizadores(lstNao)
        Call FormatListViewCentralizadores(lstSim)

        Try

            If Conn.State = ConnectionState.Closed Then
                Conn.Open()
            End If


            SQL = "SELECT Identificacao, Nome from TORROREXCentralizador c with (nolock) "
            SQL += " where c.status = 'A'"
            SQL += " and c.Identificacao in (" & ListaContextoCentralizadores & ")"
            ' NOT EXISTS against this CPF's link rows gives exactly the complement of the join
            ' used for lstSim below.
            SQL += " and not exists (select 1 from TORROREXUsuariosAdminCentralizadores p with (nolock)"
            SQL += " where p.centralizador = c.Identificacao"
            SQL += " and p.cpf = " & Funcoes.aspas(xCPF.Trim) & ")"
            SQL += " order by c.nome"

            Cmd.CommandText = SQL
            dr = Cmd.ExecuteReader()

            Do While dr.Read
                TmpList = lstNao.Items.Add(dr("Identificacao").ToString.Trim)
                TmpList.SubItems.Add(dr("Nome").ToString.Trim)
            Loop

            dr.Close()

            '=====================================================================================================================
            '         L I S T   V I E W   Q U E   U S U A R I O   T E M    A C E S S O
            '=====================================================================================================================

            SQL = "SELECT Identificacao, Nome, RestricaoCx = isnull(RestricaoCx,'N') from TORROREXCentralizador c with (nolock), TORROREXUsuariosAdminCentralizadores p with (nolock) "
            SQL += " where c.status = 'A'"
            SQL += " and c.Identificacao in (" & ListaContextoCentralizadores & ")"
            ' The comma join keeps only centralizadores with a link row for this CPF. RestricaoCx
            ' is read from that link row, with NULL shown as 'N'.
            SQL += " and p.centralizador = c.identificacao"
            SQL += " and p.cpf = " & Funcoes.aspas(xCPF.Trim)
            SQL += " order by c.nome"

            Cmd.CommandText = SQL
            dr = Cmd.ExecuteReader()

            Do While dr.Read
                TmpList = lstSim.Items.Add(dr("Identificacao").ToString.Trim)
                TmpList.SubItems.Add(dr("Nome").ToString.Trim)
                ' This third subitem fills the "Rest." column, which FormatListViewCentralizadores
                ' adds only for a control named lstSim.
                TmpList.SubItems.Add(dr("RestricaoCx").ToString.Trim)
            Loop

            dr.Close()

        Catch err As System.Data.OleDb.OleDbException
            MsgBox("Erro No Banco de Dados: " & err.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If Conn.State = ConnectionState.Open Then Conn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Counts users of the visible profiles who are in scope for the context list. A user is in
    ''' scope through a link row to one of its centralizadores or through a LOCALIDADE in it.
    ''' Returns 0 when no row is read or an error is shown.
    ''' </summary>
    Function QtdeUsuariosCadastrados(ByVal ConnectionStringDB2 As String, ListaContextoCentralizadores As String, MySettingsPerfilUsuario As String) As Integer

        Dim Qtde As Integer = 0
        Dim Conn As New System.Data.OleDb.OleDbConnection
        Dim Cmd As New System.Data.OleDb.OleDbCommand
        Dim dr As System.Data.OleDb.OleDbDataReader
        Dim SQL As String = ""

        Conn.ConnectionString = ConnectionStringDB2
        Cmd.Connection = Conn

        Try

            If Conn.State = ConnectionState.Closed Then Conn.Open()
            SQL = "SELECT Qtde = count(*)"

            SQL += " FROM TORROREXUsuariosAdmin u with (nolock)"
            ' Only a caller profile of "5" also counts profile "5" users. Every other value,
            ' including empty, counts profile "6" only. PopularGridUsuarios widens the same choice
            ' for "2", "4" and empty too, so the count and the grid can differ for those callers.
            If MySettingsPerfilUsuario = "5" Then
                SQL += " where u.PerfilUsuario in ('5','6')"
            Else
                SQL += " where u.PerfilUsuario ='6'"
            End If
            SQL += " and ("
            SQL += " exists (select 1 from TORROREXUsuariosAdminCentralizadores e with (NOLOCK)"
            SQL += " where e.CPF = u.CPF"
            SQL += " and   e.centralizador in (" & ListaContextoCentralizadores & "))"
            SQL += " OR "
            SQL += " u.LOCALIDADE in (" & ListaContextoCentralizadores & ")"
            SQL += " )"
       
            Cmd.CommandText = SQL
            dr = Cmd.ExecuteReader()

            If dr.Read Then
                ' The value passes through ToString and is converted implicitly back to Integer on
                ' assignment.
                Qtde = dr("Qtde").ToString.Trim
            End If

            dr.Close()

        Catch err As System.Data.OleDb.OleDbException
            MsgBox("Erro No Banco de Dados: " & err.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If Conn.State = ConnectionState.Open Then Conn.Close()
        End Try

        Return Qtde

    End Function

    ''' <summary>
    ''' Binds DataGridView1 to a DataSet table named "Tabela" holding the users in scope. With
    ''' OperandoUsuarioTemplates, the query returns only CPF and Nome of profile "7" rows. Otherwise
    ''' it adds the contact, status, profile, LOCALIDADE, password and login columns, and limits
    ''' profiles by the caller's profile.
    ''' </summary>
    Sub PopularGridUsuarios(ByRef DataGridView1 As DataGridView, ByVal ConnectionStringDB2 As String, ListaContextoCentralizadores As String, FiltroStatus As String, MySettingsPerfilUsuario As String, OperandoUsuarioTemplates As Boolean)

        Dim Conn As New  System.Data.OleDb.OleDbConnection
        Dim Cmd As New System.Data.OleDb.OleDbCommand
        Dim SQL As String = ""

        Conn.ConnectionString = ConnectionStringDB2
        Cmd.Connection = Conn

        Try

            DataGridView1.Columns.Clear()

            If Conn.State = ConnectionState.Closed Then
                Conn.Open()
            End If

            SQL = "SELECT distinct u.CPF, u.Nome"
            ' A NULL PerfilUsuario is shown as "6".
            if OperandoUsuarioTemplates = false then SQL += " , u.Email, u.Status, PerfilUsuario = isnull(u.PerfilUsuario,'6'), u.LOCALIDADE, u.Senha, u.Usuario"
            SQL += " FROM TORROREXUsuariosAdmin u with (nolock)"
            if OperandoUsuarioTemplates then SQL += " where u.PerfilUsuario = '7'"
            if OperandoUsuarioTemplates = false then
                If MySettingsPerfilUsuario = "5" or MySettingsPerfilUsuario = "2" or MySettingsPerfilUsuario = "" or MySettingsPerfilUsuario = "4" Then
                    SQL += " where u.PerfilUsuario in ('5','6')"
                Else
                    SQL += " where u.PerfilUsuario ='6'"
                End If
            End If
            If FiltroStatus <> "<todos>" Then
                SQL += " and u.Status = " & Funcoes.aspas(Mid(FiltroStatus, 1, 1))
            End If

            ' This is the same scope rule as QtdeUsuariosCadastrados: a user is kept if any link
            ' row names a centralizador in the list, or if LOCALIDADE itself is in it. Each clause
            ' starts with "and", which relies on exactly one where clause having been added above;
            ' both branches add one.
            SQL += " and ("
            SQL += " exists (select 1 from TORROREXUsuariosAdminCentralizadores e"
            SQL += " where e.CPF = u.CPF"
            SQL += " and   e.centralizador in (" & ListaContextoCentralizadores & "))"
            SQL += " OR "
            SQL += " u.LOCALIDADE in (" & ListaContextoCentralizadores & ")"
            SQL += " )"

            SQL += " ORDER BY u.Nome"
            Cmd.CommandText = SQL

            Dim ds As New DataSet
            Dim da As New System.Data.OleDb.OleDbDataAdapter
            da.SelectCommand = Cmd
            ' Fill creates the "Tabela" table, and the grid's DataMember must use that same name.
            da.Fill(ds, "Tabela")

            DataGridView1.DataSource = ds
            DataGridView1.DataMember = "Tabela"

        Catch err As System.Data.OleDb.OleDbException
            MsgBox("Erro No Banco de Dados: " & err.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If Conn.State = ConnectionState.Open Then Conn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Deletes the user row for the CPF only when its profile is "7", so a CPF with any other
    ''' profile is left untouched. Link rows, caixa grants and menu rows for the CPF are not removed
    ''' here, and nothing is logged.
    ''' </summary>
    Sub ExcluiUsuarioTemplate(ByVal ConnectionStringDB2 As String, CPF As String)

        Dim Conn As New  System.Data.OleDb.OleDbConnection
        Dim Cmd As New System.Data.OleDb.OleDbCommand
        Dim SQL As String = ""

        Conn.ConnectionString = ConnectionStringDB2
        Cmd.Connection = Conn

        Try

            If Conn.State = ConnectionState.Closed Then
                Conn.Open()
            End If

            SQL = "DELETE TORROREXUsuariosAdmin "
            SQL += " where PerfilUsuario ='7'"
            SQL += " and CPF = " & Funcoes.aspas(CPF)
            Cmd.CommandText = SQL
            Cmd.ExecuteNonQuery()

        Catch err As System.Data.OleDb.OleDbException
            MsgBox("Erro No Banco de Dados: " & err.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If Conn.State = ConnectionState.Open Then Conn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Fills the ListBox with "CPF-Nome" strings for users linked to any centralizador in the
    ''' context list. Unlike PopularGridUsuarios, it does not consider LOCALIDADE. Its profile
    ''' widening applies to "5", "2" and empty, but not to "4".
    ''' </summary>
    Sub PopularListViewUsuariosAutorizados(ByRef Usuarios As ListBox, ByVal ConnectionStringDB2 As String, ListaContextoCentralizadores As String, FiltroStatus As String, MySettingsPerfilUsuario As String)

        Dim Conn As New  System.Data.OleDb.OleDbConnection
        Dim Cmd As New System.Data.OleDb.OleDbCommand
        Dim dr As System.Data.OleDb.OleDbDataReader
        Dim SQL As String = ""

        Conn.ConnectionString = ConnectionStringDB2
        Cmd.Connection = Conn

        Try

            Usuarios.Items.Clear()

            If Conn.State = ConnectionState.Closed Then
                Conn.Open()
            End If

            SQL = "SELECT distinct u.CPF, u.Nome, u.Email, u.Status, PerfilUsuario = isnull(u.PerfilUsuario,'6'), u.LOCALIDADE, u.Senha, u.Usuario"
            SQL += " FROM TORROREXUsuariosAdmin u with (nolock)"

            If MySettingsPerfilUsuario = "5" or MySettingsPerfilUsuario = "2" or MySettingsPerfilUsuario = ""  Then
                SQL += " where u.PerfilUsuario in ('5','6')"
            Else
                SQL += " where u.PerfilUsuario ='6'"
            End If
            SQL += " and ("
            SQL += " exists (select 1 from TORROREXUsuariosAdminCentralizadores e"
            SQL += " where e.CPF = u.CPF"
            ' The context list comes quoted and comma-separated, as ListaCentralizadoresAdministrador
            ' returns it; each centralizer goes as a parameter.
            For Each Centralizador As String In ListaContextoCentralizadores.Split(","c)
                ' Example: the item " 'AB''C'" becomes AB'C. Outer spaces and apostrophes are
                ' trimmed and doubled apostrophes collapse, so the parameter holds the bare id. An
                ' empty list still yields one empty parameter, because Split returns one element.
                Cmd.Parameters.AddWithValue("?", Centralizador.Trim.Trim("'"c).Replace("''", "'"))
            Next
            ' One "?" marker per parameter, since OleDb binds positional markers in order; three
            ' centralizadores give "in (?,?,?)". No parameter is added before the loop, so the
            ' count equals the list length.
            SQL += " and   e.centralizador in (" & String.Join(",", Enumerable.Repeat("?", Cmd.Parameters.Count)) & "))"
            SQL += " )"
            SQL += " ORDER BY u.Nome"
            Cmd.CommandText = SQL

            dr = Cmd.ExecuteReader()
            Do While dr.Read
                ' Each item is "CPF-Nome". AplicarUsuários takes the text before the first "-" as
                ' the CPF, so the CPF value itself must contain no hyphen.
                Usuarios.Items.Add(dr("CPF").ToString.Trim & "-" & dr("Nome").ToString.Trim)
            Loop
            dr.Close()

        Catch err As System.Data.OleDb.OleDbException
            MsgBox("Erro No Banco de Dados: " & err.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If Conn.State = ConnectionState.Open Then Conn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Returns the centralizadores linked to the CPF as one comma-separated string of Funcoes.aspas
    ''' values, the form PopularListViewUsuariosAutorizados splits apart. When cmbLocalidade is
    ''' given, it also fills the combo with "id - Nome" items. Returns an empty string when no rows
    ''' are found or an error is shown.
    ''' </summary>
    Function ListaCentralizadoresAdministrador(ByVal CPF As String, ByVal ConnectionStringDB2 As String, ByRef cmbLocalidade As ComboBox) As String

        Dim Msg As String = ""
        ' The combo is cleared before the query, so it stays empty when the CPF has no links.
        If Not cmbLocalidade Is Nothing Then cmbLocalidade.Items.Clear()

        Dim Conn         As New  System.Data.OleDb.OleDbConnection
        Dim Cmd          As New System.Data.OleDb.OleDbCommand
        Dim dr           As System.Data.OleDb.OleDbDataReader
        Dim SQL          As String
        
        Conn.ConnectionString = ConnectionStringDB2
        Cmd.Connection = Conn

        Try

            If Conn.State = ConnectionState.Closed Then Conn.Open()

            ' A CPF equal to this fixed literal, compared case-insensitively, lists every active
            ' centralizador instead of only linked ones. The alias keeps the column name
            ' Centralizador, so the loop below reads both query shapes alike.
            If CPF.ToUpper = "NSQP".ToUpper Then
                SQL = "select Centralizador = Identificacao, Nome from TORROREXCentralizador c with (nolock) "
                SQL += " where Status = 'A'"
                SQL += " order by Nome "
            Else
                SQL = "SELECT a.Centralizador, c.Nome"
                SQL += " FROM TORROREXUsuariosAdminCentralizadores a with (NOLOCK),"
                SQL += " TORROREXCentralizador c with (NOLOCK)"
                SQL += " where a.Centralizador = c.Identificacao"
                SQL += " and a.CPF = " & Funcoes.aspas(CPF)
                SQL += " order by c.Nome"
            End If

            Cmd.CommandText = SQL
            dr = Cmd.ExecuteReader()

            Do While dr.Read
                ' Each value is followed by a comma, and the trailing comma is cut after the loop.
                Msg += Funcoes.aspas(dr("Centralizador").ToString.Trim) & ","
                If Not cmbLocalidade Is Nothing Then
                    cmbLocalidade.Items.Add(dr("Centralizador").ToString.Trim & " - " & dr("Nome").ToString.Trim)
                End If
            Loop
            dr.Close()

            If Msg.Trim.Length <> 0 Then
                ' Mid is 1-based, so taking Trim.Length - 1 characters drops the final comma. For
                ' ids X and Y, "fX,fY," becomes "fX,fY", where fX stands for Funcoes.aspas of X.
                Msg = Mid(Msg, 1, Msg.Trim.Length - 1)
            End If

        Catch err As System.Data.OleDb.OleDbException
            MsgBox("Erro No Banco de Dados: " & err.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If Conn.State = ConnectionState.Open Then Conn.Close()
        End Try

        Return Msg

    End Function

    ''' <summary>
    ''' Looks up the login as a CPF in TORROREXUsuariosAdmin and loads usuario, nome, Senha, Status,
    ''' PerfilUsuario and Email into the fields. Unless VerificarApenasExistencia is True, it then
    ''' applies these checks in order: Status must be "A", a Senha of "*RESET*" forces a change, the
    ''' typed password must match, and a password older than 45 days forces a change. It returns
    ''' False at the first failed check.
    ''' </summary>
    Function VerificaSeLoginValido(ByVal ConnectionStringDB2 As String, xUsuarioLogin As String, SenhaAdmin As String, VerificarApenasExistencia As Boolean) As Boolean
        Dim Conn As New System.Data.OleDb.OleDbConnection
        Dim Cmd As New System.Data.OleDb.OleDbCommand
        Dim dr As System.Data.OleDb.OleDbDataReader
        Dim SQL As String
        Dim retorno As Boolean = True
        ' Cleared first, so a lookup that finds no row leaves PerfilUsuario empty rather than
        ' holding a previous user's profile.
        PerfilUsuario = ""
        Conn.ConnectionString = ConnectionStringDB2

        Try

            Dim posicao As Integer = -1
            If Conn.State = ConnectionState.Closed Then
                Conn.Open()
            End If

            Dim DataHoraUltimaAlteracao As String = ""
            Dim DiasDecorridos As Integer = 0

            SQL = "select Nome, Senha, Status, Usuario, PerfilUsuario, Email,"
            ' A NULL change date is replaced by a fixed fallback date, so DiasDecorridosSenha is
            ' always a number. datediff counts day boundaries up to the server's GETDATE().
            SQL += "DataHoraUltimaAlteracaoSenha = isnull(DataHoraUltimaAlteracaoSenha,'" & "2020-05-20" & "'), "
            SQL += "DiasDecorridosSenha = datediff(day, isnull(DataHoraUltimaAlteracaoSenha,'" & "2020-05-20" & "'), GETDATE())"
            SQL += " from TORROREXUsuariosAdmin u with (nolock)"
            SQL += " where CPF = " & Funcoes.aspas(xUsuarioLogin.Trim)
            Cmd.Connection = Conn
            Cmd.CommandText = SQL
            dr = Cmd.ExecuteReader()


            ' An unknown CPF returns False with no message, even when only existence is being
            ' checked.
            If Not dr.Read Then
                retorno = False
                Return retorno
            End If

            usuario = dr("usuario").ToString.Trim
            nome = dr("Nome").ToString.Trim
            Senha = dr("Senha").ToString.Trim
            Status = dr("Status").ToString.Trim
            PerfilUsuario = dr("PerfilUsuario").ToString.Trim
            Email = dr("Email").ToString.Trim
            DataHoraUltimaAlteracao = Format(dr("DataHoraUltimaAlteracaoSenha"), "yyyy/MM/dd")
            ' DiasDecorridosSenha is read as text and converted implicitly to Integer.
            DiasDecorridos = dr("DiasDecorridosSenha").ToString.Trim

            dr.Close()

            ' With VerificarApenasExistencia set to True, none of the checks below run, and the
            ' method returns True with the fields already loaded.
            If retorno = True And VerificarApenasExistencia = False Then

                ' Any Status other than "A" blocks the login, including an empty one.
                If Status <> "A" Then
                    MsgBox("Seu Usuário Não Se Encontra Ativo! Contacte Suporte Técnico!", MsgBoxStyle.Exclamation, "MENSAGEM")
                    retorno = False
                    Return retorno
                End If


                ' The "*RESET*" marker, which AlterarSenhaUsuario writes for a blank password, is
                ' tested before the typed password, so any typed password leads to the change
                ' dialog. The loop body returns on its first pass: the dialog opens once, and the
                ' caller gets False whatever happens inside it.
                If Senha = "*RESET*" Then
                    Funcoes.GravaLogOperacao("", "", "Validando Login: " & xUsuarioLogin.Trim & " - *RESET* encontrado", "LoginTrace.TXT")
                    Do while True
                        Dim frm As New frmTORROREXTrocaSenha
                        frm.ConnectionStringDB2 = connectionstringdb2
                        frm.UsuarioLogin = xUsuarioLogin.Trim
                        frm.ShowDialog()
                        retorno = False
                        Return retorno
                    loop
                Else
                    ' Both sides are trimmed and upper-cased, so a typed "abc" matches a stored
                    ' "ABC". This agrees with SalvarUsuarioOperacionalCaixaEntrada, which stores
                    ' the password upper-cased.
                    If Senha.Trim.ToUpper <> SenhaAdmin.Trim.ToUpper Then
                        MsgBox("Senha Inválida!", MsgBoxStyle.Exclamation, "MENSAGEM")
                        retorno = False
                        Return retorno
                    Else
                        ' The test is strictly greater than 45. A password changed 45 days ago
                        ' still passes, while 46 days shows the message, opens the change dialog
                        ' once and returns False.
                        If DiasDecorridos > 45 Then
                            Funcoes.GravaLogOperacao("", "", "Validando Login: " & xUsuarioLogin.Trim & " - Ultrapassou Validade - Dias Decorridos Senha: " & DiasDecorridos, "LoginTrace.TXT")
                            MsgBox("Senha Ja ultrapassou o Período de Validade de 45 dias e deverá ser alterada!", MsgBoxStyle.Critical, "MENSAGEM")
                            Do While True
                                Dim frm As New frmTORROREXTrocaSenha
                                frm.ConnectionStringDB2 = connectionstringdb2
                                frm.UsuarioLogin = xUsuarioLogin.Trim
                                frm.ShowDialog()
                                retorno = False
                                Return retorno
                            Loop
                        End If
                    End If
                End If
            End If


        Catch Err As Exception
            ' Any exception, including a failed Open, is shown as information and makes the result
            ' False.
            MsgBox("Mensagem do Sistema: " & Err.Message, MsgBoxStyle.Information, "MENSAGEM")
            retorno = False
        Finally
                If Conn.State = ConnectionState.Open Then Conn.Close()
        End Try

        Return retorno
    End Function

    ''' <summary>
    ''' Loads identity and permission flags from the usuario table behind ConnectionStringDB, not
    ''' from TORROREXUsuariosAdmin. Fields this query does not assign keep their previous values;
    ''' these include Status, PerfilUsuario, Localidade, NaoValidarPorResponsabilidade,
    ''' IgnorarIntervencao and the VisaoSAT flags. Returns False when no row matches or an error is
    ''' shown.
    ''' </summary>
    Function TrazerPermissoesUsuarioNaBaseCentralizador(ByVal ConnectionStringDB As String, xUsuarioLogin As String, xCPF As string) As Boolean
        Dim Conn As New System.Data.OleDb.OleDbConnection
        Dim Cmd As New System.Data.OleDb.OleDbCommand
        Dim dr As System.Data.OleDb.OleDbDataReader
        Dim SQL As String = ""
        Dim retorno As Boolean = True

        Conn.ConnectionString = ConnectionStringDB

        Try

            Dim posicao As Integer = -1
            If Conn.State = ConnectionState.Closed Then
                Conn.Open()
            End If

            SQL = "select usuario, "
            SQL += "senha,"
            SQL += "nome,"
            SQL += "email,"
            SQL += "Ativo,"
            SQL += "CPF,"
            SQL += "AbaSPED = isnull(AbaSPED,'N'),"
            SQL += "ConvSintegra = isnull(ConvSintegra,'N'),"
            SQL += "SubirXMLAdHoc = isnull(SubirXMLAdHoc,'N'),"
            SQL += "TrocarStatusNFE = isnull(TrocarStatusNFE,'N'),"
            SQL += "ExcluirArquivoECF = isnull(ExcluirArquivoECF,'N'),"
            SQL += "ExcluirNF1 = isnull(ExcluirNF1,'N'),"
            SQL += "VerSenha = isnull(VerSenha,'N'),"
            SQL += "MarcarNFEImpSPED = isnull(MarcarNFEImpSPED,'N'),"
            SQL += "ManifestacaoDestinatario = isnull(ManifestacaoDestinatario,'N'),"
            SQL += "ShadowCenter = isnull(ShadowCenter,'N'),"
            SQL += "NaoPodeImprimirDANFE = isnull(NaoPodeImprimirDANFE,'N'),"
            SQL += "ManifestacaoCiencia = isnull(ManifestacaoCiencia,'N'),"
            SQL += "ManifestacaoConfirmacao = isnull(ManifestacaoConfirmacao,'N'),"
            SQL += "ManifestacaoDesconhecimento = isnull(ManifestacaoDesconhecimento,'N'),"

            SQL += "ManifestacaoOperNaoRealizada = isnull(ManifestacaoOperNaoRealizada,'N'),"
            SQL += "RespeitaDataLimite = isnull(RespeitaDataLimite,'N'),"
            SQL += "GestaoCompetencia = isnull(GestaoCompetencia,'N'),"
            SQL += "TicketCompetenciaFechada = isnull(TicketCompetenciaFechada,'N'),"

            SQL += "PermCadastroProdutos = isnull(PermCadastroProdutos,'N'),"
            SQL += "ClassificarSolicitacao = isnull(ClassificarSolicitacao,'N'),"
            SQL += "AtenderSolicitacao = isnull(AtenderSolicitacao,'N'),"

            SQL += "CriarProdutosCAT = isnull(CriarProdutosCAT,'N'),"

            SQL += "PermNotaServico = isnull(PermNotaServico,'N'),"

            SQL += "PermSincronizacaoCad = isnull(PermSincronizacaoCad,'N'),"

            SQL += "PermGestaoCompetencia = isnull(PermGestaoCompetencia,'N'),"

            SQL += "PermGestaoProcesso = isnull(PermGestaoProcesso,'N'),"

            SQL += "PermMovimento = isnull(PermMovimento,'N'),"

            SQL += "HabilitarFilaTSPED = isnull(HabilitarFilaTSPED,'N'),"
            SQL += "Intervencao = isnull(Intervencao,'N'),"
            SQL += "ValidaNCM = isnull(ValidaNCM,'N'),"
            SQL += "DigitarProdutoRelacionado = isnull(DigitarProdutoRelacionado,'N'), "
            SQL += "BloqueioAplicacao = isnull(BloqueioAplicacao,'N'), "
            sql += "CfopBloqueio = isnull(CfopBloqueio,'')"

            SQL += " from usuario with (nolock) "
            ' A non-blank login takes precedence and is matched case-insensitively by upper-casing
            ' both sides. xCPF is used only when the login is blank.
            If xUsuarioLogin.Trim.Length<>0 Then
                SQL += " where upper(usuario) = " & Funcoes.aspas(xUsuarioLogin.ToUpper.Trim)
            Else
                SQL += " where CPF  = " & Funcoes.aspas(xCPF.Trim)
            End If
            Cmd.Connection = Conn
            Cmd.CommandText = SQL
            dr = Cmd.ExecuteReader()


            If Not dr.Read Then
                retorno = False
                Return retorno
            End If

            usuario = dr("usuario").ToString.Trim
            nome = dr("nome").ToString.Trim
            Senha = dr("senha").ToString.Trim
            ' A NULL ativo becomes "N". IIf evaluates both branches, which works here because
            ' ToString on DBNull gives an empty string.
            Ativo = IIf(IsDBNull(dr("ativo")), "N", dr("ativo").ToString.Trim)
            CPF = dr("CPF").ToString.Trim
            AbaSPED = dr("AbaSPED").ToString.Trim
            ConvSintegra = dr("ConvSintegra").ToString.Trim
            SubirXMLAdHoc = dr("SubirXMLAdHoc").ToString.Trim
            DigitarProdutoRelacionado = dr("DigitarProdutoRelacionado").ToString.Trim
            BloqueioAplicacao = dr("BloqueioAplicacao").ToString.Trim
            CfopBloqueio = dr("CfopBloqueio").ToString.Trim
            TrocarStatusNFE = dr("TrocarStatusNFE").ToString.Trim
            ExcluirArquivoECF = dr("ExcluirArquivoECF").ToString.Trim
            ExcluirNF1 = dr("ExcluirNF1").ToString.Trim
            VerSenha = dr("VerSenha").ToString.Trim
            MarcarNFEImpSPED = dr("MarcarNFEImpSPED").ToString.Trim
            ManifestacaoDestinatario = dr("ManifestacaoDestinatario").ToString.Trim
            NaoPodeImprimirDANFE = dr("NaoPodeImprimirDANFE").ToString.Trim
            ManifestacaoCiencia = dr("ManifestacaoCiencia").ToString.Trim
            ManifestacaoConfirmacao = dr("ManifestacaoConfirmacao").ToString.Trim

            ManifestacaoOperNaoRealizada = dr("ManifestacaoOperNaoRealizada").ToString.Trim
            RespeitaDataLimite = dr("RespeitaDataLimite").ToString.Trim

            ManifestacaoDesconhecimento = dr("ManifestacaoDesconhecimento").ToString.Trim
            ShadowCenter = dr("ShadowCenter").ToString.Trim
            GestaoCompetencia = dr("GestaoCompetencia").ToString.Trim
            TicketCompetenciaFechada = dr("TicketCompetenciaFechada").ToString.Trim
            PermCadastroProdutos = dr("PermCadastroProdutos").ToString.Trim

            ClassificarSolicitacao = dr("ClassificarSolicitacao").ToString.Trim
            AtenderSolicitacao = dr("AtenderSolicitacao").ToString.Trim

            CriarProdutosCAT = dr("CriarProdutosCAT").ToString.Trim

            PermNotaServico = dr("PermNotaServico").ToString.Trim

            PermSincronizacaoCad = dr("PermSincronizacaoCad").ToString.Trim


            PermGestaoProcesso = dr("PermGestaoProcesso").ToString.Trim

            PermMovimento = dr("PermMovimento").ToString.Trim

            HabilitarFilaTSPED = dr("HabilitarFilaTSPED").ToString.Trim
            Intervencao = dr("Intervencao").ToString.Trim
            ValidaNCM = dr("ValidaNCM").ToString.Trim

            dr.Close()

        Catch Err As Exception
            MsgBox("Mensagem do Sistema: " & Err.Message, MsgBoxStyle.Information, "MENSAGEM")
            retorno = False
        Finally
          If Conn.State = ConnectionState.Open Then Conn.Close()
        End Try

        Return retorno
    End Function

    ''' <summary>
    ''' Loads the full TORROREXUsuariosAdmin row for the CPF into the identity, permission, address
    ''' and VisaoSAT fields, the same set SalvarUsuarioOperacionalCaixaEntrada writes back. When
    ''' DataGridView2 is given, it is also bound to the CPF's change log. Returns False only when no
    ''' row is found; an exception is shown in a message box and the result stays True.
    ''' </summary>
    Function TrazerPermissoesDefault(ByVal ConnectionStringDB As String, xCPF As String, ByRef DataGridView2 As DataGridView) As Boolean
        Dim Conn As New System.Data.OleDb.OleDbConnection
        Dim Cmd As New System.Data.OleDb.OleDbCommand
        Dim dr As System.Data.OleDb.OleDbDataReader
        Dim SQL As String = ""
        Dim retorno As Boolean = True

        Conn.ConnectionString = ConnectionStringDB

        Try

            Dim posicao As Integer = -1
            If Conn.State = ConnectionState.Closed Then
                Conn.Open()
            End If

            SQL = "select CPF,"
            SQL += "Senha,"
            SQL += "Nome,"
            SQL += "Status,"
            SQL += "PerfilUsuario,"
            SQL += "Localidade,"
            SQL += "Email,"

            SQL += "AbaSPED = isnull(AbaSPED,'N'),"
            SQL += "ConvSintegra = isnull(ConvSintegra,'N'),"
            SQL += "SubirXMLAdHoc = isnull(SubirXMLAdHoc,'N'),"
            SQL += "TrocarStatusNFE = isnull(TrocarStatusNFE,'N'),"
            SQL += "ExcluirArquivoECF = isnull(ExcluirArquivoECF,'N'),"
            SQL += "ExcluirNF1 = isnull(ExcluirNF1,'N'),"
            SQL += "VerSenha = isnull(VerSenha,'N'),"
            SQL += "MarcarNFEImpSPED = isnull(MarcarNFEImpSPED,'N'),"
            SQL += "ManifestacaoDestinatario = isnull(ManifestacaoDestinatario,'N'),"
            SQL += "ShadowCenter = isnull(ShadowCenter,'N'),"

            SQL += "NaoPodeImprimirDANFE = isnull(NaoPodeImprimirDANFE,'N'),"
            SQL += "ManifestacaoCiencia = isnull(ManifestacaoCiencia,'N'),"
            SQL += "ManifestacaoConfirmacao = isnull(ManifestacaoConfirmacao,'N'),"

            SQL += "ManifestacaoDesconhecimento = isnull(ManifestacaoDesconhecimento,'N'),"
            SQL += "ManifestacaoOperNaoRealizada = isnull(ManifestacaoOperNaoRealizada,'N'),"
            SQL += "RespeitaDataLimite = isnull(RespeitaDataLimite,'N'),"
            SQL += "NaoValidarPorResponsabilidade = isnull(NaoValidarPorResponsabilidade,'N'),"
            SQL += "IgnorarIntervencao = isnull(IgnorarIntervencao,'N'),"

            SQL += "GestaoCompetencia = isnull(GestaoCompetencia,'N'),"
            SQL += "TicketCompetenciaFechada = isnull(TicketCompetenciaFechada,'N'),"

            SQL += "PermCadastroProdutos = isnull(PermCadastroProdutos,'N'),"
            SQL += "ClassificarSolicitacao = isnull(ClassificarSolicitacao,'N'),"
            SQL += "AtenderSolicitacao = isnull(AtenderSolicitacao,'N'),"
            SQL += "CriarProdutosCAT = isnull(CriarProdutosCAT,'N'),"

            SQL += "PermNotaServico = isnull(PermNotaServico,'N'),"
            SQL += "PermSincronizacaoCad = isnull(PermSincronizacaoCad,'N'),"
            SQL += "PermGestaoCompetencia = isnull(PermGestaoCompetencia,'N'),"
            SQL += "PermGestaoProcesso = isnull(PermGestaoProcesso,'N'),"
            SQL += "PermMovimento = isnull(PermMovimento,'N'),"

            SQL += "HabilitarFilaTSPED = isnull(HabilitarFilaTSPED,'N'),"
            SQL += "Intervencao = isnull(Intervencao,'N'),"
            SQL += "ValidaNCM = isnull(ValidaNCM,'N'),"
            SQL += "DigitarProdutoRelacionado = isnull(DigitarProdutoRelacionado,'N'), "
            SQL += "BloqueioAplicacao = isnull(BloqueioAplicacao,'N'), "
            sql += "CfopBloqueio = isnull(CfopBloqueio,''),"

            SQL += "RecalcularMapaVisaoSAT = isnull(RecalcularMapaVisaoSAT,'N'),"
            SQL += "IncluiDesativadasVisaoSAT = isnull(IncluiDesativadasVisaoSAT,'N'),"
            SQL += "ImprimirVisaoSAT = isnull(ImprimirVisaoSAT,'N'),"
            SQL += "RelatorioQuebraSequencialVisaoSAT = isnull(RelatorioQuebraSequencialVisaoSAT,'N'),"
            SQL += "AtalhoInexistenteVisaoSAT = isnull(AtalhoInexistenteVisaoSAT,'N'),"
            SQL += "ConsultarSefazVisaoSAT = isnull(ConsultarSefazVisaoSAT,'N'),"
            SQL += "ExcelVisaoSAT = isnull(ExcelVisaoSAT,'N'),"
            SQL += "SalvarChavesRecibosVisaoSAT = isnull(SalvarChavesRecibosVisaoSAT,'N'),"
            SQL += "ExcluirChavesRecibosVisaoSAT = isnull(ExcluirChavesRecibosVisaoSAT,'N'),"
            SQL += "InformarReciboVisaoSAT = isnull(InformarReciboVisaoSAT,'N'),"
            SQL += "DownloadContingenciaSATVisaoSAT = isnull(DownloadContingenciaSATVisaoSAT,'N'),"
            SQL += "Endereco,"
            SQL += "Bairro,"
            SQL += "CodigoCidade,"
            SQL += "Cidade,"
            SQL += "UF,"
            SQL += "CEP,"
            SQL += "Nro,"
            SQL += "Complemento,"
            SQL += "CRC,"
            SQL += "CNPJContabilista,"
            SQL += "TelefoneContabilista,"
            SQL += "FAXContabilista"
            SQL += " from TORROREXUsuariosAdmin with (nolock) "
            SQL += " where CPF  = " & Funcoes.aspas(xCPF.Trim)
            Cmd.Connection = Conn
            Cmd.CommandText = SQL
            dr = Cmd.ExecuteReader()


            If Not dr.Read Then
                retorno = False
                Return retorno
            End If

            CPF = dr("CPF").ToString.Trim
            Senha = dr("senha").ToString.Trim
            nome = dr("nome").ToString.Trim
            Status = dr("Status").ToString.Trim
            PerfilUsuario = dr("PerfilUsuario").ToString.Trim
            Localidade = dr("Localidade").ToString.Trim
            Email = dr("Email").ToString.Trim
            AbaSPED = dr("AbaSPED").ToString.Trim
            ConvSintegra = dr("ConvSintegra").ToString.Trim
            SubirXMLAdHoc = dr("SubirXMLAdHoc").ToString.Trim
            DigitarProdutoRelacionado = dr("DigitarProdutoRelacionado").ToString.Trim
            BloqueioAplicacao = dr("BloqueioAplicacao").ToString.Trim
            CfopBloqueio = dr("CfopBloqueio").ToString.Trim
            TrocarStatusNFE = dr("TrocarStatusNFE").ToString.Trim
            ExcluirArquivoECF = dr("ExcluirArquivoECF").ToString.Trim
            ExcluirNF1 = dr("ExcluirNF1").ToString.Trim
            VerSenha = dr("VerSenha").ToString.Trim

            MarcarNFEImpSPED = dr("MarcarNFEImpSPED").ToString.Trim
            ManifestacaoDestinatario = dr("ManifestacaoDestinatario").ToString.Trim
            NaoPodeImprimirDANFE = dr("NaoPodeImprimirDANFE").ToString.Trim
            ManifestacaoCiencia = dr("ManifestacaoCiencia").ToString.Trim
            ManifestacaoConfirmacao = dr("ManifestacaoConfirmacao").ToString.Trim

            ManifestacaoDesconhecimento = dr("ManifestacaoDesconhecimento").ToString.Trim
            ManifestacaoOperNaoRealizada = dr("ManifestacaoOperNaoRealizada").ToString.Trim
            RespeitaDataLimite = dr("RespeitaDataLimite").ToString.Trim
            NaoValidarPorResponsabilidade = dr("NaoValidarPorResponsabilidade").ToString.Trim
            IgnorarIntervencao = dr("IgnorarIntervencao").ToString.Trim

            ShadowCenter = dr("ShadowCenter").ToString.Trim
            GestaoCompetencia = dr("GestaoCompetencia").ToString.Trim
            TicketCompetenciaFechada = dr("TicketCompetenciaFechada").ToString.Trim
           
            PermCadastroProdutos = dr("PermCadastroProdutos").ToString.Trim

            ClassificarSolicitacao = dr("ClassificarSolicitacao").ToString.Trim
            AtenderSolicitacao = dr("AtenderSolicitacao").ToString.Trim

            CriarProdutosCAT = dr("CriarProdutosCAT").ToString.Trim

            PermNotaServico = dr("PermNotaServico").ToString.Trim

            PermSincronizacaoCad = dr("PermSincronizacaoCad").ToString.Trim

            PermGestaoProcesso = dr("PermGestaoProcesso").ToString.Trim

            PermMovimento = dr("PermMovimento").ToString.Trim

            HabilitarFilaTSPED = dr("HabilitarFilaTSPED").ToString.Trim
            Intervencao = dr("Intervencao").ToString.Trim
            ValidaNCM = dr("ValidaNCM").ToString.Trim

            Endereco = dr("Endereco").ToString.Trim
            Bairro = dr("Bairro").ToString.Trim

            CodigoCidade = dr("CodigoCidade").ToString.Trim
            Cidade = dr("Cidade").ToString.Trim

            UF = dr("UF").ToString.Trim
            CEP = dr("CEP").ToString.Trim
            Nro = dr("Nro").ToString.Trim
            Complemento = dr("Complemento").ToString.Trim
            CRC = dr("CRC").ToString.Trim

            CNPJContabilista = dr("CNPJContabilista").ToString.Trim
            TelefoneContabilista = dr("TelefoneContabilista").ToString.Trim
            FAXContabilista = dr("FAXContabilista").ToString.Trim

            RecalcularMapaVisaoSAT = dr("RecalcularMapaVisaoSAT").ToString.Trim
            IncluiDesativadasVisaoSAT = dr("IncluiDesativadasVisaoSAT").ToString.Trim
            ImprimirVisaoSAT = dr("ImprimirVisaoSAT").ToString.Trim
            RelatorioQuebraSequencialVisaoSAT = dr("RelatorioQuebraSequencialVisaoSAT").ToString.Trim
            AtalhoInexistenteVisaoSAT = dr("AtalhoInexistenteVisaoSAT").ToString.Trim
            ConsultarSefazVisaoSAT = dr("ConsultarSefazVisaoSAT").ToString.Trim
            ExcelVisaoSAT = dr("ExcelVisaoSAT").ToString.Trim
            SalvarChavesRecibosVisaoSAT = dr("SalvarChavesRecibosVisaoSAT").ToString.Trim
            ExcluirChavesRecibosVisaoSAT = dr("ExcluirChavesRecibosVisaoSAT").ToString.Trim
            InformarReciboVisaoSAT = dr("InformarReciboVisaoSAT").ToString.Trim
            DownloadContingenciaSATVisaoSAT = dr("DownloadContingenciaSATVisaoSAT").ToString.Trim

            dr.Close()

            ' The log query reuses the same command and connection after the reader is closed.
            ' Operacao 'A' is shown as Inclusão/Alteração and any other code as Exclusão, matching
            ' the 'A' and 'D' codes GravaLogUsuarios writes.
            If Not (DataGridView2 Is Nothing) then 
                DataGridView2.Columns.Clear()
                SQL = "select DataHora,"
                SQL += "Operacao = case when Operacao = 'A' then 'Inclusão/Alteração' else 'Exclusão' end,"
                SQL += "UsuarioAcao,"
                SQL += "Centralizador,"
                SQL += "CaixaEntrada,"
                SQL += "LogSQL"
                SQL += " from TORROREXUsuariosAdmin_LOG with (NOLOCK)"
                SQL += " where CPF = " & Funcoes.aspas(xCPF.Trim)
                Cmd.CommandText = SQL

                Dim ds As New DataSet
                Dim da As New System.Data.OleDb.OleDbDataAdapter
                da.SelectCommand = Cmd
                da.Fill(ds, "Tabela")

                DataGridView2.DataSource = ds
                DataGridView2.DataMember = "Tabela"
            End if

        Catch Err As Exception
            MsgBox("Mensagem do Sistema: " & Err.Message, MsgBoxStyle.Information, "MENSAGEM")
        Finally
            If Conn.State = ConnectionState.Open Then Conn.Close()
        End Try

        Return retorno
    End Function

    ''' <summary>
    ''' Fills lstTelas with the Tela codes granted to the CPF in TORROREXUsuariosAdminMenu, in the
    ''' order the server returns them. The result is always True, because errors are only shown in a
    ''' message box.
    ''' </summary>
    Function TrazerPermissoesTelas(ByVal ConnectionStringDB As String, xCPF As String, ByRef lstTelas As ListBox) As Boolean
        Dim Conn As New System.Data.OleDb.OleDbConnection
        Dim Cmd As New System.Data.OleDb.OleDbCommand
        Dim dr As System.Data.OleDb.OleDbDataReader
        Dim SQL As String = ""
        Dim retorno As Boolean = True

        Conn.ConnectionString = ConnectionStringDB

        Try

            Dim posicao As Integer = -1
            If Conn.State = ConnectionState.Closed Then
                Conn.Open()
            End If

            SQL = "select Tela "
            SQL += " from TORROREXUsuariosAdminMenu with (nolock) "
            SQL += " where CPF  = " & Funcoes.aspas(xCPF.Trim)
            ' The list is cleared only after the connection opens, so a failed Open leaves the
            ' previous items in place.
            lstTelas.Items.Clear()
            Cmd.Connection = Conn
            Cmd.CommandText = SQL
            dr = Cmd.ExecuteReader()

            Do While dr.Read
                ' Items hold the field values as read, untrimmed, unlike the ListView loaders,
                ' which trim their text.
                lstTelas.Items.Add(dr("Tela"))
            Loop
            dr.Close()

        Catch Err As Exception
            MsgBox("Mensagem do Sistema: " & Err.Message, MsgBoxStyle.Information, "MENSAGEM")
        Finally
            If Conn.State = ConnectionState.Open Then Conn.Close()
        End Try

        Return retorno
    End Function

    ''' <summary>
    ''' Reports through its ByRef arguments whether the username exists in the usuario table,
    ''' whether any row there already has the CPF, and which other user holds it. The outputs are
    ''' reset first, so a failed query leaves them False and empty. The first Open runs outside the
    ''' Try, so a connection failure propagates to the caller instead of reaching a message box.
    ''' </summary>
    Private Sub VerificaExistenciaUsuarioCPF(ByRef xCPF As String, xUsuario As String, ByRef UsuarioExiste As Boolean, ByRef CPFJaExiste As Boolean, ByRef UsuarioUsandoCPF As String, ByVal ConnectionStringDB As String)

        UsuarioExiste = False
        CPFJaExiste = False
        UsuarioUsandoCPF = ""

        Dim Conn As New System.Data.OleDb.OleDbConnection
        Dim Cmd As New System.Data.OleDb.OleDbCommand
        Dim dr As System.Data.OleDb.OleDbDataReader
        Dim SQL As String = ""

        Conn.ConnectionString = ConnectionStringDB

        If Conn.State = ConnectionState.Closed Then Conn.Open()

        Cmd.Connection = Conn

        Try

            If Conn.State = ConnectionState.Closed Then
                Conn.Open()
            End If


            SQL = "select usuario, nome from usuario with (NOLOCK)"
            SQL += " where usuario = " & Funcoes.aspas(xUsuario)
            Cmd.CommandText = SQL
            dr = Cmd.ExecuteReader()

            If dr.Read Then
                UsuarioExiste = True
            End If
            dr.Close()


            SQL = "select usuario, nome from usuario with (NOLOCK) "
            SQL += " where CPF = " & Funcoes.aspas(xCPF)
            Cmd.CommandText = SQL
            dr = Cmd.ExecuteReader()

            Do Until dr.Read = False
                CPFJaExiste = True
                ' A row for the same user, compared trimmed and upper-cased, sets only
                ' CPFJaExiste. With several other owners, the last one read is reported as
                ' "usuario-nome".
                If Not dr("usuario").ToString.Trim.ToUpper = xUsuario.Trim.ToUpper Then
                    UsuarioUsandoCPF = dr("usuario").ToString.Trim & "-" & dr("nome").ToString.Trim 
                End If
            Loop
            dr.Close()

        Catch err As System.Data.OleDb.OleDbException
            MsgBox("Aviso do Banco de Dados: " & err.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Finally
            If Conn.State = ConnectionState.Open Then Conn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Applies one direction of a link change in a single transaction. With an empty
    ''' lstSimCentralizadores, it inserts links for each "|"-separated id in lstNaoCentralizadores;
    ''' with an empty lstNaoCentralizadores, it deletes each listed link and every caixa grant under
    ''' it. Each change is logged through the same command, so log rows commit or roll back with the
    ''' change. Returns True after commit and False after a rollback.
    ''' </summary>
    Function AdicionarCentralizadorUsuarioOperacional(ByVal ConnectionStringDB2 As String, ByVal xCPF As String, lstNaoCentralizadores As String, lstSimCentralizadores As String) As Boolean

        Dim retorno As Boolean = False

        ' Split on "|": "A|B" gives two ids, and an empty string gives one empty id. If both lists
        ' are empty, both loops run once with an empty id. If both are filled, neither loop runs
        ' and the empty transaction commits.
        Dim arrLstNaoCentralizadores() As String = lstNaoCentralizadores.Trim.Split("|")
        Dim arrLstSimCentralizadores() As String = lstSimCentralizadores.Trim.Split("|")

        Dim Conn As New System.Data.OleDb.OleDbConnection
        Dim Cmd As New System.Data.OleDb.OleDbCommand
        Dim SQL As String = ""
        Dim Tran As System.Data.OleDb.OleDbTransaction

        Conn.ConnectionString = ConnectionStringDB2

        ' Open and BeginTransaction run outside the Try, so failures there reach the caller rather
        ' than the message box and rollback.
        If Conn.State = ConnectionState.Closed Then Conn.Open()
        Cmd.Connection = Conn
        Tran = Conn.BeginTransaction
        Cmd.Transaction = Tran

        Try

            If lstSimCentralizadores.Trim.Length = 0 Then
                For x As Integer = 0 To arrLstNaoCentralizadores.Count - 1

                    ' New links here always get RestricaoCx 'S', regardless of profile.
                    ' SalvarUsuarioOperacionalCaixaEntrada, by contrast, picks the value from the
                    ' profile.
                    SQL = "insert TORROREXUsuariosAdminCentralizadores ( cpf, centralizador, RestricaoCx) values ("
                    SQL += Funcoes.aspas(xCPF.Trim) & ","
                    SQL += Funcoes.aspas(arrLstNaoCentralizadores(x).Trim) & ","
                    SQL += Funcoes.aspas("S") & ")"
                    Cmd.CommandText = SQL
                    Cmd.ExecuteNonQuery()

                    GravaLogUsuarios(Cmd, "A", xCPF, arrLstNaoCentralizadores(x).Trim, "", "")

                Next
            End If

            If lstNaoCentralizadores.Trim.Length = 0 Then

                '------------------------------------------------------------------------------------------------
                ' alterações disponibilidade restrição

                For x As Integer = 0 To arrLstSimCentralizadores.Count - 1

                    SQL = "DELETE TORROREXUsuariosAdminCentralizadores "
                    SQL += " where CPF = " & Funcoes.aspas(xCPF.Trim)
                    SQL += " and Centralizador = " & Funcoes.aspas(arrLstSimCentralizadores(x).Trim)
                    Cmd.CommandText = SQL
                    Cmd.ExecuteNonQuery()

                    GravaLogUsuarios(Cmd, "D", xCPF, arrLstSimCentralizadores(x).Trim, "", "")

                    ' The caixa grants under the removed link are deleted in the same transaction.
                    ' The log row records "<todas>" as the caixa, together with this DELETE text.
                    SQL = "DELETE TORROREXUsuariosAdminCaixasEntradas "
                    SQL += " WHERE Centralizador = " & Funcoes.aspas(arrLstSimCentralizadores(x).Trim)
                    SQL += " AND CPF = " & Funcoes.aspas(xCPF)
                    Cmd.CommandText = SQL
                    Cmd.ExecuteNonQuery()

                    Call GravaLogUsuarios(Cmd, "D", xCPF, arrLstSimCentralizadores(x).Trim, "<todas>", SQL)

                Next
            End If

            Tran.Commit()
            retorno = True

        Catch err As System.Data.OleDb.OleDbException
            If Not Tran Is Nothing Then Tran.Rollback()
            MsgBox("Erro No Banco de Dados: " & err.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            If Not Tran Is Nothing Then Tran.Rollback()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If Conn.State = ConnectionState.Open Then Conn.Close()
        End Try

        Return retorno

    End Function

    ''' <summary>
    ''' Throws when the trimmed password equals, case-sensitively, any of the 8 most recent history
    ''' entries for the CPF; otherwise it returns quietly. AlterarSenhaUsuario records history but
    ''' does not call this, so callers that want the rule must call this first. Errors are rethrown
    ''' as a plain Exception carrying only the message.
    ''' </summary>
    Sub VerificaSenhaValidaNoHistorico(ByVal ConnectionStringDB2 As String, xCPF As String, Senha As String)

        Dim Conn            As New System.Data.OleDb.OleDbConnection
        Dim Cmd             As New System.Data.OleDb.OleDbCommand
        Dim dr              As System.Data.OleDb.OleDbDataReader
        Dim SQL             As String = ""

        Conn.ConnectionString = ConnectionStringDB2

        Try
            If Conn.State = ConnectionState.Closed Then Conn.Open()
            Cmd.Connection = Conn

            dim SenhaRepetida as boolean = false

            ' TOP 8 with DESC order picks the newest entries, so a password that is now the
            ' 9th-newest entry is accepted again.
            sql += "select TOP 8 Senha from TORROREXUsuariosAdminHistSenha with (NOLOCK)"
            SQL += " where CPF = " & Funcoes.aspas(xCPF.Trim)
            SQL += " order by DataHoraUltimaAlteracaoSenha DESC"

            Cmd.CommandText = SQL
            dr = Cmd.ExecuteReader()

            Do While dr.Read
                if Senha.Trim = dr("Senha").ToString.Trim then
                    SenhaRepetida = true
                    exit Do
                end if
            loop
            dr.Close()

            if SenhaRepetida then
                ' Thrown inside the Try, so the catch below rethrows it with the same message.
                throw new exception ("Senha Ja Foi Utilizada nas Últimas 8 Alterações")
            end if

        Catch err As Exception
            Throw New Exception(err.Message)
        Finally
            If Conn.State = ConnectionState.Open Then Conn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Stores the password as given, not upper-cased, and stamps the change time. A blank password
    ''' becomes the "*RESET*" marker, which VerificaSeLoginValido turns into a forced change. Errors
    ''' are rethrown with a hint to repeat the operation, so the caller must catch them.
    ''' </summary>
    Public Sub AlterarSenhaUsuario(ByVal ConnectionStringDB2 As String, xCPF As String, Senha As String)

        Dim Conn            As New System.Data.OleDb.OleDbConnection
        Dim Cmd             As New System.Data.OleDb.OleDbCommand
        Dim SQL             As String = ""

        Conn.ConnectionString = ConnectionStringDB2

        If senha.trim.length() = 0 then
            senha = "*RESET*"
        end if

        Try

            If Conn.State = ConnectionState.Closed Then
                Conn.Open()
            End If

            Cmd.Connection = Conn

            ' One variable feeds both the UPDATE and the history INSERT, so both rows carry the
            ' same time. The next login's day count starts from that time.
            SQL += " declare @DataHoraUltimaAlteracaoSenha smalldatetime = GETDATE()"

            SQL += " update TORROREXUsuariosAdmin SET "
            SQL += " Senha = " & Funcoes.aspas(Senha) & ","
            SQL += " DataHoraUltimaAlteracaoSenha = @DataHoraUltimaAlteracaoSenha"
            SQL += " where CPF = " & Funcoes.aspas(xCPF.Trim)

            ' The marker is not written to history, so it never blocks a later password in
            ' VerificaSenhaValidaNoHistorico.
            if Senha <> "*RESET*" then
                SQL += "insert TORROREXUsuariosAdminHistSenha ("
                SQL +=  "CPF,"
                SQL +=  "DataHoraUltimaAlteracaoSenha,"
                SQL +=  "Senha"
                SQL +=  ") values ("
                SQL += Funcoes.aspas(xCPF.Trim) & ","
                SQL +=  "@DataHoraUltimaAlteracaoSenha,"
                SQL += Funcoes.aspas(Senha) & ")"
            end if

            Cmd.CommandText = SQL
            Cmd.ExecuteNonQuery()

        Catch err As Exception
            Throw new exception ("Mensagem do Sistema: " & err.Message & vbCrLf & "Refaça a Operação!")
        Finally
            If Conn.State = ConnectionState.Open Then Conn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Appends one row to TORROREXUsuariosAdmin_LOG using the caller's command. It therefore runs
    ''' on that command's connection and inside any transaction attached to it. It overwrites
    ''' cmd.CommandText, so a caller must set the text again before its next statement, as every
    ''' caller here does.
    ''' </summary>
    Private Sub GravaLogUsuarios(ByRef cmd As System.Data.OleDb.OleDbCommand, xOperacao As String, xCPF As String, xCentralizador As String, xCaixaEntrada As String, xLogSQL As String)

        Dim SQLINS As String = ""

        SQLINS = "INSERT TORROREXUsuariosAdmin_LOG ("
        SQLINS += "DataHora,"
        SQLINS += "UsuarioAcao,"
        SQLINS += "CPF,"
        SQLINS += "Centralizador,"
        SQLINS += "CaixaEntrada,"
        SQLINS += "Operacao,"
        SQLINS += "LogSQL"
        SQLINS += ") VALUES ("
        SQLINS += "GETDATE(),"
        ' UsuarioAcao is the login given to the constructor, not the CPF being changed.
        SQLINS += Funcoes.aspas(MySettingsUsuarioLogin) & ","
        SQLINS += Funcoes.aspas(xCPF) & ","
        SQLINS += Funcoes.aspas(xCentralizador) & ","
        SQLINS += Funcoes.aspas(xCaixaEntrada) & ","
        SQLINS += Funcoes.aspas(xOperacao) & ","
        ' Apostrophes in the logged SQL become double quotes (Chr(34)) before quoting, so where
        ' CPF = 'X' is stored as where CPF = "X".
        SQLINS += Funcoes.aspas(xLogSQL.Replace("'", Chr(34))) & ")"

        cmd.CommandText = SQLINS
        cmd.ExecuteNonQuery()

    End Sub

    ''' <summary>
    ''' Saves a user in one transaction. It inserts a TORROREXUsuariosAdmin row if the CPF is new,
    ''' then updates the identity, permission, address and VisaoSAT columns from the parameters and
    ''' this object's fields, and logs the UPDATE with the password masked. It then ensures a link
    ''' to xCentralizador and, for the "SecurityManagerGDFELight" origin, a caixa grant. Any
    ''' exception rolls everything back, is shown, and yields False.
    ''' </summary>
    Public Function SalvarUsuarioOperacionalCaixaEntrada(ByVal ConnectionStringDB2 As String, ByVal xCPF As String, ByVal xUsuario As String, ByVal xNome As String, ByVal xCentralizador As String, ByVal xSenha As String, ByVal xStatus As String, ByVal xEmail As String, ByVal TelaOrigem As String, OperandoUsuarioTemplate As Boolean) As Boolean

        Dim retorno As Boolean = False

        Dim Conn As New System.Data.OleDb.OleDbConnection
        Dim Cmd As New System.Data.OleDb.OleDbCommand
        Dim dr As System.Data.OleDb.OleDbDataReader
        Dim SQL As String = ""

        Conn.ConnectionString = ConnectionStringDB2

        Try

            If Conn.State = ConnectionState.Closed Then Conn.Open()
            objTran = Conn.BeginTransaction
            Cmd.Transaction = objTran

            Dim Existe As Boolean = False
            ' This local hides the field of the same name, so this method never changes the
            ' object's PerfilUsuario.
            Dim PerfilUsuario As String = ""

            ' Read inside the transaction on the same command. The result decides both whether the
            ' INSERT runs and the RestricaoCx of the link.
            SQL = "select PerfilUsuario from TORROREXUsuariosAdmin u with (nolock)"
            SQL += " where CPF = " & Funcoes.aspas(xCPF.Trim)
            Cmd.Connection = Conn
            Cmd.CommandText = SQL
            dr = Cmd.ExecuteReader()

            If dr.Read Then
                PerfilUsuario = dr("PerfilUsuario").ToString.Trim
                Existe = True
            End If
            dr.Close()

            ' A new row gets profile "6", or "7" for a template. The profile set here is kept,
            ' because the UPDATE below does not write PerfilUsuario; the Status 'A' set here is
            ' overwritten there by xStatus.
            If Existe = False Then

                If OperandoUsuarioTemplate = False Then
                    PerfilUsuario = "6"
                Else
                    PerfilUsuario = "7"

                End If

                SQL = "INSERT TORROREXUsuariosAdmin ("
                SQL += "CPF,"
                SQL += "Senha,"
                SQL += "Nome,"
                SQL += "Usuario,"
                SQL += "Status,"
                SQL += "PerfilUsuario,"
                SQL += "Localidade,"
                SQL += "Email"
                SQL += ") VALUES ("
                SQL += Funcoes.aspas(xCPF.Trim) & ","
                SQL += Funcoes.aspas(xSenha) & ","
                SQL += Funcoes.aspas(xNome.Trim.ToUpper) & ","
                SQL += Funcoes.aspas(xUsuario.Trim.ToUpper) & ","
                SQL += Funcoes.aspas("A") & ","
                SQL += Funcoes.aspas(PerfilUsuario) & ","
                SQL += Funcoes.aspas(xCentralizador) & ","
                SQL += Funcoes.aspas(xEmail) & ")"

                Cmd.CommandText = SQL
                Cmd.ExecuteNonQuery()

            End If

            ' Runs for new and existing users alike, so this object's fields must already hold the
            ' intended values; for an existing CPF, TrazerPermissoesDefault loads them. The INSERT
            ' above stored xSenha as given, and this UPDATE replaces it with the trimmed,
            ' upper-cased form, matching the upper-cased comparison in VerificaSeLoginValido.
            SQL = "UPDATE TORROREXUsuariosAdmin SET"
            SQL += " Nome       = " & Funcoes.aspas(xNome.Trim.ToUpper) & ","
            SQL += " Usuario    = " & Funcoes.aspas(xUsuario.Trim.ToUpper) & ","
            SQL += " Senha      = " & Funcoes.aspas(xSenha.Trim.ToUpper) & ","
            SQL += " Status     = " & Funcoes.aspas(xStatus.Trim.ToUpper) & ","
            SQL += " Localidade = " & Funcoes.aspas(xCentralizador.Trim) & ","
            SQL += " Email      = " & Funcoes.aspas(xEmail.Trim) & ","
            SQL += "AbaSPED = " & Funcoes.aspas(AbaSPED) & ","

            SQL += "DigitarProdutoRelacionado = " & Funcoes.aspas(DigitarProdutoRelacionado) & ","
            SQL += "TrocarStatusNFE = " & Funcoes.aspas(TrocarStatusNFE) & ","
            SQL += "ExcluirArquivoECF = " & Funcoes.aspas(ExcluirArquivoECF) & ","
            SQL += "ExcluirNF1 = " & Funcoes.aspas(ExcluirNF1) & ","
            SQL += "VerSenha = " & Funcoes.aspas(VerSenha) & ","
            SQL += "MarcarNFEImpSPED = " & Funcoes.aspas(MarcarNFEImpSPED) & ","
            SQL += "ManifestacaoDestinatario = " & Funcoes.aspas(ManifestacaoDestinatario) & ","
            SQL += "NaoPodeImprimirDANFE = " & Funcoes.aspas(NaoPodeImprimirDANFE) & ","
            SQL += "ManifestacaoCiencia = " & Funcoes.aspas(ManifestacaoCiencia) & ","
            SQL += "ManifestacaoConfirmacao = " & Funcoes.aspas(ManifestacaoConfirmacao) & ","
            SQL += "ManifestacaoDesconhecimento = " & Funcoes.aspas(ManifestacaoDesconhecimento) & ","
            SQL += "ManifestacaoOperNaoRealizada = " & Funcoes.aspas(ManifestacaoOperNaoRealizada) & ","
            SQL += "NaoValidarPorResponsabilidade = " & Funcoes.aspas(NaoValidarPorResponsabilidade) & ","
            SQL += "IgnorarIntervencao = " & Funcoes.aspas(IgnorarIntervencao) & ","
            SQL += "ShadowCenter = " & Funcoes.aspas(ShadowCenter) & ","
            SQL += "RespeitaDataLimite = " & Funcoes.aspas(RespeitaDataLimite) & ","
            SQL += "SubirXMLAdHoc = " & Funcoes.aspas(SubirXMLAdHoc) & ","
            SQL += "ConvSintegra = " & Funcoes.aspas(ConvSintegra) & ","

            SQL += "PermCadastroProdutos = " & Funcoes.aspas(PermCadastroProdutos) & ","
            SQL += "ClassificarSolicitacao = " & Funcoes.aspas(ClassificarSolicitacao) & ","
            SQL += "AtenderSolicitacao = " & Funcoes.aspas(AtenderSolicitacao) & ","
            SQL += "CriarProdutosCAT = " & Funcoes.aspas(CriarProdutosCAT) & ","
            SQL += "PermNotaServico = " & Funcoes.aspas(PermNotaServico) & ","
            SQL += "PermSincronizacaoCad = " & Funcoes.aspas(PermSincronizacaoCad) & ","
            SQL += "PermGestaoProcesso = " & Funcoes.aspas(PermGestaoProcesso) & ","
            SQL += "PermMovimento = " & Funcoes.aspas(PermMovimento) & ","

            SQL += "HabilitarFilaTSPED = " & Funcoes.aspas(HabilitarFilaTSPED) & ","
            SQL += "Intervencao = " & Funcoes.aspas(Intervencao) & ","
            SQL += "ValidaNCM = " & Funcoes.aspas(ValidaNCM) & ","
            SQL += "GestaoCompetencia = " & Funcoes.aspas(GestaoCompetencia) & ","
            SQL += "TicketCompetenciaFechada = " & Funcoes.aspas(TicketCompetenciaFechada) & ","
            SQL += "BloqueioAplicacao = " & Funcoes.aspas(BloqueioAplicacao) & ","
            SQL += "CfopBloqueio = " & Funcoes.aspas(CfopBloqueio) & ","
            SQL += "Endereco = " & Funcoes.aspas(Endereco) & ","
            SQL += "Bairro = " & Funcoes.aspas(Bairro) & ","
            SQL += "Nro        = " & Funcoes.aspas(Nro) & ","
            SQL += "Complemento= " & Funcoes.aspas(Complemento) & ","
            SQL += "CRC        = " & Funcoes.aspas(CRC) & ","
            SQL += "Cidade = " & Funcoes.aspas(Cidade) & ","
            SQL += "CodigoCidade = " & Funcoes.aspas(CodigoCidade) & ","
            SQL += "UF = " & Funcoes.aspas(UF) & ","
            SQL += "CEP = " & Funcoes.aspas(CEP) & ","
            SQL += "CNPJContabilista = " & Funcoes.aspas(CNPJContabilista) & ","
            SQL += "TelefoneContabilista = " & Funcoes.aspas(TelefoneContabilista) & ","
            SQL += "FAXContabilista = " & Funcoes.aspas(FAXContabilista) & ","

            SQL += "RecalcularMapaVisaoSAT = " & Funcoes.aspas(RecalcularMapaVisaoSAT) & ","
            SQL += "IncluiDesativadasVisaoSAT = " & Funcoes.aspas(IncluiDesativadasVisaoSAT) & ","
            SQL += "ImprimirVisaoSAT = " & Funcoes.aspas(ImprimirVisaoSAT) & ","
            SQL += "RelatorioQuebraSequencialVisaoSAT = " & Funcoes.aspas(RelatorioQuebraSequencialVisaoSAT) & ","
            SQL += "AtalhoInexistenteVisaoSAT = " & Funcoes.aspas(AtalhoInexistenteVisaoSAT) & ","
            SQL += "ConsultarSefazVisaoSAT = " & Funcoes.aspas(ConsultarSefazVisaoSAT) & ","
            SQL += "ExcelVisaoSAT = " & Funcoes.aspas(ExcelVisaoSAT) & ","
            SQL += "SalvarChavesRecibosVisaoSAT = " & Funcoes.aspas(SalvarChavesRecibosVisaoSAT) & ","
            SQL += "ExcluirChavesRecibosVisaoSAT = " & Funcoes.aspas(ExcluirChavesRecibosVisaoSAT) & ","
            SQL += "InformarReciboVisaoSAT = " & Funcoes.aspas(InformarReciboVisaoSAT) & ","
            SQL += "DownloadContingenciaSATVisaoSAT = " & Funcoes.aspas(DownloadContingenciaSATVisaoSAT)
            SQL += " WHERE CPF =" & Funcoes.aspas(xCPF.Trim)
            Cmd.CommandText = SQL
            Cmd.ExecuteNonQuery()
            ' Replaces the password clause with '*****' before logging. The search text must be
            ' built exactly like the clause in the UPDATE, spacing included; otherwise Replace
            ' finds nothing and the log keeps the clause as written.
            Dim SQLLog As String = SQL.Replace(" Senha      = " & Funcoes.aspas(xSenha.Trim.ToUpper) & ",", " Senha      = '*****',")
            Call GravaLogUsuarios(Cmd, "A", xCPF, xCentralizador, "", SQLLog)

            ' =============================================================================================
            Existe = False

            ' The link is inserted only when absent, so repeated saves do not duplicate it, and an
            ' existing link keeps its RestricaoCx.
            SQL = "select CPF, centralizador from TORROREXUsuariosAdminCentralizadores u with (nolock)"
            SQL += " where CPF = " & Funcoes.aspas(xCPF.Trim)
            SQL += " and centralizador = " & Funcoes.aspas(xCentralizador.Trim)
            Cmd.Connection = Conn
            Cmd.CommandText = SQL
            dr = Cmd.ExecuteReader()

            If dr.Read Then
                Existe = True
            End If
            dr.Close()

            If Existe = False Then
                Dim RestricaoCx As String = "N"
                ' An empty profile, "6" or "7" gets RestricaoCx 'S'; any other profile, for
                ' example an existing "5", gets 'N'. For a CPF just inserted, the local holds "6"
                ' or "7", so the result is 'S'.
                If PerfilUsuario.Trim.length=0 Then
                    RestricaoCx = "S"
                Else
                    if PerfilUsuario="6" or PerfilUsuario="7" then
                        RestricaoCx = "S"
                    End If
                end if

                SQL = "insert TORROREXUsuariosAdminCentralizadores (cpf, centralizador, RestricaoCx) values ("
                SQL += Funcoes.aspas(xCPF.Trim) & ","
                SQL += Funcoes.aspas(xCentralizador.Trim) & ","
                SQL += Funcoes.aspas(RestricaoCx) & ")"
                Cmd.CommandText = SQL
                Cmd.ExecuteNonQuery()
            End If

            ' ==============================================================================================


            If TelaOrigem = "SecurityManagerGDFELight" Then
                Existe = False

                SQL = "select CPF, Centralizador, CaixaEntrada from TORROREXUsuariosAdminCaixasEntradas u with (nolock)"
                SQL += " where CPF = " & Funcoes.aspas(xCPF.Trim)

                SQL += " and Centralizador = " & Funcoes.aspas(xCentralizador.Trim)
                ' The grant uses the centralizador id as the CaixaEntrada value too, so both the
                ' check and the insert look for CaixaEntrada equal to xCentralizador.
                SQL += " and CaixaEntrada = " & Funcoes.aspas(xCentralizador.Trim)
                Cmd.Connection = Conn
                Cmd.CommandText = SQL
                dr = Cmd.ExecuteReader()

                If dr.Read Then
                    Existe = True
                End If
                dr.Close()

                If Existe = False Then
                    SQL = "insert TORROREXUsuariosAdminCaixasEntradas (cpf, Centralizador, CaixaEntrada) values ("
                    SQL += Funcoes.aspas(xCPF.Trim) & ","
                    SQL += Funcoes.aspas(xCentralizador.Trim) & ","

                    SQL += Funcoes.aspas(xCentralizador.Trim) & ")"
                    Cmd.CommandText = SQL
                    Cmd.ExecuteNonQuery()
                    ' This grant is logged with the centralizador as both ids. The centralizador
                    ' link inserted above gets no log row of its own.
                    Call GravaLogUsuarios(Cmd, "A", xCPF, xCentralizador, xCentralizador, "")
                End If
            End If

            ' Commit happens only after every step has run. The field objTran is replaced on the
            ' next call.
            objTran.Commit()
            retorno = True

        Catch Err As Exception
            If Not objTran Is Nothing Then objTran.Rollback()
            MsgBox("Mensagem do Sistema: " & Err.Message, MsgBoxStyle.Information, "MENSAGEM")
        Finally
            If Conn.State = ConnectionState.Open Then Conn.Close()
        End Try

        Return retorno
    End Function

    ''' <summary>
    ''' Grants ("I") or revokes ("D") one caixa for a CPF under a centralizador and logs it, without
    ''' a transaction, so the change can stand even if the log insert fails. Any other Operacao does
    ''' nothing and still returns True. Errors are shown and return False.
    ''' </summary>
    Function SalvarUsuarioOperacionalCaixaEntradaRestricoes(ByVal ConnectionStringDB2 As String, Operacao As String, xCPF As String, xCentralizador As String, xCaixaEntrada As String) As Boolean
        Dim retorno As Boolean = False
        Dim Conn As New System.Data.OleDb.OleDbConnection
        Dim Cmd As New System.Data.OleDb.OleDbCommand
        Dim dr As System.Data.OleDb.OleDbDataReader
        Dim SQL As String = ""

        Conn.ConnectionString = ConnectionStringDB2

        Try

            Dim posicao As Integer = -1
            If Conn.State = ConnectionState.Closed Then
                Conn.Open()
            End If

            Cmd.Connection = Conn

            If Operacao = "I" Then
                ' Writes the object's own PerfilUsuario field, so after an "I" call it holds this
                ' CPF's profile, or is empty if the CPF is unknown.
                ' PopularListViewTelasAutorizados reads that field.
                Me.PerfilUsuario = ""

                SQL = "select PerfilUsuario from TORROREXUsuariosAdmin u with (nolock)"
                SQL += " where CPF = " & Funcoes.aspas(xCPF.Trim)
                Cmd.Connection = Conn
                Cmd.CommandText = SQL
                dr = Cmd.ExecuteReader()

                If dr.Read Then
                    Me.PerfilUsuario = dr("PerfilUsuario").ToString.Trim
                End If
                dr.Close()

                ' Only profile "6" gets a grant. For any other profile, the call inserts nothing
                ' yet returns True.
                If Me.PerfilUsuario = "6" Then

                    SQL = "INSERT TORROREXUsuariosAdminCaixasEntradas ( CPF, Centralizador, CaixaEntrada) VALUES ("
                    SQL += Funcoes.aspas(xCPF) & ","
                    SQL += Funcoes.aspas(xCentralizador) & ","
                    SQL += Funcoes.aspas(xCaixaEntrada.Trim) & ")"
                    Cmd.CommandText = SQL
                    Cmd.ExecuteNonQuery()

                    Call GravaLogUsuarios(Cmd, "A", xCPF, xCentralizador, xCaixaEntrada, "")
                End If

            ElseIf Operacao = "D" Then

                SQL = "DELETE TORROREXUsuariosAdminCaixasEntradas "
                SQL += " WHERE Centralizador = " & Funcoes.aspas(xCentralizador)
                SQL += " AND CaixaEntrada = " & Funcoes.aspas(xCaixaEntrada.Trim)
                SQL += " AND CPF = " & Funcoes.aspas(xCPF)
                Cmd.CommandText = SQL
                Cmd.ExecuteNonQuery()

                Call GravaLogUsuarios(Cmd, "D", xCPF, xCentralizador, xCaixaEntrada, "")

            End If
            retorno = True
        Catch err As Exception
            MsgBox("Mensagem do Sistema: " & err.Message, MsgBoxStyle.Information, "MENSAGEM")
        Finally
            If Conn.State = ConnectionState.Open Then Conn.Close()
        End Try
        Return retorno
    End Function

     ''' <summary>
     ''' Returns in ListaUsuariosExistentes the CPFs of profile "5" users linked to xCentralizador,
     ''' comma-separated without quotes, or an empty string when there are none. Errors are rethrown
     ''' as a plain Exception carrying only the message.
     ''' </summary>
     Public Sub VerificarSeTemOuQuemSaoUsuarioAdmin(ByVal ConnectionStringDB2 As String, ByVal xCentralizador As String, ByRef ListaUsuariosExistentes As String)

        ListaUsuariosExistentes = ""

        Dim Conn As New System.Data.OleDb.OleDbConnection
        Dim Cmd As New System.Data.OleDb.OleDbCommand
        Dim SQL As String
        Dim dr As System.Data.OleDb.OleDbDataReader

        Conn.ConnectionString = ConnectionStringDB2

        Try

            If Conn.State = ConnectionState.Closed Then
                Conn.Open()
            End If

            SQL = "select CPF from TORROREXUsuariosAdmin u with (nolock)"
            SQL += " where u.PerfilUsuario = '5'"
            SQL += " and exists (select 1 from  TORROREXUsuariosAdminCentralizadores c with (nolock)"
            SQL += " where c.CPF = u.CPF"
            SQL += " and c.centralizador = " & Funcoes.aspas(xCentralizador.Trim) & ")"

            Cmd.Connection = Conn
            Cmd.CommandText = SQL
            dr = Cmd.ExecuteReader()

            Do While dr.Read
                ListaUsuariosExistentes += dr("CPF").ToString.Trim & ","
            Loop

            dr.Close()
            ' Drops the trailing comma, so "111,222," becomes "111,222".
            If ListaUsuariosExistentes.Trim.Length<>0 Then ListaUsuariosExistentes =  Mid(ListaUsuariosExistentes, 1, ListaUsuariosExistentes.Trim.Length-1)

        Catch Err As Exception
            Throw New Exception(Err.Message)
        Finally
            If Conn.State = ConnectionState.Open Then Conn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Same layout as FormatListViewCaixasEntradas, but with Tela and Descricao columns of 55 and
    ''' 435 pixels. Columns are rebuilt only for lstCxNao and lstCxSim. Any other ListView must
    ''' already have two columns, or the alignment assignments throw.
    ''' </summary>
    Sub FormatListViewTelas(ByRef ListView As ListView)

        ListView.Items.Clear()
        ListView.Items.Clear()

        ListView.HideSelection = False
        ListView.MultiSelect = True
        ListView.FullRowSelect = True
        ListView.AllowColumnReorder = False
        ListView.AllowDrop = True
        ListView.View = View.Details

        If ListView.Name = "lstCxNao" Or ListView.Name = "lstCxSim" Then
            ListView.Columns.Clear()
            ListView.Columns.Add("Tela")
            ListView.Columns.Add("Descricao")
            ListView.Columns.Item(0).Width = 55
            ListView.Columns.Item(1).Width = 435
        End If

        ListView.Columns.Item(0).TextAlign = HorizontalAlignment.Left
        ListView.Columns.Item(1).TextAlign = HorizontalAlignment.Left

    End Sub

    ''' <summary>
    ''' Splits TORROREXMenu screens into those not granted to the CPF (lstCxNao) and those granted
    ''' (lstCxSim), both filtered by FiltroTipoTelas. Only the not-granted list is further narrowed
    ''' by the profile check and the GDFELight set, so every granted screen of the chosen type
    ''' appears in lstCxSim.
    ''' </summary>
    Sub PopularListViewTelasAutorizados(ByRef lstCxSim As ListView, ByRef lstCxNao As ListView, ByVal xCPF As String, FiltroTipoTelas As String, ByVal ConnectionStringDB2 As String, ByVal MySettingsGDFELight As String, ByVal perfilusu As String)

        Dim Conn As New System.Data.OleDb.OleDbConnection
        Dim Cmd As New System.Data.OleDb.OleDbCommand
        Dim TmpList As ListViewItem
        Dim dr As System.Data.OleDb.OleDbDataReader
        Dim SQL As String = ""

        Conn.ConnectionString = ConnectionStringDB2
        Cmd.Connection = Conn

        Call FormatListViewTelas(lstCxNao)
        Call FormatListViewTelas(lstCxSim)

        Dim telasGDFE As String = ""

        ' These are the codes allowed when MySettingsGDFELight is on, joined into one
        ' comma-separated list for IN (...).
        telasGDFE += Funcoes.aspas("F001") & ","
        telasGDFE += Funcoes.aspas("F101") & ","
        telasGDFE += Funcoes.aspas("F102") & ","
        telasGDFE += Funcoes.aspas("F103") & ","
        telasGDFE += Funcoes.aspas("F104") & ","
        telasGDFE += Funcoes.aspas("F105") & ","
        telasGDFE += Funcoes.aspas("C002") & ","
        telasGDFE += Funcoes.aspas("C003") & ","
        telasGDFE += Funcoes.aspas("C004") & ","
        telasGDFE += Funcoes.aspas("C101") & ","
        telasGDFE += Funcoes.aspas("C103") & ","
        telasGDFE += Funcoes.aspas("C211") & ","
        telasGDFE += Funcoes.aspas("C212") & ","
        telasGDFE += Funcoes.aspas("C213") & ","
        telasGDFE += Funcoes.aspas("C221") & ","
        telasGDFE += Funcoes.aspas("C222") & ","
        telasGDFE += Funcoes.aspas("C223") & ","
        telasGDFE += Funcoes.aspas("C309") & ","
        telasGDFE += Funcoes.aspas("C004") & ","
        telasGDFE += Funcoes.aspas("C310")

        Try

            If Conn.State = ConnectionState.Closed Then
                Conn.Open()
            End If

            SQL = "SELECT Tela, Descricao FROM TORROREXMenu m with (NOLOCK)"
            SQL += " WHERE not exists (SELECT 1 FROM TORROREXUsuariosAdminMenu u with (NOLOCK) "
            SQL += " where m.Tela = u.Tela"
            SQL += " AND u.CPF = " & Funcoes.aspas(xCPF) & ")"

            If FiltroTipoTelas <> "<todos>" Then
                If FiltroTipoTelas = "Gestão Documentos" Then
                    SQL += " AND substring(tela,1,1) in ( 'C', 'F' )"
                ElseIf FiltroTipoTelas = "Turbo Sped" Then
                    SQL += " AND substring(tela,1,1) in ( 'G', 'T','L','S' )"
                End If
            End If

            ' The two screens are excluded unless both the PerfilUsuario field and perfilusu equal
            ' "5"; if either one differs, they are left out. The field holds whatever the last
            ' loader or SalvarUsuarioOperacionalCaixaEntradaRestricoes call on this object put
            ' there.
            If Not PerfilUsuario = "5" Or Not perfilusu = "5" then
                SQL += " and m.Tela not in ('C004','T903')"
            End if

            ' Val reads a leading number. "1" turns the restriction on, while "", "0" or
            ' non-numeric text leaves it off.
            If Val(MySettingsGDFELight) <> 0 Then
                SQL += " and m.Tela in (" & telasGDFE & ")"
            End If

            SQL += " order by m.Tela"
            Cmd.CommandText = SQL
            dr = Cmd.ExecuteReader()

            Do While dr.Read
                TmpList = lstCxNao.Items.Add(dr("Tela").ToString.Trim)
                TmpList.SubItems.Add(dr("Descricao").ToString.Trim)
            Loop

            dr.Close()

            '=====================================================================================================================
            '         L I S T   V I E W   Q U E   U S U A R I O   T E M    A C E S S O
            '=====================================================================================================================

            SQL = "SELECT Tela, Descricao FROM TORROREXMenu m with (NOLOCK)"
            SQL += " WHERE  exists (SELECT 1 FROM TORROREXUsuariosAdminMenu u with (NOLOCK) "
            SQL += " where m.Tela = u.Tela"
            SQL += " AND u.CPF = " & Funcoes.aspas(xCPF) & ")"

            If FiltroTipoTelas <> "<todos>" Then
                If FiltroTipoTelas = "Gestão Documentos" Then
                    SQL += " AND substring(tela,1,1) in ( 'C', 'F' )"
                ElseIf FiltroTipoTelas = "Turbo Sped" Then
                    SQL += " AND substring(tela,1,1) in ( 'G', 'T','L','S' )"
                End If
            End If

            SQL += " order by Tela"
            Cmd.CommandText = SQL
            dr = Cmd.ExecuteReader()

            Do While dr.Read
                TmpList = lstCxSim.Items.Add(dr("Tela").ToString.Trim)
                TmpList.SubItems.Add(dr("Descricao").ToString.Trim)
            Loop

            dr.Close()

        Catch err As System.Data.OleDb.OleDbException
            MsgBox("Erro No Banco de Dados: " & err.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If Conn.State = ConnectionState.Open Then Conn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Inserts ("I") or deletes ("D") one CPF–Tela row in TORROREXUsuariosAdminMenu, without
    ''' logging. Any other Opcao leaves the command text empty, and executing it raises an error
    ''' that the generic handler shows.
    ''' </summary>
    Sub SalvarUsuarioOperacionalTelaAutorizados(ByVal ConnectionStringDB2 As String, ByVal Opcao As String, ByVal xCPF As String, ByVal xTela As String)

        Dim Conn As New System.Data.OleDb.OleDbConnection
        Dim Cmd As New System.Data.OleDb.OleDbCommand
        Dim SQL As String = ""

        Conn.ConnectionString = ConnectionStringDB2
        Cmd.Connection = Conn

        Try

            If Conn.State = ConnectionState.Closed Then
                Conn.Open()
            End If

            If Opcao = "I" Then
                SQL = "insert TORROREXUsuariosAdminMenu ("
                SQL += "CPF,"
                SQL += "Tela"
                SQL += ") values ("
                SQL += Funcoes.aspas(xCPF) & ","
                SQL += Funcoes.aspas(xTela) & ")"
            ElseIf Opcao = "D" Then
                SQL = "delete TORROREXUsuariosAdminMenu"
                SQL += " where CPF = " & Funcoes.aspas(xCPF)
                SQL += " and Tela = " & Funcoes.aspas(xTela)
            End If
            Cmd.CommandText = SQL
            Cmd.ExecuteNonQuery()

        Catch err As System.Data.OleDb.OleDbException
            MsgBox("Erro No Banco de Dados: " & err.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If Conn.State = ConnectionState.Open Then Conn.Close()
        End Try

    End Sub

      ''' <summary>
      ''' Decides whether the acting login may open the menu item sender. Internal authorization or
      ''' profile "5" allows it without a query; otherwise a TORROREXUsuariosAdminMenu row for this
      ''' login and screen must exist. Every error, including an unknown screen, is thrown with an
      ''' "Erro: " or "Mensagem Banco de Dados: " prefix instead of shown.
      ''' </summary>
      Function TelaAutorizada(ByVal ConnectionStringDB2 As String, ByVal sender As Object, MySettingsPerfilUsuario As String) As Boolean

        Dim Conn As New System.Data.OleDb.OleDbConnection
        Dim Cmd As New System.Data.OleDb.OleDbCommand
        Dim dr As System.Data.OleDb.OleDbDataReader
        Dim SQL As String = ""
        Dim retorno As Boolean = False

        Conn.ConnectionString = ConnectionStringDB2
        Cmd.Connection = Conn

        Try
            Dim Tela As String = ""

            If Not sender Is Nothing Then
                ' The screen code is the first five characters of the menu text with parentheses
                ' removed: "(C101) Cadastro" gives "(C101", then "C101". sender is late-bound, so
                ' it must expose a Text member.
                Tela = Mid(sender.Text.trim, 1, 5).Replace("(", "").Replace(")", "").Trim
            End If

            If Tela.Trim.Length = 0 Then
                ' This is thrown inside the Try, so the generic handler rewraps it, and the caller
                ' sees "Erro: Opção Não Cadastrada na Biblioteca de Menus".
                Throw New Exception("Opção Não Cadastrada na Biblioteca de Menus")
            End If

            ' Both shortcuts return True before any database access. For these users the screen
            ' code only has to be non-empty, and an unlisted screen is not detected.
            If Funcoes.UsuarioInternoAutorizado(MySettingsUsuarioLogin, MySettingsPerfilUsuario) Then
                retorno = True
                Return retorno
            Else
                If MySettingsPerfilUsuario = "5" then
                    retorno = True
                    Return retorno
                End if
            End If

            If Conn.State = ConnectionState.Closed Then
                Conn.Open()
            End If


            ' LEFT JOIN keeps the menu row even without a grant, which separates two cases. An
            ' unknown screen returns no row. An ungranted screen returns a row whose NULL CPF
            ' gives an empty string, which does not match the login.
            SQL = "select m.Tela, u.CPF"
            SQL += " FROM TORROREXMenu m with (NOLOCK)"
            SQL += " LEFT JOIN TORROREXUsuariosAdminMenu u with (NOLOCK)"
            SQL += " ON ("
            SQL += "     m.Tela = u.Tela"
            ' The acting login is matched against the CPF column, so the constructor's login must
            ' be the user's CPF for a grant to be found.
            SQL += " and u.CPF = " & Funcoes.aspas(MySettingsUsuarioLogin)
            SQL += " )"

            SQL += " where m.Tela = " & Funcoes.aspas(Tela)

            Cmd.CommandText = SQL
            dr = Cmd.ExecuteReader()

            If Not dr.Read Then
                Throw New Exception("Opção Não Cadastrada na Biblioteca de Menus")
            End If

            If dr("CPF").ToString.Trim = MySettingsUsuarioLogin.Trim Then
                retorno = True
            End If

            dr.Close()

        Catch err As System.Data.OleDb.OleDbException
            Throw New Exception("Mensagem Banco de Dados: " & err.Message)
        Catch ex As Exception
            Throw New Exception("Erro: " & ex.Message)
        Finally
           If Conn.State = ConnectionState.Open Then Conn.Close()
        End Try

        Return retorno

    End Function

    ''' <summary>
    ''' Lists the active centralizadores linked to the given CPF in two columns. The widths come
    ''' from FormatListViewCentralizadores and depend on the control's name.
    ''' </summary>
    Sub PopularListaCentralizadores(ByRef lstCentralizadores As ListView, ByVal Usuario As String, ByVal ConnectionStringDB2 As String)

        Dim Conn As New System.Data.OleDb.OleDbConnection
        Dim Cmd As New System.Data.OleDb.OleDbCommand
        Dim TmpList As ListViewItem
        Dim dr As System.Data.OleDb.OleDbDataReader
        Dim SQL As String = ""

        Conn.ConnectionString = ConnectionStringDB2
        Cmd.Connection = Conn

        Call FormatListViewCentralizadores(lstCentralizadores)

        Try

            If Conn.State = ConnectionState.Closed Then
                Conn.Open()
            End If
            SQL = "SELECT Identificacao, Nome from TORROREXCentralizador c with (nolock), TORROREXUsuariosAdminCentralizadores p with (nolock) "
            SQL += " where c.status = 'A'"
            SQL += " and p.centralizador = c.identificacao"
            SQL += " and p.cpf = " & Funcoes.aspas(Usuario.Trim)
            SQL += " order by c.nome"
            Cmd.CommandText = SQL
            dr = Cmd.ExecuteReader()

            Do While dr.Read
                ' Item text is the Identificacao, which AplicarUsuários reads back as the
                ' Centralizador value.
                TmpList = lstCentralizadores.Items.Add(dr("Identificacao").ToString.Trim)
                TmpList.SubItems.Add(dr("Nome").ToString.Trim)
            Loop

            dr.Close()

        Catch err As System.Data.OleDb.OleDbException
            MsgBox("Erro No Banco de Dados: " & err.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If Conn.State = ConnectionState.Open Then Conn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Lists the active caixas de entrada of the centralizadores in Centralizadores. That string is
    ''' placed verbatim inside IN (...), so it must already be a list of SQL literals. Formatting
    ''' comes from FormatListViewCaixasEntradas, so the control needs one of that method's names or
    ''' two existing columns.
    ''' </summary>
    Sub PopularListaCaixaEntrada(ByRef lstCaixaEntrada As ListView, ByVal Centralizadores As String, ByVal Usuario As String, ByVal ConnectionStringDB2 As String)

        Dim Conn As New System.Data.OleDb.OleDbConnection
        Dim Cmd As New System.Data.OleDb.OleDbCommand
        Dim TmpList As ListViewItem
        Dim dr As System.Data.OleDb.OleDbDataReader
        Dim SQL As String = ""

        Conn.ConnectionString = ConnectionStringDB2
        Cmd.Connection = Conn

        Call FormatListViewCaixasEntradas(lstCaixaEntrada)

        Try

            If Conn.State = ConnectionState.Closed Then Conn.Open()
            SQL = "SELECT Identificacao, Nome FROM TORROREXCaixaEntrada with (NOLOCK)"
            SQL += " WHERE Centralizador in (" & Centralizadores & ")"
            SQL += " AND Status='A'"
            SQL += " order by Nome"
            Cmd.CommandText = SQL
            dr = Cmd.ExecuteReader()

            Do While dr.Read
                ' Item text is the Identificacao, which AplicarUsuários reads back as the
                ' CaixaEntrada value.
                TmpList = lstCaixaEntrada.Items.Add(dr("Identificacao").ToString.Trim)
                TmpList.SubItems.Add(dr("Nome").ToString.Trim)
            Loop

            dr.Close()

        Catch err As System.Data.OleDb.OleDbException
            MsgBox("Erro No Banco de Dados: " & err.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If Conn.State = ConnectionState.Open Then Conn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' For every combination of selected centralizador, selected caixa and selected user, replaces
    ''' the link row (with RestricaoCx 'S') and the caixa grant by deleting and reinserting them.
    ''' Nothing is logged and no transaction is used, so an error part-way leaves the combinations
    ''' already done in place. Each selected caixa is paired with every selected centralizador as
    ''' chosen.
    ''' </summary>
    Sub AplicarUsuários(ByRef lstCentralizador As ListView, ByRef listCaixaEntrada As ListView, ByRef Usuario As ListBox, ByVal ConnectionStringDB2 As String)

        Dim Conn As New System.Data.OleDb.OleDbConnection
        Dim Cmd As New System.Data.OleDb.OleDbCommand
        Dim SQL As String = ""

        Conn.ConnectionString = ConnectionStringDB2
        Cmd.Connection = Conn

        Try

            If Conn.State = ConnectionState.Closed Then
                Conn.Open()
            End If

            For x As Integer = 0 To lstCentralizador.SelectedItems.Count - 1 Step 1
                For z As Integer = 0 To listCaixaEntrada.SelectedItems.Count - 1 Step 1
                    For x2 As Integer = 0 To Usuario.SelectedItems.Count - 1 Step 1

                        ' The link row is deleted and reinserted once per caixa and user. With
                        ' three caixas selected, it is recreated three times and ends as one row
                        ' with RestricaoCx 'S', whatever value it held before.
                        SQL = "DELETE FROM TORROREXUsuariosAdminCentralizadores "
                        ' The CPF is the text before the first "-" of a "CPF-Nome" item built by
                        ' PopularListViewUsuariosAutorizados.
                        SQL += " WHERE CPF = " & Funcoes.aspas(Usuario.SelectedItems(x2).ToString.Split("-")(0).ToString)
                        SQL += " AND   Centralizador = " & Funcoes.aspas(lstCentralizador.SelectedItems(x).Text.Trim)
                        Cmd.CommandText = SQL
                        Cmd.ExecuteNonQuery()

                        SQL = "DELETE FROM TORROREXUsuariosAdminCaixasEntradas "
                        SQL += " WHERE CPF = " & Funcoes.aspas(Usuario.SelectedItems(x2).ToString.Split("-")(0).ToString)
                        SQL += " AND   Centralizador = " & Funcoes.aspas(lstCentralizador.SelectedItems(x).Text.Trim)
                        SQL += " AND   CaixaEntrada = " & Funcoes.aspas(listCaixaEntrada.SelectedItems(z).Text.Trim)
                        Cmd.CommandText = SQL
                        Cmd.ExecuteNonQuery()

                        SQL = "INSERT INTO TORROREXUsuariosAdminCentralizadores (CPF, Centralizador, RestricaoCx) VALUES ("
                        SQL += Funcoes.aspas(Usuario.SelectedItems(x2).ToString.Split("-")(0).ToString) & ","
                        SQL += Funcoes.aspas(lstCentralizador.SelectedItems(x).Text.Trim) & ","
                        SQL += Funcoes.aspas("S") & ")"
                        Cmd.CommandText = SQL
                        Cmd.ExecuteNonQuery()

                        SQL = "INSERT INTO TORROREXUsuariosAdminCaixasEntradas (CPF, Centralizador, CaixaEntrada) VALUES ("
                        SQL += Funcoes.aspas(Usuario.SelectedItems(x2).ToString.Split("-")(0).ToString) & ","
                        SQL += Funcoes.aspas(lstCentralizador.SelectedItems(x).Text.Trim) & ","
                        SQL += Funcoes.aspas(listCaixaEntrada.SelectedItems(z).Text.Trim) & ")"
                        Cmd.CommandText = SQL
                        Cmd.ExecuteNonQuery()

                    Next
                Next
            Next

        Catch err As System.Data.OleDb.OleDbException
            MsgBox("Erro No Banco de Dados: " & err.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
         If Conn.State = ConnectionState.Open Then Conn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Checks five rules (length, upper-case, lower-case, digits and other characters) against
    ''' minimum counts, and returns True only if all pass. Msg always receives the whole checklist,
    ''' one line per rule ending in "OK" or "Inválido", so it can be shown whether or not the
    ''' password passes.
    ''' </summary>
    Function ValidarSeSenhaForte(ByVal pwd As String, ByRef Msg As String, Optional ByVal minLength As Integer = 8, Optional ByVal numUpper As Integer = 2, Optional ByVal numLower As Integer = 2, Optional ByVal numNumbers As Integer = 2, Optional ByVal numSpecial As Integer = 2) As Boolean

        Dim retorno As Boolean = False
        Msg = ""

        Dim ListValidar As New List(Of String)

        ListValidar.Add("a) Mínimo de " & minLength & " de caracteres: Inválido")
        ListValidar.Add("b) Mínimo de " & numUpper & " caracteres maiúsculos: Inválido")
        ListValidar.Add("c) Mínimo de " & numLower & " caracteres minúsculos: Inválido")
        ListValidar.Add("d) Mínimo de " & numNumbers & " caracteres númericos: Inválido")
        ListValidar.Add("e) Mínimo de " & numSpecial & " caracteres especiais: Inválido")

        Dim upper As New System.Text.RegularExpressions.Regex("[A-Z]")
        Dim lower As New System.Text.RegularExpressions.Regex("[a-z]")
        Dim number As New System.Text.RegularExpressions.Regex("[0-9]")
        ' Anything that is not an ASCII letter or digit counts as special, including spaces and
        ' accented letters such as "é". An accented letter therefore counts toward neither
        ' upper-case nor lower-case.
        Dim special As New System.Text.RegularExpressions.Regex("[^a-zA-Z0-9]")

        ' With the defaults, "Abcdefg1" has length 8 but one upper-case letter, one digit and no
        ' special character, so three lines stay "Inválido". "AAbb11!!" passes all five.
        If Len(pwd) >= minLength Then
            ListValidar.Item(0) = ListValidar.Item(0).Replace("Inválido", "OK")
        End If
        If upper.Matches(pwd).Count >= numUpper Then
            ListValidar.Item(1) = ListValidar.Item(1).Replace("Inválido", "OK")
        End If
        If lower.Matches(pwd).Count >= numLower Then
            ListValidar.Item(2) = ListValidar.Item(2).Replace("Inválido", "OK")
        End If
        If number.Matches(pwd).Count >= numNumbers Then
            ListValidar.Item(3) = ListValidar.Item(3).Replace("Inválido", "OK")
        End If
        If special.Matches(pwd).Count >= numSpecial Then
            ListValidar.Item(4) = ListValidar.Item(4).Replace("Inválido", "OK")
        End If

        Dim ItemErrado As Boolean = False
        For x As Integer = 0 To ListValidar.Count - 1 Step 1
            ' A line counts as failed unless Funcoes.MyRight(line, 2) equals "OK". Every line is
            ' built to end in its status word, so keep that word last when editing the texts
            ' above.
            If Not Funcoes.MyRight(ListValidar.Item(x), 2) = "OK" Then
                ItemErrado = True
            End If
            Msg += ListValidar.Item(x) & vbCrLf
        Next

        If Not ItemErrado Then retorno = True

        Return retorno

    End Function

End Class
