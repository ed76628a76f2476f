' Lets the user move files from a folder into a selection list and validates each chosen file.
' Every problem found becomes a row of a GDFE_Relatorios table, which is finally shown through
' rptECFVal in rptViewer. ListView1 holds the folder's files not yet chosen and ListView2 holds
' the chosen ones. Double-click and drag-and-drop move items between the two lists, and
' btnRefresh_Click rebuilds ListView1 while skipping anything already in ListView2.
' btnValidar_Click reads each file with MideFen.LerArquivoECF, requires its E01 identification to
' match Identificacao, then runs the Criticar checks in a fixed order that share ArquivoCorrente
' and NroFabricacaoCorrente as labels. When a caller fills ListaArquivos before loading, the form
' validates those files without asking and closes itself.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.IO

Public Class frmValida
    ''' <summary>
    ''' Helper whose ValidaCNPJ_CPF and ArquivoPassouNoFiltro are the only members called here; the
    ''' E01/E02 checks and the folder filter share it.
    ''' </summary>
    Private Funcoes As New MideFen.TORROREXMonitorFuncoes
    ''' <summary>
    ''' Must equal the trimmed c11 of a file's first E01 row, compared exactly including case.
    ''' Otherwise the file is reported as not belonging to the selected inbox and none of its other
    ''' checks run.
    ''' </summary>
    Public Identificacao As String = ""
    ''' <summary>
    ''' Pipe-separated file names. When non-empty at load time the form runs unattended: each name
    ''' gets the C:\Temp\ prefix and is validated without the start question, and then the form
    ''' closes. Example: "a.txt|b.txt" yields C:\Temp\a.txt and C:\Temp\b.txt.
    ''' </summary>
    Public ListaArquivos As String = ""
    ''' <summary>
    ''' Pipe-separated entries, each with six '+'-separated fields read in btnValidar_Click. They
    ''' are processed after all files and add report rows straight from their fields and lookups,
    ''' without opening any file.
    ''' </summary>
    Public ListaArquivosPKAuditoria As String = ""

    ''' <summary>
    ''' Name part, after the last backslash, of the file under validation. It is written at the
    ''' start of each file's pass and used in the NomeArquivo column by the check methods.
    ''' </summary>
    Dim ArquivoCorrente As String
    ''' <summary>
    ''' Cleared per file, then overwritten by each Criticar method with c2 of its table's first row.
    ''' Later rows are therefore labelled with the value from the last table that had rows.
    ''' </summary>
    Dim NroFabricacaoCorrente As String
    ''' <summary>
    ''' Scratch strings holding the current date or time field before IsDate tests it.
    ''' </summary>
    Dim Data, Hora As String

    ''' <summary>
    ''' Stores the current folder text in My.Settings so the next interactive load reopens that
    ''' folder, then closes the form.
    ''' </summary>
    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        My.Settings.UltimaPastaSelecaoValidacao = txtPathCaixaEntrada.Text
        My.Settings.Save()
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Formats both lists, then either validates ListaArquivos unattended or restores the last
    ''' folder and lists its files.
    ''' </summary>
    Private Sub frmValida_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Both lists are reset first so their columns exist before any item is added.
        FormatListView(ListView1)
        FormatListView(ListView2)

        If ListaArquivos.Trim.Length <> 0 Then
            Dim Arquivos() As String = ListaArquivos.Split("|")
            For i As Integer = 0 To Arquivos.Length - 1
                ' Items added here carry only the path and no size or date sub-items;
                ' btnValidar_Click reads only the item text, so that is enough for it.
                Dim Item As ListViewItem = ListView2.Items.Add("C:\Temp\" & Arquivos(i))
            Next
            ' Calls the validate handler directly. Because ListaArquivos is non-empty, the start
            ' question is skipped. The report viewer it opens is modal, so the form closes only
            ' after validation returns.
            btnValidar_Click(sender, e)
            Me.Close()
            Me.Dispose()
        Else
            ' Interactive path: restores the saved folder and fills ListView1 from it.
            txtPathCaixaEntrada.Text = My.Settings.UltimaPastaSelecaoValidacao.Trim
            btnRefresh_Click(sender, e)
        End If

    End Sub

    ''' <summary>
    ''' Lets the user choose the inbox folder. Cancelling clears the path text and returns without
    ''' refreshing, so ListView1 keeps whatever it showed before.
    ''' </summary>
    Private Sub cmdPathCaixaEntrada_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPathCaixaEntrada.Click
        fbd.Description = "Selecione uma pasta para a Caixa de Entrada"
        ' Starting at My Computer lets any drive be chosen, and creating folders from the dialog
        ' is disabled.
        fbd.RootFolder = Environment.SpecialFolder.MyComputer
        fbd.ShowNewFolderButton = False
        If fbd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtPathCaixaEntrada.Text = fbd.SelectedPath
        Else
            txtPathCaixaEntrada.Text = ""
            Exit Sub
        End If
        btnRefresh_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Resets a list to an empty three-column details view holding path, size in KB and last write
    ''' time. Items in both lists follow this layout: the text is the full path and sub-items 1 and
    ''' 2 are size and date, which the move handlers copy across.
    ''' </summary>
    Private Sub FormatListView(ByRef ListView As ListView)
        ListView.Items.Clear()
        ListView.Items.Clear()
        ListView.HideSelection = False 'Destaca o que ta selecionado qdo o listview n ta focado 
        ListView.MultiSelect = True
        ListView.FullRowSelect = True 'Seleçao pelas colunas tb
        ListView.AllowColumnReorder = True
        ' Both lists accept drops; ListView_DragEnter allows only the custom item-array format.
        ListView.AllowDrop = True
        ListView.View = View.Details
        ListView.Columns.Clear()
        ListView.Columns.Add("Arquivo")
        ListView.Columns.Add("Tamanho")
        ListView.Columns.Add("Ultima Modificação")
        ListView.Columns(0).Width = 335
        ListView.Columns(1).Width = 75
        ListView.Columns(2).Width = 120
        ListView.Columns(0).TextAlign = HorizontalAlignment.Left
        ListView.Columns(1).TextAlign = HorizontalAlignment.Left
        ListView.Columns(2).TextAlign = HorizontalAlignment.Left
    End Sub

    ''' <summary>
    ''' Moves the first selected item of the double-clicked list to the other list. sender is typed
    ''' Object and its members are called late-bound, which lets one handler serve both lists.
    ''' </summary>
    Private Sub ListView_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView2.DoubleClick, ListView1.DoubleClick
        Dim Item As ListViewItem = sender.SelectedItems.Item(0)
        If sender Is ListView1 Then
            ListView2.Items.Add(Item.Text)
            ' Sub-item 0 is the item's own text, already copied by Items.Add, so copying starts at
            ' index 1.
            For i As Integer = 1 To Item.SubItems.Count - 1
                ListView2.Items(ListView2.Items.Count - 1).SubItems.Add(Item.SubItems(i).Text)
            Next
        Else
            ListView1.Items.Add(Item.Text)
            For i As Integer = 1 To Item.SubItems.Count - 1
                ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(Item.SubItems(i).Text)
            Next
        End If
        ' Removing the item from sender after the copy leaves exactly one copy across the two
        ' lists.
        sender.Items.Remove(sender.SelectedItems.Item(0))
    End Sub

    'Capturar o Click do Mouse no Objeto e MOver p destino
    Private Sub ListView_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles ListView2.ItemDrag, ListView1.ItemDrag
        ' The upper bound is Count - 1, so the array holds exactly one slot per selected item.
        Dim Item(sender.SelectedItems.Count - 1) As ListViewItem
        Dim cont As Integer = 0
        ' sender.SelectedItems is enumerated late-bound, in selection order.
        For Each SelectedItem As ListViewItem In sender.SelectedItems
            Item(cont) = SelectedItem
            cont = cont + 1
        Next
        ' Only the first item is tagged with the source list's name. ListView_DragDrop reads that
        ' tag to recognise a drop back onto the same list, which it ignores.
        Item(0).Tag = sender.name
        ' The data is stored under a custom format string rather than a registered type, so only
        ' these handlers recognise it; the requested effect is always Move.
        sender.DoDragDrop(New DataObject("System.Windows.Forms.ListViewItem()", Item), DragDropEffects.Move)
    End Sub

    ''' <summary>
    ''' Shows the move cursor only when the dragged data carries the item-array format set in
    ''' ListView_ItemDrag; any other data, such as files dragged from the shell, is refused.
    ''' </summary>
    Private Sub ListView_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListView2.DragEnter, ListView1.DragEnter
        ' Check for the custom type this user provided
        If e.Data.GetDataPresent("System.Windows.Forms.ListViewItem()") Then
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    ''' <summary>
    ''' Copies each dropped item, with its sub-items, into the target list and removes one selected
    ''' item from the opposite list per copy.
    ''' </summary>
    Private Sub ListView_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListView2.DragDrop, ListView1.DragDrop
        Dim DropItem() As ListViewItem = e.Data.GetData("System.Windows.Forms.ListViewItem()")
        Dim lstNewItem As ListViewItem
        ' Source and target are the same list, so the empty branch leaves it unchanged.
        If DropItem(0).Tag = sender.name Then
        Else
            For i As Integer = 0 To DropItem.Length - 1
                ' Items.Add returns the new item, so its sub-items can be appended to it.
                lstNewItem = sender.Items.Add(DropItem(i).Text)
                For j As Integer = 1 To DropItem(i).SubItems.Count - 1
                    lstNewItem.SubItems.Add(DropItem(i).SubItems(j).Text)
                Next
                ' Each pass removes the first still-selected item of the opposite list. After N
                ' passes the N dragged items are gone, matching the N copies just made.
                If sender Is ListView1 Then
                    ListView2.Items.Remove(ListView2.SelectedItems(0))
                Else
                    ListView1.Items.Remove(ListView1.SelectedItems(0))
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' After confirmation, empties the selection list and relists the folder. The cleared files
    ''' reappear in ListView1 because btnRefresh_Click hides only files present in ListView2.
    ''' </summary>
    Private Sub btnLimpar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLimpar.Click
        If MsgBox("Limpar a Seleção de Arquivos para Validação?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.Yes Then
            FormatListView(ListView2)
            btnRefresh_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Relists the folder so the new filter state takes effect at once.
    ''' </summary>
    Private Sub chkAtivarFiltro_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAtivarFiltro.CheckedChanged
        btnRefresh_Click(sender, e)
    End Sub

    'Valida os Arquivos Selecionados na Lista ListView2
    Private Sub btnValidar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnValidar.Click
        ' Runs every check over each file in ListView2, appends problems to DataTableRel, adds the
        ' entries from ListaArquivosPKAuditoria and then shows the report. An empty selection
        ' stops here with a message.
        If ListView2.Items.Count = 0 Then
            MsgBox("Nenhum Arquivo Selecionado", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        ' The start question is asked only in interactive mode; with ListaArquivos filled, the run
        ' starts without prompting.
        If ListaArquivos.Trim.Length = 0 Then
            Dim Msg As String = "Deseja Iniciar a Execução ?"
            If MsgBox(Msg, MsgBoxStyle.YesNo + MsgBoxStyle.Question, "MENSAGEM") = MsgBoxResult.No Then Exit Sub
        End If

        Dim strDataMovimento As String

        ' Report table that every check appends to. Its columns are obs (record sequence or line),
        ' NomeArquivo, NroFabricacao, modelo (record type) and two description columns.
        Dim DataTableRel As New GDFE_Relatorios.GDFE_relatorioDataTable
        DataTableRel.Namespace = "Relatorio"
        Dim DataTable2 As DataTable

        Dim crt As Integer
        Dim TotalZeradasE15 As String

        ' Flag value of E15 c18 whose c16 amounts are summed below when E02 c12 is non-zero.
        Const Dest As String = "N"

        strDataMovimento = ""

        Me.Cursor = Cursors.WaitCursor

        For i As Integer = 0 To ListView2.Items.Count - 1
            ' Cleared per file, so structure-error rows written before CriticarE01 always show
            ' <não identificado> in the fabrication column.
            NroFabricacaoCorrente = ""

            ' Keeps only the text after the last backslash as the file name shown in the report.
            Dim arquivo() As String = Split(ListView2.Items(i).Text.Trim, "\")
            ArquivoCorrente = arquivo(UBound(arquivo))

            Dim retornoListaTable As String = ""
            ' Parses the file into Arq.DataSet, with one table per record type (E01, E02 and so
            ' on). retornoListaTable is passed as a variable and read below as a pipe-separated
            ' list of structure errors.
            Dim Arq As New MideFen.LerArquivoECF(My.Settings.ConnectionStringDB, "", "", "", "", "", ListView2.Items(i).Text.Trim, retornoListaTable, False)

            Dim IdentificacaoErrada As Boolean = False

            ' Without an E01 table the handler returns at once: no later file is checked and no
            ' report is shown.
            If Arq.DataSet.Tables("E01") Is Nothing Then Exit Sub

            ' A file counts as belonging to the inbox only when its first E01 row exists and its
            ' trimmed c11 equals Identificacao.
            If Arq.DataSet.Tables("E01").Rows.Count = 0 Then
                IdentificacaoErrada = True
            Else
                If Not Arq.DataSet.Tables("E01").Rows(0)("c11").ToString.Trim = Identificacao Then
                    IdentificacaoErrada = True
                End If
            End If

            ' A rejected file gets this single row and skips every other check.
            If IdentificacaoErrada Then
                'Monta um Dataset com os Erros
                Dim DataRowRel As GDFE_Relatorios.GDFE_relatorioRow = DataTableRel.NewRow
                DataRowRel.obs = "<não identificado>"
                DataRowRel.NomeArquivo = ArquivoCorrente
                DataRowRel.NroFabricacao = "<não identificado>"
                DataRowRel.modelo = ""
                DataRowRel.obs1 = "Caixa de Entrada Inválida"
                DataRowRel.obs2 = "Arquivo Não Pertence a Caixa de Entrada Selecionada ou não Localizado E01"
                ' This row uses the bare file name without a date, because no date has been read
                ' yet.
                DataTableRel.Rows.Add(DataRowRel)
            Else
                'RECUPERA A DATA DE MOVIMENTO E RECUPERA ELA P O P selevados
                strDataMovimento = Arq.DataSet.Tables("E01").Rows(0)("c15").ToString.Trim

                ' strDataMovimento, taken from E01 c15 just above, is the date shown in
                ' parentheses after the file name in this file's rows. Each non-empty piece of
                ' retornoListaTable becomes one row; for example "X|Y|" gives two rows, and the
                ' trailing empty piece is skipped.
                If Not retornoListaTable.Trim.Length = 0 Then 'Significa q apresentou erros de estrutura que n puderam ser analisados
                    Dim Erros() As String = retornoListaTable.Split("|")
                    For crt = 0 To Erros.Length - 1
                        If Not Erros(crt).Trim.Length = 0 Then
                            Dim DataRowRel As GDFE_Relatorios.GDFE_relatorioRow = DataTableRel.NewRow
                            DataRowRel.obs = "<não identificado>"
                            DataRowRel.NomeArquivo = ArquivoCorrente & vbNewLine & "(" & strDataMovimento & ")"
                            DataRowRel.NroFabricacao = IIf(NroFabricacaoCorrente.Trim.Length <> 0, NroFabricacaoCorrente.Trim, "<não identificado>")
                            DataRowRel.modelo = ""
                            DataRowRel.obs1 = "Erro Estrutura"
                            DataRowRel.obs2 = Erros(crt)
                            DataTableRel.Rows.Add(DataRowRel)
                        End If
                    Next
                End If

                ' Order matters: each Criticar call overwrites NroFabricacaoCorrente from its own
                ' table's c2, and CriticarE13xE14xE15 receives the E13, E14 and E15 tables
                ' together. The tables are read without a Nothing check, so each record type is
                ' expected to exist as a table, even when it has no rows.
                CriticarE01(Arq.DataSet.Tables("E01"), DataTableRel, strDataMovimento)
                CriticarE02(Arq.DataSet.Tables("E02"), DataTableRel, strDataMovimento)
                CriticarE12(Arq.DataSet.Tables("E12"), DataTableRel, strDataMovimento)
                CriticarE13(Arq.DataSet.Tables("E13"), DataTableRel, strDataMovimento)
                CriticarE14(Arq.DataSet.Tables("E14"), DataTableRel, strDataMovimento)
                CriticarE13xE14xE15(Arq.DataSet.Tables("E13"), Arq.DataSet.Tables("E14"), Arq.DataSet.Tables("E15"), DataTableRel, strDataMovimento)

                'Verifica as Vendas Brutas do E12 x SomatA(vi) de E15 nao totalizados
                If Arq.DataSet.Tables("E02").Rows.Count > 0 Then
                    ' Runs only when E02 has a row and its c12 is non-zero. Val reads only '.' as
                    ' a decimal point, which is why commas are replaced first.
                    If Not Val(Arq.DataSet.Tables("E02").Rows(0)("c12").ToString.Trim.Replace(",", ".")) = 0 Then
                        'Calcula o Valor de Vendas Brutas A Serem impressos (Valores dos totalizadores de ISSQN nao somados)
                        TotalZeradasE15 = ""
                        ' Sums c16 of the E15 rows whose c18 equals Dest. TotalZeradasE15 is a
                        ' string that carries the running sum through implicit conversion.
                        ' Example: values "10,50" and "2,25" become 10.5 + 2.25 = 12.75.
                        For crt = 0 To Arq.DataSet.Tables("E15").Rows.Count - 1
                            If (Arq.DataSet.Tables("E15").Rows(crt)("c18").ToString = Dest) Then
                                TotalZeradasE15 = Val(TotalZeradasE15.Replace(",", ".")) + Val(Arq.DataSet.Tables("E15").Rows(crt)("c16").ToString.Replace(",", "."))
                            End If
                        Next
                        ' Reports when E14 or E15 has no rows or when that sum is zero. In this
                        ' row, NomeArquivo holds the fabrication number instead of the file name.
                        If Arq.DataSet.Tables("E14").Rows.Count = 0 Or Arq.DataSet.Tables("E15").Rows.Count = 0 Or Val(TotalZeradasE15.Replace(",", ".")) = 0 Then
                            Dim DataRowRel As GDFE_Relatorios.GDFE_relatorioRow = DataTableRel.NewRow
                            DataRowRel.obs = "<não identificado>"
                            DataRowRel.NomeArquivo = NroFabricacaoCorrente.Trim & vbNewLine & "(" & strDataMovimento & ")"
                            DataRowRel.NroFabricacao = IIf(NroFabricacaoCorrente.Trim.Length <> 0, NroFabricacaoCorrente.Trim, "<não identificado>")
                            DataRowRel.modelo = ""
                            DataRowRel.obs1 = "Erro Estrutura"
                            DataRowRel.obs2 = "E12 com Valor Venda Bruta sem E14 e/ou E15"
                            DataTableRel.Rows.Add(DataRowRel)
                        End If
                    End If
                End If

                ' True when exactly one of E14 and E15 has rows; both empty or both filled add
                ' nothing here.
                If ((Arq.DataSet.Tables("E14").Rows.Count = 0) And ((Not Arq.DataSet.Tables("E15").Rows.Count = 0))) Or ((Not Arq.DataSet.Tables("E14").Rows.Count = 0) And ((Arq.DataSet.Tables("E15").Rows.Count = 0))) Then
                    Dim DataRowRel As GDFE_Relatorios.GDFE_relatorioRow = DataTableRel.NewRow
                    DataRowRel.obs = "<não identificado>"
                    DataRowRel.NomeArquivo = NroFabricacaoCorrente.Trim & vbNewLine & "(" & strDataMovimento & ")"
                    DataRowRel.NroFabricacao = IIf(NroFabricacaoCorrente.Trim.Length <> 0, NroFabricacaoCorrente.Trim, "<não identificado>")
                    DataRowRel.modelo = ""
                    DataRowRel.obs1 = "Erro Estrutura"
                    DataRowRel.obs2 = "Ausencia de E14 com E15 ou vice versa"
                    DataTableRel.Rows.Add(DataRowRel)
                End If

                ' Reopens the file from disk to scan raw characters, independently of the parsed
                ' tables.
                CriticarCaracteres(DataTableRel, ListView2.Items(i).Text.Trim, strDataMovimento)

            End If
        Next

        'CRITICA OS ARQUIVOS Q FORAM SELECIONADOS PELO P.O. PERF
        If Not ListaArquivosPKAuditoria.Trim.Length = 0 Then
            ' One Arquivos object is reused for every entry; its four properties are overwritten
            ' before each use.
            Dim Arquivo As New Arquivos

            Dim Arquivos() As String = ListaArquivosPKAuditoria.Split("|")
            For i As Integer = 0 To Arquivos.Length - 1
                ' Field order: 0 is the key passed to BuscarErrosAuditoria, 1 the identification,
                ' 2 the movement date, 3 the fabrication number, 4 the reception sequence and 5
                ' the error/alert code. Each entry needs at least six fields.
                Dim Campos() As String = Arquivos(i).Split("+")

                Arquivo.Identificacao = Campos(1)
                Arquivo.DataMovimento = Campos(2)
                Arquivo.NroFabricacao = Campos(3)
                Arquivo.SeqRecepcao = Campos(4)

                Dim ErroAlerta As String = Campos(5)

                ' Code "05" is reported only when BuscarErrosAuditoria returns a non-zero amount,
                ' shown with two decimals. Every other code is always reported, using the text
                ' from RetornaDescricaoErrosAlertasECF.
                Select Case ErroAlerta
                    Case "05"
                        ' The key field, not the identification, is what BuscarErrosAuditoria
                        ' receives.
                        Dim ErrosAlertas As String = Arquivo.BuscarErrosAuditoria(Campos(0))
                        If Not Val(ErrosAlertas.Trim.Replace(",", ".")) = 0 Then
                            Dim DataRowRel As GDFE_Relatorios.GDFE_relatorioRow = DataTableRel.NewRow
                            DataRowRel.obs = "<não identificado>"
                            ' CDate parses the movement date with the current culture, and Format
                            ' rewrites it as dd/MM/yyyy for the label.
                            DataRowRel.NomeArquivo = Arquivo.NroFabricacao.Trim & vbNewLine & "(" & Format(CDate(Arquivo.DataMovimento), "dd/MM/yyyy") & ")"
                            DataRowRel.NroFabricacao = IIf(Arquivo.NroFabricacao.Trim.Length <> 0, Arquivo.NroFabricacao.Trim, "<não identificado>")
                            DataRowRel.modelo = ""
                            DataRowRel.obs1 = "Erro Estrutura"
                            DataRowRel.obs2 = "05 - Diferença Entre E14 e E15 (" & Format(Val(ErrosAlertas.Trim.Replace(",", ".")), "0.00") & ")"
                            DataTableRel.Rows.Add(DataRowRel)
                        End If
                    Case Else
                        Dim DataRowRel As GDFE_Relatorios.GDFE_relatorioRow = DataTableRel.NewRow
                        DataRowRel.obs = "<não identificado>"
                        DataRowRel.NomeArquivo = Arquivo.NroFabricacao.Trim & vbNewLine & "(" & Format(CDate(Arquivo.DataMovimento), "dd/MM/yyyy") & ")"
                        DataRowRel.NroFabricacao = IIf(Arquivo.NroFabricacao.Trim.Length <> 0, Arquivo.NroFabricacao.Trim, "<não identificado>")
                        DataRowRel.modelo = ""
                        DataRowRel.obs1 = "Erro Estrutura"
                        DataRowRel.obs2 = Arquivo.RetornaDescricaoErrosAlertasECF(ErroAlerta)
                        DataTableRel.Rows.Add(DataRowRel)
                End Select
            Next
        End If


        '------------------------------------------------------------------------------------------------------------------
        'Criar o DataSet usando os parametros acima
        '------------------------------------------------------------------------------------------------------------------
        ' Instancia o objeto relatório
        Dim Relatorio As rptECFVal

        ' The new empty table is replaced at once by DataTableRel, which is what the report
        ' receives.
        DataTable2 = New DataTable("Tabela")
        DataTable2 = DataTableRel

        ' O Objeto relatório recebe os dados do relatório
        Relatorio = New rptECFVal
        ' SetDataSource binds the typed table, so rptECFVal reads the column names filled above.
        Relatorio.SetDataSource(DataTable2)

        ' Preenche os Parâmetros do Crystal com o que está sendo passado para cá
        Relatorio.DataDefinition.FormulaFields("Centralizador").Text = "'" & frmMenu.lblCentralizador.Text & "'"
        ' Formula field texts are formula string literals, so the value is wrapped in single
        ' quotes and any quote inside the inbox name is doubled. For example, A'B becomes 'A''B'.
        Relatorio.DataDefinition.FormulaFields("CaixaEntrada").Text = "'" & frmMenu.cmbCaixaEntrada.Text.Replace("'", "''") & "'"

        ' Exibe o Relatorio
        Dim rptFrm As rptViewer = New rptViewer
        ' The viewer is modal, so the handler returns only after the report window closes.
        rptFrm.rptDocument = Relatorio
        rptFrm.ShowDialog()
    End Sub

    'Visualiza os dado do Arquivo Selecionado em Modo Relatório (Layout Primario)
    Private Sub btnVisualizar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVisualizar.Click
        ' Opens frm05 on exactly one selected file; an empty list, no selection or several
        ' selected items are refused with a message.
        If ListView2.Items.Count = 0 Then
            MsgBox("Nenhum Arquivo Selecionado", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        If Not ListView2.SelectedItems.Count = 1 Then
            MsgBox("Selecione Apenas Um Arquivo Por Vez Para Visualizar", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        Dim Visualizacao As New frm05
        ' Passes the full path held in the item text.
        Visualizacao.ArquivoFonte = ListView2.SelectedItems(0).Text
        Visualizacao.ShowDialog()
    End Sub

    ''' <summary>
    ''' Flags every character outside codes 32 to 126 in the file, one row per character. Each row
    ''' holds the line number in obs and the line's first three characters, its record type, in
    ''' modelo.
    ''' </summary>
    Private Sub CriticarCaracteres(ByRef DataTableRel As DataTable, ByVal Arquivo As String, ByVal ArqDataMovimento As String)
        ' The file is decoded as UTF-8. ReadLine strips line ends, so CR and LF are never flagged.
        Dim arquivo_Txt As New System.IO.StreamReader(Arquivo, System.Text.Encoding.UTF8)

        Dim NovaLinha As GDFE_Relatorios.GDFE_relatorioRow
        Dim Str, ParcialStr As String
        Dim cont As String
        ParcialStr = ""
        ' Line counter, declared String and incremented through implicit numeric conversion.
        cont = 0

        Str = arquivo_Txt.ReadLine() 'lê a primeira linha

        Do While Not (Str Is Nothing) 'continua lendo até o final do arquivo
            cont = cont + 1
            For j = 1 To Str.Length
                ParcialStr = Mid(Str, j, 1)
                ' Asc converts the character through the system's ANSI code page before the range
                ' is tested.
                If Asc(ParcialStr) < 32 Or Asc(ParcialStr) > 126 Then
                    NovaLinha = DataTableRel.NewRow
                    NovaLinha.obs = cont
                    NovaLinha.NomeArquivo = ArquivoCorrente & vbNewLine & "(" & ArqDataMovimento & ")"
                    NovaLinha.NroFabricacao = NroFabricacaoCorrente
                    NovaLinha.modelo = Mid(Str, 1, 3)
                    NovaLinha.obs1 = "Caractere Inválido"
                    NovaLinha.obs2 = "Caractere Inválido na Posição: " & Conversion.Str(j) & " - Código ASCII: " & Asc(ParcialStr)
                    DataTableRel.Rows.Add(NovaLinha)
                End If
            Next
            Str = arquivo_Txt.ReadLine() 'lê a próxima linha
        Loop
        arquivo_Txt.Close()
    End Sub

    ''' <summary>
    ''' Checks only the first E01 row. An empty table gives one Registro Inexistente row; otherwise
    ''' each field from c2 to c18, except c3, is tested, and each failure adds its own row.
    ''' </summary>
    Private Sub CriticarE01(ByRef Tabela As DataTable, ByRef DataTableRel As DataTable, ByVal ArqDataMovimento As String)
        If Tabela.Rows.Count = 0 Then
            'Monta um Dataset com os Erros
            Dim DataRowRel As GDFE_Relatorios.GDFE_relatorioRow = DataTableRel.NewRow
            DataRowRel.obs = "<não identificado>"
            DataRowRel.NomeArquivo = ArquivoCorrente
            DataRowRel.NroFabricacao = "<não identificado>"
            DataRowRel.modelo = "E01"
            DataRowRel.obs1 = "Registro Inexistente"
            DataRowRel.obs2 = "Registro Inexistente"
            DataTableRel.Rows.Add(DataRowRel)
        Else
            ' Sets the fabrication number that labels this row and the later rows of the file.
            NroFabricacaoCorrente = Tabela.Rows(0)("c2").ToString.Trim

            'numero de fabricacao
            If NroFabricacaoCorrente.Trim.Length = 0 Then
                'Monta um Dataset com os Erros 
                Dim DataRowRel As GDFE_Relatorios.GDFE_relatorioRow = DataTableRel.NewRow
                ' obs carries the record's SeqRegistro so the report points at the record. The
                ' fabrication column says <não identificado> because c2 is blank.
                DataRowRel.obs = Tabela.Rows(0)("SeqRegistro").ToString.Trim
                DataRowRel.NomeArquivo = ArquivoCorrente & vbNewLine & "(" & ArqDataMovimento & ")"
                DataRowRel.NroFabricacao = "<não identificado>"
                DataRowRel.modelo = "E01"
                DataRowRel.obs1 = "2 - Número de fabricação"
                DataRowRel.obs2 = "Conteudo em Branco"
                DataTableRel.Rows.Add(DataRowRel)
            End If

            'tipo do ecf
            If Tabela.Rows(0)("c4").ToString.Trim.Length = 0 Then
                'Monta um Dataset com os Erros
                Dim DataRowRel As GDFE_Relatorios.GDFE_relatorioRow = DataTableRel.NewRow
                DataRowRel.obs = Tabela.Rows(0)("SeqRegistro").ToString.Trim
                DataRowRel.NomeArquivo = ArquivoCorrente & vbNewLine & "(" & ArqDataMovimento & ")"
                DataRowRel.NroFabricacao = NroFabricacaoCorrente
                DataRowRel.modelo = "E01"
                DataRowRel.obs1 = "4 - Tipo do ECF"
                DataRowRel.obs2 = "Conteudo em Branco"
                DataTableRel.Rows.Add(DataRowRel)
            End If

            'marca
            If Tabela.Rows(0)("c5").ToString.Trim.Length = 0 Then
                'Monta um Dataset com os Erros
                Dim DataRowRel As GDFE_Relatorios.GDFE_relatorioRow = DataTableRel.NewRow
                DataRowRel.obs = Tabela.Rows(0)("SeqRegistro").ToString.Trim
                DataRowRel.NomeArquivo = ArquivoCorrente & vbNewLine & "(" & ArqDataMovimento & ")"
                DataRowRel.NroFabricacao = NroFabricacaoCorrente
                DataRowRel.modelo = "E01"
                DataRowRel.obs1 = "5 - Marca"
                DataRowRel.obs2 = "Conteudo em Branco"
                DataTableRel.Rows.Add(DataRowRel)
            End If

            'MODELO
            If Tabela.Rows(0)("c6").ToString.Trim.Length = 0 Then
                'Monta um Dataset com os Erros
                Dim DataRowRel As GDFE_Relatorios.GDFE_relatorioRow = DataTableRel.NewRow
                DataRowRel.obs = Tabela.Rows(0)("SeqRegistro").ToString.Trim
                DataRowRel.NomeArquivo = ArquivoCorrente & vbNewLine & "(" & ArqDataMovimento & ")"
                DataRowRel.NroFabricacao = NroFabricacaoCorrente
                DataRowRel.modelo = "E01"
                DataRowRel.obs1 = "6 - Modelo"
                DataRowRel.obs2 = "Conteudo em Branco"
                DataTableRel.Rows.Add(DataRowRel)
            End If

            'versão do SB
            If Tabela.Rows(0)("c7").ToString.Trim.Length = 0 Then
                'Monta um Dataset com os Erros
                Dim DataRowRel As GDFE_Relatorios.GDFE_relatorioRow = DataTableRel.NewRow
                DataRowRel.obs = Tabela.Rows(0)("SeqRegistro").ToString.Trim
                DataRowRel.NomeArquivo = ArquivoCorrente & vbNewLine & "(" & ArqDataMovimento & ")"
                DataRowRel.NroFabricacao = NroFabricacaoCorrente
                DataRowRel.modelo = "E01"
                DataRowRel.obs1 = "7 - Versão do SB"
                DataRowRel.obs2 = "Conteudo em Branco"
                DataTableRel.Rows.Add(DataRowRel)
            End If

            'Data da Gravação SB
            Data = Tabela.Rows(0)("c8").ToString.Trim
            ' IsDate follows the current culture's date and time formats, so the same text can
            ' pass on one machine and fail on another.
            If Not IsDate(Data) Then
                'Monta um Dataset com os Erros
                Dim DataRowRel As GDFE_Relatorios.GDFE_relatorioRow = DataTableRel.NewRow
                DataRowRel.obs = Tabela.Rows(0)("SeqRegistro").ToString.Trim
                DataRowRel.NomeArquivo = ArquivoCorrente & vbNewLine & "(" & ArqDataMovimento & ")"
                DataRowRel.NroFabricacao = NroFabricacaoCorrente
                DataRowRel.modelo = "E01"
                DataRowRel.obs1 = "8 - Data da gravação do SB"
                DataRowRel.obs2 = "Data Inválida"
                DataTableRel.Rows.Add(DataRowRel)
            End If

            'Hora da Gravação SB
            Hora = Tabela.Rows(0)("c9").ToString.Trim
            If Not IsDate(Hora) Then
                'Monta um Dataset com os Erros
                Dim DataRowRel As GDFE_Relatorios.GDFE_relatorioRow = DataTableRel.NewRow
                DataRowRel.obs = Tabela.Rows(0)("SeqRegistro").ToString.Trim
                DataRowRel.NomeArquivo = ArquivoCorrente & vbNewLine & "(" & ArqDataMovimento & ")"
                DataRowRel.NroFabricacao = NroFabricacaoCorrente
                DataRowRel.modelo = "E01"
                DataRowRel.obs1 = "9 - Hora da gravação do SB"
                DataRowRel.obs2 = "Hora Inválida"
                DataTableRel.Rows.Add(DataRowRel)
            End If

            'NumSeq ECF
            If Val(Tabela.Rows(0)("c10").ToString.Trim.Replace(",", ".")) = 0 Then
                'Monta um Dataset com os Erros
                Dim DataRowRel As GDFE_Relatorios.GDFE_relatorioRow = DataTableRel.NewRow
                DataRowRel.obs = Tabela.Rows(0)("SeqRegistro").ToString.Trim
                DataRowRel.NomeArquivo = ArquivoCorrente & vbNewLine & "(" & ArqDataMovimento & ")"
                DataRowRel.NroFabricacao = NroFabricacaoCorrente
                DataRowRel.modelo = "E01"
                DataRowRel.obs1 = "10 - Número Seqüencial do ECF"
                DataRowRel.obs2 = "Conteudo em Branco ou Inválido"
                DataTableRel.Rows.Add(DataRowRel)
            End If

            'CNPJ
            If Not Funcoes.ValidaCNPJ_CPF(Tabela.Rows(0)("c11").ToString.Trim) Then
                'Monta um Dataset com os Erros
                Dim DataRowRel As GDFE_Relatorios.GDFE_relatorioRow = DataTableRel.NewRow
                ' c11 is the same field compared with Identificacao in btnValidar_Click; here its
                ' format is judged by Funcoes.ValidaCNPJ_CPF.
                DataRowRel.obs = Tabela.Rows(0)("SeqRegistro").ToString.Trim
                DataRowRel.NomeArquivo = ArquivoCorrente & vbNewLine & "(" & ArqDataMovimento & ")"
                DataRowRel.NroFabricacao = NroFabricacaoCorrente
                DataRowRel.modelo = "E01"
                DataRowRel.obs1 = "11 - CNPJ do usuário"
                DataRowRel.obs2 = "Conteudo Inválido"
                DataTableRel.Rows.Add(DataRowRel)
            End If


            ' Text fields c12, c17 and c18 are checked only for being non-blank.
            If Tabela.Rows(0)("c12").ToString.Trim.Length = 0 Then
                'Monta um Dataset com os Erros
                Dim DataRowRel As GDFE_Relatorios.GDFE_relatorioRow = DataTableRel.NewRow
                DataRowRel.obs = Tabela.Rows(0)("SeqRegistro").ToString.Trim
                DataRowRel.NomeArquivo = ArquivoCorrente & vbNewLine & "(" & ArqDataMovimento & ")"
                DataRowRel.NroFabricacao = NroFabricacaoCorrente
                DataRowRel.modelo = "E01"
                DataRowRel.obs1 = "12 - Comando de geração"
                DataRowRel.obs2 = "Conteudo Inválido"
                DataTableRel.Rows.Add(DataRowRel)
            End If

            ' Val returns 0 for blank text, for text starting with a non-digit and for "0" itself,
            ' so all three are reported. Example: "000123" gives 123 and passes, while "ABC" gives
            ' 0 and fails.
            If Val(Tabela.Rows(0)("c13").ToString.Trim.Replace(",", ".")) = 0 Then
                'Monta um Dataset com os Erros
                Dim DataRowRel As GDFE_Relatorios.GDFE_relatorioRow = DataTableRel.NewRow
                DataRowRel.obs = Tabela.Rows(0)("SeqRegistro").ToString.Trim
                DataRowRel.NomeArquivo = ArquivoCorrente & vbNewLine & "(" & ArqDataMovimento & ")"
                DataRowRel.NroFabricacao = NroFabricacaoCorrente
                DataRowRel.modelo = "E01"
                DataRowRel.obs1 = "13 - CRZ inicial"
                DataRowRel.obs2 = "Conteudo em Branco ou Inválido"
                DataTableRel.Rows.Add(DataRowRel)
            End If

            If Val(Tabela.Rows(0)("c14").ToString.Trim.Replace(",", ".")) = 0 Then
                'Monta um Dataset com os Erros
                Dim DataRowRel As GDFE_Relatorios.GDFE_relatorioRow = DataTableRel.NewRow
                DataRowRel.obs = Tabela.Rows(0)("SeqRegistro").ToString.Trim
                DataRowRel.NomeArquivo = ArquivoCorrente & vbNewLine & "(" & ArqDataMovimento & ")"
                DataRowRel.NroFabricacao = NroFabricacaoCorrente
                DataRowRel.modelo = "E01"
                DataRowRel.obs1 = "14 - CRZ final"
                DataRowRel.obs2 = "Conteudo em Branco ou Inválido"
                DataTableRel.Rows.Add(DataRowRel)
            End If

            ' c15 is also the value btnValidar_Click shows as the movement date in this file's row
            ' labels.
            Data = Tabela.Rows(0)("c15").ToString.Trim
            If Not IsDate(Data) Then
                'Monta um Dataset com os Erros
                Dim DataRowRel As GDFE_Relatorios.GDFE_relatorioRow = DataTableRel.NewRow
                DataRowRel.obs = Tabela.Rows(0)("SeqRegistro").ToString.Trim
                DataRowRel.NomeArquivo = ArquivoCorrente & vbNewLine & "(" & ArqDataMovimento & ")"
                DataRowRel.NroFabricacao = NroFabricacaoCorrente
                DataRowRel.modelo = "E01"
                DataRowRel.obs1 = "15 - Data Inicial"
                DataRowRel.obs2 = "Data Inválida"
                DataTableRel.Rows.Add(DataRowRel)
            End If

            Data = Tabela.Rows(0)("c16").ToString.Trim
            If Not IsDate(Data) Then
                'Monta um Dataset com os Erros
                Dim DataRowRel As GDFE_Relatorios.GDFE_relatorioRow = DataTableRel.NewRow
                DataRowRel.obs = Tabela.Rows(0)("SeqRegistro").ToString.Trim
                DataRowRel.NomeArquivo = ArquivoCorrente & vbNewLine & "(" & ArqDataMovimento & ")"
                DataRowRel.NroFabricacao = NroFabricacaoCorrente
                DataRowRel.modelo = "E01"
                DataRowRel.obs1 = "16 - Data final"
                DataRowRel.obs2 = "Data Inválida"
                DataTableRel.Rows.Add(DataRowRel)
            End If


            If Tabela.Rows(0)("c17").ToString.Trim.Length = 0 Then
                'Monta um Dataset com os Erros
                Dim DataRowRel As GDFE_Relatorios.GDFE_relatorioRow = DataTableRel.NewRow
                DataRowRel.obs = Tabela.Rows(0)("SeqRegistro").ToString.Trim
                DataRowRel.NomeArquivo = ArquivoCorrente & vbNewLine & "(" & ArqDataMovimento & ")"
                DataRowRel.NroFabricacao = NroFabricacaoCorrente
                DataRowRel.modelo = "E01"
                DataRowRel.obs1 = "17 - Versão da biblioteca"
                DataRowRel.obs2 = "Conteudo Inválido"
                DataTableRel.Rows.Add(DataRowRel)
            End If

            If Tabela.Rows(0)("c18").ToString.Trim.Length = 0 Then
                'Monta um Dataset com os Erros
                Dim DataRowRel As GDFE_Relatorios.GDFE_relatorioRow = DataTableRel.NewRow
                DataRowRel.obs = Tabela.Rows(0)("SeqRegistro").ToString.Trim
                DataRowRel.NomeArquivo = ArquivoCorrente & vbNewLine & "(" & ArqDataMovimento & ")"
                DataRowRel.NroFabricacao = NroFabricacaoCorrente
                DataRowRel.modelo = "E01"
                DataRowRel.obs1 = "18 - Versão do Ato/COTEPE"
                DataRowRel.obs2 = "Conteudo Inválido"
                DataTableRel.Rows.Add(DataRowRel)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Same pattern as CriticarE01, applied to the first E02 row with fields c2 to c13, except c3.
    ''' </summary>
    Private Sub CriticarE02(ByRef Tabela As DataTable, ByRef DataTableRel As DataTable, ByVal ArqDataMovimento As String)
        If Tabela.Rows.Count = 0 Then
            'Monta um Dataset com os Erros
            Dim DataRowRel As GDFE_Relatorios.GDFE_relatorioRow = DataTableRel.NewRow
            DataRowRel.obs = "<não identificado>"
            DataRowRel.NomeArquivo = ArquivoCorrente & vbNewLine & "(" & ArqDataMovimento & ")"
            DataRowRel.NroFabricacao = "<não identificado>"
            DataRowRel.modelo = "E02"
            DataRowRel.obs1 = "Registro Inexistente"
            DataRowRel.obs2 = "Registro Inexistente"
            DataTableRel.Rows.Add(DataRowRel)
        Else
            ' Overwrites the fabrication number read from E01.
            NroFabricacaoCorrente = Tabela.Rows(0)("c2").ToString.Trim

            'numero de fabricação
            If NroFabricacaoCorrente.Trim.Length = 0 Then
                'Monta um Dataset com os Erros
                Dim DataRowRel As GDFE_Relatorios.GDFE_relatorioRow = DataTableRel.NewRow
                DataRowRel.obs = Tabela.Rows(0)("SeqRegistro").ToString.Trim
                DataRowRel.NomeArquivo = ArquivoCorrente & vbNewLine & "(" & ArqDataMovimento & ")"
                DataRowRel.NroFabricacao = "<não identificado>"
                DataRowRel.modelo = "E02"
                DataRowRel.obs1 = "2 - Número de fabricação"
                DataRowRel.obs2 = "Conteudo em Branco"
                DataTableRel.Rows.Add(DataRowRel)
            End If

            'Modelo
            If Tabela.Rows(0)("c4").ToString.Trim.Length = 0 Then
                'Monta um Dataset com os Erros
                Dim DataRowRel As GDFE_Relatorios.GDFE_relatorioRow = DataTableRel.NewRow
                DataRowRel.obs = Tabela.Rows(0)("SeqRegistro").ToString.Trim
                DataRowRel.NomeArquivo = ArquivoCorrente & vbNewLine & "(" & ArqDataMovimento & ")"
                DataRowRel.NroFabricacao = NroFabricacaoCorrente
                DataRowRel.modelo = "E02"
                DataRowRel.obs1 = "4 - Modelo"
                DataRowRel.obs2 = "Conteudo Inválido"
                DataTableRel.Rows.Add(DataRowRel)
            End If

            'CNPJ
            If Not Funcoes.ValidaCNPJ_CPF(Tabela.Rows(0)("c5").ToString.Trim) Then
                'Monta um Dataset com os Erros
                Dim DataRowRel As GDFE_Relatorios.GDFE_relatorioRow = DataTableRel.NewRow
                DataRowRel.obs = Tabela.Rows(0)("SeqRegistro").ToString.Trim
                DataRowRel.NomeArquivo = ArquivoCorrente & vbNewLine & "(" & ArqDataMovimento & ")"
                DataRowRel.NroFabricacao = NroFabricacaoCorrente
                DataRowRel.modelo = "E02"
                DataRowRel.obs1 = "5 - CNPJ"
                DataRowRel.obs2 = "Conteudo Inválido"
                DataTableRel.Rows.Add(DataRowRel)
            End If

            'Inscricao Estadual
            If Tabela.Rows(0)("c6").ToString.Trim.Length = 0 Then
                'Monta um Dataset com os Erros
                Dim DataRowRel As GDFE_Relatorios.GDFE_relatorioRow = DataTableRel.NewRow
                DataRowRel.obs = Tabela.Rows(0)("SeqRegistro").ToString.Trim
                DataRowRel.NomeArquivo = ArquivoCorrente & vbNewLine & "(" & ArqDataMovimento & ")"
                DataRowRel.NroFabricacao = NroFabricacaoCorrente
                DataRowRel.modelo = "E02"
                DataRowRel.obs1 = "6 - Inscrição Estadual"
                DataRowRel.obs2 = "Conteudo Inválido"
                DataTableRel.Rows.Add(DataRowRel)
            End If

            'nome do contribuinte
            If Tabela.Rows(0)("c7").ToString.Trim.Length = 0 Then
                'Monta um Dataset com os Erros
                Dim DataRowRel As GDFE_Relatorios.GDFE_relatorioRow = DataTableRel.NewRow
                DataRowRel.obs = Tabela.Rows(0)("SeqRegistro").ToString.Trim
                DataRowRel.NomeArquivo = ArquivoCorrente & vbNewLine & "(" & ArqDataMovimento & ")"
                DataRowRel.NroFabricacao = NroFabricacaoCorrente
                DataRowRel.modelo = "E02"
                DataRowRel.obs1 = "7 - Nome do Contribuinte"
                DataRowRel.obs2 = "Conteudo Inválido"
                DataTableRel.Rows.Add(DataRowRel)
            End If

            'Endereco do Contribuinte
            If Tabela.Rows(0)("c8").ToString.Trim.Length = 0 Then
                'Monta um Dataset com os Erros
                Dim DataRowRel As GDFE_Relatorios.GDFE_relatorioRow = DataTableRel.NewRow
                DataRowRel.obs = Tabela.Rows(0)("SeqRegistro").ToString.Trim
                DataRowRel.NomeArquivo = ArquivoCorrente & vbNewLine & "(" & ArqDataMovimento & ")"
                DataRowRel.NroFabricacao = NroFabricacaoCorrente
                DataRowRel.modelo = "E02"
                DataRowRel.obs1 = "8 - Endereço"
                DataRowRel.obs2 = "Conteudo Inválido"
                DataTableRel.Rows.Add(DataRowRel)
            End If

            Data = Tabela.Rows(0)("c9").ToString.Trim
            If Not IsDate(Data) Then
                'Monta um Dataset com os Erros
                Dim DataRowRel As GDFE_Relatorios.GDFE_relatorioRow = DataTableRel.NewRow
                DataRowRel.obs = Tabela.Rows(0)("SeqRegistro").ToString.Trim
                DataRowRel.NomeArquivo = ArquivoCorrente & vbNewLine & "(" & ArqDataMovimento & ")"
                DataRowRel.NroFabricacao = NroFabricacaoCorrente
                DataRowRel.modelo = "E02"
                DataRowRel.obs1 = "9 - Data do cadastro"
                DataRowRel.obs2 = "Data Inválida"
                DataTableRel.Rows.Add(DataRowRel)
            End If

            Hora = Tabela.Rows(0)("c10").ToString.Trim
            If Not IsDate(Hora) Then
                'Monta um Dataset com os Erros
                Dim DataRowRel As GDFE_Relatorios.GDFE_relatorioRow = DataTableRel.NewRow
                DataRowRel.obs = Tabela.Rows(0)("SeqRegistro").ToString.Trim
                DataRowRel.NomeArquivo = ArquivoCorrente & vbNewLine & "(" & ArqDataMovimento & ")"
                DataRowRel.NroFabricacao = NroFabricacaoCorrente
                DataRowRel.modelo = "E02"
                DataRowRel.obs1 = "10 - Hora do cadastro"
                DataRowRel.obs2 = "Hora Inválida"
                DataTableRel.Rows.Add(DataRowRel)
            End If

            ' IsNumeric accepts zero, so a CRO of 0 passes. The next check on c12 refuses both
            ' zero and non-numeric text.
            If Not IsNumeric(Tabela.Rows(0)("c11").ToString.Trim) Then
                'Monta um Dataset com os Erros
                Dim DataRowRel As GDFE_Relatorios.GDFE_relatorioRow = DataTableRel.NewRow
                DataRowRel.obs = Tabela.Rows(0)("SeqRegistro").ToString.Trim
                DataRowRel.NomeArquivo = ArquivoCorrente & vbNewLine & "(" & ArqDataMovimento & ")"
                DataRowRel.NroFabricacao = NroFabricacaoCorrente
                DataRowRel.modelo = "E02"
                DataRowRel.obs1 = "11 - CRO"
                DataRowRel.obs2 = "Conteudo em Branco ou Inválido"
                DataTableRel.Rows.Add(DataRowRel)
            End If

            ' Both tests are needed. Val("12abc") is 12, which is non-zero, but IsNumeric rejects
            ' the text; "0,00" is numeric, but Val gives 0.
            If (Val(Tabela.Rows(0)("c12").ToString.Trim.Replace(",", ".")) = 0 Or Not IsNumeric(Tabela.Rows(0)("c12").ToString.Trim)) Then
                'Monta um Dataset com os Erros
                Dim DataRowRel As GDFE_Relatorios.GDFE_relatorioRow = DataTableRel.NewRow
                DataRowRel.obs = Tabela.Rows(0)("SeqRegistro").ToString.Trim
                DataRowRel.NomeArquivo = ArquivoCorrente & vbNewLine & "(" & ArqDataMovimento & ")"
                DataRowRel.NroFabricacao = NroFabricacaoCorrente
                DataRowRel.modelo = "E02"
                DataRowRel.obs1 = "12 - GT (Totalizador Geral)"
                DataRowRel.obs2 = "Conteudo em Branco ou Inválido"
                DataTableRel.Rows.Add(DataRowRel)
            End If

            If Val(Tabela.Rows(0)("c13").ToString.Trim.Replace(",", ".")) = 0 Then
                'Monta um Dataset com os Erros
                Dim DataRowRel As GDFE_Relatorios.GDFE_relatorioRow = DataTableRel.NewRow
                DataRowRel.obs = Tabela.Rows(0)("SeqRegistro").ToString.Trim
                DataRowRel.NomeArquivo = ArquivoCorrente & vbNewLine & "(" & ArqDataMovimento & ")"
                DataRowRel.NroFabricacao = NroFabricacaoCorrente
                DataRowRel.modelo = "E02"
                DataRowRel.obs1 = "13 - Número do usuário"
                DataRowRel.obs2 = "Conteudo em Branco ou Inválido"
                DataTableRel.Rows.Add(DataRowRel)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Checks the first E12 row. Counters c5 to c8 fail when Val gives 0, c9 and c10 must be dates
    ''' and c11 a time. c12 must be numeric, but unlike E02 c12 a zero value passes.
    ''' </summary>
    Private Sub CriticarE12(ByRef Tabela As DataTable, ByRef DataTableRel As DataTable, ByVal ArqDataMovimento As String)
        If Tabela.Rows.Count = 0 Then
            'Monta um Dataset com os Erros
            Dim DataRowRel As GDFE_Relatorios.GDFE_relatorioRow = DataTableRel.NewRow
            DataRowRel.obs = "<não identificado>"
            DataRowRel.NomeArquivo = ArquivoCorrente & vbNewLine & "(" & ArqDataMovimento & ")"
            DataRowRel.NroFabricacao = "<não identificado>"
            DataRowRel.modelo = "E12"
            DataRowRel.obs1 = "Registro Inexistente"
            DataRowRel.obs2 = "Registro Inexistente"
            DataTableRel.Rows.Add(DataRowRel)
        Else
            NroFabricacaoCorrente = Tabela.Rows(0)("c2").ToString.Trim

            'número de fabricação
            If NroFabricacaoCorrente.Trim.Length = 0 Then
                'Monta um Dataset com os Erros
                Dim DataRowRel As GDFE_Relatorios.GDFE_relatorioRow = DataTableRel.NewRow
                DataRowRel.obs = Tabela.Rows(0)("SeqRegistro").ToString.Trim
                DataRowRel.NomeArquivo = ArquivoCorrente & vbNewLine & "(" & ArqDataMovimento & ")"
                DataRowRel.NroFabricacao = "<não identificado>"
                DataRowRel.modelo = "E12"
                DataRowRel.obs1 = "2 - Número de fabricação"
                DataRowRel.obs2 = "Conteudo em Branco"
                DataTableRel.Rows.Add(DataRowRel)
            End If

            'Modelo
            If Tabela.Rows(0)("c4").ToString.Trim.Length = 0 Then
                'Monta um Dataset com os Erros
                Dim DataRowRel As GDFE_Relatorios.GDFE_relatorioRow = DataTableRel.NewRow
                DataRowRel.obs = Tabela.Rows(0)("SeqRegistro").ToString.Trim
                DataRowRel.NomeArquivo = ArquivoCorrente & vbNewLine & "(" & ArqDataMovimento & ")"
                DataRowRel.NroFabricacao = NroFabricacaoCorrente
                DataRowRel.modelo = "E12"
                DataRowRel.obs1 = "4 - Modelo"
                DataRowRel.obs2 = "Conteudo Inválido"
                DataTableRel.Rows.Add(DataRowRel)
            End If

            'Numero do Usuário
            If Val(Tabela.Rows(0)("c5").ToString.Replace(",", ".")) = 0 Then
                'Monta um Dataset com os Erros
                Dim DataRowRel As GDFE_Relatorios.GDFE_relatorioRow = DataTableRel.NewRow
                DataRowRel.obs = Tabela.Rows(0)("SeqRegistro").ToString.Trim
                DataRowRel.NomeArquivo = ArquivoCorrente & vbNewLine & "(" & ArqDataMovimento & ")"
                DataRowRel.NroFabricacao = NroFabricacaoCorrente
                DataRowRel.modelo = "E12"
                DataRowRel.obs1 = "5 - Número do usuário"
                DataRowRel.obs2 = "Conteudo Inválido"
                DataTableRel.Rows.Add(DataRowRel)
            End If

            'CRZ
            If Val(Tabela.Rows(0)("c6").ToString.Replace(",", ".")) = 0 Then
                'Monta um Dataset com os Erros
                Dim DataRowRel As GDFE_Relatorios.GDFE_relatorioRow = DataTableRel.NewRow
                DataRowRel.obs = Tabela.Rows(0)("SeqRegistro").ToString.Trim
                DataRowRel.NomeArquivo = ArquivoCorrente & vbNewLine & "(" & ArqDataMovimento & ")"
                DataRowRel.NroFabricacao = NroFabricacaoCorrente
                DataRowRel.modelo = "E12"
                DataRowRel.obs1 = "6 - CRZ"
                DataRowRel.obs2 = "Conteudo Inválido"
                DataTableRel.Rows.Add(DataRowRel)
            End If

            'COO
            If Val(Tabela.Rows(0)("c7").ToString.Replace(",", ".")) = 0 Then
                'Monta um Dataset com os Erros
                Dim DataRowRel As GDFE_Relatorios.GDFE_relatorioRow = DataTableRel.NewRow
                DataRowRel.obs = Tabela.Rows(0)("SeqRegistro").ToString.Trim
                DataRowRel.NomeArquivo = ArquivoCorrente & vbNewLine & "(" & ArqDataMovimento & ")"
                DataRowRel.NroFabricacao = NroFabricacaoCorrente
                DataRowRel.modelo = "E12"
                DataRowRel.obs1 = "7 - COO"
                DataRowRel.obs2 = "Conteudo Inválido"
                DataTableRel.Rows.Add(DataRowRel)
            End If

            'CRO
            If Val(Tabela.Rows(0)("c8").ToString.Replace(",", ".")) = 0 Then
                'Monta um Dataset com os Erros
                Dim DataRowRel As GDFE_Relatorios.GDFE_relatorioRow = DataTableRel.NewRow
                DataRowRel.obs = Tabela.Rows(0)("SeqRegistro").ToString.Trim
                DataRowRel.NomeArquivo = ArquivoCorrente & vbNewLine & "(" & ArqDataMovimento & ")"
                DataRowRel.NroFabricacao = NroFabricacaoCorrente
                DataRowRel.modelo = "E12"
                DataRowRel.obs1 = "8 - CRO"
                DataRowRel.obs2 = "Conteudo Inválido"
                DataTableRel.Rows.Add(DataRowRel)
            End If

            'Data
            Data = Tabela.Rows(0)("c9").ToString.Trim
            If Not IsDate(Data) Then
                'Monta um Dataset com os Erros
                Dim DataRowRel As GDFE_Relatorios.GDFE_relatorioRow = DataTableRel.NewRow
                DataRowRel.obs = Tabela.Rows(0)("SeqRegistro").ToString.Trim
                DataRowRel.NomeArquivo = ArquivoCorrente & vbNewLine & "(" & ArqDataMovimento & ")"
                DataRowRel.NroFabricacao = NroFabricacaoCorrente
                DataRowRel.modelo = "E12"
                DataRowRel.obs1 = "9 - Data do movimento"
                DataRowRel.obs2 = "Data Inválida"
                DataTableRel.Rows.Add(DataRowRel)
            End If

            'Data da Emissao
            Data = Tabela.Rows(0)("c10").ToString.Trim
            If Not IsDate(Data) Then
                'Monta um Dataset com os Erros
                Dim DataRowRel As GDFE_Relatorios.GDFE_relatorioRow = DataTableRel.NewRow
                DataRowRel.obs = Tabela.Rows(0)("SeqRegistro").ToString.Trim
                DataRowRel.NomeArquivo = ArquivoCorrente & vbNewLine & "(" & ArqDataMovimento & ")"
                DataRowRel.NroFabricacao = NroFabricacaoCorrente
                DataRowRel.modelo = "E12"
                DataRowRel.obs1 = "10 - Data de emissão"
                DataRowRel.obs2 = "Data Inválida"
                DataTableRel.Rows.Add(DataRowRel)
            End If

            'Hora da Emissao
            Hora = Tabela.Rows(0)("c11").ToString.Trim
            If Not IsDate(Hora) Then
                'Monta um Dataset com os Erros
                Dim DataRowRel As GDFE_Relatorios.GDFE_relatorioRow = DataTableRel.NewRow
                DataRowRel.obs = Tabela.Rows(0)("SeqRegistro").ToString.Trim
                DataRowRel.NomeArquivo = ArquivoCorrente & vbNewLine & "(" & ArqDataMovimento & ")"
                DataRowRel.NroFabricacao = NroFabricacaoCorrente
                DataRowRel.modelo = "E12"
                DataRowRel.obs1 = "11 - Hora de emissão "
                DataRowRel.obs2 = "Hora Inválida"
                DataTableRel.Rows.Add(DataRowRel)
            End If

            'Venda bruta diária
            If Tabela.Rows(0)("c12").ToString.Trim.Length = 0 Or Not IsNumeric(Tabela.Rows(0)("c12").ToString.Trim) Then
                'Monta um Dataset com os Erros
                Dim DataRowRel As GDFE_Relatorios.GDFE_relatorioRow = DataTableRel.NewRow
                DataRowRel.obs = Tabela.Rows(0)("SeqRegistro").ToString.Trim
                DataRowRel.NomeArquivo = ArquivoCorrente & vbNewLine & "(" & ArqDataMovimento & ")"
                DataRowRel.NroFabricacao = NroFabricacaoCorrente
                DataRowRel.modelo = "E12"
                DataRowRel.obs1 = "12 - Venda Bruta Diária"
                DataRowRel.obs2 = "Conteudo Inválido"
                DataTableRel.Rows.Add(DataRowRel)
            End If

            'Incidencia ISSQN
            If Tabela.Rows(0)("c13").ToString.Trim.Length = 0 Then
                'Monta um Dataset com os Erros
                Dim DataRowRel As GDFE_Relatorios.GDFE_relatorioRow = DataTableRel.NewRow
                DataRowRel.obs = Tabela.Rows(0)("SeqRegistro").ToString.Trim
                DataRowRel.NomeArquivo = ArquivoCorrente & vbNewLine & "(" & ArqDataMovimento & ")"
                DataRowRel.NroFabricacao = NroFabricacaoCorrente
                DataRowRel.modelo = "E12"
                DataRowRel.obs1 = "13 - Incidência de Desconto ISSQN"
                DataRowRel.obs2 = "Conteudo Inválido"
                DataTableRel.Rows.Add(DataRowRel)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Checks only c2 and c4 of the first E13 row; totalizer names are matched against E15 in
    ''' CriticarE13xE14xE15.
    ''' </summary>
    Private Sub CriticarE13(ByRef Tabela As DataTable, ByRef DataTableRel As DataTable, ByVal ArqDataMovimento As String)
        If Tabela.Rows.Count = 0 Then
            'Monta um Dataset com os Erros
            Dim DataRowRel As GDFE_Relatorios.GDFE_relatorioRow = DataTableRel.NewRow
            DataRowRel.obs = "<não identificado>"
            DataRowRel.NomeArquivo = ArquivoCorrente & vbNewLine & "(" & ArqDataMovimento & ")"
            DataRowRel.NroFabricacao = "<não identificado>"
            DataRowRel.modelo = "E13"
            DataRowRel.obs1 = "Registro Inexistente"
            DataRowRel.obs2 = "Registro Inexistente"
            DataTableRel.Rows.Add(DataRowRel)
        Else
            NroFabricacaoCorrente = Tabela.Rows(0)("c2").ToString.Trim

            'número de fabricação
            If NroFabricacaoCorrente.Trim.Length = 0 Then
                'Monta um Dataset com os Erros
                Dim DataRowRel As GDFE_Relatorios.GDFE_relatorioRow = DataTableRel.NewRow
                DataRowRel.obs = Tabela.Rows(0)("SeqRegistro").ToString.Trim
                DataRowRel.NomeArquivo = ArquivoCorrente & vbNewLine & "(" & ArqDataMovimento & ")"
                DataRowRel.NroFabricacao = "<não identificado>"
                DataRowRel.modelo = "E13"
                DataRowRel.obs1 = "2 - Número de fabricação"
                DataRowRel.obs2 = "Conteudo em Branco"
                DataTableRel.Rows.Add(DataRowRel)
            End If

            'Modelo
            If Tabela.Rows(0)("c4").ToString.Trim.Length = 0 Then
                'Monta um Dataset com os Erros
                Dim DataRowRel As GDFE_Relatorios.GDFE_relatorioRow = DataTableRel.NewRow
                DataRowRel.obs = Tabela.Rows(0)("SeqRegistro").ToString.Trim
                DataRowRel.NomeArquivo = ArquivoCorrente & vbNewLine & "(" & ArqDataMovimento & ")"
                DataRowRel.NroFabricacao = NroFabricacaoCorrente
                DataRowRel.modelo = "E13"
                DataRowRel.obs1 = "4 - Modelo"
                DataRowRel.obs2 = "Conteudo Inválido"
                DataTableRel.Rows.Add(DataRowRel)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Checks only c2 and c4 of the first E14 row; coupon subtotals are compared in
    ''' CriticarE13xE14xE15.
    ''' </summary>
    Private Sub CriticarE14(ByRef Tabela As DataTable, ByRef DataTableRel As DataTable, ByVal ArqDataMovimento As String)
        If Tabela.Rows.Count = 0 Then
            'Monta um Dataset com os Erros
            Dim DataRowRel As GDFE_Relatorios.GDFE_relatorioRow = DataTableRel.NewRow
            DataRowRel.obs = "<não identificado>"
            DataRowRel.NomeArquivo = ArquivoCorrente & vbNewLine & "(" & ArqDataMovimento & ")"
            DataRowRel.NroFabricacao = "<não identificado>"
            DataRowRel.modelo = "E14"
            DataRowRel.obs1 = "Registro Inexistente"
            DataRowRel.obs2 = "Registro Inexistente"
            DataTableRel.Rows.Add(DataRowRel)
        Else
            NroFabricacaoCorrente = Tabela.Rows(0)("c2").ToString.Trim

            'número de fabricação
            If NroFabricacaoCorrente.Trim.Length = 0 Then
                'Monta um Dataset com os Erros
                Dim DataRowRel As GDFE_Relatorios.GDFE_relatorioRow = DataTableRel.NewRow
                DataRowRel.obs = Tabela.Rows(0)("SeqRegistro").ToString.Trim
                DataRowRel.NomeArquivo = ArquivoCorrente & vbNewLine & "(" & ArqDataMovimento & ")"
                DataRowRel.NroFabricacao = "<não identificado>"
                DataRowRel.modelo = "E14"
                DataRowRel.obs1 = "2 - Número de fabricação"
                DataRowRel.obs2 = "Conteudo em Branco"
                DataTableRel.Rows.Add(DataRowRel)
            End If

            'Modelo
            If Tabela.Rows(0)("c4").ToString.Trim.Length = 0 Then
                'Monta um Dataset com os Erros
                Dim DataRowRel As GDFE_Relatorios.GDFE_relatorioRow = DataTableRel.NewRow
                DataRowRel.obs = Tabela.Rows(0)("SeqRegistro").ToString.Trim
                DataRowRel.NomeArquivo = ArquivoCorrente & vbNewLine & "(" & ArqDataMovimento & ")"
                DataRowRel.NroFabricacao = NroFabricacaoCorrente
                DataRowRel.modelo = "E14"
                DataRowRel.obs1 = "4 - Modelo"
                DataRowRel.obs2 = "Conteudo Inválido"
                DataTableRel.Rows.Add(DataRowRel)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Cross-checks E15 items against E14 coupons and E13 totalizers. It does nothing when E15 has
    ''' no rows; the caller reports E14 without E15 separately. Rows of one coupon (c6) must be
    ''' adjacent in E15, because coupons are grouped by scanning consecutive rows.
    ''' </summary>
    Private Sub CriticarE13xE14xE15(ByRef E13 As DataTable, ByRef E14 As DataTable, ByRef E15 As DataTable, ByRef DataTableRel As DataTable, ByVal ArqDataMovimento As String)
        If E15.Rows.Count = 0 Then Exit Sub
        ' E15 c2 becomes the fabrication number for all remaining rows of this file, including
        ' those written by CriticarCaracteres.
        NroFabricacaoCorrente = E15.Rows(0)("c2").ToString.Trim

        'número de fabricação
        If NroFabricacaoCorrente.Trim.Length = 0 Then
            'Monta um Dataset com os Erros
            Dim DataRowRel As GDFE_Relatorios.GDFE_relatorioRow = DataTableRel.NewRow
            DataRowRel.obs = E15.Rows(0)("SeqRegistro").ToString.Trim
            DataRowRel.NomeArquivo = ArquivoCorrente & vbNewLine & "(" & ArqDataMovimento & ")"
            DataRowRel.NroFabricacao = "<não identificado>"
            DataRowRel.modelo = "E15"
            DataRowRel.obs1 = "2 - Número de fabricação"
            DataRowRel.obs2 = "Conteudo em Branco"
            DataTableRel.Rows.Add(DataRowRel)
        End If

        'Modelo
        If E15.Rows(0)("c4").ToString.Trim.Length = 0 Then
            'Monta um Dataset com os Erros
            Dim DataRowRel As GDFE_Relatorios.GDFE_relatorioRow = DataTableRel.NewRow
            DataRowRel.obs = E15.Rows(0)("SeqRegistro").ToString.Trim
            DataRowRel.NomeArquivo = ArquivoCorrente & vbNewLine & "(" & ArqDataMovimento & ")"
            DataRowRel.NroFabricacao = NroFabricacaoCorrente
            DataRowRel.modelo = "E15"
            DataRowRel.obs1 = "4 - Modelo"
            DataRowRel.obs2 = "Conteudo Inválido"
            DataTableRel.Rows.Add(DataRowRel)
        End If

        '-------------------------------------------------------------------------------------------------
        'Cria Somatoria de E15 com total por CUPOM/ITEM
        Dim strTotalizador As String
        Dim strCupom As String
        Dim strValor As String
        Dim strCodigo As String
        Dim i, x, crt As Integer

        ' Running total of E15 items whose c18 is not "N". It is declared once, so it accumulates
        ' over all coupons of the file.
        Dim SomatoriaE14 As String
        SomatoriaE14 = ""

        Dim SomatoriaE15 As String
        Dim SubTotalE14 As String

        ' Parallel arrays of totalizer names and their summed values. Slot 0 starts empty and is
        ' never reported, so real entries begin at index 1.
        Dim TotalizadoresParciais(0) As String
        Dim ValorParciais(0) As String

        '----------------------------------------------------------------------------
        'Verifica Identificação repetida em E15
        '----------------------------------------------------------------------------
        Dim Achou As Boolean
        Dim existe As Boolean

        ' Compares every pair of E15 rows once (j > i). The same product code c9, ignoring case,
        ' under different totalizers c17 adds a row naming both SeqRegistro values. Example: rows
        ' 3 and 7 with PLU 123 under totalizers T01 and F1 give obs "3 x 7".
        For i = 0 To E15.Rows.Count - 1
            strTotalizador = E15.Rows(i)("c17").ToString.Trim.ToUpper
            strCodigo = E15.Rows(i)("c9").ToString.Trim.ToUpper
            strCupom = E15.Rows(i)("c6").ToString.Trim

            For j As Integer = i + 1 To E15.Rows.Count - 1
                If E15.Rows(j)("c9").ToString.Trim.ToUpper = strCodigo Then
                    If Not E15.Rows(j)("c17").ToString.Trim.ToUpper = strTotalizador Then
                        Dim DataRowRel As GDFE_Relatorios.GDFE_relatorioRow = DataTableRel.NewRow
                        DataRowRel.obs = E15.Rows(i)("SeqRegistro").ToString.Trim & " x " & E15.Rows(j)("SeqRegistro").ToString.Trim
                        DataRowRel.NomeArquivo = ArquivoCorrente & vbNewLine & "(" & ArqDataMovimento & ")"
                        DataRowRel.NroFabricacao = NroFabricacaoCorrente
                        DataRowRel.modelo = "E15"
                        DataRowRel.obs1 = "c9 - Cód. Produto"
                        DataRowRel.obs2 = "Totaliz. Difer. entre si - PLU: " & strCodigo & " - Cupom: " & strCupom & " x " & E15.Rows(j)("c6").ToString.Trim & " - Totaliz.: " & strTotalizador & " x " & E15.Rows(j)("c17").ToString.Trim.ToUpper
                        DataTableRel.Rows.Add(DataRowRel)
                    End If
                End If
            Next
        Next

        '-----------------------------------------------------------------------------------------
        'CALCULA OS VALORES QUE D E V E R I A M     T E R    S I D O     L A N c A D O S E M E14
        For i = 0 To E15.Rows.Count - 1

            ' i is the first row of a coupon group, and x walks forward while c6 stays the same.
            strCupom = E15.Rows(i)("c6").ToString.Trim
            ' Reset per coupon, unlike SomatoriaE14.
            SomatoriaE15 = ""

            x = i
            Do While strCupom = E15.Rows(x)("c6").ToString.Trim
                strCodigo = E15.Rows(x)("c9").ToString

                'Verifica existencia de caracteres invalidos no PLU (DA)
                If (strCodigo.IndexOf("E") >= 0) Or (strCodigo.IndexOf(",") >= 0) Or (strCodigo.IndexOf(".") >= 0) Or (strCodigo.IndexOf("-") >= 0) Or (strCodigo.IndexOf("+") >= 0) Then
                    ' A PLU containing an uppercase E, a comma, a period, a minus or a plus is
                    ' reported once per offending row. A lowercase e is not detected, because c9
                    ' is not upper-cased here.
                    Dim DataRowRel As GDFE_Relatorios.GDFE_relatorioRow = DataTableRel.NewRow
                    DataRowRel.obs = "<não identificado>"
                    DataRowRel.NomeArquivo = ArquivoCorrente & vbNewLine & "(" & ArqDataMovimento & ")"
                    DataRowRel.NroFabricacao = NroFabricacaoCorrente
                    DataRowRel.modelo = "E15"
                    DataRowRel.obs1 = "c9 - Cód. Produto"
                    DataRowRel.obs2 = "Caracteres Inválidos no PLU: " & strCodigo & " - Cupom: " & strCupom
                    DataTableRel.Rows.Add(DataRowRel)
                End If

                ' strValor holds Val's result as a string and is reparsed below with the comma
                ' replaced.
                strValor = Val(E15.Rows(x)("c16").ToString.Replace(",", "."))
                ' Only a c18 of exactly "N", with no trim and matching case, counts toward the
                ' coupon total and the totalizer sums.
                If (E15.Rows(x)("c18").ToString = "N") Then
                    SomatoriaE15 = Val(SomatoriaE15.Replace(",", ".")) + Val(strValor.Replace(",", "."))

                    strTotalizador = E15.Rows(x)("c17").ToString.Trim.ToUpper
                    existe = False
                    ' Linear search: on a match, Exit For leaves crt at that slot. A blank
                    ' totalizer matches the empty slot 0 and accumulates there.
                    For crt = 0 To UBound(TotalizadoresParciais)
                        If TotalizadoresParciais(crt) = strTotalizador.ToUpper Then
                            existe = True
                            Exit For
                        End If
                    Next
                    ' A new totalizer grows both arrays by one, and crt points to the new last
                    ' slot.
                    If Not existe Then
                        ReDim Preserve TotalizadoresParciais(UBound(TotalizadoresParciais) + 1)
                        ReDim Preserve ValorParciais(UBound(ValorParciais) + 1)
                        crt = UBound(TotalizadoresParciais)
                        TotalizadoresParciais(crt) = ""
                        ValorParciais(crt) = ""
                    End If
                    TotalizadoresParciais(crt) = strTotalizador.Trim.ToUpper
                    ' Example: two "N" items under totalizer F1 worth 3,00 and 4,50 leave the F1
                    ' value at 7.5.
                    ValorParciais(crt) = Val(ValorParciais(crt).Replace(",", ".")) + Val(strValor.Replace(",", "."))

                Else
                    SomatoriaE14 = Val(SomatoriaE14) + Val(strValor)
                End If

                x = x + 1
                ' Stops at the end of the table so Rows(x) is never read past the last row.
                If x = E15.Rows.Count Then Exit Do
            Loop

            'VERIFICA SE OS PRODUTOS LANCADOS EM E14 ESTAO REALMENTE EM E15
            'busca o cupom de E15 em E14
            existe = False
            ' The first E14 row whose c7 equals the coupon is used, and crt then holds its index.
            For j As Integer = 0 To E14.Rows.Count - 1
                If E14.Rows(j)("c7").ToString.Trim = strCupom Then
                    existe = True
                    crt = j
                    Exit For
                End If
            Next

            If Not existe Then
                ' A coupon present in E15 but absent from E14 is reported once for the group.
                Dim DataRowRel As GDFE_Relatorios.GDFE_relatorioRow = DataTableRel.NewRow
                DataRowRel.obs = "<não identificado>"
                DataRowRel.NomeArquivo = ArquivoCorrente & vbNewLine & "(" & ArqDataMovimento & ")"
                DataRowRel.NroFabricacao = NroFabricacaoCorrente
                DataRowRel.modelo = "E14"
                DataRowRel.obs1 = "c7 - Nro. Cupom"
                DataRowRel.obs2 = "Não Localizado em E14 o Nro. do Cupom: " & strCupom & " Existente em E15"
                DataTableRel.Rows.Add(DataRowRel)
            Else
                'valida os valores em E14 x E15 de cada cupom
                SubTotalE14 = Val(E14.Rows(crt)("c9").ToString.Replace(",", "."))
                ' Compares E14 c9 with the coupon's "N" sum. Example: E14 c9 of 25,00 and E15
                ' items of 10,00 and 15,00, both flagged N, match. If the second item had another
                ' c18 flag, the sum would be 10 and a divergence row would be written, unless E14
                ' c15 is "S".
                If Val(SubTotalE14.Replace(",", ".")) = Val(SomatoriaE15.Replace(",", ".")) Then
                Else
                    If Not E14.Rows(crt)("c15").ToString = "S" Then
                        Dim DataRowRel As GDFE_Relatorios.GDFE_relatorioRow = DataTableRel.NewRow
                        DataRowRel.obs = E14.Rows(crt)("SeqRegistro").ToString.Trim
                        DataRowRel.NomeArquivo = ArquivoCorrente & vbNewLine & "(" & ArqDataMovimento & ")"
                        DataRowRel.NroFabricacao = NroFabricacaoCorrente
                        DataRowRel.modelo = "E14"
                        DataRowRel.obs1 = "9 - Sub-Total Documento"
                        DataRowRel.obs2 = "Cupom: " & strCupom & " - Valores Divergentes entre E14: " & Format(Val(SubTotalE14.Replace(",", ".")), "###########0.00") & " e E15: " & Format(Val(SomatoriaE15.Replace(",", ".")), "###########0.00")
                        DataTableRel.Rows.Add(DataRowRel)
                    End If
                End If
            End If

            ' Setting i to the group's last row makes the For increment land on x, the first row
            ' of the next coupon, so each group is processed once.
            i = x - 1
        Next

        '-----------------------------------------------------------------------------------------
        'Se existe Produto que nao totaliza, adiciona como relatorio de erro
        If Not Val(SomatoriaE14.Replace(",", ".")) = 0 Then
            ' A non-zero SomatoriaE14 adds the totalizer name CAN-T, so E13 must then list CAN-T
            ' as well.
            ReDim Preserve TotalizadoresParciais(UBound(TotalizadoresParciais) + 1)
            ReDim Preserve ValorParciais(UBound(ValorParciais) + 1)
            crt = UBound(TotalizadoresParciais)
            TotalizadoresParciais(crt) = "CAN-T"
            ' The sum is stored alongside the name, but only the name is matched below.
            ValorParciais(crt) = Val(SomatoriaE14.Replace(",", "."))
        End If


        '-----------------------------------------------------------------------------------------
        'VERIFICA SE OS TOTALIZADORES PARCIAIS ENCONTRADOS EM E15 FORAM LANCADOS COMO TOTAL
        '-----------------------------------------------------------------------------------------
        For i = 1 To UBound(TotalizadoresParciais)
            ' Each collected totalizer from slot 1 on must appear in E13 c7, compared in upper
            ' case; a missing one adds a row. Only presence decides whether the row is written.
            strValor = ""
            Achou = False
            If Not E13.Rows.Count = 0 Then
                For x = 0 To E13.Rows.Count - 1
                    If E13.Rows(x)("c7").ToString.Trim.ToUpper = TotalizadoresParciais(i) Then
                        strValor = E13.Rows(x)("c8").ToString
                        Achou = True
                        Exit For
                    End If
                Next
            End If
            If Not Achou Then
                Dim DataRowRel As GDFE_Relatorios.GDFE_relatorioRow = DataTableRel.NewRow
                DataRowRel.obs = "<não identificado>"
                DataRowRel.NomeArquivo = ArquivoCorrente & vbNewLine & "(" & ArqDataMovimento & ")"
                DataRowRel.NroFabricacao = NroFabricacaoCorrente
                DataRowRel.modelo = "E13"
                DataRowRel.obs1 = "8 - Valor Totalizadores Parciais"
                DataRowRel.obs2 = "Não Localizado em E13 o Totalizador: " & TotalizadoresParciais(i) & " Existente em E15"
                DataTableRel.Rows.Add(DataRowRel)
            End If
        Next
    End Sub

    'Verifica os arquivos q serao validados do diretorio selecionado e passa eles para o listview2
    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        ' Rebuilds ListView1 from the chosen folder. A blank path or an unreadable folder leaves
        ' it empty without a message; errors while listing are shown in a message box.
        FormatListView(ListView1)

        Dim Arquivo As String
        Dim Nome As String
        Dim Arqs() As String
        Dim Item As ListViewItem
        Dim Arqs2() As String

        If txtPathCaixaEntrada.Text.Trim.Length = 0 Then Exit Sub

        Try
            Arqs = Directory.GetFiles(txtPathCaixaEntrada.Text)
        Catch ex As Exception
            Exit Sub
        End Try

        Try
            'EXIBE SOMENTE OS ARQUIVOS Q N ESTAO NA LISTA2
            For i = 0 To UBound(Arqs)
                Arquivo = Arqs(i)
                ' Name, the part after the last backslash, is what the filter judges; the full
                ' path stays the item text.
                Arqs2 = Split(Arquivo, "\")
                Nome = Arqs2(UBound(Arqs2))

                'Se o filtro estiver ativado, apenas exibe na tela os arquivos  q obedecerem ao critério da SEFAZ
                If chkAtivarFiltro.Checked Then
                    ' With the filter on, only names accepted by Funcoes.ArquivoPassouNoFiltro are
                    ' listed.
                    If Not Funcoes.ArquivoPassouNoFiltro(Nome) Then
                        Continue For
                    End If
                End If

                ' Files already chosen are skipped by an exact, case-sensitive comparison of full
                ' paths, so a file never shows in both lists.
                For j As Integer = 0 To ListView2.Items.Count - 1
                    If ListView2.Items(j).Text = Arquivo Then GoTo Final
                Next

                Dim ArquivoInfo As New FileInfo(Arquivo)
                Item = ListView1.Items.Add(ArquivoInfo.FullName)
                ' Size in KB is rounded by CInt, which uses banker's rounding: 1536 bytes (1.5)
                ' show as 2 KB and 2560 bytes (2.5) also show as 2 KB. Format adds the culture's
                ' thousands separator.
                Item.SubItems.Add(Format(CInt(ArquivoInfo.Length / 1024), "###,##0") & " KB")
                ' The date is stored as text in the current culture's format.
                Item.SubItems.Add(ArquivoInfo.LastWriteTime)
Final:
            Next
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        End Try
    End Sub
End Class
