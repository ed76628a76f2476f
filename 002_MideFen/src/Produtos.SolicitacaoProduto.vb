Imports System.Data
Imports System.Data.Sql
Imports System.Data.OleDb

Partial Public Class Produtos

    ''' <summary>
    ''' Saves a product request row in EFDProdutoSolicitacao, keyed by NomeBuffer plus Produto. A
    ''' probe select decides whether to update or insert, and both statements run on one connection.
    ''' The method returns True only after the write runs. Every failure is rethrown, so a caller
    ''' sees True or an exception, never False.
    ''' </summary>
    Public Function SalvarSolicitacaoProduto(ByVal _NomeBuffer As String, _
                                                ByVal _Produto As String, _
                                                ByVal _TipoItem As String, _
                                                ByVal _CB As String, _
                                                ByVal _Descricao As String, _
                                                ByVal _Apelido As String, _
                                                ByVal _Unidade As String, _
                                                ByVal _NCM As String, _
                                                ByVal _Status As String, _
                                                ByVal _UsuarioSolicitante As String, _
                                                Optional ByVal _FlagCombustivel As String = "", _
                                                Optional ByVal _cProdANP As String = "") As Boolean

        Dim bRet As Boolean = False

        ' These locals shadow the DB, cmd and RS names that the other methods here use without
        ' declaring them, so this method leaves that shared state alone.
        Dim DB As New OleDbConnection
        Dim cmd As New OleDbCommand
        Dim RS As OleDbDataReader
        Dim sSQL As String = ""
        Try
            DB.ConnectionString = ConnectionStringMYGASGER

            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            cmd.Connection = DB
            Dim bHaInsert As Boolean = False

            ' This is an existence probe. Only whether a row comes back matters, and the
            ' DataHoraSolicitacao value is discarded.
            sSQL = "select DataHoraSolicitacao from EFDProdutoSolicitacao with (NOLOCK)"
            sSQL &= " where NomeBuffer = " & Funcoes.aspas(_NomeBuffer)
            sSQL &= " and Produto = " & Funcoes.aspas(_Produto)

            cmd.CommandText = sSQL
            RS = cmd.ExecuteReader
            bHaInsert = RS.Read
            ' The reader is closed before the write because OleDb will not run another command on
            ' a connection while a data reader is still open on it.
            RS.Close()

            ' For an existing request, only Descricao, Apelido, TipoItem and CB are refreshed.
            ' Unidade, NCM, the fuel fields, the requester and the request timestamp keep their
            ' stored values, and _Status is ignored. A stored Status of 'A' becomes 'P', and any
            ' other stored value, such as 'P', stays as it is.
            If bHaInsert Then
                sSQL = "update EFDProdutoSolicitacao set "
                sSQL &= "Descricao = " & Funcoes.aspas(_Descricao) & ","
                sSQL &= "Apelido = " & Funcoes.aspas(_Apelido) & ","
                sSQL &= "TipoItem = " & Funcoes.aspas(_TipoItem) & ","
                sSQL &= "CB = " & Funcoes.aspas(_CB) & ","
                sSQL &= "Status = Case when Status = 'A' then 'P' else Status end"
                sSQL &= " where NomeBuffer = " & Funcoes.aspas(_NomeBuffer)
                sSQL &= " and Produto = " & Funcoes.aspas(_Produto)
            Else
                ' For a new request, DataHoraSolicitacao comes from the database server clock
                ' through Getdate(). UsuarioAtendimento is written as Funcoes.aspas(""), and the
                ' optional fuel flag and cProdANP become "" when the caller omits them.
                sSQL = "insert into EFDProdutoSolicitacao ("
                sSQL &= "NomeBuffer,"
                sSQL &= "DataHoraSolicitacao,"
                sSQL &= "Produto,"
                sSQL &= "TipoItem,"
                sSQL &= "CB,"
                sSQL &= "Descricao,"
                sSQL &= "Apelido,"
                sSQL &= "Unidade,"
                sSQL &= "NCM,"
                sSQL &= "Status,"
                sSQL &= "flagCombustivel,"
                sSQL &= "cProdANP,"
                sSQL &= "UsuarioSolicitante,"
                sSQL &= "UsuarioAtendimento"
                sSQL &= ") values ("
                sSQL &= Funcoes.aspas(_NomeBuffer) & ","
                sSQL &= "Getdate()" & ","
                sSQL &= Funcoes.aspas(_Produto) & ","
                sSQL &= Funcoes.aspas(_TipoItem) & ","
                sSQL &= Funcoes.aspas(_CB) & ","
                sSQL &= Funcoes.aspas(_Descricao) & ","
                sSQL &= Funcoes.aspas(_Apelido) & ","
                sSQL &= Funcoes.aspas(_Unidade) & ","
                sSQL &= Funcoes.aspas(_NCM) & ","
                sSQL &= Funcoes.aspas(_Status) & ","
                sSQL &= Funcoes.aspas(_FlagCombustivel) & ","
                sSQL &= Funcoes.aspas(_cProdANP) & ","
                sSQL &= Funcoes.aspas(_UsuarioSolicitante) & ","
                sSQL &= Funcoes.aspas("") & ")"
            End If

            cmd.CommandText = sSQL
            cmd.ExecuteNonQuery()

            bRet = True

        Catch ex As Exception
            ' The original exception type is not kept: callers get a plain Exception whose message
            ' is the original one with this prefix.
            Throw New Exception("Mensagem do Processamento: " & ex.Message)
        Finally
            ' The connection is closed on both success and failure paths.
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try

        Return bRet

    End Function

    ''' <summary>
    ''' Uses the same probe-then-update-or-insert pattern, but relies on the DB, cmd, RS and SQL
    ''' members rather than locals. Errors are shown in a message box instead of thrown, so the
    ''' method returns False on failure.
    ''' </summary>
    Public Function SalvarNovaSolicitacaoRevisaoProduto(ByVal _NomeBuffer As String, _
                                                ByVal _Produto As String, _
                                                ByVal _TipoItem As String, _
                                                ByVal _CB As String, _
                                                ByVal _Descricao As String, _
                                                ByVal _Apelido As String, _
                                                ByVal _Unidade As String, _
                                                ByVal _NCM As String, _
                                                ByVal _Status As String, _
                                                ByVal _UsuarioSolicitante As String) As Boolean

        SalvarNovaSolicitacaoRevisaoProduto = False

        Try
            ' An open connection is closed first because OleDbConnection refuses a
            ' ConnectionString change while open.
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If

            DB.ConnectionString = ConnectionStringMYGASGER

            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            Dim bHaInsert As Boolean = False

            SQL = "select DataHoraSolicitacao from EFDProdutoSolicitacao with (NOLOCK)"
            SQL &= " where NomeBuffer = " & Funcoes.aspas(_NomeBuffer)
            SQL &= " and Produto = " & Funcoes.aspas(_Produto)

            cmd.CommandText = SQL
            RS = cmd.ExecuteReader
            bHaInsert = RS.Read
            RS.Close()

            If bHaInsert Then
                ' This update rewrites nearly every column: Status and UsuarioSolicitante are
                ' replaced by the arguments, while NCM, ProdutoReferencialSPED and
                ' UsuarioAtendimento are reset through Funcoes.aspas(""). DataHoraSolicitacao
                ' keeps its stored value.
                SQL = "update EFDProdutoSolicitacao set "
                SQL &= "TipoItem = " & Funcoes.aspas(_TipoItem) & ","
                SQL &= "CB = " & Funcoes.aspas(_CB) & ","
                SQL &= "Descricao = " & Funcoes.aspas(_Descricao) & ","
                SQL &= "Apelido = " & Funcoes.aspas(_Apelido) & ","
                SQL &= "Unidade = " & Funcoes.aspas(_Unidade) & ","
                SQL &= "NCM = " & Funcoes.aspas("") & ","
                SQL &= "ProdutoReferencialSPED = " & Funcoes.aspas("") & ","
                SQL &= "Status = " & Funcoes.aspas(_Status) & ","
                SQL &= "UsuarioSolicitante = " & Funcoes.aspas(_UsuarioSolicitante) & ","
                SQL &= "UsuarioAtendimento= " & Funcoes.aspas("")
                SQL &= " where NomeBuffer = " & Funcoes.aspas(_NomeBuffer)
                SQL &= " and Produto = " & Funcoes.aspas(_Produto)
            Else
                ' The insert writes Funcoes.aspas("") for NCM and ProdutoReferencialSPED, and it
                ' does not list the flagCombustivel or cProdANP columns.
                SQL = "insert into EFDProdutoSolicitacao ("
                SQL &= "NomeBuffer,"
                SQL &= "DataHoraSolicitacao,"
                SQL &= "Produto,"
                SQL &= "TipoItem,"
                SQL &= "CB,"
                SQL &= "Descricao,"
                SQL &= "Apelido,"
                SQL &= "Unidade,"
                SQL &= "NCM,"
                SQL &= "ProdutoReferencialSPED,"
                SQL &= "Status,"
                SQL &= "UsuarioSolicitante,"
                SQL &= "UsuarioAtendimento"
                SQL &= ") values ("
                SQL &= Funcoes.aspas(_NomeBuffer) & ","
                SQL &= "Getdate()" & ","
                SQL &= Funcoes.aspas(_Produto) & ","
                SQL &= Funcoes.aspas(_TipoItem) & ","
                SQL &= Funcoes.aspas(_CB) & ","
                SQL &= Funcoes.aspas(_Descricao) & ","
                SQL &= Funcoes.aspas(_Apelido) & ","
                SQL &= Funcoes.aspas(_Unidade) & ","
                SQL &= Funcoes.aspas("") & ","
                SQL &= Funcoes.aspas("") & ","
                SQL &= Funcoes.aspas(_Status) & ","
                SQL &= Funcoes.aspas(_UsuarioSolicitante) & ","
                SQL &= Funcoes.aspas("") & ")"

            End If

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            SalvarNovaSolicitacaoRevisaoProduto = True

        Catch ex1 As OleDbException
            ' The more specific OleDbException is caught first. Both handlers only display the
            ' message, so the function result stays False.
            MsgBox("Aviso do Banco de Dados: " & ex1.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Catch ex As Exception
            MsgBox("Mensagem do Processamento: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try

        Return SalvarNovaSolicitacaoRevisaoProduto

    End Function

    ''' <summary>
    ''' Deletes one tax row for Me.Produto. If a grid row is given, the row comes from
    ''' ProdutosSefaz, matched on that grid row's UF and VigenciaInicio. If LinhaGrid is Nothing,
    ''' the row comes from ProdutosFederal, matched on Me.VigenciaInicio. Afterwards a log entry
    ''' with action "E" is written through the same command.
    ''' </summary>
    Public Sub ExcluirImposto(ByRef LinhaGrid As DataGridViewRow, ByVal IndAtiv As String)
        Dim Texto As String
        Try
            ' This method targets the SPED connection string. Because the ConnectionString is set
            ' without closing first, the shared connection must already be closed on entry.
            DB.ConnectionString = Me.ConnectionStringSPED

            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            Texto = ""

            If Not LinhaGrid Is Nothing Then
                SQL = "delete ProdutosSefaz"
                SQL &= " where cnpjcpfMandatorio = " & Funcoes.aspas("99999999999999")
                SQL &= " and Produto = " & Funcoes.aspas(Me.Produto)
                SQL &= " and UF = " & Funcoes.aspas(LinhaGrid.Cells("UF").Value.ToString.Trim)
                ' The cell text is parsed by CDate using the current culture and written back in
                ' yyyy/MM/dd form. Text that is not a date makes CDate throw, which surfaces as
                ' the "Mensagem do Processamento" exception.
                SQL &= " and VigenciaInicio = " & Funcoes.aspas(Format(CDate(LinhaGrid.Cells("VigenciaInicio").Value.ToString.Trim), "yyyy/MM/dd"))
                ' A fragment returned by Funcoes.AjustaAtividade for IndAtiv and this table name
                ' is appended after the key conditions.
                SQL &= Funcoes.AjustaAtividade(IndAtiv, "ProdutosSefaz")

                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()
                ' The log text shows the date as dd/MM/yyyy, while the delete key uses yyyy/MM/dd.
                Texto = "Excluido da Tela do Cadastro de Produtos o Imposto Sefaz UF: " & LinhaGrid.Cells("UF").Value.ToString.Trim & " - Vigencia Inicio: " & Format(CDate(LinhaGrid.Cells("VigenciaInicio").Value.ToString.Trim), "dd/MM/yyyy")
            Else
                SQL = "delete ProdutosFederal"
                SQL &= " where cnpjcpfMandatorio = " & Funcoes.aspas("99999999999999")
                SQL &= " and Produto = " & Funcoes.aspas(Me.Produto)
                SQL &= " and VigenciaInicio = " & Funcoes.aspas(Format(CDate(Me.VigenciaInicio), "yyyy/MM/dd"))
                SQL &= Funcoes.AjustaAtividade(IndAtiv, "ProdutosFederal")

                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()
                Texto = "Excluido da Tela do Cadastro de Produtos o Imposto Federal Vigencia Inicio: " & Format(CDate(Me.VigenciaInicio), "dd/MM/yyyy")
            End If

            ' The log insert reuses the shared cmd while the SPED connection is still open, so it
            ' has to run before Finally closes it. The affected-row count is not checked, so a log
            ' entry is written even when the delete matched nothing.
            GravarLOGProduto(cmd, Me.Produto, Me.Descricao, MySettingsUsuarioLogin, Texto, "E", False)

        Catch ex1 As OleDbException
            ' Both handlers rethrow a plain Exception with a prefix. A failure inside
            ' GravarLOGProduto arrives already prefixed, so its message ends up as "Mensagem do
            ' Processamento: Mensagem do Processamento: ...".
            Dim strerror As String = ex1.Message()
            Throw New Exception("Aviso do Banco de Dados: " & strerror)
        Catch ex As Exception
            Dim strerror As String = ex.Message()
            Throw New Exception("Mensagem do Processamento: " & strerror)
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Appends audit rows to Produtos_Log using the caller's command, whose connection must already
    ''' be open; this method neither opens nor closes it. Sinc is always 'N'. DataHora and
    ''' DataAlteracaoTela come from the server's GETDATE(). UsuarioAlteracaoTela is always
    ''' Me.MySettingsUsuarioLogin, whatever _Usuario holds.
    ''' </summary>
    Public Sub GravarLOGProduto(ByRef xcmd As OleDbCommand, _
                                    ByVal _Produto As String, _
                                    ByVal _Descricao As String, _
                                    ByVal _Usuario As String, _
                                    ByVal _Texto As String, _
                                    ByVal AcaoExecutada As String, _
                                    ByVal AcaoImportacao As Boolean)
        Try
            ' Outside import mode, exactly one row is inserted, using the _Produto and _Descricao
            ' passed in.
            If Not AcaoImportacao Then
                SQL = "insert Produtos_Log("
                SQL &= "Produto,"
                SQL &= "Descricao,"
                SQL &= "DataHora,"
                SQL &= "Usuario,"
                SQL &= "AcaoExecutada,"
                SQL &= "Sinc,"
                SQL &= "Texto,"
                SQL &= "DataAlteracaoTela,"
                SQL &= "UsuarioAlteracaoTela" & ") values ("
                SQL &= Funcoes.aspas(_Produto) & ","
                SQL &= Funcoes.aspas(_Descricao) & ","
                SQL &= "GETDATE()" & ","
                SQL &= Funcoes.aspas(_Usuario) & ","
                SQL &= Funcoes.aspas(AcaoExecutada) & ","
                SQL &= Funcoes.aspas("N") & ","
                SQL &= Funcoes.aspas(_Texto) & ","
                SQL &= "GETDATE()" & ","
                SQL &= Funcoes.aspas(Me.MySettingsUsuarioLogin) & ")"
            Else
                ' In import mode, _Produto and _Descricao are ignored. One log row is inserted for
                ' every row currently in Produtos_ImpExp, copying that row's Produto and Descricao
                ' with the same user, action and text. For example, three staged rows give three
                ' log rows, and an empty table gives none.
                SQL = "INSERT Produtos_Log("
                SQL &= "Produto,"
                SQL &= "Descricao,"
                SQL &= "DataHora,"
                SQL &= "Usuario,"
                SQL &= "AcaoExecutada,"
                SQL &= "Sinc,"
                SQL &= "Texto,"
                SQL &= "DataAlteracaoTela,"
                SQL &= "UsuarioAlteracaoTela)"
                SQL &= " SELECT"
                SQL &= " Produto,"
                SQL &= " Descricao,"
                SQL &= " DataHora = GETDATE(),"
                SQL &= " Usuario = " & Funcoes.aspas(_Usuario) & ","
                SQL &= " AcaoExecutada = " & Funcoes.aspas(AcaoExecutada) & ","
                SQL &= " Sinc = 'N',"
                SQL &= " Texto = " & Funcoes.aspas(_Texto) & ","
                SQL &= " GETDATE(),"
                SQL &= Funcoes.aspas(Me.MySettingsUsuarioLogin)
                SQL &= " FROM Produtos_ImpExp o with (NOLOCK)"
            End If

            ' This overwrites the caller's CommandText, so the caller must not rely on its
            ' previous text after the call.
            xcmd.CommandText = SQL
            xcmd.ExecuteNonQuery()

        Catch ex As Exception
            ' Any failure, including a database error, is rethrown as a plain Exception carrying
            ' this prefix.
            Throw New Exception("Mensagem do Processamento: " & ex.Message)
        End Try
    End Sub

End Class
