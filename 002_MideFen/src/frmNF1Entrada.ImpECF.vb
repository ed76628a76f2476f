' Code for the note-entry form that imports an Excel sheet into a review panel, fills participant
' registration data for the imported rows from SEFAZ web services, saves the referenced
' collection-document (C112) fields of the current note, and validates edits in the invoice grid.
' The import handler fills DataGridView2 and sets OrigemPlanilhaBacalhau.
' btnBuscarDadosParticipante_Click then reads and rewrites the CaixaEntrada, UF, CnpjCpf and
' address columns of that same grid, so it only has data to work on after a successful import. The
' invoice validation keeps txtFaturas rebuilt from DataGridFaturas after each accepted edit. The
' two participant handlers resolve participant codes through other forms and classes.
Imports System.Data.OleDb

Partial Public Class frmNF1Entrada
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared by three buttons, and sender's Name picks the mode: btnImpMod01 strips apostrophes
    ''' from nine text columns and tags the origin "NF1", while the other two tag it "ECF". Steps
    ''' run in a fixed order: block on the historical database, clear the grid, pick the file,
    ''' confirm, read the sheet, format the grid, then show the panel and lock the rest of the form.
    ''' </summary>
    Private Sub btnImpECF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImpECF.Click, btnImpMod01.Click, btnImpECFSExcel.Click

        ' Imports are refused while the connection setting marks the historical database ("S").
        If MySettingsEstaServidorHistorico = "S" Then
            MsgBox("Esta Conexão é com o Database Histórico. Funcionalidade Não Disponível!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        ' The grid is unbound first, because a data-bound grid refuses Rows.Clear; clearing the
        ' columns drops those left by the previous sheet.
        DataGridView2.DataSource = Nothing
        DataGridView2.Rows.Clear()
        DataGridView2.Columns.Clear()

        ' The origin is reset here and set only at the very end of a successful read, so a
        ' cancelled or failed import leaves it empty.
        OrigemPlanilhaBacalhau = ""

        ofd.FileName = ""
        If ofd.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If


        ' The tab name and version in this message are fixed text; only the query below decides
        ' which sheet is read.
        Dim Msg As String = "Deseja Importar para Dados da Planilha como especificado:" & vbNewLine
        Msg &= vbNewLine & "Origem: " & ofd.FileName.Trim
        Msg &= vbNewLine & "Dados na Aba: [Plan1$]"
        Msg &= vbNewLine & "Excel Versão: 2007"

        Msg &= vbNewLine & vbNewLine & "Confirma a Importação e Salva no Banco de Dados ?"
        If MsgBox(Msg, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then
            Exit Sub
        End If


        Dim XLSProvider As String
        ' The returned string is used directly as the OleDb connection string for the adapter
        ' below.
        XLSProvider = Funcoes.RetornaProviderExcel(ofd.FileName.Trim)

        Try

            ' Fill opens and closes the connection itself and loads every row of the Plan1 sheet.
            ' The column names used later (CaixaEntrada, Serie, UF, CnpjCpf...) must match the
            ' sheet's headers, or the code that reads them throws.
            Dim da As New OleDbDataAdapter("Select * FROM [Plan1$]", XLSProvider)
            Dim dt As New DataTable
            da.Fill(dt)
            DataGridView2.DataSource = dt.DefaultView

            ' Formatting and the apostrophe cleanup run only when the sheet yields more than one
            ' column; a single-column sheet is still shown in the panel, unformatted.
            If DataGridView2.Columns.Count > 1 Then
                For i = 0 To DataGridView2.ColumnCount - 1
                    If i = DataGridView2.ColumnCount - 1 Then
                        DataGridView2.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                    Else
                        DataGridView2.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                    End If
                Next

                ' Cells holding DBNull are shown as empty text instead of the default display.
                DataGridView2.DefaultCellStyle.NullValue = ""

                DataGridView2.DefaultCellStyle.WrapMode = DataGridViewTriState.True
                DataGridView2.AllowUserToAddRows = False
                DataGridView2.AllowUserToDeleteRows = False
                DataGridView2.AllowUserToResizeColumns = True
                DataGridView2.AllowUserToResizeRows = False

                ' maneira de como fica o zebrado da tabela
                Dim alternatingCellStyle As New DataGridViewCellStyle()
                alternatingCellStyle.BackColor = Color.FromArgb(216, 228, 248)
                DataGridView2.AlternatingRowsDefaultCellStyle = alternatingCellStyle


                DataGridView2.MultiSelect = True
                ' The grid stays editable so the user can correct imported cells, but rows can't
                ' be added or deleted.
                DataGridView2.ReadOnly = False
                DataGridView2.SelectionMode = DataGridViewSelectionMode.CellSelect

                DataGridView2.RowHeadersVisible = False

                'ajusta colunas de texto
                If sender.name = "btnImpMod01" Then
                    For i = 0 To DataGridView2.Rows.Count - 1
                        DataGridView2.Rows(i).Cells("CaixaEntrada").Value = DataGridView2.Rows(i).Cells("CaixaEntrada").Value.ToString.Replace("'", "")
                        DataGridView2.Rows(i).Cells("Serie").Value = DataGridView2.Rows(i).Cells("Serie").Value.ToString.Replace("'", "")
                        DataGridView2.Rows(i).Cells("Numero").Value = DataGridView2.Rows(i).Cells("Numero").Value.ToString.Replace("'", "")
                        DataGridView2.Rows(i).Cells("ModeloDocumento").Value = DataGridView2.Rows(i).Cells("ModeloDocumento").Value.ToString.Replace("'", "")
                        DataGridView2.Rows(i).Cells("CnpjCpf").Value = DataGridView2.Rows(i).Cells("CnpjCpf").Value.ToString.Replace("'", "")
                        DataGridView2.Rows(i).Cells("CFOP").Value = DataGridView2.Rows(i).Cells("CFOP").Value.ToString.Replace("'", "")
                        DataGridView2.Rows(i).Cells("Tributacao").Value = DataGridView2.Rows(i).Cells("Tributacao").Value.ToString.Replace("'", "")
                        DataGridView2.Rows(i).Cells("CFOPItem").Value = DataGridView2.Rows(i).Cells("CFOPItem").Value.ToString.Replace("'", "")
                        DataGridView2.Rows(i).Cells("CodigoProduto").Value = DataGridView2.Rows(i).Cells("CodigoProduto").Value.ToString.Replace("'", "")
                    Next
                End If

            End If

            'acerta form de importação
            pnlMod01.Height = 545
            pnlMod01.Width = 890
            pnlMod01.Left = 2
            pnlMod01.Top = 28

            DataGridView2.Width = 875
            DataGridView2.Height = 460
            DataGridView2.Left = 5
            DataGridView2.Top = 30

            btnBuscarDadosParticipante.Top = 500
            btnBuscarDadosParticipante.Left = 490
            btnFechar.Top = 500
            btnFechar.Left = 610
            btnSalvarMod01.Top = 500
            btnSalvarMod01.Left = 730

            ' The toolbar, the note tabs and the main grid are disabled so the user works only
            ' inside the import panel; nothing in this handler enables them again.
            Toolbar.Enabled = False
            tabDadosNF.Enabled = False
            DataGridView1.Enabled = False
            pnlMod01.Visible = True
            ' This line is reached only when nothing above threw, so the origin tag reflects a
            ' sheet that loaded fully.
            If sender.name = "btnImpMod01" Then
                OrigemPlanilhaBacalhau = "NF1"
            ElseIf sender.name = "btnImpECF" Or sender.name = "btnImpECFSExcel" Then
                OrigemPlanilhaBacalhau = "ECF"
            End If

        Catch ex As Exception
            ' Any failure while opening, reading or cleaning up lands here. The panel then stays
            ' hidden and the origin stays empty, though the grid may already hold data.
            MsgBox("Erro Na Leitura do XLS: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        End Try

    End Sub


    ''' <summary>
    ''' For each imported row whose CaixaEntrada equals Identificacao, the handler queries SEFAZ by
    ''' the row's CnpjCpf and UF and writes the returned registration fields back into that row. One
    ''' NFE instance is reused, with its UF, CNPJ and IE reset for each row. Matching rows with no
    ''' UF are skipped and counted in Salt.
    ''' </summary>
    Private Sub btnBuscarDadosParticipante_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscarDadosParticipante.Click

        If MsgBox("Tentar Buscar Dados Cadastrais na SEFAZ via Web Services para as UFs que disponibilizam?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "MENSAGEM") = MsgBoxResult.No Then
            Exit Sub
        End If

        Dim oCertificado508 As New Security.Cryptography.X509Certificates.X509Certificate2
        Funcoes.RecuperaCertificadoPublicoTelveza(oCertificado508, "", MySettingsConnectionStringDB2)

        Dim NFEProcessador As New NFE

        ' Environment "1" and the layout version from settings apply to every query. The same
        ' request and response file names under MySettingsPathNFeXML are used for every row.
        NFEProcessador.Ambiente = "1"
        NFEProcessador.CertificadoSerial = ""
        NFEProcessador.VersaoDados = MySettingsleiauteConsultaCadastro

        NFEProcessador.NomeDadosXML = MySettingsPathNFeXML & "\" & "ConsultaCAD-ped.XML"
        NFEProcessador.NomeRespostaXML = MySettingsPathNFeXML & "\" & "ConsultaCAD-rec.XML"

        Dim Salt As Integer = 0
        For i = 0 To DataGridView2.Rows.Count - 1
            If DataGridView2.Rows(i).Cells("CaixaEntrada").Value.ToString.Trim = Identificacao Then

                ' The grid scrolls to the row being queried, and DoEvents lets it repaint while
                ' the loop makes one web call per row.
                DataGridView2.FirstDisplayedScrollingRowIndex = i
                Application.DoEvents()

                If DataGridView2.Rows(i).Cells("UF").Value.ToString.Trim = "" Then
                    Salt = Salt + 1
                Else
                    Try
                        NFEProcessador.UF = DataGridView2.Rows(i).Cells("UF").Value.ToString.Trim
                        NFEProcessador.CNPJDestinatario = DataGridView2.Rows(i).Cells("CnpjCpf").Value.ToString.Trim
                        NFEProcessador.IE = "<forcar>"

                        NFEProcessador.ExecutaWebServicesConsultaCAD(MySettingsIDCentralizador, Identificacao, DataGridView2.Rows(i).Cells("CnpjCpf").Value.ToString.Trim, "", DataGridView2.Rows(i).Cells("UF").Value.ToString.Trim, "S", MySettingsPathNFeXML)

                        ' Only response codes "111" and "112" let the row be updated. Any other
                        ' code raises an exception carrying the code and message. The Catch below
                        ' takes it without showing anything, so that row keeps its old cells and
                        ' the loop goes on to the next row.
                        If NFEProcessador.CodigoResposta <> "111" And NFEProcessador.CodigoResposta <> "112" Then
                            Dim MsgErrod As String = ""
                            MsgErrod &= "Codigo: " & NFEProcessador.CodigoResposta & vbNewLine
                            MsgErrod &= "Mensagem: " & NFEProcessador.MensagemResposta & vbNewLine
                            Throw New Exception(MsgErrod)
                        End If

                        DataGridView2.Rows(i).Cells("RazaoSocial").Value = NFEProcessador.RazaoSocial
                        DataGridView2.Rows(i).Cells("Endereco").Value = NFEProcessador.Endereco
                        DataGridView2.Rows(i).Cells("Nro").Value = NFEProcessador.Nro
                        DataGridView2.Rows(i).Cells("Bairro").Value = NFEProcessador.Bairro
                        DataGridView2.Rows(i).Cells("Cidade").Value = NFEProcessador.Cidade
                        DataGridView2.Rows(i).Cells("CodigoCidade").Value = NFEProcessador.CodigoCidade
                        DataGridView2.Rows(i).Cells("CEP").Value = NFEProcessador.CEP
                        DataGridView2.Rows(i).Cells("IE").Value = NFEProcessador.IE

                    Catch ex As Exception
                    Finally

                    End Try
                End If

            End If
        Next

        ' Salt counts only matching rows skipped for an empty UF; rows whose query failed are not
        ' included in this count.
        If Salt > 0 Then
            MsgBox("Atenção!" & vbNewLine & "Houveram " & Salt.ToString.Trim & " registros Ignorados por Ausência de UF!", MsgBoxStyle.Exclamation, "ERRO")
        End If


    End Sub

    ''' <summary>
    ''' Saves the C112 fields of the note identified by CaixaEntrada, issuer CNPJ, number and
    ''' series. If either the model or the UF is filled, then both must be filled and the value must
    ''' be non-zero. If both are empty, the checks are skipped and the update still runs with the
    ''' current control values.
    ''' </summary>
    Private Sub btnSalvaDocReferenciado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalvaDocReferenciado.Click

        If cmbC112_COD_DA.Text.Trim.Length <> 0 Or cmbC112_UF.Text.Trim.Length <> 0 Then

            If cmbC112_COD_DA.Text.Trim.Length = 0 Then
                MsgBox("Modelo do Documento de Arrecadação Inválido.", MsgBoxStyle.Information, "MENSAGEM")
                Exit Sub
            End If

            If cmbC112_UF.Text.Trim.Length = 0 Then
                MsgBox("UF Beneficiária da Arrecadação Inválida.", MsgBoxStyle.Information, "MENSAGEM")
                Exit Sub
            End If

            ' The comma is swapped for a dot before Val, because Val reads only up to the first
            ' character it can't parse: "1,50" gives 1.5 and "0,00" gives 0, which is rejected.
            ' With a thousands separator, "1.234,50" becomes "1.234.50", which Val reads as 1.234.
            If Val(txtC112_VL_DA.Text.Replace(",", ".")) = 0 Then
                MsgBox("Valor do Documento de Arrecadaçao Inválido.", MsgBoxStyle.Information, "MENSAGEM")
                Exit Sub
            End If

        End If

        If MsgBox("Deseja Salvar As Informaçoes do Documento de Arrecadação Referenciado?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "MENSAGEM") = MsgBoxResult.No Then
            Exit Sub
        End If

        ' The connection is opened only inside the Try, and the Finally closes it on every exit
        ' path, including the Exit Sub in the Catch blocks.
        Dim MyConnection As OleDbConnection = New OleDbConnection
        Dim MyCommand As OleDbCommand = New OleDbCommand

        MyConnection.ConnectionString = MySettingsConnectionStringDB
        MyCommand.Connection = MyConnection

        'executa comando SQL
        Try

            If MyConnection.State = ConnectionState.Closed Then
                MyConnection.Open()
            End If

            ' The statement mixes inline values with positional ? markers. OleDb binds the markers
            ' by position, not by name, so the AddWithValue calls below must stay in the order
            ' NUM_DA, COD_AUT, CaixaEntrada, CNPJ. Moving a fragment with a ? means reordering the
            ' parameters as well.
            Dim MySQL As String = "Update RFDNota1 set "
            MySQL &= "C112_COD_DA = " & Funcoes.aspas(cmbC112_COD_DA.SelectedValue) & ","
            MySQL &= "C112_UF = " & Funcoes.aspas(cmbC112_UF.SelectedValue) & ","
            MySQL &= "C112_NUM_DA = ?,"
            MySQL &= "C112_DT_VCTO = " & Funcoes.aspas(Format(txtC112_DT_VCTO.Value, "yyyy/MM/dd")) & ","
            MySQL &= "C112_DT_PGTO = " & Funcoes.aspas(Format(txtC112_DT_PGTO.Value, "yyyy/MM/dd")) & ","
            MySQL &= "C112_VL_DA = " & Funcoes.SQLDecimal(txtC112_VL_DA.Text.Trim) & ","
            MySQL &= "C112_COD_AUT = ?"
            MySQL &= " where CaixaEntrada = ?"
            MySQL &= " and CNPJCPFEmitente = ?"
            ' Number and series both pass through Val, so leading zeros are dropped: a series
            ' typed "001" is sent to aspas as 1, and number "00045" is compared as 45.
            MySQL &= " and Numero  = " & Val(txtNumero.Text)
            MySQL &= " and Serie = " & Funcoes.aspas(Val(txtSerie.Text))

            MyCommand.CommandText = MySQL
            MyCommand.Parameters.AddWithValue("?", txtC112_NUM_DA.Text.Trim)
            MyCommand.Parameters.AddWithValue("?", txtC112_COD_AUT.Text.Trim)
            ' If(x, "") sends an empty string in place of Nothing, so each positional parameter
            ' always has a value.
            MyCommand.Parameters.AddWithValue("?", If(Identificacao, ""))
            MyCommand.Parameters.AddWithValue("?", If(txtCNPJCPFEmitente.Text, ""))

            MyCommand.ExecuteNonQuery()

            MsgBox("Dados Salvos Com Sucesso", MsgBoxStyle.Information, "MENSAGEM")

        Catch ex As OleDbException
            MsgBox("Aviso do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        Finally
            If MyConnection.State = ConnectionState.Open Then
                MyConnection.Close()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Validates the cell being edited in the invoice grid according to its column. A failed check
    ''' sets the row's ErrorText, cancels the edit and jumps to VerificaErro, which shows the
    ''' message and clears the text. An accepted value is written into the cell, and txtFaturas is
    ''' rebuilt from the whole grid. Each run ends by copying row 0's IND_TIT and Descricao to the
    ''' other rows.
    ''' </summary>
    Private Sub DataGridFaturas_CellValidating(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DataGridFaturas.CellValidating

        ' Validation runs only for values the user typed. Focus changes without an active editor
        ' return here with no check.
        If Not DataGridFaturas.IsCurrentCellInEditMode Then
            Exit Sub
        End If

        If DataGridFaturas.Columns(e.ColumnIndex).Name = "Numero" Then
            If e.FormattedValue.ToString.Length <> 0 Then
                ' Numero allows at most 8 characters and a positive Val: "00012345" passes,
                ' "123456789" fails on length, and "abc" fails because Val gives 0. An empty value
                ' is accepted as is.
                If e.FormattedValue.ToString.Length > 8 Or Val(e.FormattedValue.ToString) <= 0 Then
                    DataGridFaturas.Rows(e.RowIndex).ErrorText = "Numero da(s) Duplicata(s) Deve Ter No Máximo 8 Caracteres e/ou Deve Ser Diferente de Zero"
                    e.Cancel = True
                    GoTo VerificaErro
                End If
            End If
            DataGridFaturas.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = e.FormattedValue.ToString
        End If

        If DataGridFaturas.Columns(e.ColumnIndex).Name = "Vencimento" Then
            If e.FormattedValue.ToString.Length <> 0 Then
                ' Vencimento must be exactly 10 characters and parse as a date. The checks below
                ' compare fixed-width digit strings, so text order matches date order: first the
                ' month against the competence month, then the full day against the emission date.
                If e.FormattedValue.ToString.Length <> 10 Or IsDate(e.FormattedValue.ToString) = False Then
                    DataGridFaturas.Rows(e.RowIndex).ErrorText = "Data Inválida e Deve Ser No Formato dd/mm/aaaa"
                    e.Cancel = True
                    GoTo VerificaErro
                End If
                If Format(CDate(e.FormattedValue.ToString), "yyyyMM") < Format(txtCompetencia.Value, "yyyyMM") Then
                    DataGridFaturas.Rows(e.RowIndex).ErrorText = "Data informada Menor que a competência selecionada!"
                    e.Cancel = True
                    GoTo VerificaErro
                End If
                If Format(CDate(e.FormattedValue.ToString), "yyyyMMdd") < Format(txtDataEmissao.Value, "yyyyMMdd") Then
                    DataGridFaturas.Rows(e.RowIndex).ErrorText = "Data informada Menor que a Data de Emissão do Documento!"
                    e.Cancel = True
                    GoTo VerificaErro
                End If
            End If

            DataGridFaturas.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = e.FormattedValue.ToString

        End If

        If DataGridFaturas.Columns(e.ColumnIndex).Name = "Valor" Then
            If e.FormattedValue.ToString.Length <> 0 Then
                ' The value is formatted to two decimals, and the text may not exceed 12
                ' characters. 999999999.99 fits exactly, while 1000000000 becomes 13 characters
                ' and is rejected.
                If Format(Val(e.FormattedValue.ToString.Replace(",", ".")), "########0.00").Length > 12 Then ' 999999999.99
                    DataGridFaturas.Rows(e.RowIndex).ErrorText = "Valor Deve Ser no Máximo de 999999999,99"
                    e.Cancel = True
                    GoTo VerificaErro
                End If
                If Val(e.FormattedValue.ToString.Replace(",", ".")) <= 0 Then
                    DataGridFaturas.Rows(e.RowIndex).ErrorText = "Valor Inválido"
                    e.Cancel = True
                    GoTo VerificaErro
                End If

            End If
            ' The cell is normalized to two decimals, e.g. "12,5" becomes 12.5 and then "12.50"
            ' with the current culture's decimal sign. An empty entry skips the checks above and
            ' is stored as 0 with two decimals.
            DataGridFaturas.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Format(Val(e.FormattedValue.ToString.Replace(",", ".")), "#########0.00")
        End If

        'Codigos do IND_TIT
        If DataGridFaturas.Columns(e.ColumnIndex).Name = "IND_TIT" Then
            ' IND_TIT is mandatory: the value must have exactly two characters and be one of 00,
            ' 01, 02, 03 or 99. An empty entry is rejected here, which no other column does.
            If e.FormattedValue.ToString.Length <> 0 Then
                If e.FormattedValue.ToString.Replace(",", ".").Length <> 2 Then
                    DataGridFaturas.Rows(e.RowIndex).ErrorText = "Tipo do Título Inválido!"
                    e.Cancel = True
                    GoTo VerificaErro
                End If
                If e.FormattedValue.ToString.Trim <> "00" And e.FormattedValue.ToString.Trim <> "01" And e.FormattedValue.ToString.Trim <> "02" And e.FormattedValue.ToString.Trim <> "03" And e.FormattedValue.ToString.Trim <> "99" Then
                    DataGridFaturas.Rows(e.RowIndex).ErrorText = "Tipo do Titulo Inválido, por favor verifique o código na legenda."
                    e.Cancel = True
                    GoTo VerificaErro
                End If
            Else
                DataGridFaturas.Rows(e.RowIndex).ErrorText = "A coluna de Tipo do Titulo é obrigatória."
                e.Cancel = True
                GoTo VerificaErro
            End If

            DataGridFaturas.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = e.FormattedValue.ToString
        End If

        ' Verifica o campo de DescriçãO da Duplicata
        If DataGridFaturas.Columns(e.ColumnIndex).Name = "Descricao" Then
            If e.FormattedValue.ToString.Length <> 0 Then
                ' Only row 0's description is taken from what was typed, with semicolons removed.
                ' Any later row takes row 0's stored description no matter what was typed into it.
                If e.RowIndex >= 1 Then
                    DataGridFaturas.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = DataGridFaturas.Rows(0).Cells(e.ColumnIndex).Value.ToString.Trim
                Else
                    DataGridFaturas.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = e.FormattedValue.ToString.Replace(";", "")
                End If
            End If
        End If

VerificaErro:
        ' When the edit was cancelled, the message is shown and ErrorText is cleared, so the next
        ' attempt starts without a stale error. Otherwise RefreshEdit shows the committed value in
        ' the editor before txtFaturas is rebuilt.
        If DataGridFaturas.Rows(e.RowIndex).ErrorText.Trim.Length > 0 Then
            If e.Cancel Then
                MsgBox(DataGridFaturas.Rows(e.RowIndex).ErrorText, MsgBoxStyle.Information, "MENSAGEM")
                DataGridFaturas.Rows(e.RowIndex).ErrorText = String.Empty
            End If
        Else
            DataGridFaturas.RefreshEdit()
            txtFaturas.Text = Funcoes.FaturaAjustaParaStringPodendoTrocaNumeroFaturaNFE(DataGridFaturas, "", "")
        End If

        ' The loop starts at 1 because row 0 is the source. It runs even after a rejected edit:
        ' rows with a non-zero Numero take row 0's type and description, and all other rows have
        ' both cleared.
        For i = 1 To DataGridFaturas.Rows.Count - 1
            If Val(DataGridFaturas.Rows(i).Cells("Numero").Value.ToString.Trim) <> 0 Then
                DataGridFaturas.Rows(i).Cells("IND_TIT").Value = DataGridFaturas.Rows(0).Cells("IND_TIT").Value.ToString.Trim
                DataGridFaturas.Rows(i).Cells("Descricao").Value = DataGridFaturas.Rows(0).Cells("Descricao").Value.ToString.Trim
            Else
                DataGridFaturas.Rows(i).Cells("IND_TIT").Value = ""
                DataGridFaturas.Rows(i).Cells("Descricao").Value = ""
            End If
        Next

    End Sub

    ''' <summary>
    ''' When the field loses focus, the participant code is looked up. An empty description means
    ''' the code is unknown, so a message is shown and the field is cleared. An empty field is not
    ''' checked.
    ''' </summary>
    Private Sub txtCOD_PART_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC113_COD_PART.LostFocus
        If txtC113_COD_PART.Text.Trim.Length = 0 Then
            Exit Sub
        End If

        Dim PARTICIPANTE1 As New Participante(MySettingsConnectionStringDB2, MySettingsConnectionStringDB, ConnectionStringSPED)

        lblC113_COD_PART.Text = PARTICIPANTE1.SelectItem(txtC113_COD_PART.Text.Trim)

        If lblC113_COD_PART.Text.Trim.Length = 0 Then
            MsgBox("CÓDIGO DO PARTICIPANTE inválido!", MsgBoxStyle.Information, "MENSAGEM")
            txtC113_COD_PART.Text = ""
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' A part of the company name is required. The participant form opens modally in prompt mode
    ''' with this form's connection settings. If it returns a code, the code goes into txtCnpjCpf
    ''' and the participant lookup handler runs with the same sender and arguments.
    ''' </summary>
    Private Sub lnkCadParticipante_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCadParticipante.LinkClicked
        If txtRazaoSocial.Text.Trim.Length = 0 Then
            MsgBox("Entre Com Parte da Razão Social Para a Pesquisa", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If
        Dim FormParticipantes As New frmTORROREXParticipante

        FormParticipantes.MySettingsConnectionStringMYGASGER = MySettingsConnectionStringDB2
        FormParticipantes.MySettingsConnectionStringCENTRALIZADOR = MySettingsConnectionStringDB
        FormParticipantes.MySettingsIDCentralizador = MySettingsIDCentralizador
        FormParticipantes.MySettingsUsuarioLogin = MySettingsUsuarioLogin
        FormParticipantes.EstaServidorHistorico = MySettingsEstaServidorHistorico

        FormParticipantes.Text = "Cadastro de Participantes -    " & "(" & ")"

        FormParticipantes.CaixaEntrada = Me.CaixaEntrada

        FormParticipantes.ConnectionStringSPED = ConnectionStringSPED
        FormParticipantes.PromptNomePassado = txtRazaoSocial.Text.Trim

        FormParticipantes.ModoPrompt = True
        FormParticipantes.ShowDialog()

        If FormParticipantes.PromptCodigoRetorno.Trim.Length <> 0 Then
            txtCnpjCpf.Text = FormParticipantes.PromptCodigoRetorno.Trim
            cmdConsultaParticipante_Click(sender, e)
        End If
    End Sub

End Class
