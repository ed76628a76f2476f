' Holds one row of the usuario table in public fields and moves it to and from a SQL Server
' database over OleDb. It also fills WinForms grids, list views and combo boxes with user and
' inbox data. Callers set a key (Usuario, or Nome for SelectRegistroNome) and call a select method
' to load every field, then edit the fields and call AlterarRegistro, IncluirRegistro,
' ExcluirRegistro or ResetSenha. All queries share the one DB connection, cmd command and RS
' reader, with SQL built from positional "?" parameters through PreparaComando; the connection is
' opened only when closed and closed at the end of a successful call. Permissions are stored as
' "S"/"N" text and held here as Booleans, and errors are shown in a message box instead of being
' thrown, with the functions returning False.
Imports System.Collections.Generic
Imports System.Data.OleDb
Imports System.Windows.Forms
Public Class Usuarios
    ''' <summary>
    ''' Helper instance used only by AlterarRegistro, whose aspas calls format each value written
    ''' into the change-log text.
    ''' </summary>
    Private Funcoes As New TORROREXMonitorFuncoes

    ''' <summary>
    ''' The single connection used by every query method. Each method opens it only when it is
    ''' closed, so calls on one instance run one after another and share its state.
    ''' </summary>
    Public DB As New OleDbConnection
    ''' <summary>
    ''' Shared command bound to DB in the constructor. PreparaComando rewrites its text and
    ''' parameter list before every statement, and PopulaGrid also hands it to dtAdapter as the
    ''' select command.
    ''' </summary>
    Public cmd As New OleDbCommand
    Public objTran As OleDbTransaction
    ''' <summary>
    ''' DataSet and dtAdapter are used only by PopulaGrid. The grid is bound to the "Tabela" table
    ''' inside this DataSet, so each refill reuses the same table.
    ''' </summary>
    Private DataSet As New DataSet
    Private dtAdapter As New OleDbDataAdapter
    ''' <summary>
    ''' Reader shared by every select method and replaced on each ExecuteReader call.
    ''' </summary>
    Private RS As OleDbDataReader

    ''' <summary>
    ''' Text of the statement being built; each method reassigns it from scratch, so nothing carries
    ''' over between calls.
    ''' </summary>
    Private SQL As String

    ''' <summary>
    ''' Login of the person running the program, written into each change-log entry by
    ''' AlterarRegistro. It is distinct from Usuario, which is the key of the record being edited.
    ''' </summary>
    Private UsuarioLogin As String = ""

    ''' <summary>
    ''' Key of the usuario row: the select, update, delete, password reset and inbox methods all
    ''' filter on it, and the select methods overwrite it with the trimmed value read back.
    ''' </summary>
    Public Usuario As String
    ''' <summary>
    ''' Also the lookup key of SelectRegistroNome. The combo lists filled by SelectUsuarios show
    ''' these names, not the Usuario key.
    ''' </summary>
    Public Nome As String
    Public Email As String
    ''' <summary>
    ''' The Boolean fields mirror "S"/"N" text columns. The select methods set True only when the
    ''' trimmed column is exactly "S", so "N", lowercase "s", blank or NULL all load as False, and
    ''' writes send "S" for True and "N" for False.
    ''' </summary>
    Public Ativo As Boolean

    Public AbaSPED As Boolean
    Public DigitarProdutoRelacionado As Boolean
    Public TrocarStatusNFE As Boolean
    Public BloqueioAplicacao As Boolean
    ''' <summary>
    ''' Free text stored and read as is, unlike the flags. In the change-log entry, any comma inside
    ''' it turns into a pipe.
    ''' </summary>
    Public CfopBloqueio As String
    Public ExcluirArquivoECF As Boolean
    Public ExcluirNF1 As Boolean
    Public VerSenha As Boolean
    Public MarcarNFEImpSPED As Boolean
    ''' <summary>
    ''' A text column, not an S/N flag; it is loaded trimmed and written back unchanged.
    ''' </summary>
    Public ManifestacaoDestinatario As String
    Public NaoPodeImprimirDANFE As Boolean
    Public ManifestacaoCiencia As Boolean
    Public ManifestacaoConfirmacao As Boolean
    Public ManifestacaoDesconhecimento As Boolean
    Public ManifestacaoOperNaoRealizada As Boolean
    Public RespeitaDataLimite As Boolean
    ''' <summary>
    ''' Written by IncluirRegistro and AlterarRegistro, but neither select method assigns it, so an
    ''' update sends whatever the caller last set here.
    ''' </summary>
    Public ShadowCenter As String = ""
    Public SubirXMLAdHoc As Boolean
    Public ConvSintegra As Boolean
    Public PermCadastroProdutos As Boolean
    Public ClassificarSolicitacao As Boolean
    Public AtenderSolicitacao As Boolean
    Public CriarProdutosCAT As Boolean
    Public PermNotaServico As Boolean
    Public PermSincronizacaoCad As Boolean
    Public PermGestaoProcesso As Boolean
    Public PermMovimento As Boolean
    Public HabilitarFilaTSPED As Boolean
    Public Intervencao As Boolean
    Public ValidaNCM As Boolean
    ''' <summary>
    ''' Text value that loads as "N" when the column is blank or NULL. Any other text is kept
    ''' exactly as read.
    ''' </summary>
    Public GestaoCompetencia As String
    Public TicketCompetenciaFechada As Boolean

    ''' <summary>
    ''' The address, CRC, CPF and contact fields are read by the select methods and written by
    ''' AlterarRegistro. Of these, IncluirRegistro writes only CPF, so a new row gets the rest
    ''' through a later update.
    ''' </summary>
    Public Endereco, Bairro, CodigoCidade, Cidade, UF, CEP, Nro, Complemento As String
    Public CRC, CPF As String
    ''' <summary>
    ''' Change history loaded by the select methods. AlterarRegistro appends to the column on the
    ''' server and never writes this field back.
    ''' </summary>
    Public LogAlteracao As String

    Public CNPJContabilista, TelefoneContabilista, FAXContabilista As String

    ''' <summary>
    ''' Does not touch the database. A caller must give DB.ConnectionString a value before any query
    ''' method opens DB, either directly or by calling VerificaExistenciaUsuarioCPF, which sets it.
    ''' </summary>
    Sub New(ByVal MySettingsUsuarioLogin As String)
        DB.ConnectionString = ""
        UsuarioLogin = MySettingsUsuarioLogin
        cmd.Connection = DB
    End Sub

    ''' <summary>
    ''' Every statement in the class goes through here: the old parameters are cleared and one
    ''' unnamed parameter is added per value, in order. OleDb binds "?" markers by position, so
    ''' values must follow the markers left to right. For example, ("... where CPF = ? and usuario
    ''' &lt;&gt; ?", CPF, Usuario) binds CPF to the first marker. A Nothing value is sent as an
    ''' empty string, so an unset String field is stored or compared as "" and not as NULL.
    ''' </summary>
    Private Sub PreparaComando(ByVal Texto As String, ByVal ParamArray Valores() As Object)
        cmd.CommandText = Texto
        cmd.Parameters.Clear()
        For Each Valor As Object In Valores
            cmd.Parameters.AddWithValue("?", If(Valor Is Nothing, CObj(""), Valor))
        Next
    End Sub

    ''' <summary>
    ''' Loads every field from the row whose usuario equals the Usuario field and returns True. When
    ''' no row matches or a column is missing, the message is shown and False is returned, and
    ''' fields assigned before the failure are already overwritten.
    ''' </summary>
    Public Function SelectRegistro() As Boolean
        SelectRegistro = False
        Try
            If DB.State = ConnectionState.Closed Then DB.Open()

            ' (nolock) is a SQL Server table hint, so this read does not wait on locks held by
            ' other sessions.
            SQL = "select * from usuario (nolock)"
            SQL += " where usuario = ?"
            PreparaComando(SQL, Usuario)
            RS = cmd.ExecuteReader
            ' A missing row is turned into an exception so that it reaches the same message box
            ' and False result as database errors.
            If RS.Read = False Then
                Throw New Exception("Registro Não Mais Localizado Na Base de Dados")
            End If
            ' Columns are read by name, so a renamed or dropped column raises an error here
            ' instead of loading a default.
            Usuario = RS("usuario").ToString.Trim
            Nome = RS("Nome").ToString.Trim
            Email = RS("Email").ToString.Trim
            ' Example: a column value of "S " trims to "S" and gives True; a NULL becomes ""
            ' through DBNull.ToString and gives False.
            Ativo = IIf(RS("Ativo").ToString.Trim = "S", True, False)
            AbaSPED = IIf(RS("AbaSPED").ToString.Trim = "S", True, False)
            DigitarProdutoRelacionado = IIf(RS("DigitarProdutoRelacionado").ToString.Trim = "S", True, False)
            TrocarStatusNFE = IIf(RS("TrocarStatusNFE").ToString.Trim = "S", True, False)
            ExcluirArquivoECF = IIf(RS("ExcluirArquivoECF").ToString.Trim = "S", True, False)
            ExcluirNF1 = IIf(RS("ExcluirNF1").ToString.Trim = "S", True, False)
            VerSenha = IIf(RS("VerSenha").ToString.Trim = "S", True, False)
            MarcarNFEImpSPED = IIf(RS("MarcarNFEImpSPED").ToString.Trim = "S", True, False)
            ManifestacaoDestinatario = RS("ManifestacaoDestinatario").ToString.Trim
            NaoPodeImprimirDANFE = IIf(RS("NaoPodeImprimirDANFE").ToString.Trim = "S", True, False)
            ManifestacaoCiencia = IIf(RS("ManifestacaoCiencia").ToString.Trim = "S", True, False)
            ManifestacaoConfirmacao = IIf(RS("ManifestacaoConfirmacao").ToString.Trim = "S", True, False)
            ManifestacaoDesconhecimento = IIf(RS("ManifestacaoDesconhecimento").ToString.Trim = "S", True, False)
            ManifestacaoOperNaoRealizada = IIf(RS("ManifestacaoOperNaoRealizada").ToString.Trim = "S", True, False)
            RespeitaDataLimite = IIf(RS("RespeitaDataLimite").ToString.Trim = "S", True, False)
            BloqueioAplicacao = IIf(RS("BloqueioAplicacao").ToString.Trim = "S", True, False)
            CfopBloqueio = RS("CfopBloqueio").ToString.Trim
            SubirXMLAdHoc = IIf(RS("SubirXMLAdHoc").ToString.Trim = "S", True, False)
            ConvSintegra = IIf(RS("ConvSintegra").ToString.Trim = "S", True, False)
            PermCadastroProdutos = IIf(RS("PermCadastroProdutos").ToString.Trim = "S", True, False)
            ClassificarSolicitacao = IIf(RS("ClassificarSolicitacao").ToString.Trim = "S", True, False)
            AtenderSolicitacao = IIf(RS("AtenderSolicitacao").ToString.Trim = "S", True, False)
            CriarProdutosCAT = IIf(RS("CriarProdutosCAT").ToString.Trim = "S", True, False)
            PermNotaServico = IIf(RS("PermNotaServico").ToString.Trim = "S", True, False)
            PermSincronizacaoCad = IIf(RS("PermSincronizacaoCad").ToString.Trim = "S", True, False)
            PermGestaoProcesso = IIf(RS("PermGestaoProcesso").ToString.Trim = "S", True, False)
            PermMovimento = IIf(RS("PermMovimento").ToString.Trim = "S", True, False)
            HabilitarFilaTSPED = IIf(RS("HabilitarFilaTSPED").ToString.Trim = "S", True, False)
            Intervencao = IIf(RS("Intervencao").ToString.Trim = "S", True, False)
            ValidaNCM = IIf(RS("ValidaNCM").ToString.Trim = "S", True, False)
            ' A blank or NULL GestaoCompetencia loads as "N", so a later AlterarRegistro writes
            ' "N" back even if the row held nothing.
            GestaoCompetencia = IIf(RS("GestaoCompetencia").ToString.Trim = "", "N", RS("GestaoCompetencia").ToString.Trim)
            TicketCompetenciaFechada = IIf(RS("TicketCompetenciaFechada").ToString.Trim = "S", True, False)
            Endereco = RS("Endereco").ToString.Trim
            Bairro = RS("Bairro").ToString.Trim
            CodigoCidade = RS("CodigoCidade").ToString.Trim
            Cidade = RS("Cidade").ToString.Trim
            UF = RS("UF").ToString.Trim
            CEP = RS("CEP").ToString.Trim
            Nro = RS("Nro").ToString.Trim
            Complemento = RS("Complemento").ToString.Trim
            CRC = RS("CRC").ToString.Trim
            CPF = RS("CPF").ToString.Trim
            CNPJContabilista = RS("CNPJContabilista").ToString.Trim
            TelefoneContabilista = RS("TelefoneContabilista").ToString.Trim
            FAXContabilista = RS("FAXContabilista").ToString.Trim
            LogAlteracao = RS("LogAlteracao").ToString.Trim

            ' These closes repeat the Finally cleanup, whose state checks make the second close do
            ' nothing; Finally also runs after Exit Function in either Catch.
            RS.Close()
            If DB.State = ConnectionState.Open Then DB.Close()
        Catch Exc As OleDb.OleDbException
            MsgBox("Aviso do Banco de Dados: " & Exc.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Function
        Catch Exc As Exception
            MsgBox(Exc.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Function
        Finally
            If RS IsNot Nothing AndAlso Not RS.IsClosed Then RS.Close()
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
        ' Reached only when the Try ran to its end. Both Catch branches leave through Exit
        ' Function, keeping the False set at the top.
        Return True
    End Function

    ''' <summary>
    ''' Checks whether any user already has the given CPF, using the connection string passed in,
    ''' which replaces DB's string for every later call on this instance. The three ByRef outputs
    ''' are reset first, so on any failure the caller sees False and an empty name. UsuarioExiste
    ''' becomes True when at least one row matches.
    ''' </summary>
    Public Sub VerificaExistenciaUsuarioCPF(ByRef xCPF As String, ByRef UsuarioExiste As Boolean, ByRef CPFJaExiste As Boolean, ByRef UsuarioUsandoCPF As String, ByVal xConnectionStringDB As String)
        UsuarioExiste = False
        CPFJaExiste = False
        UsuarioUsandoCPF = ""
        Dim xSQL As String = ""

        ' A connection string can only be changed while the connection is closed, so an open DB is
        ' closed first.
        If DB.State = ConnectionState.Open Then DB.Close()

        Try

            DB.ConnectionString = xConnectionStringDB
            If DB.State = ConnectionState.Closed Then DB.Open()

            'Verifica se já existe usuário com o CPF informado
            xSQL = "select usuario, nome from usuario "
            xSQL += " where CPF = ?"
            PreparaComando(xSQL, xCPF)
            RS = cmd.ExecuteReader
            ' Only the presence of a row matters here; its usuario and nome columns are not read.
            If RS.Read = True Then
                UsuarioExiste = True
            End If
            RS.Close()

        Catch Exc As OleDb.OleDbException
            MsgBox("Aviso do Banco de Dados: " & Exc.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        Catch Exc As Exception
            MsgBox(Exc.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        Finally
            ' Closing in Finally covers both the normal path and the Exit Sub in each Catch.
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
        Exit Sub

    End Sub

    ''' <summary>
    ''' Inserts a new usuario row from the fields after checking that no other user holds the same
    ''' CPF. When the CPF is taken or the database rejects the insert, it shows a message box and
    ''' returns False.
    ''' </summary>
    Public Function IncluirRegistro() As Boolean
        IncluirRegistro = False
        Try
            If DB.State = ConnectionState.Closed Then DB.Open()

            Dim UsuarioJaExiste As String = ""

            'Verifica CPF Existencia
            SQL = "select usuario, nome from usuario "
            SQL += " where CPF = ?"
            ' The row being inserted is excluded by key, so the check looks only at other users.
            ' The match is literal: a CPF left as Nothing is sent as "" and matches other users
            ' whose CPF is stored as "", but not those stored as NULL.
            SQL += " and usuario <> ?"
            PreparaComando(SQL, CPF, Usuario)
            RS = cmd.ExecuteReader
            If RS.Read = True Then
                ' Only the first matching user is reported, shown as "usuario-nome" under the
                ' error text.
                UsuarioJaExiste = RS("usuario").ToString.Trim & "-" & RS("nome").ToString.Trim
            End If
            RS.Close()

            If UsuarioJaExiste.Trim.Length <> 0 Then
                Throw New Exception("CPF Ja Cadastrado/Associado ao Usuário abaixo: " & vbNewLine & vbNewLine & UsuarioJaExiste)
            End If

            ' This column list and the Valores array below are parallel, with 39 columns and 39
            ' values matched by position. A new column needs its value at the same index.
            SQL = "insert into usuario ( "
            SQL += "usuario,"
            SQL += "nome,"
            SQL += "email,"
            SQL += "ativo,"
            SQL += "AbaSPED,"
            SQL += "DigitarProdutoRelacionado,"
            SQL += "TrocarStatusNFE,"
            SQL += "ExcluirArquivoECF,"
            SQL += "ExcluirNF1,"
            SQL += "VerSenha,"
            SQL += "MarcarNFEImpSPED,"
            SQL += "ManifestacaoDestinatario,"
            SQL += "NaoPodeImprimirDANFE,"
            SQL += "ManifestacaoCiencia,"
            SQL += "ManifestacaoConfirmacao,"
            SQL += "ManifestacaoDesconhecimento,"
            SQL += "ManifestacaoOperNaoRealizada,"
            SQL += "RespeitaDataLimite,"
            SQL += "SubirXMLAdHoc,"
            SQL += "ConvSintegra,"
            SQL += "PermCadastroProdutos,"
            SQL += "ClassificarSolicitacao,"
            SQL += "AtenderSolicitacao,"
            SQL += "CriarProdutosCAT,"
            SQL += "PermNotaServico,"
            SQL += "PermSincronizacaoCad,"
            SQL += "PermGestaoProcesso,"
            SQL += "PermMovimento,"
            SQL += "HabilitarFilaTSPED,"
            SQL += "Intervencao,"
            SQL += "ValidaNCM,"
            SQL += "GestaoCompetencia,"
            SQL += "TicketCompetenciaFechada,"
            SQL += "BloqueioAplicacao,"
            SQL += "CfopBloqueio,"
            SQL += "senha,"
            SQL += "CPF,"
            SQL += "ShadowCenter,"
            SQL += "LogAlteracao"
            ' Boolean permissions become "S"/"N". senha and LogAlteracao are inserted as empty
            ' strings, and the address, CRC and contact fields are left out of the insert.
            Dim Valores As Object() = {
                Usuario,
                Nome,
                Email,
                IIf(Ativo, "S", "N"),
                IIf(AbaSPED, "S", "N"),
                IIf(DigitarProdutoRelacionado, "S", "N"),
                IIf(TrocarStatusNFE, "S", "N"),
                IIf(ExcluirArquivoECF, "S", "N"),
                IIf(ExcluirNF1, "S", "N"),
                IIf(VerSenha, "S", "N"),
                IIf(MarcarNFEImpSPED, "S", "N"),
                ManifestacaoDestinatario,
                IIf(NaoPodeImprimirDANFE, "S", "N"),
                IIf(ManifestacaoCiencia, "S", "N"),
                IIf(ManifestacaoConfirmacao, "S", "N"),
                IIf(ManifestacaoDesconhecimento, "S", "N"),
                IIf(ManifestacaoOperNaoRealizada, "S", "N"),
                IIf(RespeitaDataLimite, "S", "N"),
                IIf(SubirXMLAdHoc, "S", "N"),
                IIf(ConvSintegra, "S", "N"),
                IIf(PermCadastroProdutos, "S", "N"),
                IIf(ClassificarSolicitacao, "S", "N"),
                IIf(AtenderSolicitacao, "S", "N"),
                IIf(CriarProdutosCAT, "S", "N"),
                IIf(PermNotaServico, "S", "N"),
                IIf(PermSincronizacaoCad, "S", "N"),
                IIf(PermGestaoProcesso, "S", "N"),
                IIf(PermMovimento, "S", "N"),
                IIf(HabilitarFilaTSPED, "S", "N"),
                IIf(Intervencao, "S", "N"),
                IIf(ValidaNCM, "S", "N"),
                GestaoCompetencia,
                IIf(TicketCompetenciaFechada, "S", "N"),
                IIf(BloqueioAplicacao, "S", "N"),
                CfopBloqueio,
                "",
                CPF,
                ShadowCenter,
                ""
            }
            ' One "?" is generated per value, so the marker count always equals Valores.Length.
            ' With 39 values this yields "?" followed by 38 ",?".
            SQL += ") values ("
            For i As Integer = 0 To Valores.Length - 1
                SQL += If(i = 0, "?", ",?")
            Next
            SQL += ")"
            PreparaComando(SQL, Valores)
            ' The affected-row count is not checked; a failure surfaces only as an exception
            ' caught below.
            cmd.ExecuteNonQuery()

            If DB.State = ConnectionState.Open Then DB.Close()
        Catch Exc As OleDb.OleDbException
            MsgBox("Aviso do Banco de Dados: " & Exc.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Function
        Catch Exc As Exception
            MsgBox(Exc.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Function
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Writes the edited fields back to the row keyed by Usuario and appends a change-log entry
    ''' listing the permission settings being saved. The usuario key itself is never changed here.
    ''' On failure it shows a message box and returns False.
    ''' </summary>
    Public Function AlterarRegistro() As Boolean

        AlterarRegistro = False

        Try
            If DB.State = ConnectionState.Closed Then DB.Open()

            ' Builds "column = value" pairs for the 33 permission columns, in the same order as
            ' ColunasConfig, separated by commas.
            Dim LogAlteracaoConfigAtual As String = ""
            LogAlteracaoConfigAtual += "ativo = " & Funcoes.aspas(IIf(Ativo, "S", "N")) & ","
            LogAlteracaoConfigAtual += "AbaSPED = " & Funcoes.aspas(IIf(AbaSPED, "S", "N")) & ","
            LogAlteracaoConfigAtual += "DigitarProdutoRelacionado = " & Funcoes.aspas(IIf(DigitarProdutoRelacionado, "S", "N")) & ","
            LogAlteracaoConfigAtual += "TrocarStatusNFE = " & Funcoes.aspas(IIf(TrocarStatusNFE, "S", "N")) & ","
            LogAlteracaoConfigAtual += "ExcluirArquivoECF = " & Funcoes.aspas(IIf(ExcluirArquivoECF, "S", "N")) & ","
            LogAlteracaoConfigAtual += "ExcluirNF1 = " & Funcoes.aspas(IIf(ExcluirNF1, "S", "N")) & ","
            LogAlteracaoConfigAtual += "VerSenha = " & Funcoes.aspas(IIf(VerSenha, "S", "N")) & ","
            LogAlteracaoConfigAtual += "MarcarNFEImpSPED = " & Funcoes.aspas(IIf(MarcarNFEImpSPED, "S", "N")) & ","
            LogAlteracaoConfigAtual += "ManifestacaoDestinatario = " & Funcoes.aspas(ManifestacaoDestinatario) & ","
            LogAlteracaoConfigAtual += "NaoPodeImprimirDANFE = " & Funcoes.aspas(IIf(NaoPodeImprimirDANFE, "S", "N")) & ","
            LogAlteracaoConfigAtual += "ManifestacaoCiencia = " & Funcoes.aspas(IIf(ManifestacaoCiencia, "S", "N")) & ","
            LogAlteracaoConfigAtual += "ManifestacaoConfirmacao = " & Funcoes.aspas(IIf(ManifestacaoConfirmacao, "S", "N")) & ","
            LogAlteracaoConfigAtual += "ManifestacaoDesconhecimento = " & Funcoes.aspas(IIf(ManifestacaoDesconhecimento, "S", "N")) & ","
            LogAlteracaoConfigAtual += "ManifestacaoOperNaoRealizada = " & Funcoes.aspas(IIf(ManifestacaoOperNaoRealizada, "S", "N")) & ","
            LogAlteracaoConfigAtual += "ShadowCenter = " & Funcoes.aspas(ShadowCenter) & ","
            LogAlteracaoConfigAtual += "RespeitaDataLimite = " & Funcoes.aspas(IIf(RespeitaDataLimite, "S", "N")) & ","
            LogAlteracaoConfigAtual += "SubirXMLAdHoc = " & Funcoes.aspas(IIf(SubirXMLAdHoc, "S", "N")) & ","
            LogAlteracaoConfigAtual += "ConvSintegra = " & Funcoes.aspas(IIf(ConvSintegra, "S", "N")) & ","
            LogAlteracaoConfigAtual += "PermCadastroProdutos = " & Funcoes.aspas(IIf(PermCadastroProdutos, "S", "N")) & ","
            LogAlteracaoConfigAtual += "ClassificarSolicitacao = " & Funcoes.aspas(IIf(ClassificarSolicitacao, "S", "N")) & ","
            LogAlteracaoConfigAtual += "AtenderSolicitacao = " & Funcoes.aspas(IIf(AtenderSolicitacao, "S", "N")) & ","
            LogAlteracaoConfigAtual += "CriarProdutosCAT = " & Funcoes.aspas(IIf(CriarProdutosCAT, "S", "N")) & ","
            LogAlteracaoConfigAtual += "PermNotaServico = " & Funcoes.aspas(IIf(PermNotaServico, "S", "N")) & ","
            LogAlteracaoConfigAtual += "PermSincronizacaoCad = " & Funcoes.aspas(IIf(PermSincronizacaoCad, "S", "N")) & ","
            LogAlteracaoConfigAtual += "PermGestaoProcesso = " & Funcoes.aspas(IIf(PermGestaoProcesso, "S", "N")) & ","
            LogAlteracaoConfigAtual += "PermMovimento = " & Funcoes.aspas(IIf(PermMovimento, "S", "N")) & ","
            LogAlteracaoConfigAtual += "HabilitarFilaTSPED = " & Funcoes.aspas(IIf(HabilitarFilaTSPED, "S", "N")) & ","
            LogAlteracaoConfigAtual += "Intervencao = " & Funcoes.aspas(IIf(Intervencao, "S", "N")) & ","
            LogAlteracaoConfigAtual += "ValidaNCM = " & Funcoes.aspas(IIf(ValidaNCM, "S", "N")) & ","
            LogAlteracaoConfigAtual += "GestaoCompetencia = " & Funcoes.aspas(GestaoCompetencia) & ","
            LogAlteracaoConfigAtual += "TicketCompetenciaFechada = " & Funcoes.aspas(IIf(TicketCompetenciaFechada, "S", "N")) & ","
            LogAlteracaoConfigAtual += "BloqueioAplicacao = " & Funcoes.aspas(IIf(BloqueioAplicacao, "S", "N")) & ","
            LogAlteracaoConfigAtual += "CfopBloqueio = " & Funcoes.aspas(CfopBloqueio)

            Dim xLogAlteracaoConfigAtual As String = ""
            ' Entry layout: "yyyy/MM/dd HH:mm|login|ativo = S|AbaSPED = N|...|CfopBloqueio =
            ' value+". Commas between pairs become pipes and single quotes are removed, so a comma
            ' inside a value such as CfopBloqueio also turns into a pipe. The trailing "+"
            ' separates this entry from the next one appended later.
            xLogAlteracaoConfigAtual += Format(Now, "yyyy/MM/dd HH:mm") & "|"
            xLogAlteracaoConfigAtual += UsuarioLogin & "|"
            xLogAlteracaoConfigAtual += LogAlteracaoConfigAtual.Replace(",", "|").Replace("'", "")
            xLogAlteracaoConfigAtual += "+"

            ' ColunasConfig and ValoresConfig are parallel arrays of 33 entries each. A column's
            ' value must sit at the same index, or the update writes values into the wrong
            ' columns.
            Dim ColunasConfig As String() = {
                "ativo", "AbaSPED", "DigitarProdutoRelacionado", "TrocarStatusNFE", "ExcluirArquivoECF",
                "ExcluirNF1", "VerSenha", "MarcarNFEImpSPED", "ManifestacaoDestinatario", "NaoPodeImprimirDANFE",
                "ManifestacaoCiencia", "ManifestacaoConfirmacao", "ManifestacaoDesconhecimento", "ManifestacaoOperNaoRealizada",
                "ShadowCenter", "RespeitaDataLimite", "SubirXMLAdHoc", "ConvSintegra", "PermCadastroProdutos",
                "ClassificarSolicitacao", "AtenderSolicitacao", "CriarProdutosCAT", "PermNotaServico", "PermSincronizacaoCad",
                "PermGestaoProcesso", "PermMovimento", "HabilitarFilaTSPED", "Intervencao", "ValidaNCM",
                "GestaoCompetencia", "TicketCompetenciaFechada", "BloqueioAplicacao", "CfopBloqueio"
            }
            Dim ValoresConfig As Object() = {
                IIf(Ativo, "S", "N"),
                IIf(AbaSPED, "S", "N"),
                IIf(DigitarProdutoRelacionado, "S", "N"),
                IIf(TrocarStatusNFE, "S", "N"),
                IIf(ExcluirArquivoECF, "S", "N"),
                IIf(ExcluirNF1, "S", "N"),
                IIf(VerSenha, "S", "N"),
                IIf(MarcarNFEImpSPED, "S", "N"),
                ManifestacaoDestinatario,
                IIf(NaoPodeImprimirDANFE, "S", "N"),
                IIf(ManifestacaoCiencia, "S", "N"),
                IIf(ManifestacaoConfirmacao, "S", "N"),
                IIf(ManifestacaoDesconhecimento, "S", "N"),
                IIf(ManifestacaoOperNaoRealizada, "S", "N"),
                ShadowCenter,
                IIf(RespeitaDataLimite, "S", "N"),
                IIf(SubirXMLAdHoc, "S", "N"),
                IIf(ConvSintegra, "S", "N"),
                IIf(PermCadastroProdutos, "S", "N"),
                IIf(ClassificarSolicitacao, "S", "N"),
                IIf(AtenderSolicitacao, "S", "N"),
                IIf(CriarProdutosCAT, "S", "N"),
                IIf(PermNotaServico, "S", "N"),
                IIf(PermSincronizacaoCad, "S", "N"),
                IIf(PermGestaoProcesso, "S", "N"),
                IIf(PermMovimento, "S", "N"),
                IIf(HabilitarFilaTSPED, "S", "N"),
                IIf(Intervencao, "S", "N"),
                IIf(ValidaNCM, "S", "N"),
                GestaoCompetencia,
                IIf(TicketCompetenciaFechada, "S", "N"),
                IIf(BloqueioAplicacao, "S", "N"),
                CfopBloqueio
            }
            ' Collects parameter values in the exact order the "?" markers appear in SQL: nome,
            ' email, the 33 config columns, then LogAlteracao through CEP and finally the key, 50
            ' values in all.
            Dim Valores As New List(Of Object)

            SQL = "update usuario set  "
            SQL += "nome = ?,"
            SQL += "email = ?,"
            Valores.Add(Nome)
            Valores.Add(Email)
            ' Each config column adds "name = ?," to the SET list, and the ValoresConfig entries
            ' added next fill those markers in the same order.
            For Each Coluna As String In ColunasConfig
                SQL += Coluna & " = ?,"
            Next
            Valores.AddRange(ValoresConfig)
            ' isnull turns a NULL log into "" before concatenation, because NULL plus text yields
            ' NULL in SQL Server. Each update therefore appends to the history and does not
            ' replace it.
            SQL += "LogAlteracao = isnull(LogAlteracao,'') + ?,"
            SQL += "Endereco = ?,"
            SQL += "Bairro = ?,"
            SQL += "Nro        = ?,"
            SQL += "Complemento= ?,"
            SQL += "CPF         = ?,"
            SQL += "CRC        = ?,"
            SQL += "CNPJContabilista        = ?,"
            SQL += "TelefoneContabilista    = ?,"
            SQL += "FAXContabilista         = ?,"
            SQL += "Cidade = ?,"
            SQL += "CodigoCidade = ?,"
            SQL += "UF = ?,"
            SQL += "CEP = ?"
            SQL += " where usuario = ?"
            ' This order has to match the placeholders from LogAlteracao through CEP and then the
            ' one in the WHERE clause. OleDb binds "?" by position, not by name.
            Valores.AddRange(New Object() {xLogAlteracaoConfigAtual, Endereco, Bairro, Nro, Complemento, CPF, CRC,
                                           CNPJContabilista, TelefoneContabilista, FAXContabilista, Cidade, CodigoCidade,
                                           UF, CEP, Usuario})
            PreparaComando(SQL, Valores.ToArray())
            ' The affected-row count is ignored, so an Usuario that matches no row still returns
            ' True.
            cmd.ExecuteNonQuery()
            If DB.State = ConnectionState.Open Then DB.Close()
        Catch Exc As OleDb.OleDbException
            MsgBox("Aviso do Banco de Dados: " & Exc.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Function
        Catch Exc As Exception
            MsgBox(Exc.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Function
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Removes only the usuario row. Assignments in TORROREXUsuariosCaixaEntrada for this user are
    ''' not touched here.
    ''' </summary>
    Public Function ExcluirRegistro() As Boolean
        ExcluirRegistro = False
        Try
            If DB.State = ConnectionState.Closed Then DB.Open()

            ' T-SQL form of DELETE without FROM. The row count is not checked, so deleting a
            ' missing user still returns True.
            SQL = "delete usuario "
            SQL += " where usuario = ?"
            PreparaComando(SQL, Usuario)
            cmd.ExecuteNonQuery()

            If DB.State = ConnectionState.Open Then DB.Close()
        Catch Exc As OleDb.OleDbException
            MsgBox("Aviso do Banco de Dados: " & Exc.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Function
        Catch Exc As Exception
            MsgBox(Exc.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Function
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Replaces the stored password of the row keyed by Usuario with the literal marker
    ''' "*RESETPWD*". It returns True even when no row matched, since the row count is not checked.
    ''' </summary>
    Public Function ResetSenha() As Boolean
        ResetSenha = False
        Try
            If DB.State = ConnectionState.Closed Then DB.Open()

            SQL = "update usuario set  "
            SQL += "senha = ?"
            SQL += " where usuario = ?"
            PreparaComando(SQL, "*RESETPWD*", Usuario)
            cmd.ExecuteNonQuery()

            If DB.State = ConnectionState.Open Then DB.Close()
        Catch Exc As OleDb.OleDbException
            MsgBox("Aviso do Banco de Dados: " & Exc.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Function
        Catch Exc As Exception
            MsgBox(Exc.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Function
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Binds the grid to the usuario, nome, ativo and cpf of every user, with ativo shown as raw
    ''' S/N text. Errors are only shown in a message box, never returned.
    ''' </summary>
    Public Sub PopulaGrid(ByRef DataGridView1 As System.Windows.Forms.DataGridView)
        Try
            ' Columns are cleared so the grid rebuilds them from the table bound below.
            DataGridView1.Columns.Clear()

            If DB.State = ConnectionState.Closed Then DB.Open()

            SQL = "select usuario, nome, ativo, cpf from usuario (nolock)"
            PreparaComando(SQL)
            ' The adapter runs the shared command, so its text and parameters are whatever
            ' PreparaComando just set.
            dtAdapter.SelectCommand = cmd
            ' DataSet.Clear empties the rows of the reused "Tabela" table before Fill adds the new
            ' ones, so repeated calls do not duplicate rows.
            DataSet.Clear()
            dtAdapter.Fill(DataSet, "Tabela")

            If DB.State = ConnectionState.Open Then DB.Close()

            ' The DataSet keeps its own copy of the rows, so binding after the connection is
            ' closed still shows the data.
            DataGridView1.DataSource = DataSet
            DataGridView1.DataMember = "Tabela"
        Catch Exc As OleDb.OleDbException
            MsgBox("Aviso do Banco de Dados: " & Exc.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Catch Exc As Exception
            MsgBox(Exc.Message, MsgBoxStyle.Critical, "MENSAGEM")
        End Try
    End Sub
    ''' <summary>
    ''' Splits the inboxes of TORROREXCaixaEntrada into two ListViews for the user in Usuario: those
    ''' with no assignment row in TORROREXUsuariosCaixaEntrada and those with one. Both lists are
    ''' cleared and set to a two-column detail view with multi-select. On a database error the
    ''' message is shown and False is returned, with the lists already cleared.
    ''' </summary>
    Public Function SelectCaixasUsuarios(ByRef ListNaoExistentes As System.Windows.Forms.ListView, ByRef ListExistentes As System.Windows.Forms.ListView) As Boolean
        SelectCaixasUsuarios = False

        Dim lv As ListViewItem
        ListNaoExistentes.Items.Clear()
        ListNaoExistentes.HideSelection = False
        ListNaoExistentes.MultiSelect = True
        ListNaoExistentes.FullRowSelect = True
        ListNaoExistentes.AllowColumnReorder = False
        ListNaoExistentes.AllowDrop = True
        ListNaoExistentes.View = View.Details
        ListNaoExistentes.Columns.Clear()
        ListNaoExistentes.Columns.Add("Identificação")
        ListNaoExistentes.Columns.Add("Razão Social")
        ' Widths are in pixels: 110 for the identification column and 205 for the name.
        ListNaoExistentes.Columns(0).Width = 110
        ListNaoExistentes.Columns(1).Width = 205

        ListExistentes.Items.Clear()
        ListExistentes.HideSelection = False
        ListExistentes.MultiSelect = True
        ListExistentes.FullRowSelect = True
        ListExistentes.AllowColumnReorder = False
        ListExistentes.AllowDrop = True
        ListExistentes.View = View.Details
        ListExistentes.Columns.Clear()
        ListExistentes.Columns.Add("Identificação")
        ListExistentes.Columns.Add("Razão Social")
        ListExistentes.Columns(0).Width = 110
        ListExistentes.Columns(1).Width = 205

        Try
            If DB.State = ConnectionState.Closed Then DB.Open()

            ' Seleciona todos os não criados ainda para o usuário abaixo
            SQL = "select c.nome, c.identificacao from TORROREXCaixaEntrada c (nolock)"
            ' NOT EXISTS keeps an inbox only when no assignment row links it to this user, so
            ' assignments for other users do not hide it.
            SQL += " where not exists ( select * from TORROREXUsuariosCaixaEntrada u (nolock)"
            SQL += " where u.identificacao = c.identificacao"
            SQL += " and u.usuario = ?)"
            SQL += " order by c.nome"
            PreparaComando(SQL, Usuario)
            RS = cmd.ExecuteReader
            Do While RS.Read
                ' Item text is the identification and the first subitem is the trimmed name,
                ' matching the column order set above.
                lv = ListNaoExistentes.Items.Add(RS("Identificacao"))
                lv.SubItems.Add(RS("Nome").ToString.Trim)
            Loop
            RS.Close()

            ' Seleciona todos os já criados para o usuário abaixo
            SQL = "select c.nome, c.identificacao from TORROREXCaixaEntrada c (nolock), TORROREXUsuariosCaixaEntrada u"
            SQL += " where u.identificacao = c.identificacao"
            SQL += " and u.usuario = ?"
            SQL += " order by c.nome"
            PreparaComando(SQL, Usuario)
            RS = cmd.ExecuteReader
            Do While RS.Read
                lv = ListExistentes.Items.Add(RS("Identificacao"))
                lv.SubItems.Add(RS("Nome").ToString.Trim)
            Loop
            RS.Close()

            If DB.State = ConnectionState.Open Then DB.Close()
        Catch Exc As OleDb.OleDbException
            MsgBox("Aviso do Banco de Dados: " & Exc.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Function
        Catch Exc As Exception
            MsgBox(Exc.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Function
        End Try
        SelectCaixasUsuarios = True
    End Function
    ''' <summary>
    ''' Adds (Acao "I") or removes (Acao "D") the assignment of inbox Identificacao to the user in
    ''' Usuario. A delete of a pair that does not exist affects no rows and still returns True.
    ''' </summary>
    Public Function AtualizaCaixaUsuario(ByVal Acao As String, ByVal Identificacao As String) As Boolean
        AtualizaCaixaUsuario = False
        Try
            If DB.State = ConnectionState.Closed Then DB.Open()

            If Acao = "I" Then
                SQL = "insert into TORROREXUsuariosCaixaEntrada ( usuario, Identificacao ) values ("
                SQL += "?,"
                SQL += "?)"
                PreparaComando(SQL, Usuario, Identificacao)
            ElseIf Acao = "D" Then
                SQL = "delete TORROREXUsuariosCaixaEntrada "
                SQL += "where usuario = ? "
                SQL += "and Identificacao = ?"
                PreparaComando(SQL, Usuario, Identificacao)
            End If
            cmd.ExecuteNonQuery()

            If DB.State = ConnectionState.Open Then DB.Close()
        Catch Exc As OleDb.OleDbException
            MsgBox("Aviso do Banco de Dados: " & Exc.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Function
        Catch Exc As Exception
            MsgBox(Exc.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Function
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Fills one combo with the trimmed nome of users, sorted, optionally preceded by a blank
    ''' entry. When both controls are passed only cmbUsuario is filled; when both are Nothing the
    ''' query still runs but nothing is listed.
    ''' </summary>
    Public Function SelectUsuarios(ByVal CaixaEntrada As String, ByRef cmbUsuario As System.Windows.Forms.ComboBox, ByRef cmbUsuarioStrip As System.Windows.Forms.ToolStripComboBox, ByVal SomenteContabilistas As Boolean, ByVal AdicionarBranco As Boolean) As Boolean
        SelectUsuarios = False
        If Not cmbUsuario Is Nothing Then
            cmbUsuario.Items.Clear()
            If AdicionarBranco Then
                cmbUsuario.Items.Add("")
            End If
        ElseIf Not cmbUsuarioStrip Is Nothing Then
            cmbUsuarioStrip.Items.Clear()
            If AdicionarBranco Then
                cmbUsuarioStrip.Items.Add("")
            End If
        End If
        Try
            If DB.State = ConnectionState.Closed Then DB.Open()

            SQL = "select "
            ' T-SQL alias syntax: the trimmed nome comes back under the column name Usuario, which
            ' the loop below reads, so the combos list display names and not login keys.
            SQL += " Usuario = rtrim(nome) "
            SQL += " from usuario (nolock)"
            If SomenteContabilistas Then
                ' isnull maps NULL to "", so NULL and blank CRCs are both excluded.
                SQL += " where isnull(CRC,'') <> ''"
                ' With SomenteContabilistas set, only users with a CRC are listed. They must also
                ' have a CPF that has an active ("A") row in TORROREXUsuariosAdmin, which the
                ' four-part name reads through a linked server.
                SQL += " and exists (select 1 from BRANCO.LANROBEX.dbo.TORROREXUsuariosAdmin u with (NOLOCK)"
                ' The correlated condition compares this row's cpf with the admin table; a user
                ' whose CPF is NULL never matches.
                SQL += " where usuario.cpf = u.cpf and u.status = 'A' )"
            End If
            SQL += " order by usuario"
            PreparaComando(SQL)
            RS = cmd.ExecuteReader
            Do While RS.Read
                If Not cmbUsuario Is Nothing Then
                    cmbUsuario.Items.Add(RS("usuario").ToString.Trim)
                ElseIf Not cmbUsuarioStrip Is Nothing Then
                    cmbUsuarioStrip.Items.Add(RS("usuario").ToString.Trim)
                End If
            Loop
            RS.Close()

            If DB.State = ConnectionState.Open Then DB.Close()
        Catch Exc As OleDb.OleDbException
            MsgBox("Aviso do Banco de Dados: " & Exc.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Function
        Catch Exc As Exception
            MsgBox(Exc.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Function
        End Try
        SelectUsuarios = True
    End Function

    ''' <summary>
    ''' Builds the same query and fills the controls the same way as SelectUsuarios, so a change to
    ''' the user-list filter has to be made in both methods.
    ''' </summary>
    Public Function SelectUsuariosPVA(ByVal CaixaEntrada As String, ByRef cmbUsuario As System.Windows.Forms.ComboBox, ByRef cmbUsuarioStrip As System.Windows.Forms.ToolStripComboBox, ByVal SomenteContabilistas As Boolean, ByVal AdicionarBranco As Boolean) As Boolean
        SelectUsuariosPVA = False
        If Not cmbUsuario Is Nothing Then
            cmbUsuario.Items.Clear()
            If AdicionarBranco Then
                cmbUsuario.Items.Add("")
            End If
        ElseIf Not cmbUsuarioStrip Is Nothing Then
            cmbUsuarioStrip.Items.Clear()
            If AdicionarBranco Then
                cmbUsuarioStrip.Items.Add("")
            End If
        End If

        Try
            If DB.State = ConnectionState.Closed Then DB.Open()

            SQL = "select Usuario = Rtrim(nome) from usuario (nolock)"

            If SomenteContabilistas Then
                SQL += " where isnull(CRC,'') <> ''"
                SQL += " and exists (select 1 from BRANCO.LANROBEX.dbo.TORROREXUsuariosAdmin u with (NOLOCK)"
                SQL += " where usuario.cpf = u.cpf and u.status = 'A' )"
            End If
            SQL += " order by usuario"

            PreparaComando(SQL)
            RS = cmd.ExecuteReader
            Do While RS.Read
                If Not cmbUsuario Is Nothing Then
                    cmbUsuario.Items.Add(RS("usuario").ToString.Trim)
                ElseIf Not cmbUsuarioStrip Is Nothing Then
                    cmbUsuarioStrip.Items.Add(RS("usuario").ToString.Trim)
                End If
            Loop
            RS.Close()

            If DB.State = ConnectionState.Open Then DB.Close()
        Catch Exc As OleDb.OleDbException
            MsgBox("Aviso do Banco de Dados: " & Exc.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Function
        Catch Exc As Exception
            MsgBox(Exc.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Function
        End Try
        SelectUsuariosPVA = True
    End Function
    ''' <summary>
    ''' Same load as SelectRegistro but keyed by the Nome field, for example a name picked from a
    ''' combo filled by SelectUsuarios. If several rows share that name, only the first row the
    ''' server returns is loaded, and without ORDER BY which one is not fixed. Usuario is
    ''' overwritten with that row's key, so later updates and deletes act on that row.
    ''' </summary>
    Public Function SelectRegistroNome() As Boolean
        SelectRegistroNome = False
        Try
            If DB.State = ConnectionState.Closed Then DB.Open()

            SQL = "select * from usuario (nolock)"
            SQL += " where Nome = ?"
            ' The combo text is trimmed while the column may hold trailing spaces. SQL Server's =
            ' comparison ignores trailing spaces, so the lookup still matches.
            PreparaComando(SQL, Nome)
            RS = cmd.ExecuteReader
            If RS.Read = False Then
                Throw New Exception("Registro Não Mais Localizado Na Base de Dados")
            End If
            Usuario = RS("usuario").ToString.Trim
            Nome = RS("Nome").ToString.Trim
            Email = RS("Email").ToString.Trim
            Ativo = IIf(RS("Ativo").ToString.Trim = "S", True, False)
            AbaSPED = IIf(RS("AbaSPED").ToString.Trim = "S", True, False)
            DigitarProdutoRelacionado = IIf(RS("DigitarProdutoRelacionado").ToString.Trim = "S", True, False)
            TrocarStatusNFE = IIf(RS("TrocarStatusNFE").ToString.Trim = "S", True, False)
            ExcluirArquivoECF = IIf(RS("ExcluirArquivoECF").ToString.Trim = "S", True, False)
            ExcluirNF1 = IIf(RS("ExcluirNF1").ToString.Trim = "S", True, False)
            VerSenha = IIf(RS("VerSenha").ToString.Trim = "S", True, False)
            MarcarNFEImpSPED = IIf(RS("MarcarNFEImpSPED").ToString.Trim = "S", True, False)
            ManifestacaoDestinatario = RS("ManifestacaoDestinatario").ToString.Trim
            NaoPodeImprimirDANFE = IIf(RS("NaoPodeImprimirDANFE").ToString.Trim = "S", True, False)
            ManifestacaoCiencia = IIf(RS("ManifestacaoCiencia").ToString.Trim = "S", True, False)
            ManifestacaoConfirmacao = IIf(RS("ManifestacaoConfirmacao").ToString.Trim = "S", True, False)
            ManifestacaoDesconhecimento = IIf(RS("ManifestacaoDesconhecimento").ToString.Trim = "S", True, False)
            ManifestacaoOperNaoRealizada = IIf(RS("ManifestacaoOperNaoRealizada").ToString.Trim = "S", True, False)
            RespeitaDataLimite = IIf(RS("RespeitaDataLimite").ToString.Trim = "S", True, False)
            BloqueioAplicacao = IIf(RS("BloqueioAplicacao").ToString.Trim = "S", True, False)
            CfopBloqueio = RS("CfopBloqueio").ToString.Trim
            SubirXMLAdHoc = IIf(RS("SubirXMLAdHoc").ToString.Trim = "S", True, False)
            ConvSintegra = IIf(RS("ConvSintegra").ToString.Trim = "S", True, False)
            PermCadastroProdutos = IIf(RS("PermCadastroProdutos").ToString.Trim = "S", True, False)
            ClassificarSolicitacao = IIf(RS("ClassificarSolicitacao").ToString.Trim = "S", True, False)
            AtenderSolicitacao = IIf(RS("AtenderSolicitacao").ToString.Trim = "S", True, False)
            CriarProdutosCAT = IIf(RS("CriarProdutosCAT").ToString.Trim = "S", True, False)
            PermNotaServico = IIf(RS("PermNotaServico").ToString.Trim = "S", True, False)
            PermSincronizacaoCad = IIf(RS("PermSincronizacaoCad").ToString.Trim = "S", True, False)
            PermGestaoProcesso = IIf(RS("PermGestaoProcesso").ToString.Trim = "S", True, False)
            PermMovimento = IIf(RS("PermMovimento").ToString.Trim = "S", True, False)
            HabilitarFilaTSPED = IIf(RS("HabilitarFilaTSPED").ToString.Trim = "S", True, False)
            Intervencao = IIf(RS("Intervencao").ToString.Trim = "S", True, False)
            ValidaNCM = IIf(RS("ValidaNCM").ToString.Trim = "S", True, False)
            GestaoCompetencia = IIf(RS("GestaoCompetencia").ToString.Trim = "", "N", RS("GestaoCompetencia").ToString.Trim)
            TicketCompetenciaFechada = IIf(RS("TicketCompetenciaFechada").ToString.Trim = "S", True, False)
            Endereco = RS("Endereco").ToString.Trim
            Bairro = RS("Bairro").ToString.Trim
            CodigoCidade = RS("CodigoCidade").ToString.Trim
            Cidade = RS("Cidade").ToString.Trim
            UF = RS("UF").ToString.Trim
            CEP = RS("CEP").ToString.Trim
            Nro = RS("Nro").ToString.Trim
            Complemento = RS("Complemento").ToString.Trim
            CRC = RS("CRC").ToString.Trim
            CPF = RS("CPF").ToString.Trim
            CNPJContabilista = RS("CNPJContabilista").ToString.Trim
            TelefoneContabilista = RS("TelefoneContabilista").ToString.Trim
            FAXContabilista = RS("FAXContabilista").ToString.Trim
            LogAlteracao = RS("LogAlteracao").ToString.Trim

            RS.Close()
            If DB.State = ConnectionState.Open Then DB.Close()
        Catch Exc As OleDb.OleDbException
            MsgBox("Aviso do Banco de Dados: " & Exc.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Function
        Catch Exc As Exception
            MsgBox(Exc.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Function
        Finally
            ' Same cleanup as SelectRegistro: it also runs after either Catch's Exit Function, so
            ' the reader and connection are released on every path.
            If RS IsNot Nothing AndAlso Not RS.IsClosed Then RS.Close()
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
        Return True
    End Function
End Class
