' Imports service-invoice records from four sources: a pipe-delimited text file, two fixed-width
' text files, and rows already loaded into the form's DataGridView1. Each import drives an
' frmNFServico as if a user were typing. For each record it resets the form with btnNovo_Click,
' fills the header controls, fills a new item row, works out the PIS/COFINS values and saves with
' btnSalvar_Click. Product, tax and service data come from NFServico lookups built from the
' connection strings stored on the instance, and participants are written through Participante.
' Problems with a single record are appended to a log file through GravaLogOperacao, while a wrong
' file, inscription or competence shows a message and stops the import. VerificaCompetenciaFechada
' separately reads a competence status from the CENTRALIZADOR database.
Imports DocumentFormat.OpenXml
Imports RalvaNia
Imports x = Microsoft.Office.Interop

''' <summary>
''' Between calls the class keeps only its public fields and the Funcoes helper. Every import method
''' builds its own NFServico and Participante objects from the stored connection strings, so one
''' instance can run several imports in a row.
''' </summary>
Public Class NFSCidades
    Private modoBackground As Boolean = True

    ''' <summary>
    ''' Used only through MyVal, to test whether a zero-padded participant code is all zeros in the
    ''' GISS and Consinco imports.
    ''' </summary>
    Private Funcoes As New TORROREXMonitorFuncoes
    ''' <summary>
    ''' The three connection strings are handed unchanged to every NFServico and Participante this
    ''' class creates. Whether the SPED string is empty also decides the Boolean passed to
    ''' BuscaDescricaoProdutos in ProcessaNFSe, ProcessaGISS and ProcessaConsinco.
    ''' </summary>
    Public ConnectionStringSPED As String = ""
    Public ConnectionStringCENTRALIZADOR As String = ""
    Public ConnectionStringMYGASGER As String = ""

    ''' <summary>
    ''' Set by the constructor, but every import method declares its own CaixaEntrada parameter,
    ''' which shadows this field inside those methods.
    ''' </summary>
    Public CaixaEntrada As String = ""
    ''' <summary>
    ''' Passed to every NFServico. When it is "S", ProcessaConsinco updates the competence status
    ''' for each row and ProcessaGISS labels the saved participant with "TSPED" instead of "SPED".
    ''' </summary>
    Public TSPED As String = "N"
    ''' <summary>
    ''' ProcessaNFSeCONTMATIC compares this with each data line's month formatted as "MM/yyyy", so
    ''' the caller must store the selected competence in that form, e.g. "03/2024". With the empty
    ''' default, the first data line aborts the import.
    ''' </summary>
    Public DATA As String = ""
    ''' <summary>
    ''' Read only by ProcessaConsinco, where it goes into each log line next to the inbox code.
    ''' </summary>
    Public NomeCaixaEntrada As String = ""

    ''' <summary>
    ''' Stores the connection strings and the inbox code. DATA, TSPED and NomeCaixaEntrada keep
    ''' their defaults until the caller assigns them after construction.
    ''' </summary>
    Sub New(ByVal _ConnectionStringMYGASGER As String, ByVal _ConnectionStringCENTRALIZADOR As String, ByVal _ConnectionStringSPED As String, ByVal _Ano As String, ByVal _Mes As String, ByVal _CaixaEntrada As String)
        ConnectionStringSPED = _ConnectionStringSPED
        ConnectionStringCENTRALIZADOR = _ConnectionStringCENTRALIZADOR
        ConnectionStringMYGASGER = _ConnectionStringMYGASGER
        CaixaEntrada = _CaixaEntrada
    End Sub

    ''' <summary>
    ''' Imports a pipe-delimited file chosen through Form.ofd by reading it three times. The first
    ''' pass checks that the first line is the CD_INDICADOR header. The second counts the other
    ''' lines for the progress bar. The third turns each line whose first field is T, C or blank
    ''' into a saved note with one item.
    ''' </summary>
    Sub ProcessaNFSeCONTMATIC(ByRef Form As frmNFServico, ByVal CaixaEntrada As String, ByVal IndAtiv As String, ByVal RegimeTributario As String, ByVal CodigoGenericoNFServico As String, ByVal CodContribuicao As String, ByVal IND_OPER As String)
        Dim e As New System.EventArgs
        Dim Competencia As String
        Dim ArquivoLogOperacao As String = ""
        Dim CodigoProduto As String = ""
        Dim DescricaoProduto As String = ""
        Dim CodigoST As String = ""
        Dim AliquotaPIS As String = ""
        Dim CodigoSTCOFINS As String = ""
        Dim AliquotaCOFINS As String = ""
        Dim ContaContabil As String = ""
        Dim Destinatario As Boolean = False
        ' Only this exact inbox value turns on the Destinatario rules. These clear cmbCodCred, fix
        ' the ISS rate at 5,00 and add a lookup of service code "1101" on the per-line path.
        If CaixaEntrada = "11111111000111" Then
            Destinatario = True
        End If
        ' Set before the dialog and cleared only after the main loop finishes. Exits from the
        ' validation checks or from the catch leave it as True.
        Form.modoBackground = True
        Dim ArquivoCSV As String = ""

        Competencia = ""
        Dim Existe As Boolean = False
        ' Each import type has its own fixed log name in the application folder. The file is
        ' deleted first because, at the end, the mere existence of the file is how the method
        ' knows that a record was logged.
        ArquivoLogOperacao = System.AppDomain.CurrentDomain.BaseDirectory + "LogErrosImportacaoNFSeCONTMATIC.txt"
        Dim vetLinha() As String
        ' File.Delete does not throw for a missing file, so this fails only when the file cannot
        ' be removed, for example while it is open elsewhere. That case becomes a message asking
        ' the user to close it.
        Try
            System.IO.File.Delete(ArquivoLogOperacao)
        Catch ex As Exception
            Throw New Exception("Não é possivel excluir o arquivo de Log de Erros: " & ArquivoLogOperacao & vbCrLf & "Verifique se o mesmo não se encontra aberto - Erro: " & ex.Message.Trim)
        End Try

        Form.ofd.DefaultExt = "TXT"
        Form.ofd.Filter = "Texts (*.txt;*.dat)|*.txt;*.dat|All files (*.*)|*.*"
        ' Cancelling returns before the file is touched. Nothing but modoBackground has changed on
        ' the form at that point.
        If Form.ofd.ShowDialog = DialogResult.OK Then
            ArquivoCSV = Form.ofd.FileName
        Else
            Exit Sub
        End If

        Try
            Dim linhaRelacao As String
            Dim ResultadoAnalisaCSV As Boolean = True
            ' The loop always leaves after its first line, so only the first line is checked for
            ' the CD_INDICADOR header. An empty file never enters the loop, keeps
            ' ResultadoAnalisaCSV True and so passes the check.
            Using reader As System.IO.StreamReader = New System.IO.StreamReader(ArquivoCSV, System.Text.Encoding.ASCII)
                While Not reader.EndOfStream
                    linhaRelacao = reader.ReadLine

                    vetLinha = linhaRelacao.Split("|")
                    If vetLinha(0).ToString.Trim <> "CD_INDICADOR" Then
                        ResultadoAnalisaCSV = False
                        Exit While
                    End If
                    Exit While
                End While
                reader.Close()
            End Using
            If ResultadoAnalisaCSV = False Then
                MsgBox("Arquivo não contém somente os registros válidos do NFSe.", MsgBoxStyle.Exclamation, "MENSAGEM")
                Exit Sub
            End If

            'VETOR TOTAL DAS LINHAS
            Dim numero_total_linhas As Long = 0
            ' The count excludes only lines whose first field is CD_INDICADOR. Blank, short and
            ' non-T/C lines still count, so the progress maximum can exceed the number of notes
            ' saved.
            Using reader As System.IO.StreamReader = New System.IO.StreamReader(ArquivoCSV, System.Text.Encoding.ASCII)
                While Not reader.EndOfStream
                    linhaRelacao = reader.ReadLine
                    vetLinha = linhaRelacao.Split("|")
                    If vetLinha(0).ToString.Trim <> "CD_INDICADOR" Then
                        numero_total_linhas += 1
                    End If
                End While
                reader.Close()
            End Using

            Form.ProgressBar1.Minimum = 0
            Form.ProgressBar1.Maximum = numero_total_linhas
            Form.ProgressBar1.Value = 0

            Dim DataEmitirParticipante As String = ""
            Using reader As System.IO.StreamReader = New System.IO.StreamReader(ArquivoCSV, System.Text.Encoding.ASCII)
                While Not reader.EndOfStream
                    ' The guard keeps Value from passing Maximum. DoEvents lets the form repaint
                    ' the label and bar between records, and it also processes any other pending
                    ' window messages while the import runs.
                    If Form.ProgressBar1.Value + 1 <= Form.ProgressBar1.Maximum Then
                        Form.ProgressBar1.Value += 1
                        Form.lblStatus.Text = "Processando Linha: " & Form.ProgressBar1.Value & " / " & Form.ProgressBar1.Maximum
                        Application.DoEvents()
                    End If
                    linhaRelacao = reader.ReadLine
                    vetLinha = linhaRelacao.Split("|")

                    ' A blank line splits into a single field, and any line with fewer than five
                    ' fields is skipped without logging. This check comes before the field-4 date
                    ' read below, which would fail on such a line.
                    If vetLinha.Length < 5 Then
                        Continue While
                    End If

                    ' Only first fields T, C and blank are kept, so the CD_INDICADOR header line
                    ' is dropped here as well.
                    If vetLinha(0).ToString.Trim <> "T" And vetLinha(0).ToString.Trim <> "" And vetLinha(0).ToString.Trim <> "C" Then
                        Continue While
                    End If

                    ' Takes the last seven characters of the date field. For a field ending in
                    ' "03/2024" the check value becomes "03/2024", which must equal DATA.
                    DataEmitirParticipante = Format(CDate(Right(vetLinha(4).ToString.Trim, 7)), "MM/yyyy")
                    ' A single line from another month stops the whole import. Notes already saved
                    ' by earlier lines stay saved.
                    If DATA <> DataEmitirParticipante Then
                        MsgBox("Data do arquivo diferente da Competência selecionada! O processo sera abortado!", MsgBoxStyle.Critical, "MENSAGEM")
                        Exit Sub
                    End If
                    ' Clears the form for a new note before any field is filled. The later
                    ' cmbCodCred, item-row and save steps all depend on this fresh state.
                    Form.btnNovo_Click(Form.btnNovo, e)
                    ' A T line maps to operation index 0 with issuer index 1. C and blank lines
                    ' map the other way round, to 1 and 0.
                    Form.cmbIND_OPER.SelectedIndex = IIf(vetLinha(0).ToString.Trim = "T", 0, 1)
                    Form.cmbIND_EMIT.SelectedIndex = IIf(vetLinha(0).ToString.Trim = "T", 1, 0)
                    ' A provisional value: when Destinatario is False it is overwritten further
                    ' down by the final cmbCodCred rule.
                    If Destinatario Then
                        Form.cmbCodCred.SelectedIndex = -1
                    Else
                        Form.cmbCodCred.SelectedIndex = IIf(vetLinha(0).ToString.Trim = "T", 1, 0)
                    End If

                    ' Holds "0" for T lines and "1" otherwise, mirroring the operation combo. It
                    ' is used for the product lookup and for the rule that zeroes the PIS/COFINS
                    ' base.
                    Dim _IND_OPER As String = IIf(vetLinha(0).ToString.Trim = "T", "0", "1")
                    If CDbl(_IND_OPER) = 0 Then
                        ' The participant code is read from field 26 only for T lines; other lines
                        ' save without a participant.
                        Form.txtCOD_PART.Text = vetLinha(26).ToString.Trim
                    Else
                        Form.txtCOD_PART.Text = ""

                    End If

                    Form.txtSER.Text = vetLinha(8).ToString.Trim
                    Form.txtSUB.Text = ""
                    ' Val drops leading zeros and stops at the first non-numeric character, so
                    ' "000123" becomes 123.
                    Form.txtNUM_DOC.Text = Val(vetLinha(6).ToString.Trim)

                    Form.txtCHV_NFSE.Text = ""
                    Form.txtDT_DOC.Text = vetLinha(4).ToString.Trim
                    Form.txtDT_EXE_SERV.Text = vetLinha(4).ToString.Trim
                    ' Field 14 is read as a whole number of cents. For example, "12345" gives
                    ' 123.45, formatted with two decimals.
                    Form.txtVL_DOC.Text = Format(Val(vetLinha(14).ToString.Trim) / 100, "#0.00")
                    Form.cmbIND_PGTO.SelectedIndex = 0
                    Form.txtVL_PIS_RET.Text = "0,00"
                    Form.txtVL_COFINS_RET.Text = "0,00"
                    Form.txtVL_ISS.Text = "0,00"
                    If Destinatario Then
                        Form.txtAliq_Iss.Text = "5,00"
                    End If


                    ' Picks the first combo item whose first two characters equal CodContribuicao.
                    ' If no item matches, the selection left by btnNovo_Click stays.
                    For i As Integer = 0 To Form.cmbCodContribuicao.Items.Count - 1
                        If Mid(Form.cmbCodContribuicao.Items.Item(i).ToString, 1, 2) = CodContribuicao Then
                            Form.cmbCodContribuicao.SelectedIndex = i
                            Exit For
                        End If
                    Next

                    Form.cmbCOD_ATIV_ECON.SelectedIndex = -1

                    ' With a generic service code, every line uses the same product. If that code
                    ' is missing, the whole import stops with a message. A failure in the tax
                    ' lookup only logs the line and skips it.
                    If CodigoGenericoNFServico.Trim.Length <> 0 Then
                        Dim oProduto As New NFServico(ConnectionStringMYGASGER, ConnectionStringCENTRALIZADOR, ConnectionStringSPED, Form.txtCompetencia.Value.Year, Form.txtCompetencia.Value.Month, CaixaEntrada, Me.TSPED)
                        If oProduto.BuscaProdutoCodigoServico(CodigoGenericoNFServico, CodigoProduto, DescricaoProduto, IND_OPER) = False Then
                            MsgBox("Código de Serviço  [" & CodigoProduto & "] não encontrado no Cadastro de Produtos." & vbNewLine, MsgBoxStyle.Exclamation, "MENSAGEM")
                            Exit Sub
                        End If
                        Form.lblProdutoServico.Text = CodigoProduto & " - " & DescricaoProduto.Trim
                        Form.txtCod_Servico.Text = oProduto.Cod_Servico
                        If Not oProduto.BuscaDescricaoProdutos(IndAtiv, RegimeTributario, _IND_OPER, CodigoProduto, DescricaoProduto, CodigoST, AliquotaPIS, CodigoSTCOFINS, AliquotaCOFINS, ContaContabil, True, Form.txtCompetencia.Value) Then
                            GravaLogOperacao(ArquivoLogOperacao, "Código do Produto (" & CodigoProduto & ") não encontrado no Cadastro de Produtos")
                            Continue While
                        End If

                    ElseIf CodigoGenericoNFServico.Trim.Length = 0 Then
                        ' The lookup outputs are cleared on every line so that a lookup which
                        ' fills nothing cannot carry the previous line's product or rates into
                        ' this note.
                        CodigoProduto = ""
                        DescricaoProduto = ""
                        CodigoST = ""
                        AliquotaPIS = ""
                        CodigoSTCOFINS = ""
                        AliquotaCOFINS = ""
                        ContaContabil = ""
                        Dim nfs As New NFServico(ConnectionStringMYGASGER, ConnectionStringCENTRALIZADOR, ConnectionStringSPED, Form.txtCompetencia.Value.Year, Form.txtCompetencia.Value.Month, CaixaEntrada, Me.TSPED)


                        ' For Destinatario, service "1101" is looked up first. A failure here only
                        ' shows a message, and on success its label is overwritten by the field-18
                        ' lookup that follows.
                        If Destinatario Then
                            If nfs.BuscaProdutoCodigoServico("1101", CodigoProduto, DescricaoProduto, IND_OPER) = False Then
                                MsgBox("Código de Serviço não localizado!", MsgBoxStyle.Critical, "MENSAGEM")
                            Else
                                Form.lblProdutoServico.Text = CodigoProduto & " - " & DescricaoProduto.Trim
                                Form.txtCod_Servico.Text = "1101"
                            End If
                        End If

                        ' Field 18 carries the line's own service code. If it is not in the
                        ' product register, the line is logged and skipped without saving.
                        If nfs.BuscaProdutoCodigoServico(vetLinha(18).ToString.Trim, CodigoProduto, DescricaoProduto, IND_OPER) = False Then
                            GravaLogOperacao(ArquivoLogOperacao, "Apelido [" & vetLinha(18).ToString.Trim & "] não encontrado no Cadastro de Produtos")
                            Continue While
                        End If

                        Form.lblProdutoServico.Text = CodigoProduto & " - " & DescricaoProduto.Trim
                        Form.txtCod_Servico.Text = vetLinha(18).ToString.Trim
                        If nfs.BuscaDescricaoProdutos(IndAtiv, RegimeTributario, _IND_OPER, CodigoProduto, DescricaoProduto, CodigoST, AliquotaPIS, CodigoSTCOFINS, AliquotaCOFINS, ContaContabil, True, Form.txtCompetencia.Value) = False Then
                            GravaLogOperacao(ArquivoLogOperacao, "Código do Produto (" & CodigoProduto & ") não encontrado no Cadastro de Produtos")
                            Continue While
                        End If

                    End If
                    ' Final credit rule: index 1 for non-Destinatario inboxes, then index 0 for
                    ' any CST from 70 to 75. A Destinatario note therefore keeps -1 unless its CST
                    ' is in that range.
                    If Destinatario = False Then
                        Form.cmbCodCred.SelectedIndex = 1
                    End If

                    If CodigoST = "70" Or CodigoST = "71" Or CodigoST = "72" Or CodigoST = "73" Or CodigoST = "74" Or CodigoST = "75" Then
                        Form.cmbCodCred.SelectedIndex = 0
                    End If
                    ' Adds a blank item row. The With block then fills the last row, which assumes
                    ' btnNovoItem_Click appends at the end.
                    Form.btnNovoItem_Click(Form.btnNovoItem, e)
                    With Form.DataGridItens.Rows(Form.DataGridItens.Rows.Count() - 1)
                        .Cells("COD_ITEM").Value = CodigoProduto
                        .Cells("DESCR_COMPL").Value = DescricaoProduto.Trim.ToUpper
                        .Cells("VL_ITEM").Value = Format(Val(vetLinha(14).ToString.Trim) / 100, "#0.00")
                        .Cells("VL_DESC").Value = "0,00"
                        ' NAT_BC_CRED is filled only for T lines; C and blank lines leave it as
                        ' the new row had it.
                        If vetLinha(0).ToString.Trim = "T" Then
                            .Cells("NAT_BC_CRED").Value = "03"
                        End If
                        .Cells("CST_PIS").Value = CodigoST
                        .Cells("VL_BC_PIS").Value = Format(Val(vetLinha(14).ToString.Trim) / 100, "#0.00")
                        .Cells("ALIQ_PIS").Value = AliquotaPIS
                        ' If the PIS rate is zero, this expression yields "0,00". Otherwise the
                        ' block further down replaces the value, so the saved PIS is either zero
                        ' or base × rate / 100.
                        .Cells("VL_PIS").Value = IIf(CDbl(Format(Val(AliquotaPIS), "#0.00")) > 0 And CDbl(Format(Val(vetLinha(14).ToString.Trim), "#0.00")) > 0, (CDbl(Format(Val(vetLinha(14).ToString.Trim) / 100, "#0.00")) * CDbl(Format(Val(AliquotaPIS.Replace(",", ".")), "#0.00"))), "0,00")
                        .Cells("CST_COFINS").Value = CodigoSTCOFINS
                        .Cells("VL_BC_COFINS").Value = Format(Val(vetLinha(14).ToString.Trim) / 100, "#0.00")
                        .Cells("ALIQ_COFINS").Value = AliquotaCOFINS
                        .Cells("VL_COFINS").Value = IIf(CDbl(Format(Val(AliquotaCOFINS), "#0.00")) > 0 And CDbl(Format(Val(vetLinha(14).ToString.Trim), "#0.00")) > 0, (CDbl(Format(Val(vetLinha(14).ToString.Trim) / 100, "#0.00")) * CDbl(Format(Val(AliquotaCOFINS.Replace(",", ".")), "#0.00"))), "0,00")
                        .Cells("COD_CTA").Value = ContaContabil
                        .Cells("COD_CCUS").Value = ""
                        ' Val reads only a period as the decimal separator, so commas are swapped
                        ' before parsing. T lines always have _IND_OPER "0", so their base becomes
                        ' zero. For a C line with VL_ITEM "200,00" and rate "1,65", PIS = 200 ×
                        ' 1.65 / 100 = 3.30.
                        If Val(AliquotaPIS.Replace(",", ".")) <> 0.0 Then
                            .Cells("VL_BC_PIS").Value = IIf(vetLinha(0).ToString.Trim = "T" And _IND_OPER = "0", "0,00", .Cells("VL_ITEM").Value)
                            .Cells("VL_PIS").Value = Format(Val(.Cells("VL_BC_PIS").Value.ToString.Replace(",", ".")) * Val(AliquotaPIS.Replace(",", ".")) / 100, "#0.00")
                        End If
                        ' The same rule as PIS: zero base for T lines, otherwise the item value,
                        ' with COFINS = base × COFINS rate / 100.
                        If Val(AliquotaCOFINS.Replace(",", ".")) <> 0.0 Then
                            .Cells("VL_BC_COFINS").Value = IIf(vetLinha(0).ToString.Trim = "T" And _IND_OPER = "0", "0,00", .Cells("VL_ITEM").Value)
                            .Cells("VL_COFINS").Value = Format(Val(.Cells("VL_BC_COFINS").Value.ToString.Replace(",", ".")) * Val(AliquotaCOFINS.Replace(",", ".")) / 100, "#0.00")
                        End If
                    End With
                    ' Totals are recalculated before saving so that the header totals match the
                    ' row just filled. OrigemInformacao "A" tags notes saved by this import.
                    Form.CalculaTotalBrutoNota(True)
                    Form.OrigemInformacao = "A"
                    Form.btnSalvar_Click(Form.btnSalvar, e)

                End While
                reader.Close()
            End Using
            ' The list is refreshed once after all lines, not after each save.
            Form.btnRefresh_Click(Form.btnRefresh, e)
            Form.modoBackground = False
            ' The log was deleted at the start, so the file exists only if GravaLogOperacao wrote
            ' to it during this run.
            If System.IO.File.Exists(ArquivoLogOperacao) Then
                If MsgBox("Importação concluída com alertas e/ou erros. Deseja abrir agora o arquivo: " & ArquivoLogOperacao & " com os erros agora ?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "MENSAGEM") = MsgBoxResult.Yes Then
                    Form.lblStatus.Text = "Abrindo arquivo de LogErros"
                    Application.DoEvents()
                    Dim arquivo As String = "notepad.exe " & ArquivoLogOperacao
                    ' Shell starts Notepad without waiting, so the method returns while the log is
                    ' still open.
                    Shell(arquivo, AppWinStyle.MaximizedFocus, False)
                End If
                ' Exit Sub inside the Try still runs the Finally block, which clears the status
                ' and progress bar.
                Exit Sub
            Else
                MsgBox("Importação concluída com sucesso, sem alertas ou erros.", MsgBoxStyle.Information, "MENSAGEM")
                System.IO.File.Delete(ArquivoLogOperacao)
            End If

        Catch ex As Exception
            ' Any exception from the file reads, the date conversions or the form handlers ends
            ' the import with its message and is not rethrown.
            MsgBox(ex.Message)
        Finally
            ' Runs on every exit from the Try, including the early Exit Sub calls, leaving the
            ' progress bar empty.
            Form.lblStatus.Text = ""
            Form.ProgressBar1.Minimum = 0
            Form.ProgressBar1.Maximum = 0
            Form.ProgressBar1.Value = 0
        End Try
    End Sub


    ''' <summary>
    ''' Imports a fixed-width file with one character per record type: 1 for the header, 2 for a
    ''' note, 9 for the trailer. A first pass checks that every line's type is allowed and counts
    ''' the lines. After the user confirms, a second pass checks the header and saves one note per
    ''' type-2 line. All field positions are 1-based Mid offsets.
    ''' </summary>
    Sub ProcessaNFSe(ByRef Form As frmNFServico, ByVal CaixaEntrada As String, ByVal InscricaoMunicipal As String, ByVal IndAtiv As String, ByVal RegimeTributario As String, ByVal CodigoGenericoNFServico As String, ByVal IND_OPER As String)
        Dim e As New System.EventArgs
        Form.modoBackground = True
        Dim chave As String = ""
        Dim linha As String = ""
        Dim Competencia As String
        Dim ArquivoLogOperacao As String = ""
        Dim CodigoProduto As String = ""
        Dim DescricaoProduto As String = ""
        Dim CodigoST As String = ""
        Dim AliquotaPIS As String = ""
        Dim CodigoSTCOFINS As String = ""
        Dim AliquotaCOFINS As String = ""
        Dim ContaContabil As String = ""


        Competencia = ""
        Dim Existe As Boolean = False
        ' Has its own log name, so this import never deletes the logs of the other import types.
        ArquivoLogOperacao = System.AppDomain.CurrentDomain.BaseDirectory + "LogErrosImportacaoNFSe.txt"
        Try
            System.IO.File.Delete(ArquivoLogOperacao)
        Catch ex As Exception
            Throw New Exception("Não é possivel excluir o arquivo de Log de Erros: " & ArquivoLogOperacao & vbCrLf & "Verifique se o mesmo não se encontra aberto - Erro: " & ex.Message.Trim)
        End Try

        Form.ofd.DefaultExt = "TXT"
        Form.ofd.Filter = "Texts (*.txt;*.dat)|*.txt;*.dat|All files (*.*)|*.*"
        Dim ArquivoMovimentoMensal As String = ""
        If Form.ofd.ShowDialog = DialogResult.OK Then
            ArquivoMovimentoMensal = Form.ofd.FileName
        Else
            Exit Sub
        End If
        Try
            Dim total_linhas As Long = 0
            Dim lista_registros As Boolean = True
            Using reader As System.IO.StreamReader = New System.IO.StreamReader(ArquivoMovimentoMensal, System.Text.Encoding.ASCII)
                While Not reader.EndOfStream
                    ' Every line is counted, including header, trailer and blank lines, so the
                    ' progress maximum is the file's line count.
                    total_linhas += 1
                    linha = reader.ReadLine
                    ' A blank first character is accepted. Any other type than 1, 2 or 9 rejects
                    ' the whole file before anything is saved.
                    If Mid(linha, 1, 1).ToString.Trim <> "" Then
                        If Mid(linha, 1, 1).ToString.Trim <> "1" Then
                            If Mid(linha, 1, 1).ToString.Trim <> "2" Then
                                If Mid(linha, 1, 1).ToString.Trim <> "9" Then
                                    lista_registros = False
                                    Exit While
                                End If
                            End If
                        End If
                    End If
                End While
                reader.Close()
            End Using
            If lista_registros = False Then
                MsgBox("Arquivo não contém somente os registros válidos do REDEF.", MsgBoxStyle.Exclamation, "MENSAGEM")
                Exit Sub
            End If

            ' Answering No leaves the form unchanged apart from modoBackground.
            If MsgBox("Deseja importar o arquivo abaixo?" & vbCrLf & ArquivoMovimentoMensal, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then
                Exit Sub
            End If

            Form.ProgressBar1.Minimum = 0
            Form.ProgressBar1.Maximum = total_linhas
            Form.ProgressBar1.Value = 0

            ' Declared outside the loop and reset in both branches of each type-2 record before
            ' they are read.
            Dim CPF As Boolean = False
            Dim Deferido As Boolean = False
            Using reader As System.IO.StreamReader = New System.IO.StreamReader(ArquivoMovimentoMensal, System.Text.Encoding.ASCII)
                Dim DataInicioPeriodo As String
                Dim DataFimPeriodo As String

                While Not reader.EndOfStream
                    If Form.ProgressBar1.Value + 1 <= Form.ProgressBar1.Maximum Then
                        Form.ProgressBar1.Value += 1
                        Form.lblStatus.Text = "Processando Linha: " & Form.ProgressBar1.Value & " / " & Form.ProgressBar1.Maximum
                        Application.DoEvents()
                    End If
                    linha = reader.ReadLine
                    ' The header fixes the file's identity: the municipal inscription in positions
                    ' 5–12 must match, and the layout in positions 2–4 must be "001". Any mismatch
                    ' stops the import.
                    If Mid(linha, 1, 1) = "1" Then
                        If Mid(linha, 5, 8) <> InscricaoMunicipal Then
                            MsgBox("Arquivo é da Inscrição Municipal " & Mid(linha, 5, 8) & " e não pertence à Caixa de Entrada Selecionada que tem a Inscrição Municipal " & InscricaoMunicipal, MsgBoxStyle.Exclamation, "MENSAGEM")
                            Exit Sub
                        End If
                        If Mid(linha, 2, 3) <> "001" Then
                            MsgBox("Arquivo não foi gerado com o Layout 001 suportado por esta versão. Entre no site da prefeitura e selecione a opção de versão de layout 001.", MsgBoxStyle.Exclamation, "MENSAGEM")
                            Exit Sub
                        End If

                        ' Turns the yyyyMMdd stored in positions 13–20 into dd/MM/yyyy. For
                        ' example, "20240301" becomes "01/03/2024". The end date uses positions
                        ' 21–28 in the same way.
                        DataInicioPeriodo = Mid(linha, 19, 2) & "/" & Mid(linha, 17, 2) & "/" & Mid(linha, 13, 4)
                        DataFimPeriodo = Mid(linha, 27, 2) & "/" & Mid(linha, 25, 2) & "/" & Mid(linha, 21, 4)

                        If Not IsDate(DataInicioPeriodo) Or Not IsDate(DataFimPeriodo) Then
                            MsgBox("Arquivo não possui Data de Movimento válidas.", MsgBoxStyle.Exclamation, "MENSAGEM")
                            Exit Sub
                        End If
                        ' The start and the end of the period must both fall in the month selected
                        ' in txtCompetencia. Otherwise the import stops before any note is saved.
                        If Format(CDate(DataInicioPeriodo), "yyyyMM") <> Format(Form.txtCompetencia.Value, "yyyyMM") Or Format(CDate(DataFimPeriodo), "yyyyMM") <> Format(Form.txtCompetencia.Value, "yyyyMM") Then
                            MsgBox("Arquivo possui Registro de " & DataInicioPeriodo & " a " & DataFimPeriodo & " e deve conter apenas registros da competência selecionada na tela.", MsgBoxStyle.Exclamation, "MENSAGEM")
                            Exit Sub
                        End If
                    End If

                    If Mid(linha, 1, 1) = "2" Then
                        ' The form is cleared before the skip checks below, so a skipped record
                        ' leaves a blank, unsaved note behind.
                        Form.btnNovo_Click(Nothing, e)
                        Dim DataEmitirParticipante As String = ""

                        ' Positions 71–84 hold a 14-character document. When it equals the inbox
                        ' code, the note is saved as operation index 1 and the participant comes
                        ' from the block starting at 518. Otherwise it is saved as operation index
                        ' 0 and the participant comes from the block at 70.
                        If Mid(linha, 71, 14) = CaixaEntrada Then
                            Deferido = False
                            CPF = False

                            ' Flag at 518: "1" sets Deferido, while "2" and "3" set CPF.
                            If Mid(linha, 518, 1) = "1" Then
                                Deferido = True
                            ElseIf Mid(linha, 518, 1) = "2" Then
                                CPF = True
                            ElseIf Mid(linha, 518, 1) = "3" Then
                                CPF = True
                            End If

                            Form.cmbIND_OPER.SelectedIndex = 1
                            Form.cmbIND_EMIT.SelectedIndex = 0
                            Form.cmbCodCred.SelectedIndex = 0
                            ' With CPF set, all 14 characters from 519 are taken. Otherwise the 11
                            ' characters from 522 are taken, which are the last 11 of that same
                            ' 14-character field.
                            Form.txtCOD_PART.Text = IIf(CPF, Mid(linha, 519, 14), Mid(linha, 522, 11))
                            ' An all-zero participant code is logged and skipped unless the flag
                            ' is "3". With "3", the code is replaced by DataEmitirParticipante,
                            ' which is still the empty string it started as.
                            If Val(Form.txtCOD_PART.Text) = 0 And Mid(linha, 518, 1) <> "3" Then
                                GravaLogOperacao(ArquivoLogOperacao, "Registro ignorado. CNPJ [" & Mid(linha, 519, 14) & "] inválido para o Documento")
                                Continue While
                            ElseIf Mid(linha, 518, 1) = "3" Then
                                Form.txtCOD_PART.Text = DataEmitirParticipante
                            End If
                        Else
                            Deferido = False
                            CPF = False
                            ' In this branch the flag at 70 sets Deferido for "1" and CPF for "2".
                            ' The participant code is the 14 characters from 71 when CPF is set,
                            ' or the 11 from 74 otherwise.
                            If Mid(linha, 70, 1) = "1" Then
                                Deferido = True
                            ElseIf Mid(linha, 70, 1) = "2" Then
                                CPF = True
                            End If
                            Form.cmbIND_OPER.SelectedIndex = 0
                            Form.cmbIND_EMIT.SelectedIndex = 1
                            Form.txtCOD_PART.Text = IIf(CPF, Mid(linha, 71, 14), Mid(linha, 74, 11))
                            ' An all-zero code, or a "3" flag at 518, skips the record with a log
                            ' entry.
                            If Val(Form.txtCOD_PART.Text) = 0 Or Mid(linha, 518, 1) = "3" Then
                                GravaLogOperacao(ArquivoLogOperacao, "Registro ignorado. CPF [" & Mid(linha, 74, 11) & "] inválido para o Documento")
                                Continue While
                            End If
                        End If


                        ' A "C" at position 419 selects the second situation entry; any other
                        ' character selects the first.
                        If Mid(linha, 419, 1) = "C" Then
                            Form.cmbCOD_SIT.SelectedIndex = 1
                        Else
                            Form.cmbCOD_SIT.SelectedIndex = 0
                        End If

                        ' The item row is added before the participant properties and header
                        ' fields are set. Those properties are plain form members, so the order
                        ' among them does not matter.
                        Form.btnNovoItem_Click(Form.btnNovoItem, e)
                        Form.RazaoSocial = Mid(linha, 85, 75)
                        ' The address joins the three-character prefix at 160 and the street at
                        ' 163–212, both trimmed and upper-cased.
                        Form.Endereco = Mid(linha, 160, 3).Trim.ToUpper & " " & Mid(linha, 163, 50).Trim.ToUpper
                        Form.Numero = Mid(linha, 213, 10)
                        Form.Bairro = Mid(linha, 253, 30)
                        Form.CodMunicipio = "3550308"
                        Form.CodPais = ""
                        Form.IE = "ISENTO"
                        Form.Suframa = ""
                        Form.COMPL = Mid(linha, 223, 30).Trim.ToUpper
                        Form.UFPart = Mid(linha, 333, 2).Trim.ToUpper

                        Form.txtSER.Text = "A"
                        Form.txtSUB.Text = ""
                        ' Positions 2–9 give the note number, and positions 10–17 the issue date
                        ' as yyyyMMdd, rebuilt as dd/MM/yyyy.
                        Form.txtNUM_DOC.Text = Val(Mid(linha, 2, 8))
                        Form.txtCHV_NFSE.Text = ""
                        Dim DataEmissao As String = Mid(linha, 16, 2) & "/" & Mid(linha, 14, 2) & "/" & Mid(linha, 10, 4)
                        Form.txtDT_DOC.Text = DataEmissao
                        Form.txtDT_EXE_SERV.Text = DataEmissao
                        ' The values are read in cents: positions 448–462 give the note value and
                        ' 487–501 the ISS. For example, "000000000010000" becomes 100.00.
                        Form.txtVL_DOC.Text = Format(Val(Mid(linha, 448, 15) / 100), "#0.00")
                        Form.cmbIND_PGTO.SelectedIndex = 0
                        Form.txtVL_PIS_RET.Text = "0,00"
                        Form.txtVL_COFINS_RET.Text = "0,00"
                        Form.txtVL_ISS.Text = Format(Val(Mid(linha, 487, 15) / 100), "#0.00")
                        Form.cmbCOD_ATIV_ECON.SelectedIndex = -1

                        ' Read from the combo text, so it depends on each operation item's text
                        ' starting with its code digit.
                        Dim _IND_OPER As String = Mid(Form.cmbIND_OPER.Text, 1, 1)
                        If CodigoGenericoNFServico.Trim.Length <> 0 Then
                            ' Existe makes the generic product lookup run once per import, using
                            ' the first note's issue date. Every later note reuses the product and
                            ' rates found then, and a failure here stops the whole import.
                            If Not Existe Then

                                CodigoProduto = CodigoGenericoNFServico
                                Dim oProduto As New NFServico(ConnectionStringMYGASGER, ConnectionStringCENTRALIZADOR, ConnectionStringSPED, Form.txtCompetencia.Value.Year, Form.txtCompetencia.Value.Month, CaixaEntrada, Me.TSPED)
                                If oProduto.BuscaDescricaoProdutos(IndAtiv, RegimeTributario, _IND_OPER, CodigoProduto, DescricaoProduto, CodigoST, AliquotaPIS, CodigoSTCOFINS, AliquotaCOFINS, ContaContabil, True, DataEmissao) = False Then
                                    MsgBox("Código do Produto [" & CodigoProduto & "] não encontrado no Cadastro de Produtos." & vbNewLine, MsgBoxStyle.Exclamation, "MENSAGEM")
                                    Exit Sub
                                End If
                                Existe = True
                            End If

                        ElseIf CodigoGenericoNFServico.Trim.Length = 0 Then
                            ' On the per-record path the lookup outputs are cleared so that a
                            ' failed or partial lookup cannot reuse the previous record's product.
                            CodigoProduto = ""
                            DescricaoProduto = ""
                            CodigoST = ""
                            AliquotaPIS = ""
                            CodigoSTCOFINS = ""
                            AliquotaCOFINS = ""
                            ContaContabil = ""
                            Dim oProduto As New NFServico(ConnectionStringMYGASGER, ConnectionStringCENTRALIZADOR, ConnectionStringSPED, Form.txtCompetencia.Value.Year, Form.txtCompetencia.Value.Month, CaixaEntrada, Me.TSPED)


                            ' The IND_OPER parameter, fixed for the whole import, chooses between
                            ' the two service lookups. The service code is read from positions
                            ' 478–482.
                            If IND_OPER = "0" Then
                                If oProduto.BuscaProdutoCodigoServico(Mid(linha, 478, 5), CodigoProduto, DescricaoProduto, IND_OPER) = False Then
                                    GravaLogOperacao(ArquivoLogOperacao, "Cod. Serv. Lei 116/03 [" & Mid(linha, 478, 5) & "] não encontrado no Cadastro de Produtos")
                                    Continue While
                                End If
                            Else
                                If oProduto.BuscaProdutoCodigoServicoPrestados(Mid(linha, 478, 5), CodigoProduto, DescricaoProduto, IND_OPER) = False Then
                                    GravaLogOperacao(ArquivoLogOperacao, "Cod. Serv. Lei 116/03 [" & Mid(linha, 478, 5) & "] não encontrado no Cadastro de Produtos")
                                    Continue While
                                End If
                            End If

                            ' The tax lookup gets True only when a SPED connection string exists,
                            ' and it uses this note's issue date.
                            If oProduto.BuscaDescricaoProdutos(IndAtiv, RegimeTributario, _IND_OPER, CodigoProduto, DescricaoProduto, CodigoST, AliquotaPIS, CodigoSTCOFINS, AliquotaCOFINS, ContaContabil, IIf(ConnectionStringSPED = "", False, True), DataEmissao) = False Then
                                GravaLogOperacao(ArquivoLogOperacao, "Código do Produto (" & CodigoProduto & ") não encontrado no Cadastro de Produtos")
                                Continue While
                            End If

                        End If
                        ' Credit index 1 by default, or index 0 for CST 70 to 75. The contribution
                        ' combo gets index 1 for CST "01" or "50", otherwise index 2.
                        Form.cmbCodCred.SelectedIndex = 1
                        If CodigoST = "70" Or CodigoST = "71" Or CodigoST = "72" Or CodigoST = "73" Or CodigoST = "74" Or CodigoST = "75" Then
                            Form.cmbCodCred.SelectedIndex = 0
                        End If
                        If CodigoST = "01" Or CodigoST = "50" Then
                            Form.cmbCodContribuicao.SelectedIndex = 1
                        Else
                            Form.cmbCodContribuicao.SelectedIndex = 2
                        End If
                        With Form.DataGridItens.Rows(Form.DataGridItens.Rows.Count() - 1)
                            .Cells("COD_ITEM").Value = CodigoProduto
                            .Cells("DESCR_COMPL").Value = DescricaoProduto.Trim.ToUpper
                            .Cells("VL_ITEM").Value = Format(Val(Mid(linha, 448, 15) / 100), "#0.00")
                            .Cells("VL_DESC").Value = "0,00"
                            ' NAT_BC_CRED is filled only when the CPF flag was not set for this
                            ' record.
                            If CPF = False Then
                                .Cells("NAT_BC_CRED").Value = "03"
                            End If
                            .Cells("CST_PIS").Value = CodigoST
                            .Cells("VL_BC_PIS").Value = Format(Val(Mid(linha, 448, 15) / 100), "#0.00")
                            .Cells("ALIQ_PIS").Value = AliquotaPIS
                            .Cells("VL_PIS").Value = IIf(CDbl(Format(Val(AliquotaPIS), "#0.00")) > 0 And CDbl(Format(Val(Mid(linha, 448, 15) / 100), "#0.00")) > 0, (CDbl(Format(Val(Mid(linha, 448, 15) / 100), "#0.00")) * CDbl(Format(Val(AliquotaPIS.Replace(",", ".")), "#0.00"))), "0,00")
                            .Cells("CST_COFINS").Value = CodigoSTCOFINS
                            .Cells("VL_BC_COFINS").Value = Format(Val(Mid(linha, 448, 15) / 100), "#0.00")
                            .Cells("ALIQ_COFINS").Value = AliquotaCOFINS
                            .Cells("VL_COFINS").Value = IIf(CDbl(Format(Val(AliquotaCOFINS), "#0.00")) > 0 And CDbl(Format(Val(Mid(linha, 448, 15) / 100), "#0.00")) > 0, (CDbl(Format(Val(Mid(linha, 448, 15) / 100), "#0.00")) * CDbl(Format(Val(AliquotaCOFINS.Replace(",", ".")), "#0.00"))), "0,00")
                            .Cells("COD_CTA").Value = ContaContabil
                            .Cells("COD_CCUS").Value = ""
                            ' Deferido can only be combined with operation "0" in the branch where
                            ' the 14 characters at 71 differ from the inbox. So a "1" at position
                            ' 70 gives a zero base and zero PIS, and any other record uses the
                            ' item value times the rate over 100.
                            If Val(AliquotaPIS.Replace(",", ".")) <> 0.0 Then
                                .Cells("VL_BC_PIS").Value = IIf((Deferido) And Mid(Form.cmbIND_OPER.Text, 1, 1) = "0", "0,00", .Cells("VL_ITEM").Value)
                                .Cells("VL_PIS").Value = Format(Val(.Cells("VL_BC_PIS").Value.ToString.Replace(",", ".")) * Val(AliquotaPIS.Replace(",", ".")) / 100, "#0.00")
                            End If
                            ' The same base rule as PIS, applied to COFINS.
                            If Val(AliquotaCOFINS.Replace(",", ".")) <> 0.0 Then
                                .Cells("VL_BC_COFINS").Value = IIf((Deferido) And Mid(Form.cmbIND_OPER.Text, 1, 1) = "0", "0,00", .Cells("VL_ITEM").Value)
                                .Cells("VL_COFINS").Value = Format(Val(.Cells("VL_BC_COFINS").Value.ToString.Replace(",", ".")) * Val(AliquotaCOFINS.Replace(",", ".")) / 100, "#0.00")
                            End If
                        End With
                        ' Saved with origin "A", the same tag used by ProcessaNFSeCONTMATIC.
                        Form.CalculaTotalBrutoNota(True)
                        Form.OrigemInformacao = "A"
                        Form.btnSalvar_Click(Form.btnSalvar, e)
                    End If
                End While
                reader.Close()
            End Using
            ' Refresh runs before modoBackground is cleared and before the log check.
            Form.btnRefresh_Click(Form.btnRefresh, e)

            Form.modoBackground = False
            If System.IO.File.Exists(ArquivoLogOperacao) Then
                If MsgBox("Importação concluída com alertas e/ou erros. Deseja abrir agora o arquivo: " & ArquivoLogOperacao & " com os erros agora ?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "MENSAGEM") = MsgBoxResult.Yes Then
                    Form.lblStatus.Text = "Abrindo arquivo de LogErros"
                    Application.DoEvents()
                    Dim arquivo As String = "notepad.exe " & ArquivoLogOperacao
                    Shell(arquivo, AppWinStyle.MaximizedFocus, False)

                End If

                Exit Sub
            Else
                MsgBox("Importação concluída com sucesso, sem alertas ou erros.", MsgBoxStyle.Information, "MENSAGEM")
                System.IO.File.Delete(ArquivoLogOperacao)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Form.lblStatus.Text = ""
            Form.ProgressBar1.Minimum = 0
            Form.ProgressBar1.Maximum = 0
            Form.ProgressBar1.Value = 0
        End Try
    End Sub

    ''' <summary>
    ''' Turns every row already loaded in Form.DataGridView1 into a saved note, so no file is opened
    ''' here. The _IND_OPER parameter sets the operation and issuer combos, while IND_OPER goes to
    ''' the service lookups. Column names are checked in two spellings, with and without spaces.
    ''' After each save, the row's participant data is stored through Participante.
    ''' </summary>
    Sub ProcessaGISS(ByRef Form As frmNFServico, ByVal CaixaEntrada As String, ByVal IndAtiv As String, ByVal RegimeTributario As String, ByVal _IND_OPER As String, ByVal PathArquivo As String, ByVal CodigoGenericoNFServico As String, ByVal IND_OPER As String)
        Dim e1 As New System.EventArgs
        Dim Competencia As String
        Dim ArquivoLogOperacao As String = ""
        Dim Aliquota As String = ""
        Dim CodigoProduto As String = ""
        Dim DescricaoProduto As String = ""
        Dim CodigoST As String = ""
        Dim AliquotaPIS As String = ""
        Dim CodigoSTCOFINS As String = ""
        Dim AliquotaCOFINS As String = ""
        Dim ContaContabil As String = ""
        Dim oParticipante As Participante
        Dim CodigoDestinatario As String
        Dim ATIVSERV As String = ""
        Dim Destinatario As Boolean = False
        ' These two inbox values enable the Destinatario rules: a fixed ISS rate, a cleared credit
        ' combo and a single service lookup.
        If CaixaEntrada = "22222222000122" Or CaixaEntrada = "33333333000133" Then
            Destinatario = True
        End If

        ' One Participante object serves every row; it is built from the same connection strings
        ' as the NFServico lookups.
        oParticipante = New Participante(ConnectionStringMYGASGER, ConnectionStringCENTRALIZADOR, ConnectionStringSPED)

        Competencia = ""
        CodigoDestinatario = ""
        Dim Existe As Boolean = False
        ArquivoLogOperacao = System.AppDomain.CurrentDomain.BaseDirectory + "LogErrosImportacaoGISS.txt"
        Try
            System.IO.File.Delete(ArquivoLogOperacao)
        Catch ex As Exception
            Throw New Exception("Não é possivel excluir o arquivo de Log de Erros: " & ArquivoLogOperacao & vbCrLf & "Verifique se o mesmo não se encontra aberto - Erro: " & ex.Message.Trim)
        End Try
        Form.modoBackground = True
        Try
            Form.ProgressBar1.Minimum = 0
            ' The maximum is the row count minus one. With 10 rows the bar reaches 9, and the last
            ' row does not advance it.
            Form.ProgressBar1.Maximum = Form.DataGridView1.Rows.Count - 1
            Form.ProgressBar1.Value = 0
            For j As Integer = 0 To Form.DataGridView1.Rows.Count - 1
                If Form.ProgressBar1.Value + 1 <= Form.ProgressBar1.Maximum Then
                    Form.ProgressBar1.Value += 1
                    Form.lblStatus.Text = "Processando Linha: " & Form.ProgressBar1.Value & " / " & Form.ProgressBar1.Maximum
                    Application.DoEvents()
                End If
                ' Only rows typed "Jurídica" need a CPF/CNPJ. Other rows with an empty code go on
                ' and end up with a blank participant after padding.
                If Form.DataGridView1.Rows(j).Cells("Tipo").Value.ToString.Trim = "Jurídica" Then
                    If Form.DataGridView1.Rows(j).Cells("CPF/CNPJ").Value.ToString.Trim.Length = 0 Then
                        GravaLogOperacao(ArquivoLogOperacao, "Participante não informado na linha (" & j + 1 & ") da planilha")
                        Continue For
                    End If
                End If

                Form.btnNovo_Click(Form.btnNovo, e1)
                ' The string parameter is compared with numbers through implicit conversion. "1"
                ' gives operation 1 with issuer 0, and "0" gives the reverse.
                If _IND_OPER = 1 Then
                    Form.cmbIND_OPER.SelectedIndex = 1
                    Form.cmbIND_EMIT.SelectedIndex = 0

                ElseIf _IND_OPER = 0 Then
                    Form.cmbIND_OPER.SelectedIndex = 0
                    Form.cmbIND_EMIT.SelectedIndex = 1
                End If
                ' Codes longer than 11 digits are padded to 14, others to 11. For example,
                ' "123456789" becomes "00123456789". An all-zero result, including one padded from
                ' an empty cell, is then cleared.
                Form.txtCOD_PART.Text = IIf(Form.DataGridView1.Rows(j).Cells("CPF/CNPJ").Value.ToString.Trim.Length > 11, Form.DataGridView1.Rows(j).Cells("CPF/CNPJ").Value.ToString.Trim.PadLeft(14, "0"), Form.DataGridView1.Rows(j).Cells("CPF/CNPJ").Value.ToString.Trim.PadLeft(11, "0"))
                If Funcoes.MyVal(Form.txtCOD_PART.Text) = 0 Then
                    Form.txtCOD_PART.Text = ""
                End If
                If Destinatario Then
                    Form.cmbCodCred.SelectedIndex = -1
                Else
                    Form.cmbCodCred.SelectedIndex = 0
                End If
                Form.cmbCOD_SIT.SelectedIndex = 0

                Form.txtSER.Text = Form.DataGridView1.Rows(j).Cells("Serie").Value.ToString.Trim
                Form.txtSUB.Text = ""
                ' The sheet may use either header style, "NF Inicial" or "NFINICIAL". The same
                ' two-spelling check repeats for the date, value and name columns below.
                If Form.DataGridView1.Columns.Contains("NF Inicial") Then
                    Form.txtNUM_DOC.Text = Val(Form.DataGridView1.Rows(j).Cells("NF Inicial").Value.ToString.Trim)
                Else
                    Form.txtNUM_DOC.Text = Val(Form.DataGridView1.Rows(j).Cells("NFINICIAL").Value.ToString.Trim)
                End If

                Form.txtCHV_NFSE.Text = ""
                Dim Documento As String = ""
                Dim version1 As String
                Dim version2 As String
                If (Form.DataGridView1.Columns.Contains("Data Insercao")) Then
                    Documento = Form.DataGridView1.Rows(j).Cells("Data Insercao").Value.ToString.Trim
                Else
                    Documento = Form.DataGridView1.Rows(j).Cells("DATAINSERCAO").Value.ToString.Trim
                End If
                ' A row with an unreadable date stops the whole import. Rows saved before it stay
                ' saved.
                If Not IsDate(Documento) Then
                    MsgBox("Data do Documento Inválida", MsgBoxStyle.Exclamation, "MENSAGEM")
                    Exit Sub
                End If

                ' The year and month of the selected competence, kept as zero-padded strings for
                ' the ISS rate choice further down.
                version1 = Format(Val(Form.txtCompetencia.Value.Year), "0000")
                version2 = Format(Form.txtCompetencia.Value.Month, "00")
                ' A row from another month stops the import instead of being skipped.
                If Format(CDate(Documento), "yyyyMM") <> Format(Form.txtCompetencia.Value, "yyyyMM") Then
                    MsgBox("Arquivo é da Competência " & Format(CDate(Documento), "MM/yyyy") & " e diverge da Competência selecionada na tela'.", MsgBoxStyle.Exclamation, "MENSAGEM")
                    Exit Sub
                End If

                Form.txtDT_DOC.Text = Documento
                Form.txtDT_EXE_SERV.Text = Documento
                ' VL_DOC is first set from the gross revenue and then overwritten with the
                ' calculation base a few lines below, so the base is what gets saved in the
                ' header.
                If (Form.DataGridView1.Columns.Contains("Receita Bruta")) Then
                    Form.txtVL_DOC.Text = Format(Val(Form.DataGridView1.Rows(j).Cells("Receita Bruta").Value.ToString.Replace(",", ".")), "#0.00")
                Else
                    Form.txtVL_DOC.Text = Format(Val(Form.DataGridView1.Rows(j).Cells("RECEITABRUTA").Value.ToString.Replace(",", ".")), "#0.00")
                End If
                Form.cmbIND_PGTO.SelectedIndex = 0
                Form.txtVL_PIS_RET.Text = "0,00"
                Form.txtVL_COFINS_RET.Text = "0,00"
                Form.txtVL_ISS.Text = "0,00"

                ' Regime "R" selects contribution index 1; any other regime selects index 3.
                If RegimeTributario = "R" Then
                    Form.cmbCodContribuicao.SelectedIndex = 1
                Else
                    Form.cmbCodContribuicao.SelectedIndex = 3
                End If

                Form.cmbCOD_ATIV_ECON.SelectedIndex = -1

                If (Form.DataGridView1.Columns.Contains("Base de calculo")) Then
                    Form.txtVL_DOC.Text = Format(Val(Form.DataGridView1.Rows(j).Cells("Base de calculo").Value.ToString.Replace(",", ".")), "#0.00")
                Else
                    Form.txtVL_DOC.Text = Format(Val(Form.DataGridView1.Rows(j).Cells("BASEDECALCULO").Value.ToString.Replace(",", ".")), "#0.00")
                End If
                ' The header PIS box takes the sheet's "Imposto" value, while the item row below
                ' gets its own PIS calculation.
                Form.txtVL_PIS.Text = Format(Val(Form.DataGridView1.Rows(j).Cells("Imposto").Value.ToString.Replace(",", ".")), "#0.00")

                Dim oProduto As New NFServico(ConnectionStringMYGASGER, ConnectionStringCENTRALIZADOR, ConnectionStringSPED, Form.txtCompetencia.Value.Year, Form.txtCompetencia.Value.Month, CaixaEntrada, Me.TSPED)
                If Destinatario Then
                    ' This inbox also gets an IRRF of 1.5% of the gross revenue. For example,
                    ' 1000,00 gives 15,00.
                    If CaixaEntrada = "33333333000133" Then
                        If Form.DataGridView1.Columns.Contains("Receita Bruta") Then
                            Form.txtVL_IRRF_RET.Text = Format(Val(Form.DataGridView1.Rows(j).Cells("Receita Bruta").Value.ToString.Replace(",", ".")) * 0.015, "#0.00")
                        Else
                            Form.txtVL_IRRF_RET.Text = Format(Val(Form.DataGridView1.Rows(j).Cells("RECEITABRUTA").Value.ToString.Replace(",", ".")) * 0.015, "#0.00")
                        End If
                        ATIVSERV = Form.DataGridView1.Rows(j).Cells("Atividade/Servico").Value.ToString.Trim
                        ' This is a string comparison. Months are always "01" to "12", so the
                        ' month test always holds and the year decides: 2017 gives 2,00 and 2018
                        ' gives 5,00.
                        If version1 >= "2018" And version2 >= "01" Then
                            Aliquota = "5,00"
                        Else
                            Aliquota = "2,00"
                        End If
                    Else
                        ATIVSERV = Form.DataGridView1.Rows(j).Cells("Atividade/Servico").Value.ToString.Trim
                        Aliquota = "5,00"
                    End If
                    Form.txtAliq_Iss.Text = Aliquota
                    ' A Destinatario row whose service is not found both shows a message and
                    ' writes a log line, so a large sheet can show many dialogs.
                    If Not oProduto.BuscaProdutoCodigoServicoPrestadosGISS(ATIVSERV, CodigoProduto, DescricaoProduto, IND_OPER) Then
                        MsgBox("Código de Serviço não localizado!", MsgBoxStyle.Critical, "MENSAGEM")
                        GravaLogOperacao(ArquivoLogOperacao, "Código do Serviço (" & Form.DataGridView1.Rows(j).Cells("Atividade/Servico").Value.ToString.Trim & ") não encontrado no Cadastro de Produtos")
                        Continue For
                    End If
                    Form.lblProdutoServico.Text = CodigoProduto & " - " & DescricaoProduto.Trim
                    Form.txtCod_Servico.Text = oProduto.Cod_Servico
                Else
                    ' For other inboxes the ISS rate comes from the sheet's "Aliquota" column when
                    ' the base is positive, and is 0,00 otherwise.
                    If Form.DataGridView1.Columns.Contains("Atividade/Servico") Then
                        If Form.DataGridView1.Columns.Contains("Base de calculo") Then
                            If Val(Form.DataGridView1.Rows(j).Cells("Base de calculo").Value.ToString.Trim) > 0 Then
                                Form.txtAliq_Iss.Text = Form.DataGridView1.Rows(j).Cells("Aliquota").Value.ToString.Trim
                            Else
                                Form.txtAliq_Iss.Text = Format(Val(0), "#0.00")
                            End If
                        Else
                            If Val(Form.DataGridView1.Rows(j).Cells("BASEDECALCULO").Value.ToString.Trim) > 0 Then
                                Form.txtAliq_Iss.Text = Form.DataGridView1.Rows(j).Cells("Aliquota").Value.ToString.Trim
                            Else
                                Form.txtAliq_Iss.Text = Format(Val(0), "#0.00")
                            End If
                        End If
                    End If


                    ' This first lookup fills the product; the operation-specific lookup below can
                    ' then replace the product and the label.
                    If oProduto.BuscaProdutoCodigoServicoPrestadosGISS(Form.DataGridView1.Rows(j).Cells("Atividade/Servico").Value.ToString.Trim, CodigoProduto, DescricaoProduto, IND_OPER) = False Then
                        GravaLogOperacao(ArquivoLogOperacao, "Código do Serviço (" & Form.DataGridView1.Rows(j).Cells("Atividade/Servico").Value.ToString.Trim & ") não encontrado no Cadastro de Produtos")
                        Continue For
                    End If
                    Form.lblProdutoServico.Text = CodigoProduto & " - " & DescricaoProduto.Trim
                    Form.txtCod_Servico.Text = oProduto.Cod_Servico

                    If Not Form.DataGridView1.Columns.Contains("Atividade/Servico") Then
                        Continue For
                    End If
                    ' Operation "0" confirms the product with
                    ' BuscaDescricaoProdutosCodigoServicoPrestados, while operation "1" repeats
                    ' the GISS service lookup. Either failure logs the row and skips it.
                    If CDbl(_IND_OPER) = 0 Then
                        If Not oProduto.BuscaDescricaoProdutosCodigoServicoPrestados(Form.DataGridView1.Rows(j).Cells("Atividade/Servico").Value.ToString.Trim, CodigoProduto) Then
                            GravaLogOperacao(ArquivoLogOperacao, "Código do Serviço (" & Form.DataGridView1.Rows(j).Cells("Atividade/Servico").Value.ToString.Trim & ") não encontrado no Cadastro de Produtos")
                            Continue For
                        End If
                        Form.lblProdutoServico.Text = CodigoProduto & " - " & DescricaoProduto.Trim
                        Form.txtCod_Servico.Text = oProduto.Cod_Servico
                    ElseIf CDbl(_IND_OPER) = 1 Then
                        If Not oProduto.BuscaProdutoCodigoServicoPrestadosGISS(Form.DataGridView1.Rows(j).Cells("Atividade/Servico").Value.ToString.Trim, CodigoProduto, DescricaoProduto, IND_OPER) Then
                            GravaLogOperacao(ArquivoLogOperacao, "Código do Serviço (" & Form.DataGridView1.Rows(j).Cells("Atividade/Servico").Value.ToString.Trim & ") não encontrado no Cadastro de Produtos")
                            Continue For
                        End If
                        Form.lblProdutoServico.Text = CodigoProduto & " - " & DescricaoProduto.Trim
                        Form.txtCod_Servico.Text = oProduto.Cod_Servico
                    End If

                End If
                ' CST and rates are reloaded here for every row of either operation.
                If Destinatario OrElse CDbl(_IND_OPER) = 1 OrElse CDbl(_IND_OPER) = 0 Then
                    ' Loads the CST, the rates and the account for the product found above, using
                    ' the row's date string. If the product is missing, the row is logged and
                    ' skipped.
                    If Not oProduto.BuscaDescricaoProdutos(IndAtiv, RegimeTributario, _IND_OPER, CodigoProduto, DescricaoProduto, CodigoST, AliquotaPIS, CodigoSTCOFINS, AliquotaCOFINS, ContaContabil, IIf(ConnectionStringSPED = "", False, True), Documento) Then
                        GravaLogOperacao(ArquivoLogOperacao, "Código do Produto (" & CodigoProduto & ") não encontrado no Cadastro de Produtos")
                        Continue For
                    End If
                End If
                ' Operation 0 gets credit index 1, or index 0 for CST 70 to 75. For operation 1,
                ' the value set earlier from Destinatario stays.
                If CDbl(_IND_OPER) = 0 Then
                    Form.cmbCodCred.SelectedIndex = 1
                    If CodigoST = "70" Or CodigoST = "71" Or CodigoST = "72" Or CodigoST = "73" Or CodigoST = "74" Or CodigoST = "75" Then
                        Form.cmbCodCred.SelectedIndex = 0
                    End If
                ElseIf CDbl(_IND_OPER) = 0 Then
                    Form.cmbCodCred.SelectedIndex = 0

                End If
                Form.btnNovoItem_Click(Form.btnNovoItem, e1)

                With Form.DataGridItens.Rows(Form.DataGridItens.Rows.Count() - 1)
                    .Cells("COD_ITEM").Value = CodigoProduto
                    .Cells("DESCR_COMPL").Value = DescricaoProduto.Trim.ToUpper
                    ' VL_ITEM comes from the gross revenue, not from the calculation base used for
                    ' the header.
                    If Form.DataGridView1.Columns.Contains("Receita Bruta") Then
                        .Cells("VL_ITEM").Value = Format(Val(Form.DataGridView1.Rows(j).Cells("Receita Bruta").Value.ToString.Replace(",", ".")), "#0.00")
                    Else
                        .Cells("VL_ITEM").Value = Format(Val(Form.DataGridView1.Rows(j).Cells("RECEITABRUTA").Value.ToString.Replace(",", ".")), "#0.00")
                    End If
                    .Cells("VL_DESC").Value = "0,00"
                    ' Operation 0 rows get NAT_BC_CRED "03"; operation 1 rows get it cleared.
                    If CDbl(_IND_OPER) = 0 Then
                        .Cells("NAT_BC_CRED").Value = "03"
                    Else
                        .Cells("NAT_BC_CRED").Value = ""
                    End If


                    .Cells("CST_PIS").Value = CodigoST
                    If Form.DataGridView1.Columns.Contains("Receita Bruta") Then
                        .Cells("VL_BC_PIS").Value = Format(Val(Form.DataGridView1.Rows(j).Cells("Receita Bruta").Value.ToString.Replace(",", ".")), "#0.00")
                    Else
                        .Cells("VL_BC_PIS").Value = Format(Val(Form.DataGridView1.Rows(j).Cells("RECEITABRUTA").Value.ToString.Replace(",", ".")), "#0.00")
                    End If
                    .Cells("ALIQ_PIS").Value = AliquotaPIS
                    If Form.DataGridView1.Columns.Contains("Receita Bruta") Then
                        .Cells("VL_PIS").Value = IIf(CDbl(Format(Val(AliquotaPIS), "#0,00")) > 0 And CDbl(Format(Val(Form.DataGridView1.Rows(j).Cells("Receita Bruta").Value.ToString.Replace(",", ".")), "#0,00")) > 0, (CDbl(Format(Val(Form.DataGridView1.Rows(j).Cells("Receita Bruta").Value.ToString.Replace(",", ".")), "#0,00")) * CDbl(Format(Val(AliquotaPIS.Replace(",", ".")), "#0,00"))), "0,00")
                    Else
                        .Cells("VL_PIS").Value = IIf(CDbl(Format(Val(AliquotaPIS), "#0,00")) > 0 And CDbl(Format(Val(Form.DataGridView1.Rows(j).Cells("RECEITABRUTA").Value.ToString.Replace(",", ".")), "#0,00")) > 0, (CDbl(Format(Val(Form.DataGridView1.Rows(j).Cells("RECEITABRUTA").Value.ToString.Replace(",", ".")), "#0,00")) * CDbl(Format(Val(AliquotaPIS.Replace(",", ".")), "#0,00"))), "0,00")
                    End If
                    .Cells("CST_COFINS").Value = CodigoSTCOFINS
                    If Form.DataGridView1.Columns.Contains("Receita Bruta") Then
                        .Cells("VL_BC_COFINS").Value = Format(Val(Form.DataGridView1.Rows(j).Cells("Receita Bruta").Value.ToString.Replace(",", ".")), "#0.00")
                    Else
                        .Cells("VL_BC_COFINS").Value = Format(Val(Form.DataGridView1.Rows(j).Cells("RECEITABRUTA").Value.ToString.Replace(",", ".")), "#0.00")
                    End If

                    .Cells("ALIQ_COFINS").Value = AliquotaCOFINS
                    If Form.DataGridView1.Columns.Contains("Receita Bruta") Then
                        .Cells("VL_COFINS").Value = IIf(CDbl(Format(Val(AliquotaCOFINS), "#0,00")) > 0 And CDbl(Format(Val(Form.DataGridView1.Rows(j).Cells("Receita Bruta").Value.ToString.Replace(",", ".")), "#0,00")) > 0, (CDbl(Format(Val(Form.DataGridView1.Rows(j).Cells("Receita Bruta").Value.ToString.Replace(",", ".")), "#0,00")) * CDbl(Format(Val(AliquotaCOFINS.Replace(",", ".")), "#0,00"))), "0,00")
                    Else
                        .Cells("VL_COFINS").Value = IIf(CDbl(Format(Val(AliquotaCOFINS), "#0,00")) > 0 And CDbl(Format(Val(Form.DataGridView1.Rows(j).Cells("RECEITABRUTA").Value.ToString.Replace(",", ".")), "#0,00")) > 0, (CDbl(Format(Val(Form.DataGridView1.Rows(j).Cells("RECEITABRUTA").Value.ToString.Replace(",", ".")), "#0,00")) * CDbl(Format(Val(AliquotaCOFINS.Replace(",", ".")), "#0,00"))), "0,00")
                    End If
                    .Cells("COD_CTA").Value = ContaContabil
                    .Cells("COD_CCUS").Value = ""
                    ' Whenever a rate is not zero, the base is reset to VL_ITEM and the tax
                    ' recomputed as base × rate / 100. For example, 500,00 at a PIS rate of 0,65
                    ' gives 3,25.
                    If Val(AliquotaPIS.Replace(",", ".")) <> 0.0 Then
                        .Cells("VL_BC_PIS").Value = .Cells("VL_ITEM").Value
                        .Cells("VL_PIS").Value = Format(Val(.Cells("VL_BC_PIS").Value.ToString.Replace(",", ".")) * Val(AliquotaPIS.Replace(",", ".")) / 100, "#0.00")
                    End If
                    If Val(AliquotaCOFINS.Replace(",", ".")) <> 0.0 Then
                        .Cells("VL_BC_COFINS").Value = .Cells("VL_ITEM").Value
                        .Cells("VL_COFINS").Value = Format(Val(.Cells("VL_BC_COFINS").Value.ToString.Replace(",", ".")) * Val(AliquotaCOFINS.Replace(",", ".")) / 100, "#0.00")
                    End If
                End With


                ' Saved with origin "G". The participant is stored only after the note, so a row
                ' skipped earlier stores nothing.
                Form.CalculaTotalBrutoNota(True)
                Form.OrigemInformacao = "G"
                Form.btnSalvar_Click(Form.btnSalvar, e1)
                If (Form.DataGridView1.Columns.Contains("Razao Social")) Then
                    ' Sends the row's name and address with fixed country values. The trailing
                    ' label records "TSPED" or "SPED" and whether the service was provided or
                    ' contracted.
                    oParticipante.SalvarParticipante("PLANILHA_NFS", "", Form.txtCOD_PART.Text, Form.DataGridView1.Rows(j).Cells("Razao Social").Value.ToString.Trim, Form.DataGridView1.Rows(j).Cells("Endereco").Value.ToString.Trim, Form.DataGridView1.Rows(j).Cells("Numero").Value.ToString.Trim, Form.DataGridView1.Rows(j).Cells("Complemento").Value.ToString.Trim, Form.DataGridView1.Rows(j).Cells("Bairro").Value.ToString.Trim, "", Form.DataGridView1.Rows(j).Cells("Cidade").Value.ToString.Trim, "1058", "Brasil", Form.DataGridView1.Rows(j).Cells("CEP").Value.ToString.Trim, Form.DataGridView1.Rows(j).Cells("Estado").Value.ToString.Trim, "", "", Form.DataGridView1.Rows(j).Cells("Inscricao Estadual").Value.ToString.Trim, "", "", "", "", "N", "N", "", "N", "N", "N", "N", "N", "N", "N", "N", "", "", "", "", "", "", "", IIf(Me.TSPED = "S", "TSPED", "SPED") & " - Salvando Serv. " & IIf(CDbl(_IND_OPER) = 1, "Prest.", "Contr."), "", "", "", "", "N", "", "", "N", "N", "N")
                Else
                    oParticipante.SalvarParticipante("PLANILHA_NFS", "", Form.txtCOD_PART.Text, Form.DataGridView1.Rows(j).Cells("RAZAOSOCIAL").Value.ToString.Trim, Form.DataGridView1.Rows(j).Cells("Endereco").Value.ToString.Trim, Form.DataGridView1.Rows(j).Cells("Numero").Value.ToString.Trim, Form.DataGridView1.Rows(j).Cells("Complemento").Value.ToString.Trim, Form.DataGridView1.Rows(j).Cells("Bairro").Value.ToString.Trim, "", Form.DataGridView1.Rows(j).Cells("Cidade").Value.ToString.Trim, "1058", "Brasil", Form.DataGridView1.Rows(j).Cells("CEP").Value.ToString.Trim, Form.DataGridView1.Rows(j).Cells("Estado").Value.ToString.Trim, "", "", Form.DataGridView1.Rows(j).Cells("INSCRICAOESTADUAL").Value.ToString.Trim, "", "", "", "", "N", "N", "", "N", "N", "N", "N", "N", "N", "N", "N", "", "", "", "", "", "", "", IIf(Me.TSPED = "S", "TSPED", "SPED") & " - Salvando Serv. " & IIf(CDbl(_IND_OPER) = 1, "Prest.", "Contr."), "", "", "", "", "N", "", "", "N", "N", "N")

                End If

            Next
            ' Unlike the file imports, the log check and message come before the list refresh.
            If System.IO.File.Exists(ArquivoLogOperacao) Then
                If MsgBox("Importação concluída com alertas e/ou erros. Deseja abrir agora o arquivo: " & ArquivoLogOperacao & " com os erros agora ?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "MENSAGEM") = MsgBoxResult.Yes Then
                    Form.lblStatus.Text = "Abrindo arquivo de LogErros"
                    Application.DoEvents()
                    Dim arquivo As String = "notepad.exe " & ArquivoLogOperacao
                    Shell(arquivo, AppWinStyle.MaximizedFocus, False)
                End If
            Else
                MsgBox("Importação concluída com sucesso, sem alertas ou erros.", MsgBoxStyle.Information, "MENSAGEM")
                System.IO.File.Delete(ArquivoLogOperacao)
            End If
            Form.btnRefresh_Click(Form.btnRefresh, e1)

            ' Reached only when every row has been handled. An exception in the loop leaves the
            ' flag as True.
            Form.modoBackground = False
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Form.lblStatus.Text = ""
            Form.ProgressBar1.Minimum = 0
            Form.ProgressBar1.Maximum = 0
            Form.ProgressBar1.Value = 0
        End Try
    End Sub

    ''' <summary>
    ''' Imports a fixed-width file with record types 1 for the header, 4 for a note and 9 for the
    ''' trailer. It checks the file in the same way as ProcessaNFSe. Each type-4 record first stores
    ''' its participant, then fills and saves one note with a single item, including the description
    ''' text.
    ''' </summary>
    Sub ProcessaNFTS(ByRef Form As frmNFServico, ByVal CaixaEntrada As String, ByVal InscricaoMunicipal As String, ByVal IndAtiv As String, ByVal RegimeTributario As String, ByVal CodigoGenericoNFServico As String, ByVal IND_OPER As String)
        Dim e As New System.EventArgs
        Form.modoBackground = True
        Dim chave As String = ""
        Dim linha As String = ""
        Dim Competencia As String
        Dim ArquivoLogOperacao As String = ""
        Dim CodigoProduto As String = ""
        Dim DescricaoProduto As String = ""
        Dim CodigoST As String = ""
        Dim AliquotaPIS As String = ""
        Dim CodigoSTCOFINS As String = ""
        Dim AliquotaCOFINS As String = ""
        Dim ContaContabil As String = ""


        Competencia = ""
        Dim Existe As Boolean = False
        ' Has its own log name in the application folder, deleted before the import starts.
        ArquivoLogOperacao = System.AppDomain.CurrentDomain.BaseDirectory + "LogErrosImportacaoNTFS.txt"
        Try
            System.IO.File.Delete(ArquivoLogOperacao)
        Catch ex As Exception
            Throw New Exception("Não é possivel excluir o arquivo de Log de Erros: " & ArquivoLogOperacao & vbCrLf & "Verifique se o mesmo não se encontra aberto - Erro: " & ex.Message.Trim)
        End Try

        Form.ofd.DefaultExt = "TXT"
        Form.ofd.Filter = "Texts (*.txt;*.dat)|*.txt;*.dat|All files (*.*)|*.*"
        Dim oParticipante As Participante
        Dim ArquivoMovimentoMensal As String = ""
        If Form.ofd.ShowDialog = DialogResult.OK Then
            ArquivoMovimentoMensal = Form.ofd.FileName
        Else
            Exit Sub
        End If
        Try
            Dim total_linhas As Long = 0
            Dim lista_registros As Boolean = True
            Using reader As System.IO.StreamReader = New System.IO.StreamReader(ArquivoMovimentoMensal, System.Text.Encoding.ASCII)
                While Not reader.EndOfStream
                    total_linhas += 1
                    linha = reader.ReadLine
                    ' Types 1, 4, 9 and a blank first character are allowed; anything else rejects
                    ' the file before any record is used.
                    If Mid(linha, 1, 1).ToString.Trim <> "" Then
                        If Mid(linha, 1, 1).ToString.Trim <> "1" Then
                            If Mid(linha, 1, 1).ToString.Trim <> "4" Then
                                If Mid(linha, 1, 1).ToString.Trim <> "9" Then
                                    lista_registros = False
                                    Exit While
                                End If
                            End If
                        End If
                    End If
                End While
                reader.Close()
            End Using
            If lista_registros = False Then
                MsgBox("Arquivo não contem somente os registros válidos do NFTS.", MsgBoxStyle.Exclamation, "MENSAGEM")
                Exit Sub
            End If

            If MsgBox("Deseja importar o arquivo abaixo?" & vbCrLf & ArquivoMovimentoMensal, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then
                Exit Sub
            End If


            Form.ProgressBar1.Minimum = 0
            ' The maximum counts every line of the file, including the header and the trailer.
            Form.ProgressBar1.Maximum = total_linhas
            Form.ProgressBar1.Value = 0

            ' These buffers are declared once and overwritten by each type-4 record before use.
            Dim Destinatario As String = ""
            Dim RazaoSocial As String = ""
            Dim Endereco As String = ""
            Dim Numero As String = ""
            Dim COMPL As String = ""
            Dim Bairro As String = ""
            Dim Compl_Pais As String = ""
            Dim Codigo_Municipio As String = ""
            ' Fixed values passed unchanged to every SalvarParticipante call.
            Dim CodigoCidade As String = "1058"
            Dim Pais As String = "BRASIL"
            Dim CompPais As String = ""
            Dim UF_Part As String = ""

            oParticipante = New Participante(ConnectionStringMYGASGER, ConnectionStringCENTRALIZADOR, ConnectionStringSPED)
            ' This pass decodes with Encoding.Default while the counting pass used ASCII. The Mid
            ' offsets below count characters of the decoded line.
            Using reader As System.IO.StreamReader = New System.IO.StreamReader(ArquivoMovimentoMensal, System.Text.Encoding.Default)
                While Not reader.EndOfStream
                    If Form.ProgressBar1.Value + 1 <= Form.ProgressBar1.Maximum Then
                        Form.ProgressBar1.Value += 1
                        Form.lblStatus.Text = "Processando Linha: " & Form.ProgressBar1.Value & " / " & Form.ProgressBar1.Maximum
                        Application.DoEvents()
                    End If
                    linha = reader.ReadLine
                    ' The header checks match ProcessaNFSe: inscription in positions 5–12, layout
                    ' "001" in positions 2–4, and both period dates inside the selected
                    ' competence.
                    If Mid(linha, 1, 1) = "1" Then
                        If Mid(linha, 5, 8) <> InscricaoMunicipal Then
                            MsgBox("Arquivo é da Inscrição Municipal " & Mid(linha, 5, 8) & " e não pertence à Caixa de Entrada Selecionada que tem a Inscrição Municipal " & InscricaoMunicipal, MsgBoxStyle.Exclamation, "MENSAGEM")
                            Exit Sub
                        End If
                        If Mid(linha, 2, 3) <> "001" Then
                            MsgBox("Arquivo não foi gerado com o layout 001 suportado por esta versão. Entre no site da prefeitura e selecione a opção de versão de layout 001.", MsgBoxStyle.Exclamation, "MENSAGEM")
                            Exit Sub
                        End If
                        Dim DataInicioPeriodo As String = Mid(linha, 19, 2) & "/" & Mid(linha, 17, 2) & "/" & Mid(linha, 13, 4)
                        Dim DataFimPeriodo As String = Mid(linha, 27, 2) & "/" & Mid(linha, 25, 2) & "/" & Mid(linha, 21, 4)

                        If Not IsDate(DataInicioPeriodo) Or Not IsDate(DataFimPeriodo) Then
                            MsgBox("Arquivo não possui datas válidas de movimento", MsgBoxStyle.Exclamation, "MENSAGEM")
                            Exit Sub
                        End If
                        If Format(CDate(DataInicioPeriodo), "yyyyMM") <> Format(Form.txtCompetencia.Value, "yyyyMM") Or Format(CDate(DataFimPeriodo), "yyyyMM") <> Format(Form.txtCompetencia.Value, "yyyyMM") Then
                            MsgBox("Arquivo possui registro de " & DataInicioPeriodo & " a " & DataFimPeriodo & " e deve conter apenas registros da competência selecionada na tela.", MsgBoxStyle.Exclamation, "MENSAGEM")
                            Exit Sub
                        End If
                    End If
                    If Mid(linha, 1, 1) = "4" Then
                        ' A "1" at position 496 means an 11-digit code in the last 11 positions of
                        ' the 14-digit field at position 497. Any other value means 14 digits.
                        Destinatario = IIf(Mid(linha, 496, 1) = "1", Mid(linha, 500, 11), Mid(linha, 497, 14)).ToString.Trim
                        ' The name is read from 519–593, the street prefix from 594 and the street
                        ' from 597. Empty number, complement and district fields become "S/N",
                        ' "COMPL" and "BAIRRO".
                        RazaoSocial = Mid(linha, 519, 75).Trim
                        Endereco = Mid(linha, 594, 3).Trim.ToUpper & " " & Mid(linha, 597, 50).ToString.Trim
                        Numero = IIf(Mid(linha, 647, 10).Trim.Length > 0, Mid(linha, 647, 10).Trim.ToUpper, "S/N").ToString.Trim
                        COMPL = IIf(Mid(linha, 657, 30).Trim.Length > 0, Mid(linha, 657, 30).Trim.ToUpper, "COMPL").ToString.Trim
                        Bairro = IIf(Mid(linha, 687, 30).Trim.Length > 0, Mid(linha, 687, 30).Trim.ToUpper, "BAIRRO").ToString.Trim
                        Compl_Pais = ""
                        ' The 30 characters from 717 are trimmed and upper-cased. Blank becomes
                        ' empty, which the check below rejects.
                        Codigo_Municipio = IIf(Mid(linha, 717, 30).Trim.Length > 0, Mid(linha, 717, 30).Trim.ToUpper, "").ToString.Trim
                        CompPais = ""
                        UF_Part = IIf(Mid(linha, 767, 2).Trim.Length > 0, Mid(linha, 767, 2).Trim.ToUpper, "").ToString.Trim

                        ' A record without a city stops the import. The message gives the note
                        ' number from positions 31–42 and the current progress value as the line.
                        If Codigo_Municipio.Trim.Length = 0 Then
                            MsgBox("Participante não possui Cidade informada. Nota " & Val(Mid(linha, 31, 12)) & ", Linha  " & Form.ProgressBar1.Value & ".", MsgBoxStyle.Exclamation, "MENSAGEM")
                            Exit Sub
                        End If

                        ' The participant is saved before the participant-code check below, so a
                        ' record that check skips still stores its participant.
                        oParticipante.SalvarParticipante("PLANILHA_NFS", Val(Mid(linha, 31, 12)), Destinatario.Trim, RazaoSocial.Trim, Endereco.Trim, Numero.Trim, COMPL.Trim, Bairro.Trim, Compl_Pais.Trim, Codigo_Municipio.Trim, CodigoCidade.Trim, Pais.Trim, CompPais.Trim, UF_Part.Trim, "", "", "", "", "", "", "", "S", "N", "", "N", "N", "N", "N", "N", "N", "N", "N", "", "", "", "", "", "", "", "NFTS", "", "", "", "", "N", "", "", "N", "N", "N")

                        ' Cleared before btnNovo_Click for each record, so resetting the form
                        ' between automatic saves does not ask the user.
                        Form.PerguntarSalvar = False
                        Form.btnNovo_Click(Form.btnNovo, e)
                        Form.cmbIND_OPER.SelectedIndex = 0
                        Form.cmbIND_EMIT.SelectedIndex = 1
                        Form.txtCOD_PART.Text = Destinatario
                        ' An all-zero code, or a "3" flag at position 496, skips the note with a
                        ' log line.
                        If Val(Form.txtCOD_PART.Text) = 0 Or Mid(linha, 496, 1) = "3" Then
                            GravaLogOperacao(ArquivoLogOperacao, "Registro Ignorado. CPF " & Mid(linha, 497, 11) & " inválido para o Documento")
                            Continue While
                        End If

                        ' The item row is added first; the participant's address fields are then
                        ' copied onto the form.
                        Form.btnNovoItem_Click(Form.btnNovoItem, e)
                        Form.Endereco = Endereco
                        Form.Numero = Numero
                        Form.COMPL = COMPL
                        Form.Bairro = Bairro
                        Form.CodPais = ""
                        Form.IE = "ISENTO"
                        Form.Suframa = ""
                        Form.UFPart = UF_Part

                        ' Any non-blank text in positions 409–416 selects the second situation
                        ' entry.
                        If Mid(linha, 409, 8).Trim.Length > 0 Then
                            Form.cmbCOD_SIT.SelectedIndex = 1
                        Else
                            Form.cmbCOD_SIT.SelectedIndex = 0
                        End If

                        ' Positions 26–30 give the series, 31–42 the note number, and 43–50 the
                        ' issue date as yyyyMMdd.
                        Form.txtSER.Text = Mid(linha, 26, 5)
                        Form.txtSUB.Text = ""
                        Form.txtNUM_DOC.Text = Val(Mid(linha, 31, 12))

                        Form.txtCHV_NFSE.Text = ""
                        Dim DataEmissao As String = Mid(linha, 49, 2) & "/" & Mid(linha, 47, 2) & "/" & Mid(linha, 43, 4)
                        Form.txtDT_DOC.Text = DataEmissao
                        Form.txtDT_EXE_SERV.Text = DataEmissao
                        ' Positions 437–451 are read as cents; for example, "000000000025000"
                        ' gives 250.00.
                        Form.txtVL_DOC.Text = Format(Val(Mid(linha, 437, 15) / 100), "#0.00")

                        Form.cmbIND_PGTO.SelectedIndex = 0
                        Form.txtVL_PIS_RET.Text = "0,00"
                        Form.txtVL_COFINS_RET.Text = "0,00"
                        Form.txtVL_ISS.Text = "0,00"
                        ' Every note from this file gets contribution index 3.
                        Form.cmbCodContribuicao.SelectedIndex = 3
                        Form.cmbCOD_ATIV_ECON.SelectedIndex = -1

                        If CodigoGenericoNFServico.Trim.Length <> 0 Then
                            ' Existe makes the generic product lookup run once, as operation "0"
                            ' with the competence date. Later records reuse its product and rates,
                            ' and a failure here stops the import.
                            If Not Existe Then
                                CodigoProduto = CodigoGenericoNFServico
                                Dim oProduto As New NFServico(ConnectionStringMYGASGER, ConnectionStringCENTRALIZADOR, ConnectionStringSPED, Form.txtCompetencia.Value.Year, Form.txtCompetencia.Value.Month, CaixaEntrada, Me.TSPED)
                                If oProduto.BuscaDescricaoProdutos(IndAtiv, RegimeTributario, "0", CodigoProduto, DescricaoProduto, CodigoST, AliquotaPIS, CodigoSTCOFINS, AliquotaCOFINS, ContaContabil, True, Form.txtCompetencia.Value) = False Then
                                    MsgBox("Código do Produto [" & CodigoProduto & "] não encontrado no Cadastro de Produtos." & vbNewLine, MsgBoxStyle.Exclamation, "MENSAGEM")
                                    Exit Sub
                                End If
                                Existe = True
                                Form.lblProdutoServico.Text = CodigoProduto & " - " & DescricaoProduto.Trim
                                Form.txtCod_Servico.Text = oProduto.Cod_Servico
                            End If
                        ElseIf CodigoGenericoNFServico.Trim.Length = 0 Then
                            ' Per-record path: the outputs are cleared, then the service code at
                            ' 472–475 is looked up. A failure at either lookup logs the record and
                            ' skips it.
                            CodigoProduto = ""
                            DescricaoProduto = ""
                            CodigoST = ""
                            AliquotaPIS = ""
                            CodigoSTCOFINS = ""
                            AliquotaCOFINS = ""
                            ContaContabil = ""

                            Dim oProduto As New NFServico(ConnectionStringMYGASGER, ConnectionStringCENTRALIZADOR, ConnectionStringSPED, Form.txtCompetencia.Value.Year, Form.txtCompetencia.Value.Month, CaixaEntrada, Me.TSPED)
                            If oProduto.BuscaProdutoCodigoServico(Mid(linha, 472, 4), CodigoProduto, DescricaoProduto, IND_OPER) = False Then
                                GravaLogOperacao(ArquivoLogOperacao, "Código do Serviço [" & Mid(linha, 472, 4) & "] não encontrado no Cadastro de Produtos")
                                Continue While
                            End If

                            If oProduto.BuscaDescricaoProdutos(IndAtiv, RegimeTributario, "0", CodigoProduto, DescricaoProduto, CodigoST, AliquotaPIS, CodigoSTCOFINS, AliquotaCOFINS, ContaContabil, True, Form.txtCompetencia.Value) = False Then
                                GravaLogOperacao(ArquivoLogOperacao, "Código do Produto [" & CodigoProduto & "] não encontrado no Cadastro de Produtos")
                                Continue While
                            End If
                            Form.lblProdutoServico.Text = CodigoProduto & " - " & DescricaoProduto.Trim
                            Form.txtCod_Servico.Text = oProduto.Cod_Servico
                        End If
                        ' Credit index 1, or index 0 for CST 70 to 75.
                        Form.cmbCodCred.SelectedIndex = 1
                        If CodigoST = "70" Or CodigoST = "71" Or CodigoST = "72" Or CodigoST = "73" Or CodigoST = "74" Or CodigoST = "75" Then
                            Form.cmbCodCred.SelectedIndex = 0
                        End If

                        With Form.DataGridItens.Rows(Form.DataGridItens.Rows.Count() - 1)
                            .Cells("COD_ITEM").Value = CodigoProduto
                            .Cells("DESCR_COMPL").Value = DescricaoProduto.Trim.ToUpper
                            .Cells("VL_ITEM").Value = Format(Val(Mid(linha, 437, 15) / 100), "#0.00")
                            .Cells("VL_DESC").Value = "0,00"
                            ' Every note from this file gets NAT_BC_CRED "03".
                            .Cells("NAT_BC_CRED").Value = "03"
                            .Cells("CST_PIS").Value = CodigoST
                            .Cells("VL_BC_PIS").Value = Format(Val(Mid(linha, 437, 15) / 100), "#0.00")
                            .Cells("ALIQ_PIS").Value = AliquotaPIS
                            ' With a zero rate this product is zero. With any other rate the block
                            ' below replaces it with base × rate / 100, so the saved value always
                            ' equals that formula.
                            .Cells("VL_PIS").Value = Format(CDbl(Format(Val(Mid(linha, 437, 15) / 100), "#0.00")) * Val(AliquotaPIS.Replace(",", ".")), "#0.00")
                            .Cells("CST_COFINS").Value = CodigoSTCOFINS
                            .Cells("VL_BC_COFINS").Value = Format(Val(Mid(linha, 437, 15) / 100), "#0.00")
                            .Cells("ALIQ_COFINS").Value = AliquotaCOFINS
                            .Cells("VL_COFINS").Value = Format(CDbl(Format(Val(Mid(linha, 437, 15) / 100), "#0.00")) * Val(AliquotaCOFINS.Replace(",", ".")), "#0.00")
                            .Cells("COD_CTA").Value = ContaContabil
                            .Cells("COD_CCUS").Value = ""

                            If Val(AliquotaPIS.Replace(",", ".")) <> 0.0 Then
                                .Cells("VL_BC_PIS").Value = .Cells("VL_ITEM").Value
                                .Cells("VL_PIS").Value = Format(Val(.Cells("VL_BC_PIS").Value.ToString.Replace(",", ".")) * Val(AliquotaPIS.Replace(",", ".")) / 100, "#0.00")
                            End If
                            If Val(AliquotaCOFINS.Replace(",", ".")) <> 0.0 Then
                                .Cells("VL_BC_COFINS").Value = .Cells("VL_ITEM").Value
                                .Cells("VL_COFINS").Value = Format(Val(.Cells("VL_BC_COFINS").Value.ToString.Replace(",", ".")) * Val(AliquotaCOFINS.Replace(",", ".")) / 100, "#0.00")
                            End If
                        End With
                        ' Mid returns whatever is left from position 884 even when the length
                        ' asked for is larger, and an empty string when the line is shorter than
                        ' 884.
                        Form.txtDiscriminacao.Text = Mid(linha, 884, linha.Length - 1)
                        Form.CalculaTotalBrutoNota(True)
                        ' Saved with origin "N".
                        Form.OrigemInformacao = "N"
                        Form.btnSalvar_Click(Form.btnSalvar, e)
                    End If
                End While
                reader.Close()
            End Using
            ' The refresh and the modoBackground reset run only after the loop completes normally.
            Form.btnRefresh_Click(Form.btnRefresh, e)
            Form.modoBackground = False
            If System.IO.File.Exists(ArquivoLogOperacao) Then
                If MsgBox("Importação concluída com alertas e/ou erros. Deseja abrir agora o arquivo: " & ArquivoLogOperacao & " com os erros agora ?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "MENSAGEM") = MsgBoxResult.Yes Then
                    Form.lblStatus.Text = "Abrindo arquivo de LogErros"
                    Application.DoEvents()
                    Dim arquivo As String = "notepad.exe " & ArquivoLogOperacao
                    Shell(arquivo, AppWinStyle.MaximizedFocus, False)

                End If

            Else
                MsgBox("Importação concluída com sucesso, sem alertas ou erros.", MsgBoxStyle.Information, "MENSAGEM")
                System.IO.File.Delete(ArquivoLogOperacao)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Form.lblStatus.Text = ""
            Form.ProgressBar1.Minimum = 0
            Form.ProgressBar1.Maximum = 0
            Form.ProgressBar1.Value = 0
        End Try
    End Sub

    ''' <summary>
    ''' Appends one line of the form "dd/MM/yyyy HH:mm:ss -&gt; message". AppendAllText creates the
    ''' file on first use, which is what lets the import methods treat the log's existence as
    ''' "something was logged".
    ''' </summary>
    Public Sub GravaLogOperacao(ByVal ArquivoLogOperacao As String, ByVal Mensagem As String)
        Dim msg As String = Format(Now(), "dd/MM/yyyy HH:mm:ss")

        msg &= " -> " & Mensagem & vbCrLf

        System.IO.File.AppendAllText(ArquivoLogOperacao, msg)
    End Sub

    ''' <summary>
    ''' Returns the StatusSefaz stored for the inbox, year and month, with a NULL read as "A". It
    ''' returns Nothing when no row matches and "" when the query throws. No return type is
    ''' declared, so callers receive an Object.
    ''' </summary>
    Public Function VerificaCompetenciaFechada(ByVal CaixaEntrada As String, ByVal Ano As String, ByVal Mes As String)
        Dim cn As New System.Data.OleDb.OleDbConnection
        Dim cmd As New System.Data.OleDb.OleDbCommand
        Dim retorno
        Try
            cn.ConnectionString = ConnectionStringCENTRALIZADOR
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            Dim Chave As String = ""
            Chave = "SELECT"
            ' isnull turns a NULL status into 'A', so a matching row never yields DBNull.
            Chave &= " StatusSefaz = isnull(StatusSefaz, 'A')"
            Chave &= " from TORROREXGadGetCompetencia "
            ' OleDb binds "?" placeholders by position, so the three AddWithValue calls must keep
            ' the order CaixaEntrada, Ano, Mes. Their names are not used for matching.
            Chave += " WHERE CaixaEntrada = ?"
            Chave += " AND ANO  = ?"
            Chave += " AND MES = ?"
            cmd.Connection = cn
            cmd.CommandText = Chave
            cmd.Parameters.AddWithValue("@CaixaEntrada", CaixaEntrada)
            cmd.Parameters.AddWithValue("@Ano", Ano)
            cmd.Parameters.AddWithValue("@Mes", Mes)
            ' ExecuteScalar returns the first column of the first row, or Nothing when the query
            ' finds no row.
            retorno = cmd.ExecuteScalar
        Catch ex As Data.OleDb.OleDbException
            ' Any failure, from opening the connection or from the query, is turned into an empty
            ' string instead of an exception.
            retorno = ""
        Catch ex As Exception
            retorno = ""
        Finally
            ' The connection is closed in every path, since it is created per call.
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If
        End Try
        Return retorno
    End Function

    ''' <summary>
    ''' Turns every row loaded in Form.DataGridView1 into a saved note, taking the operation, dates,
    ''' values, retentions and product code from named columns. Unlike GISS, no participant is saved
    ''' here. Instead the form's LostFocus handler is run for the participant code. Errors are
    ''' appended to a dated log shared by all runs on the same day.
    ''' </summary>
    Sub ProcessaConsinco(ByRef Form As frmNFServico, ByVal CaixaEntrada As String, ByVal IndAtiv As String, ByVal RegimeTributario As String, ByVal _IND_OPER As String, ByVal CodigoGenericoNFServico As String, ByVal IND_OPER As String, ByVal CodContribuicao As String)
        Dim e1 As New System.EventArgs
        Dim Competencia As String

        Competencia = ""
        Dim CodigoDestinatario As String = ""
        Dim Aliquota As String = ""
        Dim Remetente As String = ""
        Dim Endereco As String = ""
        Dim Participante As New Participante(ConnectionStringMYGASGER, ConnectionStringCENTRALIZADOR, ConnectionStringSPED)
        Dim MensagemLog As String = ""
        Dim Existe As Boolean = False
        ' The log is never deleted here, so entries from every run on the same day build up in the
        ' same file.
        Dim ArquivoLogOperacao As String = System.AppDomain.CurrentDomain.BaseDirectory + "LogOperacao\LogOperacaoTORROREXSpedSinc_" & Format(DateAndTime.Now, "yyyyMMdd") & ".txt"
        Dim CodigoProduto As String = ""
        Dim DescricaoProduto As String = ""
        Dim CodigoST As String = ""
        Dim AliquotaPIS As String = ""
        Dim CodigoSTCOFINS As String = ""
        Dim AliquotaCOFINS As String = ""
        Dim ContaContabil As String = ""
        Form.modoBackground = True

        Dim version1 As String
        Dim version4 As String
        Try
            Form.ProgressBar1.Minimum = 0
            ' The maximum is the row count minus one, the same progress rule as in ProcessaGISS.
            Form.ProgressBar1.Maximum = Form.DataGridView1.Rows.Count - 1
            Form.ProgressBar1.Value = 0
            For j As Integer = 0 To Form.DataGridView1.Rows.Count - 1
                If Form.ProgressBar1.Value + 1 <= Form.ProgressBar1.Maximum Then
                    Form.ProgressBar1.Value += 1
                    Form.lblStatus.Text = "Processando Linha: " & Form.ProgressBar1.Value & " / " & Form.ProgressBar1.Maximum
                    Application.DoEvents()
                End If
                Dim version2 As String
                version1 = Form.DataGridView1.Rows(j).Cells("CAIXAENTRADA").Value.ToString
                version2 = Form.DataGridView1.Rows(j).Cells("ANO").Value.ToString
                version4 = Form.DataGridView1.Rows(j).Cells("MES").Value.ToString
                ' With TSPED set to "S", the status of the inbox passed in is updated for the
                ' row's year and month before that row is saved.
                If Me.TSPED = "S" Then
                    Dim Status As New TSPEDCompetencia(ConnectionStringSPED)
                    Status.AtualizaStatusAcaoCompetencia(CaixaEntrada, version2, version4, "", False, False, "")
                End If
                ' The form's load handler and btnNovo_Click both run for every row, so each note
                ' starts from a freshly loaded form.
                Form.frmNFE_Load(Nothing, Nothing)
                Form.btnNovo_Click(Nothing, Nothing)
                ' Padded to 14 digits when longer than 11, else to 11. An all-zero code is
                ' cleared.
                Form.txtCOD_PART.Text = IIf(Form.DataGridView1.Rows(j).Cells("COD_PART").Value.ToString.Trim.Length > 11, Form.DataGridView1.Rows(j).Cells("COD_PART").Value.ToString.Trim.PadLeft(14, "0"), Form.DataGridView1.Rows(j).Cells("COD_PART").Value.ToString.Trim.PadLeft(11, "0"))
                If Funcoes.MyVal(Form.txtCOD_PART.Text) = 0 Then
                    Form.txtCOD_PART.Text = ""
                End If

                ' Calling the LostFocus handler directly runs its logic for the new code without
                ' any focus change.
                Form.txtCOD_PART_LostFocus(Nothing, Nothing)

                Form.cmbCOD_SIT.SelectedIndex = 0

                Form.txtSER.Text = Form.DataGridView1.Rows(j).Cells("SER").Value.ToString.Trim
                Form.txtSUB.Text = ""
                ' The cell text is converted implicitly to an index, so "1" selects the second
                ' item. _IND_OPER then takes the same text for the rules below.
                Form.cmbIND_OPER.SelectedIndex = Form.DataGridView1.Rows(j).Cells("IND_OPER").Value.ToString.Trim
                _IND_OPER = Form.DataGridView1.Rows(j).Cells("IND_OPER").Value.ToString.Trim

                Form.txtNUM_DOC.Text = Val(Form.DataGridView1.Rows(j).Cells("NUM_DOC").Value.ToString.Trim)

                Form.txtCHV_NFSE.Text = ""
                Dim DataEntrada As String = ""
                Dim DataEmissao As String = ""
                Dim DataPagto As String = ""
                DataEntrada = Form.DataGridView1.Rows(j).Cells("DT_LANC").Value.ToString.Trim
                ' When DATA_PAGTO is blank, the payment date falls back to the issue date.
                DataPagto = IIf(Form.DataGridView1.Rows(j).Cells("DATA_PAGTO").Value.ToString.Trim.Length = 0, Form.DataGridView1.Rows(j).Cells("DT_EMIT").Value.ToString.Trim, Form.DataGridView1.Rows(j).Cells("DATA_PAGTO").Value.ToString.Trim)
                DataEmissao = Form.DataGridView1.Rows(j).Cells("DT_EMIT").Value.ToString.Trim

                ' Only DT_LANC is validated; an invalid value logs and skips the row. The issue
                ' and payment dates are converted with CDate unchecked, so a bad value there
                ' raises an exception that ends the import.
                If Not IsDate(DataEntrada) Then
                    MensagemLog &= "Data do Documento " & Form.DataGridView1.Rows(j).Cells("NUM_DOC").Value.ToString.Trim & " Inválida." & vbCrLf
                    GravaLogOperacao(ArquivoLogOperacao, CaixaEntrada & " - " & NomeCaixaEntrada & "- " & Form.txtNUM_DOC.Text & " - Data do Documento invalida." & vbCrLf)
                    Continue For
                Else
                    ' Formatting and parsing again keeps only the day part of the issue date.
                    Form.txtDT_DOC.Value = CDate(Format(CDate(DataEmissao), "dd/MM/yyyy"))
                    Form.txtDT_EXE_SERV.Value = CDate(DataEntrada)
                    Form.txtDT_PGTO.Value = CDate(DataPagto)
                    Form.txtVL_DOC.Text = Format(Val(Form.DataGridView1.Rows(j).Cells("VL_DOC").Value.ToString.Replace(",", ".")), "#0.00")
                    Form.cmbIND_PGTO.Items.Add(Form.DataGridView1.Rows(j).Cells("IND_PGTO").Value.ToString.Trim)
                    Form.cmbIND_PGTO.SelectedIndex = 0
                    Form.txtVL_PIS_RET.Text = Format(Val(Form.DataGridView1.Rows(j).Cells("VL_PIS_RET").Value.ToString.Replace(",", ".")), "#0.00")
                    Form.txtVL_COFINS_RET.Text = Format(Val(Form.DataGridView1.Rows(j).Cells("VL_COFINS_RET").Value.ToString.Replace(",", ".")), "#0.00")
                    Form.txtVL_CSLL_RET.Text = Format(Val(Form.DataGridView1.Rows(j).Cells("VL_CSLL_RET").Value.ToString.Replace(",", ".")), "#0.00")
                    Form.cmbCOD_ATIV_ECON.Items.Add(Form.DataGridView1.Rows(j).Cells("COD_ATIV_ECON").Value.ToString.Trim)
                    Form.cmbCOD_ATIV_ECON.SelectedIndex = -1
                    ' Operation 0 takes the ISS-retained flag, INSS and IRRF retentions from the
                    ' sheet and zeroes the ISS. Other operations take the ISS value and rate and
                    ' zero those retentions.
                    If CDbl(_IND_OPER) = 0 Then
                        Form.txtISS_RET.Text = Form.DataGridView1.Rows(j).Cells("ISS_RET").Value.ToString.Trim
                        Form.txtVL_INSS_RET.Text = Form.DataGridView1.Rows(j).Cells("VL_INSS_RET").Value.ToString.Trim
                        Form.txtVL_IRRF_RET.Text = Format(Val(Form.DataGridView1.Rows(j).Cells("VL_IRRF_RET").Value.ToString.Replace(",", ".")), "#0.00")
                        Form.txtAliq_Iss.Text = 0
                        Form.txtVL_ISS.Text = 0
                    Else
                        Form.txtVL_ISS.Text = Form.DataGridView1.Rows(j).Cells("VL_ISS").Value.ToString.Trim
                        Form.txtAliq_Iss.Text = Form.DataGridView1.Rows(j).Cells("ALIQ_ISS").Value.ToString.Trim
                        Form.txtISS_RET.Text = 0
                        Form.txtVL_INSS_RET.Text = 0
                        Form.txtVL_IRRF_RET.Text = 0
                    End If

                    Dim oProduto As New NFServico(ConnectionStringMYGASGER, ConnectionStringCENTRALIZADOR, ConnectionStringSPED, Form.txtCompetencia.Value.Year, Form.txtCompetencia.Value.Month, CaixaEntrada, Me.TSPED)
                    CodigoDestinatario = oProduto.Cod_Servico_Participante(Form.DataGridView1.Rows(j).Cells("COD_PART").Value.ToString.Trim)
                    ' For this inbox, operation 1 gets an IRRF of 1.5% of VL_DOC, e.g. 2000,00
                    ' gives 30,00. Operation 0 keeps the sheet's IRRF.
                    If CaixaEntrada = "33333333000133" Then
                        If CDbl(_IND_OPER) = 1 Then
                            Form.txtVL_IRRF_RET.Text = Format(Val(Form.DataGridView1.Rows(j).Cells("VL_DOC").Value.ToString.Replace(",", ".")) * 0.015, "#0.00")
                        Else
                            Form.txtVL_IRRF_RET.Text = Format(Val(Form.DataGridView1.Rows(j).Cells("VL_IRRF_RET").Value.ToString.Replace(",", ".")), "#0.00")
                        End If
                    Else
                        Aliquota = "5,00"
                    End If
                    ' The contribution combo is set by value only for operation "1"; operation "0"
                    ' keeps the form's default.
                    If _IND_OPER = "1" Then
                        Form.cmbCodContribuicao.SelectedValue = CodContribuicao
                    End If
                    CodigoProduto = Form.DataGridView1.Rows(j).Cells("COD_PRODUTO").Value.ToString.Trim
                    'Carrega CodigoProduto/ DescricaoProduto
                    If oProduto.BuscaDescricaoProdutos(Form.IndAtiv, Form.RegimeTributario, _IND_OPER, CodigoProduto, DescricaoProduto, CodigoST, AliquotaPIS, CodigoSTCOFINS, AliquotaCOFINS, ContaContabil, IIf(ConnectionStringSPED = "", False, True), Form.txtCompetencia.Value) = False Then
                        GravaLogOperacao(ArquivoLogOperacao, CaixaEntrada & " - " & NomeCaixaEntrada & "- " & Form.txtNUM_DOC.Text & " - Codigo do Produto (" & CodigoProduto & ") nao encontrado no Cadastro de Produtos")
                        Continue For
                    End If
                    Form.txtCod_Servico.Text = oProduto.Cod_Servico
                    Form.lblProdutoServico.Text = CodigoProduto & " - " & DescricaoProduto.Trim


                    'GRID ITENS
                    Form.DataGridItens.Rows.Add()
                    ' Credit index 1, or index 0 for CST 70 to 75. The item row added just above
                    ' is the last row filled below.
                    Form.cmbCodCred.SelectedIndex = 1
                    If CodigoST = "70" Or CodigoST = "71" Or CodigoST = "72" Or CodigoST = "73" Or CodigoST = "74" Or CodigoST = "75" Then
                        Form.cmbCodCred.SelectedIndex = 0
                    End If
                    ' CDbl reads the rate with the current culture, so "1,65" is 1.65 under a
                    ' comma-decimal culture. The header boxes then get VL_DOC and VL_DOC × rate /
                    ' 100, e.g. 1000 at 1,65 gives 16,50. COFINS is filled in the same step when
                    ' the PIS rate is positive.
                    If AliquotaPIS.Length > 0 Then
                        If CDbl(AliquotaPIS) > 0 Then
                            Form.txtVL_BC_PIS.Text = Format(Val(Form.DataGridView1.Rows(j).Cells("VL_DOC").Value.ToString.Replace(",", ".")), "#0.00")
                            Form.txtVL_PIS.Text = Format(Val(Form.DataGridView1.Rows(j).Cells("VL_DOC").Value * (CDbl(AliquotaPIS) / 100)), "#0.00")
                            Form.txtVL_BC_COFINS.Text = Format(Val(Form.DataGridView1.Rows(j).Cells("VL_DOC").Value.ToString.Replace(",", ".")), "#0.00")
                            Form.txtVL_COFINS.Text = Format(Val(Form.DataGridView1.Rows(j).Cells("VL_DOC").Value * (CDbl(AliquotaCOFINS) / 100)), "#0.00")
                        End If
                    End If

                    With Form.DataGridItens.Rows(Form.DataGridItens.Rows.Count() - 1)
                        .Cells("COD_ITEM").Value = CodigoProduto
                        .Cells("DESCR_COMPL").Value = DescricaoProduto.Trim.ToUpper
                        ' VL_ITEM and VL_DESC come straight from the sheet, while the PIS/COFINS
                        ' bases below use the note's VL_DOC.
                        .Cells("VL_ITEM").Value = Format(Val(Form.DataGridView1.Rows(j).Cells("VL_ITEM").Value.ToString.Replace(",", ".")), "#0.00")

                        .Cells("VL_DESC").Value = Format(Val(Form.DataGridView1.Rows(j).Cells("VL_DESC").Value.ToString.Replace(",", ".")), "#0.00")
                        If CDbl(_IND_OPER) = 0 Then
                            .Cells("NAT_BC_CRED").Value = "03"
                        Else
                            .Cells("NAT_BC_CRED").Value = ""
                        End If
                        ' Every item from this import is saved with credit origin "0".
                        .Cells("IND_ORIG_CRED").Value = "0"
                        .Cells("CST_PIS").Value = CodigoST
                        .Cells("VL_BC_PIS").Value = Format(Val(Form.DataGridView1.Rows(j).Cells("VL_DOC").Value.ToString.Replace(",", ".")), "#0.00")
                        .Cells("ALIQ_PIS").Value = AliquotaPIS
                        ' PIS is VL_DOC × rate / 100 when the rate is positive, otherwise "0,00";
                        ' COFINS follows the same rule with its own rate.
                        .Cells("VL_PIS").Value = Format(IIf(CDbl(Format(Val(AliquotaPIS), "#0,00")) > 0, Form.DataGridView1.Rows(j).Cells("VL_DOC").Value * (CDbl(AliquotaPIS) / 100), "0,00"), "#0.00")
                        .Cells("CST_COFINS").Value = CodigoSTCOFINS
                        .Cells("VL_BC_COFINS").Value = Format(Val(Form.DataGridView1.Rows(j).Cells("VL_DOC").Value.ToString.Replace(",", ".")), "#0.00")
                        .Cells("ALIQ_COFINS").Value = AliquotaCOFINS
                        .Cells("VL_COFINS").Value = Format(IIf(CDbl(Format(Val(AliquotaCOFINS), "#0,00")) > 0, Form.DataGridView1.Rows(j).Cells("VL_DOC").Value * (CDbl(AliquotaCOFINS) / 100), "0,00"), "#0.00")
                        .Cells("COD_CTA").Value = ContaContabil
                        .Cells("COD_CCUS").Value = Form.DataGridView1.Rows(j).Cells("COD_CCUS").Value.ToString.Trim
                    End With
                    ' Saved with origin "C". The competence is taken from the row just before the
                    ' save.
                    Form.CalculaTotalBrutoNota(True)
                    Form.OrigemInformacao = "C"
                    ' The row's MES and ANO become the competence, e.g. "3" and "2024" give
                    ' "03/2024". This lets one sheet hold several months.
                    Form.txtCompetencia.Value = CDate(Form.DataGridView1.Rows(j).Cells("MES").Value.ToString.PadLeft(2, "0") & "/" & Form.DataGridView1.Rows(j).Cells("ANO").Value.ToString.PadLeft(2, "0"))
                    Form.btnSalvar_Click(Form.btnSalvar, e1)
                End If
            Next
            ' Reached only after all rows are processed.
            Form.modoBackground = False

        Catch ex As Exception
            ' Callers receive a plain Exception that carries only the original message. Because
            ' there is no Finally, the progress bar and status label keep their last values after
            ' a failure.
            Throw New Exception(ex.Message)
        End Try
    End Sub


End Class
