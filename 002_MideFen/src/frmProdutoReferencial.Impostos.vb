Partial Public Class frmProdutoReferencial

    ''' <summary>
    ''' Shows the taxes of the selected referential that SelectRegistroCompleto read into ds: the
    ''' federal rows in the main, _1 and _2 tabs and the state rows in dtgIEstadual.
    ''' </summary>
    Private Sub CarregaImpostos(ByVal ds As DataSet, ByVal PossiveisVigenciaInicio As String, ByVal LocalPesquisa As String)
        If PossiveisVigenciaInicio.Trim.Length <> 0 Then
            cmbVigenciaInicio.Items.Clear()
            cmbVigenciaInicio.Items.AddRange(PossiveisVigenciaInicio.Split("|"c))
        End If
        frmProduto.CarregaImpostosFederais(Me, ds.Tables("ProdutosFederal"), "")
        frmProduto.CarregaImpostosFederais(Me, ds.Tables("ProdutosFederal1"), "_1")
        frmProduto.CarregaImpostosFederais(Me, ds.Tables("ProdutosFederal2"), "_2")
        If Not ds.Tables.Contains("ProdutosSefaz") Then Exit Sub
        dtgIEstadual.DataSource = ds
        dtgIEstadual.DataMember = "ProdutosSefaz"
        FormataDataGridIEstadual()
    End Sub

    ''' <summary>
    ''' Shows the state grid columns of the ticked operation: industry entries (no suffix), retail
    ''' (Var), wholesale (Atc), interstate (InterEst, Confaz, OpeInter) or exits (Saida, CEST);
    ''' "all entries" shows every entry group. Other columns keep their visibility.
    ''' </summary>
    Private Sub AtivarColunasGrid()
        If dtgIEstadual.Columns.Count = 0 Then Exit Sub
        Dim Saidas As Boolean = chkSaidas.Checked Or ckbECF.Checked Or ckbNFCe.Checked Or ckbSAT.Checked Or ckbXML.Checked
        Dim Industria() As String = {"IVAOpeInt", "ICMSValorPautaOpeInt", "ICMSValorPautaIndQtdeProduto", "IVAAjustado", "IVAAjustadoImp", "Artigo", _
            "CSTInd", "ICMSAliqOpeInt", "ICMSAliqOpeIntFCP", "ICMSReducOpeInt", "ICMSAliqFinalOpeInt", "LeiICMSOpetIntFCP", "LeiICMSOpetInt"}
        For Each Coluna As DataGridViewColumn In dtgIEstadual.Columns
            Dim Nome As String = Coluna.Name
            If Nome.Contains("InterEst") Or Nome.Contains("Confaz") Or Nome.StartsWith("ICMSReducOpeInter") Then
                Coluna.Visible = chkTodasEntradas.Checked Or chkInter.Checked
            ElseIf Nome.StartsWith("Saida") Or Nome = "CEST" Or Nome = "flagFEEF" Or Nome = "ICMSAliqEfetiva" Then
                Coluna.Visible = Saidas
            ElseIf Nome.EndsWith("Var") Then
                Coluna.Visible = chkTodasEntradas.Checked Or chkVarejo.Checked
            ElseIf Nome.EndsWith("Atc") Or Nome = "CST" Then
                Coluna.Visible = chkTodasEntradas.Checked Or chkAtacado.Checked
            ElseIf Nome.EndsWith("EntradaInd") Or Array.IndexOf(Industria, Nome) >= 0 Then
                Coluna.Visible = chkTodasEntradas.Checked Or chkIndustria.Checked
            End If
        Next
    End Sub

End Class
