' Lets the user edit the equipment list of the Cx. Entrada given by Identificacao and, for one
' saved equipment, its totalizers. Load calls CarregaGrid, which declares DataGridView1's columns,
' fills them through CaixaEntrada and styles them. btnTotalizadores widens the form, disables
' DataGridView1 and ToolStrip1 and fills DataGridView2 for the current row's NroFabricacao.
' CellValidating handlers on both grids enforce each column's length and format and write
' normalized values back into the cells. Both save buttons count rows, ask for confirmation and
' pass the whole grid to CaixaEntrada. Cancel or a totalizer save reruns Load, which returns to
' the narrow equipment view.
Imports MideFen
Public Class frm02E

    ''' <summary>
    ''' Used only by DataGridView2_CellValidating. A CST cell is accepted only when
    ''' ValidaSituacaoTributaria returns True for the tax name ("ICMS", "PIS" or "COFINS") and the
    ''' typed code.
    ''' </summary>
    Private Funcoes As New TORROREXMonitorFuncoes()
    ''' <summary>
    ''' Identificacao and RazaoSocial must be set by whoever opens the form, before it loads. Load
    ''' shows both in lblIdentificacao, and every CaixaEntrada built here is given Identificacao
    ''' before any read or write.
    ''' </summary>
    Public Identificacao As String = ""
    Public RazaoSocial As String = ""

    ''' <summary>
    ''' Load is also rerun by btnCancel and after a successful totalizer save, so it must stay
    ''' repeatable. It resets the caption, disables btnTotalizadores until RowEnter lands on an
    ''' existing row, and rebuilds the equipment grid.
    ''' </summary>
    Private Sub frm02_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblIdentificacao.Text = "Cx. Entrada: " + Identificacao + "-" + RazaoSocial
        btnTotalizadores.Enabled = False
        Me.CarregaGrid()
    End Sub

    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Rebuilds the equipment view from scratch in three phases: declare the columns with their
    ''' DataPropertyName, let PopulaGridEquipamentos fill DataGridView1, then apply widths,
    ''' alignment, placeholders and sort modes by column name. The names given in Columns.Add are
    ''' the keys used by that styling, by CellValidating and by the save count, so renaming a column
    ''' means changing all of those places.
    ''' </summary>
    Private Sub CarregaGrid()
        Dim clsA As CaixaEntrada
        Dim combo As ComboItem

        ' Returns to the narrow equipment layout and re-enables the controls that
        ' btnTotalizadores_Click disables. Because of this, any call to CarregaGrid also leaves
        ' totalizer mode (width 990).
        Me.Width = 655
        ToolStrip1.Enabled = True
        DataGridView1.Enabled = True

        ' Clearing first keeps repeated calls from stacking a second set of columns on the grid.
        DataGridView1.Columns.Clear()

        ' NroFabricacao
        DataGridView1.Columns.Add("NroFabricacao", "Nro. Fabricacao")
        ' DataPropertyName ties the column to the field of the same name in a bound data source.
        ' If PopulaGridEquipamentos binds one, the loaded values land in these predeclared
        ' columns.
        DataGridView1.Columns.Item("NroFabricacao").DataPropertyName = "NroFabricacao"

        ' Código no PDV - Codigo da Loja
        DataGridView1.Columns.Add("CodigoLocal", "Identif. Local (PDV)")
        DataGridView1.Columns.Item("CodigoLocal").DataPropertyName = "CodigoLocal"

        ' Desativada
        Dim dgcolAtivo As New DataGridViewCheckBoxColumn
        dgcolAtivo.Name = "Ativo"
        dgcolAtivo.HeaderText = "Desativada"
        DataGridView1.Columns.Add(dgcolAtivo)
        DataGridView1.Columns.Item("Ativo").DataPropertyName = "Ativo"

        ' Código Nacional ECF
        DataGridView1.Columns.Add("CodigoNacionalECF", "Código Nacional ECF")
        DataGridView1.Columns.Item("CodigoNacionalECF").DataPropertyName = "CodigoNacionalECF"

        ' Número de Série da MF do ECF
        DataGridView1.Columns.Add("NroSerieMFD", "Nr. Série Memoria da MFD")
        DataGridView1.Columns.Item("NroSerieMFD").DataPropertyName = "NroSerieMFD"

        ' Lacre Externo 1
        DataGridView1.Columns.Add("LacreExterno1", "Lacre Externo 1")
        DataGridView1.Columns.Item("LacreExterno1").DataPropertyName = "LacreExterno1"

        ' Lacre Externo 2
        DataGridView1.Columns.Add("LacreExterno2", "Lacre Externo 2")
        DataGridView1.Columns.Item("LacreExterno2").DataPropertyName = "LacreExterno2"

        ' Lacre Externo 3
        DataGridView1.Columns.Add("LacreExterno3", "Lacre Externo 3")
        DataGridView1.Columns.Item("LacreExterno3").DataPropertyName = "LacreExterno3"

        ' Lacre Externo 4
        DataGridView1.Columns.Add("LacreExterno4", "Lacre Externo 4")
        DataGridView1.Columns.Item("LacreExterno4").DataPropertyName = "LacreExterno4"

        ' Dispositivo de Proteção ao SB
        Dim dgcolTipoProtecaoSB As New DataGridViewComboBoxColumn
        combo = New ComboItem()
        combo.add("1-Etiqueta", "1")
        combo.add("2-Lacre", "2")
        combo.BindComboBoxCell(dgcolTipoProtecaoSB)
        dgcolTipoProtecaoSB.Name = "TipoProtecaoSB"
        dgcolTipoProtecaoSB.HeaderText = "Dispositivo Proteção"
        dgcolTipoProtecaoSB.DisplayMember = "getText"
        dgcolTipoProtecaoSB.ValueMember = "getValue"
        dgcolTipoProtecaoSB.DataPropertyName = "TipoProtecaoSB"
        DataGridView1.Columns.Add(dgcolTipoProtecaoSB)
        DataGridView1.Columns.Item("TipoProtecaoSB").DataPropertyName = "TipoProtecaoSB"

        ' Nro Dispositivo de Proteção ao SB
        DataGridView1.Columns.Add("NroProtecaoSB", "Nr. Dispositivo Proteção do SB")
        DataGridView1.Columns.Item("NroProtecaoSB").DataPropertyName = "NroProtecaoSB"

        ' MFD
        Dim dgcolMfd As New DataGridViewCheckBoxColumn
        dgcolMfd.Name = "MFD"
        dgcolMfd.HeaderText = "MFD"
        DataGridView1.Columns.Add(dgcolMfd)
        DataGridView1.Columns.Item("MFD").DataPropertyName = "MFD"

        ' Nro Lacre do PC Fiscal
        DataGridView1.Columns.Add("LacreMFD", "Lacre no Dispositivo da MFD")
        DataGridView1.Columns.Item("LacreMFD").DataPropertyName = "LacreMFD"

        ' Carrega os Dados
        clsA = New CaixaEntrada(My.Settings.ConnectionStringDB2, My.Settings.ConnectionStringDB)
        clsA.Identificacao = Identificacao
        clsA.PopulaGridEquipamentos(DataGridView1)

        ' Configura o Grid
        'NroFabricacao
        DataGridView1.Columns.Item("NroFabricacao").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns.Item("NroFabricacao").Width = 150
        DataGridView1.Columns.Item("NroFabricacao").DefaultCellStyle.Format = ""
        DataGridView1.Columns.Item("NroFabricacao").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        ' Each column is set ReadOnly False and the grid itself is set ReadOnly False, so every
        ' equipment field is editable. Length and format limits are enforced only in
        ' CellValidating.
        DataGridView1.Columns.Item("NroFabricacao").ReadOnly = False

        'Código no PDV - Codigo da Loja
        DataGridView1.Columns.Item("CodigoLocal").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns.Item("CodigoLocal").Width = 105
        DataGridView1.Columns.Item("CodigoLocal").DefaultCellStyle.Format = ""
        DataGridView1.Columns.Item("CodigoLocal").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridView1.Columns.Item("CodigoLocal").ReadOnly = False
        DataGridView1.Columns.Item("CodigoLocal").SortMode = DataGridViewColumnSortMode.NotSortable
        DataGridView1.Columns.Item("CodigoLocal").SortMode = DataGridViewColumnSortMode.NotSortable

        ' Desativada
        DataGridView1.Columns.Item("Ativo").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns.Item("Ativo").Width = 65
        DataGridView1.Columns.Item("Ativo").DefaultCellStyle.Format = ""
        DataGridView1.Columns.Item("Ativo").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns.Item("Ativo").ReadOnly = False
        ' NullValue is what an empty cell displays. False keeps an empty Ativo checkbox unchecked.
        ' The "" set on the text columns below overrides the grid-wide "<digite>" placeholder, so
        ' only NroFabricacao and CodigoLocal show "<digite>" when blank.
        DataGridView1.Columns.Item("Ativo").DefaultCellStyle.NullValue = False
        DataGridView1.Columns.Item("Ativo").SortMode = DataGridViewColumnSortMode.NotSortable

        ' Código Nacional ECF
        DataGridView1.Columns.Item("CodigoNacionalECF").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns.Item("CodigoNacionalECF").Width = 85
        DataGridView1.Columns.Item("CodigoNacionalECF").DefaultCellStyle.Format = ""
        DataGridView1.Columns.Item("CodigoNacionalECF").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridView1.Columns.Item("CodigoNacionalECF").ReadOnly = False
        DataGridView1.Columns.Item("CodigoNacionalECF").DefaultCellStyle.NullValue = ""
        DataGridView1.Columns.Item("CodigoNacionalECF").SortMode = DataGridViewColumnSortMode.NotSortable

        ' Número de Série da MF do ECF
        DataGridView1.Columns.Item("NroSerieMFD").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns.Item("NroSerieMFD").Width = 160
        DataGridView1.Columns.Item("NroSerieMFD").DefaultCellStyle.Format = ""
        DataGridView1.Columns.Item("NroSerieMFD").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridView1.Columns.Item("NroSerieMFD").ReadOnly = False
        DataGridView1.Columns.Item("NroSerieMFD").DefaultCellStyle.NullValue = ""
        DataGridView1.Columns.Item("NroSerieMFD").SortMode = DataGridViewColumnSortMode.NotSortable

        ' Lacre Externo 1
        DataGridView1.Columns.Item("LacreExterno1").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns.Item("LacreExterno1").Width = 100
        DataGridView1.Columns.Item("LacreExterno1").DefaultCellStyle.Format = ""
        DataGridView1.Columns.Item("LacreExterno1").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridView1.Columns.Item("LacreExterno1").ReadOnly = False
        DataGridView1.Columns.Item("LacreExterno1").DefaultCellStyle.NullValue = ""
        DataGridView1.Columns.Item("LacreExterno1").SortMode = DataGridViewColumnSortMode.NotSortable

        ' Lacre Externo 2
        DataGridView1.Columns.Item("LacreExterno2").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns.Item("LacreExterno2").Width = 100
        DataGridView1.Columns.Item("LacreExterno2").DefaultCellStyle.Format = ""
        DataGridView1.Columns.Item("LacreExterno2").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridView1.Columns.Item("LacreExterno2").ReadOnly = False
        DataGridView1.Columns.Item("LacreExterno2").DefaultCellStyle.NullValue = ""
        DataGridView1.Columns.Item("LacreExterno2").SortMode = DataGridViewColumnSortMode.NotSortable

        ' Lacre Externo 3
        DataGridView1.Columns.Item("LacreExterno3").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns.Item("LacreExterno3").Width = 100
        DataGridView1.Columns.Item("LacreExterno3").DefaultCellStyle.Format = ""
        DataGridView1.Columns.Item("LacreExterno3").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridView1.Columns.Item("LacreExterno3").ReadOnly = False
        DataGridView1.Columns.Item("LacreExterno3").DefaultCellStyle.NullValue = ""
        DataGridView1.Columns.Item("LacreExterno3").SortMode = DataGridViewColumnSortMode.NotSortable

        ' Lacre Externo 4
        DataGridView1.Columns.Item("LacreExterno4").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns.Item("LacreExterno4").Width = 100
        DataGridView1.Columns.Item("LacreExterno4").DefaultCellStyle.Format = ""
        DataGridView1.Columns.Item("LacreExterno4").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridView1.Columns.Item("LacreExterno4").ReadOnly = False
        DataGridView1.Columns.Item("LacreExterno4").DefaultCellStyle.NullValue = ""
        DataGridView1.Columns.Item("LacreExterno4").SortMode = DataGridViewColumnSortMode.NotSortable

        ' Dispositivo de Proteção
        DataGridView1.Columns.Item("TipoProtecaoSB").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns.Item("TipoProtecaoSB").Width = 80
        DataGridView1.Columns.Item("TipoProtecaoSB").DefaultCellStyle.Format = ""
        DataGridView1.Columns.Item("TipoProtecaoSB").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridView1.Columns.Item("TipoProtecaoSB").ReadOnly = False
        ' This column's NullValue is the Boolean False, so an empty combo cell's inherited
        ' NullValue converts to the text "False". CellValidating skips text equal to that, so the
        ' placeholder is never cut down to its first letter and stored.
        DataGridView1.Columns.Item("TipoProtecaoSB").DefaultCellStyle.NullValue = False
        DataGridView1.Columns.Item("TipoProtecaoSB").SortMode = DataGridViewColumnSortMode.NotSortable

        'Nro de Proteção do SB
        DataGridView1.Columns.Item("NroProtecaoSB").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns.Item("NroProtecaoSB").Width = 100
        DataGridView1.Columns.Item("NroProtecaoSB").DefaultCellStyle.Format = ""
        DataGridView1.Columns.Item("NroProtecaoSB").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridView1.Columns.Item("NroProtecaoSB").ReadOnly = False
        DataGridView1.Columns.Item("NroProtecaoSB").DefaultCellStyle.NullValue = ""
        DataGridView1.Columns.Item("NroProtecaoSB").SortMode = DataGridViewColumnSortMode.NotSortable

        ' MFD
        DataGridView1.Columns.Item("MFD").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns.Item("MFD").Width = 40
        DataGridView1.Columns.Item("MFD").DefaultCellStyle.Format = ""
        DataGridView1.Columns.Item("MFD").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns.Item("MFD").ReadOnly = False
        DataGridView1.Columns.Item("MFD").DefaultCellStyle.NullValue = False
        DataGridView1.Columns.Item("MFD").SortMode = DataGridViewColumnSortMode.NotSortable

        ' Lacre do ProCAF
        DataGridView1.Columns.Item("LacreMFD").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns.Item("LacreMFD").Width = 100
        DataGridView1.Columns.Item("LacreMFD").DefaultCellStyle.Format = ""
        DataGridView1.Columns.Item("LacreMFD").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridView1.Columns.Item("LacreMFD").ReadOnly = False
        DataGridView1.Columns.Item("LacreMFD").DefaultCellStyle.NullValue = ""
        DataGridView1.Columns.Item("LacreMFD").SortMode = DataGridViewColumnSortMode.NotSortable

        ' Linha
        DataGridView1.DefaultCellStyle.NullValue = "<digite>"
        DataGridView1.DefaultCellStyle.WrapMode = DataGridViewTriState.[False]
        ' Users can add rows through the new-row line but cannot delete rows with the Delete key.
        ' Deletion goes through ToolStripButton1, which asks for confirmation first.
        DataGridView1.AllowUserToAddRows = True
        DataGridView1.AllowUserToDeleteRows = False
        DataGridView1.AllowUserToResizeColumns = False
        DataGridView1.AllowUserToResizeRows = True
        Dim alternatingCellStyle As New DataGridViewCellStyle
        alternatingCellStyle.BackColor = Color.FromArgb(216, 228, 248)
        DataGridView1.AlternatingRowsDefaultCellStyle = alternatingCellStyle
        ' With single-cell selection, CurrentRow is the row of the focused cell. btnTotalizadores
        ' and btnSalvarTotalizadores both read that row as the chosen equipment.
        DataGridView1.MultiSelect = False
        DataGridView1.ReadOnly = False
        DataGridView1.SelectionMode = DataGridViewSelectionMode.CellSelect
        DataGridView1.RowHeadersVisible = False
    End Sub

    ''' <summary>
    ''' Saves the whole equipment grid. It refuses while a cell is being edited, requires at least
    ''' one counted row and asks for confirmation. It then hands DataGridView1 and the trimmed
    ''' lblInterventor text to AtualizaEquipamentos and, on True, rebuilds the grid so it shows what
    ''' was stored.
    ''' </summary>
    Private Sub btnSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalvar.Click
        Dim clsA As CaixaEntrada
        Dim nCount As Integer
        ' Text in an open editor is not yet in the cell's Value, so a save now would read the old
        ' value. The user has to leave the cell first.
        If DataGridView1.IsCurrentCellInEditMode = True Then
            MsgBox("Ainda está em Modo de Edição a Informação: " & DataGridView1.CurrentCell.Value, MsgBoxStyle.Information, "MENSAGEM")
        Else
            ' Verifica a Quantidade de Linhas Não Vazias
            nCount = 0
            ' A row counts when NroFabricacao is not DBNull, CodigoLocal is neither Nothing nor
            ' DBNull, and Ativo is not Nothing. The count only decides whether there is anything
            ' to save; it does not filter which rows are sent.
            For i As Integer = 0 To DataGridView1.Rows.Count - 1 Step 1
                If Not IsDBNull(DataGridView1.Rows(i).Cells("NroFabricacao").Value) And DataGridView1.Rows(i).Cells("CodigoLocal").Value IsNot Nothing Then
                    If Not IsDBNull(DataGridView1.Rows(i).Cells("CodigoLocal").Value) And DataGridView1.Rows(i).Cells("Ativo").Value IsNot Nothing Then
                        nCount += 1
                    End If
                End If
            Next
            If nCount = 0 Then
                MsgBox("Não Há Equipamento(s) Informado(s) Para Salvar!", MsgBoxStyle.Information, "MENSAGEM")
                Exit Sub
            End If

            ' Grava
            If MsgBox("Deseja Salvar os Registros?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "MENSAGEM") = MsgBoxResult.No Then
                Exit Sub
            End If

            clsA = New CaixaEntrada(My.Settings.ConnectionStringDB2, My.Settings.ConnectionStringDB)
            clsA.Identificacao = Identificacao
            ' AtualizaEquipamentos receives the grid itself, so which rows get written is decided
            ' inside that call. Only its Boolean result is checked here.
            If clsA.AtualizaEquipamentos(DataGridView1, lblInterventor.Text.Trim()) = False Then
                MsgBox("Atualização Não Efetuada!", MsgBoxStyle.Information, "MENSAGEM")
            Else
                MsgBox("Atualização Feita Com Sucesso!", MsgBoxStyle.Information, "MENSAGEM")
                Me.CarregaGrid()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Removes the current row from the grid after a confirmation whose default button is No. The
    ''' new-row line is skipped because the grid cannot remove an uncommitted new row. No
    ''' CaixaEntrada call is made here, so only the grid changes.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Dim row As DataGridViewRow = DataGridView1.CurrentRow

        If Not row.IsNewRow Then
            If MsgBox("Excluir Linha?", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, "MENSAGEM") = MsgBoxResult.Yes Then
                DataGridView1.Rows.Remove(row)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Switches to totalizer mode for the current equipment row. Cells(0) is NroFabricacao because
    ''' it is the first column CarregaGrid adds. The equipment must already exist for this
    ''' Identificacao, so a number typed but not yet saved is refused before anything on screen
    ''' changes.
    ''' </summary>
    Private Sub btnTotalizadores_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTotalizadores.Click
        Dim clsA As CaixaEntrada

        If DataGridView1.IsCurrentCellInEditMode = True Then
            MsgBox("Ainda está em Modo de Edição a Informação: " & DataGridView1.CurrentCell.Value, MsgBoxStyle.Information, "MENSAGEM")
        End If

        ' Verifica se Equipamento Está Cadastrado
        clsA = New CaixaEntrada(My.Settings.ConnectionStringDB2, My.Settings.ConnectionStringDB)
        clsA.Identificacao = Identificacao
        clsA.NroFabricacao = DataGridView1.CurrentRow.Cells(0).Value
        If clsA.ExisteEquipamento() = False Then
            MsgBox("Nro de Fabricação Ainda Não Salvo Para Esta Caixa de Entrada!", MsgBoxStyle.Information, "MENSAGEM")
            Exit Sub
        End If

        ' Caso Esteja visualiza os Totalizadores
        Width = 990
        ToolStrip1.Enabled = False
        DataGridView1.Enabled = False
        ' The columns are cleared so that PopulaGridTotalizadores supplies them. The styling below
        ' looks them up by name (Totalizador, TotalizadorSPED, CFOP, CST, Aliquota, CSTPIS,
        ' AliqPIS, CSTCOFINS, AliqCOFINS), so that call must produce those names.
        DataGridView2.Columns.Clear()

        ' Carrega os Dados
        clsA.PopulaGridTotalizadores(DataGridView2)

        ' Configura o Grid
        'Totalizador ECF
        DataGridView2.Columns.Item("Totalizador").HeaderText = "Totaliz ECF"
        DataGridView2.Columns.Item("Totalizador").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView2.Columns.Item("Totalizador").DefaultCellStyle.Format = ""
        DataGridView2.Columns.Item("Totalizador").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridView2.Columns.Item("Totalizador").ReadOnly = False

        'Totalizador SPED
        DataGridView2.Columns.Item("TotalizadorSPED").HeaderText = "Totaliz SPED"
        DataGridView2.Columns.Item("TotalizadorSPED").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView2.Columns.Item("TotalizadorSPED").DefaultCellStyle.Format = ""
        DataGridView2.Columns.Item("TotalizadorSPED").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridView2.Columns.Item("TotalizadorSPED").ReadOnly = False

        'CFOP
        DataGridView2.Columns.Item("CFOP").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView2.Columns.Item("CFOP").DefaultCellStyle.Format = ""
        DataGridView2.Columns.Item("CFOP").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView2.Columns.Item("CFOP").ReadOnly = False

        'CST ICMS
        DataGridView2.Columns.Item("CST").HeaderText = "CST ICMS"
        DataGridView2.Columns.Item("CST").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView2.Columns.Item("CST").DefaultCellStyle.Format = ""
        DataGridView2.Columns.Item("CST").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView2.Columns.Item("CST").ReadOnly = False

        'Aliquota ICMS
        DataGridView2.Columns.Item("Aliquota").HeaderText = "% ICMS"
        DataGridView2.Columns.Item("Aliquota").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        ' The "00.00" format shows at least two integer digits and exactly two decimals, using the
        ' current culture's decimal separator. For example, 7 shows as 07.00 and 12.5 as 12.50.
        DataGridView2.Columns.Item("Aliquota").DefaultCellStyle.Format = "00.00"
        DataGridView2.Columns.Item("Aliquota").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView2.Columns.Item("Aliquota").ReadOnly = False

        'CST PIS
        DataGridView2.Columns.Item("CSTPIS").HeaderText = "CST PIS"
        DataGridView2.Columns.Item("CSTPIS").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView2.Columns.Item("CSTPIS").DefaultCellStyle.Format = ""
        DataGridView2.Columns.Item("CSTPIS").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView2.Columns.Item("CSTPIS").ReadOnly = False

        'Aliquota PIS
        DataGridView2.Columns.Item("AliqPIS").HeaderText = "% PIS"
        DataGridView2.Columns.Item("AliqPIS").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView2.Columns.Item("AliqPIS").DefaultCellStyle.Format = "00.00"
        DataGridView2.Columns.Item("AliqPIS").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView2.Columns.Item("AliqPIS").ReadOnly = False

        'CST COFINS
        DataGridView2.Columns.Item("CSTCOFINS").HeaderText = "CST COFINS"
        DataGridView2.Columns.Item("CSTCOFINS").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView2.Columns.Item("CSTCOFINS").DefaultCellStyle.Format = ""
        DataGridView2.Columns.Item("CSTCOFINS").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView2.Columns.Item("CSTCOFINS").ReadOnly = False

        'Aliquota COFINS
        DataGridView2.Columns.Item("AliqCOFINS").HeaderText = "% COFINS"
        DataGridView2.Columns.Item("AliqCOFINS").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView2.Columns.Item("AliqCOFINS").DefaultCellStyle.Format = "00.00"
        DataGridView2.Columns.Item("AliqCOFINS").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView2.Columns.Item("AliqCOFINS").ReadOnly = False

        ' Linha
        DataGridView2.DefaultCellStyle.NullValue = "<digite>"
        ' Freezing the first column keeps Totalizador visible while the user scrolls across the
        ' tax columns.
        DataGridView2.Columns(0).Frozen = True
        ' Each column, the last one included, sizes itself to the content of the rows currently on
        ' screen.
        For i As Integer = 0 To DataGridView2.ColumnCount - 1 Step 1
            If i = DataGridView2.ColumnCount - 1 Then
                DataGridView2.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            Else
                DataGridView2.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            End If
        Next
        DataGridView2.DefaultCellStyle.WrapMode = DataGridViewTriState.[False]
        ' Unlike DataGridView1, totalizer rows can be deleted with the Delete key and columns can
        ' be resized by the user.
        DataGridView2.AllowUserToAddRows = True
        DataGridView2.AllowUserToDeleteRows = True
        DataGridView2.AllowUserToResizeColumns = True
        DataGridView2.AllowUserToResizeRows = False
        Dim alternatingCellStyle As New DataGridViewCellStyle
        alternatingCellStyle.BackColor = Color.FromArgb(216, 228, 248)
        DataGridView2.AlternatingRowsDefaultCellStyle = alternatingCellStyle
        DataGridView2.MultiSelect = False
        DataGridView2.ReadOnly = False
        ' Full-row selection highlights the whole totalizer being edited.
        DataGridView2.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DataGridView2.RowHeadersVisible = False
    End Sub

    ''' <summary>
    ''' Discards the current view by rerunning Load. DataGridView1 is rebuilt and refilled through
    ''' CaixaEntrada, the width goes back to 655, and DataGridView1 and ToolStrip1 are re-enabled,
    ''' which leaves totalizer mode if it was active.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Call frm02_Load(sender, e)
    End Sub

    ''' <summary>
    ''' Handling DataError stops the grid from showing its default error dialog when a cell value
    ''' cannot be formatted or parsed. One such case is a value missing from the TipoProtecaoSB
    ''' list.
    ''' </summary>
    Private Sub DataGridView1_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError
        Try
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The new-row line has nothing saved yet, so btnTotalizadores is enabled only on existing
    ''' rows. An existing row can still be unsaved, which btnTotalizadores_Click checks through
    ''' ExisteEquipamento.
    ''' </summary>
    Private Sub DataGridView1_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.RowEnter
        If Not DataGridView1.Rows(e.RowIndex).IsNewRow Then
            btnTotalizadores.Enabled = True
        Else
            btnTotalizadores.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Checks the value being committed in an equipment cell, by column name. Each rule either sets
    ''' the row's ErrorText and cancels, which keeps focus and the editor in the cell, or writes the
    ''' normalized value back to the cell. The shared exit at FinalCellValidating then shows and
    ''' clears the error, or refreshes the editor so it displays the normalized value.
    ''' </summary>
    Private Sub DataGridView1_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DataGridView1.CellValidating
        ' Rules run only while the cell is in edit mode, so moving through cells without typing
        ' skips every check.
        If DataGridView1.IsCurrentCellInEditMode = False Then
            Exit Sub
        End If

        If DataGridView1.Columns(e.ColumnIndex).Name = "NroFabricacao" Then
            ' NroFabricacao is the only required equipment field and must be 1 to 20 characters.
            ' It is stored upper-case: "ab12" becomes "AB12".
            If String.IsNullOrEmpty(e.FormattedValue.ToString()) = True Then
                DataGridView1.Rows(e.RowIndex).ErrorText = "Nro de Fabricacao Inválido"
                e.Cancel = True
                GoTo FinalCellValidating
            End If

            If e.FormattedValue.ToString().Length > 20 Then
                DataGridView1.Rows(e.RowIndex).ErrorText = "Nro de Fabricacao Deve Ter No Máximo 20 Caracteres"
                e.Cancel = True
                GoTo FinalCellValidating
            Else
                DataGridView1.Rows(e.RowIndex).Cells("NroFabricacao").Value = e.FormattedValue.ToString().ToUpper()
            End If

        ElseIf DataGridView1.Columns(e.ColumnIndex).Name = "CodigoLocal" Then
            ' CodigoLocal may be empty; only its length (at most 10) is checked before it is
            ' stored upper-case.
            If e.FormattedValue.ToString().Length > 10 Then
                DataGridView1.Rows(e.RowIndex).ErrorText = "Identif. Local (PDV) Deve Ter No Máximo 10 Caracteres"
                e.Cancel = True
                GoTo FinalCellValidating
            Else
                DataGridView1.Rows(e.RowIndex).Cells("CodigoLocal").Value = e.FormattedValue.ToString().ToUpper()
            End If

        ElseIf DataGridView1.Columns(e.ColumnIndex).Name = "Ativo" Then
            ' For checkbox columns the formatted value is the checkbox state, which is stored as
            ' is.
            DataGridView1.Rows(e.RowIndex).Cells("Ativo").Value = e.FormattedValue

        ElseIf DataGridView1.Columns(e.ColumnIndex).Name = "CodigoNacionalECF" Then
            ' CodigoNacionalECF is limited to 6 characters and stored upper-case. The message is
            ' built from the column's header text.
            If e.FormattedValue.ToString().Length > 6 Then
                DataGridView1.Rows(e.RowIndex).ErrorText = DataGridView1.Columns(e.ColumnIndex).HeaderText + " Deve Ter No Máximo 6 Caracteres!"
                e.Cancel = True
                GoTo FinalCellValidating
            Else
                DataGridView1.Rows(e.RowIndex).Cells("CodigoNacionalECF").Value = e.FormattedValue.ToString().ToUpper()
            End If

        ElseIf DataGridView1.Columns(e.ColumnIndex).Name = "NroSerieMFD" Then
            If e.FormattedValue.ToString().Length > 20 Then
                DataGridView1.Rows(e.RowIndex).ErrorText = DataGridView1.Columns(e.ColumnIndex).HeaderText + " Deve Ter No Máximo 20 Caracteres!"
                e.Cancel = True
                GoTo FinalCellValidating
            Else
                DataGridView1.Rows(e.RowIndex).Cells("NroSerieMFD").Value = e.FormattedValue.ToString().ToUpper()
            End If

        ElseIf DataGridView1.Columns(e.ColumnIndex).Name = "LacreExterno1" Then
            ' All four external seal columns follow the same rule: at most 12 characters, stored
            ' upper-case.
            If e.FormattedValue.ToString().Length > 12 Then
                DataGridView1.Rows(e.RowIndex).ErrorText = DataGridView1.Columns(e.ColumnIndex).HeaderText + " Deve Ter No Máximo 12 Caracteres!"
                e.Cancel = True
                GoTo FinalCellValidating
            Else
                DataGridView1.Rows(e.RowIndex).Cells("LacreExterno1").Value = e.FormattedValue.ToString().ToUpper()
            End If

        ElseIf DataGridView1.Columns(e.ColumnIndex).Name = "LacreExterno2" Then
            If e.FormattedValue.ToString().Length > 12 Then
                DataGridView1.Rows(e.RowIndex).ErrorText = DataGridView1.Columns(e.ColumnIndex).HeaderText + " Deve Ter No Máximo 12 Caracteres!"
                e.Cancel = True
                GoTo FinalCellValidating
            Else
                DataGridView1.Rows(e.RowIndex).Cells("LacreExterno2").Value = e.FormattedValue.ToString().ToUpper()
            End If

        ElseIf DataGridView1.Columns(e.ColumnIndex).Name = "LacreExterno3" Then
            If e.FormattedValue.ToString().Length > 12 Then
                DataGridView1.Rows(e.RowIndex).ErrorText = DataGridView1.Columns(e.ColumnIndex).HeaderText + " Deve Ter No Máximo 12 Caracteres!"
                e.Cancel = True
                GoTo FinalCellValidating
            Else
                DataGridView1.Rows(e.RowIndex).Cells("LacreExterno3").Value = e.FormattedValue.ToString().ToUpper()
            End If

        ElseIf DataGridView1.Columns(e.ColumnIndex).Name = "LacreExterno4" Then
            If e.FormattedValue.ToString().Length > 12 Then
                DataGridView1.Rows(e.RowIndex).ErrorText = DataGridView1.Columns(e.ColumnIndex).HeaderText + " Deve Ter No Máximo 12 Caracteres!"
                e.Cancel = True
                GoTo FinalCellValidating
            Else
                DataGridView1.Rows(e.RowIndex).Cells("LacreExterno4").Value = e.FormattedValue.ToString().ToUpper()
            End If

        ElseIf DataGridView1.Columns(e.ColumnIndex).Name = "TipoProtecaoSB" Then
            Dim textoTipo As String = e.FormattedValue.ToString()
            ' The formatted value is the displayed text, such as "1-Etiqueta". Its first character
            ' equals the combo's value, so that character is what gets stored. Empty text and the
            ' placeholder text are left untouched.
            If textoTipo.Length > 0 AndAlso textoTipo <> Convert.ToString(DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).InheritedStyle.NullValue) Then
                DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = textoTipo.Substring(0, 1)
            End If

        ElseIf DataGridView1.Columns(e.ColumnIndex).Name = "MFD" Then
            DataGridView1.Rows(e.RowIndex).Cells("MFD").Value = e.FormattedValue

        ElseIf DataGridView1.Columns(e.ColumnIndex).Name = "NroProtecaoSB" Then
            ' NroProtecaoSB allows up to 7 characters that IsNumeric accepts and is stored
            ' zero-padded to 7 digits. "45" becomes "0000045", and an empty entry becomes
            ' "0000000" because Val of an empty string is 0.
            If e.FormattedValue.ToString().Length > 7 Then
                DataGridView1.Rows(e.RowIndex).ErrorText = DataGridView1.Columns(e.ColumnIndex).HeaderText + " Deve Ter No Máximo 7 Caracteres!"
                e.Cancel = True
                GoTo FinalCellValidating
            Else
                If String.IsNullOrEmpty(e.FormattedValue.ToString()) = False Then
                    If Not IsNumeric(e.FormattedValue.ToString()) Then
                        DataGridView1.Rows(e.RowIndex).ErrorText = DataGridView1.Columns(e.ColumnIndex).HeaderText + " Deve Ser Númerico"
                        e.Cancel = True
                        GoTo FinalCellValidating
                    End If
                End If
                DataGridView1.Rows(e.RowIndex).Cells("NroProtecaoSB").Value = Format(Val(e.FormattedValue), "0000000")
            End If

        ElseIf DataGridView1.Columns(e.ColumnIndex).Name = "LacreMFD" Then
            ' LacreMFD follows the same rule as NroProtecaoSB: at most 7 characters, numeric when
            ' not empty, and stored zero-padded to 7 digits.
            If e.FormattedValue.ToString().Length > 7 Then
                DataGridView1.Rows(e.RowIndex).ErrorText = DataGridView1.Columns(e.ColumnIndex).HeaderText + " Deve Ter No Máximo 7 Caracteres!"
                e.Cancel = True
            Else
                If String.IsNullOrEmpty(e.FormattedValue.ToString()) = False Then
                    If Not IsNumeric(e.FormattedValue.ToString()) Then
                        DataGridView1.Rows(e.RowIndex).ErrorText = DataGridView1.Columns(e.ColumnIndex).HeaderText + " Deve Ser Númerico"
                        e.Cancel = True
                        GoTo FinalCellValidating
                    End If
                End If
                DataGridView1.Rows(e.RowIndex).Cells("LacreMFD").Value = Format(Val(e.FormattedValue), "0000000")
            End If
        End If

