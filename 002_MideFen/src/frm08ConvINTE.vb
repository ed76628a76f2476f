Public Class frm08ConvINTE

    ''' <summary>
    ''' Sintegra CFOP/CST conversion rules (ConversaoRegras), opened from the menu for one inbox.
    ''' </summary>
    Public Identificacao As String = ""
    Public MySettingsConnectionStringDB2 As String = ""
    Public MySettingsConnectionStringDB As String = ""
    Public MySettingsUsuarioLogin As String = ""
    Public OptanteSimplesNacional As String = ""
    Public TSPED As String = ""

    ''' <summary>
    ''' A new ConversaoRegras for each action.
    ''' </summary>
    Private Function Regras() As ConversaoRegras
        Return New ConversaoRegras(MySettingsConnectionStringDB2, MySettingsConnectionStringDB)
    End Function

    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

    Private Sub frm08ConvINTE_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Call Regras().PopulaListaCFOPConversao(lstCFOP, lstCFOPDesc)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        End Try
        cmbTipoImposto.SelectedIndex = 0
    End Sub

    Private Sub cmbTipoImposto_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTipoImposto.SelectedIndexChanged
        Call cmbNomeRegra_SelectedIndexChanged(sender, e)
        Try
            Call Regras().CriaComboNomeRegra(Nothing, cmbNomeRegra, cmbTipoImposto.Text, True)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        End Try
        If cmbNomeRegra.Items.Count > 0 Then cmbNomeRegra.SelectedIndex = 0
    End Sub

    Private Sub cmbNomeRegra_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbNomeRegra.SelectedIndexChanged
        ' The grid belongs to the tax type and rule it was loaded for; Salvar and Excluir act on the ones shown.
        DataGridView1.DataSource = Nothing
    End Sub

    Private Sub btnAtualizar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAtualizar.Click
        Try
            Call Regras().PopulaGridCFOPConvSintegra(DataGridView1, cmbTipoImposto.Text, cmbNomeRegra.Text, "Cadastro")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        End Try
    End Sub

    Private Sub btnSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalvar.Click
        DataGridView1.EndEdit()
        Try
            ' Reloaded after saving so the Original columns hold the saved keys and FlagSalvar is back to 'N'.
            If Regras().SalvaCFOPConversaoSintegra(DataGridView1, cmbTipoImposto.Text, cmbNomeRegra.Text, False, False, MySettingsUsuarioLogin) Then
                Call btnAtualizar_Click(sender, e)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        End Try
    End Sub

    Private Sub btnExcluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcluir.Click
        If DataGridView1.CurrentRow Is Nothing Then Exit Sub
        If MsgBox("Excluir Linha?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "MENSAGEM") = MsgBoxResult.No Then Exit Sub
        Try
            ' The stored line is found by its key as loaded.
            With DataGridView1.CurrentRow
                If Regras().ExcluiCFOPConversaoSintegra(cmbTipoImposto.Text, cmbNomeRegra.Text, .Cells("CFOPOriginal").Value.ToString.Trim, .Cells("CSTOriginal").Value.ToString.Trim, .Cells("AplicacaoOriginal").Value.ToString.Trim) Then
                    Call btnAtualizar_Click(sender, e)
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        End Try
    End Sub

    Private Sub DataGridView1_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged
        ' Only lines flagged "S" are saved; any change to a data line marks it.
        If e.RowIndex < 0 OrElse DataGridView1.Columns(e.ColumnIndex).Name = "FlagSalvar" Then Exit Sub
        DataGridView1.Rows.Item(e.RowIndex).Cells("FlagSalvar").Value = "S"
    End Sub

    Private Sub lstCFOP_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstCFOP.SelectedIndexChanged, lstCFOPDesc.SelectedIndexChanged
        ' The two lists are filled in step: line i of one describes line i of the other.
        lstCFOP.SelectedIndex = sender.SelectedIndex
        lstCFOPDesc.SelectedIndex = sender.SelectedIndex
    End Sub

End Class
