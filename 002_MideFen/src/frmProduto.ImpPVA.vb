' Handles several buttons and combo boxes of the product form: it opens related screens after a
' permission check, copies two-character tax situation codes from combo boxes into text fields,
' and imports a pipe-delimited fiscal text file. The import reads the file line by line over one
' shared OleDb connection and command. Participant lines (0150) fill an in-memory table, and
' product lines (0200) are saved through the Produtos class. Each C100 note header sets the
' supplier document used by the following C170 item lines, and each item line creates a
' supplier-product link when none exists. Counts and skipped entries gathered along the way are
' shown in a result window at the end.
Imports MideFen.Funcoes
Imports Microsoft.Win32
Imports System.Windows.Forms
Imports System.IO
Imports System.Text

Partial Public Class frmProduto
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Checks the user's right to this button through Seguranca.TelaAutorizada, passing the clicked
    ''' control as sender; a refusal or any exception during the check ends the handler before the
    ''' dialog is built.
    ''' </summary>
    Private Sub btnEANNotaCadastro_Click(sender As System.Object, e As System.EventArgs) Handles btnEANNotaCadastro.Click
        Dim fd As frmRFDDivergenciasNCM

        Try
            Dim j As New Seguranca(Me.MySettingsUsuarioLogin)
            If Not j.TelaAutorizada(Me.MySettingsConnectionStringMYGASGER, sender, Me.MySettingsPerfilUsuario) Then
                MsgBox("Usuário Sem Permissão de Acesso!", MsgBoxStyle.Exclamation, "MENSAGEM")
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        End Try

        ' The dialog receives the inbox, connection strings and user context of this form; EAN is
        ' set to True, the Excel button shown and the CEST grid hidden, so the same dialog class
        ' serves this listing of products from incoming notes.
        fd = New frmRFDDivergenciasNCM
        fd.Text = "NFe de Entrada - Produtos Não Cadastrados -    (" + Me.CaixaEntrada + ")"
        fd.CaixaEntrada = Me.CaixaEntrada
        fd.NomeCaixaEntrada = NomeCaixaEntrada
        fd.ConnectionStringSPED = Me.ConnectionStringSPED
        fd.MySettingsConnectionStringMYGASGER = Me.MySettingsConnectionStringMYGASGER
        fd.MySettingsConnectionStringCENTRALIZADOR = Me.MySettingsConnectionStringCENTRALIZADOR
        fd.MySettingsIDCentralizador = Me.MySettingsIDCentralizador
        fd.MySettingsUsuarioLogin = Me.MySettingsUsuarioLogin
        fd.MySettingsEstaServidorHistorico = Me.EstaServidorHistorico
        fd.EAN = True
        fd.btnExcel.Visible = True
        fd.dgvCEST.Visible = False
        fd.IndAtiv = Me.IndAtiv

        ' The wait cursor is set and DoEvents lets it repaint before ShowDialog blocks this
        ' handler until the dialog closes.
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        fd.ShowDialog()
    End Sub
    ''' <summary>
    ''' Acts only when this form was opened as a picker from the screen named in TelaOrigem: the
    ''' trimmed Produto cell of the current row is stored in ProdutoSelecionadoTelaOrigem for the
    ''' caller to read after Close. A double-click with no current row raises an exception that is
    ''' shown in a message box.
    ''' </summary>
    Private Sub dtgProdutos_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtgProdutos.DoubleClick
        Try
            If Me.TelaOrigem = "RFDNF1EntradaExcelImp" Then
                Me.ProdutoSelecionadoTelaOrigem = Me.dtgProdutos.CurrentRow.Cells("Produto").Value.ToString.Trim
                Me.Close()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Launches an external executable from the application's base directory after four checks, in
    ''' this order: screen permission, at least one of the three solicitation flags set to S, the
    ''' selected inbox being the base inbox for product maintenance, and a connection that is not to
    ''' the history database.
    ''' </summary>
    Private Sub btnAtalhoTelaSolicitacaoProdutos_Click(sender As System.Object, e As System.EventArgs) Handles btnAtalhoTelaSolicitacaoProdutos.Click
        Dim Programa As String
        Dim Buffer As String

        Try
            Dim j As New Seguranca(Me.MySettingsUsuarioLogin)
            If Not j.TelaAutorizada(Me.MySettingsConnectionStringMYGASGER, sender, Me.MySettingsPerfilUsuario) Then
                MsgBox("Usuário Sem Permissão de Acesso!", MsgBoxStyle.Exclamation, "MENSAGEM")
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        End Try


        ' The message appears only when all three flags differ from S; any single flag equal to S
        ' lets the user continue.
        If Me.MySettingsClassificarSolicitacao <> "S" And Me.MySettingsAtenderSolicitacao <> "S" And Me.MySettingsCriarProdutosCAT <> "S" Then
            MsgBox("Voce Não Tem Permissão Para Atender Solicitacao de Revisão de Cadastro de Produtos.", MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        End If
        If ManutencaoProibida Then
            MsgBox("Caixa de Entrada Selecionada Não é a Caixa de Entrada (" + CaixaEntradaBaseRelacionaProduto + ") Usada para Referenciar Todas as Demais." + vbCrLf + _
                   "Operações de Manutenção do Cadastro estão Desabilitadas nesta Caixa de Entrada Selecionada.", MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        End If

        If Me.EstaServidorHistorico = "S" Then
            MsgBox("Esta Conexão é com o Database Histórico. Funcionalidade Não Disponível!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        Programa = System.AppDomain.CurrentDomain.BaseDirectory + "TORROREXProdutos.NET.EXE"

        ' The command line is the executable path, a space, then seven values joined by pipes in a
        ' fixed order: login, centralizer ID, inbox, profile and the three solicitation flags; the
        ' launched program must read them in this same order.
        Buffer = Programa + " " + Me.MySettingsUsuarioLogin.Trim
        Buffer += "|" + Me.MySettingsIDCentralizador
        Buffer += "|" + Me.CaixaEntrada.Trim
        Buffer += "|" + Me.MySettingsPerfilUsuario

        Buffer += "|" + Me.MySettingsClassificarSolicitacao
        Buffer += "|" + Me.MySettingsAtenderSolicitacao
        Buffer += "|" + Me.MySettingsCriarProdutosCAT

        ' With Wait set to True, Shell blocks this form until the launched process exits.
        Shell(Buffer, AppWinStyle.NormalFocus, True)

    End Sub

    ''' <summary>
    ''' Opens the chart-of-accounts screen (register 0500) modally with this form's inbox,
    ''' connection and tax context; CaixaEntradaBaseRelacionaProduto is passed empty and TelaOrigem
    ''' is set to GADGETS for that screen to test.
    ''' </summary>
    Private Sub btnPlanoContas_Click(sender As System.Object, e As System.EventArgs) Handles btnPlanoContas.Click
        Dim fd As New frmTORROREXRegistro0500
        fd.CaixaEntrada = Me.CaixaEntrada
        fd.ConnectionStringSPED = Me.ConnectionStringSPED
        fd.EstaServidorHistorico = Me.EstaServidorHistorico
        fd.PRD = Me.PRD
        fd.INTE = Me.INTE
        fd.TSPED = Me.TSPED
        fd.MySettingsPerfilUsuario = Me.MySettingsPerfilUsuario
        fd.MySettingsUsuarioLogin = Me.MySettingsUsuarioLogin
        fd.MySettingsConnectionStringMYGASGER = Me.MySettingsConnectionStringMYGASGER
        fd.MySettingsConnectionStringCENTRALIZADOR = Me.MySettingsConnectionStringCENTRALIZADOR
        fd.MySettingsIDCentralizador = Me.MySettingsIDCentralizador
        fd.RegimeTributario = RegimeTributario
        fd.MySettingsUsuarioLogin = Me.MySettingsUsuarioLogin
        fd.CaixaEntradaBaseRelacionaProduto = ""
        fd.IndAtiv = Me.IndAtiv
        fd.UF = Me.UF
        fd.TelaOrigem = "GADGETS"


        fd.Text = "Plano de Contas Contábeis (0500)"
        fd.ShowDialog()
    End Sub

    ''' <summary>
    ''' Each of these handlers copies the first two characters of the chosen combo text into the
    ''' paired CST text box, e.g. a selection starting with 50 gives 50; Mid returns only what
    ''' exists, so an empty text gives an empty code.
    ''' </summary>
    Private Sub cmbSITPIS_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbSITPIS.SelectedIndexChanged
        Me.txtCSTPisLP.Text = Mid(Me.cmbSITPIS.Text, 1, 2)
    End Sub


    Private Sub cmbSITPISSaida_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbSITPISSaida.SelectedIndexChanged
        Me.txtCSTPisSaidasLP.Text = Mid(Me.cmbSITPISSaida.Text, 1, 2)
    End Sub

    Private Sub cmbSITCOFINS_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbSITCOFINS.SelectedIndexChanged
        Me.txtCSTCofinsLP.Text = Mid(Me.cmbSITCOFINS.Text, 1, 2)
    End Sub

    Private Sub cmbSITCOFINSSaida_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbSITCOFINSSaida.SelectedIndexChanged
        Me.txtCSTCofinsSaidasLP.Text = Mid(Me.cmbSITCOFINSSaida.Text, 1, 2)
    End Sub


    ''' <summary>
    ''' Same two-character copy for the second set of PIS and COFINS combos, entry and exit.
    ''' </summary>
    Private Sub cmbSITPIS_1_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbSITPIS_1.SelectedIndexChanged
        Me.txtCSTPISLP1.Text = Mid(Me.cmbSITPIS_1.Text, 1, 2)
    End Sub


    Private Sub cmbSITPISSaida_1_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbSITPISSaida_1.SelectedIndexChanged
        Me.txtCSTPISSaidasLP1.Text = Mid(Me.cmbSITPISSaida_1.Text, 1, 2)
    End Sub

    Private Sub cmbSITCOFINS_1_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbSITCOFINS_1.SelectedIndexChanged
        Me.txtCSTCofinsLP1.Text = Mid(Me.cmbSITCOFINS_1.Text, 1, 2)
    End Sub

    Private Sub cmbSITCOFINSSaida_1_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbSITCOFINSSaida_1.SelectedIndexChanged
        Me.txtCSTCOFINSSaidasLP1.Text = Mid(Me.cmbSITCOFINSSaida_1.Text, 1, 2)
    End Sub

    ''' <summary>
    ''' Same two-character copy for the third set of PIS and COFINS combos.
    ''' </summary>
    Private Sub cmbSITPIS_2_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbSITPIS_2.SelectedIndexChanged
        Me.txtCSTPisLP2.Text = Mid(Me.cmbSITPIS_2.Text, 1, 2)
    End Sub

    Private Sub cmbSITPISSaida_2_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbSITPISSaida_2.SelectedIndexChanged
        Me.txtCSTPisSaidasLP2.Text = Mid(Me.cmbSITPISSaida_2.Text, 1, 2)
    End Sub

    Private Sub cmbSITCOFINS_2_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbSITCOFINS_2.SelectedIndexChanged
        Me.txtCSTCofinsLP2.Text = Mid(Me.cmbSITCOFINS_2.Text, 1, 2)
    End Sub

    Private Sub cmbSITCOFINSSaida_2_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbSITCOFINSSaida_2.SelectedIndexChanged
        Me.txtCSTCOFINSSaidasLP2.Text = Mid(Me.cmbSITCOFINSSaida_2.Text, 1, 2)
    End Sub

    ''' <summary>
    ''' Imports products and supplier-product links from a pipe-delimited text file chosen by the
    ''' user, after a confirmation prompt. Reading stops at register C990 or 9999, so only lines up
    ''' to the end of block C are processed; 0150 lines must come before the C100 lines that look
    ''' them up, and each C170 uses the values of the last C100 read.
    ''' </summary>
    Private Sub btnImpPVA_Click(sender As System.Object, e As System.EventArgs) Handles btnImpPVA.Click
        Dim cmd As OleDb.OleDbCommand, sql As String
        Dim TXTPVA As String
        Dim Participantes As DataTable
        Dim Linha1 As String
        Dim OpenFD As New OpenFileDialog()
        Dim conn As OleDb.OleDbConnection
        Dim reader0 As OleDb.OleDbDataReader
        Dim Continuacao As String

        OpenFD.FileName = ""
        OpenFD.DefaultExt = ""
        OpenFD.Filter = "Texto|*.TXT*"

        If OpenFD.ShowDialog() <> DialogResult.OK Then
            Exit Sub
        End If

        Continuacao = "Processar o Arquivo Selecionado com as informacoes:" & vbCrLf
        Continuacao += vbCrLf & " -> Arquivo:  " & OpenFD.FileName
        Continuacao += vbCrLf & vbCrLf & "Confirma o Processamento ?"
        If MsgBox(Continuacao, vbQuestion + vbYesNo, "MENSAGEM") = vbNo Then
            Exit Sub
        End If


        Linha1 = ""
        Dim Cabecalho As Boolean = False

        Dim Campos() As String
        Dim Continua As Boolean = False
        Dim QuantidadeRegistroC100 As String = ""
        Dim LinhaProduto As Integer
        Dim Linha As Integer = 0
        Dim QtdInclusao As Integer = 0
        Dim QtdAlteracao As Integer = 0
        Dim QtdInclusaoRelacionado As Integer = 0
        Dim QtdRelacionado As Integer = 0
        Dim COD_PART_C100 As String = ""
        Dim NUM_DOC_C100 As String = ""
        Dim COD_MOD_NFe_C100 As String = ""
        Dim CNPJ_CPFC100 As String = ""
        Dim DATAHORAC100 As String = ""
        Dim CodProdutoC170 As String = ""
        Dim CFOP_Entrada As String = ""
        Dim CodCenarioC170 As String = ""
        Dim UnidadeC170 As String = ""
        Dim CodCenario As String = ""
        Dim CorrelacaoLinha As String = ""
        Dim Produto As String = ""
        Dim ListaLinhasItensNotasNaoLocalizadas As String = ""
        Dim Texto As String = ""
        Dim ProdutoEmitente As String
        Dim Frm As frmMsg

        ' In-memory copy of the participant (0150) lines, searched by COD_PART each time a C100
        ' line is read.
        Participantes = New DataTable
        Participantes.Columns.Add("COD_PART")
        Participantes.Columns.Add("NOME")
        Participantes.Columns.Add("COD_PAIS")
        Participantes.Columns.Add("CNPJ")
        Participantes.Columns.Add("CPF")
        Participantes.Columns.Add("IE")
        Participantes.Columns.Add("COD_MUN")
        Participantes.Columns.Add("SUFRAMA")
        Participantes.Columns.Add("ENDERECO")
        Participantes.Columns.Add("NUM")
        Participantes.Columns.Add("COMPL")
        Participantes.Columns.Add("BAIRRO")
        Participantes.Columns.Add("CNPJ_Contribuinte")

        Dim DataAtual As String

        ' Taken once before reading, so every link inserted in one run shares the same
        ' DataHoraRelacionamento value.
        DataAtual = Format(Now, "yyyy/MM/dd HH:mm:ss")
        conn = New OleDb.OleDbConnection
        ' One connection and one command serve every query and insert of the run; each use resets
        ' CommandText and clears Parameters before binding new values.
        cmd = New OleDb.OleDbCommand
        conn.ConnectionString = Me.ConnectionStringSPED
        cmd.Connection = conn

        ' Holds the expected C100 count read from the 9900 totals register; it is the denominator
        ' of the progress label.
        TXTPVA = CStr(0)
        LinhaProduto = 0
        Me.lblCOD_PART.Text = ""

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        Try

            If conn.State = ConnectionState.Closed Then
                conn.Open()
            End If

            ' Encoding.Default reads the file with the system's ANSI code page.
            Using ReaderLinha As New StreamReader(OpenFD.FileName, System.Text.Encoding.Default)

                Do While Not ReaderLinha.EndOfStream

                    Linha1 = ReaderLinha.ReadLine
                    ' Each line begins with a pipe, so Campos(0) is empty and Campos(1) holds the
                    ' register code; e.g. |0200|ABC|... gives Campos(1) = 0200 and Campos(2) =
                    ' ABC.
                    Campos = Linha1.Split("|"c)

                    If Not Continua Then
                        ' Only the first line is validated: it must split into 17 or 36 pieces,
                        ' otherwise the file is rejected before anything is written.
                        If Not (Campos.Length = 17 Or Campos.Length = 36) Then
                            Throw New System.Exception("Arquivo Não é de um PVA ICMS/IPI Valido")
                        End If

                        Continua = True
                        ' The whole file is read once more as text to find the 9900 line that
                        ' totals the C100 records.
                        Dim InfoArquivo As String = System.IO.File.ReadAllText(OpenFD.FileName)
                        Dim PosReg9900 As Integer = InfoArquivo.IndexOf("|9900|C100|")

                        If PosReg9900 = -1 Then
                            Throw New System.Exception("Registro Totalilzador |9900| para o C100 não Localizado. Estrutura de PVA Inválida!")
                        End If

                        ' Mid is 1-based while IndexOf is 0-based, so the ten characters start at
                        ' the pipe closing C100; e.g. |9900|C100|125| followed by a line break
                        ' gives |125| plus the break, the part before the line feed loses its
                        ' pipes, and Val yields 125.
                        TXTPVA = CStr(Val(Mid(InfoArquivo, PosReg9900 + 11, 10).Split(vbLf(0))(0).Replace("|", "").Replace(vbLf, "")))


                    End If

                    ' Counts every line read, including the first; it is the line number reported
                    ' for item lines without a product.
                    Linha += 1

                    Select Case Campos(1).Trim
                        ' The 0000 header must carry the selected inbox in Campos(7); a mismatch
                        ' throws, and the generic handler below shows the message and ends the
                        ' import.
                        Case "0000"
                            ' Analises para o Registro 0000
                            If Campos(7) <> Me.CaixaEntrada Then
                                ' Abortar a Leitura do Arquivo
                                Cabecalho = True
                                Throw New System.Exception("Arquivo não pertence à Caixa de Entrada selecionada")
                            End If
                        ' Reaching C990 or 9999 leaves the loop, so later registers are never
                        ' read.
                        Case "C990"
                            Cabecalho = True
                            Exit Do

                        Case "0150"
                            '
                            ' Carrega os Dados do Participante - Fica em um Tabela para as Analises Subsequentes
                            '
                            Dim LinhaPart As DataRow = Participantes.NewRow
                            ' Fields 2 to 13 are copied trimmed into the participant row; a 0150
                            ' line with fewer pieces raises IndexOutOfRangeException and ends the
                            ' import through the generic handler.
                            LinhaPart("COD_PART") = Campos(2).ToString.Trim
                            LinhaPart("NOME") = Campos(3).ToString.Trim
                            LinhaPart("COD_PAIS") = Campos(4).ToString.Trim
                            LinhaPart("CNPJ") = Campos(5).ToString.Trim
                            LinhaPart("CPF") = Campos(6).ToString.Trim
                            LinhaPart("IE") = Campos(7).ToString.Trim
                            LinhaPart("COD_MUN") = Campos(8).ToString.Trim
                            LinhaPart("SUFRAMA") = Campos(9).ToString.Trim
                            LinhaPart("ENDERECO") = Campos(10).ToString.Trim
                            LinhaPart("NUM") = Campos(11).ToString.Trim
                            LinhaPart("COMPL") = Campos(12).ToString.Trim
                            LinhaPart("BAIRRO") = Campos(13).ToString.Trim

                            Participantes.Rows.Add(LinhaPart)

                        Case "0200"

                            ' Processamento dos Produtos do Arquivo Texto
                            Dim ObjProduto As New Produtos(Me.MySettingsConnectionStringMYGASGER, Me.MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)
                            ObjProduto.Produto = Campos(2).Trim

                            ' Codes longer than 25 characters are not saved and are listed in the
                            ' final report instead.
                            If ObjProduto.Produto.Trim.Length > 25 Then
                                ListaLinhasItensNotasNaoLocalizadas += vbCrLf & "Produto do 0200 Ignorado: " & ObjProduto.Produto.Trim
                            Else
                                Dim Acao As String
                                Acao = "I"
                                sql = "select * from Produtos"
                                sql += " where cnpjcpfMandatorio = '99999999999999'"
                                sql += " and Produto = ?"

                                cmd.CommandText = sql
                                cmd.Parameters.Clear()
                                cmd.Parameters.AddWithValue("@Produto", ObjProduto.Produto)
                                reader0 = cmd.ExecuteReader

                                If reader0.Read Then
                                    Acao = "A"
                                End If
                                ' The reader is closed before the command is reused on the same
                                ' connection.
                                reader0.Close()

                                ObjProduto.ProdutoRegistroSped = Campos(2).Trim
                                ' The description field feeds three properties: Apelido keeps the
                                ' first 30 characters, DescricaoFiscal the first 29, Descricao the
                                ' whole text.
                                ObjProduto.Apelido = Mid(Campos(3).Trim, 1, 30)
                                ObjProduto.Descricao = Campos(3).Trim
                                ObjProduto.DescricaoFiscal = Mid(Campos(3).Trim, 1, 29)
                                ObjProduto.CB = Campos(4).Trim
                                ' Não Entra pois nao vem a Descrição
                                ObjProduto.UnidadeEstoque = Campos(6).Trim
                                ObjProduto.TipoItem = Campos(7).Trim
                                ' The NCM code in Campos(8) is split into its first four and next
                                ' four characters, e.g. 22071000 gives Capitulo 2207 and ItemNCM
                                ' 1000.
                                ObjProduto.Capitulo = Mid(Campos(8).Trim, 1, 4)
                                ObjProduto.ItemNCM = Mid(Campos(8).Trim, 5, 4)
                                ObjProduto.GeneroItem = Campos(10).Trim
                                ObjProduto.CodigoServico = Campos(11).Trim

                                ' IndicadorPropriedade is fixed to 0 for every imported product.
                                ObjProduto.IndicadorPropriedade = "0"
                                ObjProduto.MySettingsUsuarioLogin = Me.MySettingsUsuarioLogin
                                ObjProduto.modoBackground = Me.modoBackground
                                ObjProduto.NomeDatabaseSPEDOrigem = Me.NomeDatabaseSPEDOrigem
                                ' The save is delegated to Produtos.SalvarRegistrosImpPVA with the
                                ' action chosen above, this form's grids and the inbox and tax
                                ' context.
                                ObjProduto.SalvarRegistrosImpPVA(Me.IndAtiv, Acao, Me.dtgIEstadual, Me.dtgEAN, Me.dtg0205, Me.VincularCaixaEntradaProdutosCB, Me.PRD, Me.TSPED, Me.PrecisaEnviarEmailGrupoProdutos, Me.NomeDatabaseSPED, MySettingsIDCentralizador, MySettingsNomeCentralizador, Me.CaixaEntrada, Me.NomeCaixaEntrada, Me.RegimeEspecialICMS, Me.RegimeBenefEspICMS, False)

                                If Acao = "I" Then
                                    QtdInclusao += 1
                                Else
                                    QtdAlteracao += 1
                                End If
                            End If
                        Case "C100" 'Identificação da Nota de Entrada com Total da Nota

                            ' LinhaProduto counts the C100 lines read; with TXTPVA of 125 the
                            ' third note shows C100 - 3/125, and DoEvents repaints the label
                            ' during the loop.
                            LinhaProduto += 1
                            Me.lblCOD_PART.Text = ("C100 - ") & LinhaProduto & "/" & TXTPVA
                            Application.DoEvents()

                            ' These values stay in effect for every following C170 line until the
                            ' next C100 replaces them.
                            COD_PART_C100 = Campos(2).Trim
                            NUM_DOC_C100 = Campos(3).Trim
                            CNPJ_CPFC100 = Campos(4).Trim
                            COD_MOD_NFe_C100 = Campos(5).Trim
                            QuantidadeRegistroC100 = CStr(Val(Campos(6).Trim))
                            DATAHORAC100 = Campos(7).Trim
                            CFOP_Entrada = Campos(8).Trim
                            CodCenario = Campos(9).Trim

                            'Verificar se o participente 0150 é CNPJ ou CPF para abasteceder a variável CNPJ_CPFC100,
                            Dim LinhaR0150 As DataRow()

                            ' The participant table is searched for a COD_PART equal to the value
                            ' read from Campos(4), with aspas wrapping it for the Select filter.
                            ' When found, its CNPJ replaces the value, or its CPF when the CNPJ is
                            ' blank; when not found, the value read from the file is kept and
                            ' listed in the report.
                            LinhaR0150 = Participantes.Select("COD_PART=" & aspas(CNPJ_CPFC100))
                            If LinhaR0150.Length = 0 Then
                                ListaLinhasItensNotasNaoLocalizadas += vbCrLf & "COD_PART na C100 Inexistente no 0150: " & CNPJ_CPFC100.Trim
                            Else
                                If LinhaR0150(0)("CNPJ").ToString.Trim.Length <> 0 Then
                                    CNPJ_CPFC100 = LinhaR0150(0)("CNPJ").ToString.Trim
                                Else
                                    CNPJ_CPFC100 = LinhaR0150(0)("CPF").ToString.Trim
                                End If

                            End If


                        Case "C170" 'Identificação do Itens da Nota

                            ' Produto is cleared for each item, so an item that fails the test
                            ' below is skipped instead of reusing the previous item's product.
                            Produto = ""   'Usado no Insert do Produto Emitente

                            ' Item fields are taken only when the current note's COD_PART and
                            ' quantity values are both 0; otherwise Produto stays empty and the
                            ' item is skipped.
                            If COD_PART_C100 = "0" And QuantidadeRegistroC100 = "0" Then
                                CodProdutoC170 = Campos(2).Trim
                                Produto = Campos(3).Trim
                                UnidadeC170 = Campos(6).Trim
                                CodCenarioC170 = Campos(11).Trim

                            End If

                            ' An empty product, or a CodProdutoC170 that Val reads as 0 (including
                            ' text not starting with a digit), skips the item through the label at
                            ' the end of the loop.
                            If Produto.Trim.Length = 0 Or Val(CodProdutoC170) = 0 Then
                                GoTo proximoC170
                            End If


                            ' As with 0200, item products longer than 25 characters are only
                            ' listed in the report.
                            If Produto.Trim.Length > 25 Then
                                ListaLinhasItensNotasNaoLocalizadas += vbCrLf & "Produto do C170 Ignorado: " & Produto.Trim
                                GoTo proximoC170
                            End If


                            ' CorrelacaoLinha becomes UsoNFEntrada of the new link and is chosen
                            ' from the code in Campos(11): 1556, 2556, 1407 or 2407 give 3; 1551,
                            ' 2551, 1406 or 2406 give 4; any other code starting with 19 or 29
                            ' gives 5, e.g. 2949 gives 5; anything else leaves it empty.
                            If CodCenarioC170 = "1556" Or CodCenarioC170 = "2556" Or CodCenarioC170 = "1407" Or CodCenarioC170 = "2407" Then
                                CorrelacaoLinha = "3"
                            ElseIf CodCenarioC170 = "1551" Or CodCenarioC170 = "2551" Or CodCenarioC170 = "1406" Or CodCenarioC170 = "2406" Then
                                CorrelacaoLinha = "4"
                            ElseIf Mid(CodCenarioC170, 1, 2) = "19" Or Mid(CodCenarioC170, 1, 2) = "29" Then
                                CorrelacaoLinha = "5"
                            Else
                                CorrelacaoLinha = ""
                            End If


                            ProdutoEmitente = ""
                            ' Evitar a Perda de Valor da Variável Produto 
                            ProdutoEmitente = Produto

                            If ProdutoEmitente.Trim.Length = 0 Then
                                Texto = Texto & "Linha: " & Linha & " - Item da Nota: " & CodProdutoC170 & vbCrLf
                                GoTo proximoC170
                            Else
                                '
                                ' Grava da Tabela Produtos Emitentes se não Achou
                                '
                                Dim ProdutoEmitenteExistente As Boolean

                                ProdutoEmitenteExistente = False

                                ' A link is identified by supplier document and supplier product
                                ' under the fixed mandatory document value; an existing one is
                                ' only counted as already linked and nothing is written.
                                sql = "select * from ProdutoEmitente"
                                sql += " where cnpjcpfMandatorio = '99999999999999'"
                                sql += " and cnpjcpf = ?"
                                sql += " and ProdutoEmitente = ?"

                                cmd.CommandText = sql
                                cmd.Parameters.Clear()
                                cmd.Parameters.AddWithValue("@cnpjcpf", CNPJ_CPFC100.Trim)
                                cmd.Parameters.AddWithValue("@ProdutoEmitente", ProdutoEmitente.Trim)
                                reader0 = cmd.ExecuteReader

                                If reader0.Read Then
                                    ProdutoEmitenteExistente = True
                                End If
                                reader0.Close()

                                If ProdutoEmitenteExistente = True Then
                                    QtdInclusaoRelacionado += 1
                                    GoTo proximoC170
                                End If

                                ' OleDb binds ? placeholders by position, not by the names given
                                ' to AddWithValue, so the parameters below must be added in the
                                ' same order as the placeholders; the mandatory document value and
                                ' the conversion factor of 1 are written as literals between them.
                                sql = "insert into ProdutoEmitente ("
                                sql += "cnpjcpf,"
                                sql += "ProdutoEmitente,"
                                sql += "cnpjcpfMandatorio,"
                                sql += "Produto,"
                                sql += "DataHoraRelacionamento,"
                                sql += "Usuario,"
                                sql += "UsuarioAlteracao,"
                                sql += "UnidadeCompra,"
                                sql += "FatorConvEstoque,"
                                sql += "UsoNFEntrada"
                                sql += ") values ("
                                sql += "?,"
                                sql += "?,"
                                sql += "'99999999999999',"
                                sql += "?,"
                                sql += "?,"
                                sql += "?,"
                                sql += "?,"
                                sql += "?,"
                                sql += SQLDecimal("1.000000") & ","
                                sql += "?)"

                                cmd.CommandText = sql
                                cmd.Parameters.Clear()
                                cmd.Parameters.AddWithValue("@cnpjcpf", CNPJ_CPFC100.Trim)
                                cmd.Parameters.AddWithValue("@ProdutoEmitente", ProdutoEmitente.Trim)
                                ' Produto and ProdutoEmitente receive the same value here, since
                                ' ProdutoEmitente was copied from Produto.
                                cmd.Parameters.AddWithValue("@Produto", Produto.Trim)
                                cmd.Parameters.AddWithValue("@DataHoraRelacionamento", DataAtual.Trim)
                                cmd.Parameters.AddWithValue("@Usuario", Me.MySettingsUsuarioLogin)
                                cmd.Parameters.AddWithValue("@UsuarioAlteracao", Me.MySettingsUsuarioLogin)
                                cmd.Parameters.AddWithValue("@UnidadeCompra", UnidadeC170.Trim)
                                cmd.Parameters.AddWithValue("@UsoNFEntrada", CorrelacaoLinha)
                                cmd.ExecuteNonQuery()

                                QtdRelacionado += 1
                            End If


                        Case "9999" 'Fim das Analises do C170
                            Exit Do
                    End Select 'Fim do Caso do Registros

' Target of every GoTo in the C170 branch; it sits just before Loop, so the next line is read.
proximoC170:

                Loop
                ReaderLinha.Close()
            End Using

            ' The summary lists inclusions and alterations from 0200, new links from C170 and
            ' links that already existed, then any lines without products and the skipped or
            ' unmatched entries collected in ListaLinhasItensNotasNaoLocalizadas.
            Dim Alerta As String
            Alerta = "Processamento Concluido:" & vbCrLf
            Alerta += vbCrLf & " -> Novas Inclusões: " & QtdInclusao
            Alerta += vbCrLf & " -> Novas Alterações: " & QtdAlteracao
            Alerta += vbCrLf & " -> Novas Inclusões Relacionamento: " & QtdRelacionado
            Alerta += vbCrLf & " -> Relacionamentos Ja Existentes: " & QtdInclusaoRelacionado

            If Texto.Trim.Length <> 0 Then
                Texto = Mid(Texto.Trim, 1, Texto.Trim.Length - 1)
                Alerta += vbCrLf & " -> Linhas com Produtos de Notas Inexistentes: " & vbCrLf & Texto
            End If

            If Not String.IsNullOrEmpty(ListaLinhasItensNotasNaoLocalizadas.Trim) Then
                Alerta += vbCrLf & ListaLinhasItensNotasNaoLocalizadas
            End If

            ' frmMsg shows the whole summary modally.
            Frm = New frmMsg
            Frm.TituloTela = "RESULTADO PROCESSAMENTO"
            Frm.Texto = Alerta
            Frm.ShowDialog()

        Catch ex As OleDb.OleDbException
            MsgBox("Mensagem do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        Catch ex As System.Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        Finally
            ' Runs on success, error and early exit alike, closing the shared connection and
            ' restoring the cursor.
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
            Me.Cursor = Cursors.Default
            Application.DoEvents()
        End Try

    End Sub

End Class