' Every branch ends here. A check that cancelled has its error shown in a message box and then
' cleared, so the row keeps no error icon. When no error is set, RefreshEdit reloads the editor
' from the cell, so upper-casing or zero padding appears at once.
FinalCellValidating:
        If DataGridView1.Rows(e.RowIndex).ErrorText.Trim().Length > 0 Then
            If e.Cancel Then
                MsgBox(DataGridView1.Rows(e.RowIndex).ErrorText, MsgBoxStyle.Information, "MENSAGEM")
                DataGridView1.Rows(e.RowIndex).ErrorText = String.Empty
            End If
        Else
            DataGridView1.RefreshEdit()
        End If
    End Sub

    ''' <summary>
    ''' Clears any row error once editing of the cell ends.
    ''' </summary>
    Private Sub DataGridView1_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit
        DataGridView1.Rows(e.RowIndex).ErrorText = String.Empty
    End Sub

    ''' <summary>
    ''' Follows the same pattern as the equipment grid for totalizer cells. Tax rates are parsed
    ''' with Val, and CST codes are checked through Funcoes.ValidaSituacaoTributaria.
    ''' </summary>
    Private Sub DataGridView2_CellValidating(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DataGridView2.CellValidating
        If DataGridView2.IsCurrentCellInEditMode = False Then
            Exit Sub
        End If

        If DataGridView2.Columns(e.ColumnIndex).Name = "Totalizador" Then
            ' Totalizador may be left empty by this check but is capped at 7 characters and stored
            ' trimmed.
            If e.FormattedValue.ToString().Length > 7 Then
                DataGridView2.Rows(e.RowIndex).ErrorText = "Totalizador Deve Ter No Máximo 7 Caracteres"
                e.Cancel = True
            Else
                DataGridView2.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = e.FormattedValue.ToString().Trim()
            End If

        ElseIf DataGridView2.Columns(e.ColumnIndex).Name = "Aliquota" Then
            ' Val reads only '.' as the decimal point, so a comma typed as the decimal separator
            ' is replaced first: "12,5" parses as 12.5. Text that Val cannot read becomes 0 and
            ' passes this check.
            If Val(e.FormattedValue.ToString().Replace(",", ".")) < 0 Then
                DataGridView2.Rows(e.RowIndex).ErrorText = "Aliquota ICMS Inválida!"
                e.Cancel = True
                GoTo FinalCellValidating
            End If
            ' The formatted rate may be at most 5 characters, which caps it at 99.99. For example,
            ' 100 formats as 100.00 (6 characters) and is refused, as is 99.999, which rounds to
            ' 100.00.
            If Format(Val(e.FormattedValue.Replace(",", ".")), "00.00").Trim().Length > 5 Then
                DataGridView2.Rows(e.RowIndex).ErrorText = "Aliquota ICMS Deve Ter No Máximo 5 Caracteres"
                e.Cancel = True
                GoTo FinalCellValidating
            End If
            DataGridView2.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Format(Val(e.FormattedValue.Replace(",", ".")), "00.00")

        ElseIf DataGridView2.Columns(e.ColumnIndex).Name = "CST" Then
            ' A negative CST is refused before the validator runs. The ICMS code goes to
            ' ValidaSituacaoTributaria even when empty, whereas the PIS and COFINS branches below
            ' skip the validator for empty text.
            If Val(e.FormattedValue.ToString()) < 0 Then
                DataGridView2.Rows(e.RowIndex).ErrorText = "CST ICMS Inválido!"
                e.Cancel = True
                GoTo FinalCellValidating
            End If

            ' Valida CST
            If Funcoes.ValidaSituacaoTributaria("ICMS", e.FormattedValue.ToString()) = False Then
                DataGridView2.Rows(e.RowIndex).ErrorText = "CST ICMS 'Para' inválido!"
                e.Cancel = True
            Else
                DataGridView2.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = e.FormattedValue.ToString().Trim()
            End If

        ElseIf DataGridView2.Columns(e.ColumnIndex).Name = "TotalizadorSPED" Then
            ' TotalizadorSPED is required, capped at 7 characters and stored trimmed.
            If String.IsNullOrEmpty(e.FormattedValue.ToString()) Then
                DataGridView2.Rows(e.RowIndex).ErrorText = "Totalizador para SPED Inválido"
                e.Cancel = True
                GoTo FinalCellValidating
            End If

            If e.FormattedValue.ToString().Length > 7 Then
                DataGridView2.Rows(e.RowIndex).ErrorText = "Totalizador para SPED Deve Ter No Máximo 7 Caracteres"
                e.Cancel = True
                GoTo FinalCellValidating
            End If
            DataGridView2.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = e.FormattedValue.ToString().Trim()

        ElseIf DataGridView2.Columns(e.ColumnIndex).Name = "AliqPIS" Then
            ' PIS and COFINS rates only have to be non-negative, with no length cap, so 150 is
            ' stored as 150.00.
            If Val(e.FormattedValue.ToString().Replace(",", ".")) < 0 Then
                DataGridView2.Rows(e.RowIndex).ErrorText = "Aliquota PIS Inválida!"
                e.Cancel = True
                GoTo FinalCellValidating
            Else
                DataGridView2.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Format(Val(e.FormattedValue.Replace(",", ".")), "00.00")
            End If

        ElseIf DataGridView2.Columns(e.ColumnIndex).Name = "CSTPIS" Then
            If Val(e.FormattedValue.ToString()) < 0 Then
                DataGridView2.Rows(e.RowIndex).ErrorText = "CST PIS Inválido!"
                e.Cancel = True
                GoTo FinalCellValidating
            End If

            ' An empty CST PIS is accepted and stored empty. A non-empty one must pass
            ' ValidaSituacaoTributaria for "PIS".
            If e.FormattedValue.ToString().Trim().Length > 0 Then
                If Funcoes.ValidaSituacaoTributaria("PIS", e.FormattedValue.ToString()) = False Then
                    DataGridView2.Rows(e.RowIndex).ErrorText = "CST PIS 'Para' Inválido!"
                    e.Cancel = True
                    GoTo FinalCellValidating
                End If
            End If
            DataGridView2.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = e.FormattedValue.ToString().Trim()

        ElseIf DataGridView2.Columns(e.ColumnIndex).Name = "AliqCOFINS" Then
            If Val(e.FormattedValue.ToString.Replace(",", ".")) < 0 Then
                DataGridView2.Rows(e.RowIndex).ErrorText = "Aliquota COFINS Inválida!"
                e.Cancel = True
                GoTo FinalCellValidating
            Else
                DataGridView2.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Format(Val(e.FormattedValue.Replace(",", ".")), "00.00")
            End If

        ElseIf DataGridView2.Columns(e.ColumnIndex).Name = "CSTCOFINS" Then
            If Val(e.FormattedValue.ToString()) < 0 Then
                DataGridView2.Rows(e.RowIndex).ErrorText = "CST COFINS Inválido!"
                e.Cancel = True
                GoTo FinalCellValidating
            End If

            ' CST COFINS has the same rule as CST PIS, validated for "COFINS".
            If e.FormattedValue.ToString().Trim().Length > 0 Then
                If Funcoes.ValidaSituacaoTributaria("COFINS", e.FormattedValue.ToString()) = False Then
                    DataGridView2.Rows(e.RowIndex).ErrorText = "CST COFINS 'Para' Inválido!"
                    e.Cancel = True
                    GoTo FinalCellValidating
                End If
            End If
            DataGridView2.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = e.FormattedValue.ToString().Trim()

        ElseIf DataGridView2.Columns(e.ColumnIndex).Name = "CFOP" Then
            ' CFOP must be exactly four characters, after trimming, that IsNumeric accepts. "5102"
            ' passes; "510" and "51a2" are refused.
            If e.FormattedValue.ToString().Trim().Length <> 4 Or Not IsNumeric(e.FormattedValue.ToString().Trim()) Then
                DataGridView2.Rows(e.RowIndex).ErrorText = "CFOP Não Esta no Formato Correto!"
                e.Cancel = True
            Else
                DataGridView2.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = e.FormattedValue.ToString().Trim()
            End If
        End If

' Unlike DataGridView1's exit, any ErrorText here is shown and cleared whether or not the check
' cancelled. With no error, RefreshEdit shows the trimmed or formatted value in the editor.
FinalCellValidating:
        If DataGridView2.Rows(e.RowIndex).ErrorText.Trim().Length > 0 Then
            MsgBox(DataGridView2.Rows(e.RowIndex).ErrorText, MsgBoxStyle.Information, "MENSAGEM")
            DataGridView2.Rows(e.RowIndex).ErrorText = ""
        Else
            DataGridView2.RefreshEdit()
        End If
    End Sub

    ''' <summary>
    ''' Clears the row error when editing of a totalizer cell ends.
    ''' </summary>
    Private Sub DataGridView2_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellEndEdit
        DataGridView2.Rows(e.RowIndex).ErrorText = String.Empty
    End Sub

    ''' <summary>
    ''' Saves the totalizers of the equipment chosen in btnTotalizadores_Click. It refuses while a
    ''' cell is being edited, needs at least one row with values in its first two cells, checks
    ''' CFOP/CST pairs and asks for confirmation. It then calls AtualizaTotalizadores and, on
    ''' success, reruns Load.
    ''' </summary>
    Private Sub btnSalvarTotalizadores_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalvarTotalizadores.Click
        Dim clsA As CaixaEntrada
        Dim nCount As Integer
        Dim Totalizador As String

        If DataGridView2.IsCurrentCellInEditMode = True Then
            MsgBox("Ainda esta em Modo de Edição a Informaçao: " & DataGridView2.CurrentCell.Value)
            Exit Sub
        End If

        ' Verifica a Quantidade de Linhas Não Vazias
        nCount = 0
        ' A row counts when cell 0 is not DBNull and cell 1 is neither Nothing nor DBNull. Cells
        ' are read by position here, so the column order produced by PopulaGridTotalizadores
        ' matters.
        For i As Integer = 0 To DataGridView2.Rows.Count - 1 Step 1
            If Not IsDBNull(DataGridView2.Rows(i).Cells(0).Value) And DataGridView2.Rows(i).Cells(1).Value IsNot Nothing Then
                If Not IsDBNull(DataGridView2.Rows(i).Cells(1).Value) And DataGridView2.Rows(i).Cells(1).Value IsNot Nothing Then
                    nCount += 1
                End If
            End If
        Next
        If nCount = 0 Then
            MsgBox("Não Há Totalizador(es) Informado(s) Para Salvar!", MsgBoxStyle.Information, "MENSAGEM")
            Exit Sub
        End If

        ' Valida Tabela
        Totalizador = ""
        ' By position, cell 0 names the totalizer in messages, cell 2 holds the CFOP and cell 3
        ' the CST. Rows whose cell 1 is Nothing are skipped, and the first bad CFOP/CST pair stops
        ' the save before the confirmation.
        For i As Integer = 0 To DataGridView2.Rows.Count - 1 Step 1
            If DataGridView2.Rows(i).Cells(1).Value IsNot Nothing Then
                Totalizador = DataGridView2.Rows(i).Cells(0).Value.ToString().Trim()
                If DataGridView2.Rows(i).Cells(2).Value IsNot Nothing Then
                    If DataGridView2.Rows(i).Cells(2).Value.ToString().Trim() <> "" Then
                        ' CFOP 5405 is accepted only with CST 60. A row with 5405 and 00, for
                        ' example, stops the save here.
                        If DataGridView2.Rows(i).Cells(2).Value.ToString().Trim() = "5405" And _
                            DataGridView2.Rows(i).Cells(3).Value.ToString().Trim() <> "60" Then
                            MsgBox("CST Inválida para CFOP no Totalizador: " + Totalizador, MsgBoxStyle.Exclamation, "ERRO")
                            Exit Sub
                        End If

                        ' CFOP 5102 is accepted only with CST 00, 40 or 41.
                        If DataGridView2.Rows(i).Cells(2).Value.ToString().Trim() = "5102" And _
                            (DataGridView2.Rows(i).Cells(3).Value.ToString().Trim() <> "00" And _
                             DataGridView2.Rows(i).Cells(3).Value.ToString().Trim() <> "40" And _
                             DataGridView2.Rows(i).Cells(3).Value.ToString().Trim() <> "41") Then
                            MsgBox("CST Inválida para CFOP no Totalizador: " + Totalizador, MsgBoxStyle.Exclamation, "ERRO")
                            Exit Sub
                        End If

                        ' CFOP 5656 is accepted only with CST 60. Any other CFOP has no CST
                        ' restriction in this loop.
                        If DataGridView2.Rows(i).Cells(2).Value.ToString().Trim() = "5656" And _
                            DataGridView2.Rows(i).Cells(3).Value.ToString().Trim() <> "60" Then
                            MsgBox("CST Inválida para CFOP no Totalizador: " + Totalizador, MsgBoxStyle.Exclamation, "ERRO")
                            Exit Sub
                        End If
                    End If
                End If
            End If
        Next

        ' Grava
        If MsgBox("Deseja Salvar os Totalizadores?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "MENSAGEM") = MsgBoxResult.No Then
            Exit Sub
        End If

        clsA = New CaixaEntrada(My.Settings.ConnectionStringDB2, My.Settings.ConnectionStringDB)
        clsA.Identificacao = Identificacao
        ' DataGridView1 has been disabled since btnTotalizadores_Click, so its CurrentRow is still
        ' the equipment whose totalizers were loaded. Its cell 0 (NroFabricacao) keys the save.
        clsA.NroFabricacao = DataGridView1.CurrentRow.Cells(0).Value
        If clsA.AtualizaTotalizadores(DataGridView2) = False Then
            MsgBox("Atualização Não Efetuada!", MsgBoxStyle.Information, "MENSAGEM")
        Else
            ' Rerunning Load restores width 655, re-enables DataGridView1 and ToolStrip1 and
            ' refills the equipment grid. Unlike the equipment save, this path shows no success
            ' message.
            Call frm02_Load(sender, e)
        End If
    End Sub

    Private Sub DataGridView2_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellContentClick
    End Sub
End Class
