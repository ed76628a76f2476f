' Validates an inbox (CaixaEntrada) before a fiscal file is handled, and fills the caller's ByRef
' variables with the settings that later steps need. ValidaCaixaEntrada first pings the app
' monitor. It then uses one OleDb connection against the database from
' RetornaProviderDatabaseMYGASGER to find the inbox's centralizer, check statuses, trial and
' contract flags, and record the executable version and last-sent data. Next it points the same
' connection at the centralizer's own database to read the client's data and enforce per-contract
' quantity limits. Most failures jump to the saida label, which logs MsgErro and returns False;
' the maintenance case logs and exits by itself, and only a full pass returns True.
Imports System.IO.File
Imports System.Xml
Imports System.Security.Cryptography
Imports System.Data.SqlClient
Imports System.Net.Mail
Imports System.Data.OleDb
Imports System.Data.DataTable
Imports Excel = Microsoft.Office.Interop.Excel

Public Module TORROREXMonitorValidaCaixaEntrada
    ''' <summary>
    ''' Module-level helper instance, shared by every call of ValidaCaixaEntrada; all logging,
    ''' connection-string building and monitor updates go through it.
    ''' </summary>
    Dim Funcoes As New TORROREXMonitorFuncoes
    ''' <summary>
    ''' Passed as the third argument when the central connection string is built; nothing in this
    ''' module assigns it after initialisation.
    ''' </summary>
    Dim LogadoAmbienteHomologacao As String = ""

    ''' <summary>
    ''' Returns True only when every check passes. The many ByRef parameters are outputs that are
    ''' filled as the queries succeed, so on a False return some may already have been overwritten
    ''' and others left as received. tpECF, tpNFE and tpNFCSAT select which checks apply. ECF wins
    ''' over NFE, and NFE wins over NFCSAT, when more than one is set.
    ''' </summary>
    Public Function ValidaCaixaEntrada(ByRef BaseCentralizadorEmManutencao As Boolean, ByVal tpECF As Boolean, ByVal tpNFE As Boolean, ByVal tpNFCSAT As Boolean, ByVal DataMovimentoAte As String, ByVal NomeArquivo As String, ByVal CaixaEntrada As String, ByVal NroFabricacao As String, ByVal EnviarEmailCaixaInvalida As Boolean, ByVal ExecucaoAdHoc As String, ByVal IDServidorAPP As String, ByRef ProblemaTelveza As Boolean, ByRef ArquivoLogOperacao As String, ByRef VersaoExecutavel As String, ByRef ServidorTelveza As String, ByRef Microcomputador As String, ByRef ConnectionStringDBCentralizador As String, ByRef ConnectionStringArcXML As String, ByRef ConnectionStringMYGASGER As String, ByRef IDCentralizador As String, ByRef TSPED As String, ByRef EmailDoCentralizador As String, ByRef NomeCentralizador As String, ByRef ServidorLocalCentralizador As String, ByRef PortaIP As String, ByRef EmailGerenciamentoDestinatario As String, ByRef NotificacaoEmail As String, ByRef EmailDoCliente As String, ByRef NomeDoCliente As String, ByRef TipoArmazenagemECF As String, ByRef UF As String, ByRef DataInicioEnvioXML As String, ByRef DataInicioEnvioECF As String, ByRef DataInicioEnvioNFCSAT As String, ByRef SistemaFiscalUsado As String, ByRef CodigoAcesso As String, ByRef UsuarioSefaz As String, ByRef SenhaSefaz As String, ByRef CategoriaUsuarioSefaz As String, ByRef SubirSefaz As String, ByRef AssinanteTrial As Boolean, ByVal TipoXML As String, ByVal RodandoLocalmenteTelveza As String) As Boolean
        ' Starting at False means every GoTo saida and every Exit Function before the final
        ' assignment reports failure.
        ValidaCaixaEntrada = False
        BaseCentralizadorEmManutencao = False
        ' Recomputed on every call, overwriting whatever the caller passed in
        ' ConnectionStringMYGASGER.
        ConnectionStringMYGASGER = Funcoes.RetornaProviderDatabaseMYGASGER(ServidorTelveza, "Robo XML/ECF", LogadoAmbienteHomologacao)

        'PingarMonitorApp
        Try
            Funcoes.GravaLogOperacao(NomeArquivo, CaixaEntrada, "Tentando Pingar o RFDAppMonitor com o IDServidorAPP = " & IDServidorAPP, ArquivoLogOperacao)
            ' A failed ping is only logged in the Catch below; validation continues regardless.
            Funcoes.AtualizaTORROREXAppMonitor(ConnectionStringMYGASGER, IDServidorAPP, "START", "")
            Funcoes.GravaLogOperacao(NomeArquivo, CaixaEntrada, "Ping do RFDAppMonitor Concluido.", ArquivoLogOperacao)
        Catch ex As Exception
            Funcoes.GravaLogOperacao(NomeArquivo, CaixaEntrada, "Erro ao Tentar Pingar o RFDAppMonitor - Erro: " & ex.Message.Trim, ArquivoLogOperacao)
        End Try

        Dim TipoBaseHistorico As String = ""
        Dim ECFMaiorDataEnviadoHistorico As String = ""
        Dim XMLMaiorDataEnviadoHistorico As String = ""
        Dim NFCSATMaiorDataEnviadoHistorico As String = ""
        Dim QtdeLimiteECF As String = ""
        Dim QtdeECFVendido As Integer = 0
        Dim QtdeLimiteXML As String = ""
        Dim QtdeLimiteNFCSAT As String = ""
        Dim QtdeNFCSATVendido As Integer = 0
        Dim MsgErro As String = ""

        Dim Conn1 As New OleDbConnection
        Dim Cmd1 As New OleDbCommand
        Dim Dr1 As OleDbDataReader

        If tpECF Then
            Funcoes.GravaLogOperacao(NomeArquivo, CaixaEntrada, "Identificando Centralizador da Caixa de Entrada", ArquivoLogOperacao)
        End If

        Try
            If Conn1.State = ConnectionState.Open Then
                Conn1.Close()
            End If

            Funcoes.GravaLogOperacao(NomeArquivo, CaixaEntrada, "Abrindo Conexão com MYGASGER no Servidor Padrão.", ArquivoLogOperacao)
            ' Decides which message the reachability check below throws; it is set to True here
            ' and not changed before that check.
            Dim SaidaDeEmergencia As Boolean = True

            ' Conn1 is reused for two databases: first this central one, later the centralizer's
            ' own database.
            Conn1.ConnectionString = ConnectionStringMYGASGER

            'testar o servidor de emergencia se estiver pausado
            Try
                ' Opens and closes once only to prove the server is reachable. The exception
                ' thrown below is caught by the outer Catch, which sets ProblemaTelveza and jumps
                ' to saida.
                If Conn1.State = ConnectionState.Closed Then
                    Conn1.Open()
                End If

                If Conn1.State = ConnectionState.Open Then
                    Conn1.Close()
                End If

            Catch ex As Exception
                If SaidaDeEmergencia = False Then
                    MsgErro = "ERRO DE ACESSO AO SERVIDOR DE CONTINGÊNCIA!" & System.Environment.NewLine & System.Environment.NewLine & "Tente conexão mais tarde ou entre em contato com o Departamento de Suporte para previsão de conclusão dos trabalhos de Manutenção/Upgrade!"
                    Throw New System.Exception(MsgErro)
                Else
                    ProblemaTelveza = True
                    Throw New System.Exception("Erro ao Abrir Conexão com MYGASGER")
                End If
            End Try

            If tpECF Then
                Funcoes.GravaLogOperacao(NomeArquivo, CaixaEntrada, "Identificando Centralizador da Caixa de Entrada", ArquivoLogOperacao)
            End If

            ' CommandTimeout is set together with the open, so the 120-second limit applies to
            ' every command run on this connection.
            If Conn1.State = ConnectionState.Closed Then
                Conn1.Open()
                Cmd1.CommandTimeout = 120
            End If

            'recuperar centralizador da caixa
            Dim ComandoSQL As String = "select Centralizador"
            ComandoSQL = ComandoSQL & " from RFDCaixaEntrada e (nolock), RFDCentralizador c (nolock)"
            ComandoSQL = ComandoSQL & " where e.Centralizador = c.Identificacao"
            ' OleDb uses positional "?" placeholders; the parameter name given to AddWithValue is
            ' ignored and only the order of additions matters.
            ComandoSQL = ComandoSQL & " and e.Identificacao = ?"
            ' Only inboxes with status A or T are found here; any other status ends in the "not
            ' located" message.
            ComandoSQL = ComandoSQL & " and e.Status in ('A', 'T')"

            Cmd1.Connection = Conn1
            Cmd1.CommandText = ComandoSQL
            Cmd1.Parameters.Clear()
            ' The If operator turns a Nothing CaixaEntrada into an empty string, so a parameter
            ' value is always supplied.
            Cmd1.Parameters.AddWithValue("@Identificacao", If(CaixaEntrada, ""))
            Dr1 = Cmd1.ExecuteReader

            If Dr1.Read Then
                ' Written straight into the ByRef IDCentralizador, so the caller sees it even if a
                ' later check fails.
                IDCentralizador = Dr1("Centralizador")
            Else
                MsgErro = "Não Localizado Centralizador para a Caixa de Entrada(" & CaixaEntrada & "), ou o Centralizador e/ou CaixaEntrada Indicados Existem mas Não Estão Ativos ou mesmo o Centralizador esta em Status de Manutenção."
                GoTo saida
            End If
            Dr1.Close()

            'recuperar dados do centralizador
            ComandoSQL = "select e.*, "
            ComandoSQL = ComandoSQL & "StatusCentralizador = c.status,"
            ComandoSQL = ComandoSQL & "c.DataTrial,"
            ComandoSQL = ComandoSQL & "Agora = GetDate(),"
            ComandoSQL = ComandoSQL & "c.TipoBase,"
            ComandoSQL = ComandoSQL & "c.ServidorLocalRemoto,"
            ComandoSQL = ComandoSQL & "c.PortaIP,"
            ComandoSQL = ComandoSQL & "c.Email,"
            ComandoSQL = ComandoSQL & "c.SistemaFiscalUsado,"
            ComandoSQL = ComandoSQL & "NomeCentralizador = c.nome,"
            ComandoSQL = ComandoSQL & "BAK = isnull(e.BAK,'N'),"
            ComandoSQL = ComandoSQL & "GDFELight = isnull(e.GDFELight,0),"
            ComandoSQL = ComandoSQL & "TSPED = isnull(e.TSPED,'N'),"
            ComandoSQL = ComandoSQL & "INTENativ = isnull(INTENativ,'N')"
            ComandoSQL = ComandoSQL & " from RFDCaixaEntrada e (nolock), RFDCentralizador c (nolock)"
            ComandoSQL = ComandoSQL & " where e.Centralizador = c.Identificacao"
            ComandoSQL = ComandoSQL & " and   e.Centralizador = ?"
            ComandoSQL = ComandoSQL & " and   e.Identificacao = ?"

            Cmd1.Connection = Conn1
            Cmd1.CommandText = ComandoSQL
            Cmd1.Parameters.Clear()
            Cmd1.Parameters.AddWithValue("@Centralizador", If(IDCentralizador, ""))
            Cmd1.Parameters.AddWithValue("@Identificacao", If(CaixaEntrada, ""))
            Dr1 = Cmd1.ExecuteReader

            If Dr1.Read = False Then
                MsgErro = "Inexistente Centralizador: " & IDCentralizador & "  x  Caixa Entrada: " & CaixaEntrada
                GoTo saida
            End If

            'saber se é teste
            Dim SituacaoBaseTelveza As String = Dr1("StatusCentralizador").ToString.Trim

            ' A centralizer under maintenance exits here without going through saida. It sets
            ' BaseCentralizadorEmManutencao so the caller can tell this case from other failures,
            ' and closes the reader and connection itself.
            If Dr1("StatusCentralizador") = "M" Then
                BaseCentralizadorEmManutencao = True
                MsgErro = "Desculpe! A Base de Dados do Centralizador " & Dr1("NomeCentralizador").ToString.Trim & " onde Caixa de Entrada é encontrada, se encontra neste momento em Manutenção/Upgrade. Tente conexão em alguns minutos ou entre em contato com o Departamento de Suporte para previsão de conclusão dos trabalhos de Manutenção/Upgrade!"
                Funcoes.GravaLogOperacao(NomeArquivo, CaixaEntrada, "Erro - Validação Caixa de Entrada: " & MsgErro, ArquivoLogOperacao)
                Funcoes.GravaLogOperacao(NomeArquivo, CaixaEntrada, "Erro - A operação e o Programa estão sendo encerrados!", ArquivoLogOperacao)
                Dr1.Close()
                Conn1.Close()
                Exit Function

            ElseIf Dr1("StatusCentralizador") = "T" Then
                Dim ExpirouTrial As Boolean = False
                ' A null or non-date DataTrial counts as expired.
                If IsDBNull(Dr1("DataTrial")) Then
                    ExpirouTrial = True
                Else
                    If Not IsDate(Dr1("DataTrial")) Then
                        ExpirouTrial = True
                    Else
                        ' Both dates are reduced to yyyyMMdd strings, whose text order matches
                        ' calendar order. A DataTrial one day before the server's GetDate day
                        ' compares smaller and is expired. A DataTrial on the same day compares
                        ' equal and still passes.
                        If Format(Dr1("DataTrial"), "yyyyMMdd") < Format(Dr1("Agora"), "yyyyMMdd") Then
                            ExpirouTrial = True
                        End If
                    End If
                End If
                If ExpirouTrial = True Then
                    MsgErro = "Período de Trial/Teste do Centralizador " & Dr1("NomeCentralizador").ToString.Trim & " onde a Caixa de Entrada é encontrada, Esta Expirado."
                    GoTo saida
                End If
            Else
                ' Only non-ECF runs need BAK = "S" and a GDFELight other than 1.
                If tpECF = False Then
                    If Dr1("BAK").ToString.Trim <> "S" Then
                        MsgErro = "Opção do GDFE (BAK) Não Habilitada para a Caixa de Entrada!"
                        GoTo saida
                    ElseIf Val(Dr1("GDFELight").ToString.Trim) = 1 Then
                        MsgErro = "Caixa de Entrada Não Possui eMalote ou Download Pack. GDFELight = " & Dr1("GDFELight").ToString.Trim
                        GoTo saida
                    End If
                End If
                If Dr1("Status") <> "A" Then
                    MsgErro = "Voce Não Está Ativo ou em Trial na TELVEZA para Transmitir para o Centralizador " & Dr1("Centralizador").ToString.Trim & "-" & Dr1("NomeCentralizador").ToString.Trim & " onde Caixa de Entrada é encontrada!"
                    GoTo saida
                End If
                If Dr1("StatusCentralizador").ToString.Trim <> "A" Then
                    MsgErro = "Seu Centralizador " & Dr1("Centralizador").ToString.Trim & "-" & Dr1("NomeCentralizador").ToString.Trim & " onde Caixa de Entrada é encontrada, Não Está Ativo para Receber Transmissões"
                    GoTo saida
                End If

                'ver tipo de pagto
                If Len(Trim(IIf(IsDBNull(Dr1("TipoPagto")), "", Dr1("TipoPagto").ToString.Trim))) = 0 Then
                    MsgErro = "Voce Não Está Autorizado a Transmitir para o Centralizador " & Dr1("Centralizador").ToString.Trim & "-" & Dr1("NomeCentralizador").ToString.Trim & " onde Caixa de Entrada é encontrada!"
                    GoTo saida
                End If

                'se for telveza ou mensal ver status antes de continuar
                If Dr1("TipoPagto").ToString.Trim = "C" Or Dr1("TipoPagto").ToString.Trim = "M" Then
                    If Dr1("Status").ToString.Trim <> "A" And Dr1("Status").ToString.Trim <> "T" Then
                        MsgErro = "Voce Não Está Ativo em Trial na TELVEZA para Transmitir para Este Centralizador " & Dr1("Centralizador").ToString.Trim & "-" & Dr1("NomeCentralizador").ToString.Trim & " onde Caixa de Entrada é encontrada!"
                        GoTo saida
                    End If
                End If
            End If

            ' The centralizer's e-mail is selected above, but this output is always reset to
            ' empty.
            EmailDoCentralizador = ""
            NomeCentralizador = Dr1("NomeCentralizador").ToString.Trim
            ServidorLocalCentralizador = Dr1("ServidorLocalRemoto").ToString.Trim
            ' A null TipoBase falls back to "P"; the value feeds
            ' RetornaProviderDatabaseCentralizador further down.
            TipoBaseHistorico = IIf(IsDBNull(Dr1("TipoBase")), "P", Dr1("TipoBase").ToString.Trim)

            ' When a start-date column is null, the ByRef value received from the caller is kept,
            ' and the IsDate checks below then judge that value.
            If Not IsDBNull(Dr1("DataInicioEnvioXML")) Then DataInicioEnvioXML = Format(Dr1("DataInicioEnvioXML"), "yyyy/MM/dd")
            If Not IsDBNull(Dr1("DataInicioEnvioECF")) Then DataInicioEnvioECF = Format(Dr1("DataInicioEnvioECF"), "yyyy/MM/dd")
            If Not IsDBNull(Dr1("DataInicioEnvioNFCSAT")) Then DataInicioEnvioNFCSAT = Format(Dr1("DataInicioEnvioNFCSAT"), "yyyy/MM/dd")
            TSPED = Dr1("TSPED").ToString.Trim
            SistemaFiscalUsado = Dr1("SistemaFiscalUsado").ToString.Trim
            ' Limits are kept as strings and turned back into numbers with Val in the limit
            ' checks. When null they default to 1 ECF device, and to 50 XML and 50 NFC-e/SAT
            ' documents.
            QtdeLimiteECF = Trim(IIf(IsDBNull(Dr1("QtdeLimiteECF")), 1, Dr1("QtdeLimiteECF")))
            QtdeLimiteXML = Trim(IIf(IsDBNull(Dr1("QtdeLimiteXML")), 50, Dr1("QtdeLimiteXML")))
            QtdeLimiteNFCSAT = Trim(IIf(IsDBNull(Dr1("QtdeLimiteNFCSAT")), 50, Dr1("QtdeLimiteNFCSAT")))
            ' A null last-sent date becomes a far-past floor, so any real DataMovimentoAte
            ' compares later than it and gets recorded.
            If IsDBNull(Dr1("ECFMaiorDataEnviado")) Then
                ECFMaiorDataEnviadoHistorico = "1900/01/01"
            Else
                ECFMaiorDataEnviadoHistorico = Format(Dr1("ECFMaiorDataEnviado"), "yyyy/MM/dd")
            End If
            If IsDBNull(Dr1("XMLMaiorDataEnviado")) Then
                XMLMaiorDataEnviadoHistorico = "1900/01/01"
            Else
                XMLMaiorDataEnviadoHistorico = Format(Dr1("XMLMaiorDataEnviado"), "yyyy/MM/dd")
            End If
            If IsDBNull(Dr1("NFCSATMaiorDataEnviado")) Then
                NFCSATMaiorDataEnviadoHistorico = "1900/01/01"
            Else
                NFCSATMaiorDataEnviadoHistorico = Format(Dr1("NFCSATMaiorDataEnviado"), "yyyy/MM/dd")
            End If
            Dr1.Close()

            'exigir data de contratacao dos servicos
            If tpECF Then
                If Not IsDate(DataInicioEnvioECF) Then
                    MsgErro = "Caixa de Entrada Sem Limite Inicial da Data de Contratação dos Serviços Configurados para ECF"
                    GoTo saida
                End If
            End If

            If tpNFE Then
                If Not IsDate(DataInicioEnvioXML) Then
                    MsgErro = "Caixa de Entrada Sem Limite Inicial da Data de Contratação dos Serviços Configurados para XML NFE/CTE"
                    GoTo saida
                End If
            End If

            If tpNFCSAT Then
                If Not IsDate(DataInicioEnvioNFCSAT) Then
                    MsgErro = "Caixa de Entrada Sem Limite Inicial da Data de Contratação dos Serviços Configurados para NFC-e/SAT"
                    GoTo saida
                End If
            End If

            'atualizar centralizador
            ComandoSQL = "update RFDCentralizador set "
            ComandoSQL = ComandoSQL & "VersaoRFDNet = ?"
            ComandoSQL = ComandoSQL & " where Identificacao = ?"
            ' Cmd1 is still bound to the central connection from the earlier queries, so
            ' Connection is not reassigned before these updates.
            Cmd1.CommandText = ComandoSQL
            Cmd1.Parameters.Clear()
            Cmd1.Parameters.AddWithValue("@VersaoRFDNet", If(VersaoExecutavel, ""))
            Cmd1.Parameters.AddWithValue("@Identificacao", If(IDCentralizador, ""))
            Cmd1.ExecuteNonQuery()

            'atualizando caixa de entrada
            ComandoSQL = "update RFDCaixaEntrada set "
            ComandoSQL = ComandoSQL & "VersaoRFDNet = ?"
            Cmd1.Parameters.Clear()
            Cmd1.Parameters.AddWithValue("@VersaoRFDNet", If(VersaoExecutavel, ""))
            If tpECF Then
                ComandoSQL = ComandoSQL & ", ECFDataHoraUltimoEnvio = getdate()"
                ' The last file name and highest date move only forward. If DataMovimentoAte is
                ' not a date, or is not later than the stored maximum, only the send timestamp and
                ' version are written.
                If IsDate(DataMovimentoAte) Then
                    If Format(CDate(DataMovimentoAte), "yyyyMMdd") > Format(CDate(ECFMaiorDataEnviadoHistorico), "yyyyMMdd") Then
                        ComandoSQL = ComandoSQL & ", ECFUltimoArquivoEnviado = ?"
                        Cmd1.Parameters.AddWithValue("@ECFUltimoArquivoEnviado", If(NomeArquivo, ""))
                        ComandoSQL = ComandoSQL & ", ECFMaiorDataEnviado = ?"
                        Cmd1.Parameters.AddWithValue("@ECFMaiorDataEnviado", Format(CDate(DataMovimentoAte), "yyyy/MM/dd"))
                    End If
                End If
            ElseIf tpNFE Then
                ComandoSQL = ComandoSQL & ", XMLDataHoraUltimoEnvio = getdate()"
                ' A non-date DataMovimentoAte makes CDate throw here; the outer Catch turns that
                ' into a failed validation with ProblemaTelveza set.
                If Format(CDate(DataMovimentoAte), "yyyyMMdd") > Format(CDate(XMLMaiorDataEnviadoHistorico), "yyyyMMdd") Then
                    ComandoSQL = ComandoSQL & ", XMLUltimoArquivoEnviado = ?"
                    Cmd1.Parameters.AddWithValue("@XMLUltimoArquivoEnviado", If(NomeArquivo, ""))
                    ComandoSQL = ComandoSQL & ", XMLMaiorDataEnviado = ?"
                    Cmd1.Parameters.AddWithValue("@XMLMaiorDataEnviado", Format(CDate(DataMovimentoAte), "yyyy/MM/dd"))
                End If
            ElseIf tpNFCSAT Then
                ComandoSQL = ComandoSQL & ", NFCSATDataHoraUltimoEnvio = getdate()"
                If Format(CDate(DataMovimentoAte), "yyyyMMdd") > Format(CDate(NFCSATMaiorDataEnviadoHistorico), "yyyyMMdd") Then
                    ComandoSQL = ComandoSQL & ", NFCSATUltimoArquivoEnviado = ?"
                    Cmd1.Parameters.AddWithValue("@NFCSATUltimoArquivoEnviado", If(NomeArquivo, ""))
                    ComandoSQL = ComandoSQL & ", NFCSATMaiorDataEnviado = ?"
                    Cmd1.Parameters.AddWithValue("@NFCSATMaiorDataEnviado", Format(CDate(DataMovimentoAte), "yyyy/MM/dd"))
                End If
            End If
            ComandoSQL = ComandoSQL & " where Centralizador = ?"
            Cmd1.Parameters.AddWithValue("@Centralizador", If(IDCentralizador, ""))
            ComandoSQL = ComandoSQL & " and   Identificacao = ?"
            Cmd1.Parameters.AddWithValue("@Identificacao", If(CaixaEntrada, ""))
            Cmd1.CommandText = ComandoSQL
            Cmd1.ExecuteNonQuery()

            ' Built from the centralizer id, TipoBaseHistorico and ServidorLocalCentralizador read
            ' above, together with PortaIP as the caller supplied it.
            ConnectionStringDBCentralizador = Funcoes.RetornaProviderDatabaseCentralizador(IDCentralizador, TipoBaseHistorico, ServidorLocalCentralizador, PortaIP, "Robo XML/ECF", "", "")
            Dim FiliaisPorBase As String = "6"
            If RodandoLocalmenteTelveza = "S" Then FiliaisPorBase = "2"

            'recuperar o servidor do XML
            If TipoXML.Trim.Length <> 0 Then
                Dim ServidorXML As String = ""
                Dim NomeBaseXML As String = ""
                Dim CampoBD As String = ""
                ' NFE, NF3e and NFCom share the ARCNFE field; any other non-empty type leaves
                ' CampoBD empty but still makes the call.
                If TipoXML = "NFE" Or TipoXML = "NF3e" Or TipoXML = "NFCom" Then
                    CampoBD = "ARCNFE"
                ElseIf TipoXML = "CTE" Then
                    CampoBD = "ARCCTE"
                ElseIf TipoXML = "NFC" Then
                    CampoBD = "ARCNFC"
                ElseIf TipoXML = "SAT" Then
                    CampoBD = "ARCSAT"
                End If

                ' ServidorXML and NomeBaseXML are passed to this call and then used to build
                ' ConnectionStringArcXML.
                Funcoes.RecuperaServidoresDatabases2("", "", "", "", "", "", "", "", ServidorXML, NomeBaseXML, ConnectionStringMYGASGER, IDCentralizador.Trim, CampoBD, "ONLI", "G")
                ConnectionStringArcXML = Funcoes.RetornaProviderDatabaseGenericoNoProvedor(ServidorXML, NomeBaseXML, "")
            End If

            ' The connection must be closed before its ConnectionString is changed, because
            ' OleDbConnection refuses that change while open.
            If Conn1.State = ConnectionState.Open Then
                Conn1.Close()
            End If

            Conn1.ConnectionString = ConnectionStringDBCentralizador
            If Conn1.State = ConnectionState.Closed Then
                Conn1.Open()
                Cmd1.CommandTimeout = 120
            End If

            'recuperar dados da caixa de entrada do escritorio/cliente final
            ComandoSQL = "select *"
            ComandoSQL = ComandoSQL & " from RFDCaixaEntrada (nolock)"
            ComandoSQL = ComandoSQL & " where Identificacao = ?"

            Cmd1.Connection = Conn1
            Cmd1.CommandText = ComandoSQL
            Cmd1.Parameters.Clear()
            Cmd1.Parameters.AddWithValue("@Identificacao", If(CaixaEntrada, ""))
            Dr1 = Cmd1.ExecuteReader

            ' From here on, the rows come from the centralizer's database and not from the central
            ' one.
            If Dr1.Read = False Then
                MsgErro = "Não Localizado a Caixa de Entrada na Base de Dados do Centralizador"
                GoTo saida
            End If
            ' A null ativo is treated as "N", so the inbox counts as inactive.
            If IIf(IsDBNull(Dr1("ativo")), "N", Dr1("ativo")) = "N" Then
                MsgErro = "Caixa de Entrada Inativa no Centralizador/Escritório"
                GoTo saida
            End If

            ' These two outputs are always reset to "N" and empty on this path; nothing below
            ' fills them.
            NotificacaoEmail = "N"
            EmailDoCliente = ""
            NomeDoCliente = Trim(Dr1("Nome"))
            ' Defaults when null: TipoArmazenagemECF becomes "1", SubirSefaz (from RFDWeb) becomes
            ' "N", and the Sefaz credentials and CodigoAcesso become empty strings.
            TipoArmazenagemECF = CStr(IIf(IsDBNull(Dr1("TipoArmazenagemECF")), "1", Dr1("TipoArmazenagemECF")))
            SubirSefaz = CStr(IIf(IsDBNull(Dr1("RFDWeb")), "N", Dr1("RFDWeb")))
            UF = Dr1("UF").ToString.Trim
            UsuarioSefaz = Trim(IIf(IsDBNull(Dr1("UsuarioSefaz")), "", Dr1("UsuarioSefaz")))
            SenhaSefaz = Trim(IIf(IsDBNull(Dr1("SenhaSefaz")), "", Dr1("SenhaSefaz")))
            CategoriaUsuarioSefaz = Trim(IIf(IsDBNull(Dr1("CategoriaUsuarioSefaz")), "", Dr1("CategoriaUsuarioSefaz")))
            CodigoAcesso = Trim(IIf(IsDBNull(Dr1("CodigoAcesso")), "", Dr1("CodigoAcesso")))
            Dr1.Close()

            If tpECF Then
                'ver qtde de ECFs no contrato
                QtdeECFVendido = 1 'o que estiver indo ja é 1
                ComandoSQL = "select distinct NroFabricacao"
                ComandoSQL = ComandoSQL & " from  RFDCaixaEntradaEquipamentos  (nolock)"
                ComandoSQL = ComandoSQL & " where Identificacao = ?"
                ComandoSQL = ComandoSQL & " and   isnull(NroFabricacao,'') <> ''"

                Cmd1.Connection = Conn1
                Cmd1.CommandText = ComandoSQL
                Cmd1.Parameters.Clear()
                Cmd1.Parameters.AddWithValue("@Identificacao", If(CaixaEntrada, ""))
                Dr1 = Cmd1.ExecuteReader

                While Dr1.Read
                    ' The stored value is trimmed before comparing, but the NroFabricacao argument
                    ' is compared exactly as passed.
                    If Not Trim(Dr1("NroFabricacao")) = NroFabricacao Then QtdeECFVendido = QtdeECFVendido + 1
                End While
                Dr1.Close()

                If Val(QtdeECFVendido) > Val(QtdeLimiteECF) Then
                    MsgErro = "Limite de Qtde de ECFs do Contrato Atingido"
                    GoTo saida
                End If
            End If

            If tpNFCSAT Then
                ' Counts the RFDSAT rows in the same calendar month as DataMovimentoAte, plus 1
                ' for the incoming document. Example: 49 existing + 1 = 50 passes the default
                ' limit of 50 (50 > 50 is false), while 50 existing gives 51 and fails.
                QtdeNFCSATVendido = 1 'o que estiver indo ja é 1
                ComandoSQL = "select QtdeXML = count(*)"
                ComandoSQL = ComandoSQL & " from  RFDSAT (nolock)"
                ComandoSQL = ComandoSQL & " where CaixaEntrada = ?"
                ' Year and month are concatenated into the SQL as digits taken from
                ' DataMovimentoAte; a non-date value makes CDate throw into the outer Catch.
                ComandoSQL = ComandoSQL & " and   year(DataEmissao) = " & Format(CDate(DataMovimentoAte), "yyyy")
                ComandoSQL = ComandoSQL & " and   month(DataEmissao) = " & Format(CDate(DataMovimentoAte), "MM")

                Cmd1.Connection = Conn1
                Cmd1.CommandText = ComandoSQL
                Cmd1.Parameters.Clear()
                Cmd1.Parameters.AddWithValue("@CaixaEntrada", If(CaixaEntrada, ""))
                Dr1 = Cmd1.ExecuteReader

                If Dr1.Read Then
                    QtdeNFCSATVendido = QtdeNFCSATVendido + Dr1("QtdeXML")
                End If
                Dr1.Close()

                If Val(QtdeNFCSATVendido) > Val(QtdeLimiteNFCSAT) Then
                    MsgErro = "Limite de Qtde de XMLs NFCe/SAT Mensal do Contrato Atingido para o Mes da Data: " & DataMovimentoAte
                    GoTo saida
                End If
            End If

            ' For trial subscribers, the check fails only when more than 5 ECF files are already
            ' stored for the inbox; exactly 5 still passes.
            If AssinanteTrial Then
                Dim QtdeArquivos As Int64
                ComandoSQL = "select QtdeArquivos = count(*)"
                ComandoSQL = ComandoSQL & " from  RFDArquivos  (nolock)"
                ComandoSQL = ComandoSQL & " where Identificacao = ?"
                ComandoSQL = ComandoSQL & " and   modelo = 'ECF'"

                Cmd1.Connection = Conn1
                Cmd1.CommandText = ComandoSQL
                Cmd1.Parameters.Clear()
                Cmd1.Parameters.AddWithValue("@Identificacao", If(CaixaEntrada, ""))
                Dr1 = Cmd1.ExecuteReader

                While Dr1.Read
                    ' count(*) returns exactly one row, so the loop assigns once.
                    QtdeArquivos = Dr1("QtdeArquivos")
                End While
                Dr1.Close()

                If Val(QtdeArquivos) > 5 Then
                    MsgErro = "Limite de 05 Arquivos para Trial ja Atingido"
                    GoTo saida
                End If
            End If
        Catch ex As Exception
            ' Any exception in the block, including the reachability failure above, is reported as
            ' a problem flag plus the exception message.
            ProblemaTelveza = True
            MsgErro = "Erro no Procesamento: " & ex.Message
            GoTo saida
        End Try

        ' Success path: the connection is closed, and the return value becomes True only after
        ' every check above has passed.
        Dr1 = Nothing
        Cmd1 = Nothing
        If Conn1.State = ConnectionState.Open Then
            Conn1.Close()
        End If

        ValidaCaixaEntrada = True
        Exit Function

saida:
        ' Shared failure exit: every GoTo saida arrives here with MsgErro set, and the function
        ' returns the False assigned at the start.
        Funcoes.GravaLogOperacao(NomeArquivo, CaixaEntrada, "Erro - Validação Caixa de Entrada: " & MsgErro, ArquivoLogOperacao)

        If ExecucaoAdHoc.Trim.Length = 0 Then
            Dim ComputerName As String = ""
        End If

        Dr1 = Nothing
        Cmd1 = Nothing
        ' The connection may still be open on this path, since the jumps leave the Try before
        ' their own cleanup.
        If Conn1.State = ConnectionState.Open Then
            Conn1.Close()
        End If

        Exit Function
    End Function
End Module
