Imports System.Xml
Imports Ionic.Utils.Zip
Imports System.IO
Imports System.Text

''' <summary>
''' Handles one inbox per call. It classifies each fiscal XML, validates it, finds the subscribing
''' inbox (CNPJ) that owns it, uploads it, then copies it to the backup or error folder and deletes
''' it. Files marked "C" stay in the inbox for a later run.
''' </summary>
Public Class ProcessarXML
    ''' <summary>
    ''' Shared helper behind every log line and every database upload in this class.
    ''' </summary>
    Dim Funcoes As New TORROREXMonitorFuncoes
    ''' <summary>
    ''' Passed as the first argument to every ValidaCaixaEntrada call and read right after it. When
    ''' True, the current file is marked "C" and left in the inbox instead of being filed.
    ''' </summary>
    Public BaseCentralizadorEmManutencao As Boolean

    ''' <summary>
    ''' Starts False; no statement in this class assigns True.
    ''' </summary>
    Public Sub New()
        ' Assigning False here only makes the starting state explicit, since a Boolean field
        ' already defaults to False when the object is created. ProcessaXMLNFe reads the flag
        ' right after each ValidaCaixaEntrada call, so whatever value it holds at those moments
        ' decides whether a file is held in the inbox.
        BaseCentralizadorEmManutencao = False
    End Sub

    ''' <summary>
    ''' Most ByRef parameters are per-file values. They are cleared at the start of each file and
    ''' passed to ValidaCaixaEntrada, so the caller sees what the last processed file left.
    ''' XMLTransmitidoComSucesso is set True by any successful file and set False only by the outer
    ''' Catch.
    ''' </summary>
    Public Sub ProcessaXMLNFe(ByVal PathCaixaEntradaUpload As String, _
                              ByVal ExecucaoAdHoc As String, _
                              ByVal Crawler As Boolean, _
                              ByVal IDServidorAPP As String, _
                              ByRef ArquivoLogOperacao As String, _
                              ByRef QtdeLimiteArquivosXMLSubir As String, _
                              ByRef RodandoLocalmenteTelveza As String, _
                              ByRef PathErros As String, _
                              ByRef SubPastaErros As String, _
                              ByRef PathBackupEnviados As String, _
                              ByRef SubPastaBackupEnviados As String, _
                              ByRef EmailGerenciamentoDestinatario As String, _
                              ByRef VersaoExecutavel As String, _
                              ByRef ServidorTelveza As String, _
                              ByRef Microcomputador As String, _
                              ByVal ConnectionStringDBCentralizador As String, _
                              ByVal ConnectionStringMYGASGER As String, _
                              ByRef ConnectionStringArcXML As String, _
                              ByRef IDCentralizador As String, _
                              ByRef TSPED As String, _
                              ByRef EmailDoCentralizador As String, _
                              ByRef NomeCentralizador As String, _
                              ByRef ServidorLocalCentralizador As String, _
                              ByRef PortaIP As String, _
                              ByRef NotificacaoEmail As String, _
                              ByRef EmailDoCliente As String, _
                              ByRef NomeDoCliente As String, _
                              ByRef TipoArmazenagemECF As String, _
                              ByRef UF As String, _
                              ByRef DataInicioEnvioXML As String, _
                              ByRef DataInicioEnvioECF As String, _
                              ByRef DataInicioEnvioNFCSAT As String, _
                              ByRef SistemaFiscalUsado As String, _
                              ByRef UsuarioSefaz As String, _
                              ByRef SenhaSefaz As String, _
                              ByRef CategoriaUsuarioSefaz As String, _
                              ByRef SubirSefaz As String, _
                              ByRef ChaveApocrifa As Boolean, _
                              ByRef AssinanteTrial As Boolean, _
                              ByVal Multiplos As Boolean, _
                              ByRef Numero As Integer, _
                              ByVal SubirViaRFDWS As String, _
                              ByVal GuardarXmlRepositorioSomente As Boolean, _
                              ByRef XMLTransmitidoComSucesso As Boolean)

' Target of the restart after SAT batches are split. Each Dim with an initializer below runs
' again, so ReprocessarXMLSAT returns to False and restarts repeat only while a pass keeps
' splitting batches. A directory restart rescans the whole inbox, so files kept with "C" earlier
' in this call are tried again.
ReiniciarProcessamento:
        ' Re-declared with an initializer, so each pass, including a restart, begins with no
        ' inbox. The log calls made before the loop therefore carry an empty inbox name, as do
        ' error logs written for a file before its branch picks a CNPJ.
        Dim CaixaEntrada As String = ""
        ' Daily log name for directory runs. The single-file branches below replace it with a
        ' daily ad-hoc log.
        ArquivoLogOperacao = "LogOperacao_" & Format(Now, "yyyyMMdd") & ".txt"
        ' Per-file outcome read at FimProcessamento. "S" copies the file to the backup folder, "E"
        ' copies it to the error folder and "C" keeps it in the inbox. The first two are followed
        ' by deletion of the inbox file; "C" is not.
        Dim CaixaEntradaValida As String = ""
        ' Scratch text for the current log message. FimProcessamento tests whether it is empty
        ' before reporting success, so any message still left here when a file is sent stops that
        ' file from being reported as transmitted.
        Dim AchouEmProcessamento As String = ""
        ' Holds the bare file name of the current item. It labels the log entries and names the
        ' copy made in the backup or error folder, and it is the NomeArquivoXML sent in every
        ' RFDWS request envelope.
        Dim Path As String = ""
        ' Passed to every ValidaCaixaEntrada call and, before each RFDWS upload, overwritten with
        ' a fixed literal that becomes the CodigoAcesso element of the request envelope. It is
        ' cleared at the start of each file.
        Dim Chavereferenciada As String = ""
        ' Document kind chosen by the root-wrapper tests: NFE, NF3e, NFCom, INUTNFE, CTE or SAT.
        ' It stays empty for a split SAT batch and for a file that fails to load, and
        ' ProximoArquivo reads it to decide whether the run limit applies.
        Dim TipoDocFiscal As String = ""
        ' Read only when CaixaEntradaValida is "E". On a kept ("C") or sent ("S") file its value
        ' has no effect, so the hold paths that clear it change nothing about where the file goes.
        Dim MotivoRejeicao As String = ""
        ' Takes only "S" or "N". Each relaxed check in the branches below tests for "N", so this
        ' string, not ExecucaoAdHoc itself, is what switches those checks off.
        Dim ProcessarSomenteXMLNFE As String = "N"
        ' Set only by a successful write of a split SAT item. After the loop it triggers the
        ' restart, and at FimProcessamento it mutes the not-processed log line for every later
        ' error in the same pass.
        Dim ReprocessarXMLSAT As Boolean = False
        ' Cleared before each lookup and each upload, but not at the start of a file. At
        ' FimProcessamento a True value turns any outcome into "C", so the file stays in the
        ' inbox.
        Dim ArquivoPreviamenteEnviado As Boolean = False
        ' Full path of the current file. The file is loaded, possibly rewritten as UTF-8, copied
        ' and finally deleted through this value.
        Dim m_File As String
        ' Built at FimProcessamento from PathErros or PathBackupEnviados, then extended with the
        ' rejection subfolder and, when enabled, the CNPJ subfolder.
        Dim m_destinationDirectory As String
        ' File list walked by the main loop. In ad-hoc or single-file mode it has one element. In
        ' directory mode it is reused for the ZIP and RAR sweeps before holding the full listing.
        Dim subpath() As String
        ' Pieces of m_File split on backslashes; only the last piece, the file name, is used.
        Dim PartesCaminho() As String

        ' Only the exact value "S" relaxes the checks. Any other non-empty value still takes the
        ' ad-hoc path below, with full checks and the per-run file limit.
        If ExecucaoAdHoc.Trim = "S" Then
            ' With "S", these checks are skipped: the CT-e protocol and environment test, both
            ' NF-e key cross-checks, the NF-e protocol and environment tests at both stages, the
            ' NF-e recipient-stage cStat list and the inutilization environment test. The CT-e
            ' cStat list, the SAT environment test and the NF-e emitter-stage cStat list still
            ' apply, and the run limit is lifted.
            ProcessarSomenteXMLNFE = "S"
        End If

        ' Ad-hoc mode treats PathCaixaEntradaUpload as the single file to process. No directory
        ' scan is made and no ZIP or RAR file is removed.
        If ExecucaoAdHoc.Trim.Length <> 0 Then
            ' A one-element array lets the shared loop below handle the single file, since UBound
            ' is then 0 and the loop runs once. No start-of-processing line and no limit line are
            ' written in this mode.
            ReDim subpath(0)
            subpath(0) = PathCaixaEntradaUpload
            ' The ad-hoc log uses a day-first date and its own suffix, so it is a different file
            ' from the daily directory log named above.
            ArquivoLogOperacao = Format(Now, "ddMMyyyy") & "LOG_AdHoc.TXT"
            ' The ad-hoc log is deleted for a single call or for the first call of a Multiplos
            ' sequence (Numero = 0), so later calls in a sequence append to one log.
            If Multiplos = False Or (Multiplos And Numero = 0) Then
                ' The check and the delete look in the application's base directory, joined to the
                ' log name with no separator added.
                If File.Exists(AppDomain.CurrentDomain.BaseDirectory & ArquivoLogOperacao) = True Then
                    File.Delete(AppDomain.CurrentDomain.BaseDirectory & ArquivoLogOperacao)
                End If
            End If
        Else
            ' A path that is not an existing directory is handled as one file, as in ad-hoc mode
            ' and written to the ad-hoc log. ProcessarSomenteXMLNFE stays "N".
            If Not System.IO.Directory.Exists(PathCaixaEntradaUpload) Then
                ' Same one-element list as ad-hoc mode. ExecucaoAdHoc is empty after trimming on
                ' this path, so every validation check and the run limit still apply.
                ReDim subpath(0)
                subpath(0) = PathCaixaEntradaUpload
                ' Same day-first ad-hoc log name, so a direct file call and an ad-hoc call made on
                ' the same day write to one log file.
                ArquivoLogOperacao = Format(Now, "ddMMyyyy") & "LOG_AdHoc.TXT"
                ' A call outside a Multiplos sequence, or the first call of one, starts that log
                ' afresh.
                If Multiplos = False Or (Multiplos And Numero = 0) Then
                    If File.Exists(AppDomain.CurrentDomain.BaseDirectory & ArquivoLogOperacao) = True Then
                        File.Delete(AppDomain.CurrentDomain.BaseDirectory & ArquivoLogOperacao)
                    End If
                End If
            Else
                ' Archives at the top level of the inbox are deleted without being read, since
                ' GetFiles without a SearchOption looks only at that level. With no match, UBound
                ' of the empty array is -1 and the loop body does not run.
                subpath = System.IO.Directory.GetFiles(PathCaixaEntradaUpload, "*.ZIP")
                ' GetFiles matching ignores case on Windows, and with a three-letter extension
                ' pattern it also matches longer extensions that begin with it, so ".zip" and
                ' ".zipx" names are removed as well.
                For i As Long = 0 To UBound(subpath)
                    ' This sweep sits outside the main Try, so a delete that throws leaves
                    ' ProcessaXMLNFe with the exception instead of being logged, and no file is
                    ' processed in that call.
                    File.Delete(subpath(i))
                Next

                ' Same sweep for RAR archives, with the same case and extension-length matching,
                ' and also limited to the top level of the inbox.
                subpath = System.IO.Directory.GetFiles(PathCaixaEntradaUpload, "*.RAR")
                For i As Long = 0 To UBound(subpath)
                    File.Delete(subpath(i))
                Next

                ' The list covers subfolders and every extension. Files under ZIPADOS are skipped
                ' in the loop, and files whose extension ExtensaoValidaRoboXML rejects are
                ' deleted.
                subpath = System.IO.Directory.GetFiles(PathCaixaEntradaUpload, "*.*", SearchOption.AllDirectories)

                ' Path and CaixaEntrada are still empty here on every pass, so this marker carries
                ' no file or inbox. It is written only in directory mode, while the end marker in
                ' Finally is written in every mode.
                Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, "===INICIO DE PROCESSAMENTO===(Sub - ProcessaXMLNFe)======================================================================================================", ArquivoLogOperacao)

                ' The count covers every file found at any depth, whatever its extension and
                ' including files under ZIPADOS, even though the message speaks of XML files.
                Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, "Efetuando a Leitura do Diretorio = " & PathCaixaEntradaUpload & " e encontrado: " & UBound(subpath) + 1 & " Arquivos com extensão XML", ArquivoLogOperacao)

                ' The limit is logged as the raw string; ProximoArquivo converts it with Val only
                ' when a CT-e or NF-e has just been handled.
                Call Funcoes.GravaLogOperacao("", "", "Esta Rodada Estará Limitado a " & QtdeLimiteArquivosXMLSubir & " Arquivos XML (NFE/CTE) a serem Transmitidos", ArquivoLogOperacao)
            End If
        End If

        ' Any exception that no inner Try catches ends the whole For loop. The Catch below logs it
        ' and sets XMLTransmitidoComSucesso to False. The current file is neither filed nor
        ' deleted, and every later file in the list waits for the next run.
        Try
            ' i is a 0-based Long. i + 1 is the position used in the log, in the fallback names of
            ' split SAT items and in the run limit, so it counts listed files, not uploaded ones.
            For i As Long = 0 To UBound(subpath)
                ' Files inside a ZIPADOS folder are neither processed nor deleted, and IndexOf is
                ' case-sensitive here. This jump skips the per-file reset, so ProximoArquivo sees
                ' the previous file's TipoDocFiscal.
                If subpath(i).Trim.IndexOf("\ZIPADOS\") >= 0 Then
                    GoTo ProximoArquivo
                End If

                ' m_File is the full path used for loading, rewriting, copying and deleting; Path
                ' below keeps only the name.
                m_File = subpath(i)
                ' Split on backslash only. A path with no backslash yields one piece, which is
                ' then the whole path.
                PartesCaminho = Split(m_File, "\")
                ' Path holds only the file name and shadows System.IO.Path inside this method,
                ' which is why the SAT split writes System.IO.Path in full. The same name is
                ' reused for the copy in the backup or error folder.
                Path = PartesCaminho(UBound(PartesCaminho))

                ' Files with a rejected extension are deleted at ExcluirArquivo without any copy
                ' to the error or backup folder.
                If Funcoes.ExtensaoValidaRoboXML(Path) = False Then
                    ' Jumping over the per-file reset leaves TipoDocFiscal from the previous file,
                    ' so a deleted file that follows a CT-e or NF-e is also tested against the run
                    ' limit at ProximoArquivo.
                    GoTo ExcluirArquivo
                End If

                ' Str puts a space before a positive number, so the first file logs as "do  1o.
                ' Arquivo". The position is 1-based, matching the run limit's count.
                AchouEmProcessamento = " ---------> Iniciando o processamento do " & Str(i + 1) & "o. Arquivo: " & m_File
                ' The inbox argument here is still the previous file's CNPJ, because CaixaEntrada
                ' is cleared only in the reset that follows.
                Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, AchouEmProcessamento, ArquivoLogOperacao)

                ' Per-file reset, so values found for the previous file's client do not carry over
                ' to this one.
                IDCentralizador = ""
                ' TSPED is passed to every lookup and every upload helper. Clearing it stops a
                ' value found for one client from reaching the next file's upload.
                TSPED = ""
                ' ConnectionStringDBCentralizador and ConnectionStringMYGASGER are ByVal, so
                ' clearing them changes only this call's copies, not the caller's strings.
                ConnectionStringDBCentralizador = ""
                ConnectionStringMYGASGER = ""
                ' ConnectionStringArcXML is ByRef, so, unlike the two strings above, the caller
                ' sees it cleared here.
                ConnectionStringArcXML = ""
                EmailDoCentralizador = ""
                NomeCentralizador = ""
                ' CaixaEntrada stays empty until a branch assigns a CNPJ. Errors filed before that
                ' get no CNPJ subfolder, because FimProcessamento adds one only for a non-empty
                ' value.
                CaixaEntrada = ""
                Chavereferenciada = ""
                DataInicioEnvioXML = ""
                ' DataInicioEnvioNFCSAT is the start date the SAT upload compares against; the
                ' other branches use DataInicioEnvioXML.
                DataInicioEnvioNFCSAT = ""
                CaixaEntradaValida = ""
                MotivoRejeicao = ""
                AchouEmProcessamento = ""
                ' Clearing TipoDocFiscal here means a file that fails to load leaves it empty, so
                ' that file does not count toward the run limit.
                TipoDocFiscal = ""
                ' ChaveApocrifa is ByRef and is set True only where no inbox validates. After the
                ' call it tells whether the last file that reached this reset was judged unknown.
                ChaveApocrifa = False
                Dim DataHoraNow As String = Format(Now, "yyyy/MM/dd HH:mm:ss")

                ' Declared above Reprocessamento so the jump back keeps its value. The UTF-8
                ' rewrite is tried at most once per file, and a second load failure goes to the
                ' error folder.
                Dim EncodingConvertido As Boolean = False
' Reached a second time only from the UTF-8 rewrite in the Catch below, with EncodingConvertido
' already True and AchouEmProcessamento still holding the first load error.
Reprocessamento:
                ' A new document is created on every pass through Reprocessamento, so nothing from
                ' a failed load remains.
                Dim XDoc As XmlDocument = New XmlDocument()
                ' A failure anywhere in this Try, from the load through the type tests to the
                ' single-SAT unwrap, goes to the Catch and its one-time rewrite.
                Try
                    ' Load takes the encoding from the byte-order mark or the XML declaration, so
                    ' bytes that do not match the declared encoding can throw here.
                    XDoc.Load(m_File)

                    ' The first match wins, and each process wrapper must appear exactly once.
                    ' GetElementsByTagName matches the qualified name, so the prefixed nm:nfeProc
                    ' form needs its own test.
                    If XDoc.GetElementsByTagName("nfeProc").Count = 1 Or XDoc.GetElementsByTagName("nm:nfeProc").Count = 1 Then
                        ' Two nfeProc elements fail the exactly-one test, so such a file falls
                        ' through to the later tests and, with no other match, is filed as an
                        ' unknown structure.
                        TipoDocFiscal = "NFE"
                    ElseIf XDoc.GetElementsByTagName("nf3eProc").Count = 1 Then
                        ' NF3e and NFCom each have a single wrapper name and, as with NF-e, it
                        ' must appear exactly once.
                        TipoDocFiscal = "NF3e"
                    ElseIf XDoc.GetElementsByTagName("nfcomProc").Count = 1 Then
                        TipoDocFiscal = "NFCom"
                    ElseIf XDoc.GetElementsByTagName("procInutNFe").Count = 1 Or XDoc.GetElementsByTagName("retInutNFe").Count = 1 Then
                        ' Either inutilization form routes to the INUTNFE branch, which then reads
                        ' its data through retInutNFe elements only.
                        TipoDocFiscal = "INUTNFE"
                    ElseIf XDoc.GetElementsByTagName("cteProc").Count = 1 Or XDoc.GetElementsByTagName("procCTe").Count = 1 Then
                        ' Two wrapper names lead here, and cteOSProc in the next test also maps to
                        ' CTE, so all three share the single CT-e branch.
                        TipoDocFiscal = "CTE"
                    ElseIf XDoc.GetElementsByTagName("cteOSProc").Count = 1 Then
                        TipoDocFiscal = "CTE"
                    ElseIf XDoc.GetElementsByTagName("CFe").Count >= 1 Or XDoc.GetElementsByTagName("CFeCanc").Count >= 1 Then
                        ' Counts above one mean a batch to split. Exactly one CFe, or one CFe
                        ' together with one CFeCanc, takes the single-document path below instead.
                        If XDoc.GetElementsByTagName("CFe").Count > 1 Or XDoc.GetElementsByTagName("CFeCanc").Count > 1 Then
                            Dim TipoCFeSat As String = ""
                            Dim ConteudoCfeSat As String = ""
                            Dim TagIdCFE As String = ""
                            Dim ArquivoEspelho As String = ""
                            ' In directory mode the items go to the inbox root even when the batch
                            ' sat in a subfolder; the restart scans every level anyway.
                            Dim PastaEspelho As String = PathCaixaEntradaUpload
                            If Not System.IO.Directory.Exists(PastaEspelho) Then PastaEspelho = System.IO.Path.GetDirectoryName(m_File)
                            ' If the batch has neither wrapper, TipoCFeSat stays empty and
                            ' GetElementsByTagName("") matches nothing. No item file is written,
                            ' and the batch file is still filed as a structure error.
                            If XDoc.GetElementsByTagName("LoteCFe").Count >= 1 Then
                                ' LoteCFe is tested first, so a file holding both wrappers is
                                ' split as sales.
                                TipoCFeSat = "CFe"
                            ElseIf XDoc.GetElementsByTagName("LoteCFeCanc").Count >= 1 Then
                                TipoCFeSat = "CFeCanc"
                            End If
                            ' The count logged is of CFe elements whatever TipoCFeSat is, so it
                            ' need not match the number of items written for a cancellation batch.
                            Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, "Detectado que Arquivo é Lote de SAT do Tipo: " & TipoCFeSat & " com a seguinte Qtde de XMLs dentro: " & XDoc.GetElementsByTagName("CFe").Count, ArquivoLogOperacao)
                            ' GetElementsByTagName returns matches at any depth in document order,
                            ' so the item numbers used in fallback names follow the items' order
                            ' in the file.
                            Dim ListagemItens As XmlNodeList = XDoc.GetElementsByTagName(TipoCFeSat)
                            ' An empty list gives an upper bound of -1, so no item file is written
                            ' and ReprocessarXMLSAT is not set.
                            For ItensSAT As Integer = 0 To (ListagemItens.Count - 1)
                                ' Each item becomes a file whose root is always <CFe>, even for
                                ' CFeCanc items, built from the item's InnerXml. Attributes on the
                                ' item element itself are not carried over. With a single CFe in
                                ' the file, the next pass classifies it as SAT.
                                ConteudoCfeSat = "<?xml version=""1.0"" encoding=""UTF-8""?>"
                                ConteudoCfeSat = ConteudoCfeSat & "<CFe>"
                                ConteudoCfeSat = ConteudoCfeSat & ListagemItens.Item(ItensSAT).InnerXml
                                ConteudoCfeSat = ConteudoCfeSat & "</CFe>"

                                ' Cleared for each item so an Id read for the previous item is not
                                ' reused.
                                TagIdCFE = ""
                                Try
                                    ' The file is named after the Id attribute of the item's first
                                    ' child. Any failure here, such as no child or no Id
                                    ' attribute, falls back to CF_ plus the batch file's position
                                    ' in the list and the item's position in the batch.
                                    TagIdCFE = ListagemItens.Item(ItensSAT).ChildNodes(0).Attributes("Id").InnerText
                                    ' GetInvalidFileNameChars lists the characters Windows rejects
                                    ' in a file name. Example: in the third listed file, a second
                                    ' item whose Id contains a slash is written as CF_3_2.xml.
                                    If TagIdCFE.IndexOfAny(System.IO.Path.GetInvalidFileNameChars()) >= 0 Then
                                        ArquivoEspelho = PastaEspelho & "\CF_" & (i + 1) & "_" & (ItensSAT + 1) & ".xml"
                                    Else
                                        ' Two items with the same Id map to one path, and
                                        ' WriteAllText replaces the earlier file with the later
                                        ' one. An existing inbox file of that name is replaced the
                                        ' same way.
                                        ArquivoEspelho = PastaEspelho & "\" & TagIdCFE & ".xml"
                                    End If
                                Catch ex As Exception
                                    ArquivoEspelho = PastaEspelho & "\CF_" & (i + 1) & "_" & (ItensSAT + 1) & ".xml"
                                End Try

                                Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, "Desmembrado Lote para Arquivo: " & ArquivoEspelho, ArquivoLogOperacao)

                                Try
                                    ' Written into the inbox root so the restart scan picks it up;
                                    ' a single processed file has its items written to its folder.
                                    ' WriteAllText without an encoding writes UTF-8 without a
                                    ' byte-order mark, which matches the declaration added above.
                                    ' A failed write is only logged, and the batch file itself is
                                    ' still filed and deleted.
                                    System.IO.File.WriteAllText(ArquivoEspelho, ConteudoCfeSat)
                                    ' Writing any one item is enough to trigger the restart once
                                    ' this pass ends.
                                    ReprocessarXMLSAT = True
                                Catch ex As Exception
                                    ' The write error is logged under the batch file's name.
                                    ' ReprocessarXMLSAT keeps whatever value earlier items in this
                                    ' batch or earlier batches gave it.
                                    Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, "Erro ao desmembrar Arquivo: " & ex.Message, ArquivoLogOperacao)
                                End Try
                            Next

                            ' The batch file itself goes to ESTRUTURA and is deleted, while its
                            ' items remain as separate inbox files. ReprocessarXMLSAT now stays
                            ' True for the rest of the pass, which suppresses the "Arquivo Não
                            ' Processado" log line for every later error in this pass.
                            CaixaEntradaValida = "E"
                            ' Both codes are "E", so the batch copy lands in ESTRUTURA after its
                            ' items have been written out as separate files.
                            MotivoRejeicao = "E"
                            GoTo FimProcessamento
                        Else
                            ' A wrapper holding a single item is unwrapped so the item becomes the
                            ' document root for SATLido. If the wrapper holds more than one
                            ' element, LoadXml throws on multiple roots and the Catch below takes
                            ' over.
                            If XDoc.GetElementsByTagName("LoteCFe").Count >= 1 Then
                                Dim NodeListCfe As XmlNodeList = XDoc.GetElementsByTagName("LoteCFe")
                                XDoc.LoadXml(NodeListCfe.Item(0).InnerXml)
                            ElseIf XDoc.GetElementsByTagName("LoteCFeCanc").Count >= 1 Then
                                Dim NodeListCfeCanc As XmlNodeList = XDoc.GetElementsByTagName("LoteCFeCanc")
                                XDoc.LoadXml(NodeListCfeCanc.Item(0).InnerXml)
                            End If
                        End If
                        ' Reached for both unwrapped and bare single CFe documents. The batch path
                        ' has already left for FimProcessamento with TipoDocFiscal empty, so a
                        ' batch does not count toward the run limit.
                        TipoDocFiscal = "SAT"
                    Else
                        ' Caught by the Catch below, so a file of unrecognized type also goes
                        ' through the UTF-8 rewrite once before being filed under ESTRUTURA.
                        Throw New System.Exception("XML Lido Não Possui os namespaces da NF-e, CT-e (www.portalfiscal.inf.br) ou CFe (SAT)")
                    End If
                Catch ex As Exception
                    ' The message is logged before the rewrite is tried, so a file that then loads
                    ' still leaves this error in the log and in AchouEmProcessamento.
                    AchouEmProcessamento = "Erro - XML tem problemas na estrutura e será tentado fazer a leitura como arquivo Texto."
                    AchouEmProcessamento = AchouEmProcessamento & " - " & ex.Message
                    Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, AchouEmProcessamento, ArquivoLogOperacao)
                    Try
                        ' A failure after the rewrite ends the retry here, so the retry cannot
                        ' loop.
                        If EncodingConvertido = True Then
                            ' Throwing inside this inner Try sends control straight to the Catch
                            ' below it, which files the document under ESTRUTURA.
                            Throw New Exception("Sem possibilidade de Conversão pra UTF-8")
                        End If
                        ' ReadAllText honours a byte-order mark and otherwise decodes as UTF-8;
                        ' bytes that are not valid UTF-8 are read as Latin-1 instead, so accented
                        ' text keeps its characters. LoadXml on a string ignores the encoding
                        ' named in the declaration. If this parse throws, the file on disk is not
                        ' rewritten.
                        Dim sXMLRaw As String
                        Try
                            sXMLRaw = File.ReadAllText(m_File, New UTF8Encoding(False, True))
                        Catch exUTF8 As DecoderFallbackException
                            ' DecoderFallbackException comes from the strict UTF8Encoding built
                            ' with throwOnInvalidBytes True. Any other read error, such as a
                            ' locked file, skips this fallback and reaches the Catch below, which
                            ' files the document under ESTRUTURA.
                            sXMLRaw = File.ReadAllText(m_File, Encoding.GetEncoding("ISO-8859-1"))
                        End Try
                        XDoc.LoadXml(sXMLRaw)
                        ' The inbox file is overwritten in place as UTF-8 with a byte-order mark.
                        ' Whichever folder it is later copied to receives these rewritten bytes,
                        ' not the bytes that arrived in the inbox.
                        File.WriteAllText(m_File, sXMLRaw, System.Text.Encoding.UTF8)
                        EncodingConvertido = True
                        ' Reloads from disk so every later step, including the raw CT-e reload,
                        ' sees the rewritten file.
                        GoTo Reprocessamento
                    Catch ex2 As Exception
                        ' Reached when the rewrite was already done once, when the file cannot be
                        ' read with either decoding, or when the decoded text still does not
                        ' parse.
                        AchouEmProcessamento = "Erro - XML tem problemas na estrutura e não foi possivel ler seu conteudo."
                        AchouEmProcessamento = AchouEmProcessamento & " - " & ex2.Message
                        Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, AchouEmProcessamento, ArquivoLogOperacao)
                        CaixaEntradaValida = "E"
                        MotivoRejeicao = "E"
                        GoTo FimProcessamento
                    End Try

                End Try

                ' Each type branch below reads the document with its own reader, picks one or two
                ' candidate inboxes, looks them up and uploads, and leaves CaixaEntradaValida and
                ' MotivoRejeicao for FimProcessamento.
                If TipoDocFiscal = "CTE" Then
                    ' A new reader per file, so no CT-e field carries over from the previous
                    ' document.
                    Dim CTELidobj As New CTELido
                    Try
                        ' CDATA openers are removed everywhere, but closers only in the form
                        ' "&tpAmb=1]]>", before CTELido reads the text.
                        CTELidobj.LeituraXML("", XDoc.InnerXml.Replace("<![CDATA[", "").Replace("&tpAmb=1]]>", ""))
                    Catch ex As Exception
                        ' A reader failure is treated as structural, and the copy goes to
                        ' ESTRUTURA.
                        AchouEmProcessamento = "Erro - XML tem problemas na estrutura e não foi possivel ler seu conteudo."
                        AchouEmProcessamento = AchouEmProcessamento & " - " & ex.Message
                        Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, AchouEmProcessamento, ArquivoLogOperacao)
                        CaixaEntradaValida = "E"
                        MotivoRejeicao = "E"
                        GoTo FimProcessamento
                    End Try

                    ' Together with ProcessarComoCTE, decides at ValidacaoFinalizada whether the
                    ' document counts as unknown.
                    Dim TentarEnviaComoCTe As Boolean = False
                    Dim CNPJTomador As String = ""
                    ' Set once the emitter stage is entered: after a successful lookup, or at once
                    ' when SubirViaRFDWS "S" skips the lookup.
                    Dim ProcessarComoCTE As Boolean = False
                    ' Saved before CaixaEntrada is reused for the tomador, so NFE_ENVIO can switch
                    ' back to the emitter.
                    Dim CaixaEntradaEmitente As String = ""

                    CaixaEntradaEmitente = CTELidobj.cteHeader.CNPJCPFEmitente
                    ' PapelTomador follows the toma code: 0 remetente, 1 expedidor, 2 recebedor, 3
                    ' destinatário, 4 other party. An empty code uses the other-party CNPJ when
                    ' one is present. Any other value leaves CNPJTomador empty.
                    If CTELidobj.cteHeader.PapelTomador = "0" Then
                        CNPJTomador = CTELidobj.cteHeader.CNPJCPFRemetente
                    ElseIf CTELidobj.cteHeader.PapelTomador = "1" Then
                        CNPJTomador = CTELidobj.cteHeader.CNPJCPFExpedidor
                    ElseIf CTELidobj.cteHeader.PapelTomador = "2" Then
                        CNPJTomador = CTELidobj.cteHeader.CNPJCPFRecebedor
                    ElseIf CTELidobj.cteHeader.PapelTomador = "3" Then
                        CNPJTomador = CTELidobj.cteHeader.CNPJCPFDestinatario
                    ElseIf CTELidobj.cteHeader.PapelTomador = "4" Then
                        CNPJTomador = CTELidobj.cteHeader.CNPJCPFTomadorOutros
                    ElseIf CTELidobj.cteHeader.PapelTomador = "" And CTELidobj.cteHeader.CNPJCPFTomadorOutros <> "" Then
                        CNPJTomador = CTELidobj.cteHeader.CNPJCPFTomadorOutros
                    End If

                    ' Without a tomador the file is filed under DESCONHECIDOS, and the emitter is
                    ' never tried.
                    If CNPJTomador.Trim.Length = 0 Then
                        ' Example: a toma code of 5, or an empty code with no other-party CNPJ,
                        ' leaves CNPJTomador empty and ends here.
                        AchouEmProcessamento = "ALERTA - XML Lido se for um CTE não foi Identificado o Tomador do Serviço."
                        Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, AchouEmProcessamento, ArquivoLogOperacao)
                        CaixaEntradaValida = "E"
                        MotivoRejeicao = "D"
                        GoTo FimProcessamento
                    End If

                    ' ArquivoRAW is the file as stored, CDATA included, not the stripped text
                    ' given to CTELido. An exception from this Load is not caught locally and ends
                    ' the loop through the outer Catch.
                    Dim xmlinterno As New XmlDocument
                    xmlinterno.Load(m_File)
                    Dim ArquivoMaiorMBytes As Boolean = False
                    ' With PreserveWhitespace at its default of False, InnerXml drops
                    ' insignificant whitespace, so the text sent is the markup without its
                    ' indentation rather than the exact bytes on disk.
                    Dim ArquivoRAW As String = xmlinterno.InnerXml
                    Dim XMLEnviadoAdiantado As String = ""

                    ' Only for the cancellation statuses 101 and 151 is the XML passed a second
                    ' time as XMLEnviadoAdiantado. Otherwise EnviaSQLCTeXML receives an empty
                    ' string there.
                    If CTELidobj.cteHeader.CodigoResposta = "101" Or CTELidobj.cteHeader.CodigoResposta = "151" Then
                        XMLEnviadoAdiantado = xmlinterno.InnerXml
                    End If

                    ' The document is released here; only the two strings taken from it are used
                    ' below.
                    xmlinterno = Nothing

                    ' A key absent from the XML reads as empty and fails the same 44-character
                    ' test.
                    If CTELidobj.cteHeader.ChaveAcessoCTE.Trim.Length <> 44 Then
                        ' CaixaEntrada is still empty at this point, because the tomador is
                        ' assigned only after these checks. The message therefore ends without a
                        ' CNPJ, and the error copy gets no CNPJ subfolder.
                        AchouEmProcessamento = "Erro - Chave de Acesso no XML não Localizado no XML ou então, possui Tamanho Inválido - Cliente Tomador: " & CaixaEntrada
                        Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, AchouEmProcessamento, ArquivoLogOperacao)
                        ' The rejection row is written with that empty inbox. A failure to write
                        ' it is only logged and does not change how the file is filed.
                        If GravarLOGFaltandoProtocolo(ConnectionStringDBCentralizador, CaixaEntrada, CTELidobj.cteHeader.CNPJCPFEmitente.Trim, CTELidobj.cteHeader.RazaoSocialEmitente, CTELidobj.cteHeader.NumeroCTE, CTELidobj.cteHeader.DataEmissao, CTELidobj.cteHeader.ChaveAcessoCTE, TipoDocFiscal, AchouEmProcessamento, Path, ArquivoLogOperacao) = False Then
                            Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, "Não Foi Possivel Gravar Tabela [RFDXMLRejeitados] no Centalizador, ArquivoLogOperacao", ArquivoLogOperacao)
                        End If
                        CaixaEntradaValida = "E"
                        MotivoRejeicao = "E"
                        GoTo FimProcessamento
                    End If

                    ' A production environment (tpAmb 1) and a protocol number are required unless
                    ' ExecucaoAdHoc is "S".
                    If (CTELidobj.cteHeader.AmbienteSubmetido.Trim <> "1" Or CTELidobj.cteHeader.ProtocoloSefaz.Trim.Length = 0) And ProcessarSomenteXMLNFE = "N" Then
                        ' Either condition fails the file. Example: tpAmb 2 with a protocol number
                        ' fails, and tpAmb 1 with an empty protocol number fails too.
                        AchouEmProcessamento = "Erro - XML do CTE não possui as Tags de Protocolo da SEFAZ OU AMBIENTE AUTORIZADOR NÃO FOI DE PRODUÇÃO - Cliente Tomador: " & CaixaEntrada
                        Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, AchouEmProcessamento, ArquivoLogOperacao)
                        If GravarLOGFaltandoProtocolo(ConnectionStringDBCentralizador, CaixaEntrada, CTELidobj.cteHeader.CNPJCPFEmitente.Trim, CTELidobj.cteHeader.RazaoSocialEmitente, CTELidobj.cteHeader.NumeroCTE, CTELidobj.cteHeader.DataEmissao, CTELidobj.cteHeader.ChaveAcessoCTE, TipoDocFiscal, AchouEmProcessamento, Path, ArquivoLogOperacao) = False Then
                            Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, "Não Foi Possivel Gravar Tabela [RFDXMLRejeitados] no Centalizador, ArquivoLogOperacao", ArquivoLogOperacao)
                        End If
                        CaixaEntradaValida = "E"
                        ' "P" shares the ESTRUTURA folder with "E", so the two codes lead to the
                        ' same place in FimProcessamento.
                        MotivoRejeicao = "P"
                        GoTo FimProcessamento
                    End If

                    ' Accepted cStat values: 100 and 150 authorized, 101 and 151 cancelled. This
                    ' test applies even when ExecucaoAdHoc is "S".
                    If CTELidobj.cteHeader.CodigoResposta.Trim <> "100" And CTELidobj.cteHeader.CodigoResposta.Trim <> "150" And CTELidobj.cteHeader.CodigoResposta.Trim <> "101" And CTELidobj.cteHeader.CodigoResposta.Trim <> "151" Then
                        ' The cStat read is trimmed, so " 100" passes. Any other code, including
                        ' an empty one, is rejected and recorded in RFDXMLRejeitados.
                        AchouEmProcessamento = "Erro - XML não Não Possui Status da SEFAZ Válido no Protocolo Válido (valor lido na tag cStat=" & CTELidobj.cteHeader.CodigoResposta.Trim & ") - Cliente Tomador: " & CaixaEntrada
                        Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, AchouEmProcessamento, ArquivoLogOperacao)
                        If GravarLOGFaltandoProtocolo(ConnectionStringDBCentralizador, CaixaEntrada, CTELidobj.cteHeader.CNPJCPFEmitente.Trim, CTELidobj.cteHeader.RazaoSocialEmitente, CTELidobj.cteHeader.NumeroCTE, CTELidobj.cteHeader.DataEmissao, CTELidobj.cteHeader.ChaveAcessoCTE, TipoDocFiscal, AchouEmProcessamento, Path, ArquivoLogOperacao) = False Then
                            Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, "Não Foi Possivel Gravar Tabela [RFDXMLRejeitados] no Centalizador, ArquivoLogOperacao", ArquivoLogOperacao)
                        End If
                        CaixaEntradaValida = "E"
                        MotivoRejeicao = "P"
                        GoTo FimProcessamento
                    End If

                    If ArquivoMaiorMBytes = True Then
                        AchouEmProcessamento = "Erro - XML Contem Caracteres de quebra de linha (Carriage Return ou LineFeed) e São Irregulares no Conteudo XML - Cliente Tomador: " & CaixaEntrada
                        Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, AchouEmProcessamento, ArquivoLogOperacao)
                        If GravarLOGFaltandoProtocolo(ConnectionStringDBCentralizador, CaixaEntrada, CTELidobj.cteHeader.CNPJCPFEmitente.Trim, CTELidobj.cteHeader.RazaoSocialEmitente, CTELidobj.cteHeader.NumeroCTE, CTELidobj.cteHeader.DataEmissao, CTELidobj.cteHeader.ChaveAcessoCTE, TipoDocFiscal, AchouEmProcessamento, Path, ArquivoLogOperacao) = False Then
                            Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, "Não Foi Possivel Gravar Tabela [RFDXMLRejeitados] no Centalizador, ArquivoLogOperacao", ArquivoLogOperacao)
                        End If
                        CaixaEntradaValida = "E"
                        MotivoRejeicao = "P"
                        GoTo FimProcessamento
                    End If

                    ArquivoPreviamenteEnviado = False
                    ' Starts as success. Each later rejection or hold overwrites it, so a path
                    ' that reaches FimProcessamento without doing so files the copy as sent.
                    CaixaEntradaValida = "S"
                    CaixaEntrada = CNPJTomador
                    ' Only a 14-character tomador (a CNPJ) is looked up. A CPF or any other length
                    ' goes straight to the emitter stage at NFE_ENVIO.
                    If CaixaEntrada.Trim.Length = 14 Then
                        ' With SubirViaRFDWS "S" no lookup is made, the maintenance flag is not
                        ' consulted, and the upload below goes straight to the web service.
                        If SubirViaRFDWS = "S" Then
                            Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, "SubirViaRFDWS = S, Ignorando Etapa de Identificando Centralizador da Caixa de Entrada como Tomador do Servido CTE", ArquivoLogOperacao)
                        Else
                            Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, "Identificando Centralizador da Caixa de Entrada como Tomador do Servido CTE", ArquivoLogOperacao)
                            ' On failure, maintenance keeps the file in the inbox, and any other
                            ' failure falls through to the emitter. After a success the
                            ' maintenance flag is still checked.
                            If TORROREXMonitorValidaCaixaEntrada.ValidaCaixaEntrada(BaseCentralizadorEmManutencao, False, True, False, CTELidobj.cteHeader.DataEmissao, Path, CaixaEntrada, "", False, ExecucaoAdHoc, IDServidorAPP, ArquivoPreviamenteEnviado, ArquivoLogOperacao, VersaoExecutavel, ServidorTelveza, Microcomputador, ConnectionStringDBCentralizador, ConnectionStringArcXML, ConnectionStringMYGASGER, IDCentralizador, TSPED, EmailDoCentralizador, NomeCentralizador, ServidorLocalCentralizador, PortaIP, EmailGerenciamentoDestinatario, NotificacaoEmail, EmailDoCliente, NomeDoCliente, TipoArmazenagemECF, UF, DataInicioEnvioXML, DataInicioEnvioECF, DataInicioEnvioNFCSAT, SistemaFiscalUsado, Chavereferenciada, UsuarioSefaz, SenhaSefaz, CategoriaUsuarioSefaz, SubirSefaz, AssinanteTrial, TipoDocFiscal, RodandoLocalmenteTelveza) = False Then
                                ' The flag is read right after the lookup, so the value it holds
                                ' then decides between keeping the file and trying the emitter.
                                If BaseCentralizadorEmManutencao = True Then
                                    CaixaEntradaValida = "C"
                                    GoTo FimProcessamento
                                Else
                                    ' After a UTF-8 rewrite, AchouEmProcessamento still holds the
                                    ' load error, and that text is appended to this alert;
                                    ' otherwise nothing is appended.
                                    Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, "ALERTA - O erro acima se refere a tentativa de validação do CNPJ do Tomador. Será tentado a validação do CNPJ do emitente..." & AchouEmProcessamento, ArquivoLogOperacao)
                                    GoTo NFE_ENVIO
                                End If
                            Else
                                If BaseCentralizadorEmManutencao = True Then
                                    CaixaEntradaValida = "C"
                                    GoTo FimProcessamento
                                End If
                            End If
                        End If

                        Try
                            ' Set before the upload, so it records that the tomador was validated
                            ' even if the upload then jumps to NFE_ENVIO.
                            TentarEnviaComoCTe = True
                            ' Cleared right before the upload, so a True left over from the lookup
                            ' does not by itself keep the file in the inbox.
                            ArquivoPreviamenteEnviado = False

                            If SubirViaRFDWS = "S" Then
                                Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, "Subindo Arquivo Via RFDWS", ArquivoLogOperacao)

                                ' The payload is the stored XML text; the envelope built below
                                ' carries the routing data.
                                Dim campos As String = ArquivoRAW
                                Dim respostaRetornada As String = ""
                                Dim mensagemRetornada As String = ""
                                Dim xmlRetornado As XmlDocument
                                Dim mensagemErroRFDWS As String
                                Dim parametroEntrada As String
                                ' The fixed literal goes into the envelope's Credencial block as
                                ' CodigoAcesso, replacing any earlier value.
                                Chavereferenciada = "CODIGO_DE_ACESSO"
                                ' Path is the bare file name, and the CT-e key supplies both
                                ' ChaveAcessoXML and, from its characters 21–22, the Modelo
                                ' element.
                                parametroEntrada = MontarParametroEntradaXML(IDCentralizador, CaixaEntrada, Chavereferenciada, Path, CTELidobj.cteHeader.ChaveAcessoCTE)
                                ' A new service object per upload; nothing is kept between calls.
                                Dim wsTORROREX As New RalvaNia.RFDWS.RFDWS

                                ' Executar returning False, a reply that is not XML, or a reply
                                ' without a mensagemErro element all raise an exception. The Catch
                                ' turns that into "C", so the file is kept for the next run.
                                If wsTORROREX.Executar(parametroEntrada, campos, respostaRetornada, mensagemRetornada) = False Then
                                    Throw New System.Exception("Erro na Comunicação com o RFDWS: Retornado valor FALSE")
                                End If

                                xmlRetornado = New XmlDocument
                                xmlRetornado.LoadXml(respostaRetornada)
                                mensagemErroRFDWS = xmlRetornado.GetElementsByTagName("mensagemErro")(0).InnerText.Trim
                                ' An empty mensagemErro is taken as success, and the tomador stage
                                ' ends normally.
                                If mensagemErroRFDWS.Trim.Length <> 0 Then
                                    ' A credential error, matched without regard to case, sends
                                    ' the file to the emitter stage instead of failing it.
                                    If mensagemErroRFDWS.ToUpper.IndexOf("credencial".ToUpper) >= 0 Then
                                        GoTo NFE_ENVIO
                                    Else
                                        ' Any other service message becomes the exception text
                                        ' logged by the Catch below.
                                        Throw New System.Exception(mensagemErroRFDWS)
                                    End If
                                End If
                            Else
                                ' yyyyMMdd strings have a fixed width, so comparing them as
                                ' strings gives date order. A date CDate cannot convert, including
                                ' an empty DataInicioEnvioXML, throws, and the Catch keeps the
                                ' file in the inbox. Unlike NF-e, an early date under the tomador
                                ' rejects the file instead of trying the emitter.
                                If Format(CDate(CTELidobj.cteHeader.DataEmissao), "yyyyMMdd") < Format(CDate(DataInicioEnvioXML), "yyyyMMdd") Then
                                    ' The dates in this message are shown day-first, while the
                                    ' comparison above used yyyyMMdd.
                                    AchouEmProcessamento = "Erro - Data Emissao XML (CTE) Inferior ao Limite Inicial da Data de Contratação dos Serviços que é: " & Format(CDate(DataInicioEnvioXML), "dd/MM/yyyy") & " - CaixaEntrada = " & CaixaEntrada & "-" & NomeDoCliente
                                    Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, AchouEmProcessamento, ArquivoLogOperacao)
                                    CaixaEntradaValida = "E"
                                    MotivoRejeicao = "E"
                                    GoTo FimProcessamento
                                End If

                                ' Any exception it raises lands in the Catch below and keeps the
                                ' file for a retry. A normal return ends the tomador stage.
                                Funcoes.EnviaSQLCTeXML(ConnectionStringDBCentralizador, _
                                                       ConnectionStringMYGASGER, _
                                                       ConnectionStringArcXML, _
                                                       ArquivoLogOperacao, _
                                                       Path, _
                                                       CaixaEntrada, _
                                                       CTELidobj.cteHeader, _
                                                       ArquivoRAW, _
                                                       XMLEnviadoAdiantado, _
                                                       ArquivoPreviamenteEnviado, _
                                                       IDCentralizador, _
                                                       TSPED, _
                                                       False, _
                                                       GuardarXmlRepositorioSomente)
                            End If
                        Catch ex As Exception
                            ' Upload failures are treated as temporary: "C" keeps the file in the
                            ' inbox so it is retried.
                            Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, "Erro - no Envio do XML do CTE ao Centralizador: " & ex.Message, ArquivoLogOperacao)
                            CaixaEntradaValida = "C"
                            MotivoRejeicao = ""
                            GoTo FimProcessamento
                        End Try
                    End If
' Reached both after a successful tomador upload and as the fallback from it. A CT-e whose tomador
' and emitter are both subscribers is therefore uploaded under each.
NFE_ENVIO:
                    ' From here on, the log lines, the uploads and any error or backup subfolder
                    ' use the emitter CNPJ, even after a successful tomador upload.
                    CaixaEntrada = CaixaEntradaEmitente

                    If SubirViaRFDWS = "S" Then
                        Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, "SubirViaRFDWS = S, Ignorando Etapa de Identificando Centralizador da Caixa de Entrada como Emitente do Servido CTE", ArquivoLogOperacao)
                    Else
                        Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, "Identificando Centralizador da Caixa de Entrada como Emitente do CTE", ArquivoLogOperacao)
                        ' An emitter that fails validation skips the upload. ValidacaoFinalizada
                        ' then decides whether the file counts as unknown.
                        If TORROREXMonitorValidaCaixaEntrada.ValidaCaixaEntrada(BaseCentralizadorEmManutencao, False, True, False, CTELidobj.cteHeader.DataEmissao, Path, CaixaEntrada, "", False, ExecucaoAdHoc, IDServidorAPP, ArquivoPreviamenteEnviado, ArquivoLogOperacao, VersaoExecutavel, ServidorTelveza, Microcomputador, ConnectionStringDBCentralizador, ConnectionStringArcXML, ConnectionStringMYGASGER, IDCentralizador, TSPED, EmailDoCentralizador, NomeCentralizador, ServidorLocalCentralizador, PortaIP, EmailGerenciamentoDestinatario, NotificacaoEmail, EmailDoCliente, NomeDoCliente, TipoArmazenagemECF, UF, DataInicioEnvioXML, DataInicioEnvioECF, DataInicioEnvioNFCSAT, SistemaFiscalUsado, Chavereferenciada, UsuarioSefaz, SenhaSefaz, CategoriaUsuarioSefaz, SubirSefaz, AssinanteTrial, TipoDocFiscal, RodandoLocalmenteTelveza) = False Then
                            GoTo ValidacaoFinalizada
                        End If
                        ' A maintenance flag raised by the emitter lookup holds the file even when
                        ' the tomador upload already went through, so a later run reads the file
                        ' again.
                        If BaseCentralizadorEmManutencao = True Then
                            CaixaEntradaValida = "C"
                            GoTo FimProcessamento
                        End If
                    End If

                    Try
                        ' Marks that the emitter stage was entered; with SubirViaRFDWS "S" this
                        ' happens without any lookup.
                        ProcessarComoCTE = True
                        ArquivoPreviamenteEnviado = False

                        If SubirViaRFDWS = "S" Then
                            Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, "Subindo Arquivo Via RFDWS", ArquivoLogOperacao)

                            ' Same request as at the tomador stage, now sent under the emitter's
                            ' CNPJ.
                            Dim campos As String = ArquivoRAW
                            Dim respostaRetornada As String = ""
                            Dim mensagemRetornada As String = ""
                            Dim xmlRetornado As XmlDocument
                            Dim mensagemErroRFDWS As String
                            Dim parametroEntrada As String
                            Chavereferenciada = "CODIGO_DE_ACESSO"
                            parametroEntrada = MontarParametroEntradaXML(IDCentralizador, CaixaEntrada, Chavereferenciada, Path, CTELidobj.cteHeader.ChaveAcessoCTE)
                            Dim wsTORROREX As New RalvaNia.RFDWS.RFDWS

                            If wsTORROREX.Executar(parametroEntrada, campos, respostaRetornada, mensagemRetornada) = False Then
                                Throw New System.Exception("Erro na Comunicação com o RFDWS: Retornado valor FALSE")
                            End If

                            xmlRetornado = New XmlDocument
                            xmlRetornado.LoadXml(respostaRetornada)
                            ' At the emitter stage a credential error is thrown instead of
                            ' redirected, so the file is kept as "C".
                            mensagemErroRFDWS = xmlRetornado.GetElementsByTagName("mensagemErro")(0).InnerText.Trim
                            If mensagemErroRFDWS.Trim.Length <> 0 Then
                                Throw New System.Exception(mensagemErroRFDWS)
                            End If
                        Else
                            ' At the emitter stage an early date files the copy under ESTRUTURA,
                            ' even when the tomador upload has already succeeded.
                            If Format(CDate(CTELidobj.cteHeader.DataEmissao), "yyyyMMdd") < Format(CDate(DataInicioEnvioXML), "yyyyMMdd") Then
                                AchouEmProcessamento = "Erro - Data Emissao XML (CTE) Inferior ao Limite Inicial da Data de Contratação dos Serviços que é: " & Format(CDate(DataInicioEnvioXML), "dd/MM/yyyy") & " - CaixaEntrada = " & CaixaEntrada & "-" & NomeDoCliente
                                Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, AchouEmProcessamento, ArquivoLogOperacao)
                                CaixaEntradaValida = "E"
                                MotivoRejeicao = "E"
                                GoTo FimProcessamento
                            End If

                            ' Same header and stored XML as the tomador stage; only CaixaEntrada
                            ' differs.
                            Funcoes.EnviaSQLCTeXML(ConnectionStringDBCentralizador, _
                                                   ConnectionStringMYGASGER, _
                                                   ConnectionStringArcXML, _
                                                   ArquivoLogOperacao, _
                                                   Path, _
                                                   CaixaEntrada, _
                                                   CTELidobj.cteHeader, _
                                                   ArquivoRAW, _
                                                   XMLEnviadoAdiantado, _
                                                   ArquivoPreviamenteEnviado, _
                                                   IDCentralizador, _
                                                   TSPED, _
                                                   False, _
                                                   GuardarXmlRepositorioSomente)
                        End If
                    Catch ex As Exception
                        ' The message text matches the tomador stage, so the inbox CNPJ on the log
                        ' line is what tells the two stages apart.
                        Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, "Erro - no Envio do XML do CTE ao Centralizador: " & ex.Message, ArquivoLogOperacao)
                        CaixaEntradaValida = "C"
                        MotivoRejeicao = ""
                        GoTo FimProcessamento
                    End Try

ValidacaoFinalizada:
                    ' Releases the reader; no CT-e field is read after this point except the two
                    ' saved CNPJs.
                    CTELidobj = Nothing
                    ' The file counts as unknown only when neither stage got as far as an upload
                    ' attempt. A file uploaded under the tomador stays "S" even when the emitter
                    ' is not a subscriber.
                    If ProcessarComoCTE = False And TentarEnviaComoCTe = False Then
                        ' The only place the CT-e branch raises ChaveApocrifa: neither stage
                        ' reached an upload.
                        ChaveApocrifa = True
                        ' The alert names both CNPJs, since CaixaEntrada at this point holds only
                        ' the emitter.
                        Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, "ALERTA - Não Foi Possivel Validar Como Caixa de Entrada o Emitente: " & CaixaEntradaEmitente & " e o Tomador: " & CNPJTomador, ArquivoLogOperacao)
                        CaixaEntradaValida = "E"
                        MotivoRejeicao = "D"
                        GoTo FimProcessamento
                    End If

                    ' Success path: CaixaEntradaValida is still "S" from before the tomador stage.
                    GoTo FimProcessamento
                ElseIf TipoDocFiscal = "SAT" Then
                    ' A SAT document has a single candidate inbox, the emitter, so there is no
                    ' fallback stage.
                    Dim SATLidobj As New SATLido
                    Try
                        ' Every "]]>" is stripped along with the CDATA openers before SATLido
                        ' reads the text.
                        SATLidobj.LeituraXML("", XDoc.InnerXml.Replace("<![CDATA[", "").Replace("]]>", ""))
                    Catch ex As Exception
                        ' The message names PathErros, but the copy itself happens at
                        ' FimProcessamento, and only when PathErros is not empty.
                        AchouEmProcessamento = "Erro - XML do SAT tem problemas na estrutura e foi movido para a Pasta de Erro no Servidor (" & PathErros & ")"
                        AchouEmProcessamento = AchouEmProcessamento & " - " & ex.Message
                        Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, AchouEmProcessamento, ArquivoLogOperacao)
                        CaixaEntradaValida = "E"
                        MotivoRejeicao = "E"
                        GoTo FimProcessamento
                    End Try

                    ' SATLido places the emitter CNPJ in nfeHeader.CaixaEntrada, and that CNPJ
                    ' becomes the inbox below.
                    If SATLidobj.nfeHeader.CaixaEntrada.Trim.Length = 0 Then
                        ' Checked first, so the key checks below can name the emitter in their
                        ' messages.
                        AchouEmProcessamento = "Erro - XML SAT não é um Arquivo Válido de NFE e não Identificado a Tag do Emitente"
                        Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, AchouEmProcessamento, ArquivoLogOperacao)
                        CaixaEntradaValida = "E"
                        MotivoRejeicao = "E"
                        GoTo FimProcessamento
                    End If

                    ' An empty key and a wrong-length key are reported with different messages,
                    ' yet both go to ESTRUTURA.
                    If SATLidobj.nfeHeader.ChaveAcessoNFE.Trim.Length = 0 Then
                        AchouEmProcessamento = "Erro - Chave de Acesso do XML SAT não Localizada Dentro do XML. Possivelmente Sem Protocolo. Emitente:" & SATLidobj.nfeHeader.CaixaEntrada
                        Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, AchouEmProcessamento, ArquivoLogOperacao)
                        CaixaEntradaValida = "E"
                        MotivoRejeicao = "E"
                        GoTo FimProcessamento
                    End If

                    If SATLidobj.nfeHeader.ChaveAcessoNFE.Trim.Length <> 44 Then
                        AchouEmProcessamento = "Erro - Chave de Acesso no XML SAT Possui Tamanho Inválido - Emitente: " & SATLidobj.nfeHeader.CaixaEntrada
                        Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, AchouEmProcessamento, ArquivoLogOperacao)
                        CaixaEntradaValida = "E"
                        MotivoRejeicao = "E"
                        GoTo FimProcessamento
                    End If

                    ' The file is rejected only when tpAmb is not 1 and Status is not 7, so
                    ' cancellations (Status 7) pass whatever their environment. ExecucaoAdHoc "S"
                    ' does not relax this test.
                    If SATLidobj.nfeHeader.AmbienteSubmetido.Trim <> "1" And SATLidobj.nfeHeader.Status <> "7" Then
                        AchouEmProcessamento = "Erro -  AMBIENTE AUTORIZADOR DO XML DO SAT NÃO FOI DE PRODUÇÃO"
                        Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, AchouEmProcessamento, ArquivoLogOperacao)
                        CaixaEntradaValida = "E"
                        MotivoRejeicao = "P"
                        GoTo FimProcessamento
                    End If

                    ArquivoPreviamenteEnviado = False
                    CaixaEntradaValida = "S"
                    ' CaixaEntrada is assigned only after the checks above, so their error copies
                    ' get no CNPJ subfolder.
                    CaixaEntrada = SATLidobj.nfeHeader.CaixaEntrada
                    If SubirViaRFDWS = "S" Then
                        Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, "SubirViaRFDWS = S, Ignorando Etapa de Identificando Centralizador da Caixa de Entrada como Emitente do SAT", ArquivoLogOperacao)
                    Else
                        Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, "Identificando Centralizador da Caixa de Entrada como Emitente do SAT", ArquivoLogOperacao)
                        ' The third and fourth flags are False and True, the pattern the
                        ' inutilization branch passes for model 65, and the date passed is
                        ' SATLido's DataEmissao.
                        If TORROREXMonitorValidaCaixaEntrada.ValidaCaixaEntrada(BaseCentralizadorEmManutencao, False, False, True, SATLidobj.nfeHeader.DataEmissao, Path, CaixaEntrada, "", False, ExecucaoAdHoc, IDServidorAPP, ArquivoPreviamenteEnviado, ArquivoLogOperacao, VersaoExecutavel, ServidorTelveza, Microcomputador, ConnectionStringDBCentralizador, ConnectionStringArcXML, ConnectionStringMYGASGER, IDCentralizador, TSPED, EmailDoCentralizador, NomeCentralizador, ServidorLocalCentralizador, PortaIP, EmailGerenciamentoDestinatario, NotificacaoEmail, EmailDoCliente, NomeDoCliente, TipoArmazenagemECF, UF, DataInicioEnvioXML, DataInicioEnvioECF, DataInicioEnvioNFCSAT, SistemaFiscalUsado, Chavereferenciada, UsuarioSefaz, SenhaSefaz, CategoriaUsuarioSefaz, SubirSefaz, AssinanteTrial, TipoDocFiscal, RodandoLocalmenteTelveza) = False Then
                            ' Maintenance holds the file. Any other failure has no second
                            ' candidate, so the file is filed as an error.
                            If BaseCentralizadorEmManutencao = True Then
                                CaixaEntradaValida = "C"
                                GoTo FimProcessamento
                            Else
                                ' MotivoRejeicao is still empty here, so FimProcessamento copies
                                ' the file to the root of PathErros (or its CNPJ subfolder), not
                                ' to ESTRUTURA or DESCONHECIDOS.
                                ChaveApocrifa = True
                                Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, "Erro - O erro acima se refere a tentativa de validação do CNPJ como Emitente: " & AchouEmProcessamento, ArquivoLogOperacao)
                                CaixaEntradaValida = "E"
                                GoTo FimProcessamento
                            End If
                        Else
                            If BaseCentralizadorEmManutencao = True Then
                                CaixaEntradaValida = "C"
                                GoTo FimProcessamento
                            End If

                            ' A cancellation is uploaded only after the sale it cancels is in the
                            ' database and was recorded at least 10 minutes earlier; otherwise the
                            ' file stays in the inbox. Example: a sale recorded at 10:00 and a
                            ' cancellation read at 10:07 gives 7, so the file waits; read at 10:12
                            ' it gives 12 and goes ahead. An empty DataHoraGravacaoChecar skips
                            ' the wait.
                            If SATLidobj.nfeHeader.Status = "7" Then
                                ' This wait applies only when a lookup ran; with SubirViaRFDWS "S"
                                ' a cancellation is sent without it.
                                Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, "XML SAT de Cancelamento. Detectando se o XML SAT da Venda Ja Se encontra no GDFE para ser Cancelado.", ArquivoLogOperacao)
                                ' Receives the sale's recording time from VerificaCFeJaInserido.
                                ' When it comes back empty the wait below is skipped.
                                Dim DataHoraGravacaoChecar As String = ""
                                If Funcoes.VerificaCFeJaInserido(ConnectionStringDBCentralizador, CaixaEntrada, SATLidobj.nfeHeader.ChaveAcessoNFE, DataHoraGravacaoChecar) = False Then
                                    AchouEmProcessamento = "ALERTA - XML do SAT de Cancelamento - XML do SAT ainda não se encontra no Database para ser Cancelado. Chave de Acesso NFE: " & SATLidobj.nfeHeader.ChaveAcessoNFE
                                    Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, AchouEmProcessamento, ArquivoLogOperacao)
                                    CaixaEntradaValida = "C"
                                    ' Kept in the inbox so a later run retries the cancellation
                                    ' once the sale has been loaded.
                                    MotivoRejeicao = ""
                                    GoTo FimProcessamento
                                Else
                                    Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, "XML SAT de Cancelamento. Foi detecatado o XML SAT da Venda Subido em: " & DataHoraGravacaoChecar, ArquivoLogOperacao)
                                    If DataHoraGravacaoChecar.Trim.Length <> 0 Then
                                        ' CDate reads the recording time with the current culture.
                                        ' A recording time later than Now gives a negative
                                        ' difference, which is below 10, so the file is held.
                                        If DateDiff(DateInterval.Minute, CDate(DataHoraGravacaoChecar), Now) < 10 Then
                                            AchouEmProcessamento = "ALERTA - XML do SAT de Cancelamento - XML do SAT se encontra no Database porem DataHoraGravacao é inferior a 10 minutos - Chave de Acesso NFE: " & SATLidobj.nfeHeader.ChaveAcessoNFE
                                            Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, AchouEmProcessamento, ArquivoLogOperacao)
                                            CaixaEntradaValida = "C"
                                            MotivoRejeicao = ""
                                            GoTo FimProcessamento
                                        End If
                                    End If
                                End If
                            End If

                        End If
                    End If

                    Try
                        ArquivoPreviamenteEnviado = False

                        If SubirViaRFDWS = "S" Then
                            Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, "Subindo Arquivo Via RFDWS", ArquivoLogOperacao)

                            ' The payload is SATLido's ConteudoXMLCanc value, taken for sales and
                            ' cancellations alike.
                            Dim campos As String = SATLidobj.nfeHeader.ConteudoXMLCanc
                            Dim respostaRetornada As String = ""
                            Dim mensagemRetornada As String = ""
                            Dim xmlRetornado As XmlDocument
                            Dim mensagemErroRFDWS As String
                            Dim parametroEntrada As String
                            Chavereferenciada = "CODIGO_DE_ACESSO"
                            ' The SAT access key supplies ChaveAcessoXML and, from its characters
                            ' 21–22, the Modelo element.
                            parametroEntrada = MontarParametroEntradaXML(IDCentralizador, CaixaEntrada, Chavereferenciada, Path, SATLidobj.nfeHeader.ChaveAcessoNFE)
                            Dim wsTORROREX As New RalvaNia.RFDWS.RFDWS

                            If wsTORROREX.Executar(parametroEntrada, campos, respostaRetornada, mensagemRetornada) = False Then
                                Throw New System.Exception("Erro na Comunicação com o RFDWS: Retornado valor FALSE")
                            End If

                            xmlRetornado = New XmlDocument
                            xmlRetornado.LoadXml(respostaRetornada)
                            mensagemErroRFDWS = xmlRetornado.GetElementsByTagName("mensagemErro")(0).InnerText.Trim
                            If mensagemErroRFDWS.Trim.Length <> 0 Then
                                Throw New System.Exception(mensagemErroRFDWS)
                            End If
                        Else
                            ' SAT checks against DataInicioEnvioNFCSAT, not DataInicioEnvioXML,
                            ' and an early date is filed as "P" under ESTRUTURA.
                            If Format(CDate(SATLidobj.nfeHeader.DataEmissao), "yyyyMMdd") < Format(CDate(DataInicioEnvioNFCSAT), "yyyyMMdd") Then
                                AchouEmProcessamento = "Erro - Data Emissao XML Inferior ao Limite Inicial da Data de Contratação dos Serviços para SAT/ECF que é: " & Format(CDate(DataInicioEnvioNFCSAT), "dd/MM/yyyy") & " - CaixaEntrada = " & CaixaEntrada & "-" & NomeDoCliente
                                Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, AchouEmProcessamento, ArquivoLogOperacao)
                                CaixaEntradaValida = "E"
                                ' "P" here, where the CT-e and NF-e emitter stages use "E" for the
                                ' same test; both codes lead to ESTRUTURA.
                                MotivoRejeicao = "P"
                                GoTo FimProcessamento
                            End If

                            ' Receives the header and item table SATLido built. An exception goes
                            ' to the Catch below and keeps the file in the inbox.
                            Funcoes.EnviaSQLSATXML(ConnectionStringDBCentralizador, _
                                                   ConnectionStringMYGASGER, _
                                                   ConnectionStringArcXML, _
                                                   ArquivoLogOperacao, _
                                                   Path, _
                                                   CaixaEntrada, _
                                                   SATLidobj.nfeHeader, _
                                                   SATLidobj.tabItens, _
                                                   ArquivoPreviamenteEnviado, _
                                                   ExecucaoAdHoc, _
                                                   IDCentralizador, _
                                                   TSPED, _
                                                   False, _
                                                   GuardarXmlRepositorioSomente)
                        End If
                    Catch ex As Exception
                        Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, "Erro - Envio Registros do Destinatario/Remetente ao Centralizador: " & ex.Message, ArquivoLogOperacao)
                        CaixaEntradaValida = "C"
                        MotivoRejeicao = ""
                        GoTo FimProcessamento
                    End Try

                    GoTo FimProcessamento
                ElseIf TipoDocFiscal = "INUTNFE" Then
                    ' The NF-e reader object serves here only as a holder. Its LeituraXML is not
                    ' called; the fields are filled straight from the XML below.
                    Dim NFELidoObj As New NFELida
                    ' Two layouts are read. Either infInut sits directly under the first
                    ' retInutNFe, or it is taken from the last retInutNFe in the file.
                    If XDoc.GetElementsByTagName("retInutNFe")(0).Item("infInut") Is Nothing Then
                        Dim retInutNFe As XmlNodeList = XDoc.GetElementsByTagName("retInutNFe")
                        Try
                            ' Item by name returns the first child element with that name, or
                            ' Nothing, so a missing infInut or CNPJ throws here and the file goes
                            ' to ESTRUTURA.
                            CaixaEntrada = retInutNFe.Item(retInutNFe.Count - 1).Item("infInut").Item("CNPJ").InnerText
                        Catch ex As Exception
                            AchouEmProcessamento = "Erro - XML Inutilizado com estrutura inválida."
                            Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, AchouEmProcessamento, ArquivoLogOperacao)
                            CaixaEntradaValida = "E"
                            MotivoRejeicao = "E"
                            GoTo FimProcessamento
                        End Try
                        ' CaixaEntrada doubles as the emitter CNPJ in the header, and both the
                        ' lookup and the inutilization upload use it.
                        NFELidoObj.nfeHeader.CNPJCPFEmitente = CaixaEntrada
                        ' Only the CNPJ read has a local Try. A missing serie, number, model, date
                        ' or status element here throws past the inner handlers to the outer
                        ' Catch.
                        NFELidoObj.nfeHeader.Serie = retInutNFe.Item(retInutNFe.Count - 1).Item("infInut").Item("serie").InnerText
                        ' Numero holds the first number of the voided range (nNFIni) and NumeroNFE
                        ' the last (nNFFin).
                        NFELidoObj.nfeHeader.Numero = retInutNFe.Item(retInutNFe.Count - 1).Item("infInut").Item("nNFIni").InnerText
                        NFELidoObj.nfeHeader.NumeroNFE = retInutNFe.Item(retInutNFe.Count - 1).Item("infInut").Item("nNFFin").InnerText
                        NFELidoObj.nfeHeader.ModeloDocumento = retInutNFe.Item(retInutNFe.Count - 1).Item("infInut").Item("mod").InnerText
                        ' DataEmissao comes from the receipt time dhRecbto, formatted as
                        ' yyyy/MM/dd.
                        NFELidoObj.nfeHeader.DataEmissao = Format(CDate(retInutNFe.Item(retInutNFe.Count - 1).Item("infInut").Item("dhRecbto").InnerText), "yyyy/MM/dd")
                        NFELidoObj.nfeHeader.ProtocoloSefaz = retInutNFe.Item(retInutNFe.Count - 1).Item("infInut").Item("nProt").InnerText
                        ' The same dhRecbto value yields both the date-only DataEmissao and the
                        ' timestamp DataHoraRecibo.
                        NFELidoObj.nfeHeader.DataHoraRecibo = Format(CDate(retInutNFe.Item(retInutNFe.Count - 1).Item("infInut").Item("dhRecbto").InnerText), "yyyy/MM/dd HH:mm:ss")
                        NFELidoObj.nfeHeader.AmbienteSubmetido = retInutNFe.Item(retInutNFe.Count - 1).Item("infInut").Item("tpAmb").InnerText
                        ' cStat is stored now but checked only later, after a successful lookup.
                        NFELidoObj.nfeHeader.CodigoResposta = retInutNFe.Item(retInutNFe.Count - 1).Item("infInut").Item("cStat").InnerText
                        NFELidoObj.nfeHeader.MensagemResposta = retInutNFe.Item(retInutNFe.Count - 1).Item("infInut").Item("xMotivo").InnerText
                    Else
                        ' Every field in this layout is read from infInut under the first
                        ' retInutNFe, with no local Try around any of them.
                        CaixaEntrada = XDoc.GetElementsByTagName("retInutNFe")(0).Item("infInut").Item("CNPJ").InnerText
                        NFELidoObj.nfeHeader.CNPJCPFEmitente = CaixaEntrada
                        NFELidoObj.nfeHeader.Serie = XDoc.GetElementsByTagName("retInutNFe")(0).Item("infInut").Item("serie").InnerText
                        NFELidoObj.nfeHeader.Numero = XDoc.GetElementsByTagName("retInutNFe")(0).Item("infInut").Item("nNFIni").InnerText
                        NFELidoObj.nfeHeader.NumeroNFE = XDoc.GetElementsByTagName("retInutNFe")(0).Item("infInut").Item("nNFFin").InnerText
                        NFELidoObj.nfeHeader.ModeloDocumento = XDoc.GetElementsByTagName("retInutNFe")(0).Item("infInut").Item("mod").InnerText
                        NFELidoObj.nfeHeader.DataEmissao = Format(CDate(XDoc.GetElementsByTagName("retInutNFe")(0).Item("infInut").Item("dhRecbto").InnerText), "yyyy/MM/dd")
                        NFELidoObj.nfeHeader.ProtocoloSefaz = XDoc.GetElementsByTagName("retInutNFe")(0).Item("infInut").Item("nProt").InnerText
                        NFELidoObj.nfeHeader.DataHoraRecibo = Format(CDate(XDoc.GetElementsByTagName("retInutNFe")(0).Item("infInut").Item("dhRecbto").InnerText), "yyyy/MM/dd HH:mm:ss")
                        NFELidoObj.nfeHeader.AmbienteSubmetido = XDoc.GetElementsByTagName("retInutNFe")(0).Item("infInut").Item("tpAmb").InnerText
                        NFELidoObj.nfeHeader.CodigoResposta = XDoc.GetElementsByTagName("retInutNFe")(0).Item("infInut").Item("cStat").InnerText
                        NFELidoObj.nfeHeader.MensagemResposta = XDoc.GetElementsByTagName("retInutNFe")(0).Item("infInut").Item("xMotivo").InnerText
                    End If

                    ' This text, with CDATA markers removed, is the RFDWS payload for
                    ' inutilizations.
                    NFELidoObj.ConteudoXML = XDoc.InnerXml.Replace("<![CDATA[", "").Replace("]]>", "")

                    ' ExecucaoAdHoc "S" relaxes this test.
                    If NFELidoObj.nfeHeader.AmbienteSubmetido.Trim <> "1" And ProcessarSomenteXMLNFE = "N" Then
                        AchouEmProcessamento = "Erro -  AMBIENTE AUTORIZADOR DA INUTILIZACAO NÃO FOI DE PRODUÇÃO"
                        Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, AchouEmProcessamento, ArquivoLogOperacao)
                        CaixaEntradaValida = "E"
                        MotivoRejeicao = "P"
                        GoTo FimProcessamento
                    End If

                    ArquivoPreviamenteEnviado = False
                    CaixaEntradaValida = "S"
                    If SubirViaRFDWS = "S" Then
                        Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, "SubirViaRFDWS = S, Ignorando Etapa de Identificando Centralizador da Caixa de Entrada como Emitente do SAT", ArquivoLogOperacao)
                    Else
                        Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, "Identificando Centralizador da Caixa de Entrada como Emitente do XML", ArquivoLogOperacao)
                        ' The third argument is True only for model 55 and the fourth only for
                        ' model 65; any other model passes False for both. The category argument
                        ' is empty here.
                        If TORROREXMonitorValidaCaixaEntrada.ValidaCaixaEntrada(BaseCentralizadorEmManutencao, False, IIf(NFELidoObj.nfeHeader.ModeloDocumento = "55", True, False), IIf(NFELidoObj.nfeHeader.ModeloDocumento = "65", True, False), NFELidoObj.nfeHeader.DataEmissao, Path, CaixaEntrada, "", False, ExecucaoAdHoc, IDServidorAPP, ArquivoPreviamenteEnviado, ArquivoLogOperacao, VersaoExecutavel, ServidorTelveza, Microcomputador, ConnectionStringDBCentralizador, ConnectionStringArcXML, ConnectionStringMYGASGER, IDCentralizador, TSPED, EmailDoCentralizador, NomeCentralizador, ServidorLocalCentralizador, PortaIP, EmailGerenciamentoDestinatario, NotificacaoEmail, EmailDoCliente, NomeDoCliente, TipoArmazenagemECF, UF, DataInicioEnvioXML, DataInicioEnvioECF, DataInicioEnvioNFCSAT, SistemaFiscalUsado, Chavereferenciada, UsuarioSefaz, SenhaSefaz, CategoriaUsuarioSefaz, SubirSefaz, AssinanteTrial, "", RodandoLocalmenteTelveza) = False Then
                            If BaseCentralizadorEmManutencao = True Then
                                CaixaEntradaValida = "C"
                                GoTo FimProcessamento
                            Else
                                ' An emitter that fails outside maintenance is judged unknown.
                                ' With MotivoRejeicao still empty, the copy lands in the root of
                                ' PathErros.
                                ChaveApocrifa = True
                                Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, "ALERTA - O erro acima se refere a tentativa de validação do CNPJ como Emitente: " & AchouEmProcessamento, ArquivoLogOperacao)
                                CaixaEntradaValida = "E"
                                GoTo FimProcessamento
                            End If
                        Else
                            If BaseCentralizadorEmManutencao = True Then
                                CaixaEntradaValida = "C"
                                GoTo FimProcessamento
                            End If
                            ' Only cStat 102 is accepted. The check runs only after a successful
                            ' validation, so it is skipped when SubirViaRFDWS is "S".
                            If NFELidoObj.nfeHeader.CodigoResposta.Trim <> "102" Then
                                ' The message names the emitter from the header, which this branch
                                ' filled from infInut's CNPJ.
                                AchouEmProcessamento = "Erro - XML não Não Possui Status da SEFAZ Válido no Protocolo Válido (valor lido na tag cStat=" & NFELidoObj.nfeHeader.CodigoResposta.Trim & ") - Emitente: " & NFELidoObj.nfeHeader.CNPJCPFEmitente
                                Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, AchouEmProcessamento, ArquivoLogOperacao)
                                ' NumeroNFE holds nNFFin here, so the rejection row records the
                                ' last number of the range. ChaveAcessoNFE and RazaoSocialEmitente
                                ' are not assigned in this branch.
                                If GravarLOGFaltandoProtocolo(ConnectionStringDBCentralizador, CaixaEntrada, NFELidoObj.nfeHeader.CNPJCPFEmitente.Trim, NFELidoObj.nfeHeader.RazaoSocialEmitente, NFELidoObj.nfeHeader.NumeroNFE, NFELidoObj.nfeHeader.DataEmissao, NFELidoObj.nfeHeader.ChaveAcessoNFE, TipoDocFiscal, AchouEmProcessamento, Path, ArquivoLogOperacao) = False Then
                                    Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, "Não Foi Possivel Gravar Tabela [RFDXMLRejeitados] no Centalizador, ArquivoLogOperacao", ArquivoLogOperacao)
                                End If
                                CaixaEntradaValida = "E"
                                MotivoRejeicao = "P"
                                GoTo FimProcessamento
                            End If
                        End If
                    End If

                    Try
                        ArquivoPreviamenteEnviado = False

                        If SubirViaRFDWS = "S" Then
                            Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, "Subindo Arquivo Via RFDWS", ArquivoLogOperacao)

                            ' The inutilization path never fills ChaveAcessoNFE. This builds a
                            ' 44-character key of 20 + 2 + 22 characters with the model at
                            ' positions 21–22, so MontarParametroEntradaXML puts the right value
                            ' in <Modelo>.
                            NFELidoObj.nfeHeader.ChaveAcessoNFE = "12345678901234567890" & NFELidoObj.nfeHeader.ModeloDocumento & "3456789012345678901234"

                            ' The payload is the document text with its CDATA markers removed.
                            Dim campos As String = NFELidoObj.ConteudoXML
                            Dim respostaRetornada As String = ""
                            Dim mensagemRetornada As String = ""
                            Dim xmlRetornado As XmlDocument
                            Dim mensagemErroRFDWS As String
                            Dim parametroEntrada As String
                            Chavereferenciada = "CODIGO_DE_ACESSO"
                            parametroEntrada = MontarParametroEntradaXML(IDCentralizador, CaixaEntrada, Chavereferenciada, Path, NFELidoObj.nfeHeader.ChaveAcessoNFE)
                            Dim wsTORROREX As New RalvaNia.RFDWS.RFDWS

                            If wsTORROREX.Executar(parametroEntrada, campos, respostaRetornada, mensagemRetornada) = False Then
                                Throw New System.Exception("Erro na Comunicação com o RFDWS: Retornado valor FALSE")
                            End If

                            xmlRetornado = New XmlDocument
                            xmlRetornado.LoadXml(respostaRetornada)
                            mensagemErroRFDWS = xmlRetornado.GetElementsByTagName("mensagemErro")(0).InnerText.Trim
                            If mensagemErroRFDWS.Trim.Length <> 0 Then
                                Throw New System.Exception(mensagemErroRFDWS)
                            End If
                        Else
                            ' DataEmissao was taken from dhRecbto, so the receipt date, not an
                            ' issue date, is compared with DataInicioEnvioXML.
                            If Format(CDate(NFELidoObj.nfeHeader.DataEmissao), "yyyyMMdd") < Format(CDate(DataInicioEnvioXML), "yyyyMMdd") Then
                                AchouEmProcessamento = "Erro - Data Emissao XML Inferior ao Limite Inicial da Data de Contratação dos Serviços para XML NFE/CTE que é: " & Format(CDate(DataInicioEnvioXML), "dd/MM/yyyy") & " - CaixaEntrada = " & CaixaEntrada & "-" & NomeDoCliente
                                Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, AchouEmProcessamento, ArquivoLogOperacao)
                                CaixaEntradaValida = "E"
                                MotivoRejeicao = "P"
                                GoTo FimProcessamento
                            End If

                            Dim CountInuNFE As Integer = 0
                            Dim CountNuls As Integer = 0
                            ' The year and month go as separate arguments: the four-digit year and
                            ' the two-digit month of DataEmissao.
                            Funcoes.EnviaSQLInutNfe(ConnectionStringMYGASGER, _
                                                    ConnectionStringDBCentralizador, _
                                                    IDCentralizador, _
                                                    Format(CDate(NFELidoObj.nfeHeader.DataEmissao), "yyyy"), _
                                                    Format(CDate(NFELidoObj.nfeHeader.DataEmissao), "MM"), _
                                                    CaixaEntrada, _
                                                    NFELidoObj.nfeHeader.Serie, _
                                                    NFELidoObj.nfeHeader.Numero, _
                                                    NFELidoObj.nfeHeader.NumeroNFE, _
                                                    NFELidoObj.nfeHeader.ModeloDocumento, _
                                                    NFELidoObj.nfeHeader.ProtocoloSefaz, _
                                                    NFELidoObj.nfeHeader.DataEmissao, _
                                                    NFELidoObj.nfeHeader.DataHoraRecibo, _
                                                    TSPED, _
                                                    CountInuNFE, _
                                                    CountNuls)
                        End If
                    Catch ex As Exception
                        Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, "Erro - Envio Registros do Destinatario/Remetente ao Centralizador: " & ex.Message, ArquivoLogOperacao)
                        CaixaEntradaValida = "C"
                        MotivoRejeicao = ""
                        GoTo FimProcessamento
                    End Try

                    GoTo FimProcessamento
                ElseIf TipoDocFiscal = "NFE" Then
                    Dim NFELidoObj As New NFELida
                    Try
                        ' Unlike the CT-e, SAT, NF3e and NFCom readers, this one gets the markup
                        ' with CDATA sections left in place, trimmed only of outer whitespace.
                        NFELidoObj.LeituraXML("", XDoc.InnerXml.Trim)
                    Catch ex As Exception
                        AchouEmProcessamento = "Erro - XML tem problemas na estrutura e foi movido para a Pasta de Erro no Servidor (" & PathErros & ")"
                        AchouEmProcessamento = AchouEmProcessamento & " - " & ex.Message
                        Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, AchouEmProcessamento, ArquivoLogOperacao)
                        CaixaEntradaValida = "E"
                        MotivoRejeicao = "E"
                        GoTo FimProcessamento
                    End Try

                    ' CaixaEntrada is still empty through these checks, so the error copies they
                    ' produce get no CNPJ subfolder.
                    If NFELidoObj.nfeHeader.CNPJCPFEmitente.Trim.Length = 0 Then
                        AchouEmProcessamento = "Erro - XML não é um Arquivo Válido de NFE e não Identificado as Tags do Emitente"
                        Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, AchouEmProcessamento, ArquivoLogOperacao)
                        CaixaEntradaValida = "E"
                        MotivoRejeicao = "E"
                        GoTo FimProcessamento
                    End If

                    If NFELidoObj.nfeHeader.ChaveAcessoNFE.Trim.Length = 0 Then
                        AchouEmProcessamento = "Erro - Chave de Acesso da NFE não Localizada Dentro do XML. Possivelmente Sem Protocolo. Emitente:" & NFELidoObj.nfeHeader.CNPJCPFEmitente & " - Destinatario: " & NFELidoObj.nfeHeader.CnpjCpf
                        Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, AchouEmProcessamento, ArquivoLogOperacao)
                        CaixaEntradaValida = "E"
                        MotivoRejeicao = "E"
                        GoTo FimProcessamento
                    End If

                    If NFELidoObj.nfeHeader.ChaveAcessoNFE.Trim.Length <> 44 Then
                        AchouEmProcessamento = "Erro - Chave de Acesso da NFE Possui Tamanho Inválido - Emitente: " & NFELidoObj.nfeHeader.CNPJCPFEmitente & " - Destinatario: " & NFELidoObj.nfeHeader.CnpjCpf
                        Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, AchouEmProcessamento, ArquivoLogOperacao)
                        CaixaEntradaValida = "E"
                        MotivoRejeicao = "E"
                        GoTo FimProcessamento
                    End If

                    ' The key in infNFe must equal the key in the protocol. Only ExecucaoAdHoc "S"
                    ' relaxes this.
                    If NFELidoObj.nfeHeader.ChaveAcessoNFE.Trim <> NFELidoObj.nfeHeader.ChaveAcessoNFEContraProva.Trim And ProcessarSomenteXMLNFE = "N" Then
                        AchouEmProcessamento = "Erro - Chave de Acesso do Protocolo Inválido."
                        Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, AchouEmProcessamento, ArquivoLogOperacao)
                        CaixaEntradaValida = "E"
                        MotivoRejeicao = "E"
                        GoTo FimProcessamento
                    End If

                    ' In a 44-digit NF-e key, characters 26–34 hold nNF. Val compares the values
                    ' as numbers, so "000001234" in the key matches an nNF of "1234". Both the
                    ' infNFe key and the protocol key must agree with nNF.
                    If (Val(Mid(NFELidoObj.nfeHeader.ChaveAcessoNFE.Trim, 26, 9)) <> Val(NFELidoObj.nfeHeader.NumeroNFE) Or Val(Mid(NFELidoObj.nfeHeader.ChaveAcessoNFEContraProva.Trim, 26, 9)) <> Val(NFELidoObj.nfeHeader.NumeroNFE)) And ProcessarSomenteXMLNFE = "N" Then
                        ' Example: a key whose characters 26–34 are "000000077" passes with an nNF
                        ' of "77" and fails with "78".
                        AchouEmProcessamento = "Erro - Numero da NFE incompativel com Chaves."
                        Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, AchouEmProcessamento, ArquivoLogOperacao)
                        CaixaEntradaValida = "E"
                        MotivoRejeicao = "E"
                        GoTo FimProcessamento
                    End If

                    ' Passed as the category argument of both NF-e lookups; it stays empty for any
                    ' other model.
                    Dim CategoriaNotaFiscal As String = ""
                    ' Models other than 55 and 65 leave the category empty and reach no upload
                    ' call below.
                    If NFELidoObj.nfeHeader.ModeloDocumento = "55" Then
                        CategoriaNotaFiscal = "NFE"
                    ElseIf NFELidoObj.nfeHeader.ModeloDocumento = "65" Then
                        CategoriaNotaFiscal = "NFC"
                    End If

                    ' Set once the recipient stage is entered. With ProcessandoComoNFESaida it
                    ' decides at ValidacaoFinalizadaNFE whether the note counts as unknown.
                    Dim ProcessandoComoNFEEntrada As Boolean = False
                    Dim ProcessandoComoNFESaida As Boolean = False

                    ' The emitter and recipient CNPJs are kept apart from CaixaEntrada, which each
                    ' stage overwrites.
                    Dim CaixaEntradaNFE As String = NFELidoObj.nfeHeader.CNPJCPFEmitente
                    Dim CaixaEntradaNFEEDestinario As String = NFELidoObj.nfeHeader.CnpjCpf
                    ArquivoPreviamenteEnviado = False
                    CaixaEntradaValida = "S"
                    ' Numero is overwritten with the NF-e number before the upload calls.
                    NFELidoObj.nfeHeader.Numero = NFELidoObj.nfeHeader.NumeroNFE
                    ' The direction flags are saved here. The recipient upload can then record an
                    ' outgoing note as an entry, and the emitter upload restores the values read
                    ' from the XML.
                    Dim NFETipoSaida As Boolean = NFELidoObj.nfeHeader.TipoSaida
                    Dim NFETipoEntrada As Boolean = NFELidoObj.nfeHeader.TipoEntrada

                    ' When emitter and recipient are the same CNPJ, only the emitter stage runs.
                    If CaixaEntradaNFEEDestinario = CaixaEntradaNFE Then
                        'Não Entra na Rotina de Verificação se o Remetente/Destinatario é Centralizador ...
                    Else
                        ' The recipient stage runs first, so when both parties validate, the
                        ' recipient upload happens before the emitter upload.
                        CaixaEntrada = CaixaEntradaNFEEDestinario
                        ' Only a 14-character recipient (a CNPJ) is looked up. A CPF or an empty
                        ' recipient goes straight to the emitter.
                        If CaixaEntrada.Trim.Length <> 14 Then
                            GoTo ValidandoEmitenteCaixaEntrada
                        End If

                        If SubirViaRFDWS = "S" Then
                            Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, "SubirViaRFDWS = S, Ignorando Etapa de Identificando Centralizador da Caixa de Entrada como Destinatario/Remetente da NFE", ArquivoLogOperacao)
                        Else
                            Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, "Identificando Centralizador da Caixa de Entrada como Destinatario/Remetente da NFE", ArquivoLogOperacao)
                            ' The flags match the CT-e lookup, but the category argument is
                            ' CategoriaNotaFiscal ("NFE", "NFC" or empty) instead of the document
                            ' type.
                            If TORROREXMonitorValidaCaixaEntrada.ValidaCaixaEntrada(BaseCentralizadorEmManutencao, False, True, False, NFELidoObj.nfeHeader.DataEmissao, Path, CaixaEntrada, "", False, ExecucaoAdHoc, IDServidorAPP, ArquivoPreviamenteEnviado, ArquivoLogOperacao, VersaoExecutavel, ServidorTelveza, Microcomputador, ConnectionStringDBCentralizador, ConnectionStringArcXML, ConnectionStringMYGASGER, IDCentralizador, TSPED, EmailDoCentralizador, NomeCentralizador, ServidorLocalCentralizador, PortaIP, EmailGerenciamentoDestinatario, NotificacaoEmail, EmailDoCliente, NomeDoCliente, TipoArmazenagemECF, UF, DataInicioEnvioXML, DataInicioEnvioECF, DataInicioEnvioNFCSAT, SistemaFiscalUsado, Chavereferenciada, UsuarioSefaz, SenhaSefaz, CategoriaUsuarioSefaz, SubirSefaz, AssinanteTrial, CategoriaNotaFiscal, RodandoLocalmenteTelveza) = False Then
                                If BaseCentralizadorEmManutencao = True Then
                                    CaixaEntradaValida = "C"
                                    GoTo FimProcessamento
                                Else
                                    Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, "ALERTA - O erro acima se refere a tentativa de validação do CNPJ do Destinatario/Remetente. Será tentado a validação do CNPJ do emitente..." & AchouEmProcessamento, ArquivoLogOperacao)
                                    GoTo ValidandoEmitenteCaixaEntrada
                                End If
                            Else
                                If BaseCentralizadorEmManutencao = True Then
                                    CaixaEntradaValida = "C"
                                    GoTo FimProcessamento
                                End If

                                ' These protocol, environment and cStat checks sit inside the
                                ' validation Else. With SubirViaRFDWS "S" they are skipped for the
                                ' recipient stage.
                                If (NFELidoObj.nfeHeader.AmbienteSubmetido.Trim <> "1" Or NFELidoObj.nfeHeader.ProtocoloSefaz.Trim.Length = 0) And ProcessarSomenteXMLNFE = "N" Then
                                    AchouEmProcessamento = "Erro - XML da NFE não possui as Tags de Protocolo da SEFAZ OU AMBIENTE AUTORIZADOR NÃO FOI DE PRODUÇÃO - Emitente: " & CaixaEntradaNFE & " - Destinatario: " & CaixaEntradaNFEEDestinario
                                    Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, AchouEmProcessamento, ArquivoLogOperacao)
                                    If GravarLOGFaltandoProtocolo(ConnectionStringDBCentralizador, CaixaEntrada, NFELidoObj.nfeHeader.CNPJCPFEmitente.Trim, NFELidoObj.nfeHeader.RazaoSocialEmitente, NFELidoObj.nfeHeader.NumeroNFE, NFELidoObj.nfeHeader.DataEmissao, NFELidoObj.nfeHeader.ChaveAcessoNFE, TipoDocFiscal, AchouEmProcessamento, Path, ArquivoLogOperacao) = False Then
                                        Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, "Não Foi Possivel Gravar Tabela [RFDXMLRejeitados] no Centalizador, ArquivoLogOperacao", ArquivoLogOperacao)
                                    End If
                                    CaixaEntradaValida = "E"
                                    MotivoRejeicao = "P"
                                    GoTo FimProcessamento
                                End If

                                ' Accepted cStat values at the recipient stage. The emitter stage
                                ' checks the same list, and there ExecucaoAdHoc does not relax it.
                                If NFELidoObj.nfeHeader.CodigoResposta.Trim <> "100" And NFELidoObj.nfeHeader.CodigoResposta.Trim <> "150" And NFELidoObj.nfeHeader.CodigoResposta.Trim <> "101" And NFELidoObj.nfeHeader.CodigoResposta.Trim <> "151" And NFELidoObj.nfeHeader.CodigoResposta.Trim <> "110" And NFELidoObj.nfeHeader.CodigoResposta.Trim <> "301" And NFELidoObj.nfeHeader.CodigoResposta.Trim <> "302" And NFELidoObj.nfeHeader.CodigoResposta.Trim <> "303" And ProcessarSomenteXMLNFE = "N" Then
                                    AchouEmProcessamento = "Erro - XML não Não Possui Status da SEFAZ Válido no Protocolo Válido (valor lido na tag cStat=" & NFELidoObj.nfeHeader.CodigoResposta.Trim & ") - Emitente: " & CaixaEntradaNFE & " - Destinatario: " & CaixaEntradaNFEEDestinario
                                    Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, AchouEmProcessamento, ArquivoLogOperacao)
                                    If GravarLOGFaltandoProtocolo(ConnectionStringDBCentralizador, CaixaEntrada, NFELidoObj.nfeHeader.CNPJCPFEmitente.Trim, NFELidoObj.nfeHeader.RazaoSocialEmitente, NFELidoObj.nfeHeader.NumeroNFE, NFELidoObj.nfeHeader.DataEmissao, NFELidoObj.nfeHeader.ChaveAcessoNFE, TipoDocFiscal, AchouEmProcessamento, Path, ArquivoLogOperacao) = False Then
                                        Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, "Não Foi Possivel Gravar Tabela [RFDXMLRejeitados] no Centalizador, ArquivoLogOperacao", ArquivoLogOperacao)
                                    End If
                                    CaixaEntradaValida = "E"
                                    MotivoRejeicao = "P"
                                    GoTo FimProcessamento
                                End If
                            End If
                        End If

                        ' Set before the upload, so it records that the recipient was validated
                        ' even if the upload then falls back to the emitter.
                        ProcessandoComoNFEEntrada = True

                        ' The recipient's copy of an outgoing note is an incoming note. An entry
                        ' note keeps its flags unchanged.
                        If NFELidoObj.nfeHeader.TipoSaida = True Then
                            ' The flip lasts only for this upload. The emitter stage restores the
                            ' saved flags, so the recipient's record and the emitter's record can
                            ' carry opposite directions.
                            NFELidoObj.nfeHeader.TipoSaida = False
                            NFELidoObj.nfeHeader.TipoEntrada = True
                        End If

                        Try
                            ArquivoPreviamenteEnviado = False

                            If SubirViaRFDWS = "S" Then
                                Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, "Subindo Arquivo Via RFDWS", ArquivoLogOperacao)

                                ' The payload is the text the NF-e reader kept in ConteudoXML.
                                Dim campos As String = NFELidoObj.ConteudoXML
                                Dim respostaRetornada As String = ""
                                Dim mensagemRetornada As String = ""
                                Dim xmlRetornado As XmlDocument
                                Dim mensagemErroRFDWS As String
                                Dim parametroEntrada As String
                                Chavereferenciada = "CODIGO_DE_ACESSO"
                                parametroEntrada = MontarParametroEntradaXML(IDCentralizador, CaixaEntrada, Chavereferenciada, Path, NFELidoObj.nfeHeader.ChaveAcessoNFE)
                                Dim wsTORROREX As New RalvaNia.RFDWS.RFDWS

                                If wsTORROREX.Executar(parametroEntrada, campos, respostaRetornada, mensagemRetornada) = False Then
                                    Throw New System.Exception("Erro na Comunicação com o RFDWS: Retornado valor FALSE")
                                End If

                                xmlRetornado = New XmlDocument
                                xmlRetornado.LoadXml(respostaRetornada)
                                mensagemErroRFDWS = xmlRetornado.GetElementsByTagName("mensagemErro")(0).InnerText.Trim
                                If mensagemErroRFDWS.Trim.Length <> 0 Then
                                    If mensagemErroRFDWS.ToUpper.IndexOf("credencial".ToUpper) >= 0 Then
                                        GoTo ValidandoEmitenteCaixaEntrada
                                    Else
                                        Throw New System.Exception(mensagemErroRFDWS)
                                    End If
                                End If
                            Else
                                ' Unlike the CT-e tomador, an early date under the recipient falls
                                ' back to the emitter. The message left in AchouEmProcessamento
                                ' later suppresses the success flag and log line, even if the
                                ' emitter upload succeeds.
                                If Format(CDate(NFELidoObj.nfeHeader.DataEmissao), "yyyyMMdd") < Format(CDate(DataInicioEnvioXML), "yyyyMMdd") Then
                                    AchouEmProcessamento = "Erro - Data Emissao XML (NFE) Inferior ao Limite Inicial da Data de Contratação dos Serviços que é: " & Format(CDate(DataInicioEnvioXML), "dd/MM/yyyy") & " - CaixaEntrada = " & CaixaEntrada & "-" & NomeDoCliente
                                    Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, AchouEmProcessamento, ArquivoLogOperacao)
                                    GoTo ValidandoEmitenteCaixaEntrada
                                End If

                                ' Model 55 uploads through EnviaSQLNFeXML, which also takes
                                ' Crawler and the cancellation protocol; model 65 uses
                                ' EnviaSQLNFCeXML, which takes neither.
                                If NFELidoObj.nfeHeader.ModeloDocumento = "55" Then
                                    Funcoes.EnviaSQLNFeXML(Crawler, _
                                                           ConnectionStringDBCentralizador, _
                                                           ConnectionStringMYGASGER, _
                                                           ConnectionStringArcXML, _
                                                           ArquivoLogOperacao, _
                                                           Path, _
                                                           CaixaEntrada, _
                                                           NFELidoObj.nfeHeader, _
                                                           NFELidoObj.tabItens, _
                                                           NFELidoObj.ConteudoXML, _
                                                           NFELidoObj.ProtocoloXMLCancel, _
                                                           ArquivoPreviamenteEnviado, _
                                                           ExecucaoAdHoc, _
                                                           IDCentralizador, _
                                                           TSPED, _
                                                           False, _
                                                           GuardarXmlRepositorioSomente)
                                ElseIf NFELidoObj.nfeHeader.ModeloDocumento = "65" Then
                                    Funcoes.EnviaSQLNFCeXML(ConnectionStringDBCentralizador, _
                                                            ConnectionStringMYGASGER, _
                                                            ConnectionStringArcXML, _
                                                            ArquivoLogOperacao, _
                                                            Path, _
                                                            CaixaEntrada, _
                                                            NFELidoObj.nfeHeader, _
                                                            NFELidoObj.tabItens, _
                                                            NFELidoObj.ConteudoXML, _
                                                            ArquivoPreviamenteEnviado, _
                                                            ExecucaoAdHoc, _
                                                            IDCentralizador, _
                                                            TSPED, _
                                                            False, _
                                                            GuardarXmlRepositorioSomente)
                                End If
                            End If
                        Catch ex As Exception
                            Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, "Erro - Envio Registros do Destinatario/Remetente ao Centralizador: " & ex.Message, ArquivoLogOperacao)
                            CaixaEntradaValida = "C"
                            MotivoRejeicao = ""
                            GoTo FimProcessamento
                        End Try
                    End If

' Reached both after the recipient upload and as the fallback from it. A note whose recipient and
' emitter are both subscribers is therefore uploaded under each.
ValidandoEmitenteCaixaEntrada:
                    ' The emitter stage runs after the recipient stage, after any fallback from
                    ' it, or directly when the recipient was skipped.
                    CaixaEntrada = CaixaEntradaNFE

                    If SubirViaRFDWS = "S" Then
                        ' Without a lookup, neither stage runs its protocol, environment or cStat
                        ' tests, so with SubirViaRFDWS "S" an NF-e reaches upload without them.
                        Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, "SubirViaRFDWS = S, Ignorando Etapa de Identificando Centralizador da Caixa de Entrada como Emitente da NFE", ArquivoLogOperacao)
                    Else
                        Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, "Identificando Centralizador da Caixa de Entrada como Emitente da NFE", ArquivoLogOperacao)
                        ' An emitter that fails validation goes to ValidacaoServicoFinalizada,
                        ' where maintenance is checked before the file is judged unknown.
                        If TORROREXMonitorValidaCaixaEntrada.ValidaCaixaEntrada(BaseCentralizadorEmManutencao, False, True, False, NFELidoObj.nfeHeader.DataEmissao, Path, CaixaEntrada, "", False, ExecucaoAdHoc, IDServidorAPP, ArquivoPreviamenteEnviado, ArquivoLogOperacao, VersaoExecutavel, ServidorTelveza, Microcomputador, ConnectionStringDBCentralizador, ConnectionStringArcXML, ConnectionStringMYGASGER, IDCentralizador, TSPED, EmailDoCentralizador, NomeCentralizador, ServidorLocalCentralizador, PortaIP, EmailGerenciamentoDestinatario, NotificacaoEmail, EmailDoCliente, NomeDoCliente, TipoArmazenagemECF, UF, DataInicioEnvioXML, DataInicioEnvioECF, DataInicioEnvioNFCSAT, SistemaFiscalUsado, Chavereferenciada, UsuarioSefaz, SenhaSefaz, CategoriaUsuarioSefaz, SubirSefaz, AssinanteTrial, CategoriaNotaFiscal, RodandoLocalmenteTelveza) = False Then
                            GoTo ValidacaoServicoFinalizada
                        End If
                        If BaseCentralizadorEmManutencao = True Then
                            CaixaEntradaValida = "C"
                            GoTo FimProcessamento
                        End If

                        If NFELidoObj.nfeHeader.ModeloDocumento = "65" Then
                            If CaixaEntrada <> NFELidoObj.nfeHeader.CNPJCPFEmitente Then
                                AchouEmProcessamento = "ALERTA - Emitente não é a Caixa de Entrada. Emitente: " & NFELidoObj.nfeHeader.CNPJCPFEmitente
                                Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, AchouEmProcessamento, ArquivoLogOperacao)
                                CaixaEntradaValida = "E"
                                MotivoRejeicao = "D"
                                GoTo FimProcessamento
                            End If
                        End If

                        ' These tests run again here, so they also cover notes whose recipient
                        ' stage was skipped: a shared CNPJ, a recipient that is not 14 characters,
                        ' or a failed recipient lookup.
                        If (NFELidoObj.nfeHeader.AmbienteSubmetido.Trim <> "1" Or NFELidoObj.nfeHeader.ProtocoloSefaz.Trim.Length = 0) And ProcessarSomenteXMLNFE = "N" Then
                            AchouEmProcessamento = "Erro - XML da NFE não possui as Tags de Protocolo da SEFAZ OU AMBIENTE AUTORIZADOR NÃO FOI DE PRODUÇÃO - Emitente: " & CaixaEntradaNFE & " - Destinatario: " & CaixaEntradaNFEEDestinario
                            Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, AchouEmProcessamento, ArquivoLogOperacao)
                            If GravarLOGFaltandoProtocolo(ConnectionStringDBCentralizador, CaixaEntrada, NFELidoObj.nfeHeader.CNPJCPFEmitente.Trim, NFELidoObj.nfeHeader.RazaoSocialEmitente, NFELidoObj.nfeHeader.NumeroNFE, NFELidoObj.nfeHeader.DataEmissao, NFELidoObj.nfeHeader.ChaveAcessoNFE, TipoDocFiscal, AchouEmProcessamento, Path, ArquivoLogOperacao) = False Then
                                Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, "Não Foi Possivel Gravar Tabela [RFDXMLRejeitados] no Centalizador, ArquivoLogOperacao", ArquivoLogOperacao)
                            End If
                            CaixaEntradaValida = "E"
                            MotivoRejeicao = "P"
                            GoTo FimProcessamento
                        End If

                        ' ExecucaoAdHoc does not relax this test, unlike the recipient-stage test.
                        If NFELidoObj.nfeHeader.CodigoResposta.Trim <> "100" And NFELidoObj.nfeHeader.CodigoResposta.Trim <> "150" And NFELidoObj.nfeHeader.CodigoResposta.Trim <> "101" And NFELidoObj.nfeHeader.CodigoResposta.Trim <> "151" And NFELidoObj.nfeHeader.CodigoResposta.Trim <> "110" And NFELidoObj.nfeHeader.CodigoResposta.Trim <> "301" And NFELidoObj.nfeHeader.CodigoResposta.Trim <> "302" And NFELidoObj.nfeHeader.CodigoResposta.Trim <> "303" Then
                            ' Here the rejection row is written before the log line, the reverse
                            ' of the other checks.
                            AchouEmProcessamento = "Erro - XML não Não Possui Status da SEFAZ Válido no Protocolo Válido (valor lido na tag cStat=" & NFELidoObj.nfeHeader.CodigoResposta.Trim & ") - Emitente: " & CaixaEntradaNFE & " - Destinatario: " & CaixaEntradaNFEEDestinario
                            If GravarLOGFaltandoProtocolo(ConnectionStringDBCentralizador, CaixaEntrada, NFELidoObj.nfeHeader.CNPJCPFEmitente.Trim, NFELidoObj.nfeHeader.RazaoSocialEmitente, NFELidoObj.nfeHeader.NumeroNFE, NFELidoObj.nfeHeader.DataEmissao, NFELidoObj.nfeHeader.ChaveAcessoNFE, TipoDocFiscal, AchouEmProcessamento, Path, ArquivoLogOperacao) = False Then
                                Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, "Não Foi Possivel Gravar Tabela [RFDXMLRejeitados] no Centalizador, ArquivoLogOperacao", ArquivoLogOperacao)
                            End If
                            Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, AchouEmProcessamento, ArquivoLogOperacao)
                            CaixaEntradaValida = "E"
                            MotivoRejeicao = "P"
                            GoTo FimProcessamento
                        End If
                    End If

                    ' Set once the emitter validates, or straight away when SubirViaRFDWS "S"
                    ' skips the lookup.
                    ProcessandoComoNFESaida = True
                    ' Restores the direction read from the XML, since the recipient stage may have
                    ' flipped it.
                    NFELidoObj.nfeHeader.TipoSaida = NFETipoSaida
                    NFELidoObj.nfeHeader.TipoEntrada = NFETipoEntrada

                    Try
                        ArquivoPreviamenteEnviado = False

                        If SubirViaRFDWS = "S" Then
                            Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, "Subindo Arquivo Via RFDWS", ArquivoLogOperacao)

                            Dim campos As String = NFELidoObj.ConteudoXML
                            Dim respostaRetornada As String = ""
                            Dim mensagemRetornada As String = ""
                            Dim xmlRetornado As XmlDocument
                            Dim mensagemErroRFDWS As String
                            Dim parametroEntrada As String
                            Chavereferenciada = "CODIGO_DE_ACESSO"
                            parametroEntrada = MontarParametroEntradaXML(IDCentralizador, CaixaEntrada, Chavereferenciada, Path, NFELidoObj.nfeHeader.ChaveAcessoNFE)
                            Dim wsTORROREX As New RalvaNia.RFDWS.RFDWS

                            If wsTORROREX.Executar(parametroEntrada, campos, respostaRetornada, mensagemRetornada) = False Then
                                Throw New System.Exception("Erro na Comunicação com o RFDWS: Retornado valor FALSE")
                            End If

                            xmlRetornado = New XmlDocument
                            xmlRetornado.LoadXml(respostaRetornada)
                            mensagemErroRFDWS = xmlRetornado.GetElementsByTagName("mensagemErro")(0).InnerText.Trim
                            If mensagemErroRFDWS.Trim.Length <> 0 Then
                                ' A credential error at the emitter stage keeps the file in the
                                ' inbox as "C".
                                If mensagemErroRFDWS.ToUpper.IndexOf("credencial".ToUpper) >= 0 Then
                                    CaixaEntradaValida = "C"
                                    GoTo FimProcessamento
                                Else
                                    Throw New System.Exception(mensagemErroRFDWS)
                                End If
                            End If
                        Else
                            ' An early date at the emitter files the copy under ESTRUTURA even
                            ' after a successful recipient upload, while at the recipient it only
                            ' moved on to this stage.
                            If Format(CDate(NFELidoObj.nfeHeader.DataEmissao), "yyyyMMdd") < Format(CDate(DataInicioEnvioXML), "yyyyMMdd") Then
                                AchouEmProcessamento = "Erro - Data Emissao XML (NFE) Inferior ao Limite Inicial da Data de Contratação dos Serviços que é: " & Format(CDate(DataInicioEnvioXML), "dd/MM/yyyy") & " - CaixaEntrada = " & CaixaEntrada & "-" & NomeDoCliente
                                Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, AchouEmProcessamento, ArquivoLogOperacao)
                                CaixaEntradaValida = "E"
                                MotivoRejeicao = "E"
                                GoTo FimProcessamento
                            End If

                            If NFELidoObj.nfeHeader.ModeloDocumento = "55" Then
                                ' The emitter upload passes the same reader data as the recipient
                                ' upload, with the direction flags restored.
                                Funcoes.EnviaSQLNFeXML(Crawler, ConnectionStringDBCentralizador, ConnectionStringMYGASGER, ConnectionStringArcXML, ArquivoLogOperacao, Path, CaixaEntrada, NFELidoObj.nfeHeader, NFELidoObj.tabItens, NFELidoObj.ConteudoXML, NFELidoObj.ProtocoloXMLCancel, ArquivoPreviamenteEnviado, ExecucaoAdHoc, IDCentralizador, TSPED, False, GuardarXmlRepositorioSomente)
                            ElseIf NFELidoObj.nfeHeader.ModeloDocumento = "65" Then
                                Funcoes.EnviaSQLNFCeXML(ConnectionStringDBCentralizador, ConnectionStringMYGASGER, ConnectionStringArcXML, ArquivoLogOperacao, Path, CaixaEntrada, NFELidoObj.nfeHeader, NFELidoObj.tabItens, NFELidoObj.ConteudoXML, ArquivoPreviamenteEnviado, ExecucaoAdHoc, IDCentralizador, TSPED, False, GuardarXmlRepositorioSomente)
                            End If
                        End If
                    Catch ex As Exception
                        Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, "Erro - Envio Registros do Emitente ao Centralizador: " & ex.Message, ArquivoLogOperacao)
                        CaixaEntradaValida = "C"
                        MotivoRejeicao = ""
                        GoTo FimProcessamento
                    End Try

                    ' Skips the maintenance check below, which applies only when the emitter
                    ' failed validation.
                    GoTo ValidacaoFinalizadaNFE
' Reached only when the emitter lookup returned False.
ValidacaoServicoFinalizada:
                    If BaseCentralizadorEmManutencao = True Then
                        CaixaEntradaValida = "C"
                        GoTo FimProcessamento
                    End If

ValidacaoFinalizadaNFE:
                    NFELidoObj = Nothing
                    ' The file counts as unknown only when neither the recipient stage nor the
                    ' emitter stage validated.
                    If ProcessandoComoNFEEntrada = False And ProcessandoComoNFESaida = False Then
                        ChaveApocrifa = True
                        Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, "ALERTA - Não Foi Possivel Validar Como Caixa de Entrada o Emitente: " & CaixaEntradaNFE & " e o Destinatario/Remetente: " & CaixaEntradaNFEEDestinario, ArquivoLogOperacao)
                        CaixaEntradaValida = "E"
                        MotivoRejeicao = "D"
                        GoTo FimProcessamento
                    End If
                ElseIf TipoDocFiscal = "NF3e" Then
                    ' NF3e follows the NF-e recipient-then-emitter flow, but without the protocol,
                    ' environment or cStat checks and without the direction flip.
                    Dim NF3eLidoObj As New NF3eLida
                    Try
                        ' This reader gets the full file path as its first argument, where the
                        ' CT-e, SAT and NF-e readers get an empty string.
                        NF3eLidoObj.LeituraXML(m_File, XDoc.InnerXml.Replace("<![CDATA[", "").Replace("]]>", ""))
                    Catch ex As Exception
                        AchouEmProcessamento = "Erro - XML tem problemas na estrutura e foi movido para a Pasta de Erro no Servidor (" & PathErros & ")"
                        AchouEmProcessamento = AchouEmProcessamento & " - " & ex.Message
                        Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, AchouEmProcessamento, ArquivoLogOperacao)
                        CaixaEntradaValida = "E"
                        MotivoRejeicao = "E"
                        GoTo FimProcessamento
                    End Try

                    If NF3eLidoObj.Dados.CNPJCPFEmitente.Trim.Length = 0 Then
                        AchouEmProcessamento = "Erro - XML não é um Arquivo Válido de NF3e e não Identificado as Tags do Emitente"
                        Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, AchouEmProcessamento, ArquivoLogOperacao)
                        CaixaEntradaValida = "E"
                        MotivoRejeicao = "E"
                        GoTo FimProcessamento
                    End If

                    If NF3eLidoObj.Dados.ChaveAcessoNF3e.Trim.Length = 0 Then
                        AchouEmProcessamento = "Erro - Chave de Acesso da NF3e não Localizada Dentro do XML. Possivelmente Sem Protocolo. Emitente:" & NF3eLidoObj.Dados.CNPJCPFEmitente & " - Destinatario: " & NF3eLidoObj.Dados.CNPJCPFDestinatario
                        Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, AchouEmProcessamento, ArquivoLogOperacao)
                        CaixaEntradaValida = "E"
                        MotivoRejeicao = "E"
                        GoTo FimProcessamento
                    End If

                    If NF3eLidoObj.Dados.ChaveAcessoNF3e.Trim.Length <> 44 Then
                        AchouEmProcessamento = "Erro - Chave de Acesso da NF3e Possui Tamanho Inválido - Emitente: " & NF3eLidoObj.Dados.CNPJCPFEmitente & " - Destinatario: " & NF3eLidoObj.Dados.CNPJCPFDestinatario
                        Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, AchouEmProcessamento, ArquivoLogOperacao)
                        CaixaEntradaValida = "E"
                        MotivoRejeicao = "E"
                        GoTo FimProcessamento
                    End If

                    Dim CategoriaNota As String = ""
                    ' The category is fixed for this branch and passed to both lookups.
                    CategoriaNota = "NF3e"

                    Dim ProcessandoComoNF3eEntrada As Boolean = False
                    Dim ProcessandoComoNF3eSaida As Boolean = False

                    Dim CaixaEntradaNotaFiscalEletronica As String = NF3eLidoObj.Dados.CNPJCPFEmitente
                    Dim CaixaEntradaNotaFiscalDestinatario As String = NF3eLidoObj.Dados.CNPJCPFDestinatario
                    ArquivoPreviamenteEnviado = False
                    CaixaEntradaValida = "S"

                    ' A recipient equal to the emitter skips the recipient stage, so the note is
                    ' uploaded once, under the emitter.
                    If CaixaEntradaNotaFiscalDestinatario = CaixaEntradaNotaFiscalEletronica Then
                        'Não Entra na Rotina de Verificação se o Remetente/Destinatario é Centralizador ...
                    Else
                        CaixaEntrada = CaixaEntradaNotaFiscalDestinatario
                        ' A recipient that is not exactly 14 characters, such as an 11-digit CPF,
                        ' is not looked up.
                        If CaixaEntrada.Trim.Length <> 14 Then
                            GoTo ValidandoEmitenteCaixaEntradaNF3e
                        End If

                        If SubirViaRFDWS = "S" Then
                            Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, "SubirViaRFDWS = S, Ignorando Etapa de Identificando Centralizador da Caixa de Entrada como Destinatario/Remetente da NF3e", ArquivoLogOperacao)
                        Else
                            Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, "Identificando Centralizador da Caixa de Entrada como Destinatario/Remetente da NF3e", ArquivoLogOperacao)
                            ' The date passed is the reader's DataHoraEmissao, with the same flags
                            ' the NF-e lookup uses.
                            If TORROREXMonitorValidaCaixaEntrada.ValidaCaixaEntrada(BaseCentralizadorEmManutencao, False, True, False, NF3eLidoObj.Dados.DataHoraEmissao, Path, CaixaEntrada, "", False, ExecucaoAdHoc, IDServidorAPP, ArquivoPreviamenteEnviado, ArquivoLogOperacao, VersaoExecutavel, ServidorTelveza, Microcomputador, ConnectionStringDBCentralizador, ConnectionStringArcXML, ConnectionStringMYGASGER, IDCentralizador, TSPED, EmailDoCentralizador, NomeCentralizador, ServidorLocalCentralizador, PortaIP, EmailGerenciamentoDestinatario, NotificacaoEmail, EmailDoCliente, NomeDoCliente, TipoArmazenagemECF, UF, DataInicioEnvioXML, DataInicioEnvioECF, DataInicioEnvioNFCSAT, SistemaFiscalUsado, Chavereferenciada, UsuarioSefaz, SenhaSefaz, CategoriaUsuarioSefaz, SubirSefaz, AssinanteTrial, CategoriaNota, RodandoLocalmenteTelveza) = False Then
                                If BaseCentralizadorEmManutencao = True Then
                                    CaixaEntradaValida = "C"
                                    GoTo FimProcessamento
                                Else
                                    Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, "ALERTA - O erro acima se refere a tentativa de validação do CNPJ do Destinatario/Remetente. Será tentado a validação do CNPJ do emitente..." & AchouEmProcessamento, ArquivoLogOperacao)
                                    GoTo ValidandoEmitenteCaixaEntradaNF3e
                                End If
                            Else
                                If BaseCentralizadorEmManutencao = True Then
                                    CaixaEntradaValida = "C"
                                    GoTo FimProcessamento
                                End If
                            End If
                        End If

                        ProcessandoComoNF3eEntrada = True

                        Try
                            ArquivoPreviamenteEnviado = False

                            If SubirViaRFDWS = "S" Then
                                Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, "Subindo Arquivo Via RFDWS", ArquivoLogOperacao)

                                Dim campos As String = NF3eLidoObj.Dados.ConteudoXML
                                Dim respostaRetornada As String = ""
                                Dim mensagemRetornada As String = ""
                                Dim xmlRetornado As XmlDocument
                                Dim mensagemErroRFDWS As String
                                Dim parametroEntrada As String
                                Chavereferenciada = "CODIGO_DE_ACESSO"
                                parametroEntrada = MontarParametroEntradaXML(IDCentralizador, CaixaEntrada, Chavereferenciada, Path, NF3eLidoObj.Dados.ChaveAcessoNF3e)
                                Dim wsTORROREX As New RalvaNia.RFDWS.RFDWS

                                If wsTORROREX.Executar(parametroEntrada, campos, respostaRetornada, mensagemRetornada) = False Then
                                    Throw New System.Exception("Erro na Comunicação com o RFDWS: Retornado valor FALSE")
                                End If

                                xmlRetornado = New XmlDocument
                                xmlRetornado.LoadXml(respostaRetornada)
                                mensagemErroRFDWS = xmlRetornado.GetElementsByTagName("mensagemErro")(0).InnerText.Trim
                                If mensagemErroRFDWS.Trim.Length <> 0 Then
                                    If mensagemErroRFDWS.ToUpper.IndexOf("credencial".ToUpper) >= 0 Then
                                        GoTo ValidandoEmitenteCaixaEntradaNF3e
                                    Else
                                        Throw New System.Exception(mensagemErroRFDWS)
                                    End If
                                End If
                            Else
                                ' Compared on the yyyyMMdd form of DataHoraEmissao, so the time of
                                ' day plays no part.
                                If Format(CDate(NF3eLidoObj.Dados.DataHoraEmissao), "yyyyMMdd") < Format(CDate(DataInicioEnvioXML), "yyyyMMdd") Then
                                    AchouEmProcessamento = "Erro - Data Emissao XML (NF3e) Inferior ao Limite Inicial da Data de Contratação dos Serviços que é: " & Format(CDate(DataInicioEnvioXML), "dd/MM/yyyy") & " - CaixaEntrada = " & CaixaEntrada & "-" & NomeDoCliente
                                    Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, AchouEmProcessamento, ArquivoLogOperacao)
                                    ' As with NF-e, an early date under the recipient falls back
                                    ' to the emitter instead of rejecting the file.
                                    GoTo ValidandoEmitenteCaixaEntradaNF3e

                                End If

                                ' The upload is a method of the reader and receives that same
                                ' reader as an argument. Unlike the NF-e, CT-e and SAT helpers, it
                                ' takes no GuardarXmlRepositorioSomente.
                                NF3eLidoObj.EnviaSQLNF3eXML(ConnectionStringDBCentralizador, _
                                                            ConnectionStringMYGASGER, _
                                                            ConnectionStringArcXML, _
                                                            ArquivoLogOperacao, _
                                                            Path, _
                                                            CaixaEntrada, _
                                                            NF3eLidoObj, _
                                                            NF3eLidoObj.Dados.ConteudoXML, _
                                                            ArquivoPreviamenteEnviado, _
                                                            IDCentralizador, _
                                                            TSPED, _
                                                            False)
                            End If
                        Catch ex As Exception
                            Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, "Erro - Envio Registros do Destinatario/Remetente ao Centralizador: " & ex.Message, ArquivoLogOperacao)
                            CaixaEntradaValida = "C"
                            MotivoRejeicao = ""
                            GoTo FimProcessamento
                        End Try
                    End If

ValidandoEmitenteCaixaEntradaNF3e:
                    CaixaEntrada = CaixaEntradaNotaFiscalEletronica

                    If SubirViaRFDWS = "S" Then
                        Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, "SubirViaRFDWS = S, Ignorando Etapa de Identificando Centralizador da Caixa de Entrada como Emitente da NF3e", ArquivoLogOperacao)
                    Else
                        Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, "Identificando Centralizador da Caixa de Entrada como Emitente da NF3e", ArquivoLogOperacao)
                        If TORROREXMonitorValidaCaixaEntrada.ValidaCaixaEntrada(BaseCentralizadorEmManutencao, False, True, False, NF3eLidoObj.Dados.DataHoraEmissao, Path, CaixaEntrada, "", False, ExecucaoAdHoc, IDServidorAPP, ArquivoPreviamenteEnviado, ArquivoLogOperacao, VersaoExecutavel, ServidorTelveza, Microcomputador, ConnectionStringDBCentralizador, ConnectionStringArcXML, ConnectionStringMYGASGER, IDCentralizador, TSPED, EmailDoCentralizador, NomeCentralizador, ServidorLocalCentralizador, PortaIP, EmailGerenciamentoDestinatario, NotificacaoEmail, EmailDoCliente, NomeDoCliente, TipoArmazenagemECF, UF, DataInicioEnvioXML, DataInicioEnvioECF, DataInicioEnvioNFCSAT, SistemaFiscalUsado, Chavereferenciada, UsuarioSefaz, SenhaSefaz, CategoriaUsuarioSefaz, SubirSefaz, AssinanteTrial, CategoriaNota, RodandoLocalmenteTelveza) = False Then
                            ' A failed emitter lookup goes straight to the final decision without
                            ' reading the maintenance flag; only the NF-e branch checks it at that
                            ' point.
                            GoTo ValidacaoFinalizadaNF3e
                        End If
                        If BaseCentralizadorEmManutencao = True Then
                            CaixaEntradaValida = "C"
                            GoTo FimProcessamento
                        End If
                    End If

                    ProcessandoComoNF3eSaida = True

                    Try
                        ArquivoPreviamenteEnviado = False

                        If SubirViaRFDWS = "S" Then
                            Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, "Subindo Arquivo Via RFDWS", ArquivoLogOperacao)

                            Dim campos As String = NF3eLidoObj.Dados.ConteudoXML
                            Dim respostaRetornada As String = ""
                            Dim mensagemRetornada As String = ""
                            Dim xmlRetornado As XmlDocument
                            Dim mensagemErroRFDWS As String
                            Dim parametroEntrada As String
                            Chavereferenciada = "CODIGO_DE_ACESSO"
                            parametroEntrada = MontarParametroEntradaXML(IDCentralizador, CaixaEntrada, Chavereferenciada, Path, NF3eLidoObj.Dados.ChaveAcessoNF3e)
                            Dim wsTORROREX As New RalvaNia.RFDWS.RFDWS

                            If wsTORROREX.Executar(parametroEntrada, campos, respostaRetornada, mensagemRetornada) = False Then
                                Throw New System.Exception("Erro na Comunicação com o RFDWS: Retornado valor FALSE")
                            End If

                            xmlRetornado = New XmlDocument
                            xmlRetornado.LoadXml(respostaRetornada)
                            mensagemErroRFDWS = xmlRetornado.GetElementsByTagName("mensagemErro")(0).InnerText.Trim
                            If mensagemErroRFDWS.Trim.Length <> 0 Then
                                If mensagemErroRFDWS.ToUpper.IndexOf("credencial".ToUpper) >= 0 Then
                                    ' As with NF-e, a credential error at the emitter stage keeps
                                    ' the file in the inbox as "C".
                                    CaixaEntradaValida = "C"
                                    GoTo FimProcessamento
                                Else
                                    Throw New System.Exception(mensagemErroRFDWS)
                                End If
                            End If
                        Else
                            If Format(CDate(NF3eLidoObj.Dados.DataHoraEmissao), "yyyyMMdd") < Format(CDate(DataInicioEnvioXML), "yyyyMMdd") Then
                                AchouEmProcessamento = "Erro - Data Emissao XML (NF3e) Inferior ao Limite Inicial da Data de Contratação dos Serviços que é: " & Format(CDate(DataInicioEnvioXML), "dd/MM/yyyy") & " - CaixaEntrada = " & CaixaEntrada & "-" & NomeDoCliente
                                Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, AchouEmProcessamento, ArquivoLogOperacao)
                                CaixaEntradaValida = "E"
                                MotivoRejeicao = "E"
                                GoTo FimProcessamento
                            End If

                            ' Same reader and text as the recipient upload; only CaixaEntrada
                            ' differs.
                            NF3eLidoObj.EnviaSQLNF3eXML(ConnectionStringDBCentralizador, _
                                                        ConnectionStringMYGASGER, _
                                                        ConnectionStringArcXML, _
                                                        ArquivoLogOperacao, _
                                                        Path, _
                                                        CaixaEntrada, _
                                                        NF3eLidoObj, _
                                                        NF3eLidoObj.Dados.ConteudoXML, _
                                                        ArquivoPreviamenteEnviado, _
                                                        IDCentralizador, _
                                                        TSPED, _
                                                        False)
                        End If
                    Catch ex As Exception
                        Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, "Erro - Envio Registros do Emitente ao Centralizador: " & ex.Message, ArquivoLogOperacao)
                        CaixaEntradaValida = "C"
                        MotivoRejeicao = ""
                        GoTo FimProcessamento
                    End Try

ValidacaoFinalizadaNF3e:
                    NF3eLidoObj = Nothing
                    ' With SubirViaRFDWS "S" the emitter stage is always entered before this
                    ' point, so the unknown outcome can only follow a failed lookup.
                    If ProcessandoComoNF3eEntrada = False And ProcessandoComoNF3eSaida = False Then
                        ChaveApocrifa = True
                        Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, "ALERTA - Não Foi Possivel Validar Como Caixa de Entrada o Emitente: " & CaixaEntradaNotaFiscalEletronica & " e o Destinatario/Remetente: " & CaixaEntradaNotaFiscalDestinatario, ArquivoLogOperacao)
                        CaixaEntradaValida = "E"
                        MotivoRejeicao = "D"
                        GoTo FimProcessamento
                    End If
                ElseIf TipoDocFiscal = "NFCom" Then

                    ' NFCom follows the same flow as NF3e, with no protocol, environment or cStat
                    ' check.
                    Dim NFComLidoObj As New NFComLida
                    Try
                        ' As in the NF3e branch, the reader receives the file path and the text
                        ' with CDATA markers removed.
                        NFComLidoObj.LeituraXML(m_File, XDoc.InnerXml.Replace("<![CDATA[", "").Replace("]]>", ""))
                    Catch ex As Exception
                        AchouEmProcessamento = "Erro - XML tem problemas na estrutura e foi movido para a Pasta de Erro no Servidor (" & PathErros & ")"
                        AchouEmProcessamento = AchouEmProcessamento & " - " & ex.Message
                        Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, AchouEmProcessamento, ArquivoLogOperacao)
                        CaixaEntradaValida = "E"
                        MotivoRejeicao = "E"
                        GoTo FimProcessamento
                    End Try

                    If NFComLidoObj.DadosNFComLida.CNPJCPFEmitente.Trim.Length = 0 Then
                        AchouEmProcessamento = "Erro - XML não é um Arquivo Válido de NFCom e não Identificado as Tags do Emitente"
                        Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, AchouEmProcessamento, ArquivoLogOperacao)
                        CaixaEntradaValida = "E"
                        MotivoRejeicao = "E"
                        GoTo FimProcessamento
                    End If

                    If NFComLidoObj.DadosNFComLida.ChaveAcessoNFCom.Trim.Length = 0 Then
                        AchouEmProcessamento = "Erro - Chave de Acesso da NFCom não Localizada Dentro do XML. Possivelmente Sem Protocolo. Emitente:" & NFComLidoObj.DadosNFComLida.CNPJCPFEmitente & " - Destinatario: " & NFComLidoObj.DadosNFComLida.CNPJCPFDestinatario
                        Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, AchouEmProcessamento, ArquivoLogOperacao)
                        CaixaEntradaValida = "E"
                        MotivoRejeicao = "E"
                        GoTo FimProcessamento
                    End If

                    If NFComLidoObj.DadosNFComLida.ChaveAcessoNFCom.Trim.Length <> 44 Then
                        AchouEmProcessamento = "Erro - Chave de Acesso da NFCom Possui Tamanho Inválido - Emitente: " & NFComLidoObj.DadosNFComLida.CNPJCPFEmitente & " - Destinatario: " & NFComLidoObj.DadosNFComLida.CNPJCPFDestinatario
                        Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, AchouEmProcessamento, ArquivoLogOperacao)
                        CaixaEntradaValida = "E"
                        MotivoRejeicao = "E"
                        GoTo FimProcessamento
                    End If

                    Dim CategoriaNota As String = ""
                    CategoriaNota = "NFCom"

                    Dim ProcessandoComoNFComEntrada As Boolean = False
                    Dim ProcessandoComoNFComSaida As Boolean = False

                    Dim CaixaEntradaNotaFiscalEletronica As String = NFComLidoObj.DadosNFComLida.CNPJCPFEmitente
                    Dim CaixaEntradaNotaFiscalDestinatario As String = NFComLidoObj.DadosNFComLida.CNPJCPFDestinatario
                    ArquivoPreviamenteEnviado = False
                    CaixaEntradaValida = "S"

                    If CaixaEntradaNotaFiscalDestinatario = CaixaEntradaNotaFiscalEletronica Then
                        'Não Entra na Rotina de Verificação se o Remetente/Destinatario é Centralizador ...
                    Else
                        CaixaEntrada = CaixaEntradaNotaFiscalDestinatario
                        If CaixaEntrada.Trim.Length <> 14 Then
                            GoTo ValidandoEmitenteCaixaEntradaNFCom
                        End If

                        If SubirViaRFDWS = "S" Then
                            Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, "SubirViaRFDWS = S, Ignorando Etapa de Identificando Centralizador da Caixa de Entrada como Destinatario/Remetente da NFCom", ArquivoLogOperacao)
                        Else
                            Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, "Identificando Centralizador da Caixa de Entrada como Destinatario/Remetente da NFCom", ArquivoLogOperacao)
                            ' The lookup flags match the NF3e branch; only the date source and the
                            ' category differ.
                            If TORROREXMonitorValidaCaixaEntrada.ValidaCaixaEntrada(BaseCentralizadorEmManutencao, False, True, False, NFComLidoObj.DadosNFComLida.DataHoraEmissao, Path, CaixaEntrada, "", False, ExecucaoAdHoc, IDServidorAPP, ArquivoPreviamenteEnviado, ArquivoLogOperacao, VersaoExecutavel, ServidorTelveza, Microcomputador, ConnectionStringDBCentralizador, ConnectionStringArcXML, ConnectionStringMYGASGER, IDCentralizador, TSPED, EmailDoCentralizador, NomeCentralizador, ServidorLocalCentralizador, PortaIP, EmailGerenciamentoDestinatario, NotificacaoEmail, EmailDoCliente, NomeDoCliente, TipoArmazenagemECF, UF, DataInicioEnvioXML, DataInicioEnvioECF, DataInicioEnvioNFCSAT, SistemaFiscalUsado, Chavereferenciada, UsuarioSefaz, SenhaSefaz, CategoriaUsuarioSefaz, SubirSefaz, AssinanteTrial, CategoriaNota, RodandoLocalmenteTelveza) = False Then
                                If BaseCentralizadorEmManutencao = True Then
                                    CaixaEntradaValida = "C"
                                    GoTo FimProcessamento
                                Else
                                    Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, "ALERTA - O erro acima se refere a tentativa de validação do CNPJ do Destinatario/Remetente. Será tentado a validação do CNPJ do emitente..." & AchouEmProcessamento, ArquivoLogOperacao)
                                    GoTo ValidandoEmitenteCaixaEntradaNFCom
                                End If
                            Else
                                If BaseCentralizadorEmManutencao = True Then
                                    CaixaEntradaValida = "C"
                                    GoTo FimProcessamento
                                End If
                            End If
                        End If

                        ProcessandoComoNFComEntrada = True

                        Try
                            ArquivoPreviamenteEnviado = False

                            If SubirViaRFDWS = "S" Then
                                Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, "Subindo Arquivo Via RFDWS", ArquivoLogOperacao)

                                Dim campos As String = NFComLidoObj.DadosNFComLida.ConteudoXML
                                Dim respostaRetornada As String = ""
                                Dim mensagemRetornada As String = ""
                                Dim xmlRetornado As XmlDocument
                                Dim mensagemErroRFDWS As String
                                Dim parametroEntrada As String
                                Chavereferenciada = "CODIGO_DE_ACESSO"
                                parametroEntrada = MontarParametroEntradaXML(IDCentralizador, CaixaEntrada, Chavereferenciada, Path, NFComLidoObj.DadosNFComLida.ChaveAcessoNFCom)
                                Dim wsTORROREX As New RalvaNia.RFDWS.RFDWS

                                If wsTORROREX.Executar(parametroEntrada, campos, respostaRetornada, mensagemRetornada) = False Then
                                    Throw New System.Exception("Erro na Comunicação com o RFDWS: Retornado valor FALSE")
                                End If

                                xmlRetornado = New XmlDocument
                                xmlRetornado.LoadXml(respostaRetornada)
                                mensagemErroRFDWS = xmlRetornado.GetElementsByTagName("mensagemErro")(0).InnerText.Trim
                                If mensagemErroRFDWS.Trim.Length <> 0 Then
                                    If mensagemErroRFDWS.ToUpper.IndexOf("credencial".ToUpper) >= 0 Then
                                        GoTo ValidandoEmitenteCaixaEntradaNFCom
                                    Else
                                        Throw New System.Exception(mensagemErroRFDWS)
                                    End If
                                End If
                            Else
                                ' As in the NF3e branch, an early recipient date is logged and
                                ' passed over rather than filed.
                                If Format(CDate(NFComLidoObj.DadosNFComLida.DataHoraEmissao), "yyyyMMdd") < Format(CDate(DataInicioEnvioXML), "yyyyMMdd") Then
                                    AchouEmProcessamento = "Erro - Data Emissao XML (NFCom) Inferior ao Limite Inicial da Data de Contratação dos Serviços que é: " & Format(CDate(DataInicioEnvioXML), "dd/MM/yyyy") & " - CaixaEntrada = " & CaixaEntrada & "-" & NomeDoCliente
                                    Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, AchouEmProcessamento, ArquivoLogOperacao)
                                    GoTo ValidandoEmitenteCaixaEntradaNFCom
                                End If

                                ' A normal return ends the recipient stage, and the flow continues
                                ' into the emitter stage below.
                                NFComLidoObj.EnviaSQLNFComXML(ConnectionStringDBCentralizador, _
                                                              ConnectionStringMYGASGER, _
                                                              ConnectionStringArcXML, _
                                                              ArquivoLogOperacao, _
                                                              Path, _
                                                              CaixaEntrada, _
                                                              NFComLidoObj, _
                                                              NFComLidoObj.DadosNFComLida.ConteudoXML, _
                                                              ArquivoPreviamenteEnviado, _
                                                              IDCentralizador, _
                                                              TSPED, _
                                                              False)
                            End If
                        Catch ex As Exception
                            Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, "Erro - Envio Registros do Destinatario/Remetente ao Centralizador: " & ex.Message, ArquivoLogOperacao)
                            CaixaEntradaValida = "C"
                            MotivoRejeicao = ""
                            GoTo FimProcessamento
                        End Try
                    End If

ValidandoEmitenteCaixaEntradaNFCom:
                    CaixaEntrada = CaixaEntradaNotaFiscalEletronica

                    If SubirViaRFDWS = "S" Then
                        Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, "SubirViaRFDWS = S, Ignorando Etapa de Identificando Centralizador da Caixa de Entrada como Emitente da NFCom", ArquivoLogOperacao)
                    Else
                        Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, "Identificando Centralizador da Caixa de Entrada como Emitente da NFCom", ArquivoLogOperacao)
                        If TORROREXMonitorValidaCaixaEntrada.ValidaCaixaEntrada(BaseCentralizadorEmManutencao, False, True, False, NFComLidoObj.DadosNFComLida.DataHoraEmissao, Path, CaixaEntrada, "", False, ExecucaoAdHoc, IDServidorAPP, ArquivoPreviamenteEnviado, ArquivoLogOperacao, VersaoExecutavel, ServidorTelveza, Microcomputador, ConnectionStringDBCentralizador, ConnectionStringArcXML, ConnectionStringMYGASGER, IDCentralizador, TSPED, EmailDoCentralizador, NomeCentralizador, ServidorLocalCentralizador, PortaIP, EmailGerenciamentoDestinatario, NotificacaoEmail, EmailDoCliente, NomeDoCliente, TipoArmazenagemECF, UF, DataInicioEnvioXML, DataInicioEnvioECF, DataInicioEnvioNFCSAT, SistemaFiscalUsado, Chavereferenciada, UsuarioSefaz, SenhaSefaz, CategoriaUsuarioSefaz, SubirSefaz, AssinanteTrial, CategoriaNota, RodandoLocalmenteTelveza) = False Then
                            ' As in the NF3e branch, a failed emitter lookup skips the maintenance
                            ' test and goes to the final decision.
                            GoTo ValidacaoFinalizadaNFCom
                        Else
                            If BaseCentralizadorEmManutencao = True Then
                                CaixaEntradaValida = "C"
                                GoTo FimProcessamento
                            End If
                        End If
                    End If

                    ProcessandoComoNFComSaida = True

                    Try
                        ArquivoPreviamenteEnviado = False

                        If SubirViaRFDWS = "S" Then
                            Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, "Subindo Arquivo Via RFDWS", ArquivoLogOperacao)

                            Dim campos As String = NFComLidoObj.DadosNFComLida.ConteudoXML
                            Dim respostaRetornada As String = ""
                            Dim mensagemRetornada As String = ""
                            Dim xmlRetornado As XmlDocument
                            Dim mensagemErroRFDWS As String
                            Dim parametroEntrada As String
                            Chavereferenciada = "CODIGO_DE_ACESSO"
                            parametroEntrada = MontarParametroEntradaXML(IDCentralizador, CaixaEntrada, Chavereferenciada, Path, NFComLidoObj.DadosNFComLida.ChaveAcessoNFCom)
                            Dim wsTORROREX As New RalvaNia.RFDWS.RFDWS

                            If wsTORROREX.Executar(parametroEntrada, campos, respostaRetornada, mensagemRetornada) = False Then
                                Throw New System.Exception("Erro na Comunicação com o RFDWS: Retornado valor FALSE")
                            End If

                            xmlRetornado = New XmlDocument
                            xmlRetornado.LoadXml(respostaRetornada)
                            mensagemErroRFDWS = xmlRetornado.GetElementsByTagName("mensagemErro")(0).InnerText.Trim
                            If mensagemErroRFDWS.Trim.Length <> 0 Then
                                If mensagemErroRFDWS.ToUpper.IndexOf("credencial".ToUpper) >= 0 Then
                                    ' As with NF-e, a credential error at the emitter stage keeps
                                    ' the file in the inbox as "C".
                                    CaixaEntradaValida = "C"
                                    GoTo FimProcessamento
                                Else
                                    Throw New System.Exception(mensagemErroRFDWS)
                                End If
                            End If
                        Else
                            If Format(CDate(NFComLidoObj.DadosNFComLida.DataHoraEmissao), "yyyyMMdd") < Format(CDate(DataInicioEnvioXML), "yyyyMMdd") Then
                                AchouEmProcessamento = "Erro - Data Emissao XML (NFCom) Inferior ao Limite Inicial da Data de Contratação dos Serviços que é: " & Format(CDate(DataInicioEnvioXML), "dd/MM/yyyy") & " - CaixaEntrada = " & CaixaEntrada & "-" & NomeDoCliente
                                Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, AchouEmProcessamento, ArquivoLogOperacao)
                                CaixaEntradaValida = "E"
                                MotivoRejeicao = "E"
                                GoTo FimProcessamento
                            End If

                            NFComLidoObj.EnviaSQLNFComXML(ConnectionStringDBCentralizador, _
                                                          ConnectionStringMYGASGER, _
                                                          ConnectionStringArcXML, _
                                                          ArquivoLogOperacao, _
                                                          Path, _
                                                          CaixaEntrada, _
                                                          NFComLidoObj, _
                                                          NFComLidoObj.DadosNFComLida.ConteudoXML, _
                                                          ArquivoPreviamenteEnviado, _
                                                          IDCentralizador, _
                                                          TSPED, _
                                                          False)
                        End If
                    Catch ex As Exception
                        Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, "Erro - Envio Registros do Emitente ao Centralizador: " & ex.Message, ArquivoLogOperacao)
                        CaixaEntradaValida = "C"
                        MotivoRejeicao = ""
                        GoTo FimProcessamento
                    End Try

ValidacaoFinalizadaNFCom:
                    NFComLidoObj = Nothing
                    If ProcessandoComoNFComEntrada = False And ProcessandoComoNFComSaida = False Then
                        ChaveApocrifa = True
                        Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, "ALERTA - Não Foi Possivel Validar Como Caixa de Entrada o Emitente: " & CaixaEntradaNotaFiscalEletronica & " e o Destinatario/Remetente: " & CaixaEntradaNotaFiscalDestinatario, ArquivoLogOperacao)
                        CaixaEntradaValida = "E"
                        MotivoRejeicao = "D"
                        GoTo FimProcessamento
                    Else
                        'Continuar
                    End If
                Else
                    'Tipo de Documento não tratado
                    'Continuar com próximo arquivo
                End If
' Every branch above arrives with CaixaEntradaValida set. A value other than "S", "E" or "C" would
' match no branch below, and the file would be deleted without a copy.
FimProcessamento:
                ' A file reported as already sent is kept in the inbox, and this overrides even
                ' "S".
                If ArquivoPreviamenteEnviado Then
                    ' An already-sent file is therefore read again on the next run rather than
                    ' filed.
                    CaixaEntradaValida = "C"
                End If

                'Movimentar Arquivo Conforme a Caixa de Entrada ('S'=OK 'E'=Erro, separado pelo Motivo de Rejeição 'C'=Mantido na Caixa de Entrada)
                If CaixaEntradaValida = "C" Then
                    ' A kept file is read again by the next run, or by a SAT restart within this
                    ' call.
                    Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, "Mantendo o  Arquivo na Caixa de Entrada: " & PathCaixaEntradaUpload, ArquivoLogOperacao)
                    ' Skips ExcluirArquivo, so the file stays where it is; a kept CT-e or NF-e
                    ' still counts toward the run limit.
                    GoTo ProximoArquivo
                ElseIf CaixaEntradaValida = "E" Then
                    ' With PathErros empty nothing is copied, yet the file is still deleted at
                    ' ExcluirArquivo. The same holds for PathBackupEnviados in the "S" branch.
                    If PathErros.Trim.Length <> 0 Then
                        m_destinationDirectory = PathErros
                        If Not System.IO.Directory.Exists(m_destinationDirectory) Then
                            ' CreateDirectory also creates any missing parent folders.
                            System.IO.Directory.CreateDirectory(m_destinationDirectory)
                        End If

                        ' "E" and "P" both go to ESTRUTURA, and "D" goes to DESCONHECIDOS. Any
                        ' other value, including an empty one, leaves the copy in the root of
                        ' PathErros.
                        If MotivoRejeicao = "E" Then
                            m_destinationDirectory = m_destinationDirectory & "\ESTRUTURA"
                        ElseIf MotivoRejeicao = "P" Then
                            m_destinationDirectory = m_destinationDirectory & "\ESTRUTURA"
                        ElseIf MotivoRejeicao = "D" Then
                            m_destinationDirectory = m_destinationDirectory & "\DESCONHECIDOS"
                        End If

                        If Not System.IO.Directory.Exists(m_destinationDirectory) Then
                            System.IO.Directory.CreateDirectory(m_destinationDirectory)
                        End If

                        ' CaixaEntrada holds the last CNPJ tried. On paths that reached the
                        ' emitter stage, the subfolder is therefore the emitter's.
                        If SubPastaErros = "S" And CaixaEntrada.Trim.Length <> 0 Then
                            m_destinationDirectory = m_destinationDirectory & "\" & CaixaEntrada
                            If Not System.IO.Directory.Exists(m_destinationDirectory) Then
                                System.IO.Directory.CreateDirectory(m_destinationDirectory)
                            End If
                        End If

                        ' The copy overwrites any file of the same name already in the folder. The
                        ' delete at ExcluirArquivo then completes the move.
                        File.Copy(m_File, m_destinationDirectory & "\" & Path, True)

                        ' The log says the file is moving, but at this point it has only been
                        ' copied; the move finishes with the delete at ExcluirArquivo.
                        Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, "Movendo Arquivo para: " & m_destinationDirectory, ArquivoLogOperacao)

                        If ReprocessarXMLSAT = False Then
                            Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, "----Arquivo Não Processado----", ArquivoLogOperacao)
                        End If

                    End If
                ElseIf CaixaEntradaValida = "S" Then
                    If PathBackupEnviados.Trim.Length <> 0 Then
                        m_destinationDirectory = PathBackupEnviados
                        If Not System.IO.Directory.Exists(m_destinationDirectory) Then
                            System.IO.Directory.CreateDirectory(m_destinationDirectory)
                        End If

                        ' The backup subfolder follows the same rule as the error subfolder, using
                        ' the CNPJ last tried.
                        If SubPastaBackupEnviados = "S" And CaixaEntrada.Trim.Length <> 0 Then
                            m_destinationDirectory = m_destinationDirectory & "\" & CaixaEntrada
                            If Not System.IO.Directory.Exists(m_destinationDirectory) Then
                                System.IO.Directory.CreateDirectory(m_destinationDirectory)
                            End If
                        End If
                        ' Overwrites a same-named copy in the backup folder, so resending a file
                        ' replaces its earlier backup.
                        File.Copy(m_File, m_destinationDirectory & "\" & Path, True)

                        Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, "Backup Efetuado para: " & m_destinationDirectory, ArquivoLogOperacao)
                    End If

                    ' Any message left in AchouEmProcessamento, such as an early-date fallback,
                    ' stops the success flag and log line from being set.
                    If AchouEmProcessamento.Trim.Length = 0 Then
                        ' A file that needed the UTF-8 rewrite still carries the load error text
                        ' in AchouEmProcessamento, so it is backed up but neither this flag nor
                        ' the success line is set for it.
                        XMLTransmitidoComSucesso = True
                        Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, "----Arquivo Transmitido ao Centralizador Com Sucesso----", ArquivoLogOperacao)
                    End If
                End If

' Reached after filing ("S" or "E") and directly for a rejected extension, but not for a kept
' file.
ExcluirArquivo:
                ' File.Delete fails on read-only files, so the attributes are cleared first.
                File.SetAttributes(m_File, FileAttributes.Normal)
                ' For a single unwrapped SAT document the file deleted is the original on disk,
                ' wrapper included, since the unwrap happened only in memory.
                File.Delete(m_File)

ProximoArquivo:
                ' The limit counts the position in the file list (i + 1), not the files uploaded,
                ' and it is checked only after a CT-e or NF-e. Example: a limit of "50" stops
                ' after the 50th listed file if that file is a CT-e or NF-e; otherwise it stops
                ' after the next CT-e or NF-e. Val of an empty or non-numeric limit is 0, so the
                ' loop then stops after the first such file. Only ExecucaoAdHoc "S" lifts the
                ' limit.
                If TipoDocFiscal = "CTE" Or TipoDocFiscal = "NFE" Then
                    If i + 1 >= Val(QtdeLimiteArquivosXMLSubir) And ExecucaoAdHoc.Trim <> "S" Then
                        Call Funcoes.GravaLogOperacao("", "", "Atingido o Limite de " & QtdeLimiteArquivosXMLSubir & " Arquivos XMLs a serem Transmitidos Nesta Rodada.", ArquivoLogOperacao)
                        ' Exit For still runs Finally. If a SAT batch was split earlier in this
                        ' pass, the restart below rescans, and the position count starts again
                        ' from 1.
                        Exit For
                    End If
                End If
            Next

        Catch ex As Exception
            ' Logged with the Path and CaixaEntrada of the file that was being handled, so the log
            ' shows where the pass stopped.
            Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, "Erro no Processamento: " & ex.Message, ArquivoLogOperacao)
            XMLTransmitidoComSucesso = False
        Finally
            ' Written at the end of every pass that reaches the loop, in every mode, so a
            ' restarted call logs one end marker per pass.
            Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, "===FIM DE PROCESSAMENTO===(Sub - ProcessaXMLNFe)======================================================================================================", ArquivoLogOperacao)
        End Try

        ' Jumps back to rescan the inbox and read the split SAT items.
        If ReprocessarXMLSAT = True Then
            Call Funcoes.GravaLogOperacao(Path, CaixaEntrada, "===RE-INICIAR PROCESSAMENTO dos Arquivos XMLs de SAT Desmembrados (Sub - ProcessaXMLNFe)======================================================================================================", ArquivoLogOperacao)
            GoTo ReiniciarProcessamento
        End If
    End Sub

    ''' <summary>
    ''' Records a rejected document in RFDXMLRejeitados, stamped with the server's Getdate() and
    ''' Visualizado "N". Returns True on success. On any failure, including a DataEmissao that CDate
    ''' cannot convert, it logs the error and returns False, the Boolean default.
    ''' </summary>
    Private Function GravarLOGFaltandoProtocolo(ByVal ConnectionStringDBCentralizador As String, _
                                               ByVal CaixaEntrada As String, _
                                               ByVal CNPJCPFEmitente As String, _
                                               ByVal RazaoSocialEmitente As String, _
                                               ByVal NumeroE As String, _
                                               ByVal DataEmissao As String, _
                                               ByVal ChaveAcesso As String, _
                                               ByVal TipoXML As String, _
                                               ByVal Mensagem As String, _
                                               ByVal NomeArquivo As String, _
                                               ByVal ArquivoLogOperacao As String) As Boolean

        Dim ConsultaSQL As String = ""
        ' A fresh connection per call; nothing is shared between rejection rows.
        Dim conClient As OleDb.OleDbConnection = New OleDb.OleDbConnection
        ' oCmd is bound to this call's connection before Open, so the insert runs on it.
        Dim oCmd As New OleDb.OleDbCommand

        conClient.ConnectionString = ConnectionStringDBCentralizador
        oCmd.Connection = conClient

        Try
            ' The connection is new, so it is always closed at this point, and the 60-second
            ' timeout is set on every call.
            If conClient.State = ConnectionState.Closed Then
                conClient.Open()
                oCmd.CommandTimeout = 60
            End If

            ' Ten columns are listed. DataHora takes Getdate(), and the other nine match nine ?
            ' markers and nine parameters.
            ConsultaSQL = "insert into RFDXMLRejeitados ("
            ConsultaSQL = ConsultaSQL & "DataHora,"
            ConsultaSQL = ConsultaSQL & "CaixaEntrada,"
            ConsultaSQL = ConsultaSQL & "CNPJCPFEmitente,"
            ConsultaSQL = ConsultaSQL & "RazaoSocialEmitente,"
            ConsultaSQL = ConsultaSQL & "NumeroE,"
            ConsultaSQL = ConsultaSQL & "DataEmissao,"
            ConsultaSQL = ConsultaSQL & "ChaveAcesso,"
            ConsultaSQL = ConsultaSQL & "TipoXML,"
            ConsultaSQL = ConsultaSQL & "Mensagem,"
            ConsultaSQL = ConsultaSQL & "Visualizado"
            ConsultaSQL = ConsultaSQL & ") values ("
            ' Getdate() runs on the database server, so the row's timestamp comes from the server
            ' clock, not this machine's.
            ConsultaSQL = ConsultaSQL & "Getdate(),"
            ' OLE DB binds the ? markers by position and ignores the parameter names. The
            ' AddWithValue calls must therefore stay in the same order as the column list.
            ConsultaSQL = ConsultaSQL & "?,"
            ConsultaSQL = ConsultaSQL & "?,"
            ConsultaSQL = ConsultaSQL & "?,"
            ConsultaSQL = ConsultaSQL & "?,"
            ConsultaSQL = ConsultaSQL & "?,"
            ConsultaSQL = ConsultaSQL & "?,"
            ConsultaSQL = ConsultaSQL & "?,"
            ConsultaSQL = ConsultaSQL & "?,"
            ConsultaSQL = ConsultaSQL & "?)"
            oCmd.CommandText = ConsultaSQL
            oCmd.Parameters.AddWithValue("@CaixaEntrada", CaixaEntrada)
            oCmd.Parameters.AddWithValue("@CNPJCPFEmitente", CNPJCPFEmitente)
            oCmd.Parameters.AddWithValue("@RazaoSocialEmitente", RazaoSocialEmitente)
            ' Val stores the number as a numeric value, and non-numeric text becomes 0.
            oCmd.Parameters.AddWithValue("@NumeroE", Val(NumeroE))
            ' CDate reads DataEmissao with the current culture and the value is sent as yyyy/MM/dd
            ' text. A value CDate cannot read throws, and the row is not written.
            oCmd.Parameters.AddWithValue("@DataEmissao", Format(CDate(DataEmissao), "yyyy/MM/dd"))
            oCmd.Parameters.AddWithValue("@ChaveAcesso", ChaveAcesso)
            oCmd.Parameters.AddWithValue("@TipoXML", TipoXML)
            oCmd.Parameters.AddWithValue("@Mensagem", Mensagem)
            oCmd.Parameters.AddWithValue("@Visualizado", "N")
            ' Runs the single insert; the affected-row count it returns is not checked.
            oCmd.ExecuteNonQuery()
            Call Funcoes.GravaLogOperacao(NomeArquivo, CaixaEntrada, "Gravado Registro na Tabela [RFDXMLRejeitados]", ArquivoLogOperacao)
            ' Assigning the function name sets the return value. The Try then ends normally, and
            ' Finally closes the connection.
            GravarLOGFaltandoProtocolo = True
        Catch ex As Exception
            Dim ErroMensagem As String
            Dim AchouEmProcessamento As String
            ErroMensagem = ex.Message
            ' Only the SQL text with its ? markers is logged, not the parameter values.
            AchouEmProcessamento = "Mensagem do Processamento: " & ErroMensagem & " -> SQL: " & oCmd.CommandText.Trim

            Call Funcoes.GravaLogOperacao(NomeArquivo, CaixaEntrada, AchouEmProcessamento, ArquivoLogOperacao)
            ' Leaving the Catch this way still runs Finally, which closes the connection.
            GoTo LimpaMemoria
        Finally
            ' A failed Open leaves the connection closed, so this test skips the Close in that
            ' case.
            If conClient.State = ConnectionState.Open Then
                conClient.Close()
            End If
        End Try
