' Handles product search in the first grid and refreshes the protocol grid for the selected
' product. A search starts below the selected row and compares each cell with the typed text,
' ignoring case and some accents. It selects and scrolls to the first match and stores that row's
' first three cells in SelecionadoCodigo, SelecionadoDescricao and SelecionadoCEST. The protocol
' filter handler then reads SelecionadoCodigo to repopulate DataGridView3.
Imports MideFen.Funcoes

Partial Public Class frmProdutoReferencial
    Inherits System.Windows.Forms.Form


    Private Sub btnProcurar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProcurar.Click
        ' -1 means no row is selected, so every row is searched. Otherwise rows at or above the
        ' selection are skipped, so repeated clicks step to the next match. For example, with row
        ' 3 selected the search resumes at row 4. The search does not wrap around, so if there is
        ' no later match the selection stays as it was.
        Dim posic_combo_aux As Integer = -1
        If DataGridView1.SelectedRows.Count > 0 Then posic_combo_aux = DataGridView1.SelectedRows(0).Index

        Dim retorno As String = Nothing

        If Not txtProcurar.Text = String.Empty Then
            For Each colum As DataGridViewRow In DataGridView1.Rows
                If colum.Index <= posic_combo_aux Then
                    Continue For
                End If
                For Each Celula As DataGridViewCell In DataGridView1.Rows(colum.Index).Cells
                    ' Both sides are lowercased and passed through TiraAcentos. Only the cell
                    ' value is trimmed, so spaces typed in the search box must match literally.
                    retorno = TiraAcentos(Celula.Value.ToString.Trim.ToLower)
                    If retorno.Contains(TiraAcentos(txtProcurar.Text.ToLower)) Then

                        DataGridView1.ClearSelection()
                        DataGridView1.Rows(Celula.RowIndex).Selected = True


                        ' The matched row's first three cells become the shared selection that the
                        ' protocol handler later uses.
                        SelecionadoCodigo = DataGridView1.Rows(Celula.RowIndex).Cells(0).Value.ToString.Trim
                        SelecionadoDescricao = DataGridView1.Rows(Celula.RowIndex).Cells(1).Value.ToString.Trim
                        SelecionadoCEST = DataGridView1.Rows(Celula.RowIndex).Cells(2).Value.ToString.Trim

                        DataGridView1.FirstDisplayedScrollingRowIndex = Celula.RowIndex


                        ' Only the first match is taken.
                        Exit Sub
                    End If

                Next
            Next
        End If

    End Sub
    ''' <summary>
    ''' Removes apostrophes and maps only the listed lowercase accented letters, so other marks such
    ''' as â or ê remain. For example, "açúcar" becomes "acucar".
    ''' </summary>
    Private Function TiraAcentos(ByVal Texto As String) As String
        Texto = Texto.Replace("ç", "c")
        Texto = Texto.Replace("'", "")
        Texto = Texto.Replace("á", "a")
        Texto = Texto.Replace("é", "e")
        Texto = Texto.Replace("í", "i")
        Texto = Texto.Replace("ó", "o")
        Texto = Texto.Replace("ú", "u")
        Texto = Texto.Replace("ã", "a")
        Texto = Texto.Replace("õ", "o")
        Return Texto
    End Function


    Private Sub chkIndustria_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkInter.CheckedChanged, _
                                                                                                             chkIndustria.CheckedChanged, _
                                                                                                             chkVarejo.CheckedChanged, _
                                                                                                             ckbECF.CheckedChanged, _
                                                                                                             ckbNFCe.CheckedChanged, _
                                                                                                             ckbSAT.CheckedChanged, _
                                                                                                             ckbXML.CheckedChanged, _
                                                                                                             chkAtacado.CheckedChanged, _
                                                                                                             chkTodasEntradas.CheckedChanged, _
                                                                                                             chkSaidas.CheckedChanged

        ' Every listed checkbox shares this handler, which only reapplies the grid columns.
        AtivarColunasGrid()

    End Sub


    Private Sub cmbFiltroUFDestino_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbFiltroUFDestino.SelectedIndexChanged, cmbFiltroUFOrigem.SelectedIndexChanged, ChkVigenciaConcluidaProtocolo.CheckedChanged
        Try

            'Atualiza UF pre selecionada
            If SelecionadoCodigo.Trim.Length = 0 Then
                ' If no code has been stored by a search yet, the code is taken from the currently
                ' selected row.
                If DataGridView1.SelectedRows.Count > 0 Then
                    SelecionadoCodigo = DataGridView1.SelectedRows(0).Cells(0).Value.ToString.Trim
                End If
            End If

            If SelecionadoCodigo.Trim.Length > 0 Then

                Dim CRT As Produtos = New Produtos(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)
                ' Fills DataGridView3 using the product code, the origin and destination UF
                ' filters and the concluded-validity option. Formatting runs afterwards because it
                ' acts on the grid once it is populated.
                CRT.PopularGridProtocolo(DataGridView3, UF, SelecionadoCodigo, IndAtiv, ChkVigenciaConcluidaProtocolo.Checked, cmbFiltroUFOrigem.Text, cmbFiltroUFDestino.Text)
                FormataGridProtocolos()

            End If

        Catch ex As Exception
            ' Any failure is shown to the user rather than escaping the event handler.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
