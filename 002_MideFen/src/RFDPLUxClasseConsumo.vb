''' <summary>
''' A Windows Forms screen for linking a product to a two-digit consumption class code and listing
''' the existing links in a grid. Every action builds a new PLUxClasseConsumo from the two public
''' fields and calls it: save, delete, grid load and product description lookup. After a successful
''' save or delete, the form clears its inputs and reloads the grid. Clicking a grid row does the
''' reverse: it fills the product box, looks up its description and selects the matching combo
''' entry.
''' </summary>
Public Class RFDPLUxClasseConsumo

    ''' <summary>
    ''' Passed with CaixaEntrada to every PLUxClasseConsumo this form creates; the form never
    ''' assigns either field itself, so the caller sets them.
    ''' </summary>
    Public ConnectionStringCentralizador As String = ""
    Public CaixaEntrada As String = ""


    Private Sub RFDPLUxClasseConsumo_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        cmbCOD_CONS.Items.Clear()
        ' The blank two-space entry yields a two-space code when taken through Mid.
        cmbCOD_CONS.Items.Add("  ")
        ' Every entry starts with its two-character code, because saving and row matching read
        ' only the first two characters.
        cmbCOD_CONS.Items.Add("01-Comercial")
        cmbCOD_CONS.Items.Add("02-Consumo Próprio")
        cmbCOD_CONS.Items.Add("03-Iluminação Pública")
        cmbCOD_CONS.Items.Add("04-Industrial")
        cmbCOD_CONS.Items.Add("05-Poder Público")
        cmbCOD_CONS.Items.Add("06-Residencial")
        cmbCOD_CONS.Items.Add("07-Rural")
        cmbCOD_CONS.Items.Add("08-Serviço Público")


        Limpar_Tela()

    End Sub

    Private Sub btnSair_Click(sender As System.Object, e As System.EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

    Private Sub btnNovo_Click(sender As System.Object, e As System.EventArgs) Handles btnNovo.Click
        Limpar_Tela()
    End Sub

    Private Sub Limpar_Tela()
        txtProduto.Text = ""
        cmbCOD_CONS.SelectedIndex = -1
        lblDescricaoProduto.Text = ""
    End Sub

    Private Sub btnSalvar_Click(sender As System.Object, e As System.EventArgs) Handles btnSalvar.Click
        Dim pcFat As New PLUxClasseConsumo(ConnectionStringCentralizador, CaixaEntrada)
        Try
            pcFat.Produto = txtProduto.Text.Trim
            ' Keeps just the code, e.g. "06-Residencial" gives "06"; an empty combo text gives "".
            pcFat.ClasseConsumo = Mid(cmbCOD_CONS.Text, 1, 2)
            pcFat.IncluirRegistro()

            Limpar_Tela()
            ' The refresh handler ignores its arguments, so passing Nothing just reloads the grid.
            btnRefresh_Click(Nothing, Nothing)
        Catch ex As Exception
            MsgBox("ERRO AO SALVAR. " & ex.Message, MsgBoxStyle.Information, "ERRO")
        End Try
    End Sub

    Private Sub btnExcluir_Click(sender As System.Object, e As System.EventArgs) Handles btnExcluir.Click
        Dim pcFat As New PLUxClasseConsumo(ConnectionStringCentralizador, CaixaEntrada)
        Try
            pcFat.Produto = txtProduto.Text.Trim
            pcFat.ExcluirRegistro()
            Limpar_Tela()
            btnRefresh_Click(Nothing, Nothing)
        Catch ex As Exception
            MsgBox("ERRO AO EXCLUIR. " & ex.Message, MsgBoxStyle.Information, "ERRO")
        End Try

    End Sub

    Private Sub btnRefresh_Click(sender As System.Object, e As System.EventArgs) Handles btnRefresh.Click
        Dim pcFat As New PLUxClasseConsumo(ConnectionStringCentralizador, CaixaEntrada)
        Try
            pcFat.PopulaGrid(DataGridView1)

            ' Grid styling is reapplied after every PopulaGrid call, so each reload ends with the
            ' same look and read-only behaviour.
            DataGridView1.DefaultCellStyle.NullValue = ""
            DataGridView1.DefaultCellStyle.WrapMode = DataGridViewTriState.True

            DataGridView1.AllowUserToAddRows = False
            DataGridView1.AllowUserToDeleteRows = False
            DataGridView1.AllowUserToResizeColumns = True
            DataGridView1.AllowUserToResizeRows = False

            Dim AlternatingRow As DataGridViewCellStyle = New DataGridViewCellStyle()
            AlternatingRow.BackColor = Color.FromArgb(216, 228, 248)
            DataGridView1.AlternatingRowsDefaultCellStyle = AlternatingRow

            DataGridView1.MultiSelect = True
            DataGridView1.ReadOnly = True

            DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            DataGridView1.RowHeadersVisible = False

        Catch ex As Exception
            MsgBox("ERRO AO PESQUISAR. " & ex.Message, MsgBoxStyle.Information, "ERRO")
        End Try

    End Sub

    Private Sub txtProduto_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtProduto.LostFocus
        Dim pcFat As New PLUxClasseConsumo(ConnectionStringCentralizador, CaixaEntrada)
        Try
            ' A blank product skips the lookup and only clears the description.
            If txtProduto.Text.Trim <> "" Then
                lblDescricaoProduto.Text = pcFat.DescricaoProduto(txtProduto.Text.Trim)

                ' An empty description is taken to mean the product was not found, so the box is
                ' cleared to stop an unknown code being saved.
                If lblDescricaoProduto.Text.Trim = "" Then
                    txtProduto.Text = ""
                    MsgBox("Produto não Existe no Cadastro!", MsgBoxStyle.Exclamation, "ERRO")
                End If
            Else
                lblDescricaoProduto.Text = ""
            End If
        Catch ex As Exception
            MsgBox("ERRO AO PESQUISAR. " & ex.Message, MsgBoxStyle.Information, "ERRO")
        End Try

    End Sub

    Private Sub DataGridView1_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        ' A RowIndex of -1 is a header click and has no data row to load.
        If e.RowIndex < 0 Then Exit Sub

        Limpar_Tela()

        Try
            txtProduto.Text = DataGridView1.Rows(e.RowIndex).Cells("Produto").Value.ToString.Trim
            ' Called directly so a row click fills the description and runs the same existence
            ' check as typing.
            txtProduto_LostFocus(Nothing, Nothing)

            'pegando a posição no combo
            For i As Integer = 0 To cmbCOD_CONS.Items.Count - 1
                ' If no entry's prefix matches the row's ClasseConsumo, the combo stays at -1 from
                ' Limpar_Tela.
                If Mid(cmbCOD_CONS.Items.Item(i).ToString, 1, 2) = DataGridView1.Rows(e.RowIndex).Cells("ClasseConsumo").Value.ToString.Trim Then
                    cmbCOD_CONS.SelectedIndex = i
                    Exit For
                End If
            Next

        Catch ex As Exception
            MsgBox("Mensagem do Processamento: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Finally
            ' Runs on success and on error alike, so the cursor is always put back.
            Me.Cursor = Cursors.Default
        End Try

    End Sub
End Class
