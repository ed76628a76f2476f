Imports System.Data.OleDb
Imports RalvaNia

Partial Public Class frmProduto
    Inherits System.Windows.Forms.Form


#Region "REGISTRO 0205 e 0206"

    ''' <summary>
    ''' Adds a blank R0205 row for the current year and month and the selected product. It is
    ''' blocked on the history database and when this inbox is not the reference inbox.
    ''' </summary>
    Private Sub btnR0205_Click(sender As System.Object, e As System.EventArgs) Handles btnR0205.Click

        If EstaServidorHistorico = "S" Then
            MsgBox("Esta Conexão é com o Database Histórico. Funcionalidade Não Disponível!", vbExclamation, "MENSAGEM")
            Exit Sub
        End If

        If ManutencaoProibida = True Then
            MsgBox("Caixa de Entrada Selecionada Não é a Caixa de Entrada (" & CaixaEntradaBaseRelacionaProduto & ") Usada para Referenciar Todas as Demais." & vbCrLf & _
                   "Operações de Manutenção do Cadastro estão Desabilitadas nesta Caixa de Entrada Selecionada.", vbCritical, "MENSAGEM")
            Exit Sub
        End If
        ' A grid with no columns has no layout to take the new row.
        If dtg0205.Columns.Count = 0 Then Exit Sub

        ' The array holds nine elements (0 to 8), and element 8 stays Nothing. Rows.Add fills
        ' columns by position, so this order must match the R0205 column order.
        Dim incluirObj(8) As String
        incluirObj(0) = Year(Now)
        incluirObj(1) = Month(Now)
        incluirObj(2) = Me.CaixaEntrada

        If dtgProdutos.SelectedRows.Count > 0 Then
            incluirObj(3) = dtgProdutos.SelectedRows(0).Cells("Produto").Value.ToString.Trim
        ElseIf dtgProdutos.Rows.Count > 0 Then
            incluirObj(3) = dtgProdutos.Rows(0).Cells("Produto").Value.ToString.Trim
        Else
            Exit Sub
        End If
        incluirObj(4) = ""
        incluirObj(5) = ""
        incluirObj(6) = ""
        ' Now.Date drops the time part. The value is stored as text in the string array.
        incluirObj(7) = Now.Date

        ' A data-bound DataGridView does not accept Rows.Add, so in the bound case the row goes
        ' into table R0205 and the binding displays it.
        If dtg0205.DataSource Is Nothing = False Then
            Dim dSet As DataSet
            dSet = dtg0205.DataSource
            dSet.Tables("R0205").Rows.Add(incluirObj)
        Else
            dtg0205.Rows.Add(incluirObj)
        End If

        FormataDataGridR0205()
    End Sub

    ''' <summary>
    ''' Deletes each selected row that matches month, year, item code and description. OLE DB binds
    ''' ? placeholders by position, so each AddWithValue must follow the order of its ? in the SQL.
    ''' The parameters are cleared on each pass because the same command is reused.
    ''' </summary>
    Private Sub btn0205_Click(sender As System.Object, e As System.EventArgs) Handles btn0205.Click
        Dim olecon As New OleDbConnection
        Try
            If EstaServidorHistorico = "S" Then
                MsgBox("Esta Conexão é com o Database Histórico. Funcionalidade Não Disponível!", vbExclamation, "MENSAGEM")
                Exit Sub
            End If

            Dim olecmd As New OleDbCommand

            Dim Sql As String = ""
            If dtg0205.SelectedRows.Count > 0 Then
                ' Only the current row is checked against the new-row placeholder. The loop then
                ' deletes every selected row except the new-row placeholder.
                If dtg0205.CurrentRow.IsNewRow = False Then
                    If MsgBox("Excluir Linha?", vbQuestion + vbYesNo + vbDefaultButton2, "MENSAGEM") = MsgBoxResult.Yes Then
                        olecon.ConnectionString = ConnectionStringSPED
                        olecmd.Connection = olecon
                        If olecon.State = Data.ConnectionState.Closed Then olecon.Open()
                        For x As Integer = 0 To dtg0205.SelectedRows.Count - 1
                            If dtg0205.SelectedRows(x).IsNewRow Then Continue For
                            olecmd.Parameters.Clear()
                            Sql = "DELETE FROM R0205"
                            Sql += " WHERE Mes = ?"
                            olecmd.Parameters.AddWithValue("@Mes", dtg0205.SelectedRows(x).Cells("Mes").Value.ToString.Trim)
                            Sql += " AND Ano = ?"
                            olecmd.Parameters.AddWithValue("@Ano", dtg0205.SelectedRows(x).Cells("Ano").Value.ToString.Trim)
                            Sql += " AND COD_ITEM = ?"
                            olecmd.Parameters.AddWithValue("@COD_ITEM", dtg0205.SelectedRows(x).Cells("COD_ITEM").Value.ToString.Trim)
                            Sql += " AND DESCRICAO = ?"
                            olecmd.Parameters.AddWithValue("@DESCRICAO", dtg0205.SelectedRows(x).Cells("DESCRICAO").Value.ToString.Trim)
                            olecmd.CommandText = Sql
                            olecmd.ExecuteNonQuery()
                        Next
                        MsgBox("Registo(s) Excluidos com Sucesso!", vbInformation, "MENSAGEM")
                    End If
                End If
            End If

            btnRefresh_Click(sender, e)
            If olecon.State = Data.ConnectionState.Open Then olecon.Close()

        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "MENSAGEM DE ERRO")
        Finally
            If olecon.State = Data.ConnectionState.Open Then olecon.Close()
        End Try
    End Sub

    Private Sub btnExcel205_Click(sender As System.Object, e As System.EventArgs) Handles btnExcel205.Click
        If dtg0205.Rows.Count = 0 Then
            MsgBox("Não Há Registros Listados/Selecionados Para Expotar", vbInformation, "MENSAGEM")
            Exit Sub
        End If

        If MsgBox("Dependendo do Numero de Linhas x Colunas Esta Operação Pode Levar Algum Tempo." & vbCrLf & vbCrLf & _
                  "Exportar?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = vbNo Then Exit Sub

        Me.Cursor = Cursors.WaitCursor
        ' DoEvents lets the wait cursor appear before the export holds the UI thread.
        Application.DoEvents()

        Funcoes.ExportToExcel(dtg0205, "", False, False)

    End Sub

    Private Sub dtg0205_CellValidating(sender As Object, e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dtg0205.CellValidating
        ' Only edits made by the user are handled, not validation raised while the cell is not
        ' being edited.
        If dtg0205.IsCurrentCellInEditMode = False Then Exit Sub

        Select Case dtg0205.Columns(e.ColumnIndex).Name
            Case "DT_FIM"
                ' The DT_FIM entry is trimmed and upper-cased, then Mes and Ano are derived from
                ' it when it is a date. For example, month 3 gives "03" through the "#00" format, and the year keeps
                ' four digits. CDate parses using the current culture.
                dtg0205.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = e.FormattedValue.ToString.Trim.ToUpper
                If IsDate(dtg0205.Rows(e.RowIndex).Cells("DT_FIM").Value) Then
                    dtg0205.Rows(e.RowIndex).Cells("Mes").Value = CDate(dtg0205.Rows(e.RowIndex).Cells("DT_FIM").Value).Month.ToString("#00")
                    dtg0205.Rows(e.RowIndex).Cells("Ano").Value = CDate(dtg0205.Rows(e.RowIndex).Cells("DT_FIM").Value).Year.ToString("#0000")
                End If
        End Select

        ' RefreshEdit pushes the rewritten values back into the editing control so the user sees
        ' them.
        dtg0205.RefreshEdit()
    End Sub

#End Region

    Private Sub cmbUFImp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbUFImp.SelectedIndexChanged
        Dim Produtos As New Produtos(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)
        Dim dSetLocal As New DataSet
        Dim dSetSefaz As New DataSet
        Dim ProdutoDescricao As String = ""
        Dim Produto As String = ""

        ' If the chosen state is the inbox's own state, the local full record is loaded. Otherwise
        ' the Sefaz record for the referential code is loaded.
        If cmbUFImp.Text.Trim = CaixaEntradaUF Then
            Produto = txtProduto.Text
            Produtos.SelectRegistroCompleto("L", dSetLocal, Produto, IndAtiv, txtDataReferencia.Value, Me.CaixaEntrada, Me.VincularCaixaEntradaProdutosCB, ProdutoDescricao, Me.IndAtiv1, Me.IndAtiv2, Me.ProdutoReferencialSPED, Me.RegimeEspecialICMS, Me.RegimeEspecialICMSDePara, Me.RegimeEspecialICMS2, Me.RegimeBenefEspICMS, CaixaEntradaUF)
        Else
            ' When the referential code equals this literal, other states also load the local full
            ' record, passing the chosen state instead of CaixaEntradaUF.
            If txtProdutoReferencialSPED.Text = "12345678.999" Then
                Produto = txtProduto.Text
                Produtos.SelectRegistroCompleto("L", dSetLocal, Produto, IndAtiv, txtDataReferencia.Value, Me.CaixaEntrada, Me.VincularCaixaEntradaProdutosCB, ProdutoDescricao, Me.IndAtiv1, Me.IndAtiv2, Me.ProdutoReferencialSPED, Me.RegimeEspecialICMS, Me.RegimeEspecialICMSDePara, Me.RegimeEspecialICMS2, Me.RegimeBenefEspICMS, cmbUFImp.Text.Trim)
            Else
                Produto = txtProdutoReferencialSPED.Text
                Produtos.SelectRegistroSefaz("M", dSetLocal, Produto, "V", cmbUFImp.Text.Trim, IndAtiv)
            End If
        End If


        ' The grid binds to table "ProdutosSefaz" whichever loader ran, so both loaders must fill
        ' a table with that name.
        dtgIEstadual.DataSource = dSetLocal
        dtgIEstadual.DataMember = "ProdutosSefaz"
        FormataDataGridIEstadual(dtgIEstadual)

        ' For regime "S", a copy of the DataSet is translated, so dtgIEstadual keeps the source
        ' codes and dtgIEstadual_SN shows the translated ones.
        If RegimeTributario = "S" Then
            dSetSefaz = dSetLocal.Copy
            DeParaSimplesNacional(dSetSefaz, True)


            dtgIEstadual_SN.DataSource = dSetSefaz
            dtgIEstadual_SN.DataMember = "ProdutosSefaz"
            dtgIEstadual_SN.Visible = True
            FormataDataGridIEstadual(dtgIEstadual_SN)
        End If

        ' Protocol agreements are filtered by the chosen state, the referential code, the
        ' completed-validity option and the origin and destination filters.
        Produtos.PopularGridProtocolo(DataGridView3, Me.cmbUFImp.Text, txtProdutoReferencialSPED.Text.ToString.Trim, IndAtiv, ChkVigenciaConcluidaProtocolo.Checked, cmbFiltroUFOrigem.Text, cmbFiltroUFDestino.Text)
        FormataGridProtocolos()
    End Sub

    Private Sub cmbUFImpSN_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbUFImpSN.SelectedIndexChanged
        Dim Produtos As New Produtos(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)
        Dim dSetLocal As New DataSet
        Dim dSetSefaz As New DataSet
        Dim ProdutoDescricao As String = ""
        Dim Produto As String = ""

        ' This handler works like cmbUFImp but without the literal referential-code case and
        ' without refreshing the protocol grid. It also activates the SN grid columns.
        If cmbUFImpSN.Text.Trim = CaixaEntradaUF Then
            Produto = txtProduto.Text
            Produtos.SelectRegistroCompleto("L", dSetLocal, Produto, IndAtiv, txtDataReferencia.Value, Me.CaixaEntrada, Me.VincularCaixaEntradaProdutosCB, ProdutoDescricao, Me.IndAtiv1, Me.IndAtiv2, Me.ProdutoReferencialSPED, Me.RegimeEspecialICMS, Me.RegimeEspecialICMSDePara, Me.RegimeEspecialICMS2, Me.RegimeBenefEspICMS, CaixaEntradaUF)
        Else
            Produto = txtProdutoReferencialSPED.Text
            Produtos.SelectRegistroSefaz("M", dSetLocal, Produto, "V", cmbUFImpSN.Text.Trim, IndAtiv)
        End If

        dtgIEstadual.DataSource = dSetLocal
        dtgIEstadual.DataMember = "ProdutosSefaz"
        FormataDataGridIEstadual(dtgIEstadual)

        If RegimeTributario = "S" Then
            dSetSefaz = dSetLocal.Copy
            DeParaSimplesNacional(dSetSefaz, True)


            dtgIEstadual_SN.DataSource = dSetSefaz
            dtgIEstadual_SN.DataMember = "ProdutosSefaz"
            dtgIEstadual_SN.Visible = True
            FormataDataGridIEstadual(dtgIEstadual_SN)
            AtivarColunasGridSN(dtgIEstadual_SN)
        End If
    End Sub

    Private Sub DeParaSimplesNacionalGrid(ByRef dtgIEstadual_SN As DataGridView)
        For x As Integer = 0 To dtgIEstadual_SN.Rows.Count - 1
            Dim SaidaCST As String
            ' SaidaCST is read from row x of dtgIEstadual, while the result goes to row x of
            ' dtgIEstadual_SN, so both grids must hold the same rows in the same order and
            ' dtgIEstadual must have at least as many rows.
            SaidaCST = dtgIEstadual.Rows(x).Cells("SaidaCST").Value

            ' XML and outputs modes map to credit-permitting codes (101, 201, 203), while SAT and
            ' NFCe modes map mostly to 102, 500 and 900. For example, "10" becomes 201 here but
            ' 500 in the branch below. If none of the four radio buttons is checked, no row is
            ' changed.
            If ckbXMLSN.Checked = True Or chkSaidasSN.Checked = True Then
                Select Case SaidaCST
                    Case "00"       'Tributada integralmente      --> CST 101 (Tributada pelo Simples Nacional com permissão de crédito)
                        dtgIEstadual_SN.Rows(x).Cells("SaidaCST").Value = "101"
                    Case "10"       'Tributada e com cobrança do ICMS por substituição tributária --> CST 201 (Tributada pelo Simples Nacional com permissão de crédito e com cobrança do ICMS por ST)
                        dtgIEstadual_SN.Rows(x).Cells("SaidaCST").Value = "201"
                    Case "20"       'Com redução de base de cálculo --> CST 101 (Tributada pelo Simples Nacional com permissão de crédito)
                        dtgIEstadual_SN.Rows(x).Cells("SaidaCST").Value = "101"
                    Case "30"       'Redução de base de cálculo e isenção ou não incidência para as demais --> CST 203 (Isenção do ICMS no Simples Nacional para faixa de receita bruta e com cobrança do ICMS por ST)
                        dtgIEstadual_SN.Rows(x).Cells("SaidaCST").Value = "203"
                    Case "40"       'Outra não incidência --> CST 103 (Isenção do ICMS no Simples Nacional para faixa de receita bruta)
                        dtgIEstadual_SN.Rows(x).Cells("SaidaCST").Value = "103"
                    Case "41"       'Não tributada    --> CST 400 (não tributada pelo Simples Nacional)
                        dtgIEstadual_SN.Rows(x).Cells("SaidaCST").Value = "400"
                    Case "50"       'Suspesão     --> CST 102 (Tributada pelo Simples Nacional sem permissão de crédito)
                        dtgIEstadual_SN.Rows(x).Cells("SaidaCST").Value = "102"
                    Case "51"       'Diferimento  --> CST 102 (Tributada pelo Simples Nacional sem permissão de crédito)
                        dtgIEstadual_SN.Rows(x).Cells("SaidaCST").Value = "102"
                    Case "60"       'Outra Não Incidência --> CST 500 (ICMS cobrado anteriormente por substituição tributária (substituído) ou por antecipação)
                        dtgIEstadual_SN.Rows(x).Cells("SaidaCST").Value = "500"
                    Case "70"       'Redução da base de cálculo e cobrança do ICMS por ST --> CST 201 (Tributada pelo Simples Nacional com permissão de crédito e com cobrança do ICMS por ST)
                        dtgIEstadual_SN.Rows(x).Cells("SaidaCST").Value = "201"
                    Case "90"       'Outros  --> CST 900 (Outras)
                        dtgIEstadual_SN.Rows(x).Cells("SaidaCST").Value = "900"
                    ' Codes not listed keep the value already in the SN grid.
                    Case Else
                        dtgIEstadual_SN.Rows(x).Cells("SaidaCST").Value = dtgIEstadual_SN.Rows(x).Cells("SaidaCST").Value
                End Select
            ElseIf ckbSATSN.Checked = True Or ckbNFCeSN.Checked = True Then
                Select Case SaidaCST
                    Case "00"       'Tributada integralmente      --> CST 102 (Tributada pelo Simples Nacional sem permissão de crédito)
                        dtgIEstadual_SN.Rows(x).Cells("SaidaCST").Value = "102"
                    Case "10"       'Tributada e com cobrança do ICMS por substituição tributária --> CST 500 (ICMS cobrado anteriormente por substituição tributária (substituído) ou por antecipação)
                        dtgIEstadual_SN.Rows(x).Cells("SaidaCST").Value = "500"
                    Case "20"       'Com redução de base de cálculo --> CST 102 (Tributada pelo Simples Nacional sem permissão de crédito)
                        dtgIEstadual_SN.Rows(x).Cells("SaidaCST").Value = "102"
                    Case "30"       'Redução de base de cálculo e isenção ou não incidência para as demais --> CST 900 (Outras)
                        dtgIEstadual_SN.Rows(x).Cells("SaidaCST").Value = "900"
                    Case "40"       'Outra não incidência --> CST 900 (Outras)
                        dtgIEstadual_SN.Rows(x).Cells("SaidaCST").Value = "900"
                    Case "41"       'Não tributada    --> CST 400 (não tributada pelo Simples Nacional)
                        dtgIEstadual_SN.Rows(x).Cells("SaidaCST").Value = "400"
                    Case "50"       'Suspesão     --> CST 102 (Tributada pelo Simples Nacional sem permissão de crédito)
                        dtgIEstadual_SN.Rows(x).Cells("SaidaCST").Value = "102"
                    Case "51"       'Diferimento  --> CST 102 (Tributada pelo Simples Nacional sem permissão de crédito)
                        dtgIEstadual_SN.Rows(x).Cells("SaidaCST").Value = "102"
                    Case "60"       'Outra Não Incidência --> CST 500 (ICMS cobrado anteriormente por substituição tributária (substituído) ou por antecipação)
                        dtgIEstadual_SN.Rows(x).Cells("SaidaCST").Value = "500"
                    Case "70"       'Redução da base de cálculo e cobrança do ICMS por ST --> CST 500 (ICMS cobrado anteriormente por substituição tributária (substituído) ou por antecipação)
                        dtgIEstadual_SN.Rows(x).Cells("SaidaCST").Value = "500"
                    Case "90"       'Outros  --> CST 900 (Outras)
                        dtgIEstadual_SN.Rows(x).Cells("SaidaCST").Value = "900"
                    Case Else
                        dtgIEstadual_SN.Rows(x).Cells("SaidaCST").Value = dtgIEstadual_SN.Rows(x).Cells("SaidaCST").Value
                End Select
            End If
        Next
    End Sub

End Class
