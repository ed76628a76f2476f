''' <summary>
''' A lookup window for service product codes: the caller fills the public fields (connection
''' strings, year, month, cash box, filters), and the refresh handler passes them to
''' MideFen.NFServico.BuscaCodigosServicoPLU, which fills a DataSet whose first table is bound to
''' the grid. A single result is copied into ProdutoServico and DescricaoProduto straight away.
''' Otherwise the Voltar button copies the selected row's Produto and Descricao cells into those
''' fields and closes the form, so the choice stays readable afterwards.
''' </summary>
Public Class RFDNFServicoPLU

    Public ProdutoServico As String = ""
    Public DescricaoProduto As String = ""
    Public Ano As String = ""
    Public Mes As String = ""
    Public CaixaEntrada As String = ""
    Public TSPED As String = ""
    Public PRD As String = ""
    Public IND_OPER As String = ""
    Public CodigoServico As String = ""

    Public MySettingsConnectionStringMYGASGER As String = ""
    Public MySettingsConnectionStringCENTRALIZADOR As String = ""
    Public ConnectionStringSPED As String = ""


    Public Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click


        Dim Documento As New MideFen.NFServico(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED, Ano, Mes, CaixaEntrada, TSPED)

        Dim Ds As New DataSet

        ' IND_OPER and PRD are set on the document before the search runs; IND_OPER is also passed
        ' as an argument.
        Documento.IND_OPER = IND_OPER
        Documento.PRD = PRD

        Documento.BuscaCodigosServicoPLU(CodigoServico, ProdutoServico, DescricaoProduto, Ds, IND_OPER)

        ' Requires the search to have added at least one table to Ds.
        Me.DataGridView1.DataSource = Ds.Tables(0)
        FormataDataGrid()

        If Me.DataGridView1.Rows.Count > 0 Then
            Me.DataGridView1.Rows(0).Selected = True

            ' With exactly one row, the fields are filled here, so they hold a value even if
            ' Voltar is never pressed.
            If Me.DataGridView1.Rows.Count = 1 Then
                Me.ProdutoServico = Me.DataGridView1.SelectedRows(0).Cells("Produto").Value.ToString.Trim
                Me.DescricaoProduto = Me.DataGridView1.SelectedRows(0).Cells("Descricao").Value.ToString.Trim
            End If
        End If

    End Sub

    Private Sub btnVoltar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVoltar.Click

        Try

            ' With no selected row, SelectedRows(0) throws; the empty Catch swallows it, leaving
            ' the fields unchanged and the form open.
            Me.ProdutoServico = Me.DataGridView1.SelectedRows(0).Cells("Produto").Value.ToString.Trim
            Me.DescricaoProduto = Me.DataGridView1.SelectedRows(0).Cells("Descricao").Value.ToString.Trim

            Me.Close()
            Me.Dispose()

        Catch ex As Exception

        End Try

    End Sub

    Private Sub FormataDataGrid()
        For i As Integer = 0 To DataGridView1.ColumnCount - 1


            ' The last column fills the remaining width; the others size to their displayed cells.
            If i = DataGridView1.ColumnCount - 1 Then
                Me.DataGridView1.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            Else
                Me.DataGridView1.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            End If

        Next i

        DataGridView1.AllowUserToAddRows = False
        DataGridView1.AllowUserToDeleteRows = False
        DataGridView1.AllowUserToResizeColumns = True
        DataGridView1.AllowUserToResizeRows = False
        'Altera cor das linhas
        Dim x1 As New DataGridViewCellStyle
        x1.BackColor = Color.FromArgb(216, 228, 248) : DataGridView1.AlternatingRowsDefaultCellStyle = x1
        ' Single full-row selection makes SelectedRows(0) the one chosen row that both handlers
        ' read.
        DataGridView1.MultiSelect = False
        DataGridView1.ReadOnly = True
        DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DataGridView1.RowHeadersVisible = False
    End Sub


End Class
