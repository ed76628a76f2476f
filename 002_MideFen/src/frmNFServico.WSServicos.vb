' Queries a municipal web service for the service invoices issued or received in the month chosen
' in txtCompetencia, and lets the user filter the list by one invoice number. The click handler
' checks permissions and form data, then picks a certificate. It writes a request XML file, signs
' that file in place, and sends it. It reads the reply file into RFDNFS.TabelaRFDNFS one page at a
' time, and after confirmation hands the table to Salvar_Registros. Both files sit under
' MySettingsPathNFeXML and are rewritten on every pass, while rows build up in the same table
' across pages.
#Region " IMPORTS "
Imports System.Data.SqlClient
Imports System.Text
Imports System.Xml
Imports System.Runtime.InteropServices
Imports System.Math
Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Cryptography.Xml
Imports MideFen.RFDNFS
#End Region

Partial Public Class frmNFServico
    Inherits System.Windows.Forms.Form

#Region " VARIÁVEIS "

#End Region

#Region " PRPRIEDADES "

#End Region

#Region " METODOS DE CONSULTAS DE SERVIÇOS "

    ''' <summary>
    ''' One handler serves all three buttons, and sender.name decides the flow. Each failed guard
    ''' shows a message and returns before any file, table or web call is touched.
    ''' </summary>
    Private Sub btnWSServicos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnWSSaoPauloEmitidas.Click, btnWSSaoPauloRecebidas.Click, btnWSGinfesEmitidas.Click


        If MySettingsPermNotaServico <> "S" Then
            MsgBox("Voce Não Tem Permissão Para Manutenção de Notas de Serviço.", vbCritical + vbOKOnly, "MENSAGEM")
            Exit Sub
        End If

        If MySettingsEstaServidorHistorico = "S" Then
            MsgBox("Esta Conexão é com o Database Histórico. Funcionalidade Não Disponível!", vbExclamation + vbOKOnly, "MENSAGEM")
            Exit Sub
        End If

        ' Only users accepted by Funcoes.UsuarioHomologacaoInterna may go on with the Ginfes
        ' button; all other buttons pass this check.
        If Not Funcoes.UsuarioHomologacaoInterna(MySettingsUsuarioLogin) And sender.name = "btnWSGinfesEmitidas" Then
            MsgBox("Funcionalidade em Homologação", vbExclamation + vbOKOnly, "MENSAGEM")
            Exit Sub
        End If

        If MySettingsEstaServidorHistorico = "S" Then
            MsgBox("Esta Conexão é com o Database Histórico. Funcionalidade Não Disponível!", vbExclamation + vbOKOnly, "MENSAGEM")
            Exit Sub
        End If

        ' The request carries InscricaoMunicipal, so a blank or whitespace-only value stops the
        ' query here.
        If InscricaoMunicipal.Trim.Length = 0 Then
            MsgBox("A inscrição municipal não está cadastrada na Caixa de Entrada!", vbInformation + vbOKOnly, "MENSAGEM")
            Exit Sub
        End If

        Dim certificado As New X509Certificate2
        ' With GCD set to "S" the certificate is loaded from the server for the first eight
        ' characters of CaixaEntrada. Any exception from that load is shown and ends the handler.
        If GCD = "S" Then
            Try
                Dim cpfcnpjcertificado As String = Mid(CaixaEntrada, 1, 8)
                Funcoes.RecuperaCertificadoProprioNoServidor(GCD, certificado, MySettingsIDCentralizador, cpfcnpjcertificado, "", MySettingsConnectionStringMYGASGER, CaixaEntrada)
            Catch ex As Exception
                MsgBox(ex.Message, vbCritical + vbOKOnly, "MENSAGEM")
                Exit Sub
            End Try
        Else
            certificado = Nothing
            OpcaoCertificadoPublico = "N"
            MySettingsCertificadoSerial = ""
        End If

        ' Created for the current CaixaEntrada. CriarTabelaImportacaoGINFES is called before any
        ' row is added to its TabelaRFDNFS.
        Dim RFDNFS As New RFDNFS(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED, CaixaEntrada)
        RFDNFS.CriarTabelaImportacaoGINFES()

        ' Fixed file names, so each run, and each page, overwrites the previous request and reply.
        Dim XMLServicoNFS As String = MySettingsPathNFeXML & "\" & "NFSConsulta-ped.XML"
        Dim XMLServicoNFS_Retorno As String = MySettingsPathNFeXML & "\" & "NFSConsulta-rec.XML"

        Dim WebServices As New RalvaNia.RalvaNia
        Dim WSServicoNFS As RalvaNia.RalvaNia.WSServicoNFS
        ' The period always starts on day 1 of the competence month. Example: a competence of
        ' March 2024 gives DataInicio "2024-03-01", and adding one month then subtracting one day
        ' gives DataFim "2024-03-31".
        Dim DataInicio As String = Format(txtCompetencia.Value, "yyyy") & "-" & Format(txtCompetencia.Value, "MM") & "-" & "01"
        Dim DataFim As String = Format(CDate(DataInicio).AddMonths(1).AddDays(-1), "yyyy-MM-dd")
        ' Both strings are yyyy-MM-dd, so a plain string comparison orders them by date. A month
        ' still in progress ends at today, for example "2024-03-12" instead of "2024-03-31".
        If DataFim > Format(Now, "yyyy-MM-dd") Then DataFim = Format(Now, "yyyy-MM-dd")

        ' Page counter sent in NumeroPagina. It grows by one each time a full page comes back.
        Dim intNumeroPagina As Integer = 1
        Dim strMunicipioBase As String = ""
        ' Both São Paulo buttons use the same base value. The Ginfes button shows a message and
        ' returns here.
        If sender.name = "btnWSSaoPauloEmitidas" Or sender.name = "btnWSSaoPauloRecebidas" Then
            strMunicipioBase = "3550308"
        Else
            strMunicipioBase = "GINFES"
            MsgBox("WebServices do GINFES Ainda Não Homologado", vbExclamation + vbOKOnly, "MENSAGEM")
            Exit Sub
        End If

        ' The user confirms the computed period before any request is built; answering No ends the
        ' handler.
        If MsgBox("Efetuar a Consulta na Prefeitura do Período Abaixo:" & vbNewLine & vbNewLine & _
                  " Data Inicio: " & Format(CDate(DataInicio), "dd/MM/yyyy") & vbNewLine & _
                  " Data Final: " & Format(CDate(DataFim), "dd/MM/yyyy") & vbNewLine & vbNewLine & _
                  "CONFIRMA ?", _
                  vbQuestion + vbYesNo, "MENSAGEM") = vbNo Then
            Exit Sub
        End If

        ' The service kind follows the button. The Ginfes button maps to the same issued-list kind
        ' as the São Paulo issued button.
        If sender.name = "btnWSSaoPauloEmitidas" Then
            WSServicoNFS = RalvaNia.RalvaNia.WSServicoNFS.ListaNotas_Emitidas
        ElseIf sender.name = "btnWSSaoPauloRecebidas" Then
            WSServicoNFS = RalvaNia.RalvaNia.WSServicoNFS.ListaNotas_Recebidas
        ElseIf sender.name = "btnWSGinfesEmitidas" Then
            WSServicoNFS = RalvaNia.RalvaNia.WSServicoNFS.ListaNotas_Emitidas
        End If

        Dim enc As Encoding = System.Text.Encoding.UTF8

        ' The loop runs once per result page. Every path ends with Exit Do except the full-page
        ' case, which uses Continue Do to fetch the next page.
        Do While 1 = 1
            Try
                ' A new writer per pass recreates the request file with the current page number.
                Dim writer As New XmlTextWriter(XMLServicoNFS, enc)
                writer.WriteStartDocument()
                writer.Formatting = Formatting.None

                If strMunicipioBase = "3550308" Then
                    ' São Paulo period request: the header repeats CaixaEntrada as sender and as
                    ' queried CNPJ, and adds the municipal registration, the period and the page.
                    writer.WriteStartElement("p1:PedidoConsultaNFePeriodo")
                    writer.WriteAttributeString("xmlns:p1", "http://www.prefeitura.sp.gov.br/nfe")
                    writer.WriteAttributeString("xmlns:xsi", "http://www.w3.org/2001/XMLSchema-instance")

                    writer.WriteStartElement("Cabecalho")
                    writer.WriteAttributeString("Versao", "1")
                    writer.WriteStartElement("CPFCNPJRemetente")
                    writer.WriteElementString("CNPJ", CaixaEntrada)
                    writer.WriteEndElement() 'CPFCNPJRemetente
                    writer.WriteStartElement("CPFCNPJ")
                    writer.WriteElementString("CNPJ", CaixaEntrada)
                    writer.WriteEndElement() 'CPFCNPJ
                    writer.WriteElementString("Inscricao", InscricaoMunicipal)
                    writer.WriteElementString("dtInicio", DataInicio)
                    writer.WriteElementString("dtFim", DataFim)
                    writer.WriteElementString("NumeroPagina", intNumeroPagina)
                    writer.WriteEndElement() 'Cabecalho
                    writer.WriteEndElement()
                ElseIf strMunicipioBase = "GINFES" Then
                    ' Ginfes request layout: provider CNPJ and registration, an empty invoice
                    ' number and taker, and the issue period.
                    writer.WriteStartElement("ConsultarNfseEnvio")
                    writer.WriteAttributeString("xmlns", "http://www.ginfes.com.br/servico_consultar_nfse_envio_v03.xsd")
                    writer.WriteAttributeString("xmlns:tipos", "http://www.ginfes.com.br/tipos_v03.xsd")
                    writer.WriteStartElement("Prestador")
                    writer.WriteElementString("Cnpj", CaixaEntrada)
                    writer.WriteElementString("InscricaoMunicipal", InscricaoMunicipal)
                    writer.WriteEndElement() 'Prestador
                    writer.WriteElementString("NumeroNfse", "")
                    writer.WriteStartElement("PeriodoEmissao")
                    writer.WriteElementString("DataInicial", DataInicio)
                    writer.WriteElementString("DataFinal", DataFim)
                    writer.WriteEndElement() 'PeriodoEmissao
                    writer.WriteElementString("Tomador", "")
                    writer.WriteEndElement()
                End If

                ' The writer must be closed before signing, because the signer reads the same file
                ' path.
                writer.Close()

                Dim Assinatura As New NFEAssinaturaDigitalXML(MySettingsCertificadoSerial, NFEAssinaturaDigitalXML.CertificadoCriterio.PorNroSerial, True, certificado)
                ' Input and output paths are the same, so the signed XML replaces the unsigned
                ' request file.
                Assinatura.GeraAssinaturaDigitalXML(XMLServicoNFS, XMLServicoNFS, "")

                ' Sends the signed request with the certificate chosen by the signer and writes
                ' the reply to XMLServicoNFS_Retorno, which is read next.
                WebServices.ConsomeWebServicesNFS(Assinatura.oCertificado, strMunicipioBase, WSServicoNFS, XMLServicoNFS, XMLServicoNFS_Retorno)

                'Ler arquivo de retorno
                Dim doc As XmlDocument
                Dim nodeList As XmlNodeList
                Dim node As XmlNode

                doc = New XmlDocument()
                ' Setting XmlResolver to Nothing keeps Load from resolving external resources
                ' referenced by the reply.
                doc.XmlResolver = Nothing
                doc.Load(XMLServicoNFS_Retorno)

                ' A retTORROREXMonitor element in the reply is treated as a connection failure,
                ' and the loop stops without reading rows.
                nodeList = doc.GetElementsByTagName("retTORROREXMonitor")
                If nodeList.Count <> 0 Then
                    MsgBox("Erro na Conexão com o Site da Prefeitura. Verifique a conectividade!", vbExclamation + vbOKOnly, "MENSAGEM")
                    Exit Do
                End If

                If strMunicipioBase = "3550308" Then

                    ' Only the first Erro element is shown, as Codigo and Descricao. A reply
                    ' carrying any error adds no rows.
                    nodeList = doc.GetElementsByTagName("Erro")
                    If nodeList.Count > 0 Then
                        Dim msgerro1 As String = nodeList(0).Item("Codigo").InnerText & " - " & nodeList(0).Item("Descricao").InnerText
                        MsgBox("O Seguinte Erro foi Retornado pela Prefeitura:" & vbNewLine & vbNewLine & msgerro1, vbCritical + vbOKOnly, "MENSAGEM")
                        Exit Do
                    End If

                    ' Each NFe element becomes one DataRow. Optional elements are tested for
                    ' Nothing before being read, and the other elements are read directly.
                    nodeList = doc.GetElementsByTagName("NFe")
                    Dim i As Integer = 0
                    Dim Linha As DataRow
                    For i = 0 To nodeList.Count - 1
                        Linha = RFDNFS.TabelaRFDNFS.NewRow
                        node = nodeList(i).Item("ChaveNFe")
                        Linha("InscricaoPrestador") = node.Item("InscricaoPrestador").InnerText
                        Linha("NumeroNFe") = node.Item("NumeroNFe").InnerText
                        ' Drops the time part before formatting. Example: "2024-03-05T10:20:00"
                        ' splits to "2024-03-05" and is stored as "05/03/2024".
                        Linha("DataEmissaoNFe") = Format(CDate(nodeList(i).Item("DataEmissaoNFe").InnerText.Split("T")(0)), "dd/MM/yyyy")
                        ' The CPF or CNPJ value is taken from the first child, whichever of the
                        ' two tags the reply used.
                        Linha("CPFCNPJPrestador") = nodeList(i).Item("CPFCNPJPrestador").ChildNodes(0).InnerText
                        Linha("RazaoSocialPrestador") = nodeList(i).Item("RazaoSocialPrestador").InnerText
                        Linha("Discriminacao") = nodeList(i).Item("Discriminacao").InnerText
                        ' Street type and street name are joined with a space into one address
                        ' column; number, complement, district, city, state and postal code go to
                        ' their own columns.
                        If Not nodeList(i).Item("EnderecoPrestador") Is Nothing Then
                            node = nodeList(i).Item("EnderecoPrestador")
                            If Not node.Item("TipoLogradouro") Is Nothing Then
                                Linha("EnderecoPrestador") = node.Item("TipoLogradouro").InnerText
                            End If
                            If Not node.Item("Logradouro") Is Nothing Then
                                Linha("EnderecoPrestador") = Linha("EnderecoPrestador") & " " & node.Item("Logradouro").InnerText
                            End If
                            If Not node.Item("NumeroEndereco") Is Nothing Then
                                Linha("NumeroEnderecoPrestador") = node.Item("NumeroEndereco").InnerText
                            End If
                            If Not node.Item("ComplementoEndereco") Is Nothing Then
                                Linha("ComplementoEnderecoPrestador") = node.Item("ComplementoEndereco").InnerText
                            End If
                            If Not node.Item("Bairro") Is Nothing Then
                                Linha("BairroPrestador") = node.Item("Bairro").InnerText
                            End If
                            If Not node.Item("Cidade") Is Nothing Then
                                Linha("CidadePrestador") = node.Item("Cidade").InnerText
                            End If
                            If Not node.Item("UF") Is Nothing Then
                                Linha("UFPrestador") = node.Item("UF").InnerText
                            End If
                            If Not node.Item("CEP") Is Nothing Then
                                Linha("CEPPrestador") = node.Item("CEP").InnerText
                            End If
                        End If
                        Linha("StatusNFe") = nodeList(i).Item("StatusNFe").InnerText
                        If Not nodeList(i).Item("DataCancelamento") Is Nothing Then
                            Linha("DataCancelamento") = Format(CDate(nodeList(i).Item("DataCancelamento").InnerText.Split("T")(0)), "dd/MM/yyyy")
                        End If
                        Linha("TributacaoNFe") = nodeList(i).Item("TributacaoNFe").InnerText
                        Linha("OpcaoSimples") = nodeList(i).Item("OpcaoSimples").InnerText
                        ' Val parses with a dot as decimal separator, and amounts are stored as
                        ' text with two decimals. Example: "1500.5" becomes 1500.5 and then
                        ' "1500.50" in the current culture's format.
                        Linha("ValorServicos") = Format(Val(nodeList(i).Item("ValorServicos").InnerText), "#0.00")
                        If Not nodeList(i).Item("ValorDeducoes") Is Nothing Then
                            Linha("ValorDeducoes") = Format(Val(nodeList(i).Item("ValorDeducoes").InnerText), "#0.00")
                        End If
                        If Not nodeList(i).Item("ValorPIS") Is Nothing Then
                            Linha("ValorPIS") = Format(Val(nodeList(i).Item("ValorPIS").InnerText), "#0.00")
                        End If
                        If Not nodeList(i).Item("ValorCOFINS") Is Nothing Then
                            Linha("ValorCOFINS") = Format(Val(nodeList(i).Item("ValorCOFINS").InnerText), "#0.00")
                        End If
                        If Not nodeList(i).Item("ValorINSS") Is Nothing Then
                            Linha("ValorINSS") = Format(Val(nodeList(i).Item("ValorINSS").InnerText), "#0.00")
                        End If
                        If Not nodeList(i).Item("ValorIR") Is Nothing Then
                            Linha("ValorIR") = Format(Val(nodeList(i).Item("ValorIR").InnerText), "#0.00")
                        End If
                        If Not nodeList(i).Item("ValorCSLL") Is Nothing Then
                            Linha("ValorCSLL") = Format(Val(nodeList(i).Item("ValorCSLL").InnerText), "#0.00")
                        End If
                        Linha("CodigoServico") = nodeList(i).Item("CodigoServico").InnerText
                        ' The rate is multiplied by 100 before formatting. Example: "0.05" is
                        ' stored as "5.00".
                        Linha("AliquotaServicos") = Format(Val(nodeList(i).Item("AliquotaServicos").InnerText) * 100, "#0.00")
                        Linha("ValorISS") = Format(Val(nodeList(i).Item("ValorISS").InnerText), "#0.00")
                        Linha("ValorCredito") = Format(Val(nodeList(i).Item("ValorCredito").InnerText), "#0.00")
                        ' Only "false", compared after trimming and in any letter case, maps to
                        ' "N"; every other text maps to "S".
                        Linha("ISSRetido") = IIf(nodeList(i).Item("ISSRetido").InnerText.Trim.ToUpper = "FALSE", "N", "S")
                        If Not nodeList(i).Item("CPFCNPJTomador") Is Nothing Then
                            Linha("CPFCNPJTomador") = nodeList(i).Item("CPFCNPJTomador").ChildNodes(0).InnerText
                        End If
                        If Not nodeList(i).Item("RazaoSocialTomador") Is Nothing Then
                            Linha("RazaoSocialTomador") = nodeList(i).Item("RazaoSocialTomador").InnerText
                        End If
                        If Not nodeList(i).Item("EnderecoTomador") Is Nothing Then
                            node = nodeList(i).Item("EnderecoTomador")
                            If Not node.Item("TipoLogradouro") Is Nothing Then
                                Linha("EnderecoTomador") = node.Item("TipoLogradouro").InnerText
                            End If
                            If Not node.Item("Logradouro") Is Nothing Then
                                Linha("EnderecoTomador") = Linha("EnderecoTomador") & " " & node.Item("Logradouro").InnerText
                            End If
                            If Not node.Item("NumeroEndereco") Is Nothing Then
                                Linha("NumeroEnderecoTomador") = node.Item("NumeroEndereco").InnerText
                            End If
                            If Not node.Item("ComplementoEndereco") Is Nothing Then
                                Linha("ComplementoEnderecoTomador") = node.Item("ComplementoEndereco").InnerText
                            End If
                            If Not node.Item("Bairro") Is Nothing Then
                                Linha("BairroTomador") = node.Item("Bairro").InnerText
                            End If
                            If Not node.Item("Cidade") Is Nothing Then
                                Linha("CidadeTomador") = node.Item("Cidade").InnerText
                            End If
                            If Not node.Item("UF") Is Nothing Then
                                Linha("UFTomador") = node.Item("UF").InnerText
                            End If
                            If Not node.Item("CEP") Is Nothing Then
                                Linha("CEPTomador") = node.Item("CEP").InnerText
                            End If
                        End If
                        Linha("Discriminacao") = nodeList(i).Item("Discriminacao").InnerText.Trim
                        RFDNFS.TabelaRFDNFS.Rows.Add(Linha)
                    Next

                    ' A page of exactly 50 NFe elements triggers a request for the next page. Rows
                    ' already added stay in the table, so all pages end up in one table.
                    If nodeList.Count = 50 Then
                        intNumeroPagina = intNumeroPagina + 1
                        Continue Do
                    End If

                ElseIf strMunicipioBase = "GINFES" Then
                    ' Ginfes errors show the first MensagemRetorno's code and message, plus its
                    ' Correcao text when present.
                    nodeList = doc.GetElementsByTagName("MensagemRetorno")
                    If nodeList.Count > 0 Then
                        Dim msgerro1 As String = nodeList(0).Item("Codigo").InnerText & " - " & nodeList(0).Item("Mensagem").InnerText
                        If Not nodeList(0).Item("Correcao") Is Nothing Then
                            msgerro1 &= vbNewLine & vbNewLine & "Correção Sugerida pela Prefeitura: " & nodeList(0).Item("Correcao").InnerXml
                        End If
                        MsgBox("O Seguinte Erro foi Retornado pela Prefeitura:" & vbNewLine & vbNewLine & msgerro1, vbCritical + vbOKOnly, "MENSAGEM")
                        Exit Do
                    End If
                End If

                Dim Debug As Boolean = False

                If Debug Then
                    Dim DataSet As New DataSet
                    DataSet.Tables.Add(RFDNFS.TabelaRFDNFS)
                    DataGridView1.DataSource = DataSet
                    DataGridView1.DataMember = "Tabela"
                    Exit Do
                Else

                    ' The count covers all pages read so far, so the message appears only when no
                    ' page returned any invoice.
                    If RFDNFS.TabelaRFDNFS.Rows.Count = 0 Then
                        MsgBox("Nenhuma NFS-e Retornada para o Período de Datas Processado!", vbExclamation + vbOKOnly, "MENSAGEM")
                        Exit Do
                    End If

                    ' Answering No discards the imported rows: nothing is saved and the loop ends.
                    If MsgBox("Deseja Salvar ( " & RFDNFS.TabelaRFDNFS.Rows.Count & " ) Notas Importadas ?", vbYesNo, "MENSAGEM") = vbNo Then
                        Exit Do
                    End If

                    Dim strMes As String = ""
                    Dim ano As String = ""
                    ' Slices the competence text by position. Example: "03/2024" gives month "03"
                    ' and year "2024".
                    strMes = Mid(txtCompetencia.Text.Trim, 1, 2)
                    ano = Mid(txtCompetencia.Text.Trim, 4, 4)

                    Dim strTipoProcessamento As String = ""
                    ' Received invoices are saved with type "T" and the contracted-service
                    ' operation; issued invoices use "P" and the provided-service operation. The
                    ' combo is set before Salvar_Registros runs.
                    If sender.name = "btnWSSaoPauloRecebidas" Then
                        strTipoProcessamento = "T"
                        cmbTipoOperacao.SelectedIndex = cmbTipoOperacao.FindString("0-Serviço Contratado")
                    ElseIf sender.name = "btnWSSaoPauloEmitidas" Then
                        strTipoProcessamento = "P"
                        cmbTipoOperacao.SelectedIndex = cmbTipoOperacao.FindString("1-Serviço Prestado")
                    End If

                    Salvar_Registros(RFDNFS, "", WSServicoNFS, strTipoProcessamento)

                    Exit Do
                End If

            Catch ex As Exception
                MsgBox(ex.Message, vbInformation + vbOKOnly, "MENSAGEM")
            End Try
            Exit Do
        Loop
    End Sub

    Private Sub btnNumero_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNumero.Click
        ' NumeroEspecifico is kept only for the duration of the refresh call.
        NumeroEspecifico = InputBox("Entre Com o Número da Nota para Pesquisar:", "Filtrar Número da Nota", "")
        ' Input whose Val is 0, such as an empty entry, a cancelled box, non-numeric text or "0",
        ' is rejected and the filter is cleared.
        If Val(NumeroEspecifico) = 0 And InStr(NumeroEspecifico, ",") > -1 Then
            NumeroEspecifico = ""
            MsgBox("Número Inválido Ou Não Informado", vbInformation + vbOKOnly, "MENSAGEM")
        Else
            ' Runs the normal refresh with the filter set, then clears it so later refreshes list
            ' all invoices again.
            btnRefresh_Click(Nothing, Nothing)
            NumeroEspecifico = ""
        End If
    End Sub

#End Region

End Class
