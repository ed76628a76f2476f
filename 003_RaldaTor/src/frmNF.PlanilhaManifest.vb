' Builds, imports, checks and submits a spreadsheet of access keys and event codes, using the
' secondary grid DataGridRelatarManifest as the shared working area. Generation copies the main
' grid's bound table into that grid, or a single fixed row, exports it to Excel and clears the
' grid again. Import fills the grid from sheet Plan1$. Validation or filtering checks each row
' through an NFEEVE object and writes any message into the Inconstencia column. Saving sends one
' XML request per row through RFDWS.Executar, and AjustaBotoesManifestacao separately sets the
' four manifestation buttons from the combo selections.
Imports MideFen
Imports System.Xml
Imports System.Xml.XPath
Imports HtmlAgilityPack
Imports System.Text
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Partial Public Class frmNF
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Serves two buttons. The grid button exports the main grid's rows with their date, name and
    ''' total columns. The plain button exports one generated row with the same four event columns.
    ''' Both need DataGridView1 to have columns. Validar, AplicarFiltro and Salvar are disabled here
    ''' because the export reuses and then empties DataGridRelatarManifest, so nothing remains to
    ''' validate or save.
    ''' </summary>
    Private Sub btnPlanilhaManifestGerar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPlanilhaManifestGerar.Click, btnPlanilhaManifestGerarGrid.Click

        If Me.DataGridView1.Columns.Count = 0 Then
            MsgBox("Faça Refresh das Notas", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "MENSAGEM")
            Exit Sub
        End If
        If sender.name = "btnPlanilhaManifestGerarGrid" Then
            If Me.DataGridView1.Rows.Count = 0 Then
                MsgBox("Não Existem Registros na Grid para a Geração da Planilha.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "MENSAGEM")
                Exit Sub
            End If

            ' The grid variant compares against the exact combo text, so any other movement
            ' selection stops here before anything is exported.
            If cmbTipoMovimento.Text <> "Entrada" Then
                MsgBox("Selecione NFEs de Entrada.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "MENSAGEM")
                Exit Sub
            End If

        End If
        Me.btnPlanilhaManifestValidar.Enabled = False
        Me.btnPlanilhaManifestAplicarFiltro.Enabled = False
        Me.btnPlanilhaManifestSalvar.Enabled = False

        Dim DtTmp As New System.Data.DataTable("Tabela")
        Dim Ds As New DataSet
        ' The main grid's DataSource is assumed to be a DataSet, and its first table is used. The
        ' table is copied so that the column removals below never touch the data behind
        ' DataGridView1.
        Ds = Me.DataGridView1.DataSource
        DtTmp = Ds.Tables(0).Copy()
        ' The loop walks backwards because RemoveAt shifts later columns down, and a forward index
        ' would then skip the column that moved into the removed slot. Despite its name, Manter =
        ' True marks a column for removal. Only ChaveAcessoNFE is kept, plus DataEmissao,
        ' RazaoSocial and ValorTotal for the grid button. Names are compared trimmed and
        ' upper-cased.
        For ii As Int32 = DtTmp.Columns.Count - 1 To 0 Step -1
            Dim Manter As Boolean = True
            If (DtTmp.Columns(ii).ColumnName.Trim.ToUpper = "ChaveAcessoNFE".ToUpper) Or (sender.name = "btnPlanilhaManifestGerarGrid" And (DtTmp.Columns(ii).ColumnName.Trim.ToUpper = "DataEmissao".ToUpper Or DtTmp.Columns(ii).ColumnName.Trim.ToUpper = "RazaoSocial".ToUpper Or DtTmp.Columns(ii).ColumnName.Trim.ToUpper = "ValorTotal".ToUpper)) Then
                Manter = False
            End If
            If Manter Then
                DtTmp.Columns.RemoveAt(ii)
            End If
        Next
        ' These four columns are added empty, so in the grid variant every exported row has blank
        ' event fields for the user to fill in.
        DtTmp.Columns.Add("CodigoEvento")
        DtTmp.Columns.Add("DataEvento")
        DtTmp.Columns.Add("DataHoraEnvio")
        DtTmp.Columns.Add("Protocolo")

        If sender.name = "btnPlanilhaManifestGerar" Then

            ' The plain button discards every copied row and keeps only the key column's layout
            ' plus the four new columns. It then adds one row with a 44-character key, event code
            ' 210200, the current date, the current date and time, and a 15-character protocol.
            ' Those lengths are the same ones the validation step checks on import.
            DtTmp.Rows.Clear()
            Dim drItem As DataRow = Nothing
            drItem = DtTmp.NewRow()
            drItem("ChaveAcessoNFE") = "12345678901234567890123456789012345678901234"
            drItem("CodigoEvento") = "210200"
            drItem("DataEvento") = Format(Now(), "dd/MM/yyyy")
            drItem("DataHoraEnvio") = Format(Now(), "dd/MM/yyyy HH:mm:ss")
            drItem("Protocolo") = "987654321012345"
            DtTmp.Rows.Add(drItem)
        End If

        ' Each value is trimmed and then given exactly five trailing spaces, so a cell holding
        ' "210200" exports as "210200" followed by five spaces.
        For iz As Int32 = 0 To DtTmp.Rows.Count - 1
            DtTmp.Rows(iz)("ChaveAcessoNFE") = DtTmp.Rows(iz)("ChaveAcessoNFE").ToString.Trim + "     "
            DtTmp.Rows(iz)("CodigoEvento") = DtTmp.Rows(iz)("CodigoEvento").ToString.Trim + "     "
            DtTmp.Rows(iz)("DataEvento") = DtTmp.Rows(0)("DataEvento").ToString.Trim + "     "
            DtTmp.Rows(iz)("DataHoraEnvio") = DtTmp.Rows(0)("DataHoraEnvio").ToString.Trim + "     "
            DtTmp.Rows(iz)("Protocolo") = DtTmp.Rows(iz)("Protocolo").ToString.Trim + "     "
        Next

        Me.DataGridRelatarManifest.DataSource = DtTmp
        FormataDataGridRelatarManifest()

        ' DoEvents lets the wait cursor paint before the export runs on the UI thread.
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        Funcoes.ExportToExcel(Me.DataGridRelatarManifest, "", False, False)
        Me.Cursor = Cursors.Default

        Me.DataGridRelatarManifest.Columns.Clear()
        Me.DataGridRelatarManifest.DataSource = Nothing

    End Sub

    ''' <summary>
    ''' Imports the first sheet, named Plan1$, of a chosen workbook into DataGridRelatarManifest.
    ''' The confirmation text always states the 2007 format, but the OLE DB provider is chosen by
    ''' Funcoes.RetornaProviderExcel from the file name.
    ''' </summary>
    Private Sub btnPlanilhaManifestImportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPlanilhaManifestImportar.Click

        Dim XLSFound As New OpenFileDialog
        XLSFound.FileName = ""
        XLSFound.DefaultExt = ""
        XLSFound.Filter = "Planilha Excel|*.XLS*"
        If XLSFound.ShowDialog() = DialogResult.OK Then
            Dim Msg As String = "Deseja Importar para a Grid os Dados da Panilha como especificado:" & vbCrLf
            Msg = Msg & vbCrLf & "Origem: " & XLSFound.FileName
            Msg = Msg & vbCrLf & "Dados na Aba: [Plan1$]"
            Msg = Msg & vbCrLf & "Excel Versão: 2007"
            Msg = Msg & vbCrLf & vbCrLf & "Continua?"

            If MsgBox(Msg, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then
                Exit Sub
            End If
            ' The DataSource is detached first, because a bound DataGridView does not allow
            ' Rows.Clear.
            Me.DataGridRelatarManifest.DataSource = Nothing
            Me.DataGridRelatarManifest.Rows.Clear()
            Me.DataGridRelatarManifest.Columns.Clear()


            Dim Provedor As String = Funcoes.RetornaProviderExcel(XLSFound.FileName)
            ' The query appends a computed column named Inconstencia, filled with 1024 spaces on
            ' every row. This gives the later validation step a text cell to overwrite. The
            ' provider string acts as the connection string, and Fill opens and closes the
            ' connection itself.
            Dim data As New System.Data.OleDb.OleDbDataAdapter("SELECT plan.*, space(1024) AS Inconstencia FROM [Plan1$] as plan", Provedor)

            Dim DT As New DataTable

            Try
                data.Fill(DT)
                Me.DataGridRelatarManifest.DataSource = DT
                ' FormataDataGridRelatarManifest hides Inconstencia, so the next line must come
                ' after it for the column to be visible.
                FormataDataGridRelatarManifest()
                Me.DataGridRelatarManifest.Columns("Inconstencia").Visible = True
                ' Salvar stays disabled after an import. Only a Validar run that finds no
                ' inconsistencies turns it on.
                Me.btnPlanilhaManifestValidar.Enabled = True
                Me.btnPlanilhaManifestAplicarFiltro.Enabled = True
                Me.btnPlanilhaManifestSalvar.Enabled = False

            Catch ex As Exception
                ' A missing Plan1$ sheet, an unreadable file or a provider failure lands here. The
                ' button states then stay as they were before the import.
                MsgBox("Erro Na Leitura do XLS: " & ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "MENSAGEM")
            End Try


        End If
    End Sub

    ''' <summary>
    ''' Serves two buttons. Validar checks every row's event code, key availability, dates and
    ''' protocol. AplicarFiltro requires a whole-month period and checks each key only for event
    ''' 210200 and its 999200 counterpart. Salvar is disabled first, so any early exit or
    ''' inconsistency leaves saving off.
    ''' </summary>
    Private Sub btnPlanilhaManifestValidar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPlanilhaManifestValidar.Click, btnPlanilhaManifestAplicarFiltro.Click

        Me.btnPlanilhaManifestSalvar.Enabled = False
        If Me.DataGridRelatarManifest.Rows.Count = 0 Then
            MsgBox("Não Existem Registros para serem Validados.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "MENSAGEM")
            Exit Sub
        End If

        If sender.name = "btnPlanilhaManifestAplicarFiltro" Then
            ' The filter period must start on the first day of a month.
            If Me.txtDe.Value.Day <> 1 Then
                MsgBox("As Datas para o Período devem estar compreendias entre o 1o. dia e o último dia do Mes/Ano", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "MENSAGEM")
                Exit Sub
            End If
            ' The end date must fall on the last day of the start date's month. For example, txtDe
            ' on 1 Feb 2024 gives 1 Mar 2024 minus one day, which is day 29, so txtAte must be on
            ' day 29. The full dates are compared, so txtAte must be 29 Feb 2024.
            If Me.txtAte.Value.Date <> Me.txtDe.Value.AddMonths(1).AddDays(-1).Date Then
                MsgBox("As Datas para o Período devem estar compreendias entre o 1o. dia e o último dia do Mes/Ano", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "MENSAGEM")
                Exit Sub
            End If
        ElseIf sender.name = "btnPlanilhaManifestValidar" Then
            If MsgBox("Inciar a Validação ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        Dim QtLinhasIgnoradas As Integer = 0
        Dim Inconstencias As Boolean = False
        ' One NFEEVE instance is built from both connection strings and the form's Identificacao,
        ' and it is reused for every row's lookups.
        Dim Exportar As New NFEEVE(My.Settings.ConnectionStringDB2, My.Settings.ConnectionStringDB, "S", Me.Identificacao)
        For i As Int32 = 0 To Me.DataGridRelatarManifest.Rows.Count - 1
            Dim Inconstencia As String = ""
            ' Rows with a blank key are counted and skipped. Their Inconstencia cell keeps
            ' whatever the import put there, and they do not count as inconsistencies.
            If Me.DataGridRelatarManifest.Rows(i).Cells("ChaveAcessoNFE").Value.ToString.Trim.Length = 0 Then
                QtLinhasIgnoradas = QtLinhasIgnoradas + 1
                Continue For
            End If
            If Me.DataGridRelatarManifest.Rows(i).Cells("ChaveAcessoNFE").Value.ToString.Trim.Length <> 44 Then
                Inconstencia = "Chave Tamanho Inválido"
            Else
                Dim CodigoEvento As String = Me.DataGridRelatarManifest.Rows(i).Cells("CodigoEvento").Value.ToString.Trim
                If sender.name = "btnPlanilhaManifestValidar" Then
                    ' Validar accepts only the four codes 210200, 210210, 210220 and 210240. Any
                    ' other code fails without a lookup.
                    If CodigoEvento.Trim <> "210200" And CodigoEvento.Trim <> "210210" And CodigoEvento.Trim <> "210220" And CodigoEvento.Trim <> "210240" Then
                        Inconstencia = "Evento Inválido"
                    Else
                        ' The code treats an empty return from
                        ' ManifestacaoDisponivelChaveParaGravar as a pass, and any text as the
                        ' row's message.
                        Inconstencia = Exportar.ManifestacaoDisponivelChaveParaGravar(Me.Identificacao, Me.DataGridRelatarManifest.Rows(i).Cells("ChaveAcessoNFE").Value.ToString.Trim, CodigoEvento)
                        If Inconstencia.Trim.Length = 0 Then
                            Dim CodigoEvento999 As String = ""
                            ' Each 210xxx code maps to 999xxx with the same last three digits, so
                            ' 210220 is checked again as 999220. A non-empty answer for the 999
                            ' code replaces the message. A row therefore passes only if both
                            ' lookups return empty.
                            If CodigoEvento.Trim = "210200" Then CodigoEvento999 = "999200"
                            If CodigoEvento.Trim = "210210" Then CodigoEvento999 = "999210"
                            If CodigoEvento.Trim = "210220" Then CodigoEvento999 = "999220"
                            If CodigoEvento.Trim = "210240" Then CodigoEvento999 = "999240"
                            Inconstencia = Exportar.ManifestacaoDisponivelChaveParaGravar(Me.Identificacao, Me.DataGridRelatarManifest.Rows(i).Cells("ChaveAcessoNFE").Value.ToString.Trim, CodigoEvento999)
                            If Inconstencia.Trim.Length <> 0 Then
                                Inconstencia = "Código Relativo Manifestação Exerna Ja Informado"
                            Else

                                ' The field checks run only after both lookups pass, and only the
                                ' first failing check is reported. IsDate depends on the current
                                ' culture. The protocol must be exactly 15 characters after
                                ' trimming and must also pass IsNumeric.
                                If Not IsDate(Me.DataGridRelatarManifest.Rows(i).Cells("DataEvento").Value.ToString.Trim) Then
                                    Inconstencia = "DataEvento Inválido"
                                ElseIf Not IsDate(Me.DataGridRelatarManifest.Rows(i).Cells("DataHoraEnvio").Value.ToString.Trim) Then
                                    Inconstencia = "DataHoraEnvio Inválido"
                                ElseIf Me.DataGridRelatarManifest.Rows(i).Cells("Protocolo").Value.ToString.Trim.Length <> 15 Then
                                    Inconstencia = "Protocolo Inválido"
                                ElseIf Not IsNumeric(Me.DataGridRelatarManifest.Rows(i).Cells("Protocolo").Value.ToString.Trim) Then
                                    Inconstencia = "Protocolo Não Numérico"
                                End If

                            End If
                        End If
                    End If
                End If
                ' The filter path ignores the sheet's CodigoEvento and always checks 210200 and
                ' then 999200. It also skips the date and protocol checks.
                If sender.name = "btnPlanilhaManifestAplicarFiltro" Then
                    CodigoEvento = "210200"
                    Inconstencia = Exportar.ManifestacaoDisponivelChaveParaGravar(Me.Identificacao, Me.DataGridRelatarManifest.Rows(i).Cells("ChaveAcessoNFE").Value.ToString.Trim, CodigoEvento)
                    If Inconstencia.Trim.Length = 0 Then
                        CodigoEvento = "999200"
                        Inconstencia = Exportar.ManifestacaoDisponivelChaveParaGravar(Me.Identificacao, Me.DataGridRelatarManifest.Rows(i).Cells("ChaveAcessoNFE").Value.ToString.Trim, CodigoEvento)
                        If Inconstencia.Trim.Length <> 0 Then
                            Inconstencia = "Código Relativo Manifestação Exerna de Confirmação Ja Informado"
                        End If
                    End If
                End If
            End If
            ' An empty string is written for rows that pass, which clears the 1024 spaces placed
            ' there at import.
            Me.DataGridRelatarManifest.Rows(i).Cells("Inconstencia").Value = Inconstencia.Trim
            If Inconstencia.Trim.Length <> 0 Then
                Inconstencias = True
            End If
        Next
        ' Any inconsistency offers an export of the grid, with the Inconstencia column visible.
        ' Salvar remains disabled either way.
        If Inconstencias Then
            If MsgBox("Houve Inconsistencias. Deseja Exportar Planilha com as Inconsistencias?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then
                Exit Sub
            End If
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()
            Funcoes.ExportToExcel(Me.DataGridRelatarManifest, "", False, False)
            Me.Cursor = Cursors.Default

        Else
            ' Only a clean Validar run enables Salvar. The count shown covers only the rows
            ' skipped for a blank key.
            If sender.name = "btnPlanilhaManifestValidar" Then
                Dim Msg As String = "Houveram " & QtLinhasIgnoradas & " Linhas Ignoradas!" & vbCrLf & vbCrLf
                Msg = Msg & "Todas as Demais Estão Corretas para Salvar!"
                MsgBox(Msg, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "MENSAGEM")
                Me.btnPlanilhaManifestSalvar.Enabled = True
                Me.btnPlanilhaManifestAplicarFiltro.Enabled = True

            ElseIf sender.name = "btnPlanilhaManifestAplicarFiltro" Then
                ' A clean filter run hands off to the form's refresh handler, passing the filter
                ' button as sender.
                Me.btnRefresh_Click(Me.btnPlanilhaManifestAplicarFiltro, e)

            End If
        End If

    End Sub

    ''' <summary>
    ''' Sends each non-blank-key row of DataGridRelatarManifest as a request to RFDWS.Executar. A
    ''' failing row does not stop the loop, and its message is collected into one error report.
    ''' </summary>
    Private Sub btnPlanilhaManifestSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPlanilhaManifestSalvar.Click

        ' A blank justification is refused if any row, including blank-key rows, has event 210240.
        ' Otherwise the user must confirm saving without one.
        If Me.txtJustificativaManual.Text.Trim = "" Then
            For i As Int32 = 0 To Me.DataGridRelatarManifest.Rows.Count - 1
                If Me.DataGridRelatarManifest.Rows(i).Cells("CodigoEvento").Value.ToString.Trim = "210240" Then
                    MsgBox("Existe Evento 210240 e para estes é Obrigatório Infomrar Justificativa", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "MENSAGEM")
                    Exit Sub
                End If
            Next
            If MsgBox("Evento será Salvo sem Justificativa. Deseja continuar?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "MENSAGEM") = MsgBoxResult.No Then
                Exit Sub
            End If

        End If

        If MsgBox("Deseja Salvar/Efetivar as Manifestações Externas nos Documentos?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "MENSAGEM") = MsgBoxResult.No Then
            Exit Sub
        End If

        Dim MsgError As String = ""
        Dim WSRFD As New RalvaNia.RFDWS.RFDWS
        For i As Int32 = 0 To Me.DataGridRelatarManifest.Rows.Count - 1
            If Me.DataGridRelatarManifest.Rows(i).Cells("ChaveAcessoNFE").Value.ToString.Trim.Length = 0 Then
                Continue For
            End If
            ' The request XML is assembled as text. Cell values and the justification pass through
            ' SecurityElement.Escape, which turns characters such as <, & and quotes into entities
            ' so the element content stays well formed.
            Dim ComandoEntrada2 As String = "<?xml version=""1.0"" encoding=""utf-8""?>"
            ComandoEntrada2 = ComandoEntrada2 & "<RFDWS>" & vbCrLf
            ComandoEntrada2 = ComandoEntrada2 & "  <Servico>" & vbCrLf
            ComandoEntrada2 = ComandoEntrada2 & "    <Versao>001</Versao>" & vbCrLf
            ComandoEntrada2 = ComandoEntrada2 & "    <Metodo>RelatarManifestacao</Metodo>" & vbCrLf
            ComandoEntrada2 = ComandoEntrada2 & "  </Servico>" & vbCrLf
            ComandoEntrada2 = ComandoEntrada2 & "  <Credencial>" & vbCrLf
            ComandoEntrada2 = ComandoEntrada2 & "    <Centralizador>" & My.Settings.IDCentralizador.Trim & "</Centralizador>" & vbCrLf
            ComandoEntrada2 = ComandoEntrada2 & "    <CaixaEntrada>" & Identificacao & "</CaixaEntrada>" & vbCrLf
            ComandoEntrada2 = ComandoEntrada2 & "    <CodigoAcesso>" & Me.CodigoAcesso & "</CodigoAcesso>" & vbCrLf
            ComandoEntrada2 = ComandoEntrada2 & "  </Credencial>" & vbCrLf
            ComandoEntrada2 = ComandoEntrada2 & "  <ParametroEntrada>" & vbCrLf
            ComandoEntrada2 = ComandoEntrada2 & "    <ChaveAcessoXML>" & System.Security.SecurityElement.Escape(Me.DataGridRelatarManifest.Rows(i).Cells("ChaveAcessoNFE").Value.ToString.Trim) & "</ChaveAcessoXML>" & vbCrLf
            ComandoEntrada2 = ComandoEntrada2 & "    <CodigoEvento>" & System.Security.SecurityElement.Escape(Me.DataGridRelatarManifest.Rows(i).Cells("CodigoEvento").Value.ToString.Trim) & "</CodigoEvento>" & vbCrLf
            ComandoEntrada2 = ComandoEntrada2 & "    <VersaoEvento>1.00</VersaoEvento>" & vbCrLf
            ComandoEntrada2 = ComandoEntrada2 & "    <Justificativa>" & System.Security.SecurityElement.Escape(Me.txtJustificativaManual.Text.Trim) & "</Justificativa>" & vbCrLf
            ' CDate parses the cell text with the current culture, and the result is written as
            ' yyyy-MM-dd. Under a dd/MM culture, "05/03/2024" becomes 2024-03-05. Text that cannot
            ' be parsed throws before the Try block, outside the per-row error collection.
            ComandoEntrada2 = ComandoEntrada2 & "    <DataEvento>" & Format(CDate(Me.DataGridRelatarManifest.Rows(i).Cells("DataEvento").Value.ToString.Trim), "yyyy-MM-dd") & "</DataEvento>" & vbCrLf
            ComandoEntrada2 = ComandoEntrada2 & "    <DataHoraEnvio>" & Format(CDate(Me.DataGridRelatarManifest.Rows(i).Cells("DataHoraEnvio").Value.ToString.Trim), "yyyy-MM-dd") & "</DataHoraEnvio>" & vbCrLf
            ComandoEntrada2 = ComandoEntrada2 & "    <Protocolo>" & System.Security.SecurityElement.Escape(Me.DataGridRelatarManifest.Rows(i).Cells("Protocolo").Value.ToString.Trim) & "</Protocolo>" & vbCrLf
            ComandoEntrada2 = ComandoEntrada2 & "  </ParametroEntrada>" & vbCrLf
            ComandoEntrada2 = ComandoEntrada2 & "</RFDWS>" & vbCrLf

            Dim ValorSaidaXML As String = ""
            Dim ValorSaidaTXT As String = ""
            Try
                ' The response is read from ValorSaidaXML. It must contain a mensagemErro element,
                ' and a missing element or non-empty text becomes an exception. Unparsable XML
                ' also throws. Each case is caught and added to MsgError, so the loop goes on to
                ' the next row.
                WSRFD.Executar(ComandoEntrada2, "", ValorSaidaXML, ValorSaidaTXT)
                Dim DadosXML As New XmlDocument
                DadosXML.LoadXml(ValorSaidaXML)
                If DadosXML.GetElementsByTagName("mensagemErro")(0) Is Nothing Then
                    Throw New Exception("Erro de Retorno no Parametro ValorSaidaXML do RFDWS")
                End If
                If DadosXML.GetElementsByTagName("mensagemErro")(0).InnerText.Trim.Length <> 0 Then
                    Throw New Exception(DadosXML.GetElementsByTagName("mensagemErro")(0).InnerText.Trim)
                End If

            Catch ex As Exception
                MsgError = MsgError & ex.Message & vbCrLf

            End Try
        Next

        If MsgError.Trim.Length <> 0 Then
            MsgBox("Processamento Concluído com os Seguintes Erros:" & vbCrLf & MsgError, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "MENSAGEM")
        Else
            MsgBox("Processamento Concluído Com Sucesso!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "MENSAGEM")
        End If
        ' All three buttons are disabled whether or not errors occurred, so another save needs a
        ' fresh import and validation.
        Me.btnPlanilhaManifestValidar.Enabled = False
        Me.btnPlanilhaManifestAplicarFiltro.Enabled = False
        Me.btnPlanilhaManifestSalvar.Enabled = False

    End Sub


    Private Sub FormataDataGridRelatarManifest()
        ' The Inconstencia column stays hidden until the import shows it.
        If DataGridRelatarManifest.Columns.Contains("Inconstencia") Then
            DataGridRelatarManifest.Columns("Inconstencia").Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Resets the four manifestation buttons to disabled, visible and default text, then enables
    ''' them by movement type, status and filter. The reset is needed because the W status branch
    ''' hides two buttons and renames the other two. The filter check runs last, so it overrides the
    ''' status rules. For example, status "4…" with filter "Filtrar Manifest. Ciência" leaves
    ''' Ciência disabled and the other three enabled.
    ''' </summary>
    Private Sub AjustaBotoesManifestacao()
        Me.btnCiencia.Enabled = False
        Me.btnDesconhecimento.Enabled = False
        Me.btnNaoRealizada.Enabled = False
        Me.btnConfirmar.Enabled = False
        Me.btnCiencia.Visible = True
        Me.btnDesconhecimento.Visible = True
        Me.btnNaoRealizada.Visible = True
        Me.btnConfirmar.Visible = True
        Me.btnCiencia.Text = "Manifestar Ciência da Operação"
        Me.btnDesconhecimento.Text = "Manifestar Desconhecimento da Operação"
        Me.btnNaoRealizada.Text = "Manifestar Operação Não Realizada"
        Me.btnConfirmar.Text = "Manifestar Confirmação da Operação"

        If Me.cmbTipoMovimento.Text = "Entrada" And Me.DataGridView1.Rows.Count > 0 Then
            ' Only the first character of the status text is compared. 4 enables all four buttons,
            ' and W shows only the two renamed ones.
            If Mid(Me.cmbStatus.Text, 1, 1) = "4" Then
                Me.btnCiencia.Enabled = True
                Me.btnDesconhecimento.Enabled = True
                Me.btnNaoRealizada.Enabled = True
                Me.btnConfirmar.Enabled = True
            ElseIf Mid(Me.cmbStatus.Text, 1, 1) = "W" Then
                Me.btnCiencia.Visible = False
                Me.btnDesconhecimento.Visible = False
                Me.btnNaoRealizada.Enabled = True
                Me.btnNaoRealizada.Text = "Não Reconhecer Documento"
                Me.btnConfirmar.Enabled = True
                Me.btnConfirmar.Text = "Reconhecer Documento"
            End If
            ' This status is matched by its full text. It is tested separately from the
            ' first-character checks and enables all four buttons.
            If Me.cmbStatus.Text = "X-Impedidas para o SPED" Then
                Me.btnCiencia.Enabled = True
                Me.btnDesconhecimento.Enabled = True
                Me.btnNaoRealizada.Enabled = True
                Me.btnConfirmar.Enabled = True
            End If
        End If

        If Me.cmbFiltroValidacoes.Text = "Filtrar Manifest. Confirmação" Then
            Me.btnConfirmar.Enabled = False
        ElseIf Me.cmbFiltroValidacoes.Text = "Filtrar Manifest. Ciência" Then
            Me.btnCiencia.Enabled = False
        ElseIf Me.cmbFiltroValidacoes.Text = "Filtrar Manifest. Desconhecimento" Then
            Me.btnDesconhecimento.Enabled = False
        ElseIf Me.cmbFiltroValidacoes.Text = "Filtrar Manifest. Não Realizada" Then
            Me.btnNaoRealizada.Enabled = False
        End If

    End Sub

End Class
