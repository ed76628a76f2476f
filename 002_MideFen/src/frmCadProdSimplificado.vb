' Windows Forms screen that loads product rows into DataGridView1 by a chosen filter, lets the
' user edit, paste, add, import or look up values, and hands the whole grid back for saving. Each
' database action builds a new CadProdTSPEDSimplificado from the three connection-string fields
' and calls one of its methods (populate, format, save, import, paste, NCM searches), so no
' instance is kept between calls and the caller must set the public fields before the form loads.
' Per-cell rules run in CellValidating, which also writes a normalised value back into the cell;
' any value change then sets the row's FlagSalvar cell to "S" through CellValueChanged. The usual
' order is Refresh (or Novo or Import) to build the grid's columns, then edits, then Salvar, which
' refuses while a cell is still in edit mode or any row lacks valid vigência dates. When PRD or
' TSPED is "S", Refresh does not enable the edit buttons, and double-clicking a product code lists
' related products instead.
Imports System.Security
Imports Microsoft.Office
Imports MideFen.CadProdTSPEDSimplificado


Public Class frmCadProdSimplificado
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Helper used here for the EAN check-digit test, taking the last character of a string,
    ''' validating ICMS CST codes and exporting the grid to Excel.
    ''' </summary>
    Dim Funcoes As New TORROREXMonitorFuncoes
    ''' <summary>
    ''' TSPED and PRD set to "S" put the form in a consultation mode: btnRefresh_Click returns
    ''' before enabling the edit buttons, and DataGridView1_CellDoubleClick only acts in this mode.
    ''' </summary>
    Public TSPED As String = ""
    Public PRD As String = ""
    Public GGETX As String = ""
    ''' <summary>
    ''' The three connection strings are passed to every CadProdTSPEDSimplificado the form creates,
    ''' so they must be filled before any load, save, import or search is triggered.
    ''' </summary>
    Public MySettingsConnectionStringMYGASGER As String = ""
    Public MySettingsConnectionStringCENTRALIZADOR As String = ""
    ''' <summary>
    ''' Read only by the double-click lookup of related products.
    ''' </summary>
    Public NomeDatabaseSPED As String = ""
    Public ConnectionStringSPED As String = ""
    ''' <summary>
    ''' Passed to grid loading, saving, PVA import, the description-word NCM search and the
    ''' related-products lookup.
    ''' </summary>
    Public CaixaEntrada As String
    ''' <summary>
    ''' Passed to grid loading and copied onto the saving object before SalvarCadastroProdutos runs.
    ''' </summary>
    Public UFCaixaEntrada As String
    Public WorkStation As String
    ''' <summary>
    ''' Passed only to PopularGridCadastroProdutos.
    ''' </summary>
    Public IndAtivSPEDFederal As String
    Public RegimeTributario As String
    ''' <summary>
    ''' Has no initializer, yet the Load handler trims it, so the caller must assign it (an empty
    ''' string is enough) before the form is shown.
    ''' </summary>
    Public PLUEspecifico As String
    ''' <summary>
    ''' Passed to grid loading and copied onto the saving object, like UFCaixaEntrada.
    ''' </summary>
    Public IndAtiv As String = ""
    ''' <summary>
    ''' Copied onto the saving object in btnSalvar_Click.
    ''' </summary>
    Public MySettingsUsuarioLogin As String = ""

    ''' <summary>
    ''' Form-level Ctrl+V handling: when the grid is the active control, the whole clipboard text is
    ''' written into every selected cell, not split by rows or tabs. This is separate from KeyPaste,
    ''' which handles the grid's own KeyDown and delegates to PasteData.
    ''' </summary>
    Private Sub frmCadProd_Load_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Dim Campo As String
        Dim LinhadaGrid As Integer

        If e.Control And e.KeyCode = Keys.V And ActiveControl.Name = "DataGridView1" Then
            Campo = DataGridView1.Columns(DataGridView1.SelectedCells.Item(0).ColumnIndex).Name
            For LinhadaGrid = 0 To DataGridView1.SelectedCells.Count - 1
                DataGridView1.SelectedCells.Item(LinhadaGrid).Value = Windows.Forms.Clipboard.GetText
                ' Each pasted cell also marks its row with FlagSalvar "S", so a row touched by
                ' several selected cells is simply flagged again.
                DataGridView1.Rows.Item(DataGridView1.SelectedCells.Item(LinhadaGrid).RowIndex).Cells("FlagSalvar").Value = "S"
            Next
        ElseIf e.Control And e.KeyCode = Keys.C Then

        End If

    End Sub

    ''' <summary>
    ''' Fills the filter and function lists and, when a specific product code was supplied, runs a
    ''' filtered load at once.
    ''' </summary>
    Private Sub frmCadProd_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        btnPesquisarPalavra.Visible = False


        cmbFiltro.Items.Clear()

        ' The order matters: index 1 must stay "Produto Específico" because the auto-load below
        ' selects it by index, and these exact texts are compared in
        ' cmbFiltro_SelectedIndexChanged and btnPesquisarNCM_Click and passed as the filter to
        ' PopularGridCadastroProdutos.
        cmbFiltro.Items.Add("<todos>")
        cmbFiltro.Items.Add("Produto Específico")
        cmbFiltro.Items.Add("EAN Específico")
        cmbFiltro.Items.Add("Parte da Descrição")
        cmbFiltro.Items.Add("Sem NCM")
        cmbFiltro.Items.Add("NCM")
        cmbFiltro.Items.Add("Com NCM Inexistentes na TIPI")
        cmbFiltro.Items.Add("Sem CST de PIS/COFINS")
        cmbFiltro.Items.Add("NatRec")
        cmbFiltro.Items.Add("CST")
        cmbFiltro.Items.Add("CSTSaida")
        cmbFiltro.Items.Add("Tipo Item")
        cmbFiltro.Items.Add("Sem Conta Contabil Saídas")
        cmbFiltro.Items.Add("Sem Conta Contabil Entradas")
        cmbFiltro.Items.Add("Conta Contabil Saídas")
        cmbFiltro.Items.Add("Conta Contabil Entradas")

        cmbFiltro.Items.Add("Sem imposto Federal")
        cmbFiltro.Items.Add("Sem imposto Sefaz")

        cmbFiltro.SelectedIndex = 0
        cmbFuncao.Items.Clear()

        ' Only this view is added here. Salvar, Novo, Import, HelpNCM and the NCM searches all
        ' require this exact text.
        cmbFuncao.Items.Add("Visualização Padrão/Edição")
        cmbFuncao.SelectedIndex = 0
        If PLUEspecifico.Trim.Length <> 0 Then
            ' Setting the index raises cmbFiltro_SelectedIndexChanged, which shows txtFiltro with
            ' the "Código Produto:" label before the text is filled and the refresh is triggered.
            cmbFiltro.SelectedIndex = 1
            txtFiltro.Text = PLUEspecifico
            btnRefresh_Click(sender, e)
        End If

    End Sub

    ''' <summary>
    ''' Closes the form and then disposes it, so the instance cannot be shown again.
    ''' </summary>
    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click

        Me.Close()
        Me.Dispose()


    End Sub

    ''' <summary>
    ''' Handling DataError at all keeps the grid from showing its own error dialog. Cancel keeps the
    ''' bad value from being committed, so the user stays on the cell.
    ''' </summary>
    Private Sub DataGridView1_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError
        Try
            e.Cancel = True
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Any change to a data row, whether typed, pasted, normalised by CellValidating or set by the
    ''' NCM lookups, marks the row with FlagSalvar "S"; the header row (index -1) is ignored.
    ''' </summary>
    Private Sub DataGridView1_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged

        If e.RowIndex < 0 Then Exit Sub

        DataGridView1.Rows.Item(e.RowIndex).Cells("FlagSalvar").Value = "S"

    End Sub

    ''' <summary>
    ''' Checks the value being typed against a per-column rule. On failure it sets the row
    ''' ErrorText, cancels so the editor stays open, and jumps to Final to show the message once. On
    ''' success it writes the trimmed or formatted value back into the cell, which in turn raises
    ''' CellValueChanged and flags the row.
    ''' </summary>
    Private Sub DataGridView1_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DataGridView1.CellValidating

        Dim ColumnName As String
        Dim ComparaVal As String
        Dim DigVerificador As String
        Dim Tamanho As Integer
        Dim Sinc As String = ""

        ' Leaving a cell that was never edited runs no rule, so values set by code (paste, import,
        ' NCM lookup) are not checked here.
        If Not Me.DataGridView1.IsCurrentCellInEditMode Then Exit Sub

        ' Sinc is read only when the loaded layout has that column. A row with Sinc "S" cannot
        ' have CST, CSTSaida, AliqPIS, AliqCOFINS or NatRecPis edited.
        If DataGridView1.Columns.Contains("Sinc") Then
            Sinc = DataGridView1.Rows.Item(e.RowIndex).Cells("Sinc").Value.ToString.Trim
        End If

        '*** Valida Codigo Produto, EAN, NCM, Situação Tributaria, Aliquotas, Unidade e Converção, Grade/Marca e Tipo Produto ***
        ColumnName = DataGridView1.Columns(e.ColumnIndex).Name
        ' Product code is optional but limited to 25 characters.
        If ColumnName = "Produto" Then
            If e.FormattedValue.ToString.Length > 25 Then
                DataGridView1.Rows(e.RowIndex).ErrorText = "Codigo Produto Se Informado Deve Ter No Máximo 25 Caracteres"
                e.Cancel = True
                GoTo Final
            Else
                DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = e.FormattedValue.ToString
            End If
        End If
        ' An empty EAN is accepted without checks. Otherwise both the length and the final check
        ' digit are tested.
        If ColumnName = "EAN" Then
            If Not String.IsNullOrEmpty(e.FormattedValue.ToString) Or Not e.FormattedValue.ToString.Length = 0 Then
                Tamanho = e.FormattedValue.ToString.Length
                ' Accepted lengths are exactly 8, 12, 13 or 14 characters; for example "7891234"
                ' (7) is rejected before any digit check.
                If Not Tamanho = 8 And Not Tamanho = 12 And Not Tamanho = 13 And Not Tamanho = 14 Then
                    DataGridView1.Rows(e.RowIndex).ErrorText = "EAN/GTIN se Informado deve ter 8, 12, 13 ou 14 Dígitos (Global Trade Item Number)"
                    e.Cancel = True
                    GoTo Final
                Else
                    ' The last character must equal the value CalculaDigitoEAN returns for the
                    ' whole string.
                    DigVerificador = Funcoes.CalculaDigitoEAN(e.FormattedValue.ToString)
                    If Funcoes.MyRight(e.FormattedValue.ToString, 1) <> DigVerificador Then
                        DataGridView1.Rows(e.RowIndex).ErrorText = "EAN/GTIN deve Ser Somente Numérico"
                        e.Cancel = True
                        GoTo Final
                    End If
                    DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = e.FormattedValue.ToString.Trim
                End If
            End If
        End If
        ' NCM must be either the full 8 characters or a 2-character genre code; for example "2203"
        ' is rejected and "22" is accepted. Content is not checked for digits here.
        If ColumnName = "NCM" Then
            If e.FormattedValue.ToString.Length <> 8 And e.FormattedValue.ToString.Length <> 2 Then
                DataGridView1.Rows(e.RowIndex).ErrorText = "Código NCM Deve Ter 8 Digitos ou 2 Digitos do Gênero do Produto"
                e.Cancel = True
                GoTo Final
            Else
                DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = e.FormattedValue.ToString
            End If
        End If
        ' Description is required and capped at 120 characters; the stored value is trimmed.
        If ColumnName = "Descricao" Then
            If String.IsNullOrEmpty(e.FormattedValue.ToString) Or e.FormattedValue.ToString.Length > 120 Then
                DataGridView1.Rows(e.RowIndex).ErrorText = "Descrição Obrigatório e Deve Ter No Máximo 120 Caracteres"
                e.Cancel = True
                GoTo Final
            Else
                DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = e.FormattedValue.ToString.Trim
            End If
        End If
        ' Unit is required and capped at 6 characters.
        If ColumnName = "Unidade" Then
            If String.IsNullOrEmpty(e.FormattedValue.ToString) Or e.FormattedValue.ToString.Length > 6 Then
                DataGridView1.Rows(e.RowIndex).ErrorText = "Unidade Obrigatório e Deve Ter No Máximo 6 Caracteres"
                e.Cancel = True
                GoTo Final
            Else
                DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = e.FormattedValue.ToString.Trim
            End If
        End If
        ' TipoItem must be exactly 2 characters and, compared as strings, lie between "01" and
        ' "10" or equal "99".
        If ColumnName = "TipoItem" Then
            If String.IsNullOrEmpty(e.FormattedValue.ToString) Or e.FormattedValue.ToString.Length <> 2 Then
                DataGridView1.Rows(e.RowIndex).ErrorText = "Tipo do Item Obrigatório e Deve Ter No Máximo 2 Caracteres"
                e.Cancel = True
                GoTo Final
            Else
                If e.FormattedValue.ToString.Length > 0 Then
                    ' For example "05" and "99" pass, while "00" and "11" fail because they fall
                    ' outside the "01" to "10" string range.
                    If e.FormattedValue.ToString <> "99" And (e.FormattedValue.ToString < "01" Or e.FormattedValue.ToString > "10") Then
                        DataGridView1.Rows(e.RowIndex).ErrorText = "Tipo do Item Inválido!"
                        e.Cancel = True
                        GoTo Final
                    End If
                End If
                DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = e.FormattedValue.ToString.Trim
            End If
        End If

        ' IndicadorPropriedade must be exactly 2 characters and, compared as strings, lie between
        ' "00" and "02".
        If ColumnName = "IndicadorPropriedade" Then
            If String.IsNullOrEmpty(e.FormattedValue.ToString) Or e.FormattedValue.ToString.Length <> 2 Then
                DataGridView1.Rows(e.RowIndex).ErrorText = "Indicador de Propriedade do Item Obrigatório e deve ter no máximo 1 Caractere"
                e.Cancel = True
                GoTo Final
            Else
                If e.FormattedValue.ToString.Length > 0 Then
                    If e.FormattedValue.ToString < "00" Or e.FormattedValue.ToString > "02" Then
                        DataGridView1.Rows(e.RowIndex).ErrorText = "Indicador de Propriedade do Item Inválido!"
                        e.Cancel = True
                        GoTo Final
                    End If
                End If
                DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = e.FormattedValue.ToString.Trim
            End If
        End If

        ' ArmazemSped is only checked for being present with exactly 2 characters.
        If ColumnName = "ArmazemSped" Then
            If String.IsNullOrEmpty(e.FormattedValue.ToString) Or e.FormattedValue.ToString.Length <> 2 Then
                DataGridView1.Rows(e.RowIndex).ErrorText = "Indicador de Propriedade do Item Obrigatório e deve ter no máximo 1 Caractere"
                e.Cancel = True
                GoTo Final
            Else
                DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = e.FormattedValue.ToString.Trim
            End If
        End If

        ' Both CST columns accept an empty value. A non-empty value must be 2 numeric characters
        ' and pass Funcoes.ValidaSituacaoTributaria for "ICMS".
        If ColumnName = "CST" Or ColumnName = "CSTSaida" Then
            If Sinc = "S" Then
                DataGridView1.Rows(e.RowIndex).ErrorText = "Item Sincronizado com Tabela de NCM. Impossível Alterar Diretamente no Produto"
                e.Cancel = True
                GoTo Final
            End If
            ComparaVal = e.FormattedValue.ToString.Trim
            If ComparaVal.Length <> 0 Then
                ' IsNumeric keeps out values such as "1A"; the length test keeps out "1" or "100".
                If ComparaVal.Length <> 2 Or Not IsNumeric(ComparaVal) Then
                    DataGridView1.Rows(e.RowIndex).ErrorText = "CST Deve Ter 2 Caracteres Númericos"
                    e.Cancel = True
                    GoTo Final
                ElseIf Not Funcoes.ValidaSituacaoTributaria("ICMS", ComparaVal) Then
                    DataGridView1.Rows(e.RowIndex).ErrorText = "CST Inválido/Inexistente"
                    e.Cancel = True
                    GoTo Final
                Else
                    If ColumnName = "CSTSaida" Then
                        ' For output CSTs only "01" to "10", "49" and "99" survive this test; for
                        ' example "50" fails here. The following "> 49" test rejects nothing this
                        ' one lets through.
                        If (ComparaVal < "01" Or ComparaVal > "10") And ComparaVal <> "49" And ComparaVal <> "99" Then
                            DataGridView1.Rows(e.RowIndex).ErrorText = "CST de Saida Inválido"
                            e.Cancel = True
                            GoTo Final
                        End If
                        If ComparaVal > "49" And ComparaVal <> "99" Then
                            DataGridView1.Rows(e.RowIndex).ErrorText = "CST de Saida Inválido"
                            e.Cancel = True
                            GoTo Final
                        End If
                    End If
                    ' The trimmed value is stored, so " 10" becomes "10".
                    DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = ComparaVal
                End If
            End If
        End If
        ' The typed text has commas turned into dots for Val, then is formatted with two decimals
        ' and compared to 0 and 99.99. For example "12,5" becomes Val("12.5") = 12.5 and is stored
        ' formatted as 12.50. Text that Val cannot read gives 0 and is stored as 0.00.
        If ColumnName = "AliqICMS" Then
            If Format(CDbl(Val(e.FormattedValue.ToString.Replace(",", "."))), "#0.00") < 0 Or Format(CDbl(Val(e.FormattedValue.ToString.Replace(",", "."))), "#0.00") > 99.99 Then
                DataGridView1.Rows(e.RowIndex).ErrorText = "ICMS Deve Estar Entre 00,00% e 99,99%"
                e.Cancel = True
                GoTo Final
            Else
                ' The stored text comes from Format, so its decimal separator follows the current
                ' culture.
                DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Format(CDbl(Val(e.FormattedValue.ToString.Replace(",", "."))), "#0.00")
            End If

        End If
        ' Same rule and formatting as AliqICMS: 0 to 99.99, two decimals.
        If ColumnName = "AliqICMSReducao" Then
            If Format(CDbl(Val(e.FormattedValue.ToString.Replace(",", "."))), "#0.00") < 0 Or Format(CDbl(Val(e.FormattedValue.ToString.Replace(",", "."))), "#0.00") > 99.99 Then
                DataGridView1.Rows(e.RowIndex).ErrorText = "Aliq ICMS Reducao Deve Estar Entre 00,00% e 99,99%"
                e.Cancel = True
                GoTo Final
            Else
                DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Format(CDbl(Val(e.FormattedValue.ToString.Replace(",", "."))), "#0.00")
            End If

        End If
        ' Same 0 to 99.99 rule and two-decimal formatting.
        If ColumnName = "AliqICMSFinal" Then
            If Format(CDbl(Val(e.FormattedValue.ToString.Replace(",", "."))), "#0.00") < 0 Or Format(CDbl(Val(e.FormattedValue.ToString.Replace(",", "."))), "#0.00") > 99.99 Then
                DataGridView1.Rows(e.RowIndex).ErrorText = "Aliq ICMS Final Deve Estar Entre 00,00% e 99,99%"
                e.Cancel = True
                GoTo Final
            Else
                DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Format(CDbl(Val(e.FormattedValue.ToString.Replace(",", "."))), "#0.00")
            End If

        End If
        ' Same 0 to 99.99 rule and two-decimal formatting.
        If ColumnName = "IVAOpeInt" Then
            If Format(CDbl(Val(e.FormattedValue.ToString.Replace(",", "."))), "#0.00") < 0 Or Format(CDbl(Val(e.FormattedValue.ToString.Replace(",", "."))), "#0.00") > 99.99 Then
                DataGridView1.Rows(e.RowIndex).ErrorText = "IVA Operação Interna Deve Estar Entre 00,00% e 99,99%"
                e.Cancel = True
                GoTo Final
            Else
                DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Format(CDbl(Val(e.FormattedValue.ToString.Replace(",", "."))), "#0.00")
            End If

        End If
        ' IPI allows up to 999.99. An empty cell skips both the check and the formatting, so it
        ' stays empty rather than becoming 0.00.
        If ColumnName = "AliqIPI" Then
            If Not String.IsNullOrEmpty(e.FormattedValue.ToString) Or Val(e.FormattedValue.ToString.Replace(",", ".")) <> 0 Then
                If Format(CDbl(Val(e.FormattedValue.ToString.Replace(",", "."))), "#0.00") < 0 Or Format(CDbl(Val(e.FormattedValue.ToString.Replace(",", "."))), "#0.00") > 999.99 Then
                    DataGridView1.Rows(e.RowIndex).ErrorText = "IPI Deve Estar Entre 00,00% e 999,00%"
                    e.Cancel = True
                    GoTo Final
                Else
                    DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Format(CDbl(Val(e.FormattedValue.ToString.Replace(",", "."))), "#0.00")
                End If
            End If
        End If
        ' PIS and COFINS share the 0 to 999.99 check, but they are stored with four decimals, for
        ' example "1,65" stored as 1.6500 in the current culture's format.
        If ColumnName = "AliqPIS" Then
            If Sinc = "S" Then
                DataGridView1.Rows(e.RowIndex).ErrorText = "Item Sincronizado com Tabela de NCM. Impossível Alterar Diretamente no Produto"
                e.Cancel = True
                GoTo Final
            End If
            If Not String.IsNullOrEmpty(e.FormattedValue.ToString) Or Val(e.FormattedValue.ToString.Replace(",", ".")) <> 0 Then
                If Format(CDbl(Val(e.FormattedValue.ToString.Replace(",", "."))), "#0.00") < 0 Or Format(CDbl(Val(e.FormattedValue.ToString.Replace(",", "."))), "#0.00") > 999.99 Then
                    DataGridView1.Rows(e.RowIndex).ErrorText = "PIS Deve Estar Entre 00,00% e 999,00%"
                    e.Cancel = True
                    GoTo Final
                Else
                    DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Format(CDbl(Val(e.FormattedValue.ToString.Replace(",", "."))), "#0.0000")
                End If
            End If
        End If
        If ColumnName = "AliqCOFINS" Then
            If Sinc = "S" Then
                DataGridView1.Rows(e.RowIndex).ErrorText = "Item Sincronizado com Tabela de NCM. Impossível Alterar Diretamente no Produto"
                e.Cancel = True
                GoTo Final
            End If
            If Not String.IsNullOrEmpty(e.FormattedValue.ToString) Or Val(e.FormattedValue.ToString.Replace(",", ".")) <> 0 Then
                If Format(CDbl(Val(e.FormattedValue.ToString.Replace(",", "."))), "#0.00") < 0 Or Format(CDbl(Val(e.FormattedValue.ToString.Replace(",", "."))), "#0.00") > 999.99 Then
                    DataGridView1.Rows(e.RowIndex).ErrorText = "COFINS Deve Estar Entre 00,00% e 999,00%"
                    e.Cancel = True
                    GoTo Final
                Else
                    DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Format(CDbl(Val(e.FormattedValue.ToString.Replace(",", "."))), "#0.0000")
                End If
            End If
        End If
        ' NatRec is optional. When given, the trimmed text must have 3 characters and be numeric,
        ' so "4O1" fails on IsNumeric and "40" fails on length.
        If ColumnName = "NatRecPis" Then
            If Sinc = "S" Then
                DataGridView1.Rows(e.RowIndex).ErrorText = "Item Sincronizado com Tabela de NCM. Impossível Alterar Diretamente no Produto"
                e.Cancel = True
                GoTo Final
            End If
            If e.FormattedValue.ToString.Trim.Length <> 0 Then
                If e.FormattedValue.ToString.Trim.Length <> 3 Then
                    DataGridView1.Rows(e.RowIndex).ErrorText = "NatRec Se Informado deve Possuir 3 Digitos Numericos)"
                    e.Cancel = True
                    GoTo Final
                ElseIf Not IsNumeric(e.FormattedValue.ToString.Trim) Then
                    DataGridView1.Rows(e.RowIndex).ErrorText = "NatRec Se Informado deve Possuir 3 Digitos Numericos)"
                    e.Cancel = True
                    GoTo Final
                End If
            End If
            DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = e.FormattedValue.ToString.Trim
        End If
        ' Only the exact trimmed values "S" or "N" are accepted; lowercase letters are rejected.
        If ColumnName = "Desativado" Then
            If e.FormattedValue.ToString.Trim <> "S" And e.FormattedValue.ToString.Trim <> "N" Then
                DataGridView1.Rows(e.RowIndex).ErrorText = "Flag de Produto Desativado deve ser 'S' ou 'N')"
                e.Cancel = True
                GoTo Final
            End If
            DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = e.FormattedValue.ToString.Trim
        End If
        ' Negative quantities are rejected and the cell is blanked. Otherwise the value is stored
        ' rounded to a whole number, for example "2,6" gives Val("2.6") = 2.6, stored as "3".
        If ColumnName = "QTD" Then
            If CDbl(Format(Val(e.FormattedValue.ToString.Replace(",", ".")), "#0.000")) < 0 Then
                DataGridView1.Rows(e.RowIndex).ErrorText = "Qtde Deve Ser Igual ou Maior que Zero"
                DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = ""
                e.Cancel = True
                GoTo Final
            Else
                DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Format(Val(e.FormattedValue.ToString.Replace(",", ".")), "#0")
            End If
        End If
        ' VL_UNIT and VL_ITEM_IR reject negatives by blanking the cell, and otherwise store two
        ' decimals.
        If ColumnName = "VL_UNIT" Then
            If CDbl(Format(Val(e.FormattedValue.ToString.Replace(",", ".")), "#0.00")) < 0 Then
                DataGridView1.Rows(e.RowIndex).ErrorText = "Valor Unitário Deve Ser Igual ou Maior que Zero"
                DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = ""
                e.Cancel = True
                GoTo Final
            Else
                DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Format(Val(e.FormattedValue.ToString.Replace(",", ".")), "#0.00")
            End If
        End If
        If ColumnName = "VL_ITEM_IR" Then
            If CDbl(Format(Val(e.FormattedValue.ToString.Replace(",", ".")), "#0.00")) < 0 Then
                DataGridView1.Rows(e.RowIndex).ErrorText = "Valor Unitário Deve Ser Igual ou Maior que Zero"
                DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = ""
                e.Cancel = True
                GoTo Final
            Else
                DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Format(Val(e.FormattedValue.ToString.Replace(",", ".")), "#0.00")
            End If
        End If


        ' IND_PROP accepts only "0" or "1"; anything else blanks the cell and cancels.
        If ColumnName = "IND_PROP" Then
            If e.FormattedValue.ToString.Trim <> "0" And e.FormattedValue.ToString.Trim <> "1" Then
                DataGridView1.Rows(e.RowIndex).ErrorText = "Indicador de Propriedade deve ser '0' ou '1')"
                DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = ""
                e.Cancel = True
                GoTo Final
            Else
                DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = e.FormattedValue.ToString.Trim
            End If
        End If
        ' These free-text and account columns have no rule; they are only trimmed.
        If ColumnName = "TXT_COMPL" Or ColumnName = "COD_CTA" Or ColumnName = "COD_PART" Then
            DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = e.FormattedValue.ToString.Trim
        End If
        If ColumnName = "ContaContabil" Or ColumnName = "ContaContabilEntradas" Then
            DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = e.FormattedValue.ToString.Trim
        End If
' Single exit for every rule. The message is shown only when a rule both set ErrorText and
' cancelled. The text is then cleared so the row error icon does not stay while the editor remains
' open.
Final:
        If DataGridView1.Rows(e.RowIndex).ErrorText.Trim.Length > 0 Then
            If e.Cancel = True Then
                MsgBox(DataGridView1.Rows(e.RowIndex).ErrorText, MsgBoxStyle.Information, "MENSAGEM")
                DataGridView1.Rows(e.RowIndex).ErrorText = String.Empty
            End If
        Else
        End If

    End Sub

    ''' <summary>
    ''' Despite its name this handles DataGridView1. It clears any row error left once editing of a
    ''' cell finishes.
    ''' </summary>
    Private Sub DataGridView2_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit
        DataGridView1.Rows(e.RowIndex).ErrorText = String.Empty
    End Sub

    ''' <summary>
    ''' Saves the whole grid through SalvarCadastroProdutos after checking edit state, view and
    ''' dates, and after the user confirms.
    ''' </summary>
    Private Sub btnSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalvar.Click

        Dim CadProdutos As CadProdTSPEDSimplificado
        Dim CorrigirInconsistencias As String
        Dim I As Integer

        ' A cell still in edit mode has not passed CellValidating or been committed, so saving is
        ' refused until the user leaves it.
        If DataGridView1.IsCurrentCellInEditMode Then
            MsgBox("Ainda esta em Modo de Edição a Informaçao: " & DataGridView1.CurrentCell.Value)
            Exit Sub
        End If

        If Not cmbFuncao.Text = "Visualização Padrão/Edição" Then
            MsgBox("Selecione a Função como 'Visualização Padrão/Edição' para Gerar o Cadastro.", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        ' Every row, flagged or not, must carry four parseable vigência dates. The first failing
        ' row stops the save with no row indicated, and a non-date value gets the same "em Branco"
        ' message as an empty one.
        For I = 0 To DataGridView1.Rows.Count - 1
            If DataGridView1.Rows(I).Cells("VigenciaInicioSefaz").Value.ToString.Length = 0 Then
                MsgBox("Vigência Inicio Sefaz em Branco, Favor Preencher antes de Salvar!", MsgBoxStyle.Information, "MENSAGEM")
                Exit Sub
            ElseIf Not IsDate(DataGridView1.Rows(I).Cells("VigenciaInicioSefaz").Value.ToString.Trim) Then
                MsgBox("Vigência Inicio Sefaz em Branco, Favor Preencher antes de Salvar!", MsgBoxStyle.Information, "MENSAGEM")
                Exit Sub
            End If

            If DataGridView1.Rows(I).Cells("VigenciaFinalSefaz").Value.ToString.Length = 0 Then
                MsgBox("Vigência Final Sefaz em Branco, Favor Preencher antes de Salvar!", MsgBoxStyle.Information, "MENSAGEM")
                Exit Sub
            ElseIf Not IsDate(DataGridView1.Rows(I).Cells("VigenciaFinalSefaz").Value.ToString.Trim) Then
                MsgBox("Vigência Final Sefaz em Branco, Favor Preencher antes de Salvar!", MsgBoxStyle.Information, "MENSAGEM")
                Exit Sub
            End If

            If DataGridView1.Rows(I).Cells("VigenciaInicioFederal").Value.ToString.Length = 0 Then
                MsgBox("Vigência Inicio Federal em Branco, Favor Preencher antes de Salvar!", MsgBoxStyle.Information, "MENSAGEM")
                Exit Sub
            ElseIf Not IsDate(DataGridView1.Rows(I).Cells("VigenciaInicioFederal").Value.ToString.Trim) Then
                MsgBox("Vigência Inicio Federal em Branco, Favor Preencher antes de Salvar!", MsgBoxStyle.Information, "MENSAGEM")
                Exit Sub
            End If

            If DataGridView1.Rows(I).Cells("VigenciaFinalFederal").Value.ToString.Length = 0 Then
                MsgBox("Vigência Final Federal em Branco, Favor Preencher antes de Salvar!", MsgBoxStyle.Information, "MENSAGEM")
                Exit Sub
            ElseIf Not IsDate(DataGridView1.Rows(I).Cells("VigenciaFinalFederal").Value.ToString.Trim) Then
                MsgBox("Vigência Final Federal em Branco, Favor Preencher antes de Salvar!", MsgBoxStyle.Information, "MENSAGEM")
                Exit Sub
            End If
        Next

        CorrigirInconsistencias = ""

        If cmbFuncao.Text = "Visualização Padrão/Edição" Then

            CorrigirInconsistencias = "ATENÇÃO:" & vbCrLf
            CorrigirInconsistencias = CorrigirInconsistencias & vbCrLf & "Ao Salvar os registros, a Alíquota Final de ICMS receberá o valor da Alíquota 'cheia' se não houver especificado um valor para a respectiva Alíquota de Redução." & vbCrLf
            CorrigirInconsistencias = CorrigirInconsistencias & vbCrLf & "Confirma ?"

        End If

        ' A No answer cancels before any database work; the message text warns how ICMS Final is
        ' treated for rows without a reduction rate.
        If MsgBox(CorrigirInconsistencias, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "MENSAGEM") = MsgBoxResult.No Then
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        ' The saving object gets the connection strings in its constructor and three context
        ' values as properties, all set before the save call reads them.
        CadProdutos = New CadProdTSPEDSimplificado(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)

        CadProdutos.UFCaixaEntrada = UFCaixaEntrada
        CadProdutos.MySettingsUsuarioLogin = MySettingsUsuarioLogin
        CadProdutos.IndAtiv = IndAtiv

        If cmbFuncao.Text = "Visualização Padrão/Edição" Then
            ' SalvarCadastroProdutos returns False for an unsuccessful update. The progress label
            ' is passed so the save can report progress on this form.
            If Not CadProdutos.SalvarCadastroProdutos(DataGridView1, Me.CaixaEntrada, lblStatusProgressBar) Then
                MsgBox("Atualização Não Efetuada!", MsgBoxStyle.Information, "MENSAGEM")
            Else
                MsgBox("Registros Salvos Com Sucesso!", MsgBoxStyle.Information, "MENSAGEM")
            End If

        End If

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Rebuilds the grid from the database using the current filter, then formats it for the
    ''' current view and reports the row count.
    ''' </summary>
    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click

        ' Columns are cleared first so layouts from an earlier view, Novo or import do not mix
        ' with the freshly populated data.
        DataGridView1.Columns.Clear()

        Dim CadProdutos As CadProdTSPEDSimplificado

        Try

            CadProdutos = New CadProdTSPEDSimplificado(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)

            ' The filter text is passed even when cmbFiltro_SelectedIndexChanged has hidden
            ' txtFiltro, so any old text in it still reaches the query.
            CadProdutos.PopularGridCadastroProdutos(DataGridView1, Me.CaixaEntrada, cmbFiltro.Text.Trim, txtFiltro.Text.Trim, IndAtivSPEDFederal, IndAtiv, UFCaixaEntrada, PRD)

            CadProdutos.FormataGridCadProd(DataGridView1, cmbFuncao.Text.Trim, True)

            ' The count is shown even when the filter matched nothing (0 rows).
            MsgBox(DataGridView1.Rows.Count & " Itens Foram Selecionados", MsgBoxStyle.Information, "MENSAGEM")

        Catch ex As Exception
            MsgBox("Mensagem do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        End Try

        ' In consultation mode the edit buttons stay as they were. Otherwise they are enabled even
        ' when the load above raised an error.
        If PRD = "S" Or TSPED = "S" Then Exit Sub

        btnSalvar.Enabled = True
        btnNovo.Enabled = True
        btnHelpNCM.Enabled = True
        btnMineracaoNCM.Enabled = True

    End Sub

    ''' <summary>
    ''' Grid-level Ctrl+V handler; pasting logic lives in CadProdTSPEDSimplificado.PasteData, given
    ''' the whole grid.
    ''' </summary>
    Private Sub KeyPaste(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyDown

        Dim CadProdutos As CadProdTSPEDSimplificado

        If e.KeyCode = Keys.V And e.Modifiers = Keys.Control Then
            CadProdutos = New CadProdTSPEDSimplificado(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)

            CadProdutos.PasteData(DataGridView1)
        End If

    End Sub

    ''' <summary>
    ''' Exports only the selected cells to Excel through Funcoes.ExportToExcel, after the user
    ''' confirms the possibly slow operation.
    ''' </summary>
    Private Sub btnExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcel.Click

        ' With nothing selected there is nothing to export, so the user is told to use Ctrl+A.
        If DataGridView1.GetCellCount(DataGridViewElementStates.Selected) = 0 Then
            MsgBox("Selecione a Área da GRID para Exportar (use CTRL-A para Selecionar toda a planilha)", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        If MsgBox("Dependendo do Numero de Linhas x Colunas Esta Operação Pode Levar Algum Tempo." & vbCrLf & vbCrLf & "Exportar?", MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then
            Exit Sub
        End If

        ' In the edit view the FlagSalvar and NaoSinc columns are made visible so they appear in
        ' the export; the CONTMATIC view hides them. NaoSinc is tested first because not every
        ' layout has it.
        If cmbFuncao.Text = "Visualização Padrão/Edição" Then
            DataGridView1.Columns("FlagSalvar").Visible = True
            If DataGridView1.Columns.Contains("NaoSinc") Then
                DataGridView1.Columns("NaoSinc").Visible = True
            End If
        ElseIf cmbFuncao.Text = "Visualização CONTMATIC" Then
            DataGridView1.Columns("FlagSalvar").Visible = False
            If DataGridView1.Columns.Contains("NaoSinc") Then
                DataGridView1.Columns("NaoSinc").Visible = False
            End If
        End If

        Funcoes.ExportToExcel(DataGridView1, "", False, False)

    End Sub

    ''' <summary>
    ''' Appends one blank product row for typing, either to the bound DataSet or directly to an
    ''' unbound grid.
    ''' </summary>
    Private Sub btnNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNovo.Click

        If Not cmbFuncao.Text = "Visualização Padrão/Edição" Then
            MsgBox("Selecione a Função como 'Visualização Padrão/Edição' para Gerar o Cadastro", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        Dim CadProdutos As CadProdTSPEDSimplificado
        CadProdutos = New CadProdTSPEDSimplificado(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)

        ' An empty grid is first filled through the normal loader with a description filter of
        ' "ZZZZZ", which supplies the column layout the new row needs.
        If DataGridView1.Rows.Count = 0 Then
            CadProdutos.PopularGridCadastroProdutos(DataGridView1, Me.CaixaEntrada, "Parte da Descrição", "ZZZZZ", IndAtivSPEDFederal, IndAtiv, UFCaixaEntrada, PRD)
        End If

        ' The add only goes ahead when the grid has exactly 20 columns; any other count is treated
        ' as an imported layout, where new items must be added in the spreadsheet.
        If Not DataGridView1.Columns.Count = 20 Then
            MsgBox("Dados Carregados da Planilha. Se precisar entrar mais um item faça a partir da Planilha!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        ' Default values for a new row: empty text fields, "0,0000" and "0,00" rates, "S" at index
        ' 19 and "N" for indexes 20 to 24.
        Dim EmptyItem(24) As String
        EmptyItem(0) = ""
        EmptyItem(1) = ""
        EmptyItem(2) = ""
        EmptyItem(3) = ""
        EmptyItem(4) = ""
        EmptyItem(5) = ""
        EmptyItem(6) = ""
        EmptyItem(7) = "0,0000"
        EmptyItem(8) = "0,0000"
        EmptyItem(9) = ""
        EmptyItem(10) = ""
        EmptyItem(11) = "0,0000"
        EmptyItem(12) = "0,0000"
        EmptyItem(13) = ""
        EmptyItem(14) = "0,00"
        EmptyItem(15) = "0,00"
        EmptyItem(16) = "0,00"
        EmptyItem(17) = "0,00"
        EmptyItem(18) = "0,00"
        EmptyItem(19) = "S"
        EmptyItem(20) = "N"
        EmptyItem(21) = "N"
        EmptyItem(22) = "N"
        EmptyItem(23) = "N"
        EmptyItem(24) = "N"


        ' A bound grid cannot take Rows.Add, so the row goes into the first table of the DataSet
        ' instead.
        If Not DataGridView1.DataSource Is Nothing Then
            Dim source As DataSet = DirectCast(DataGridView1.DataSource, DataSet)
            ' The array is resized to the table's column count; with a 20-column table it shrinks
            ' from 25 to 20 items, keeping indexes 0 to 19, so the "N" defaults are dropped.
            ReDim Preserve EmptyItem(source.Tables(0).Columns.Count - 1)
            source.Tables(0).Rows.Add(EmptyItem)
        Else
            ' An unbound grid receives all 25 values in column order.
            DataGridView1.Rows.Add(EmptyItem)
        End If


        Dim Tela As String = ""

        If cmbFuncao.Text = "Visualização Padrão/Edição" Then
            Tela = "EDICAO"
        ElseIf cmbFuncao.Text = "Visualização CONTMATIC" Then
            Tela = "CONTMATIC"
        End If

        ' Formatting is reapplied so the new row gets the same column settings as loaded rows.
        CadProdutos.FormataGridCadProd(DataGridView1, cmbFuncao.Text.Trim, True)

        ' Focus moves to the Produto cell of the new last row, which is made editable so the code
        ' can be typed at once.
        DataGridView1.CurrentCell = DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells("Produto")
        DataGridView1.CurrentCell.ReadOnly = False


    End Sub


    ''' <summary>
    ''' Changing the view empties the grid, so it must be refreshed or imported again under the new
    ''' view.
    ''' </summary>
    Private Sub cmbFuncao_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbFuncao.SelectedIndexChanged

        DataGridView1.Columns.Clear()

    End Sub

    ''' <summary>
    ''' Imports an .xls spreadsheet or a .txt PVA file into the grid after confirmation, then
    ''' formats it and warns about very large files.
    ''' </summary>
    Private Sub btnImportExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImportExcel.Click

        If Not cmbFuncao.Text = "Visualização Padrão/Edição" Then
            MsgBox("Selecione a Função como 'Visualização Padrão/Edição' para Gerar o Cadastro.", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        ' FileName and DefaultExt are cleared so a previous selection does not carry over into
        ' this dialog.
        ofd.FileName = ""
        ofd.DefaultExt = ""
        ofd.Filter = "Planilha Excel |*.xls|(Arquivo PVA) (*.*)|*.*"
        Dim ArquivoSelecionado As String = ""

        If ofd.ShowDialog = Windows.Forms.DialogResult.OK Then

            ArquivoSelecionado = ofd.FileName
            ' Mid takes the last four characters, for example "dados.txt" (length 9) from position
            ' 6 gives ".txt". Assigning them to DefaultExt drops the leading period, so the later
            ' tests see "txt". An ".xlsx" file yields "xlsx" and is refused.
            ofd.DefaultExt = Mid(ArquivoSelecionado, ArquivoSelecionado.Length - 3, ArquivoSelecionado.Length)

            Dim Mensagem As String
            Mensagem = ""

            If ofd.DefaultExt = "xls" Then

                Mensagem = "Deseja Importar para a Grid os Dados da Panilha como especificado:" & vbCrLf

                Mensagem = Mensagem & vbCrLf & "Origem: " & ArquivoSelecionado
                Mensagem = Mensagem & vbCrLf & "Dados na Aba: [Plan1$]"
                Mensagem = Mensagem & vbCrLf & "Excel Versão: 2007"

            ElseIf ofd.DefaultExt = "txt" Then

                Mensagem = "Deseja importar para a Grid os Dados do Arquivo PVA como especificado:" & vbCrLf

                Mensagem = Mensagem & vbCrLf & "Origem: " & ArquivoSelecionado
            Else
                MsgBox("Formato de Arquivo não permitido!", MsgBoxStyle.Information, "ERRO")
                Exit Sub
            End If

            Mensagem = Mensagem & vbCrLf & vbCrLf & "Continua?"

            If MsgBox(Mensagem, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then
                Exit Sub
            End If

            Dim CadProdutos As CadProdTSPEDSimplificado

            CadProdutos = New CadProdTSPEDSimplificado(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)

            ' The spreadsheet import takes only the grid and path. The PVA import also receives
            ' this form and CaixaEntrada.
            If ofd.DefaultExt = "xls" Then
                CadProdutos.ImportarPlanilhaGrid(DataGridView1, ArquivoSelecionado)
            ElseIf ofd.DefaultExt = "txt" Then
                CadProdutos.ImportarArquivoPVA_ProdutosSimplificado(Me, DataGridView1, ArquivoSelecionado, Me.CaixaEntrada)
            End If

            ' Formatting runs only if the import produced columns. An empty grid after a failed
            ' import is left as it is.
            If DataGridView1.Columns.Count > 0 Then
                CadProdutos.FormataGridCadProd(DataGridView1, cmbFuncao.Text.Trim, True)
                ' More than 5000 rows is only a warning; processing is still allowed.
                If DataGridView1.Rows.Count > 5000 Then
                    MsgBox("Arquivo/Planilha possui " & DataGridView1.Rows.Count & " linhas." & vbCrLf & vbCrLf & "É recomendavel que ela seja desmembrada em planilhas com no máximo 5000 linhas para o processamento", MsgBoxStyle.Exclamation, "MENSAGEM")
                End If
            End If

            ' The total label is cleared and hidden after an import.
            lblTotal.Text = ""
            lblTotal.Visible = False

        End If
    End Sub

    ''' <summary>
    ''' Shows the filter text box and its label only for filters that need a value. The other
    ''' filters, such as "Sem NCM", hide them, but their text is kept.
    ''' </summary>
    Private Sub cmbFiltro_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbFiltro.SelectedIndexChanged
        txtFiltro.Visible = False
        lblFiltro.Visible = False

        If cmbFiltro.Text = "NCM" Or cmbFiltro.Text = "Produto Específico" Or cmbFiltro.Text = "Parte da Descrição" Or cmbFiltro.Text = "EAN Específico" Or cmbFiltro.Text = "NatRec" Or cmbFiltro.Text = "CST" Or cmbFiltro.Text = "CSTSaida" Or cmbFiltro.Text = "Tipo Item" Or cmbFiltro.Text = "Conta Contabil Saídas" Or cmbFiltro.Text = "Conta Contabil Entradas" Then

            txtFiltro.Visible = True
            lblFiltro.Visible = True

            ' The label names what the text box is matched against for each filter.
            If cmbFiltro.Text = "NCM" Then
                lblFiltro.Text = "NCM ou Parte dele:"
            ElseIf cmbFiltro.Text = "Produto Específico" Then
                lblFiltro.Text = "Código Produto:"
            ElseIf cmbFiltro.Text = "EAN Específico" Then
                lblFiltro.Text = "EAN Específico:"
            ElseIf cmbFiltro.Text = "Parte da Descrição" Then
                lblFiltro.Text = "Descrição ou Parte:"
            ElseIf cmbFiltro.Text = "NatRec" Then
                lblFiltro.Text = "NatRec Específico:"
            ElseIf cmbFiltro.Text = "CST" Then
                lblFiltro.Text = "CST Específico:"
            ElseIf cmbFiltro.Text = "CSTSaida" Then
                lblFiltro.Text = "CST de Saída Específico:"
            ElseIf cmbFiltro.Text = "Tipo Item" Then
                lblFiltro.Text = "Tipo Item Específico:"
            ElseIf cmbFiltro.Text = "Conta Contabil Saídas" Or cmbFiltro.Text = "Conta Contabil Entradas" Then
                lblFiltro.Text = "Conta Contábil:"
            End If
        End If

    End Sub

    ''' <summary>
    ''' Opens the reference lookup form for the NCM cell under the cursor and writes the chosen code
    ''' into that cell.
    ''' </summary>
    Private Sub btnHelpNCP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelpNCM.Click

        If Not cmbFuncao.Text = "Visualização Padrão/Edição" Then
            MsgBox("Selecione a Função como 'Visualização Padrão/Edição' para Gerar o Cadastro", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        If DataGridView1.Columns.Count = 0 Then Exit Sub
        If DataGridView1.CurrentCell Is Nothing Then Exit Sub
        ' The lookup applies only to the NCM column, so the current cell must be an NCM cell.
        If Not DataGridView1.Columns(DataGridView1.CurrentCell.ColumnIndex).Name = "NCM" Then
            MsgBox("Clique na Celula do NCM para a Pesquisa", MsgBoxStyle.Information, "MENSAGEM")
        Else
            ' The dialog is modal and gets the table name and the database connection string
            ' before being shown.
            Dim frmIBPT As New frmProdutoReferencial

            frmIBPT.Tabela = "RFDFLV"
            frmIBPT.ConnectionStringDB = MySettingsConnectionStringMYGASGER

            frmIBPT.ShowDialog()

            ' An empty SelecionadoCodigo means nothing was picked, and the cell is left unchanged.
            If Not frmIBPT.SelecionadoCodigo.Length = 0 Then

                ' The code is set directly, not typed, so CellValidating's NCM length rule does
                ' not run on it; CellValueChanged still flags the row.
                DataGridView1.CurrentCell.Value = frmIBPT.SelecionadoCodigo.Trim

            End If
        End If

    End Sub

    ''' <summary>
    ''' Shared by two buttons, told apart by the sender's Name: btnPesquisarNCM looks up NCMs from
    ''' EAN or product codes, btnPesquisarPalavra by the first word of the description. Either one
    ''' fills the NCM cell of each selected row where a result comes back.
    ''' </summary>
    Private Sub btnPesquisarNCM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPesquisarNCM.Click, btnPesquisarPalavra.Click

        If Not cmbFuncao.Text = "Visualização Padrão/Edição" Then
            MsgBox("Selecione a Função como 'Visualização Padrão/Edição' para esta Operação.", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        ' Runs only on grids loaded with the "Sem NCM" or "Com NCM Inexistentes na TIPI" filter.
        If cmbFiltro.Text <> "Sem NCM" And cmbFiltro.Text <> "Com NCM Inexistentes na TIPI" Then
            MsgBox("Esta Funcionalidade Só Se Aplica quando os registros listados na GRID foram selecionados com a opção de Filtro: 'Sem NCM'", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        ' Whole selected rows are required; selecting single cells leaves SelectedRows empty.
        If DataGridView1.SelectedRows.Count = 0 Then
            MsgBox("Não Existem Linhas Selecionadas de Produtos para a Pesquisa", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        Dim MSGCONTINUA As String = ""

        ' The sender is late-bound, so the Name values must stay "btnPesquisarNCM" and
        ' "btnPesquisarPalavra" for the branches to match.
        If sender.name = "btnPesquisarNCM" Then
            MSGCONTINUA = "Deseja Pesquisar na Internet NCMs de Produtos EANs ?"
        ElseIf sender.name = "btnPesquisarPalavra" Then
            MsgBox("ALERTA: Para maior eficácia, processe primeiro usando a opção 'Tentar descobrir NCMs de EANs na Internet'", MsgBoxStyle.Exclamation, "MENSAGEM")
            MSGCONTINUA = "Deseja Pesquisar no Cadastro Existente por  NCMs de Produtos pela 1a. Palavra da Descrição ?" & vbCrLf & vbCrLf & "(Atenção: Esta operação poderá levar um tempo significativo dependendo da quantidade itens a serem pesquisados)"
        End If


        If MsgBox(MSGCONTINUA & vbCrLf & vbCrLf & "(Esta Funcionalidade fará uma Pesquisar em caráter de Tentativa sem garantia de que seja encontrado alguma referência)", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        ' The progress bar counts one step per selected row.
        lblStatusProgressBar.Maximum = DataGridView1.SelectedRows.Count
        lblStatusProgressBar.Value = 0
        lblStatusProgressBar.Visible = True

        Dim CadProd As CadProdTSPEDSimplificado = New CadProdTSPEDSimplificado(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)
        Dim Retorno As String
        Dim RetornoP As String
        Dim Produto As String
        Dim Palavra As String

        For I As Integer = 0 To DataGridView1.SelectedRows.Count - 1

            lblStatusProgressBar.Value = lblStatusProgressBar.Value + 1
            ' DoEvents lets the form repaint the progress bar between what may be slow lookups.
            Application.DoEvents()

            If sender.name = "btnPesquisarNCM" Then
                ' The EAN is preferred; if it is empty the product code is tried. A row with
                ' neither is skipped.
                Produto = DataGridView1.SelectedRows(I).Cells("EAN").Value.ToString.Trim
                If Produto.Trim.Length = 0 Then Produto = DataGridView1.SelectedRows(I).Cells("Produto").Value.ToString.Trim
                If Produto.Trim.Length = 0 Then GoTo proximo
                Dim DigVerificador As String = Funcoes.CalculaDigitoEAN(Produto)
                ' Codes whose last character does not match CalculaDigitoEAN are skipped without a
                ' lookup.
                If Funcoes.MyRight(Produto, 1) <> DigVerificador Then GoTo proximo
                ' An empty result leaves the existing NCM cell unchanged.
                Retorno = CadProd.PesquisarInternetNCM(Produto)
                If Not Retorno.Trim.Length = 0 Then
                    DataGridView1.SelectedRows(I).Cells("NCM").Value = Retorno.Trim
                End If
            ElseIf sender.name = "btnPesquisarPalavra" Then
                ' Only the first space-separated word is searched, for example "ARROZ TIPO 1 5KG"
                ' gives "ARROZ".
                Palavra = DataGridView1.SelectedRows(I).Cells("Descricao").Value.ToString.Trim.Split(" ")(0)

                If Palavra.Trim.Length = 0 Then GoTo proximo
                ' This search runs against CaixaEntrada, and an empty result again leaves NCM
                ' unchanged.
                RetornoP = CadProd.PesquisarPalavraNCM(Me.CaixaEntrada, Palavra)
                If Not RetornoP.Trim.Length = 0 Then
                    DataGridView1.SelectedRows(I).Cells("NCM").Value = RetornoP.Trim
                End If
            End If
' Target of the skip jumps above; VB labels ignore case, so "proximo" reaches it.
Proximo:

        Next

        ' The cursor and progress bar are restored once all selected rows have been visited.
        lblStatusProgressBar.Visible = False
        Me.Cursor = Cursors.Default

        MsgBox("Processamento Concluído", MsgBoxStyle.Exclamation, "MENSAGEM")

    End Sub

    ''' <summary>
    ''' In consultation mode, double-clicking a non-empty Produto cell shows the related products or
    ''' EANs in a message box.
    ''' </summary>
    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick

        If PRD = "S" Or TSPED = "S" Then

            ' Header clicks give index -1 and are ignored.
            If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub

            If DataGridView1.Columns(e.ColumnIndex).Name = "Produto" Then
                Dim CodPrd As String = DataGridView1.Rows.Item(e.RowIndex).Cells(e.ColumnIndex).Value.ToString.Trim
                If Not CodPrd.Trim.Length = 0 Then
                    Dim CadProd As CadProdTSPEDSimplificado = New CadProdTSPEDSimplificado(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)
                    ' The SPED database name is passed together with the code and CaixaEntrada. An
                    ' empty result gives the "no related products" message.
                    Dim RetornoP As String = (CadProd.MostraProdutosCBRelacionados(CodPrd, Me.CaixaEntrada, NomeDatabaseSPED))
                    If Not RetornoP.Trim.Length = 0 Then
                        MsgBox("Produtos/EAN Relacionados: " & vbCrLf & RetornoP, MsgBoxStyle.Information, "MENSAGEM")
                    Else
                        MsgBox("Não Existem Produtos/EAN Relacionados para este Produto", MsgBoxStyle.Information, "MENSAGEM")
                    End If
                End If
            End If
        End If

    End Sub

End Class
