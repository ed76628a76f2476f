' Downloads one NF-e by its access key from the national NF-e distribution web service, then hands
' the XML to the rest of the system. It builds a distDFeInt request file, sends it through
' RalvaNia.ConsomeWebServicesNFE, reads back the response file and copies cStat, xMotivo and
' dhResp into the ByRef outputs. When cStat is "138", it does more for each docZip entry. It
' Base64-decodes the entry, unzips it and saves it to PathCaixaEntradaXML. It then passes the file
' to ProcessarXML.ProcessaXMLNFe. The lblStatusDownload argument switches between interactive
' behaviour (status text, message boxes, rethrow) and unattended behaviour (skip and clean up).
Imports System.Xml
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Security
Imports System.Security.Cryptography
Imports System.IO
Imports System.Text
Imports System.Security.Cryptography.X509Certificates
Imports System.Windows.Forms

Imports RalvaNia.RalvaNia
Imports RalvaNia.RalvaNia.UrlWSDL

Partial Public Class NFEManifestDestFuturo

    Sub DESCONTINUADO_PELA_SEFAZ_DownloadSefazXMLNFE(ByVal GCD As String, ByRef oCertificado As X509Certificate2, ByRef CodigoResposta As String, ByRef MensagemResposta As String, ByRef DataHoraResposta As String, ByRef lblStatusDownload As Label, ByVal ChaveAcessoNFE As String, ByVal PathCaixaEntradaXML As String, ByVal ServidorTelveza As String, ByVal RodandoLocalmenteTelveza As String)

        ' The outputs are cleared first, so the caller sees empty strings for any field the
        ' response never supplies.
        CodigoResposta = ""
        MensagemResposta = ""
        DataHoraResposta = ""

        ' Every call reuses these two fixed file names under MySettingsPathNFeXML. Each run
        ' overwrites the previous request and response.
        Dim XMLfile As String = Me.MySettingsPathNFeXML + "\DownloadNFE-ped.XML"
        Dim XMLfileRECSincrono2 As String = Me.MySettingsPathNFeXML + "\DownloadNFE-rec.XML"

        Dim Servico As String
        Dim tpAmb As String

        Dim Codigo_UF As String
        ' The same version string goes into the request's versao attribute and into the web
        ' service call.
        Dim versao As String = "1.01"

        Dim SiglaUF As String

        ' With tpAmb fixed at "1", the If below always selects the first URL. The same "1" is also
        ' written into the request.
        tpAmb = "1"

        ' vUF is a class member. Its code becomes cUFAutor in the request and is also passed to
        ' the web service call.
        Codigo_UF = Funcoes.CodigoUFCodigo(vUF)
        Servico = ""

        If tpAmb = "1" Then
            Servico = "https://www1.nfe.fazenda.gov.br/NFeDistribuicaoDFe/NFeDistribuicaoDFe.asmx"
        Else
            Servico = "https://hom.nfe.fazenda.gov.br/NFeDistribuicaoDFe/NFeDistribuicaoDFe.asmx"
        End If

        ' A certificate that the caller already holds is reused as is. Because the parameter is
        ' ByRef, a certificate found here goes back to the caller, and later calls skip this
        ' lookup.
        If oCertificado Is Nothing Then

            ' Despite its name, SiglaUF holds the first eight characters of CaixaEntrada, the same
            ' value sent as CNPJ below.
            SiglaUF = Mid(Me.CaixaEntrada, 1, 8)

            Try

                Funcoes.RecuperaCertificadoProprioNoServidor(GCD, oCertificado, Me.Centralizador, SiglaUF, "", Me.MySettingsConnectionStringDB2, Me.CaixaEntrada)

                ' If the server lookup returns nothing, the fallback is NFEAssinaturaDigitalXML
                ' with the by-serial criterion. That class's oCertificado becomes the result.
                If oCertificado Is Nothing Then
                    Dim Assinatura As New NFEAssinaturaDigitalXML("", NFEAssinaturaDigitalXML.CertificadoCriterio.PorNroSerial, True, oCertificado)
                    oCertificado = Assinatura.oCertificado
                End If
            Catch ex As Exception
                ' Any failure in either lookup is rethrown with the "Erro Certificado Digital"
                ' prefix. The original exception type is not kept.
                Throw New Exception("Erro Certificado Digital: " & ex.Message)
            End Try

        End If

        ' The log file is named after the current day and sits in LogOperacao under the
        ' application base directory. Its path is quoted in error messages and may be opened in
        ' Notepad.
        Dim XMLLOG As String = System.AppDomain.CurrentDomain.BaseDirectory & "LogOperacao\" & Strings.Format(Now, "ddMMyyyy") & "LOG_AdHoc.TXT"

        ' Deleting the log at the start means its contents relate to this run. A failed delete is
        ' ignored.
        If File.Exists(XMLLOG) Then
            Try
                File.Delete(XMLLOG)
            Catch ex As Exception
            End Try
        End If

        Dim DataHora_Inicio As String = Strings.Format(Now, "dd/MM/yyyy HH:mm:ss")

        Try

            Dim enc As System.Text.Encoding = System.Text.Encoding.UTF8
            ' The request is written straight to XMLfile with no indentation. The element order is
            ' tpAmb, cUFAutor, CNPJ, then consChNFe/chNFe.
            Dim writer As New XmlTextWriter(XMLfile, enc)
            writer.WriteStartDocument()
            writer.Formatting = Formatting.None

            writer.WriteStartElement("distDFeInt")
            writer.WriteAttributeString("xmlns", "http://www.portalfiscal.inf.br/nfe")
            writer.WriteAttributeString("versao", versao)
            writer.WriteElementString("tpAmb", tpAmb)

            writer.WriteElementString("cUFAutor", Codigo_UF)
            writer.WriteElementString("CNPJ", Me.CaixaEntrada)

            writer.WriteStartElement("consChNFe")
            writer.WriteElementString("chNFe", ChaveAcessoNFE)
            writer.WriteEndElement()

            writer.WriteEndElement()
            ' The writer must be closed before the web service call, because that call reads
            ' XMLfile from disk.
            writer.Close()

            Try
                Dim WSD As New RalvaNia.RalvaNia
                ' The service reads XMLfile and writes its reply to XMLfileRECSincrono2, which is
                ' loaded just below.
                WSD.ConsomeWebServicesNFE(oCertificado, Servico, UrlWSDL.NFEDistribuicaoDFe, XMLfile, XMLfileRECSincrono2, Codigo_UF, versao)

            Catch ex As Exception
                Throw New Exception("Problemas ao Acessar o WebServices da SEFAZ: " & ex.Message)
            End Try

            Dim verAplic As String = ""

            Dim dhResp As String = ""

            Dim XMLDocSincrono = New XmlDocument
            XMLDocSincrono.Load(XMLfileRECSincrono2)

            ' A retTORROREXMonitor element, when present, supplies cStat and xMotivo. Names are
            ' matched case-insensitively by upper-casing both sides.
            Dim ListaretTORROREXMonitor As XmlNodeList = XMLDocSincrono.GetElementsByTagName("retTORROREXMonitor")

            If ListaretTORROREXMonitor.Count <> 0 Then
                For nodo As Int32 = 0 To ListaretTORROREXMonitor(0).ChildNodes.Count - 1
                    If ListaretTORROREXMonitor(0).ChildNodes(nodo).Name.ToUpper = "cStat".ToUpper Then
                        CodigoResposta = ListaretTORROREXMonitor(0).ChildNodes(nodo).InnerText.Trim
                    ElseIf ListaretTORROREXMonitor(0).ChildNodes(nodo).Name.ToUpper = "xMotivo".ToUpper Then
                        MensagemResposta = ListaretTORROREXMonitor(0).ChildNodes(nodo).InnerText.Trim
                    End If
                Next
            End If

            ' With the code "-01", parsing stops here. DataHoraResposta becomes the local time,
            ' and the GoTo jumps to the label at the end of the Try.
            If CodigoResposta = "-01" Then
                DataHoraResposta = Strings.Format(Now, "dd/MM/yyyy HH:mm:ss")
                GoTo SES_PROCESSAMENTO
            End If

            Dim Lista As XmlNodeList = XMLDocSincrono.GetElementsByTagName("retDistDFeInt")

            ' Values found in retDistDFeInt overwrite any cStat and xMotivo taken from
            ' retTORROREXMonitor.
            For nodo As Int32 = 0 To Lista(0).ChildNodes.Count - 1

                If Lista(0).ChildNodes(nodo).Name.ToUpper = "tpAmb".ToUpper Then
                ElseIf Lista(0).ChildNodes(nodo).Name.ToUpper = "verAplic".ToUpper Then
                    verAplic = Lista(0).ChildNodes(nodo).InnerText.Trim
                ElseIf Lista(0).ChildNodes(nodo).Name.ToUpper = "cStat".ToUpper Then
                    CodigoResposta = Lista(0).ChildNodes(nodo).InnerText.Trim
                ElseIf Lista(0).ChildNodes(nodo).Name.ToUpper = "xMotivo".ToUpper Then
                    MensagemResposta = Lista(0).ChildNodes(nodo).InnerText.Trim
                ElseIf Lista(0).ChildNodes(nodo).Name.ToUpper = "dhResp".ToUpper Then

                    ' For example, "2015-03-10T14:22:05-03:00" becomes "10/03/2015 14:22:05". The
                    ' date is reordered to dd/MM/yyyy, and only a "-" offset is removed. A value
                    ' with no "T" throws at index 1.
                    Dim Data As String = Lista(0).ChildNodes(nodo).InnerText.Trim.Split("T")(0)
                    Data = Data.Split("-")(2) & "/" & Data.Split("-")(1) & "/" & Data.Split("-")(0)

                    Dim H As String = Lista(0).ChildNodes(nodo).InnerText.Trim.Split("T")(1)
                    DataHoraResposta = Data & " " & H.Split("-")(0)
                End If
            Next

            ' Documents are unpacked only for this cStat. Any other value leaves the outputs as
            ' read from the response.
            If CodigoResposta = "138" Then

                Dim ListaRetornoMonitor As XmlNodeList = XMLDocSincrono.GetElementsByTagName("docZip")

                ' Each docZip carries its NSU as an attribute. The NSU names a temporary ZIP file,
                ' so entries do not collide within one response.
                For itDoc As Int32 = 0 To ListaRetornoMonitor.Count - 1

                    Dim itemSchema As String = ListaRetornoMonitor(itDoc).Attributes("schema").InnerText
                    Dim itemNSU As String = ListaRetornoMonitor(itDoc).Attributes("NSU").InnerText
                    Dim itemXML As String = ListaRetornoMonitor(itDoc).InnerText

                    Dim pathXMLRetorno As String = Me.MySettingsPathNFeXML & "\tmp-" & itemNSU & ".ZIP"

                    If File.Exists(pathXMLRetorno) Then
                        File.Delete(pathXMLRetorno)
                    End If

                    ' The element text is Base64. The decoded bytes are written as a ZIP file and
                    ' deleted again once unpacked.
                    Dim encondig As Byte() = System.Convert.FromBase64String(itemXML)
                    File.WriteAllBytes(pathXMLRetorno, encondig)

                    Dim xmlInterno As String = ""

                    ' ZipUnzip is called in "D" mode with the ZIP path, and xmlInterno is then
                    ' used as the unpacked XML text.
                    Funcoes.ZipUnzip("D", pathXMLRetorno, xmlInterno)

                    If File.Exists(pathXMLRetorno) Then
                        File.Delete(pathXMLRetorno)
                    End If

                    ' Line breaks are removed. A missing XML declaration is replaced with an
                    ' ISO-8859-1 one before parsing.
                    xmlInterno = xmlInterno.Replace(Chr(10), "").Replace(Chr(13), "")

                    If Not xmlInterno.Contains("<?xml version") Then
                        xmlInterno = "<?xml version=""1.0"" encoding=""ISO-8859-1""?>" + xmlInterno
                    End If

                    Dim XMLDocProc = New XmlDocument

                    ' A parse error is handled in two ways. Interactively, it is rethrown and then
                    ' wrapped by the outer Catch. Unattended, the entry is skipped and the loop
                    ' moves on.
                    Try
                        XMLDocProc.LoadXml(xmlInterno)
                    Catch ex As Exception
                        If lblStatusDownload IsNot Nothing Then
                            Throw New Exception(ex.Message)
                        End If
                        Continue For
                    End Try

                    Dim ListanfeProc As XmlNodeList = XMLDocProc.GetElementsByTagName("nfeProc")
                    ' An entry without nfeProc sets the outputs to code "633" and its rejection
                    ' message. The nfeProc branch never resets them, so the 633 result persists
                    ' even if a later entry succeeds.
                    If ListanfeProc.Count = 0 Then

                        CodigoResposta = "633"
                        MensagemResposta = "Rejeicao: NF-e indisponivel para download devido a ausencia de Manifestacao do Destinatario"

                    Else

                        ' The file is named after the requested access key, so every saved entry
                        ' in one response lands on the same path.
                        Dim nomeArqAssinado As String = PathCaixaEntradaXML & "\" & ChaveAcessoNFE & "-nfe.XML"
                        XMLDocProc.Save(nomeArqAssinado)
                        XMLDocProc = Nothing

                        If lblStatusDownload IsNot Nothing Then
                            lblStatusDownload.Text = "Inserindo o XML no GDFE..."
                            ' DoEvents lets the label repaint while the form's thread is busy with
                            ' this work.
                            Application.DoEvents()
                        End If

                        ' These locals are passed to ProcessaXMLNFe, which fills them. This method
                        ' only reads Encontrou afterwards.
                        Dim cpfcnpjtoma As String = ""
                        Dim ID As String = ""
                        Dim xRec As String = ""
                        Dim xProt As String = ""
                        Dim linha As String = ""
                        Dim cpfcnpjRemetente As String = ""
                        Dim versaoLayout As String = ""

                        Dim NumNF As String = ""
                        Dim Serie As String = ""
                        Dim DataEmissao As String = ""
                        Dim Codlocal As String = ""
                        Dim BoletoNro As String = ""
                        Dim codigoCobranca As String = ""
                        Dim Numbanco As String = ""
                        Dim UFtoma As String = ""

                        Dim cpfcnpjDestinatario As String = ""
                        Dim CodTS As String = ""
                        Dim Codtra As String = ""
                        Dim ValorNFE As String = ""
                        Dim CodCli As String = ""
                        Dim TipoNF As String = ""
                        Dim AliqICMS As String = ""
                        Dim TipoFaturamento As String = ""

                        Dim EXCECAO1 As String = ""
                        Dim EXCECAO2 As String = ""
                        Dim EXCECAO3 As String = ""

                        Dim JaFoiProcessado As Boolean = False

                        Dim ehNFEImportacao As Boolean = False

                        Dim procDEVOL As Integer = 0

                        Dim Encontrou As Boolean = False

                        Dim processar As New ProcessarXML

                        processar.ProcessaXMLNFe(nomeArqAssinado, "", False, "", "", cpfcnpjtoma, RodandoLocalmenteTelveza, ID, xRec, xProt, linha, cpfcnpjRemetente, versaoLayout, ServidorTelveza, NumNF, Me.MySettingsConnectionStringDB, Me.MySettingsConnectionStringDB2, "", Serie, DataEmissao, Codlocal, BoletoNro, codigoCobranca, Numbanco, UFtoma, cpfcnpjDestinatario, CodTS, Codtra, vUF, ValorNFE, CodCli, TipoNF, AliqICMS, TipoFaturamento, EXCECAO1, EXCECAO2, EXCECAO3, JaFoiProcessado, ehNFEImportacao, False, procDEVOL, "N", False, Encontrou)

                        ' When the central database is in maintenance, the method returns at once.
                        ' The saved XML is not deleted, and any remaining docZip entries are left
                        ' unprocessed.
                        If processar.BaseCentralizadorEmManutencao = True Then
                            Exit Sub
                        End If

                        ' Encontrou False means the central transmission failed. Interactively,
                        ' the user is offered the log in Notepad; Shell waits, with no timeout,
                        ' until Notepad closes.
                        If Encontrou = False Then

                            If lblStatusDownload IsNot Nothing Then
                                If MsgBox("Houve Erro(s) Na Transmissão do XML para o Centralizador e Log Abaixo Produzido pelo Robo pode ser visualizado" & vbCrLf & vbCrLf & XMLLOG & vbCrLf & vbCrLf & "Deseja Visualizar Agora o Conteúdo?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.Yes Then
                                    Try
                                        Shell("notepad " & XMLLOG, AppWinStyle.MaximizedFocus, True, -1)
                                    Catch ex As Exception
                                        MsgBox("Erro Na Visualização do LOG: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
                                    End Try
                                End If
                            Else
                            End If

                            ' In unattended runs the log is simply deleted after a failure. Delete
                            ' errors are ignored.
                            If lblStatusDownload Is Nothing Then
                                Try
                                    If File.Exists(XMLLOG) Then
                                        File.Delete(XMLLOG)
                                    End If
                                Catch ex As Exception

                                End Try
                            End If

                        End If

                        ' The saved XML is removed after ProcessaXMLNFe has run, whatever its
                        ' outcome. Delete errors are swallowed.
                        Try
                            If File.Exists(nomeArqAssinado) Then
                                File.Delete(nomeArqAssinado)
                            End If
                        Catch ex As Exception

                        End Try

                    End If

                Next

            End If

' This label is the GoTo target for the "-01" case. It falls through to the end of the Try.
SES_PROCESSAMENTO:
        Catch ex As OleDbException
            Dim msgErro As String = ex.Message & vbCrLf & vbCrLf & "Verifique Tambem se Existem Erros em " & XMLLOG
            Throw New Exception("Aviso do Banco de Dados: (VERIFIQUE TAMBEM OBSERVACAO ABAIXO) - " & msgErro)

        Catch ex As Exception
            Dim msgErro As String = ex.Message & vbCrLf & vbCrLf & "Verifique Tambem se Existem Erros em " & XMLLOG
            Throw New Exception("Problemas Durante o Processamento: (VERIFIQUE TAMBEM OBSERVACAO ABAIXO) - " & msgErro)
        End Try

    End Sub

End Class
