' Loads the fixed-format text files found in a user-chosen folder into a staging area through the
' stored procedure PrRFDRoboECF, then asks PrRFDGerarCadProduto to build a product list from them
' and shows the result in the grid. The click handler runs a fixed sequence on one OleDb
' connection and command: clear previous staging data (D), register a header (A), send each E15
' line as a record (R), then run the generation query. Every call carries CaixaEntrada as
' @Identificacao together with the same device number and date range, which ties the staged rows
' to this run. The Finally block sends D again so the staging rows are removed whether generation
' worked or failed.
Imports System.Data.OleDb
Imports System.IO
Imports System.Text
Imports DocumentFormat.OpenXml.Office2010.Excel


Partial Public Class frmProdutoGerarCadastro
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Helper object used here for reading the INI file, quoting values for the command text,
    ''' formatting numbers and filtering file names.
    ''' </summary>
    Dim Funcoes As New TORROREXMonitorFuncoes
    ''' <summary>
    ''' Chooses the connection string for the generation step only: ConnectionStringSPED when True,
    ''' otherwise the centralizer string that the staging calls always use.
    ''' </summary>
    Dim UsarBaseFisicaSPED As Boolean
    Public MySettingsConnectionStringCENTRALIZADOR As String
    Public ConnectionStringSPED As String
    Public CaixaEntrada As String

    Public DataInicio As String
    Public DataFinal As String

    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents lblMensagens As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents btnVerificarNoCadastro As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnExcel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnMarcarSalvarNaoSalvar As System.Windows.Forms.ToolStripMenuItem

    Private Sub btnGerarCadastroTXT_Click(sender As Object, e As EventArgs) Handles btnGerarCadastroTXT.Click


        ' Clearing the columns first means the column count checked after the Try is above zero
        ' only when this run bound a new result.
        DataGridView1.Columns.Clear()

        ' Lets the grid repaint empty before the modal dialogs open.
        Application.DoEvents()
        btnMarcarSalvarNaoSalvar.Visible = False
        btnVerificarNoCadastro.Visible = False
        btnExcel.Visible = False

        'Lendo o Arquivo Texto
        Dim Arquivo As String
        Dim Linha As String
        Dim Encode As System.Text.Encoding

        Dim Comando As OleDbCommand
        Dim sr As StreamReader = Nothing

        Dim arquivoIni As String
        Dim ATIVARFILTRO As String

        Dim mensagem As String
        mensagem = "ATENÇÃO:" + vbCrLf
        mensagem = mensagem + vbCrLf + "Voce devera selecionar um Diretório/Pasta onde se"
        mensagem = mensagem + vbCrLf + "encontram os os arquivos Textos da CAT da ECF." + vbCrLf
        mensagem = mensagem + vbCrLf + "Certifique-se de que nesta pasta só existam este tipo"
        mensagem = mensagem + vbCrLf + "de Arquivo." + vbCrLf
        MsgBox(mensagem, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "MENSAGEM")

        Dim Comando1 As String
        Dim DataMovimento As String
        Dim DataMovimentoAte As String
        Dim NomeArquivo As String
        Dim Pasta As String = ""
        Dim FBD As New FolderBrowserDialog
        Dim Conexao As OleDbConnection
        Dim ListaArquivos() As String
        Dim SeqRegistro As Integer
        Dim TabelaDinamica As DataSet
        Dim Adaptador As OleDbDataAdapter
        FBD.Description = "Pasta onde se encontram os arquivos TXT da CAT das ECFs"
        ' Cancelling the dialog leaves Pasta empty, which the next check turns into an early exit
        ' before any database work.
        If FBD.ShowDialog = Windows.Forms.DialogResult.OK Then
            Pasta = FBD.SelectedPath & "\"
        Else
            Pasta = ""
        End If
        If Pasta.Trim.Length = 0 Then
            MsgBox("Nenhuma Pasta Selecionado para os Arquivos.", MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, "MENSAGEM")
            Exit Sub
        End If

        mensagem = "Deseja Efetuar a Leitura dos Arquivos ECFs da pasta:" + vbCrLf + Pasta + vbCrLf + vbCrLf + "CONFIRMA ?"
        If MsgBox(mensagem, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then
            Exit Sub
        End If

        '-- PASSANDO PARAMETRO PARA USAR O FORMATO BRASIL BR TB
        '-- 1252 ANSI SE NÂO TIVER O ACENTO
        Encode = System.Text.Encoding.GetEncoding(1252)

        '-- EXTRAIR DETALHE E O FILTRO DO .INI DO ROBOTICO 
        arquivoIni = System.AppDomain.CurrentDomain.BaseDirectory + "RFD.INI"
        ' Filtering by file name is on only when the INI value is exactly "S"; a missing key
        ' defaults to "N", so every file is read.
        ATIVARFILTRO = Funcoes.INIRead(arquivoIni, "RFDMONITORSERVICES", "AtivarFiltro", "N")

        '****************
        '* CONCEITO     *
        '* ----------   *
        '* D = DELETAR  *
        '* A = ANTES    *
        '* R = RECEPÇÃO *
        '****************
        ListaArquivos = Directory.GetFiles(Pasta, "*.*", SearchOption.AllDirectories)
        NomeArquivo = ""
        Linha = ""
        Conexao = New OleDbConnection
        Comando = New OleDbCommand
        Comando.Connection = Conexao
        ' A timeout of zero removes the limit, since staging and generation can run long.
        Comando.CommandTimeout = 0
        '*****************************************
        Comando1 = ""
        '*****************************************
        Me.Cursor = Cursors.WaitCursor

        Dim uso As String
        uso = "ECF"

        Dim NumeroECF As String
        Dim DataHoraRecepCao As Object
        Dim Microcomputador As String
        Dim Protocolo As String
        Dim CodigoAcesso As String
        Dim DataHoraSefaz As Object

        NumeroECF = "PRILAVO0000000000001"
        'deixando normal, pois a minha pergunta de arquivo do EMISSOR sera por D_10900000, a unica que contem tudo
        DataMovimento = "2055/12/31"
        DataMovimentoAte = "2055/12/31"
        DataHoraRecepCao = Format(Now, "yyyy/MM/dd HH:mm:ss")
        Microcomputador = "PRILAVO-COMPUTADOR"
        CodigoAcesso = "1234"
        Protocolo = "99999999999999"
        DataHoraSefaz = Format(Now, "yyyy/MM/dd HH:mm:ss")

        Dim ModeloArquivo As Boolean
        ModeloArquivo = False


        Try
            ' All staging calls use the centralizer database, whatever UsarBaseFisicaSPED says.
            Conexao.ConnectionString = MySettingsConnectionStringCENTRALIZADOR
            If Conexao.State = ConnectionState.Closed Then
                Conexao.Open()
            End If

            Comando1 = "exec PrRFDRoboECF "
            Comando1 += "@Funcao = " & Funcoes.aspas("D") & ","
            Comando1 += "@Identificacao = " & Funcoes.aspas(Me.CaixaEntrada) & ","
            Comando1 += "@modelo  = " & Funcoes.aspas(uso) & ","
            Comando1 += "@NroFabricacao = " & Funcoes.aspas(NumeroECF) & ","
            Comando1 += "@DataMovimento  = " & Funcoes.aspas(DataMovimento) & ","
            Comando1 += "@DataMovimentoAte  = " & Funcoes.aspas(DataMovimentoAte)
            Comando.CommandText = Comando1
            ' Removes rows left by an earlier run with the same identification, device and dates
            ' before new ones are added.
            Comando.ExecuteNonQuery()

            Comando1 = "exec PrRFDRoboECF "
            Comando1 += "@Funcao = " & Funcoes.aspas("A") & ","
            Comando1 += "@Identificacao = " & Funcoes.aspas(Me.CaixaEntrada) & ","
            Comando1 += "@modelo = " & Funcoes.aspas(uso) & ","
            Comando1 += "@NroFabricacao = " & Funcoes.aspas(NumeroECF) & ","
            Comando1 += "@DataMovimento = " & Funcoes.aspas(DataMovimento) & ","
            Comando1 += "@DataMovimentoAte = " & Funcoes.aspas(DataMovimentoAte) & ","

            ' The header is registered with sequence 1 and, at this point, an empty file name,
            ' because NomeArquivo is only filled inside the file loop.
            Comando1 += "@SeqRecepcaoAux = 1,"
            Comando1 += "@DataHoraRecepcao = " & Funcoes.aspas(DataHoraRecepCao) & ","
            Comando1 += "@Microcomputador =" & Funcoes.aspas(Microcomputador) & ","
            Comando1 += "@NomeArquivo =" & Funcoes.aspas(NomeArquivo) & ","
            Comando1 += "@CodigoAcesso = " & Funcoes.aspas(CodigoAcesso) & ","
            Comando1 += "@ProtocoloSefaz = " & Funcoes.aspas(Protocolo) & ","
            ' Protocol-related parameters are sent with values when the protocol text is
            ' non-blank, and as NULL otherwise.
            If Len(Trim(Protocolo)) <> 0 Then
                Comando1 += "@DataHoraSefaz = " & Funcoes.aspas(DataHoraSefaz) & ","
                Comando1 += "@DataHoraGeracao =  " & Funcoes.aspas(DataHoraSefaz) & ","
                Comando1 += "@UsuarioGeração = " & Funcoes.aspas("CLIENTE") & ","
                Comando1 += "@UltimaMensagemSefaz = " & Funcoes.aspas("Geracao Cadastro de Produtos") & ","
            Else
                Comando1 += "@DataHoraSefaz = NULL,"
                Comando1 += "@DataHoraGeracao = NULL,"
                Comando1 += "@UsuarioGeração = NULL,"
                Comando1 += "@UltimaMensagemSefaz = NULL,"
            End If
            Comando1 += "@LogSubida =  " & Funcoes.aspas("") & ","
            ' ModeloArquivo is False here, so @WebService goes as "N".
            Comando1 += "@WebService = " & Funcoes.aspas(IIf(ModeloArquivo = True, "S", "N"))
            Comando.CommandText = Comando1
            Comando.ExecuteNonQuery()

            ProgressBar1.Visible = True
            ' The maximum is the last index, so with three files the label shows 0/2, 1/2 and 2/2.
            ProgressBar1.Maximum = UBound(ListaArquivos)

            SeqRegistro = 0
            For i As Integer = 0 To UBound(ListaArquivos)
                ProgressBar1.Value = i
                lblMensagens.Text = "Mensagem: Arquivo " & ProgressBar1.Value & "/" & ProgressBar1.Maximum
                Application.DoEvents()

                Arquivo = ListaArquivos(i)
                Dim partes() As String

                ' The last path segment is the bare file name, e.g. "C:\Cat\sub\a.txt" gives
                ' "a.txt", which is what the filter tests.
                partes = Split(Arquivo, "\")
                NomeArquivo = partes(UBound(partes))

                ' *****************************************************
                ' Aplicando o Filtro no Arquivo - NomeDoArquivo
                ' Rotina: ArquivoPassouNoFiltro()
                '******************************************************
                If ATIVARFILTRO = "S" Then
                    If Funcoes.ArquivoPassouNoFiltro(NomeArquivo) = False Then
                        ' The jump happens before the reader is opened, so a skipped file leaves
                        ' nothing to close.
                        GoTo PróximoArquivo
                    End If
                End If

                sr = New StreamReader(Arquivo, Encode)
                Linha = sr.ReadLine
                ' The loop keeps going while data remains, or when the last line read is
                ' non-blank, so a final line with no line break after it is still handled. An
                ' empty file gives Nothing on the first read and skips the loop. A blank last line
                ' ends it without processing.
                Do While sr.EndOfStream = False OrElse (Linha IsNot Nothing AndAlso Linha.Trim.Length <> 0)

                    ' Removes the characters with codes 239, 187 and 191 anywhere in the line, so
                    ' a line starting with them can still be recognized by its first three
                    ' characters.
                    Linha = Replace(Replace(Replace(Linha, Chr(239), ""), Chr(187), ""), Chr(191), "")
                    ' An apostrophe would end the quoted literal that the line is concatenated
                    ' into, so it is replaced with a space.
                    Linha = Replace(Linha, "'", " ")
                    ' The counter rises for every line of every file, not only E15 lines, and is
                    ' never reset between files, so the sequence numbers sent are unique across
                    ' the run but have gaps.
                    SeqRegistro += 1

                    ' Only lines starting with E15 are staged; all other record types are read and
                    ' ignored.
                    If Mid$(Linha, 1, 3) = "E15" Then
                        Comando1 = "exec PrRFDRoboECF "
                        Comando1 += "@Funcao = " & Funcoes.aspas("R") & ","
                        Comando1 += "@Identificacao = " & Funcoes.aspas(Me.CaixaEntrada) & ","
                        Comando1 += "@modelo = " & Funcoes.aspas(uso) & ","
                        Comando1 += "@NroFabricacao = " & Funcoes.aspas(NumeroECF) & ","
                        Comando1 += "@DataMovimento = " & Funcoes.aspas(DataMovimento) & ","
                        Comando1 += "@DataMovimentoAte = " & Funcoes.aspas(DataMovimentoAte) & ","
                        Comando1 += "@SeqRecepcaoAux = 1,"
                        Comando1 += "@SeqRegistro = " & Funcoes.SQLDecimal(SeqRegistro) & ","
                        Comando1 += "@Registro = " & Funcoes.aspas(Linha) & ","
                        ' The type sent is the first three characters with any pipe removed, which
                        ' for the lines accepted above is "E15".
                        Comando1 += "@Tipo = " & Funcoes.aspas(Mid$(Linha, 1, 3).Replace("|", ""))

                        Comando.Connection = Conexao
                        Comando.CommandText = Comando1
                        Comando.ExecuteNonQuery()
                    End If


                    Linha = sr.ReadLine
                Loop
                sr.Close()
PróximoArquivo:
            Next
            If Conexao.State = ConnectionState.Open Then
                ' The connection must be closed before its connection string can be changed for
                ' the generation step.
                Conexao.Close()
            End If

            lblMensagens.Text = "Mensagem: Gerando o Cadastro"


            If UsarBaseFisicaSPED = True Then
                Conexao.ConnectionString = ConnectionStringSPED
            Else
                Conexao.ConnectionString = MySettingsConnectionStringCENTRALIZADOR
            End If
            If Conexao.State = ConnectionState.Closed Then
                Conexao.Open()
            End If
            Comando1 = "exec PrRFDGerarCadProduto "
            Comando1 += "@Funcao = 'S',"
            Comando1 += "@identificacao = " & Funcoes.aspas(Me.CaixaEntrada) & ","
            ' CDate and Format rebuild the date in yyyy/MM/dd form, e.g. "2055/12/31" stays
            ' "2055/12/31"; a string CDate cannot parse would fall into the generic Catch.
            Comando1 += "@DataInicio = " & Funcoes.aspas(Format(CDate(DataMovimento), "yyyy/MM/dd")) & ","
            Comando1 += "@DataFinal = " & Funcoes.aspas(Format(CDate(DataMovimentoAte), "yyyy/MM/dd")) & ","
            Comando1 += "@ArquivoTexto = 'S'"
            Comando.CommandText = Comando1
            Comando.CommandTimeout = 0


            TabelaDinamica = New DataSet
            Adaptador = New OleDbDataAdapter

            Adaptador.SelectCommand = Comando
            ' The generation procedure's result set is loaded into a table named "Tabela", which
            ' the grid is bound to by DataMember.
            Adaptador.Fill(TabelaDinamica, "Tabela")
            Me.DataGridView1.DataSource = TabelaDinamica
            Me.DataGridView1.DataMember = "Tabela"
            ' These menu items act on the loaded grid, so they are shown only after a successful
            ' fill; they stay hidden after any error.
            btnMarcarSalvarNaoSalvar.Visible = True
            btnVerificarNoCadastro.Visible = True
            btnExcel.Visible = True

        Catch ex As OleDbException
            MsgBox("Aviso do Banco de Dados: " & ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "MENSAGEM")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "MENSAGEM")
        Finally
            ' Covers a file whose reading threw mid-loop; closing a reader already closed in the
            ' loop does not fail.
            If sr IsNot Nothing Then
                sr.Close()
            End If

            If Conexao.State = ConnectionState.Open Then
                Conexao.Close()
            End If

            ' This cleanup has its own empty Catch so a failure here cannot replace the error
            ' message already shown or stop the UI reset below.
            Try
                Conexao.ConnectionString = MySettingsConnectionStringCENTRALIZADOR
                If Conexao.State = ConnectionState.Closed Then
                    Conexao.Open()
                End If
                ' Same D call as at the start, with the same keys, so the staged header and
                ' records are removed once the result is already in the DataSet.
                Comando1 = "exec PrRFDRoboECF "
                Comando1 += "@Funcao = " & Funcoes.aspas("D") & ","
                Comando1 += "@Identificacao = " & Funcoes.aspas(Me.CaixaEntrada) & ","
                Comando1 += "@modelo  = " & Funcoes.aspas(uso) & ","
                Comando1 += "@NroFabricacao = " & Funcoes.aspas(NumeroECF) & ","
                Comando1 += "@DataMovimento  = " & Funcoes.aspas(DataMovimento) & ","
                Comando1 += "@DataMovimentoAte  = " & Funcoes.aspas(DataMovimentoAte)
                Comando.CommandText = Comando1
                Comando.ExecuteNonQuery()
            Catch ex As Exception

            End Try
            If Conexao.State = ConnectionState.Open Then
                Conexao.Close()
            End If
        End Try
        Me.Cursor = Cursors.Default
        lblMensagens.Text = "Mensagem:"
        ProgressBar1.Visible = False
        ' Runs only when data was bound, so after an error the formatting and column hiding are
        ' skipped.
        If DataGridView1.Columns.Count > 0 Then
            FormataDataGridView()

            ' The result set must contain these three columns; a missing name returns Nothing here
            ' and the hide would throw outside any Try.
            DataGridView1.Columns("DescricaoCadastro").Visible = False
            DataGridView1.Columns("CBCadastro").Visible = False
            DataGridView1.Columns("NCM").Visible = False
        End If
        ' Reports the grid's row count, which after an error is zero because the columns were
        ' cleared at the start.
        lblMensagens.Text = "Mensagem: " & DataGridView1.Rows.Count & " Itens Foram Selecionados"
        MsgBox(lblMensagens.Text, MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, "MENSAGEM")


    End Sub

End Class
