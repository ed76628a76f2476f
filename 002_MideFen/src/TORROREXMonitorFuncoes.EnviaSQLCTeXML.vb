Imports System.Timers
Imports System.ServiceProcess
Imports System.Security.Cryptography
Imports System.Security.Permissions
Imports System.Xml
Imports RalvaNia
Imports CrystalDecisions.Shared
Imports System.Threading
Imports System.Web
Imports Ionic.Utils.Zip
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.OleDb
Imports System.Web.Services.Protocols
Imports System.Runtime.InteropServices.Marshal
Imports DocumentFormat.OpenXml
Imports DocumentFormat.OpenXml.Packaging
Imports TORROREXCripto


Partial Public Class TORROREXMonitorFuncoes

    ''' <summary>
    ''' Stores one parsed CT-e in three databases, each inside its own OleDb transaction. The RFDCTE
    ''' row goes to the centralizer base, an optional ticket goes to the MYGASGER base, and the raw
    ''' XML goes to the ARC base. The transactions are committed one after another, and only after
    ''' every step has succeeded. Any exception rolls back whichever transactions are still pending.
    ''' An error message that looks like a timeout or a communication failure triggers one full
    ''' rerun. ProblemaCelera tells the caller whether the last failure matched that pattern, and it
    ''' is False after a success.
    ''' </summary>
    Sub EnviaSQLCTeXML(ByVal ConnectionStringDBCentralizador As String, ByVal ConnectionStringMYGASGER As String, ByVal ConnectionStringArcXML As String, ByVal ArquivoLogOperacao As String, ByVal NomeArquivo As String, ByVal CaixaEntrada As String, ByRef CTE As CTELido.CTEstrutura, ByVal ConteudoXML As String, ByVal ProtocoloXMLCancel As String, ByRef ProblemaCelera As Boolean, ByVal Centralizador As String, ByVal TSPED As String, ByVal SomenteBaseSemXML As Boolean, ByVal GuardarXmlRepositorioSomente As Boolean)

        Dim DBCentralizadorCommand As OleDb.OleDbCommand
        ' Fallback text, used only if the DNS lookup below leaves it unchanged. If GetHostEntry
        ' throws, the exception leaves the method before any connection is opened, so nothing has
        ' been written.
        Dim NomeMaquina As String = "<indefinido>"
        Dim InfoIP As System.Net.IPHostEntry
        ' Resolves the local machine through DNS to get its full host name. A shortened form of it
        ' is later written to the Microcomputador column of RFDCTE on both the insert and the
        ' update path.
        InfoIP = System.Net.Dns.GetHostEntry(System.Net.Dns.GetHostName)
        NomeMaquina = InfoIP.HostName
        ' Splitting on dots isolates the first label of the host name. For a name of the form
        ' host.sub.domain, element 0 is host. A name without dots gives a single element holding
        ' the whole name.
        Dim TextoSeparado() As String = Split(NomeMaquina, ".")

        ' When element 0 is present it replaces the full name, trimmed and upper-cased. It is cut
        ' to at most 30 characters with Left, so a longer label keeps only its first 30
        ' characters.
        If Not (TextoSeparado(0) Is Nothing) Then
            NomeMaquina = Left(UCase(Trim(TextoSeparado(0))), 30)
        End If

        ' The three connections are created once and reused by both passes of the retry loop. Only
        ' the centralizer command object is rebuilt at the start of each pass; the other two
        ' commands keep their objects.
        Dim DBCentralizadorConnectionObj As New System.Data.OleDb.OleDbConnection
        ' TextoSQL always holds the last statement built. The Catch appends it to the logged and
        ' rethrown message, so it must not be cleared between steps.
        Dim TextoSQL As String = ""
        Dim MYGASGERConnectionObj As New System.Data.OleDb.OleDbConnection
        Dim MYGASGERCommand As New OleDb.OleDbCommand
        Dim ArcXMLConnectionObj As New System.Data.OleDb.OleDbConnection
        Dim DBArcXMLCommand As New OleDb.OleDbCommand
        ' Ler allows exactly one retry. It starts True and is cleared on the first transient
        ' failure. A second transient failure then falls through to the final throw instead of
        ' looping again.
        Dim Ler As Boolean = True

        ' The loop runs at most twice. A pass ends with Exit While after success, with Continue
        ' While on the first transient error, or by throwing.
        While True

            ' Closing anything left open by a failed earlier pass makes each pass start from
            ' closed connections. As a result the Open calls below always run. The
            ' ConnectionString assignments below also depend on this, because ADO.NET rejects
            ' changing the connection string of an open connection.
            If DBCentralizadorConnectionObj.State = ConnectionState.Open Then
                DBCentralizadorConnectionObj.Close()
            End If

            If MYGASGERConnectionObj.State = ConnectionState.Open Then
                MYGASGERConnectionObj.Close()
            End If

            If ArcXMLConnectionObj.State = ConnectionState.Open Then
                ArcXMLConnectionObj.Close()
            End If

            ' A fresh command for the centralizer base is created on every pass. The MYGASGER and
            ' ARC commands are only re-bound to their connections.
            DBCentralizadorCommand = New OleDb.OleDbCommand
            DBCentralizadorConnectionObj.ConnectionString = ConnectionStringDBCentralizador
            DBCentralizadorCommand.Connection = DBCentralizadorConnectionObj
            MYGASGERConnectionObj.ConnectionString = ConnectionStringMYGASGER
            MYGASGERCommand.Connection = MYGASGERConnectionObj
            ArcXMLConnectionObj.ConnectionString = ConnectionStringArcXML
            DBArcXMLCommand.Connection = ArcXMLConnectionObj

            ' There are three independent local transactions, one per connection, with no
            ' coordination between them. Each one is committed or rolled back on its own further
            ' down.
            Dim TransCentralizador As OleDb.OleDbTransaction
            Dim TransTURBOSPED As OleDb.OleDbTransaction
            Dim TransARCXML As OleDb.OleDbTransaction
            Try
                ' Because every connection was closed at the top of the loop, this branch and the
                ' two below always open the connection. They also set the 60-second command
                ' timeout for this pass.
                If DBCentralizadorConnectionObj.State = ConnectionState.Closed Then
                    DBCentralizadorConnectionObj.Open()
                    DBCentralizadorCommand.CommandTimeout = 60
                End If
                If MYGASGERConnectionObj.State = ConnectionState.Closed Then
                    MYGASGERConnectionObj.Open()
                    MYGASGERCommand.CommandTimeout = 60
                End If
                If ArcXMLConnectionObj.State = ConnectionState.Closed Then
                    ArcXMLConnectionObj.Open()
                    DBArcXMLCommand.CommandTimeout = 60
                End If

                ' Each command is given its connection's transaction before any SQL runs. OleDb
                ' refuses to execute a command on a connection with a pending local transaction
                ' unless the command carries that transaction. Leaving out one of these
                ' assignments would make the later Execute calls on that connection fail.
                TransCentralizador = DBCentralizadorConnectionObj.BeginTransaction
                DBCentralizadorCommand.Transaction = TransCentralizador
                TransTURBOSPED = MYGASGERConnectionObj.BeginTransaction
                MYGASGERCommand.Transaction = TransTURBOSPED
                TransARCXML = ArcXMLConnectionObj.BeginTransaction
                DBArcXMLCommand.Transaction = TransARCXML
            Catch
                If DBCentralizadorConnectionObj.State = ConnectionState.Open Then
                    DBCentralizadorConnectionObj.Close()
                End If
                If MYGASGERConnectionObj.State = ConnectionState.Open Then
                    MYGASGERConnectionObj.Close()
                End If
                If ArcXMLConnectionObj.State = ConnectionState.Open Then
                    ArcXMLConnectionObj.Close()
                End If
                Throw
            End Try

            Try
                ' With GuardarXmlRepositorioSomente set, the whole RFDCTE, participant and ticket
                ' section is skipped. Only the XML step (when SomenteBaseSemXML is False) and the
                ' three commits still run; the commits then have only the ARC write or nothing to
                ' make permanent.
                If GuardarXmlRepositorioSomente = True Then
                    ' Every log call in this method is guarded by a non-empty ArquivoLogOperacao.
                    ' An empty or blank log path therefore disables logging without changing any
                    ' database step.
                    If Not ArquivoLogOperacao.Trim.Length = 0 Then
                        GravaLogOperacao(NomeArquivo, CaixaEntrada, "Indicado para Guardar o XML somente no Repositório ARC. Pula todas as etapas na Base Local.", ArquivoLogOperacao)
                    End If
                Else
                    Dim StatusOperacao As String = "I"
                    Dim Sequencial As String = ""
                    Dim MaxSequencial As String = ""
                    Dim OperacaoBase As String = ""
                    ' Finds the highest SeqRecepcao stored for this access key and inbox. isnull
                    ' turns the no-match case into 0. NOLOCK lets the read proceed without waiting
                    ' on locks held by other sessions.
                    TextoSQL = "select UltimoSequencial = isnull(max(SeqRecepcao),0) from RFDCTE WITH (NOLOCK)"
                    ' The key and the inbox are embedded through aspas, the same helper used for
                    ' every text value in this method. The update's WHERE clause must match on the
                    ' same two columns, or it would target a different row than the one found
                    ' here.
                    TextoSQL = TextoSQL & " where ChaveAcessoCTE = " & aspas(CTE.ChaveAcessoCTE)
                    TextoSQL = TextoSQL & " and CaixaEntrada = " & aspas(CaixaEntrada)

                    DBCentralizadorCommand.CommandText = TextoSQL
                    Dim DbCentralizadorDataReader As OleDb.OleDbDataReader
                    DbCentralizadorDataReader = DBCentralizadorCommand.ExecuteReader
                    ' An aggregate without GROUP BY always returns exactly one row, so Read
                    ' succeeds even when the key is new. In that case the value read is 0.
                    If DbCentralizadorDataReader.Read Then
                        MaxSequencial = DbCentralizadorDataReader.Item("UltimoSequencial").ToString
                    End If
                    ' The reader is closed before the same command runs the insert or update.
                    ' ADO.NET allows only one open data reader per connection, so the next Execute
                    ' would fail while it was open.
                    DbCentralizadorDataReader.Close()
                    ' Worked example: no earlier row gives MaxSequencial 0, so Sequencial becomes
                    ' 1 and a new row is inserted. An earlier row with SeqRecepcao 3 gives
                    ' Sequencial 3, and that same row is overwritten by the update. This method
                    ' therefore never creates a second sequence number for the same key and inbox.
                    ' Val of an empty string is also 0, which would take the insert path.
                    If Val(MaxSequencial) = 0 Then
                        ' Sequencial is a String, so the number 1 is stored as the text 1. It is
                        ' turned back into a number with Val wherever it is written into SQL.
                        Sequencial = 1
                        OperacaoBase = "I"
                    Else
                        Sequencial = Val(MaxSequencial)
                        OperacaoBase = "A"
                        StatusOperacao = "A"
                    End If
                    ' Insert path. The column list and the value list after the values clause must
                    ' keep the same order and the same count. A new column has to be added at the
                    ' matching position in both lists, and normally also to the update branch.
                    If OperacaoBase = "I" Then

                        '---------- MONTA OS CAMPOS PARA INCLUIR DADOS DO CONHECIMENTO ----------
                        TextoSQL = "insert into RFDCTE ("
                        TextoSQL = TextoSQL & "CaixaEntrada,"
                        TextoSQL = TextoSQL & "ChaveAcessoCTE,"
                        TextoSQL = TextoSQL & "SeqRecepcao,"
                        TextoSQL = TextoSQL & "ModeloCT,"
                        TextoSQL = TextoSQL & "Serie,"
                        TextoSQL = TextoSQL & "Numero,"
                        ' Numero and NumeroCTE both receive Val(CTE.NumeroCTE) in the value list.
                        ' Val drops leading zeros, so the text 000123 is stored as 123 in both
                        ' columns.
                        TextoSQL = TextoSQL & "NumeroCTE,"
                        ' DataEmissao and DataHoraRecibo are the only date columns filled from the
                        ' CTE structure; DataHoraGravacao comes from the server at the end of the
                        ' list.
                        TextoSQL = TextoSQL & "DataEmissao,"
                        TextoSQL = TextoSQL & "CFOP,"
                        TextoSQL = TextoSQL & "NaturezaOperacao,"
                        TextoSQL = TextoSQL & "FormaPagto,"
                        TextoSQL = TextoSQL & "TipoEmissao,"
                        TextoSQL = TextoSQL & "TipoCTE,"
                        TextoSQL = TextoSQL & "ChaveAcessoCTEReferenciado,"
                        TextoSQL = TextoSQL & "EmitenteCodigoCidade,"
                        TextoSQL = TextoSQL & "EmitenteCidade,"
                        TextoSQL = TextoSQL & "EmitenteUF,"
                        TextoSQL = TextoSQL & "Modal,"
                        TextoSQL = TextoSQL & "TipoServico,"
                        TextoSQL = TextoSQL & "InicioPrestacaoCodigoCidade,"
                        TextoSQL = TextoSQL & "InicioPrestacaoCidade,"
                        TextoSQL = TextoSQL & "InicioPrestacaoUF,"
                        TextoSQL = TextoSQL & "FinalPrestacaoCodigoCidade,"
                        TextoSQL = TextoSQL & "FinalPrestacaoCidade,"
                        TextoSQL = TextoSQL & "FinalPrestacaoUF,"
                        TextoSQL = TextoSQL & "PapelTomador,"
                        TextoSQL = TextoSQL & "CNPJCPFEmitente,"
                        TextoSQL = TextoSQL & "IEEmitente,"
                        TextoSQL = TextoSQL & "RazaoSocialEmitente,"
                        TextoSQL = TextoSQL & "EnderecoEmitente,"
                        TextoSQL = TextoSQL & "NroEmitente,"
                        TextoSQL = TextoSQL & "ComplementoEmitente,"
                        TextoSQL = TextoSQL & "BairroEmitente,"
                        TextoSQL = TextoSQL & "CodigoCidadeEmitente,"
                        TextoSQL = TextoSQL & "CidadeEmitente,"
                        TextoSQL = TextoSQL & "CEPEmitente,"
                        TextoSQL = TextoSQL & "UFEmitente,"
                        TextoSQL = TextoSQL & "CodigoPaisEmitente,"
                        TextoSQL = TextoSQL & "PaisEmitente,"
                        TextoSQL = TextoSQL & "FoneEmitente,"
                        '------------------------------------------------------
                        TextoSQL = TextoSQL & "CNPJCPFRemetente,"
                        TextoSQL = TextoSQL & "IERemetente,"
                        TextoSQL = TextoSQL & "RazaoSocialRemetente,"
                        TextoSQL = TextoSQL & "EnderecoRemetente,"
                        TextoSQL = TextoSQL & "NroRemetente,"
                        TextoSQL = TextoSQL & "ComplementoRemetente,"
                        TextoSQL = TextoSQL & "BairroRemetente,"
                        TextoSQL = TextoSQL & "CodigoCidadeRemetente,"
                        TextoSQL = TextoSQL & "CidadeRemetente,"
                        TextoSQL = TextoSQL & "CEPRemetente,"
                        TextoSQL = TextoSQL & "UFRemetente,"
                        TextoSQL = TextoSQL & "CodigoPaisRemetente,"
                        TextoSQL = TextoSQL & "PaisRemetente,"
                        TextoSQL = TextoSQL & "FoneRemetente,"
                        '------------------------------------------------------
                        TextoSQL = TextoSQL & "CNPJCPFDestinatario,"
                        TextoSQL = TextoSQL & "IEDestinatario,"
                        TextoSQL = TextoSQL & "SuframaDestinatario,"
                        TextoSQL = TextoSQL & "RazaoSocialDestinatario,"
                        TextoSQL = TextoSQL & "EnderecoDestinatario,"
                        TextoSQL = TextoSQL & "NroDestinatario,"
                        TextoSQL = TextoSQL & "ComplementoDestinatario,"
                        TextoSQL = TextoSQL & "BairroDestinatario,"
                        TextoSQL = TextoSQL & "CodigoCidadeDestinatario,"
                        TextoSQL = TextoSQL & "CidadeDestinatario,"
                        TextoSQL = TextoSQL & "CEPDestinatario,"
                        TextoSQL = TextoSQL & "UFDestinatario,"
                        TextoSQL = TextoSQL & "CodigoPaisDestinatario,"
                        TextoSQL = TextoSQL & "PaisDestinatario,"
                        TextoSQL = TextoSQL & "FoneDestinatario,"
                        '------------------------------------------------------
                        TextoSQL = TextoSQL & "CNPJCPFExpedidor,"
                        TextoSQL = TextoSQL & "IEExpedidor,"
                        TextoSQL = TextoSQL & "RazaoSocialExpedidor,"
                        TextoSQL = TextoSQL & "EnderecoExpedidor,"
                        TextoSQL = TextoSQL & "NroExpedidor,"
                        TextoSQL = TextoSQL & "ComplementoExpedidor,"
                        TextoSQL = TextoSQL & "BairroExpedidor,"
                        TextoSQL = TextoSQL & "CodigoCidadeExpedidor,"
                        TextoSQL = TextoSQL & "CidadeExpedidor,"
                        TextoSQL = TextoSQL & "CEPExpedidor,"
                        TextoSQL = TextoSQL & "UFExpedidor,"
                        TextoSQL = TextoSQL & "CodigoPaisExpedidor,"
                        TextoSQL = TextoSQL & "PaisExpedidor,"
                        TextoSQL = TextoSQL & "FoneExpedidor,"
                        '------------------------------------------------------
                        TextoSQL = TextoSQL & "CNPJCPFRecebedor,"
                        TextoSQL = TextoSQL & "IERecebedor,"
                        TextoSQL = TextoSQL & "RazaoSocialRecebedor,"
                        TextoSQL = TextoSQL & "EnderecoRecebedor,"
                        TextoSQL = TextoSQL & "NroRecebedor,"
                        TextoSQL = TextoSQL & "ComplementoRecebedor,"
                        TextoSQL = TextoSQL & "BairroRecebedor,"
                        TextoSQL = TextoSQL & "CodigoCidadeRecebedor,"
                        TextoSQL = TextoSQL & "CidadeRecebedor,"
                        TextoSQL = TextoSQL & "CEPRecebedor,"
                        TextoSQL = TextoSQL & "UFRecebedor,"
                        TextoSQL = TextoSQL & "CodigoPaisRecebedor,"
                        TextoSQL = TextoSQL & "PaisRecebedor,"
                        TextoSQL = TextoSQL & "FoneRecebedor,"
                        '------------------------------------------------------
                        TextoSQL = TextoSQL & "CNPJCPFTomadorOutros,"
                        TextoSQL = TextoSQL & "IETomadorOutros,"
                        TextoSQL = TextoSQL & "RazaoSocialTomadorOutros,"
                        TextoSQL = TextoSQL & "EnderecoTomadorOutros,"
                        TextoSQL = TextoSQL & "NroTomadorOutros,"
                        TextoSQL = TextoSQL & "ComplementoTomadorOutros,"
                        TextoSQL = TextoSQL & "BairroTomadorOutros,"
                        TextoSQL = TextoSQL & "CodigoCidadeTomadorOutros,"
                        TextoSQL = TextoSQL & "CidadeTomadorOutros,"
                        TextoSQL = TextoSQL & "CEPTomadorOutros,"
                        TextoSQL = TextoSQL & "UFTomadorOutros,"
                        TextoSQL = TextoSQL & "CodigoPaisTomadorOutros,"
                        TextoSQL = TextoSQL & "PaisTomadorOutros,"
                        TextoSQL = TextoSQL & "FoneTomadorOutros,"
                        '------------------------------------------------------
                        TextoSQL = TextoSQL & "ValorPrestacao,"
                        TextoSQL = TextoSQL & "ValorReceber,"
                        TextoSQL = TextoSQL & "CSTICMS,"
                        TextoSQL = TextoSQL & "BaseICMS,"
                        TextoSQL = TextoSQL & "ReducaoBaseICMS,"
                        TextoSQL = TextoSQL & "ICMS,"
                        TextoSQL = TextoSQL & "ValorICMS,"
                        TextoSQL = TextoSQL & "ValorCreditoOutorgado,"
                        TextoSQL = TextoSQL & "pRedBCOutraUF,"
                        TextoSQL = TextoSQL & "vBCOutraUF,"
                        TextoSQL = TextoSQL & "pICMSOutraUF,"
                        TextoSQL = TextoSQL & "vICMSOutraUF,"
                        TextoSQL = TextoSQL & "infAdFisco,"
                        '------------------------------------------------------
                        TextoSQL = TextoSQL & "VersaoCT,"
                        TextoSQL = TextoSQL & "AmbienteSubmetido,"
                        TextoSQL = TextoSQL & "VersaoAplicProcesamento,"
                        TextoSQL = TextoSQL & "DataHoraRecibo,"
                        TextoSQL = TextoSQL & "ProtocoloSefaz,"
                        TextoSQL = TextoSQL & "CodigoResposta,"
                        TextoSQL = TextoSQL & "Motivo,"
                        TextoSQL = TextoSQL & "MensagemResposta,"
                        '------------------------------------------------------
                        TextoSQL = TextoSQL & "NFeReferenciadas,"
                        TextoSQL = TextoSQL & "Microcomputador,"
                        ' DataHoraGravacao is the last column and has no comma. In the value list
                        ' it is filled by the database server's getdate(), not by this machine's
                        ' clock.
                        TextoSQL = TextoSQL & "DataHoraGravacao"
                        TextoSQL = TextoSQL & ") values ("
                        TextoSQL = TextoSQL & aspas(CaixaEntrada) & ","
                        TextoSQL = TextoSQL & aspas(CTE.ChaveAcessoCTE) & ","
                        ' On this path Sequencial is always 1, so SeqRecepcao is written as 1.
                        TextoSQL = TextoSQL & Val(Sequencial) & ","
                        TextoSQL = TextoSQL & aspas(CTE.ModeloCT) & ","
                        TextoSQL = TextoSQL & aspas(CTE.Serie) & ","
                        TextoSQL = TextoSQL & Val(CTE.NumeroCTE) & ","
                        TextoSQL = TextoSQL & Val(CTE.NumeroCTE) & ","
                        ' CDate parses the emission date using the current culture, and Format
                        ' rewrites it as yyyy/MM/dd HH:mm:ss. A value CDate cannot parse raises an
                        ' exception while the SQL is being built. The outer Catch handles it and
                        ' rolls everything back.
                        TextoSQL = TextoSQL & aspas(Format(CDate(CTE.DataEmissao), "yyyy/MM/dd HH:mm:ss")) & ","
                        TextoSQL = TextoSQL & aspas(CTE.CFOP) & ","
                        TextoSQL = TextoSQL & aspas(CTE.NaturezaOperacao) & ","
                        TextoSQL = TextoSQL & aspas(CTE.FormaPagto) & ","
                        TextoSQL = TextoSQL & aspas(CTE.TipoEmissao) & ","
                        TextoSQL = TextoSQL & aspas(CTE.TipoCTE) & ","
                        TextoSQL = TextoSQL & aspas(CTE.ChaveAcessoCTEReferenciado) & ","
                        TextoSQL = TextoSQL & aspas(CTE.EmitenteCodigoCidade) & ","
                        TextoSQL = TextoSQL & aspas(CTE.EmitenteCidade) & ","
                        TextoSQL = TextoSQL & aspas(CTE.EmitenteUF) & ","
                        TextoSQL = TextoSQL & aspas(CTE.Modal) & ","
                        TextoSQL = TextoSQL & aspas(CTE.TipoServico) & ","
                        TextoSQL = TextoSQL & aspas(CTE.InicioPrestacaoCodigoCidade) & ","
                        TextoSQL = TextoSQL & aspas(CTE.InicioPrestacaoCidade) & ","
                        TextoSQL = TextoSQL & aspas(CTE.InicioPrestacaoUF) & ","
                        TextoSQL = TextoSQL & aspas(CTE.FinalPrestacaoCodigoCidade) & ","
                        TextoSQL = TextoSQL & aspas(CTE.FinalPrestacaoCidade) & ","
                        TextoSQL = TextoSQL & aspas(CTE.FinalPrestacaoUF) & ","
                        TextoSQL = TextoSQL & aspas(CTE.PapelTomador) & ","
                        TextoSQL = TextoSQL & aspas(CTE.CNPJCPFEmitente) & ","
                        TextoSQL = TextoSQL & aspas(CTE.IEEmitente) & ","
                        TextoSQL = TextoSQL & aspas(CTE.RazaoSocialEmitente) & ","
                        TextoSQL = TextoSQL & aspas(CTE.EnderecoEmitente) & ","
                        TextoSQL = TextoSQL & aspas(CTE.NroEmitente) & ","
                        TextoSQL = TextoSQL & aspas(CTE.ComplementoEmitente) & ","
                        TextoSQL = TextoSQL & aspas(CTE.BairroEmitente) & ","
                        TextoSQL = TextoSQL & aspas(CTE.CodigoCidadeEmitente) & ","
                        TextoSQL = TextoSQL & aspas(CTE.CidadeEmitente) & ","
                        TextoSQL = TextoSQL & aspas(CTE.CEPEmitente) & ","
                        TextoSQL = TextoSQL & aspas(CTE.UFEmitente) & ","
                        ' The country codes of emitente, remetente and destinatario go through Val
                        ' and are written as unquoted numbers. Val yields 0 for text without a
                        ' leading number.
                        TextoSQL = TextoSQL & Val(CTE.CodigoPaisEmitente) & ","
                        TextoSQL = TextoSQL & aspas(CTE.PaisEmitente) & ","
                        TextoSQL = TextoSQL & aspas(CTE.FoneEmitente) & ","
                        '------------------------------------------------------
                        TextoSQL = TextoSQL & aspas(CTE.CNPJCPFRemetente) & ","
                        TextoSQL = TextoSQL & aspas(CTE.IERemetente) & ","
                        TextoSQL = TextoSQL & aspas(CTE.RazaoSocialRemetente) & ","
                        TextoSQL = TextoSQL & aspas(CTE.EnderecoRemetente) & ","
                        TextoSQL = TextoSQL & aspas(CTE.NroRemetente) & ","
                        TextoSQL = TextoSQL & aspas(CTE.ComplementoRemetente) & ","
                        TextoSQL = TextoSQL & aspas(CTE.BairroRemetente) & ","
                        TextoSQL = TextoSQL & aspas(CTE.CodigoCidadeRemetente) & ","
                        TextoSQL = TextoSQL & aspas(CTE.CidadeRemetente) & ","
                        TextoSQL = TextoSQL & aspas(CTE.CEPRemetente) & ","
                        TextoSQL = TextoSQL & aspas(CTE.UFRemetente) & ","
                        TextoSQL = TextoSQL & Val(CTE.CodigoPaisRemetente) & ","
                        TextoSQL = TextoSQL & aspas(CTE.PaisRemetente) & ","
                        ' The remetente phone is cut to its first 12 characters with Mid, and a
                        ' shorter value is kept whole. The destinatario phone gets the same cut;
                        ' the other phones are written as received.
                        TextoSQL = TextoSQL & aspas(Mid(CTE.FoneRemetente, 1, 12)) & ","
                        '------------------------------------------------------
                        TextoSQL = TextoSQL & aspas(CTE.CNPJCPFDestinatario) & ","
                        TextoSQL = TextoSQL & aspas(CTE.IEDestinatario) & ","
                        TextoSQL = TextoSQL & aspas(CTE.SuframaDestinatario) & ","
                        TextoSQL = TextoSQL & aspas(CTE.RazaoSocialDestinatario) & ","
                        TextoSQL = TextoSQL & aspas(CTE.EnderecoDestinatario) & ","
                        TextoSQL = TextoSQL & aspas(CTE.NroDestinatario) & ","
                        TextoSQL = TextoSQL & aspas(CTE.ComplementoDestinatario) & ","
                        TextoSQL = TextoSQL & aspas(CTE.BairroDestinatario) & ","
                        TextoSQL = TextoSQL & aspas(CTE.CodigoCidadeDestinatario) & ","
                        TextoSQL = TextoSQL & aspas(CTE.CidadeDestinatario) & ","
                        TextoSQL = TextoSQL & aspas(CTE.CEPDestinatario) & ","
                        TextoSQL = TextoSQL & aspas(CTE.UFDestinatario) & ","
                        TextoSQL = TextoSQL & Val(CTE.CodigoPaisDestinatario) & ","
                        TextoSQL = TextoSQL & aspas(CTE.PaisDestinatario) & ","
                        TextoSQL = TextoSQL & aspas(Mid(CTE.FoneDestinatario, 1, 12)) & ","
                        '------------------------------------------------------
                        TextoSQL = TextoSQL & aspas(CTE.CNPJCPFExpedidor) & ","
                        TextoSQL = TextoSQL & aspas(CTE.IEExpedidor) & ","
                        TextoSQL = TextoSQL & aspas(CTE.RazaoSocialExpedidor) & ","
                        TextoSQL = TextoSQL & aspas(CTE.EnderecoExpedidor) & ","
                        TextoSQL = TextoSQL & aspas(CTE.NroExpedidor) & ","
                        TextoSQL = TextoSQL & aspas(CTE.ComplementoExpedidor) & ","
                        TextoSQL = TextoSQL & aspas(CTE.BairroExpedidor) & ","
                        TextoSQL = TextoSQL & aspas(CTE.CodigoCidadeExpedidor) & ","
                        TextoSQL = TextoSQL & aspas(CTE.CidadeExpedidor) & ","
                        TextoSQL = TextoSQL & aspas(CTE.CEPExpedidor) & ","
                        TextoSQL = TextoSQL & aspas(CTE.UFExpedidor) & ","
                        TextoSQL = TextoSQL & aspas(CTE.CodigoPaisExpedidor) & ","
                        TextoSQL = TextoSQL & aspas(CTE.PaisExpedidor) & ","
                        TextoSQL = TextoSQL & aspas(CTE.FoneExpedidor) & ","
                        '------------------------------------------------------
                        TextoSQL = TextoSQL & aspas(CTE.CNPJCPFRecebedor) & ","
                        TextoSQL = TextoSQL & aspas(CTE.IERecebedor) & ","
                        TextoSQL = TextoSQL & aspas(CTE.RazaoSocialRecebedor) & ","
                        TextoSQL = TextoSQL & aspas(CTE.EnderecoRecebedor) & ","
                        TextoSQL = TextoSQL & aspas(CTE.NroRecebedor) & ","
                        TextoSQL = TextoSQL & aspas(CTE.ComplementoRecebedor) & ","
                        TextoSQL = TextoSQL & aspas(CTE.BairroRecebedor) & ","
                        TextoSQL = TextoSQL & aspas(CTE.CodigoCidadeRecebedor) & ","
                        TextoSQL = TextoSQL & aspas(CTE.CidadeRecebedor) & ","
                        TextoSQL = TextoSQL & aspas(CTE.CEPRecebedor) & ","
                        TextoSQL = TextoSQL & aspas(CTE.UFRecebedor) & ","
                        TextoSQL = TextoSQL & aspas(CTE.CodigoPaisRecebedor) & ","
                        TextoSQL = TextoSQL & aspas(CTE.PaisRecebedor) & ","
                        TextoSQL = TextoSQL & aspas(CTE.FoneRecebedor) & ","
                        '------------------------------------------------------
                        TextoSQL = TextoSQL & aspas(CTE.CNPJCPFTomadorOutros) & ","
                        TextoSQL = TextoSQL & aspas(CTE.IETomadorOutros) & ","
                        TextoSQL = TextoSQL & aspas(CTE.RazaoSocialTomadorOutros) & ","
                        TextoSQL = TextoSQL & aspas(CTE.EnderecoTomadorOutros) & ","
                        TextoSQL = TextoSQL & aspas(CTE.NroTomadorOutros) & ","
                        TextoSQL = TextoSQL & aspas(CTE.ComplementoTomadorOutros) & ","
                        TextoSQL = TextoSQL & aspas(CTE.BairroTomadorOutros) & ","
                        TextoSQL = TextoSQL & aspas(CTE.CodigoCidadeTomadorOutros) & ","
                        TextoSQL = TextoSQL & aspas(CTE.CidadeTomadorOutros) & ","
                        TextoSQL = TextoSQL & aspas(CTE.CEPTomadorOutros) & ","
                        TextoSQL = TextoSQL & aspas(CTE.UFTomadorOutros) & ","
                        TextoSQL = TextoSQL & aspas(CTE.CodigoPaisTomadorOutros) & ","
                        TextoSQL = TextoSQL & aspas(CTE.PaisTomadorOutros) & ","
                        TextoSQL = TextoSQL & aspas(CTE.FoneTomadorOutros) & ","
                        '------------------------------------------------------

                        TextoSQL = TextoSQL & SQLDecimal(CTE.ValorPrestacao) & ","
                        TextoSQL = TextoSQL & SQLDecimal(CTE.ValorReceber) & ","
                        TextoSQL = TextoSQL & aspas(CTE.CSTICMS) & ","
                        TextoSQL = TextoSQL & SQLDecimal(CTE.BaseICMS) & ","
                        TextoSQL = TextoSQL & SQLDecimal(CTE.ReducaoBaseICMS) & ","
                        TextoSQL = TextoSQL & SQLDecimal(CTE.ICMS) & ","
                        TextoSQL = TextoSQL & SQLDecimal(CTE.ValorICMS) & ","
                        TextoSQL = TextoSQL & SQLDecimal(CTE.ValorCreditoOutorgado) & ","

                        TextoSQL = TextoSQL & SQLDecimal(CTE.pRedBCOutraUF) & ","
                        TextoSQL = TextoSQL & SQLDecimal(CTE.vBCOutraUF) & ","
                        TextoSQL = TextoSQL & SQLDecimal(CTE.pICMSOutraUF) & ","
                        TextoSQL = TextoSQL & SQLDecimal(CTE.vICMSOutraUF) & ","
                        ' The free-text tax note is quoted like the other text fields.
                        TextoSQL = TextoSQL & aspas(CTE.infAdFisco) & ","

                        TextoSQL = TextoSQL & aspas(CTE.VersaoCT) & ","
                        TextoSQL = TextoSQL & aspas(CTE.AmbienteSubmetido) & ","
                        TextoSQL = TextoSQL & aspas(CTE.VersaoAplicProcesamento) & ","
                        ' DataHoraRecibo goes through the same CDate and Format conversion as
                        ' DataEmissao. It must also be a parseable date, or the whole operation
                        ' fails.
                        TextoSQL = TextoSQL & aspas(Format(CDate(CTE.DataHoraRecibo), "yyyy/MM/dd HH:mm:ss")) & ","
                        TextoSQL = TextoSQL & aspas(CTE.ProtocoloSefaz) & ","
                        TextoSQL = TextoSQL & aspas(CTE.CodigoResposta) & ","
                        TextoSQL = TextoSQL & aspas(CTE.Motivo) & ","
                        TextoSQL = TextoSQL & aspas(CTE.MensagemResposta) & ","
                        '------------------------------------------------------
                        TextoSQL = TextoSQL & aspas(CTE.NFEReferenciadas) & ","
                        ' NomeMaquina is the host label computed at the top, at most 30 characters
                        ' long and upper-cased.
                        TextoSQL = TextoSQL & aspas(NomeMaquina) & ","
                        TextoSQL = TextoSQL & "getdate())"

                    Else
                        ' Update path for a key already stored in this inbox. Every data column is
                        ' overwritten from the new CTE. The key columns CaixaEntrada,
                        ' ChaveAcessoCTE and SeqRecepcao appear only in the WHERE clause, so they
                        ' are never changed.
                        TextoSQL = "update RFDCTE set "
                        TextoSQL = TextoSQL & "ModeloCT = " & aspas(CTE.ModeloCT) & ","
                        TextoSQL = TextoSQL & "Serie = " & aspas(CTE.Serie) & ","
                        ' Numero and NumeroCTE again both receive Val(CTE.NumeroCTE), matching the
                        ' insert.
                        TextoSQL = TextoSQL & "Numero = " & Val(CTE.NumeroCTE) & ","
                        TextoSQL = TextoSQL & "NumeroCTE = " & Val(CTE.NumeroCTE) & ","
                        TextoSQL = TextoSQL & "DataEmissao = " & aspas(Format(CDate(CTE.DataEmissao), "yyyy/MM/dd HH:mm:ss")) & ","
                        TextoSQL = TextoSQL & "CFOP = " & aspas(CTE.CFOP) & ","
                        TextoSQL = TextoSQL & "NaturezaOperacao = " & aspas(CTE.NaturezaOperacao) & ","
                        TextoSQL = TextoSQL & "FormaPagto = " & aspas(CTE.FormaPagto) & ","
                        TextoSQL = TextoSQL & "TipoEmissao = " & aspas(CTE.TipoEmissao) & ","
                        TextoSQL = TextoSQL & "TipoCTE = " & aspas(CTE.TipoCTE) & ","
                        TextoSQL = TextoSQL & "ChaveAcessoCTEReferenciado = " & aspas(CTE.ChaveAcessoCTEReferenciado) & ","
                        TextoSQL = TextoSQL & "EmitenteCodigoCidade = " & aspas(CTE.EmitenteCodigoCidade) & ","
                        TextoSQL = TextoSQL & "EmitenteCidade = " & aspas(CTE.EmitenteCidade) & ","
                        TextoSQL = TextoSQL & "EmitenteUF = " & aspas(CTE.EmitenteUF) & ","
                        TextoSQL = TextoSQL & "Modal = " & aspas(CTE.Modal) & ","
                        TextoSQL = TextoSQL & "TipoServico = " & aspas(CTE.TipoServico) & ","
                        TextoSQL = TextoSQL & "InicioPrestacaoCodigoCidade = " & aspas(CTE.InicioPrestacaoCodigoCidade) & ","
                        TextoSQL = TextoSQL & "InicioPrestacaoCidade = " & aspas(CTE.InicioPrestacaoCidade) & ","
                        TextoSQL = TextoSQL & "InicioPrestacaoUF = " & aspas(CTE.InicioPrestacaoUF) & ","
                        TextoSQL = TextoSQL & "FinalPrestacaoCodigoCidade = " & aspas(CTE.FinalPrestacaoCodigoCidade) & ","
                        TextoSQL = TextoSQL & "FinalPrestacaoCidade = " & aspas(CTE.FinalPrestacaoCidade) & ","
                        TextoSQL = TextoSQL & "FinalPrestacaoUF = " & aspas(CTE.FinalPrestacaoUF) & ","
                        TextoSQL = TextoSQL & "PapelTomador = " & aspas(CTE.PapelTomador) & ","
                        TextoSQL = TextoSQL & "CNPJCPFEmitente = " & aspas(CTE.CNPJCPFEmitente) & ","
                        TextoSQL = TextoSQL & "IEEmitente = " & aspas(CTE.IEEmitente) & ","
                        TextoSQL = TextoSQL & "RazaoSocialEmitente = " & aspas(CTE.RazaoSocialEmitente) & ","
                        TextoSQL = TextoSQL & "EnderecoEmitente = " & aspas(CTE.EnderecoEmitente) & ","
                        TextoSQL = TextoSQL & "NroEmitente = " & aspas(CTE.NroEmitente) & ","
                        TextoSQL = TextoSQL & "ComplementoEmitente = " & aspas(CTE.ComplementoEmitente) & ","
                        TextoSQL = TextoSQL & "BairroEmitente = " & aspas(CTE.BairroEmitente) & ","
                        TextoSQL = TextoSQL & "CodigoCidadeEmitente = " & aspas(CTE.CodigoCidadeEmitente) & ","
                        TextoSQL = TextoSQL & "CidadeEmitente = " & aspas(CTE.CidadeEmitente) & ","
                        TextoSQL = TextoSQL & "CEPEmitente = " & aspas(CTE.CEPEmitente) & ","
                        TextoSQL = TextoSQL & "UFEmitente = " & aspas(CTE.UFEmitente) & ","
                        ' As in the insert, the emitter's country code is written unquoted through
                        ' Val.
                        TextoSQL = TextoSQL & "CodigoPaisEmitente = " & Val(CTE.CodigoPaisEmitente) & ","
                        TextoSQL = TextoSQL & "PaisEmitente = " & aspas(CTE.PaisEmitente) & ","
                        TextoSQL = TextoSQL & "FoneEmitente = " & aspas(CTE.FoneEmitente) & ","
                        '------------------------------------------------------
                        TextoSQL = TextoSQL & "CNPJCPFRemetente = " & aspas(CTE.CNPJCPFRemetente) & ","
                        TextoSQL = TextoSQL & "IERemetente = " & aspas(CTE.IERemetente) & ","
                        TextoSQL = TextoSQL & "RazaoSocialRemetente = " & aspas(CTE.RazaoSocialRemetente) & ","
                        TextoSQL = TextoSQL & "EnderecoRemetente = " & aspas(CTE.EnderecoRemetente) & ","
                        TextoSQL = TextoSQL & "NroRemetente = " & aspas(CTE.NroRemetente) & ","
                        TextoSQL = TextoSQL & "ComplementoRemetente = " & aspas(CTE.ComplementoRemetente) & ","
                        TextoSQL = TextoSQL & "BairroRemetente = " & aspas(CTE.BairroRemetente) & ","
                        TextoSQL = TextoSQL & "CodigoCidadeRemetente = " & aspas(CTE.CodigoCidadeRemetente) & ","
                        TextoSQL = TextoSQL & "CidadeRemetente = " & aspas(CTE.CidadeRemetente) & ","
                        TextoSQL = TextoSQL & "CEPRemetente = " & aspas(CTE.CEPRemetente) & ","
                        TextoSQL = TextoSQL & "UFRemetente = " & aspas(CTE.UFRemetente) & ","
                        TextoSQL = TextoSQL & "CodigoPaisRemetente = " & Val(CTE.CodigoPaisRemetente) & ","
                        TextoSQL = TextoSQL & "PaisRemetente = " & aspas(CTE.PaisRemetente) & ","
                        ' Same 12-character cut of the remetente phone as in the insert, so both
                        ' paths store the same value.
                        TextoSQL = TextoSQL & "FoneRemetente = " & aspas(Mid(CTE.FoneRemetente, 1, 12)) & ","
                        '------------------------------------------------------
                        TextoSQL = TextoSQL & "CNPJCPFDestinatario = " & aspas(CTE.CNPJCPFDestinatario) & ","
                        TextoSQL = TextoSQL & "IEDestinatario = " & aspas(CTE.IEDestinatario) & ","
                        TextoSQL = TextoSQL & "SuframaDestinatario = " & aspas(CTE.SuframaDestinatario) & ","
                        TextoSQL = TextoSQL & "RazaoSocialDestinatario = " & aspas(CTE.RazaoSocialDestinatario) & ","
                        TextoSQL = TextoSQL & "EnderecoDestinatario = " & aspas(CTE.EnderecoDestinatario) & ","
                        TextoSQL = TextoSQL & "NroDestinatario = " & aspas(CTE.NroDestinatario) & ","
                        TextoSQL = TextoSQL & "ComplementoDestinatario = " & aspas(CTE.ComplementoDestinatario) & ","
                        TextoSQL = TextoSQL & "BairroDestinatario = " & aspas(CTE.BairroDestinatario) & ","
                        TextoSQL = TextoSQL & "CodigoCidadeDestinatario = " & aspas(CTE.CodigoCidadeDestinatario) & ","
                        TextoSQL = TextoSQL & "CidadeDestinatario = " & aspas(CTE.CidadeDestinatario) & ","
                        TextoSQL = TextoSQL & "CEPDestinatario = " & aspas(CTE.CEPDestinatario) & ","
                        TextoSQL = TextoSQL & "UFDestinatario = " & aspas(CTE.UFDestinatario) & ","
                        TextoSQL = TextoSQL & "CodigoPaisDestinatario = " & Val(CTE.CodigoPaisDestinatario) & ","
                        TextoSQL = TextoSQL & "PaisDestinatario = " & aspas(CTE.PaisDestinatario) & ","
                        TextoSQL = TextoSQL & "FoneDestinatario = " & aspas(Mid(CTE.FoneDestinatario, 1, 12)) & ","
                        '------------------------------------------------------
                        TextoSQL = TextoSQL & "CNPJCPFExpedidor = " & aspas(CTE.CNPJCPFExpedidor) & ","
                        TextoSQL = TextoSQL & "IEExpedidor = " & aspas(CTE.IEExpedidor) & ","
                        TextoSQL = TextoSQL & "RazaoSocialExpedidor = " & aspas(CTE.RazaoSocialExpedidor) & ","
                        TextoSQL = TextoSQL & "EnderecoExpedidor = " & aspas(CTE.EnderecoExpedidor) & ","
                        TextoSQL = TextoSQL & "NroExpedidor = " & aspas(CTE.NroExpedidor) & ","
                        TextoSQL = TextoSQL & "ComplementoExpedidor = " & aspas(CTE.ComplementoExpedidor) & ","
                        TextoSQL = TextoSQL & "BairroExpedidor = " & aspas(CTE.BairroExpedidor) & ","
                        TextoSQL = TextoSQL & "CodigoCidadeExpedidor = " & aspas(CTE.CodigoCidadeExpedidor) & ","
                        TextoSQL = TextoSQL & "CidadeExpedidor = " & aspas(CTE.CidadeExpedidor) & ","
                        TextoSQL = TextoSQL & "CEPExpedidor = " & aspas(CTE.CEPExpedidor) & ","
                        TextoSQL = TextoSQL & "UFExpedidor = " & aspas(CTE.UFExpedidor) & ","
                        ' In the update the country codes of expedidor, recebedor and tomador
                        ' outros also go through Val and are written unquoted.
                        TextoSQL = TextoSQL & "CodigoPaisExpedidor = " & Val(CTE.CodigoPaisExpedidor) & ","
                        TextoSQL = TextoSQL & "PaisExpedidor = " & aspas(CTE.PaisExpedidor) & ","
                        TextoSQL = TextoSQL & "FoneExpedidor = " & aspas(CTE.FoneExpedidor) & ","
                        '------------------------------------------------------
                        TextoSQL = TextoSQL & "CNPJCPFRecebedor = " & aspas(CTE.CNPJCPFRecebedor) & ","
                        TextoSQL = TextoSQL & "IERecebedor = " & aspas(CTE.IERecebedor) & ","
                        TextoSQL = TextoSQL & "RazaoSocialRecebedor = " & aspas(CTE.RazaoSocialRecebedor) & ","
                        TextoSQL = TextoSQL & "EnderecoRecebedor = " & aspas(CTE.EnderecoRecebedor) & ","
                        TextoSQL = TextoSQL & "NroRecebedor = " & aspas(CTE.NroRecebedor) & ","
                        TextoSQL = TextoSQL & "ComplementoRecebedor = " & aspas(CTE.ComplementoRecebedor) & ","
                        TextoSQL = TextoSQL & "BairroRecebedor = " & aspas(CTE.BairroRecebedor) & ","
                        TextoSQL = TextoSQL & "CodigoCidadeRecebedor = " & aspas(CTE.CodigoCidadeRecebedor) & ","
                        TextoSQL = TextoSQL & "CidadeRecebedor = " & aspas(CTE.CidadeRecebedor) & ","
                        TextoSQL = TextoSQL & "CEPRecebedor = " & aspas(CTE.CEPRecebedor) & ","
                        TextoSQL = TextoSQL & "UFRecebedor = " & aspas(CTE.UFRecebedor) & ","
                        TextoSQL = TextoSQL & "CodigoPaisRecebedor = " & Val(CTE.CodigoPaisRecebedor) & ","
                        TextoSQL = TextoSQL & "PaisRecebedor = " & aspas(CTE.PaisRecebedor) & ","
                        TextoSQL = TextoSQL & "FoneRecebedor = " & aspas(CTE.FoneRecebedor) & ","
                        '------------------------------------------------------
                        TextoSQL = TextoSQL & "CNPJCPFTomadorOutros = " & aspas(CTE.CNPJCPFTomadorOutros) & ","
                        TextoSQL = TextoSQL & "IETomadorOutros = " & aspas(CTE.IETomadorOutros) & ","
                        TextoSQL = TextoSQL & "RazaoSocialTomadorOutros = " & aspas(CTE.RazaoSocialTomadorOutros) & ","
                        TextoSQL = TextoSQL & "EnderecoTomadorOutros = " & aspas(CTE.EnderecoTomadorOutros) & ","
                        TextoSQL = TextoSQL & "NroTomadorOutros = " & aspas(CTE.NroTomadorOutros) & ","
                        TextoSQL = TextoSQL & "ComplementoTomadorOutros = " & aspas(CTE.ComplementoTomadorOutros) & ","
                        TextoSQL = TextoSQL & "BairroTomadorOutros = " & aspas(CTE.BairroTomadorOutros) & ","
                        TextoSQL = TextoSQL & "CodigoCidadeTomadorOutros = " & aspas(CTE.CodigoCidadeTomadorOutros) & ","
                        TextoSQL = TextoSQL & "CidadeTomadorOutros = " & aspas(CTE.CidadeTomadorOutros) & ","
                        TextoSQL = TextoSQL & "CEPTomadorOutros = " & aspas(CTE.CEPTomadorOutros) & ","
                        TextoSQL = TextoSQL & "UFTomadorOutros = " & aspas(CTE.UFTomadorOutros) & ","
                        TextoSQL = TextoSQL & "CodigoPaisTomadorOutros = " & Val(CTE.CodigoPaisTomadorOutros) & ","
                        TextoSQL = TextoSQL & "PaisTomadorOutros = " & aspas(CTE.PaisTomadorOutros) & ","
                        TextoSQL = TextoSQL & "FoneTomadorOutros = " & aspas(CTE.FoneTomadorOutros) & ","
                        '------------------------------------------------------

                        TextoSQL = TextoSQL & "ValorPrestacao = " & SQLDecimal(CTE.ValorPrestacao) & ","
                        TextoSQL = TextoSQL & "ValorReceber = " & SQLDecimal(CTE.ValorReceber) & ","
                        TextoSQL = TextoSQL & "CSTICMS = " & aspas(CTE.CSTICMS) & ","
                        TextoSQL = TextoSQL & "BaseICMS = " & SQLDecimal(CTE.BaseICMS) & ","
                        TextoSQL = TextoSQL & "ReducaoBaseICMS = " & SQLDecimal(CTE.ReducaoBaseICMS) & ","
                        TextoSQL = TextoSQL & "ICMS = " & SQLDecimal(CTE.ICMS) & ","
                        TextoSQL = TextoSQL & "ValorICMS = " & SQLDecimal(CTE.ValorICMS) & ","
                        TextoSQL = TextoSQL & "ValorCreditoOutorgado = " & SQLDecimal(CTE.ValorCreditoOutorgado) & ","

                        TextoSQL = TextoSQL & "pRedBCOutraUF = " & SQLDecimal(CTE.pRedBCOutraUF) & ","
                        TextoSQL = TextoSQL & "vBCOutraUF = " & SQLDecimal(CTE.vBCOutraUF) & ","
                        TextoSQL = TextoSQL & "pICMSOutraUF = " & SQLDecimal(CTE.pICMSOutraUF) & ","
                        TextoSQL = TextoSQL & "vICMSOutraUF = " & SQLDecimal(CTE.vICMSOutraUF) & ","


                        TextoSQL = TextoSQL & "infAdFisco = " & aspas(CTE.infAdFisco) & ","

                        TextoSQL = TextoSQL & "VersaoCT = " & aspas(CTE.VersaoCT) & ","
                        TextoSQL = TextoSQL & "AmbienteSubmetido = " & aspas(CTE.AmbienteSubmetido) & ","
                        TextoSQL = TextoSQL & "VersaoAplicProcesamento = " & aspas(CTE.VersaoAplicProcesamento) & ","
                        ' Same date conversion as in the insert; an unparseable receipt date fails
                        ' here.
                        TextoSQL = TextoSQL & "DataHoraRecibo = " & aspas(Format(CDate(CTE.DataHoraRecibo), "yyyy/MM/dd HH:mm:ss")) & ","
                        TextoSQL = TextoSQL & "ProtocoloSefaz = " & aspas(CTE.ProtocoloSefaz) & ","
                        TextoSQL = TextoSQL & "CodigoResposta = " & aspas(CTE.CodigoResposta) & ","
                        TextoSQL = TextoSQL & "Motivo = " & aspas(CTE.Motivo) & ","
                        TextoSQL = TextoSQL & "MensagemResposta = " & aspas(CTE.MensagemResposta) & ","
                        '------------------------------------------------------
                        TextoSQL = TextoSQL & "NFeReferenciadas = " & aspas(CTE.NFEReferenciadas.Trim) & ","
                        ' When CodigoResposta is 101 or 151, the four consultation columns are
                        ' reset to NULL. For any other code they keep whatever the existing row
                        ' already holds. Each added line ends in a comma because Microcomputador
                        ' always follows.
                        If CTE.CodigoResposta = "101" Or CTE.CodigoResposta = "151" Then
                            TextoSQL = TextoSQL & "StatusConsultaNFe = NULL,"
                            TextoSQL = TextoSQL & "UsuarioConsultaNFe = NULL,"
                            TextoSQL = TextoSQL & "DataHoraConsultaNFe = NULL,"
                            TextoSQL = TextoSQL & "ConsultaXML = NULL,"
                        End If
                        TextoSQL = TextoSQL & "Microcomputador = " & aspas(NomeMaquina) & ","
                        ' The SET list ends here without a trailing comma, so any new column must
                        ' be added above this line.
                        TextoSQL = TextoSQL & "DataHoraGravacao = getdate()"
                        ' The WHERE clause selects the row found by the max query: same key, same
                        ' inbox, and SeqRecepcao equal to that maximum. Here the key is trimmed
                        ' before quoting.
                        TextoSQL = TextoSQL & " where ChaveAcessoCTE = " & aspas(CTE.ChaveAcessoCTE.Trim)
                        TextoSQL = TextoSQL & " and SeqRecepcao = " & Val(Sequencial)
                        TextoSQL = TextoSQL & " and CaixaEntrada = " & aspas(CaixaEntrada)
                    End If


                    ' Runs the insert or update inside TransCentralizador. It becomes permanent
                    ' only at the commit near the end of the method.
                    DBCentralizadorCommand.CommandText = TextoSQL
                    DBCentralizadorCommand.ExecuteNonQuery()

                    '------------------------------------------------------------------------------------------------------------------------
                    '----- ENVIA INFORMACOES DOS PARTICIPANTES PARA VERIFICACAO E CADASTRO -----
                    If CTE.AmbienteSubmetido.Trim = "1" Then
                        TextoSQL = "EXEC PrTORROREXCadastroParticipanteCTE "
                        TextoSQL = TextoSQL + " @Centralizador = " + aspas(Centralizador) + ","
                        TextoSQL = TextoSQL + " @CaixaEntrada = " + aspas(CaixaEntrada) + ","
                        TextoSQL = TextoSQL + " @COD_MOD = " + aspas(CTE.ModeloCT) + ","
                        TextoSQL = TextoSQL + " @CNPJCPFEmitente = " + aspas(CTE.CNPJCPFEmitente) + ","
                        ' Serie is trimmed for this call, and Numero is passed as the quoted
                        ' number text rather than through Val.
                        TextoSQL = TextoSQL + " @Serie = " + aspas(CTE.Serie.Trim) + ","
                        TextoSQL = TextoSQL + " @Numero = " + aspas(CTE.NumeroCTE)

                        DBCentralizadorCommand.CommandText = TextoSQL
                        DBCentralizadorCommand.ExecuteNonQuery()

                    End If
                    '------------------------------------------------------------------------------------------------------------------------

                    '------------------------------------------------------------------------------------------------------------------------
                    '-------- O PONTO ABAIXO MARCA NO LOG QUE INICIOU A ETAPA DE ABERTURA DE TICKET ------- 08/05/2008
                    Dim FoiAberturaTicket As Boolean = False
                    ' The queue status is declared outside the ticket branch because the check
                    ' after the branch reads it. It stays empty when the branch is not entered.
                    Dim StatusTicketTSPEDAberturaTicketInicial As String = ""
                    ' This parses as (Length = 0) = False, meaning a non-empty log path. The
                    ' parameters are logged only when there is a log path and SomenteBaseSemXML is
                    ' False.
                    If ArquivoLogOperacao.Trim.Length = 0 = False And SomenteBaseSemXML = False Then
                        GravaLogOperacao(NomeArquivo, CaixaEntrada, "Parametros para Abertura do Ticket - CaixaEntrada: " & CaixaEntrada & " / TSPED: " & TSPED & " / Ambiente: " & CTE.AmbienteSubmetido.Trim & " - Chave: " & CTE.ChaveAcessoCTE & " - ACAO: " & StatusOperacao, ArquivoLogOperacao)
                    End If
                    ' A ticket is opened only for a first reception (StatusOperacao I), when the
                    ' TSPED argument is S and AmbienteSubmetido is 1. A repeated reception never
                    ' opens a second ticket for the same key.
                    If StatusOperacao = "I" And TSPED = "S" And CTE.AmbienteSubmetido.Trim = "1" Then
                        '------------------------------------------------------------------------------------------------------------------------
                        '-------- EFETUA A ABERTURA DO TICKET TURBOSPED ------- 11/06/2007
                        If Not ArquivoLogOperacao.Trim.Length = 0 Then
                            GravaLogOperacao(NomeArquivo, CaixaEntrada, "Entrou para Abrir Ticket.", ArquivoLogOperacao)
                        End If
                        Dim TurboSPED_IND_OPER As String = ""
                        Dim StatusTicketTSPEDAberturaTicket As String = ""

                        '13/02/2007 - DESVIO PARA QUANDO A CAIXA DE ENTRADA NAO E O EMITENTE DO DOCUMENTO
                        If Not CaixaEntrada = CTE.CNPJCPFEmitente Then
                            TurboSPED_IND_OPER = "0"
                            Dim Hostname As String = ""
                            Dim PastaCentralizador As String = ""
                            Dim PID As String = ""
                            Dim TurboSPEDClass As New TSPED
                            TurboSPEDClass.StatusTicketTSPEDFilaNFEntradaHabilitado(ConnectionStringMYGASGER, Centralizador, CaixaEntrada, Hostname, PastaCentralizador, PastaCentralizador)
                            ' Only the exact value A enables the ticket. Any other value,
                            ' including empty, leaves StatusTicketTSPEDAberturaTicket empty, and
                            ' that skips the procedure call below.
                            If Hostname = "A" Then
                                StatusTicketTSPEDAberturaTicket = "A"
                            Else
                                StatusTicketTSPEDAberturaTicket = ""
                            End If
                            If Not ArquivoLogOperacao.Trim.Length = 0 Then
                                GravaLogOperacao(NomeArquivo, CaixaEntrada, "Fila Abertura de Ticket de Entrada Parada - StatusTicketTSPEDFilaNFEntradaHabilitado: " & Hostname, ArquivoLogOperacao)
                            End If
                        Else
                            ' The inbox is itself the emitter on this path, so no queue check
                            ' through TSPED is made.
                            TurboSPED_IND_OPER = "1"

                            StatusTicketTSPEDAberturaTicket = "A"

                        End If
                        ' Reads the inbox's queue status from TORROREXCaixaEntrada in the MYGASGER
                        ' base, with a NULL column defaulting to P. This read happens whenever the
                        ' ticket branch is entered, even when no ticket will be opened.
                        TextoSQL = "SELECT  TicketTSPEDAberturaTicket = isnull(TicketTSPEDAberturaTicket,'P')"
                        TextoSQL = TextoSQL & " FROM" & vbTab & "TORROREXCaixaEntrada WITH (NOLOCK)"
                        TextoSQL = TextoSQL & " WHERE" & vbTab & "Centralizador" & vbTab & "= " & aspas(Centralizador)
                        TextoSQL = TextoSQL & " AND    Identificacao" & vbTab & "= " & aspas(CaixaEntrada)

                        MYGASGERCommand.CommandText = TextoSQL
                        ' If no row matches Centralizador and CaixaEntrada, ExecuteScalar returns
                        ' Nothing and the ToString call throws. The outer Catch then rolls back
                        ' all three transactions.
                        StatusTicketTSPEDAberturaTicketInicial = MYGASGERCommand.ExecuteScalar.ToString.Trim
                        If Not ArquivoLogOperacao.Trim.Length = 0 Then
                            GravaLogOperacao(NomeArquivo, CaixaEntrada, "Status da Fila de TicketTSPEDAberturaTicket: " & StatusTicketTSPEDAberturaTicketInicial, ArquivoLogOperacao)
                        End If

                        ' The ticket procedure runs only when the function letter was set above.
                        ' With IND_OPER 1 that is always the case; with IND_OPER 0 it happens only
                        ' when the TSPED query reported A.
                        If Not StatusTicketTSPEDAberturaTicket.Trim.Length = 0 Then
                            TextoSQL = "EXEC PrTORROREXTurboSpedTicket "
                            TextoSQL = TextoSQL & " @Funcao = " & aspas(StatusTicketTSPEDAberturaTicket) & ","
                            TextoSQL = TextoSQL & " @IND_OPER = " & aspas(TurboSPED_IND_OPER) & ","
                            TextoSQL = TextoSQL & " @TipoArquivo = " & aspas("CTE") & ","
                            ' COD_MOD for the ticket is taken from characters 21 and 22 of the
                            ' access key. The participant call above uses CTE.ModeloCT instead.
                            TextoSQL = TextoSQL & " @COD_MOD = " & aspas(Mid(CTE.ChaveAcessoCTE, 21, 2)) & ","
                            TextoSQL = TextoSQL & " @Centralizador = " & aspas(Centralizador) & ","
                            TextoSQL = TextoSQL & " @CaixaEntrada = " & aspas(CaixaEntrada) & ","
                            ' Only the date part of the emission date is sent, formatted as
                            ' yyyy/MM/dd. NroFabricacao and SeqRecepcao are passed as NULL.
                            TextoSQL = TextoSQL & " @DataMovimento = " & aspas(Format(CDate(CTE.DataEmissao), "yyyy/MM/dd")) & ","
                            TextoSQL = TextoSQL & " @NroFabricacao = NULL,"
                            TextoSQL = TextoSQL & " @SeqRecepcao = NULL,"
                            TextoSQL = TextoSQL & " @CNPJCPFEmitente = " & aspas(CTE.CNPJCPFEmitente) & ","
                            TextoSQL = TextoSQL & " @Serie = " & aspas(CTE.Serie.Trim) & ","
                            TextoSQL = TextoSQL & " @Numero = " & aspas(CTE.NumeroCTE) & ","
                            TextoSQL = TextoSQL & " @ChaveAcessoDOC = " & aspas(CTE.ChaveAcessoCTE)
                            ' The ticket call has its own Try so that the failure is logged with a
                            ' specific message. It is rethrown as a new exception carrying only
                            ' the original message text. The outer Catch then checks that text for
                            ' transient keywords like any other error.
                            Try
                                MYGASGERCommand.CommandText = TextoSQL
                                MYGASGERCommand.ExecuteNonQuery()
                                ' Set only after ExecuteNonQuery returns without error, so a
                                ' failed call never reaches the ticket check below.
                                FoiAberturaTicket = True
                                If Not ArquivoLogOperacao.Trim.Length = 0 Then
                                    GravaLogOperacao(NomeArquivo, CaixaEntrada, "Abertura do Ticket Efetuada com Sucesso.", ArquivoLogOperacao)
                                End If
                            Catch Ex As Exception
                                Dim Msg As String = Ex.Message
                                If Not ArquivoLogOperacao.Trim.Length = 0 Then
                                    GravaLogOperacao(NomeArquivo, CaixaEntrada, "Erro na Abertura do Ticket - " & Msg, ArquivoLogOperacao)
                                End If
                                Throw New System.Exception(Msg)
                            End Try
                        End If
                        '------------------------------------------------------------------------------------------------------------------------
                    End If
                    '-------- PEGA POSTERIORMENTE O TICKET GERADO ------
                    If FoiAberturaTicket = True And StatusTicketTSPEDAberturaTicketInicial = "A" Then
                        Dim TurboNroTicket As String = ""

                        ' Reads the ticket row created by the procedure on the same MYGASGER
                        ' connection and transaction, so the uncommitted row is visible to this
                        ' query.
                        TextoSQL = "select Ticket from TORROREXTurboSpedTicket with (nolock)"
                        TextoSQL = TextoSQL & " where CaixaEntrada = " & aspas(CaixaEntrada)
                        TextoSQL = TextoSQL & " and ChaveAcessoDOC = " & aspas(CTE.ChaveAcessoCTE)

                        MYGASGERCommand.CommandText = TextoSQL
                        Dim dbMygasgerDataReader As OleDb.OleDbDataReader
                        dbMygasgerDataReader = MYGASGERCommand.ExecuteReader
                        If dbMygasgerDataReader.Read Then
                            TurboNroTicket = dbMygasgerDataReader.Item("Ticket").ToString.Trim
                        End If
                        ' The reader is closed so the MYGASGER command can still be used,
                        ' including for the rollback path.
                        dbMygasgerDataReader.Close()
                        ' Val of an empty or non-numeric ticket gives 0. That counts as not found
                        ' and raises an exception, which rolls back all three transactions,
                        ' including the ticket just opened.
                        If Not (Val(TurboNroTicket) = 0) Then
                            If Not ArquivoLogOperacao.Trim.Length = 0 Then
                                GravaLogOperacao(NomeArquivo, CaixaEntrada, "Ticket Aberto com o Nro: " & TurboNroTicket, ArquivoLogOperacao)
                            End If
                        Else
                            Throw New System.Exception("Ticket Não Econtrado na Verificação após a Abertura do mesmo")
                        End If
                    End If

                    '------------------------------------------------------------------------------------------------------------------------
                End If

                ' The XML is written to the ARC base unless SomenteBaseSemXML is set. This step
                ' runs both after the RFDCTE section and when GuardarXmlRepositorioSomente skipped
                ' that section.
                If SomenteBaseSemXML = False Then
                    '------------------------------------------------------------------------------------------------------------------------
                    '------- GUARDA O XML NO REPOSITORIO ---------------
                    If Not ArquivoLogOperacao.Trim.Length = 0 Then
                        GravaLogOperacao(NomeArquivo, CaixaEntrada, "XML do CTE Sera Armazenado na base ARCCTE.", ArquivoLogOperacao)
                    End If


                    '------- EFETUA A INCLUSAO DO XML DO CTE NA BASE ------------------------
                    TextoSQL = "exec PrRFDCTE "
                    TextoSQL = TextoSQL & " @CaixaEntrada" & vbTab & "  = " & aspas(CaixaEntrada) & ","
                    TextoSQL = TextoSQL & " @ChaveAcessoCTE  = " & aspas(CTE.ChaveAcessoCTE) & ","
                    TextoSQL = TextoSQL & " @DataEmissao" & vbTab & "  = " & SQLDate(CTE.DataEmissao, "S", "date") & ","
                    TextoSQL = TextoSQL & " @CNPJCPFEmitente = " & aspas(CTE.CNPJCPFEmitente) & ","
                    TextoSQL = TextoSQL & " @ConteudoXML" & vbTab & "  = " & aspas(ConteudoXML)
                    DBArcXMLCommand.CommandText = TextoSQL
                    DBArcXMLCommand.ExecuteNonQuery()

                    ' Checks that the row is visible in table CTE of the ARC base right after the
                    ' procedure. Because the query runs inside TransARCXML on the same connection,
                    ' it sees the uncommitted insert.
                    TextoSQL = "select ChaveAcessoCTE, CaixaEntrada from CTE with (nolock)"
                    TextoSQL = TextoSQL & " where CaixaEntrada = " & aspas(CaixaEntrada)
                    TextoSQL = TextoSQL & " and ChaveAcessoCTE = " & aspas(CTE.ChaveAcessoCTE)
                    DBArcXMLCommand.CommandText = TextoSQL
                    Dim dbDataReader As OleDb.OleDbDataReader
                    dbDataReader = DBArcXMLCommand.ExecuteReader
                    ' A missing row throws before any commit, so nothing written in any of the
                    ' three bases is kept. The reader is closed first so the rollback can run on
                    ' this connection.
                    If Not dbDataReader.Read Then
                        dbDataReader.Close()
                        Throw New System.Exception("Erro ao Certificar XML na Base ARCCTE")
                    End If
                    dbDataReader.Close()

                    If Not ArquivoLogOperacao.Trim.Length = 0 Then
                        GravaLogOperacao(NomeArquivo, CaixaEntrada, "XML do CTE Guardado e Certificado com Sucesso!", ArquivoLogOperacao)
                    End If

                    '------------------------------------------------------------------------------------------------------------------------
                End If

                ' Commits run in a fixed order: centralizer, then MYGASGER, then ARC. They are
                ' separate transactions, so if a later commit fails the earlier ones stay
                ' committed. The Catch below rolls back only transactions that are still pending.
                TransCentralizador.Commit()
                ' Commit messages are logged only when logging is on and SomenteBaseSemXML is
                ' False, matching the other progress messages of this method.
                If Not ArquivoLogOperacao.Trim.Length = 0 And SomenteBaseSemXML = False Then
                    GravaLogOperacao(NomeArquivo, CaixaEntrada, "Commit na conexao DB (Centralizador) com Sucesso!", ArquivoLogOperacao)
                End If
                TransTURBOSPED.Commit()
                If Not ArquivoLogOperacao.Trim.Length = 0 And SomenteBaseSemXML = False Then
                    GravaLogOperacao(NomeArquivo, CaixaEntrada, "Commit na conexao conexao DB2 (Abertura de Ticket) com Sucesso!", ArquivoLogOperacao)
                End If
                TransARCXML.Commit()
                If Not ArquivoLogOperacao.Trim.Length = 0 And SomenteBaseSemXML = False Then
                    GravaLogOperacao(NomeArquivo, CaixaEntrada, "Commit na conexao DBX (Guarda do XML) com Sucesso!", ArquivoLogOperacao)
                End If

                ' This summary line is written after all three commits have returned.
                If Not ArquivoLogOperacao.Trim.Length = 0 And SomenteBaseSemXML = False Then
                    GravaLogOperacao(NomeArquivo, CaixaEntrada, "Commit Total da Transacao do SAT Efetuado com Sucesso!", ArquivoLogOperacao)
                End If

                ' Connections are closed after success, using the same state checks as at the top
                ' of the loop.
                If DBCentralizadorConnectionObj.State = ConnectionState.Open Then
                    DBCentralizadorConnectionObj.Close()
                End If
                If MYGASGERConnectionObj.State = ConnectionState.Open Then
                    MYGASGERConnectionObj.Close()
                End If
                If ArcXMLConnectionObj.State = ConnectionState.Open Then
                    ArcXMLConnectionObj.Close()
                End If
                ' The commands are released here. The loop is left right after, so they are not
                ' needed again.
                DBCentralizadorCommand = Nothing
                MYGASGERCommand = Nothing
                DBArcXMLCommand = Nothing
                If Not ArquivoLogOperacao.Trim.Length = 0 And SomenteBaseSemXML = False Then
                    GravaLogOperacao(NomeArquivo, CaixaEntrada, "Transmissão CTE Concluída", ArquivoLogOperacao)
                End If
                ' Success always reports ProblemaCelera as False, even when it came on the retry
                ' pass after a transient failure.
                ProblemaCelera = False
            Catch Ex As Exception
                Dim ErrorMsg As String = Ex.Message
                ' The logged and rethrown message includes the last SQL text assigned. That is
                ' usually the statement that failed. When a conversion failed while a statement
                ' was being built, it is a partly built statement.
                Dim MsgVar As String = "Mensagem do Processamento: " & ErrorMsg & " -> SQL: " & TextoSQL
                If Not ArquivoLogOperacao.Trim.Length = 0 Then
                    GravaLogOperacao(NomeArquivo, CaixaEntrada, MsgVar, ArquivoLogOperacao)
                End If
                ' After Commit or Rollback, an OleDbTransaction's Connection becomes Nothing, so
                ' these checks roll back only transactions still pending. Example: an error after
                ' the centralizer commit skips TransCentralizador, because it is already
                ' permanent, and rolls back the other two.
                If DBCentralizadorConnectionObj.State = ConnectionState.Open AndAlso TransCentralizador.Connection IsNot Nothing Then
                    TransCentralizador.Rollback()
                End If
                If MYGASGERConnectionObj.State = ConnectionState.Open AndAlso TransTURBOSPED.Connection IsNot Nothing Then
                    TransTURBOSPED.Rollback()
                End If
                If ArcXMLConnectionObj.State = ConnectionState.Open AndAlso TransARCXML.Connection IsNot Nothing Then
                    TransARCXML.Rollback()
                End If

                ' Connections are closed after the rollbacks. A retry pass therefore reopens them
                ' and starts new transactions from scratch.
                If DBCentralizadorConnectionObj.State = ConnectionState.Open Then
                    DBCentralizadorConnectionObj.Close()
                End If
                If MYGASGERConnectionObj.State = ConnectionState.Open Then
                    MYGASGERConnectionObj.Close()
                End If
                If ArcXMLConnectionObj.State = ConnectionState.Open Then
                    ArcXMLConnectionObj.Close()
                End If

                '------- TRECHO PARA LEITURA DO ERRO ACIMA E DETERMINAR SE É UM SIMPLES PROBLEMA DE COMUNICACAO, E SE O PROGRAMA DEVE SER REPROCESSADO ATE EXECUTAR! ---------------
                '------- ENTRA SE FOR TIMEOUT OU OUTRO PROBLEMA RELACIONADO A COMMIT, ROLLBACK OU PROBLEMA DE COMUNICACAO----------------
                If InStr(ErrorMsg.ToUpper, "EXCEDIDO") <> 0 Or InStr(ErrorMsg.ToUpper, "TEMPO") <> 0 Or InStr(ErrorMsg.ToUpper, "TIMEOUT") <> 0 Or InStr(ErrorMsg.ToUpper, "DEADLOCK") <> 0 Or InStr(ErrorMsg.ToUpper, "BROKEN") <> 0 Or InStr(ErrorMsg, "DBNETLIB") <> 0 Or InStr(ErrorMsg, "SQLOLEDB") <> 0 Then
                    ' Set on every transient match, including the second one, so the caller still
                    ' sees True when the exception finally escapes.
                    ProblemaCelera = True

                    '----- SO FAZ ISSO SE FOR A PRIMEIRA VEZ (NAO TENTA UMA SEGUNDA).
                    If Ler = True Then
                        Ler = False
                        If Not ArquivoLogOperacao.Trim.Length = 0 Then
                            GravaLogOperacao(NomeArquivo, CaixaEntrada, "Mensagem do Processamento: Tentar Inserir no Banco de Dados Mais uma Vez.", ArquivoLogOperacao)
                        End If
                        ' Continue While skips both the throw below and the Exit While, returning
                        ' to the top of the loop.
                        Continue While
                    End If
                Else
                    ' Errors without any of the keywords are never retried, and the caller sees
                    ' ProblemaCelera False.
                    ProblemaCelera = False
                End If

                ' Reaches the caller as a new exception whose message joins the original text and
                ' the last SQL.
                Throw New System.Exception(MsgVar)
            End Try

            ' Reached only after the success path, because every failure either continues the loop
            ' or throws.
            Exit While
        End While

    End Sub

End Class
