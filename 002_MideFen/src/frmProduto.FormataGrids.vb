' Partial form code that answers two user actions on the product screen and sets the look and
' editing rules of its data grids. The tax button checks the base date, fills a DataSet through
' Produtos.SelectRegistroCompleto using many of the form's fields, and hands it to
' CarregaImpostos. Leaving the product code box looks the code up through Produtos.SelectItem and
' either rejects it as already registered or copies it to the SPED registration box. Each Formata
' routine indexes columns by name, so it has to run after the grid has been bound and its columns
' exist. Most of these routines also set row-add and row-delete rules, selection mode, null
' display and an alternating row colour.
Partial Public Class frmProduto
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows the taxes valid on the typed base date. The date is checked before anything else
    ''' because CDate further down would throw on text that is not a date.
    ''' </summary>
    Private Sub btnVerImpostos_Click(sender As Object, e As EventArgs) Handles btnVerImpostos.Click
        If Not IsDate(txtDataBaseConsulta.Text) Then
            MsgBox("Data Base Informada Para a Consulta Inválida!", MsgBoxStyle.Information, "MENSAGEM")
            ' Puts the masked placeholder back so the user starts again from an empty date
            ' pattern. Exit Sub means no query runs on a bad date.
            txtDataBaseConsulta.Text = "__/__/____"
            Exit Sub
        End If
        Dim ds As New DataSet
        ' Starts empty and is passed to SelectRegistroCompleto and then to CarregaImpostos.
        ' Whatever it holds after the query call is what the tax loading receives.
        Dim ProdutoGeral As String = ""
        Dim ProdutoEmPesquisa As String = txtProduto.Text
        ' Writes the form-level ProdutoReferencialSPED field, trimmed, before the query is built.
        ' The query and any later code that reads this field therefore see the value now in the
        ' text box.
        ProdutoReferencialSPED = txtProdutoReferencialSPED.Text.Trim

        ' A new Produtos object is built on each click from the same three connection strings the
        ' rest of this form passes. It is used only for this one query.
        Dim cDados04 As Produtos = New Produtos(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)
        ' The "C" literal is the same letter passed to CarregaImpostos below, so both calls work
        ' in the same mode. The remaining arguments are the form's current field values, and the
        ' DataSet is filled here.
        cDados04.SelectRegistroCompleto("C", ds, ProdutoEmPesquisa, IndAtiv, CDate(txtDataBaseConsulta.Text), Me.CaixaEntrada, VincularCaixaEntradaProdutosCB, ProdutoGeral, IndAtiv1, IndAtiv2, ProdutoReferencialSPED, RegimeEspecialICMS, RegimeEspecialICMSDePara, RegimeEspecialICMS2, RegimeBenefEspICMS, CaixaEntradaUF)

        ' Loads the tax data into the screen from the DataSet just filled, using the ProdutoGeral
        ' value as it stands after the query.
        CarregaImpostos(ds, ProdutoGeral, "C")
    End Sub

    ''' <summary>
    ''' Checks for a duplicate product code when the user leaves the code box. A blank box and a
    ''' read-only box are both skipped, so no lookup runs for them.
    ''' </summary>
    Private Sub txtProduto_LostFocus(sender As Object, e As EventArgs) Handles txtProduto.LostFocus
        If txtProduto.Text.Trim.Length = 0 Then Exit Sub
        If Not txtProduto.ReadOnly Then
            Dim objDados As New Produtos(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)
            ' A local buffer for SelectItem, separate from the form's own CaixaEntrada, which
            ' btnVerImpostos reads through Me. Nothing this call writes into it is kept.
            Dim CaixaEntrada As String = ""
            Dim produtosimilar As String = ""
            Dim retorno As String = ""
            ' SelectItem returns the description of an existing product with this code. A blank or
            ' whitespace result means the code is free.
            Dim aux As String = objDados.SelectItem(txtProduto.Text, False, CaixaEntrada, produtosimilar, False, retorno)
            If aux.Trim.Length <> 0 Then
                MsgBox("Código do Produto Para Escrituraçao no SPED Informado Já Está Cadastrado com a Descrição: " & aux, MsgBoxStyle.Information, "MENSAGEM")
                ' Clearing the box rejects the code. The next time the box loses focus it returns
                ' early at the blank check, with no second lookup.
                txtProduto.Text = ""
            Else
                ' Only a code that is not yet registered is mirrored into the SPED registration
                ' box.
                txtProdutoRegistroSped.Text = txtProduto.Text
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets up the product list grid as a read-only, single-row-selection list. It indexes nine
    ''' columns by name for headers and alignment and five more to hide them, so all fourteen must
    ''' exist in the bound data.
    ''' </summary>
    Private Sub FormataDataGridProdutos()
        dtgProdutos.Columns("Produto").HeaderText = "Produto"
        dtgProdutos.Columns("Produto").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        dtgProdutos.Columns("Produto").DefaultCellStyle.Format = ""
        dtgProdutos.Columns("Produto").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

        dtgProdutos.Columns("CB").HeaderText = "CB"
        dtgProdutos.Columns("CB").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        dtgProdutos.Columns("CB").DefaultCellStyle.Format = ""
        dtgProdutos.Columns("CB").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

        dtgProdutos.Columns("Descricao").HeaderText = "Descricao"
        dtgProdutos.Columns("Descricao").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        dtgProdutos.Columns("Descricao").DefaultCellStyle.Format = ""
        dtgProdutos.Columns("Descricao").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

        dtgProdutos.Columns("DataCriacao").HeaderText = "Data Criação"
        dtgProdutos.Columns("DataCriacao").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        dtgProdutos.Columns("DataCriacao").DefaultCellStyle.Format = ""
        dtgProdutos.Columns("DataCriacao").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

        dtgProdutos.Columns("UsuarioCriacao").HeaderText = "Usuário Criação"
        dtgProdutos.Columns("UsuarioCriacao").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        dtgProdutos.Columns("UsuarioCriacao").DefaultCellStyle.Format = ""
        dtgProdutos.Columns("UsuarioCriacao").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

        dtgProdutos.Columns("DataCadastramento").HeaderText = "Data/Hora Últ. Alteração Registro"
        dtgProdutos.Columns("DataCadastramento").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        dtgProdutos.Columns("DataCadastramento").DefaultCellStyle.Format = ""
        dtgProdutos.Columns("DataCadastramento").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

        dtgProdutos.Columns("UsuarioAlteracao").HeaderText = "Origem Últ. Alteração Registro"
        dtgProdutos.Columns("UsuarioAlteracao").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        dtgProdutos.Columns("UsuarioAlteracao").DefaultCellStyle.Format = ""
        dtgProdutos.Columns("UsuarioAlteracao").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

        dtgProdutos.Columns("DataAlteracaoTela").HeaderText = "Data/Hora Alteração em tela"
        dtgProdutos.Columns("DataAlteracaoTela").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        dtgProdutos.Columns("DataAlteracaoTela").DefaultCellStyle.Format = ""
        dtgProdutos.Columns("DataAlteracaoTela").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

        dtgProdutos.Columns("UsuarioAlteracaoTela").HeaderText = "Usuário que alterou em tela"
        dtgProdutos.Columns("UsuarioAlteracaoTela").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        dtgProdutos.Columns("UsuarioAlteracaoTela").DefaultCellStyle.Format = ""
        dtgProdutos.Columns("UsuarioAlteracaoTela").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

        ' Shows DBNull cells as blank text instead of the grid's default null display.
        dtgProdutos.DefaultCellStyle.NullValue = ""
        dtgProdutos.Columns("UnidadeEstoque").Visible = False
        dtgProdutos.Columns("Capitulo").Visible = False
        dtgProdutos.Columns("Item").Visible = False
        dtgProdutos.Columns("TipoItem").Visible = False
        dtgProdutos.Columns("Apelido").Visible = False

        ' Both branches set AllCells, so every column, including the last one, is sized to its
        ' widest cell or header.
        For col As Integer = 0 To dtgProdutos.ColumnCount - 1
            If col = (dtgProdutos.ColumnCount - 1) Then
                dtgProdutos.Columns(col).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            Else
                dtgProdutos.Columns(col).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            End If
        Next
        ' With WrapMode on, row heights grow to fit wrapped text. DisplayedCells measures only the
        ' rows on screen, which keeps the cost down on long lists.
        dtgProdutos.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCells
        dtgProdutos.DefaultCellStyle.WrapMode = DataGridViewTriState.True
        dtgProdutos.AllowUserToAddRows = False
        dtgProdutos.AllowUserToDeleteRows = False
        dtgProdutos.AllowUserToResizeColumns = True
        dtgProdutos.AllowUserToResizeRows = False
        ' The alternating colour is RGB (216, 228, 248). The double CType only turns each literal
        ' into the Integer that FromArgb expects, and the same colour is used in the other grids
        ' below.
        Dim AlternatingRowsDefaultCellStyleProdutos As New DataGridViewCellStyle
        AlternatingRowsDefaultCellStyleProdutos.BackColor = Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        dtgProdutos.AlternatingRowsDefaultCellStyle = AlternatingRowsDefaultCellStyleProdutos
        dtgProdutos.MultiSelect = False
        ' The grid is read-only as a whole, so no cell in this list can be edited, whatever the
        ' column settings are.
        dtgProdutos.ReadOnly = True
        dtgProdutos.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        dtgProdutos.RowHeadersVisible = False
    End Sub

    ''' <summary>
    ''' Prepares the grid for code-change records. Ano, Mes, the previous code and the start and end
    ''' dates are left editable. The current code and both descriptions are locked, and CaixaEntrada
    ''' is hidden.
    ''' </summary>
    Private Sub FormataDataGridR0205()
        ' Column ReadOnly = False only takes effect while the grid itself is not read-only. This
        ' method never sets dtg0205.ReadOnly, so that grid-level setting comes from wherever the
        ' grid is created or bound.
        dtg0205.Columns("Ano").ReadOnly = False
        dtg0205.Columns("Mes").ReadOnly = False
        dtg0205.Columns("CaixaEntrada").Visible = False
        dtg0205.Columns("COD_ITEM").ReadOnly = True
        dtg0205.Columns("COD_ITEM_ANT").ReadOnly = False
        dtg0205.Columns("DESCRICAO").ReadOnly = True
        dtg0205.Columns("DESCRICAO_ANT").ReadOnly = True
        dtg0205.Columns("DT_INI").ReadOnly = False
        dtg0205.Columns("DT_FIM").ReadOnly = False
        dtg0205.Columns("COD_ITEM").HeaderText = "Código Produto Atual"
        dtg0205.Columns("COD_ITEM_ANT").HeaderText = "Código Produto Anterior"
        dtg0205.Columns("DESCRICAO").HeaderText = "Descrição Atual"
        dtg0205.Columns("DESCRICAO_ANT").HeaderText = "Descrição Anterior "
        dtg0205.Columns("DT_INI").HeaderText = "Data Inicial"
        dtg0205.Columns("DT_FIM").HeaderText = "Data Final"
        For col As Integer = 0 To dtg0205.ColumnCount - 1
            If col = (dtg0205.ColumnCount - 1) Then
                dtg0205.Columns(col).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            Else
                dtg0205.Columns(col).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            End If
            ' Turning sorting off means a header click never reorders rows. The rows stay in the
            ' order of the bound data while the user edits them.
            dtg0205.Columns(col).SortMode = DataGridViewColumnSortMode.NotSortable
        Next
        dtg0205.DefaultCellStyle.NullValue = ""
        dtg0205.DefaultCellStyle.WrapMode = DataGridViewTriState.False
        dtg0205.AllowUserToAddRows = False
        dtg0205.AllowUserToDeleteRows = False
        dtg0205.AllowUserToResizeColumns = True
        dtg0205.AllowUserToResizeRows = False
        Dim AlternatingRowsDefaultCellStyleDataGrid03 As New DataGridViewCellStyle
        AlternatingRowsDefaultCellStyleDataGrid03.BackColor = Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        dtg0205.AlternatingRowsDefaultCellStyle = AlternatingRowsDefaultCellStyleDataGrid03
        dtg0205.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        ' Row headers stay visible here, unlike the product list. They give the user a handle for
        ' selecting a whole row.
        dtg0205.RowHeadersVisible = True
    End Sub

    ''' <summary>
    ''' Prepares the barcode grid with two named columns at fixed widths of 120 and 80 pixels. The
    ''' grid stays editable, but users cannot add or delete rows in it.
    ''' </summary>
    Private Sub FormataDataGridEAN()
        dtgEAN.Columns("CB").HeaderText = "EAN"
        dtgEAN.Columns("CB").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        dtgEAN.Columns("CB").Width = 120
        dtgEAN.Columns("CB").DefaultCellStyle.Format = ""
        dtgEAN.Columns("CB").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft


        dtgEAN.Columns("FatorConvComercial").HeaderText = "Fator Conv."
        dtgEAN.Columns("FatorConvComercial").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        dtgEAN.Columns("FatorConvComercial").Width = 80
        dtgEAN.Columns("FatorConvComercial").DefaultCellStyle.Format = ""
        dtgEAN.Columns("FatorConvComercial").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

        dtgEAN.DefaultCellStyle.NullValue = ""
        dtgEAN.DefaultCellStyle.WrapMode = DataGridViewTriState.False
        dtgEAN.AllowUserToAddRows = False
        dtgEAN.AllowUserToDeleteRows = False
        ' Grid-wide ReadOnly = False lets users edit the existing cells. Rows can still only come
        ' from the bound data, because adding and deleting rows is switched off above.
        dtgEAN.ReadOnly = False
        dtgEAN.AllowUserToResizeColumns = True
        dtgEAN.AllowUserToResizeRows = False

        Dim AlternatingRowsDefaultCellStyleDataGrid04 As New DataGridViewCellStyle
        AlternatingRowsDefaultCellStyleDataGrid04.BackColor = Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        dtgEAN.AlternatingRowsDefaultCellStyle = AlternatingRowsDefaultCellStyleDataGrid04
        dtgEAN.MultiSelect = False
        ' RowHeaderSelect with MultiSelect off lets a click on a row header select that one row. A
        ' click on a cell selects just that cell.
        dtgEAN.SelectionMode = DataGridViewSelectionMode.RowHeaderSelect
        dtgEAN.RowHeadersVisible = True
    End Sub

    ''' <summary>
    ''' Sets up the protocol grid as a read-only list sized to its content. It then styles the
    ''' LinkWeb column, which must be among the bound columns.
    ''' </summary>
    Private Sub FormataGridProtocolos()
        For col As Integer = 0 To DataGridView3.ColumnCount - 1
            If col = (DataGridView3.ColumnCount - 1) Then
                DataGridView3.Columns(col).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            Else
                DataGridView3.Columns(col).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            End If
        Next
        DataGridView3.DefaultCellStyle.NullValue = ""
        DataGridView3.DefaultCellStyle.WrapMode = DataGridViewTriState.False
        DataGridView3.AllowUserToAddRows = False
        DataGridView3.AllowUserToDeleteRows = False
        DataGridView3.ReadOnly = True
        DataGridView3.AllowUserToResizeColumns = True
        DataGridView3.AllowUserToResizeRows = False
        Dim AlternatingRowsDefaultCellStyleDataGrid04 As New DataGridViewCellStyle
        AlternatingRowsDefaultCellStyleDataGrid04.BackColor = Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        DataGridView3.AlternatingRowsDefaultCellStyle = AlternatingRowsDefaultCellStyleDataGrid04
        DataGridView3.MultiSelect = False
        DataGridView3.SelectionMode = DataGridViewSelectionMode.RowHeaderSelect
        ' Row headers are hidden, so with RowHeaderSelect a click selects a single cell rather
        ' than a whole row.
        DataGridView3.RowHeadersVisible = False

        With DataGridView3
            .Columns("LinkWeb").HeaderText = "Click no Link"
            ' CStr(4) gives the format string "4".
            .Columns("LinkWeb").DefaultCellStyle.Format = CStr(4)
            ' Blue text makes the LinkWeb cells stand out from the other columns.
            .Columns("LinkWeb").DefaultCellStyle.ForeColor = Color.Blue

        End With
    End Sub

    ''' <summary>
    ''' Shared by more than one grid of product-to-supplier links. A grid named "DataGridView2" also
    ''' gets three extra identification and change-date columns. For any other name those columns
    ''' are not touched, so they keep whatever header they came with.
    ''' </summary>
    Private Sub FormataDataGridProdutoEmitente(ByRef DataGridView As DataGridView)

        ' The header assignments do not change where the columns appear. Display order still comes
        ' from the bound data.
        DataGridView.Columns("CnpjCpf").HeaderText = "CNPJ/CPF Emitente"
        DataGridView.Columns("CnpjCpf").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView.Columns("CnpjCpf").DefaultCellStyle.Format = ""
        DataGridView.Columns("CnpjCpf").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

        DataGridView.Columns("razaosocial").HeaderText = "Razão Social"
        DataGridView.Columns("razaosocial").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView.Columns("razaosocial").DefaultCellStyle.Format = ""
        DataGridView.Columns("razaosocial").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

        DataGridView.Columns("ProdutoEmitente").HeaderText = "Produto do Emitente"
        DataGridView.Columns("ProdutoEmitente").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView.Columns("ProdutoEmitente").DefaultCellStyle.Format = ""
        DataGridView.Columns("ProdutoEmitente").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

        DataGridView.Columns("UnidadeCompra").HeaderText = "Unid. Compra na Ult. Utilização"
        DataGridView.Columns("UnidadeCompra").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView.Columns("UnidadeCompra").DefaultCellStyle.Format = ""
        DataGridView.Columns("UnidadeCompra").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

        DataGridView.Columns("FatorConvEstoque").HeaderText = "Fator Conv. na Ult. Utilização"
        DataGridView.Columns("FatorConvEstoque").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView.Columns("FatorConvEstoque").DefaultCellStyle.Format = ""
        DataGridView.Columns("FatorConvEstoque").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

        DataGridView.Columns("UsoNFEntrada").HeaderText = "Uso Item na Ult. Utilização"
        DataGridView.Columns("UsoNFEntrada").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView.Columns("UsoNFEntrada").DefaultCellStyle.Format = ""
        DataGridView.Columns("UsoNFEntrada").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

        DataGridView.Columns("Usuario").HeaderText = "Usuário da Ult. Utilização"
        DataGridView.Columns("Usuario").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView.Columns("Usuario").DefaultCellStyle.Format = ""
        DataGridView.Columns("Usuario").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

        ' The choice depends on the control's Name text. If the grid is renamed, the extra columns
        ' silently stop being styled.
        If DataGridView.Name = "DataGridView2" Then
            DataGridView.Columns("IdentificacaoUsuario").HeaderText = "Identificacao do Usuario"
            DataGridView.Columns("IdentificacaoUsuario").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridView.Columns("IdentificacaoUsuario").DefaultCellStyle.Format = ""
            DataGridView.Columns("IdentificacaoUsuario").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        End If


        DataGridView.Columns("UsuarioAlteracao").HeaderText = "Usuário Alterou"
        DataGridView.Columns("UsuarioAlteracao").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView.Columns("UsuarioAlteracao").DefaultCellStyle.Format = ""
        DataGridView.Columns("UsuarioAlteracao").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

        If DataGridView.Name = "DataGridView2" Then
            DataGridView.Columns("IdentificacaoUsuarioAlteracao").HeaderText = "Identificacao Usuário Alteração"
            DataGridView.Columns("IdentificacaoUsuarioAlteracao").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridView.Columns("IdentificacaoUsuarioAlteracao").DefaultCellStyle.Format = ""
            DataGridView.Columns("IdentificacaoUsuarioAlteracao").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        End If

        DataGridView.Columns("DataHoraRelacionamento").HeaderText = "Data/Hora da Ult. Utilização"
        DataGridView.Columns("DataHoraRelacionamento").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView.Columns("DataHoraRelacionamento").DefaultCellStyle.Format = ""
        DataGridView.Columns("DataHoraRelacionamento").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

        If DataGridView.Name = "DataGridView2" Then
            DataGridView.Columns("DataHoraAlteracao").HeaderText = "Data/Hora Alteração"
            DataGridView.Columns("DataHoraAlteracao").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridView.Columns("DataHoraAlteracao").DefaultCellStyle.Format = ""
            DataGridView.Columns("DataHoraAlteracao").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        End If

        DataGridView.Columns("UltimoNFE").HeaderText = "Ult. NFE Relac."
        DataGridView.Columns("UltimoNFE").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView.Columns("UltimoNFE").DefaultCellStyle.Format = ""
        DataGridView.Columns("UltimoNFE").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

        DataGridView.Columns("Microcomputador").HeaderText = "Microcomputador Ult. Relac."
        DataGridView.Columns("Microcomputador").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView.Columns("Microcomputador").DefaultCellStyle.Format = ""
        DataGridView.Columns("Microcomputador").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

        ' These two columns are hidden in every grid this routine handles, though they stay in the
        ' bound data.
        DataGridView.Columns("cnpjcpfMandatorio").Visible = False
        DataGridView.Columns("Produto").Visible = False

        ' DisplayedCells sizes each column from the rows on screen only. A column can therefore be
        ' narrower than an off-screen value until that row is scrolled into view.
        For col As Integer = 0 To DataGridView.ColumnCount - 1
            If col = (DataGridView.ColumnCount - 1) Then
                DataGridView.Columns(col).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            Else
                DataGridView.Columns(col).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            End If
        Next

        DataGridView.DefaultCellStyle.NullValue = ""
        DataGridView.DefaultCellStyle.WrapMode = DataGridViewTriState.False
        DataGridView.AllowUserToAddRows = False
        DataGridView.AllowUserToDeleteRows = False
        ' Every grid passed in becomes read-only, with a single full-row selection and no row
        ' headers.
        DataGridView.ReadOnly = True
        DataGridView.AllowUserToResizeColumns = True
        DataGridView.AllowUserToResizeRows = False
        Dim AlternatingRowsDefaultCellStyleDataGrid04 As New DataGridViewCellStyle
        AlternatingRowsDefaultCellStyleDataGrid04.BackColor = Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        DataGridView.AlternatingRowsDefaultCellStyle = AlternatingRowsDefaultCellStyleDataGrid04
        DataGridView.MultiSelect = False
        DataGridView.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DataGridView.RowHeadersVisible = False

    End Sub

    ''' <summary>
    ''' Formats the state tax grid for whatever column set the bound data has. Most single-column
    ''' changes are guarded with Contains, and header text finally comes from
    ''' Produtos.DicionarioColunasGridSefaz.
    ''' </summary>
    Private Sub FormataDataGridIEstadual(dtgIEstadual As DataGridView)
        If dtgIEstadual.Columns.Contains("CSOSN") Then
            dtgIEstadual.Columns("CSOSN").Visible = False
        End If

        ' The three IBPT columns are hidden together when any one of the three names is present.
        If dtgIEstadual.Columns.Contains("AliqIBPTFedNac") Or dtgIEstadual.Columns.Contains("AliqIBPTFedImp") Or _
            dtgIEstadual.Columns.Contains("AliqIBPTEst") Then
            dtgIEstadual.Columns("AliqIBPTFedNac").Visible = False
            dtgIEstadual.Columns("AliqIBPTFedImp").Visible = False
            dtgIEstadual.Columns("AliqIBPTEst").Visible = False
        End If

        If dtgIEstadual.Columns.Contains("cnpjcpfMandatorio") Then
            dtgIEstadual.Columns("cnpjcpfMandatorio").Visible = False
        End If

        ' These renames add an "Ind" suffix to the header text. The column Name used by the lookup
        ' further down is left as it was.
        If dtgIEstadual.Columns.Contains("ICMSAliqOpeInt") Then
            dtgIEstadual.Columns("ICMSAliqOpeInt").HeaderText = "ICMSAliqOpeIntInd"
        End If
        If dtgIEstadual.Columns.Contains("ICMSReducOpeInt") Then
            dtgIEstadual.Columns("ICMSReducOpeInt").HeaderText = "ICMSReducOpeIntInd"
        End If
        If dtgIEstadual.Columns.Contains("ICMSAliqFinalOpeInt") Then
            dtgIEstadual.Columns("ICMSAliqFinalOpeInt").HeaderText = "ICMSAliqFinalOpeIntInd"
        End If
        If dtgIEstadual.Columns.Contains("IVAOpeInt") Then
            dtgIEstadual.Columns("IVAOpeInt").HeaderText = "IVAOpeIntInd"
        End If
        If dtgIEstadual.Columns.Contains("ICMSValorPautaOpeInt") Then
            dtgIEstadual.Columns("ICMSValorPautaOpeInt").HeaderText = "ICMSValorPautaOpeIntInd"
        End If
        If dtgIEstadual.Columns.Contains("LeiICMSOpetInt") Then
            dtgIEstadual.Columns("LeiICMSOpetInt").HeaderText = "LeiICMSOpetIntInd"
        End If
        If dtgIEstadual.Columns.Contains("IVAAjustado") Then
            dtgIEstadual.Columns("IVAAjustado").HeaderText = "IVAAjustadoInd"
        End If
        If dtgIEstadual.Columns.Contains("IVAAjustadoImp") Then
            dtgIEstadual.Columns("IVAAjustadoImp").HeaderText = "IVAAjustadoImpInd"
        End If

        ' CST is shown with the header "CSTAtc".
        If dtgIEstadual.Columns.Contains("CST") Then
            dtgIEstadual.Columns("CST").HeaderText = "CSTAtc"
        End If

        ' A Produtos instance built from the same three connection strings as elsewhere, used here
        ' only to translate column names into header text.
        Dim objMSLegendaGrids = New Produtos(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)
        ' The loop starts at index 1, so column 0 keeps its header. Every later column's header is
        ' replaced by the dictionary result for its Name. For example, a column named "CST" at
        ' index 3 ends up with whatever the dictionary returns for "CST", not "CSTAtc".
        For x As Integer = 1 To dtgIEstadual.Columns.Count - 1
            dtgIEstadual.Columns(x).HeaderText = objMSLegendaGrids.DicionarioColunasGridSefaz(dtgIEstadual.Columns(x).Name.Trim, "Cadastro")
        Next

        ' Both branches set AllCells, so every column is sized to its widest cell or header,
        ' including the ones hidden above.
        For col As Integer = 0 To dtgIEstadual.ColumnCount - 1
            If col = (dtgIEstadual.ColumnCount - 1) Then
                dtgIEstadual.Columns(col).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            Else
                dtgIEstadual.Columns(col).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            End If
        Next

        dtgIEstadual.DefaultCellStyle.NullValue = ""
        dtgIEstadual.DefaultCellStyle.WrapMode = DataGridViewTriState.False
        dtgIEstadual.AllowUserToAddRows = False
        dtgIEstadual.AllowUserToDeleteRows = False
        ' The grid is locked by default and unlocked only when EfetivamenteTemPRD is False. The
        ' flag is read at the moment this method runs, so a later change to it has no effect until
        ' the grid is formatted again.
        dtgIEstadual.ReadOnly = True
        If Not EfetivamenteTemPRD Then
            dtgIEstadual.ReadOnly = False
        End If
        dtgIEstadual.AllowUserToResizeColumns = True
        dtgIEstadual.AllowUserToResizeRows = False

        dtgIEstadual.MultiSelect = False
        dtgIEstadual.SelectionMode = DataGridViewSelectionMode.RowHeaderSelect
        dtgIEstadual.RowHeadersVisible = False

        ' Runs last, after the header, sizing and read-only settings above. Whatever
        ' AtivarColunasGrid changes on this grid is applied on top of them.
        AtivarColunasGrid(dtgIEstadual)
    End Sub

    ''' <summary>
    ''' Shows the rates grid as a compact matrix. Every column gets a fixed width of 40 pixels and
    ''' centred cells, whatever the columns are named, and with no columns the loop simply does not
    ''' run.
    ''' </summary>
    Private Sub FormataDataGridAliquotas()
        For col As Integer = 0 To dtgAliquotas.ColumnCount - 1
            dtgAliquotas.Columns(col).Width = 40
            dtgAliquotas.Columns(col).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next

        Dim AlternatingRowsDefaultCellStyleDataGrid04 As New DataGridViewCellStyle
        AlternatingRowsDefaultCellStyleDataGrid04.BackColor = Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(248, Byte), Integer))
        dtgAliquotas.AlternatingRowsDefaultCellStyle = AlternatingRowsDefaultCellStyleDataGrid04

        dtgAliquotas.AllowUserToAddRows = False
        dtgAliquotas.AllowUserToDeleteRows = False
        ' The grid is read-only and selects one cell at a time with no row headers, so a click
        ' picks out a single rate rather than a row.
        dtgAliquotas.ReadOnly = True

        dtgAliquotas.MultiSelect = False
        dtgAliquotas.SelectionMode = DataGridViewSelectionMode.CellSelect
        dtgAliquotas.RowHeadersVisible = False

    End Sub

End Class