LimpaMemoria:
    End Function

    ''' <summary>
    ''' Builds the request envelope for RFDWS.Executar by string concatenation. The values are
    ''' inserted without escaping, so they must not contain &amp;, &lt; or &gt;.
    ''' </summary>
    Private Function MontarParametroEntradaXML(ByVal Centralizador As String, ByVal CaixaEntrada As String, ByVal CodigoAcesso As String, ByVal NomeArquivo As String, ByVal ChaveAcessoNFE As String) As String
        Dim ParametroEntrada As String = ""

        ' The declaration is not followed by a line break, so <RFDWS> follows it on the same line.
        ParametroEntrada = "<?xml version=""1.0"" encoding=""utf-8""?>"
        ' vbNewLine is a carriage return plus line feed, so the envelope uses Windows line
        ' endings.
        ParametroEntrada = ParametroEntrada & "<RFDWS>" & vbNewLine
        ParametroEntrada = ParametroEntrada & "    <Servico>" & vbNewLine
        ' Versao and Metodo are fixed for every request this class builds.
        ParametroEntrada = ParametroEntrada & "        <Versao>001</Versao>" & vbNewLine
        ParametroEntrada = ParametroEntrada & "        <Metodo>EnviarArquivoXML</Metodo>" & vbNewLine
        ParametroEntrada = ParametroEntrada & "    </Servico>" & vbNewLine
        ParametroEntrada = ParametroEntrada & "    <Credencial>" & vbNewLine
        ParametroEntrada = ParametroEntrada & "        <Centralizador>" & Centralizador & "</Centralizador>" & vbNewLine
        ParametroEntrada = ParametroEntrada & "        <CaixaEntrada>" & CaixaEntrada & "</CaixaEntrada>" & vbNewLine
        ParametroEntrada = ParametroEntrada & "        <CodigoAcesso>" & CodigoAcesso & "</CodigoAcesso>" & vbNewLine
        ParametroEntrada = ParametroEntrada & "    </Credencial>" & vbNewLine
        ParametroEntrada = ParametroEntrada & "    <ParametroEntrada>" & vbNewLine
        ' Callers pass Path, so NomeArquivoXML receives the bare file name, not the full path.
        ParametroEntrada = ParametroEntrada & "        <NomeArquivoXML>" & NomeArquivo & "</NomeArquivoXML>" & vbNewLine
        ' Characters 21–22 of a 44-digit access key hold the model, for example 55 for NF-e and 65
        ' for NFC-e.
        ParametroEntrada = ParametroEntrada & "        <Modelo>" & Mid(ChaveAcessoNFE, 21, 2) & "</Modelo>" & vbNewLine
        ' The full key is sent too. For a key shorter than 22 characters, the Mid above returns
        ' fewer characters or none, so Modelo comes out partial or empty.
        ParametroEntrada = ParametroEntrada & "        <ChaveAcessoXML>" & ChaveAcessoNFE & "</ChaveAcessoXML>" & vbNewLine
        ParametroEntrada = ParametroEntrada & "    </ParametroEntrada>" & vbNewLine
        ParametroEntrada = ParametroEntrada & "</RFDWS>" & vbNewLine
        ' Assigning the function name returns the finished envelope.
        MontarParametroEntradaXML = ParametroEntrada
    End Function
End Class
