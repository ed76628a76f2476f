' Queries the SEFAZ registration service about the issuer of each selected grid row and stores the
' answer in the RFDNFE table. Each row is validated, its latest reception sequence and issuer IE
' are read from the database, and a MideFen.NFE object is configured and sent. The response XML is
' then read back from disk, and its cSit and indCredNFe codes are written to that same row. One
' OleDb connection and command are reused for every row, with parameters cleared before each
' statement. Summary messages follow, and the grid is refreshed whether the loop finishes or is
' aborted.
Imports System.Xml

Imports System.Windows.Forms
Imports System.Data
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices.Marshal

Imports MideFen.TORROREXMonitorFuncoes

Partial Public Class frmNF
    Inherits System.Windows.Forms.Form


    Private Sub btnConsultaEmitente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConsultaEmitente.Click
        ' The check compares against the exact string "S"; any other setting value lets the query
        ' run.
        If My.Settings.EstaServidorHistorico = "S" Then
            MsgBox("Esta Conexão é com o Database Histórico. Funcionalidade Não Disponível!", vbExclamation, "MENSAGEM")
            Exit Sub
        End If

        If Me.DataGridView1.SelectedRows.Count = 0 Then
            MsgBox("Nenhuma Nota Fiscal Selecionada Para Visualização do XML", MsgBoxStyle.Information, "MENSAGEM")
            Exit Sub
        End If

        If MsgBox("Deseja Consultar Emitente(s) das NFE(s) Selecionada(s)? ", vbQuestion + vbYesNo, "MENSAGEM") = vbNo Then
            Exit Sub
        End If

        ' The connection and command are created once and shared by the select and update of every
        ' selected row, so CommandText and Parameters must be reset before each use.
        Dim MyConn As New OleDb.OleDbConnection
        Dim MyCommand As New OleDb.OleDbCommand
        Dim myreader As OleDb.OleDbDataReader

        Dim MsgRetorno As String
        Dim cSQL As String
        MsgRetorno = ""
        cSQL = ""

        MyConn.ConnectionString = My.Settings.ConnectionStringDB
        MyCommand.Connection = MyConn

        ' This flag is set when a row is skipped because of its UF, and it is reported only once,
        ' after the loop.
        Dim EncontrouUFSemConsulta As Boolean
        EncontrouUFSemConsulta = False

        Try
            Me.Cursor = Cursors.WaitCursor
            If MyConn.State = ConnectionState.Closed Then
                MyConn.Open()
            End If

            ' Value is set to i + 1, so it reaches Maximum on the last selected row. DoEvents lets
            ' the bar repaint during the blocking web service calls.
            Me.lblStatusProgressBar.Maximum = Me.DataGridView1.SelectedRows.Count
            Me.lblStatusProgressBar.Visible = True
            Dim CountNotesProcessed As Integer
            CountNotesProcessed = 0
            For i = 0 To Me.DataGridView1.SelectedRows.Count - 1
                Me.lblStatusProgressBar.Value = i + 1
                Application.DoEvents()

                ' An exception that escapes the inner Try reaches the Catch at the end of this
                ' block. There the user may stop the whole batch.
                Try
                    Dim MyTipoDocEspecie As String
                    Dim MyChaveAcessoNFE As String
                    Dim MyCodUFEmitente As String
                    Dim UltimoSeq As String

                    MyTipoDocEspecie = ""

                    If Me.DataGridView1.SelectedRows(i).Cells("ChaveAcessoNFE").Value.ToString.Trim.Length = 0 Then
                        MsgBox("Informe uma Chave de Acesso da DANFE para a Consulta", MsgBoxStyle.Information, "MENSAGEM")
                        GoTo proximo
                    End If

                    ' Only keys of exactly 44 trimmed characters get past this point. A
                    ' 43-character key shows the message, and the row is skipped without being
                    ' counted.
                    If Not Me.DataGridView1.SelectedRows(i).Cells("ChaveAcessoNFE").Value.ToString.Trim.Length = 44 Then
                        MsgBox("Chave de Acesso da DANFE Inválida", MsgBoxStyle.Information, "MENSAGEM")
                        GoTo proximo
                    End If

                    ' The grid UF is matched against this fixed list after trimming, and the match
                    ' is case-sensitive. For example, a row with UF "MG" is skipped silently, and
                    ' only the flag records it.
                    If Array.IndexOf("AL|AP|DF|ES|MG|PA|PI|RJ|RO|RR|SE|TO".Split("|"c), Me.DataGridView1.SelectedRows(i).Cells("UF").Value.ToString.Trim) >= 0 Then
                        EncontrouUFSemConsulta = True
                        GoTo proximo
                    End If

                    ' Mid is 1-based, so this reads characters 21 and 22 of the key. Any value
                    ' other than "55" is rejected.
                    If Mid(Me.DataGridView1.SelectedRows(i).Cells("ChaveAcessoNFE").Value.ToString.Trim, 21, 2) = "55" Then
                        MyTipoDocEspecie = "NFE"
                    Else
                        MsgBox("Chave de Acesso Não Esta em Um Formatdo de NFE.", MsgBoxStyle.Information, "MENSAGEM")
                        GoTo proximo
                    End If

                    MyCodUFEmitente = Funcoes.CodigoUFCodigo(Me.DataGridView1.SelectedRows(i).Cells("UF").Value.ToString.Trim())
                    MyChaveAcessoNFE = Me.DataGridView1.SelectedRows(i).Cells("CNPJCPFEmitente").Value.ToString.Trim
                    Dim oNF As New MideFen.NFE
                    Try

                        ' The connection is reopened here in case an earlier row left it closed.
                        If MyConn.State = ConnectionState.Closed Then
                            MyConn.Open()
                        End If

                        Dim IE As String
                        IE = ""
                        UltimoSeq = ""

                        ' The query groups by UFEmitente, but only the first returned row is read.
                        ' isnull makes UltimoSequencial "0" when SeqRecepcao is null, and
                        ' IEEmitente is the smallest IE among the rows that match the key and
                        ' mailbox.
                        cSQL = "select UFEmitente, UltimoSequencial = isnull(max(SeqRecepcao),0), IEEmitente = min(IEEmitente)"
                        cSQL &= " from RFDNFE with (nolock)"
                        cSQL &= " where ChaveAcessoNFE = ?"
                        cSQL &= " and CaixaEntrada = ?"
                        cSQL &= " group by UFEmitente"


                        MyCommand.CommandText = cSQL
                        ' OleDb binds "?" placeholders by position, not by name, so the
                        ' AddWithValue calls must follow the placeholder order.
                        MyCommand.Parameters.Clear()
                        MyCommand.Parameters.AddWithValue("ChaveAcessoNFE", Me.DataGridView1.SelectedRows(i).Cells("ChaveAcessoNFE").Value.ToString.Trim)
                        MyCommand.Parameters.AddWithValue("CaixaEntrada", If(Me.Identificacao, ""))
                        myreader = MyCommand.ExecuteReader()
                        If Not myreader.Read = False Then
                            UltimoSeq = myreader("UltimoSequencial").ToString.Trim
                            IE = myreader("IEEmitente").ToString.Trim
                        End If
                        myreader.Close()

                        ' An empty IE means no row matched the key and Identificacao, or the
                        ' stored IE was blank. In that case the row is skipped before any web
                        ' service call.
                        If IE.Trim.Length = 0 Then
                            MsgBox("XML Consultado Não se Encontra na Base de Dados do GDFE", MsgBoxStyle.Information, "MENSAGEM")
                            GoTo proximo
                        End If

                        oNF.Ambiente = "1"
                        oNF.CertificadoSerial = MySettingsCertificadoSerial.Trim
                        oNF.VersaoDados = MySettingsleiauteConsultaCadastro
                        ' The request and response are exchanged through fixed file names in
                        ' MySettingsPathNFeXML. Each row overwrites the previous row's files, so
                        ' the response must be read before the next iteration.
                        oNF.NomeDadosXML = MySettingsPathNFeXML + "\ConsultaCAD-ped.XML"
                        oNF.NomeRespostaXML = MySettingsPathNFeXML + "\ConsultaCAD-rec.XML"
                        oNF.UF = MyCodUFEmitente
                        oNF.CNPJDestinatario = Me.DataGridView1.SelectedRows(i).Cells("CNPJCPFEmitente").Value.ToString.Trim
                        oNF.IE = IE

                        oNF.ExecutaWebServicesConsultaCAD(MySettingsIDCentralizador, Identificacao, Me.DataGridView1.SelectedRows(i).Cells("CNPJCPFEmitente").Value.ToString.Trim, IE, Me.DataGridView1.SelectedRows(i).Cells("UF").Value.ToString.Trim, Me.OpcaoCertificadoPublico, MySettingsPathNFeXML)

                        ' After the call, an empty EnderecoURL is treated as "no service for this
                        ' UF". The row is skipped without checking the response code.
                        If oNF.EnderecoURL.Trim.Length = 0 Then
                            MsgBox("ATENÇÃO: UF do Emitente Ainda Não Disponibiliza Consulta Via Web Services.", MsgBoxStyle.Information, "MENSAGEM")
                            GoTo proximo
                        End If

                        ' Only codes 111 and 112 continue. Any other code is shown with its
                        ' message, and the row is not counted.
                        If oNF.CodigoResposta <> "111" And oNF.CodigoResposta <> "112" Then
                            MsgRetorno = ""
                            MsgRetorno &= "Codigo: " & oNF.CodigoResposta & vbNewLine
                            MsgRetorno &= "Mensagem: " & oNF.MensagemResposta & vbNewLine

                            MsgBox(MsgRetorno, MsgBoxStyle.Information, "MENSAGEM")

                            GoTo proximo
                        End If

                        Dim sCadEncontrado As String
                        Dim sCredencia As String
                        sCadEncontrado = ""
                        sCredencia = ""

                        ' Only "0" and "1" are mapped. Any other cSit leaves sCadEncontrado empty,
                        ' and the check after loading the XML then skips this note before saving.
                        If oNF.cSit = "0" Then
                            sCadEncontrado = oNF.cSit & "-Não Habilitado"
                        ElseIf oNF.cSit = "1" Then
                            sCadEncontrado = oNF.cSit & "-Habilitado"
                        End If

                        ' Values outside 0 to 4 leave sCredencia empty. The update then stores an
                        ' empty string for indCredNFe, because Mid of an empty string is empty.
                        If oNF.indCredNFe = "0" Then
                            sCredencia = oNF.indCredNFe & "-Não credenciado para emissão da NF-e"

                        ElseIf oNF.indCredNFe = "1" Then
                            sCredencia = oNF.indCredNFe & "-Credenciado para emissão da NF-e"

                        ElseIf oNF.indCredNFe = "2" Then
                            sCredencia = oNF.indCredNFe & "-Credenciado com obrigatoriedade para todas operações"

                        ElseIf oNF.indCredNFe = "3" Then
                            sCredencia = oNF.indCredNFe & "-Credenciado com obrigatoriedade parcial"

                        ElseIf oNF.indCredNFe = "4" Then
                            sCredencia = oNF.indCredNFe & "-SEFAZ Consultada não fornece a informação"

                        End If

                        If oNF.CodigoResposta = "112" Then
                            ' Val compares the IEs as numbers, so formatting such as leading zeros
                            ' is ignored. For example, "0123" and "123" are treated as equal, and
                            ' no warning is shown.
                            If Not Val(oNF.IE) = Val(IE) Then
                                MsgRetorno = "ATENÇÃO: Multipas Inscrições Estaduais Retornadas. Verifique no botão do XML se houve retorno para a Inscrição Estadual constante no XML."
                                MsgBox(MsgRetorno, MsgBoxStyle.Information, "MENSAGEM")

                            End If
                        End If

                        Dim doc As XmlDocument

                        doc = New XmlDocument
                        doc.Load(MySettingsPathNFeXML + "\ConsultaCAD-rec.XML")

                        ' CadEmitXMLInnerXml is a class member, so it keeps the last loaded
                        ' response even when the row is skipped just below.
                        CadEmitXMLInnerXml = doc.InnerXml.Trim

                        If sCadEncontrado.ToString.Trim.Length = 0 Or (oNF.CodigoResposta <> "111" And oNF.CodigoResposta <> "112") Then
                            GoTo proximo
                        End If

                        cSQL = ""

                        cSQL = "update RFDNFE set "
                        cSQL &= "ConsultaCadEmitXML = ?,"
                        cSQL &= "cSit = ?,"
                        cSQL &= "indCredNFe = ?,"
                        cSQL &= "DataHoraConsultaConsultaCadEmit = Getdate()"
                        cSQL &= " where ChaveAcessoNFE = ?"
                        cSQL &= " and CaixaEntrada = ?"
                        ' Val turns UltimoSeq into a number before it is concatenated into the
                        ' SQL. An empty value becomes 0, so only the row with the highest
                        ' reception sequence is updated.
                        cSQL &= " and SeqRecepcao = " & Val(UltimoSeq)

                        MyCommand.CommandText = cSQL
                        MyCommand.Parameters.Clear()
                        MyCommand.Parameters.AddWithValue("ConsultaCadEmitXML", CadEmitXMLInnerXml.Trim)
                        ' The update stores only the first character of each label, the code
                        ' itself, not the descriptive text.
                        MyCommand.Parameters.AddWithValue("cSit", Mid(sCadEncontrado.ToString.Trim, 1, 1))
                        MyCommand.Parameters.AddWithValue("indCredNFe", Mid(sCredencia.ToString.Trim, 1, 1))
                        MyCommand.Parameters.AddWithValue("ChaveAcessoNFE", Me.DataGridView1.SelectedRows(i).Cells("ChaveAcessoNFE").Value.ToString.Trim)
                        MyCommand.Parameters.AddWithValue("CaixaEntrada", If(Me.Identificacao, ""))
                        MyCommand.ExecuteNonQuery()

                    Catch ex As Exception
                        ' Errors from the database, the web service call or the XML load are shown
                        ' here. The loop then continues, and execution falls through to the
                        ' counter below, so the row is still counted.
                        MsgBox("MENSAGEM DE ERRO DA SEFAZ AO CONSULTAR O CADASTRO DE EMITENTE:" & vbNewLine & ex.Message, MsgBoxStyle.Exclamation, "MENSAGEM RETORNO DA SEFAZ")
                    End Try

                    ' Both branches simply add one. Rows that leave through GoTo proximo bypass
                    ' this counter.
                    If CountNotesProcessed <> 0 Then

                        CountNotesProcessed += 1
                    Else
                        CountNotesProcessed = 1
                    End If

                Catch ex As Exception
                    ' Answering No throws a new exception that ends the loop. The outer Catch
                    ' displays it, and the Finally block still resets the UI.
                    If MsgBox(ex.Message.Trim & vbNewLine & vbNewLine & "Deseja Continuar/Prosseguir ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "MENSAGEM") = vbNo Then
                        Throw New Exception("Processo Interrompido")
                    End If
                End Try


' Every skip path jumps here, so skipped rows never reach the counter.
proximo:
            Next

            ' With three selected rows, where one is skipped for UF MG, one has a 43-character key
            ' and one is updated, the count is 1.
            If CountNotesProcessed = 0 Then
                MsgRetorno = "Neste momento a SEFAZ não retornou nenhuma observação."
            Else
                MsgRetorno = "Processamento Concluído! Das das NFEs Selecionadas " & CountNotesProcessed & " Tiveram Emitentes Consultados na SEFAZ."
            End If
            MsgBox(MsgRetorno, MsgBoxStyle.Exclamation, "MENSAGEM")

            ' The UF list in this message is typed separately from the list used in the loop
            ' check.
            If EncontrouUFSemConsulta Then
                MsgRetorno = "Houveram Notas da(s) UF(s) Abaixo, Não Consultadas por Não Possuirem este Serviço de Consulta:" & vbNewLine & vbNewLine & "AL, AP, DF, ES, MG, PA, PI, RJ, RO, RR, SE, TO"
                MsgBox(MsgRetorno, MsgBoxStyle.Exclamation, "MENSAGEM")
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        Finally
            ' This runs after success, after an abort and after the early Exit Sub in the Catch.
            ' It restores the cursor, closes the shared connection and hides the progress bar.
            Me.Cursor = Cursors.Default
            If MyConn.State = ConnectionState.Open Then
                MyConn.Close()
            End If
            Me.lblStatusProgressBar.Visible = False
            ' The refresh handler is called with the original sender and arguments, so the grid
            ' reloads after every run.
            btnRefresh_Click(sender, e)
        End Try
    End Sub

End Class
