' Lets the user pick several XML fiscal documents and validate and submit them one by one to the
' selected inbox. A single click handler covers models 55, 65, 57 and 59, each with a normal
' button and a BaseARC button. Each file is parsed and checked in turn: model, environment, status
' code and inbox ownership, plus a database lookup for notes already stored when not in BaseARC
' mode. A file that fails is counted as an error, logged to LOG_AdHoc.TXT and skipped. Files that
' pass go to ProcessarXML.ProcessaXMLNFe, and a final summary offers to open the log.
Imports HtmlAgilityPack
Imports System.IO
Imports RaldaTor.ClasseGlobal
Imports RaldaTor.TiposGlobais
Imports MideFen
Imports System.Data.SqlClient
Imports System.Security.Cryptography

Partial Public Class frmMenu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The clicked button's Name is the only input that picks the document model and the mode.
    ''' Every later branch reads the five flags computed below, so a new button must be added both
    ''' to the Handles list and to these name comparisons. The totals qtdeErro and qtdeNaoErro span
    ''' the whole batch and feed the closing summary.
    ''' </summary>
    Private Sub btnEnviaMultiplosXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnviaMultiplosXML55.Click, btnEnviaMultiplosXML65.Click, btnEnviaMultiplosXML59.Click, btnEnviaMultiplosXML57.Click, _
                                           btnEnviaMultiplosXML55_BaseARC.Click, btnEnviaMultiplosXML65_BaseARC.Click, btnEnviaMultiplosXML59_BaseARC.Click, btnEnviaMultiplosXML57_BaseARC.Click
        ' Exactly one of the four model flags is true for any handled button, because each button
        ' name matches just one pair. For example, btnEnviaMultiplosXML57_BaseARC sets RodarNFE57
        ' and BaseARC.
        Dim RodarNFE55 As Boolean = (sender.name = "btnEnviaMultiplosXML55" Or sender.name = "btnEnviaMultiplosXML55_BaseARC")
        Dim RodarNFE65 As Boolean = (sender.name = "btnEnviaMultiplosXML65" Or sender.name = "btnEnviaMultiplosXML65_BaseARC")
        Dim RodarNFE59 As Boolean = (sender.name = "btnEnviaMultiplosXML59" Or sender.name = "btnEnviaMultiplosXML59_BaseARC")
        Dim RodarNFE57 As Boolean = (sender.name = "btnEnviaMultiplosXML57" Or sender.name = "btnEnviaMultiplosXML57_BaseARC")

        ' BaseARC mode skips two things: the screen permission check and the database lookup for
        ' notes that already exist. The flag is also passed on as an argument to ProcessaXMLNFe.
        Dim BaseARC As Boolean = (sender.name = "btnEnviaMultiplosXML55_BaseARC" Or _
                                  sender.name = "btnEnviaMultiplosXML65_BaseARC" Or _
                                  sender.name = "btnEnviaMultiplosXML57_BaseARC" Or _
                                  sender.name = "btnEnviaMultiplosXML59_BaseARC")

        Dim Msg As String
        Dim qtdeErro As Integer
        Dim qtdeNaoErro As Integer
        Dim Arquivo As String
        Dim LogAdHoc As String


        ' The permission check runs against ConnectionStringDB2 with the logged-in user and
        ' profile. A denial or any exception from it ends the handler before a file dialog opens.
        If Not BaseARC Then
            Try
                Dim Seguranca As New Seguranca(My.Settings.UsuarioLogin)
                If Not Seguranca.TelaAutorizada(My.Settings.ConnectionStringDB2, sender, My.Settings.PerfilUsuario) Then
                    MsgBox("Usuário Sem Permissão de Acesso!", vbExclamation, "MENSAGEM")
                    Exit Sub
                End If
            Catch ex As Exception
                MsgBox(ex.Message, vbCritical, "MENSAGEM")
                Exit Sub
            End Try
        End If

        ' The combo must name one specific inbox, because every ownership check below compares
        ' against that single value. The catch-all entry that stands for every permitted inbox is
        ' rejected here.
        If cmbCaixaEntrada.SelectedIndex = -1 Or cmbCaixaEntrada.Text = "<todas as caixas de entrada que tenho permissão>" Then
            MsgBox("Selecione Uma Caixa de Entrada Específica na Barra de Ferramentas", vbInformation, "MENSAGEM")
            Exit Sub
        End If

        If CaixaEntradaSelecionada.Trim.Length = 0 Then
            MsgBox("Selecione Uma Caixa de Entrada", vbInformation, "MENSAGEM")
            Exit Sub
        End If

        ' A blocked inbox ends the handler silently, with no message shown.
        If CaixaEntradaBloqueada Then
            Exit Sub
        End If

        ' The counters reset on every click, so the summary reports only this batch.
        Arquivo = ""
        qtdeNaoErro = 0
        qtdeErro = 0
        ' Clearing FileName and turning on Multiselect lets ofd.FileNames return every chosen
        ' file. The filter limits the dialog to XML, but the extension is still checked per file
        ' below.
        ofd.FileName = ""
        ofd.Multiselect = True
        ofd.DefaultExt = "XML"
        ofd.Filter = "XML|*.XML"
        ' The same log name is passed to every GravaLogOperacao call and opened in Notepad at the
        ' end. Deleting the file first keeps entries from earlier runs out of this batch's log.
        LogAdHoc = AppDomain.CurrentDomain.BaseDirectory & "LogOperacao\LOG_AdHoc.TXT"

        If File.Exists(LogAdHoc) Then
            File.Delete(LogAdHoc)
        End If

        If ofd.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Each file goes through the checks in a fixed order. Any failure adds one to
            ' qtdeErro, writes a reason and an end marker to the log, and moves to the next file
            ' with Continue For.
            For Each Arquivo In ofd.FileNames
                ' The ordinal is the count of files already handled plus one. After 2 rejected
                ' files and 1 accepted file, this logs " 4o." (Str puts a leading space on
                ' positive numbers). A blank name is skipped without counting, so it does not
                ' advance the ordinal.
                GravaLogOperacao(Arquivo, CaixaEntradaSelecionada, " ---------> Iniciando a Validacao do " & Str(qtdeNaoErro + qtdeErro + 1) & "o. Arquivo: " & Arquivo, "LOG_AdHoc.TXT")
                If Arquivo.Trim.Length = 0 Then Continue For
                ' The extension check compares the upper-cased, trimmed name's last three
                ' characters from MyRight against "XML". It catches names typed into the dialog
                ' that get past the filter.
                If MyRight(Arquivo.Trim.ToUpper, 3) <> "XML" Then
                    qtdeErro = qtdeErro + 1
                    GravaLogOperacao(Arquivo, CaixaEntradaSelecionada, "Arquivo Selecionado Não Tem a Extensão XML.", "LOG_AdHoc.TXT")
                    GravaLogOperacao(Arquivo, CaixaEntradaSelecionada, "---- Fim da Validacao ----", "LOG_AdHoc.TXT")
                    Continue For
                End If

                Dim ChaveArquivo As String = ""
                Dim Chaveacesso As String = ""
                Dim CNPJCPFEmitente As String = ""
                Dim Serie As String = ""
                Dim NumeroNota As String = ""
                Dim CaixaEntrada As String = ""
                Dim ChaveAcesso59 As String = ""
                ' A new connection and command are built for each file, so parameters added in one
                ' iteration never carry over to the next. The connection is opened only for the
                ' lookup in non-BaseARC mode.
                Dim cn As New OleDb.OleDbConnection
                Dim cmd As New OleDb.OleDbCommand
                Dim Consulta As String = ""
                cn.ConnectionString = My.Settings.ConnectionStringDB
                cmd.Connection = cn


                ' All three parsers are created, but only the one matching the model flag reads
                ' the file. The others stay unused for this iteration.
                Dim xml As New NFELida
                Dim xml57 As New CTELido
                Dim xml59 As New SATLido

                ' A parse exception counts as an error for this file only, and the loop continues
                ' with the next file.
                Try
                    If RodarNFE55 Or RodarNFE65 Then
                        xml.LeituraXML(Arquivo.Trim, "")
                    ElseIf RodarNFE57 Then
                        xml57.LeituraXML(Arquivo.Trim, "")
                    ElseIf RodarNFE59 Then
                        xml59.LeituraXML(Arquivo.Trim, "")
                    End If
                Catch ex As Exception
                    qtdeErro = qtdeErro + 1
                    GravaLogOperacao(Arquivo, CaixaEntradaSelecionada, "Erro: XML tem problemas na estrutura e Não pode ser aberto!", "LOG_AdHoc.TXT")
                    GravaLogOperacao(Arquivo, CaixaEntradaSelecionada, "---- Fim da Validacao ----", "LOG_AdHoc.TXT")
                    Continue For
                End Try

                ' Any exception inside this Try, including a failed database lookup, shows a
                ' message box and ends the handler at once. The remaining files are left
                ' unprocessed and no summary is shown.
                Try
                    If RodarNFE55 Or RodarNFE65 Then

                        ' Both the 55 and 65 buttons use the same NFELida parser. The model in the
                        ' header must match the button, so a model 65 file sent with the 55 button
                        ' is rejected here.
                        If RodarNFE55 And xml.nfeHeader.ModeloDocumento <> "55" Then
                            qtdeErro = qtdeErro + 1
                            GravaLogOperacao(Arquivo, CaixaEntradaSelecionada, "Funcionalidade Apenas Para XML da NFE - Modelo 55.", "LOG_AdHoc.TXT")
                            GravaLogOperacao(Arquivo, CaixaEntradaSelecionada, "---- Fim da Validacao ----", "LOG_AdHoc.TXT")
                            Continue For
                        End If

                        If RodarNFE65 And xml.nfeHeader.ModeloDocumento <> "65" Then
                            qtdeErro = qtdeErro + 1
                            GravaLogOperacao(Arquivo, CaixaEntradaSelecionada, "Funcionalidade Apenas Para XML da NFE - Modelo 65.", "LOG_AdHoc.TXT")
                            GravaLogOperacao(Arquivo, CaixaEntradaSelecionada, "---- Fim da Validacao ----", "LOG_AdHoc.TXT")
                            Continue For
                        End If

                        ' Unless the session is logged into homologation ("S"), the XML's
                        ' environment must be "1", which the log message calls production.
                        ' Example: flag "N" with environment "2" is rejected, while flag "S"
                        ' accepts any environment.
                        If LogadoAmbienteHomologacao <> "S" And xml.nfeHeader.AmbienteSubmetido <> "1" Then
                            qtdeErro = qtdeErro + 1
                            GravaLogOperacao(Arquivo, CaixaEntradaSelecionada, "Ambiente da SEFAZ no XML NÃO É 1=Produção e Voce Não esta Logado na Homologação do e-Malote.", "LOG_AdHoc.TXT")
                            GravaLogOperacao(Arquivo, CaixaEntradaSelecionada, "---- Fim da Validacao ----", "LOG_AdHoc.TXT")
                            Continue For
                        End If


                        ' A missing or blank status is logged separately from a wrong status. Any
                        ' value other than "100" is rejected by the next check.
                        If xml.nfeHeader.CodigoResposta.Trim.Length = 0 Then
                            qtdeErro = qtdeErro + 1
                            GravaLogOperacao(Arquivo, CaixaEntradaSelecionada, "Tags <cStat> não encontrada no XML.", "LOG_AdHoc.TXT")
                            GravaLogOperacao(Arquivo, CaixaEntradaSelecionada, "---- Fim da Validacao ----", "LOG_AdHoc.TXT")
                            Continue For
                        End If

                        If xml.nfeHeader.CodigoResposta <> "100" Then
                            qtdeErro = qtdeErro + 1
                            GravaLogOperacao(Arquivo, CaixaEntradaSelecionada, "Status encontrado em <cStat> Inexiste ou é Inválido.", "LOG_AdHoc.TXT")
                            GravaLogOperacao(Arquivo, CaixaEntradaSelecionada, "---- Fim da Validacao ----", "LOG_AdHoc.TXT")
                            Continue For
                        End If


                        ' The file belongs to the inbox when either the header's CnpjCpf or the
                        ' emitter equals the selected inbox. Example: inbox "X", CnpjCpf "Y" and
                        ' emitter "X" passes; the file fails only when neither value matches.
                        If xml.nfeHeader.CnpjCpf <> CaixaEntradaSelecionada And _
                        xml.nfeHeader.CNPJCPFEmitente <> CaixaEntradaSelecionada Then
                            qtdeErro = qtdeErro + 1
                            GravaLogOperacao(Arquivo, CaixaEntradaSelecionada, "Arquivo XML Não Pertence a Caixa de Entrada Selecionada!", "LOG_AdHoc.TXT")
                            GravaLogOperacao(Arquivo, CaixaEntradaSelecionada, "---- Fim da Validacao ----", "LOG_AdHoc.TXT")
                            Continue For
                        End If

                        ' Emitter, series and number are the keys for the model 55 and 65 lookups
                        ' below. They stay empty for 57 and 59, which look up by access key
                        ' instead.
                        CNPJCPFEmitente = xml.nfeHeader.CNPJCPFEmitente
                        Serie = xml.nfeHeader.Serie
                        NumeroNota = xml.nfeHeader.NumeroNFE

                        If xml.nfeHeader.TipoSaida Then
                            xml.nfeHeader.TipoSaida = False
                            xml.nfeHeader.TipoEntrada = True
                        End If
                    ElseIf RodarNFE57 Then
                        '################################################################
                        'CONHECIMENTO DE TRANSPORTE 57
                        If xml57.cteHeader.ModeloCT <> "57" Then
                            qtdeErro = qtdeErro + 1
                            GravaLogOperacao(Arquivo, CaixaEntradaSelecionada, "Funcionalidade Apenas Para XML da NFE - Modelo 57.", "LOG_AdHoc.TXT")
                            GravaLogOperacao(Arquivo, CaixaEntradaSelecionada, "---- Fim da Validacao ----", "LOG_AdHoc.TXT")
                            Continue For
                        End If

                        If LogadoAmbienteHomologacao <> "S" And xml57.cteHeader.AmbienteSubmetido <> "1" Then
                            qtdeErro = qtdeErro + 1
                            GravaLogOperacao(Arquivo, CaixaEntradaSelecionada, "Ambiente da SEFAZ no XML NÃO É 1=Produção e Voce Não esta Logado na Homologação do e-Malote.", "LOG_AdHoc.TXT")
                            GravaLogOperacao(Arquivo, CaixaEntradaSelecionada, "---- Fim da Validacao ----", "LOG_AdHoc.TXT")
                            Continue For
                        End If

                        If xml57.cteHeader.CodigoResposta.Trim.Length = 0 Then
                            qtdeErro = qtdeErro + 1
                            GravaLogOperacao(Arquivo, CaixaEntradaSelecionada, "Tags <cStat> não encontrada no XML.", "LOG_AdHoc.TXT")
                            GravaLogOperacao(Arquivo, CaixaEntradaSelecionada, "---- Fim da Validacao ----", "LOG_AdHoc.TXT")
                            Continue For
                        End If

                        If xml57.cteHeader.CodigoResposta <> "100" Then
                            qtdeErro = qtdeErro + 1
                            GravaLogOperacao(Arquivo, CaixaEntradaSelecionada, "Status encontrado em <cStat> Inexiste ou é Inválido.", "LOG_AdHoc.TXT")
                            GravaLogOperacao(Arquivo, CaixaEntradaSelecionada, "---- Fim da Validacao ----", "LOG_AdHoc.TXT")
                            Continue For
                        End If

                        CNPJCPFEmitente = xml57.cteHeader.CNPJCPFEmitente
                        CNPJCPFEmitente = xml57.cteHeader.CNPJCPFEmitente
                        Chaveacesso = xml57.cteHeader.ChaveAcessoCTE

                        '----------------------------------------------------------
                        'CNPJ TOMADOR
                        Dim CNPJCPFTOMADOR As String = "" 'CNPJ TOMADOR
                        ' PapelTomador codes "0" to "4" choose the remetente, expedidor,
                        ' recebedor, destinatário or "outros" CNPJ/CPF. An empty code still uses
                        ' "outros" when that field is filled. Any other combination leaves the
                        ' value empty, so only an emitter match can accept the file.
                        If xml57.cteHeader.PapelTomador = "0" Then
                            CNPJCPFTOMADOR = xml57.cteHeader.CNPJCPFRemetente
                        ElseIf xml57.cteHeader.PapelTomador = "1" Then
                            CNPJCPFTOMADOR = xml57.cteHeader.CNPJCPFExpedidor
                        ElseIf xml57.cteHeader.PapelTomador = "2" Then
                            CNPJCPFTOMADOR = xml57.cteHeader.CNPJCPFRecebedor
                        ElseIf xml57.cteHeader.PapelTomador = "3" Then
                            CNPJCPFTOMADOR = xml57.cteHeader.CNPJCPFDestinatario
                        ElseIf xml57.cteHeader.PapelTomador = "4" Then
                            CNPJCPFTOMADOR = xml57.cteHeader.CNPJCPFTomadorOutros
                        ElseIf xml57.cteHeader.PapelTomador = "" And xml57.cteHeader.CNPJCPFTomadorOutros <> "" Then
                            CNPJCPFTOMADOR = xml57.cteHeader.CNPJCPFTomadorOutros
                        End If

                        ' A CT-e is accepted when the inbox is either the resolved tomador or the
                        ' emitter, and rejected only when both differ.
                        If CNPJCPFTOMADOR <> CaixaEntradaSelecionada And CNPJCPFEmitente <> CaixaEntradaSelecionada Then
                            qtdeErro = qtdeErro + 1
                            GravaLogOperacao(Arquivo, CaixaEntradaSelecionada, "Arquivo XML Não Pertence a Caixa de Entrada Selecionada!", "LOG_AdHoc.TXT")
                            GravaLogOperacao(Arquivo, CaixaEntradaSelecionada, "---- Fim da Validacao ----", "LOG_AdHoc.TXT")
                            Continue For
                        End If
                    ElseIf RodarNFE59 Then
                        If xml59.nfeHeader.ModeloDocumento <> "59" Then
                            qtdeErro = qtdeErro + 1
                            GravaLogOperacao(Arquivo, CaixaEntradaSelecionada, "Funcionalidade Apenas Para XML da NFE - Modelo 59.", "LOG_AdHoc.TXT")
                            GravaLogOperacao(Arquivo, CaixaEntradaSelecionada, "---- Fim da Validacao ----", "LOG_AdHoc.TXT")
                            Continue For
                        End If
                        If LogadoAmbienteHomologacao <> "S" And xml59.nfeHeader.AmbienteSubmetido <> "1" Then
                            qtdeErro = qtdeErro + 1
                            GravaLogOperacao(Arquivo, CaixaEntradaSelecionada, "Ambiente da SEFAZ no XML NÃO É 1=Produção e Voce Não esta Logado na Homologação do e-Malote.", "LOG_AdHoc.TXT")
                            GravaLogOperacao(Arquivo, CaixaEntradaSelecionada, "---- Fim da Validacao ----", "LOG_AdHoc.TXT")
                            Continue For
                        End If
                        ' A SAT file's ownership comes straight from the header's CaixaEntrada,
                        ' which must equal the selected inbox exactly. That value then becomes the
                        ' emitter, and the access key becomes the lookup key.
                        If xml59.nfeHeader.CaixaEntrada <> CaixaEntradaSelecionada Then
                            qtdeErro = qtdeErro + 1
                            GravaLogOperacao(Arquivo, CaixaEntradaSelecionada, "Arquivo XML Não Pertence a Caixa de Entrada Selecionada!", "LOG_AdHoc.TXT")
                            GravaLogOperacao(Arquivo, CaixaEntradaSelecionada, "---- Fim da Validacao ----", "LOG_AdHoc.TXT")
                            Continue For
                        End If
                        CNPJCPFEmitente = xml59.nfeHeader.CaixaEntrada
                        Chaveacesso = xml59.nfeHeader.ChaveAcessoNFE
                    End If

                    ' In non-BaseARC mode, each model queries its own table for a row that already
                    ' exists. Models 55 and 65 match on inbox, emitter, series and number; 57 and
                    ' 59 match on inbox and access key.
                    If Not BaseARC Then

                        Dim TORROREXDataHoraImpSPED As String = ""
                        Dim Existe As Boolean = False


                        ' The Finally closes the connection even when the query throws. The
                        ' exception itself still reaches the outer Catch, which stops the whole
                        ' batch.
                        Try
                            If cn.State = ConnectionState.Closed Then cn.Open()

                            If RodarNFE55 Then
                                ' OleDb binds "?" placeholders by position, not by name. The
                                ' AddWithValue calls must therefore follow the order of the
                                ' placeholders in the text; the parameter names are ignored.
                                Consulta = "select DataEmissao, DataHoraImpSPED from TORROREXNota1 n with (NOLOCK)"
                                Consulta = Consulta & " where CaixaEntrada = ?"
                                Consulta = Consulta & " and  CNPJCPFEmitente = ?"
                                Consulta = Consulta & " and  Serie = ?"
                                Consulta = Consulta & " and  Numero = ?"
                                cmd.Parameters.AddWithValue("CaixaEntrada", CaixaEntradaSelecionada)
                                cmd.Parameters.AddWithValue("CNPJCPFEmitente", CNPJCPFEmitente)
                                cmd.Parameters.AddWithValue("Serie", Serie)
                                cmd.Parameters.AddWithValue("Numero", NumeroNota)
                            ElseIf RodarNFE57 Then
                                Consulta = "select DataEmissao, DataHoraImpSPED from RFDCTE n with (NOLOCK)"
                                Consulta = Consulta & " where CaixaEntrada = ?"
                                Consulta = Consulta & " and  ChaveAcessoCTE = ?"
                                cmd.Parameters.AddWithValue("CaixaEntrada", CaixaEntradaSelecionada)
                                cmd.Parameters.AddWithValue("ChaveAcessoCTE", Chaveacesso)

                            ElseIf RodarNFE59 Then
                                Consulta = "select DataEmissao, DataHoraImpSPED from RFDSAT n with (NOLOCK)"
                                Consulta = Consulta & " where CaixaEntrada = ?"
                                Consulta = Consulta & " and  ChaveAcessoNFE = ?"
                                cmd.Parameters.AddWithValue("CaixaEntrada", CaixaEntradaSelecionada)
                                cmd.Parameters.AddWithValue("ChaveAcessoNFE", Chaveacesso)

                            ElseIf RodarNFE65 Then

                                Consulta = "select DataEmissao, DataHoraImpSPED from RFDNFC n with (NOLOCK)"
                                Consulta = Consulta & " where CaixaEntrada = ?"
                                Consulta = Consulta & " and  CNPJCPFEmitente = ?"
                                Consulta = Consulta & " and  Serie = ?"
                                Consulta = Consulta & " and  NumeroNFE = ?"
                                cmd.Parameters.AddWithValue("CaixaEntrada", CaixaEntradaSelecionada)
                                cmd.Parameters.AddWithValue("CNPJCPFEmitente", CNPJCPFEmitente)
                                cmd.Parameters.AddWithValue("Serie", Serie)
                                cmd.Parameters.AddWithValue("NumeroNFE", NumeroNota)
                            End If

                            cmd.CommandText = Consulta
                            Dim dr As OleDb.OleDbDataReader
                            dr = cmd.ExecuteReader
                            ' Only the first returned row is read. Any row marks the note as
                            ' existing, and its DataHoraImpSPED, trimmed to text, decides the SPED
                            ' check below.
                            If dr.Read Then
                                Existe = True
                                TORROREXDataHoraImpSPED = dr.Item("DataHoraImpSPED").ToString.Trim
                            End If

                        Finally
                            If cn.State = ConnectionState.Open Then cn.Close()
                        End Try

                        ' An existing note is rejected unless the SubirXMLAdHoc setting is "S".
                        ' Even with that setting, it is rejected if its SPED timestamp parses as a
                        ' date. Example: SubirXMLAdHoc "S" and an empty DataHoraImpSPED lets the
                        ' file through to be sent again.
                        If Existe Then
                            If My.Settings.SubirXMLAdHoc.Trim <> "S" Then
                                qtdeErro = qtdeErro + 1
                                GravaLogOperacao(Arquivo, CaixaEntradaSelecionada, "Esta Nota Já se Encontra no e-Malote e Seu Usuário Não Tem Permissão Para Subir Novamente o XML!", "LOG_AdHoc.TXT")
                                GravaLogOperacao(Arquivo, CaixaEntradaSelecionada, "---- Fim da Validacao ----", "LOG_AdHoc.TXT")
                                Continue For
                            End If
                            If IsDate(TORROREXDataHoraImpSPED) Then
                                qtdeErro = qtdeErro + 1
                                GravaLogOperacao(Arquivo, CaixaEntradaSelecionada, "ATENÇÃO: Esta Nota Já Se encontra no SPED desde " & Format(CDate(TORROREXDataHoraImpSPED), "dd/MM/yyyy HH:mm:ss") & ".", "LOG_AdHoc.TXT")
                                GravaLogOperacao(Arquivo, CaixaEntradaSelecionada, "---- Fim da Validacao ----", "LOG_AdHoc.TXT")
                                Continue For
                            End If
                        End If
                    End If

                Catch ex As Exception
                    MsgBox(ex.Message, vbCritical, "MENSAGEM")
                    Exit Sub
                End Try

                ' DoEvents lets the form repaint with the wait cursor before the long processing
                ' call blocks the UI thread.
                Me.Cursor = Cursors.WaitCursor
                Application.DoEvents()

                Dim CaminhoSchema As String = ""
                Dim CaminhoSenha As String = ""
                Dim ArquivoRetorno As String = ""
                Dim ArquivoPedido As String = ""
                Dim CodigoResposta As String = ""
                Dim ChaveAcessoNFE As String = ""
                Dim TORROREXDoctoNumERP As String = ""
                Dim TORROREXDoctoControleERP As String = ""
                Dim TORROREXPessoaTipoPessoa As String = ""
                Dim TORROREXPessoaNomeReduzido As String = ""
                Dim TORROREXDoctoControleERP_FaturaPrefixo As String = ""
                Dim TORROREXDoctoControleERP_FaturaSufixo As String = ""
                Dim ArquivoRetornoCancelado As String = ""
                Dim TORROREXPessoaOrigemRelacionamento As String = ""
                Dim GrupoPessoaRelacionamento As String = ""
                Dim TORROREXPessoaTipoPessoaRelacionamento As String = ""
                Dim TORROREXPessoaNomeReduzidoRelacionamento As String = ""
                Dim TORROREXDoctoPath As String = ""
                Dim TORROREXDoctoPath_XML As String = ""
                Dim TORROREXPessoaTipoPessoaREM As String = ""
                Dim TORROREXPessoaNomeReduzidoREM As String = ""
                Dim TORROREXPessoaTipoPessoaEXP As String = ""
                Dim TORROREXPessoaNomeReduzidoEXP As String = ""
                Dim TORROREXPessoaTipoPessoaREC As String = ""
                Dim TORROREXPessoaNomeReduzidoREC As String = ""
                Dim TORROREXPessoaTipoPessoaDEST As String = ""
                Dim TORROREXPessoaNomeReduzidoDEST As String = ""
                ' The server and both connection strings are copied into locals so they can be
                ' handed to ProcessaXMLNFe along with the empty output variables above.
                Dim ServidorTaldaToGer As String = My.Settings.ServidorTaldaToGer
                Dim ConnectionStringLocal As String = My.Settings.ConnectionStringDB
                Dim ConnectionStringRemoto As String = My.Settings.ConnectionStringDB2

                'Passagens Por Referencia
                Dim BuscaNoInternetFacilNovamente As Boolean = False 'nao existe mas deixei na rotina de processamento
                ' These two flags and the empty strings above are passed to ProcessaXMLNFe as
                ' by-reference outputs. This handler does not read them afterwards.
                Dim BuscarPastaComparaTORROREX As Boolean = False

                GravaLogOperacao(Arquivo, CaixaEntradaSelecionada, "----Arquivo Validado com Sucesso! ----", "LOG_AdHoc.TXT")

                Dim ObjProcessarXML As New ProcessarXML

                ' The processor gets the file path, not the parsed objects, so it reads the XML
                ' again itself. The argument qtdeNaoErro + qtdeErro is the zero-based position of
                ' this file within the batch, and BaseARC is passed through.
                ObjProcessarXML.ProcessaXMLNFe(Arquivo, "S", False, "", "", CodigoResposta, My.Settings.RodandoLocalmenteTelveza, CaminhoSchema, CaminhoSenha, ArquivoRetorno, ArquivoPedido, TORROREXPessoaTipoPessoa, TORROREXPessoaNomeReduzido, ServidorTaldaToGer, ChaveAcessoNFE, ConnectionStringLocal, ConnectionStringRemoto, "", TORROREXDoctoNumERP, TORROREXDoctoControleERP, TORROREXDoctoControleERP_FaturaPrefixo, TORROREXDoctoControleERP_FaturaSufixo, ArquivoRetornoCancelado, TORROREXPessoaOrigemRelacionamento, GrupoPessoaRelacionamento, TORROREXPessoaTipoPessoaRelacionamento, TORROREXPessoaNomeReduzidoRelacionamento, TORROREXDoctoPath, TORROREXDoctoPath_XML, TORROREXPessoaTipoPessoaREM, TORROREXPessoaNomeReduzidoREM, TORROREXPessoaTipoPessoaEXP, TORROREXPessoaNomeReduzidoEXP, TORROREXPessoaTipoPessoaREC, TORROREXPessoaNomeReduzidoREC, TORROREXPessoaTipoPessoaDEST, TORROREXPessoaNomeReduzidoDEST, BuscaNoInternetFacilNovamente, BuscarPastaComparaTORROREX, True, qtdeNaoErro + qtdeErro, "N", BaseARC, False)

                ' A file counts as transmitted as soon as ProcessaXMLNFe returns. The returned
                ' CodigoResposta is not checked here. An exception from the call is not caught in
                ' this handler.
                qtdeNaoErro = qtdeNaoErro + 1

                ' When the processor reports BaseCentralizadorEmManutencao, End terminates the
                ' whole application at once. No summary is shown and the rest of the batch is not
                ' processed.
                If ObjProcessarXML.BaseCentralizadorEmManutencao Then
                    End
                End If

                Me.Cursor = Cursors.Default
                Application.DoEvents()
            Next

            ' The summary shows the two totals. Blank file names count in neither, so the totals
            ' can add up to fewer than the number of files selected.
            Msg = ""
            Msg = "Resultado da Operação: " & vbNewLine
            Msg = Msg & " - Não Transmitidos: " & qtdeErro.ToString & vbNewLine
            Msg = Msg & " - Transmitidos: " & qtdeNaoErro.ToString & vbNewLine & vbNewLine
            Msg = Msg & "Deseja Visualizar o LOG da Transmissão?"
            If MsgBox(Msg, vbYesNo Or vbInformation, "LOG") = vbYes Then
                Try
                    ' Shell with Wait set to True blocks this handler until Notepad is closed. A
                    ' failure to start it is shown as a message rather than raised.
                    Shell("notepad " & LogAdHoc, vbMaximizedFocus, True)
                Catch ex As Exception
                    MsgBox("Erro Na Visualização do LOG: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
                End Try

            End If
        End If

    End Sub

End Class
