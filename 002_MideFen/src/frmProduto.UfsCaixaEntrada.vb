' Partial code of the product form that loads the states tied to the selected inbox and reacts to
' several controls on the form. UfsCaixaEntrada reads the inbox's contract row and its
' pipe-separated state list, binds the list to a grid and then fills two combo boxes from that
' grid. The click handlers that open child forms first check screen permission through
' Seguranca.TelaAutorizada, stop on denial or on any error in that check, and then copy the form's
' connection strings and inbox context into the child before showing it modally. Checkbox handlers
' re-run column setup on the state tax grids whenever a filter box changes.
Imports System.IO
Imports MideFen.TORROREXMonitorFuncoes
Imports System.Data.OleDb

Partial Public Class frmProduto
    Inherits System.Windows.Forms.Form

#Region "Variáveis"

#End Region

    ''' <summary>
    ''' Fills cmbUFImp and cmbUFImpSN with the states listed for the current Centralizador and
    ''' CaixaEntrada; if no contract row matches, both combos and DataGridView4 are left untouched.
    ''' Database errors and other errors are reported in separate message boxes, and the Finally
    ''' block closes the connection on every path.
    ''' </summary>
    Private Sub UfsCaixaEntrada()

        Dim SQL As String
        Dim NomeDatabaseCaixaEntrada As String
        Dim Fantasia As String
        Dim DataContrato As String

        Dim Query As OleDbCommand

        Dim Con As New OleDb.OleDbConnection()
        Query = New OleDbCommand

        Con.ConnectionString = (MySettingsConnectionStringMYGASGER)
        Query.Connection = Con

        Dim dr As OleDbDataReader

        Try

            ' The connection is created just above, so it is normally closed here; the check keeps
            ' Open from throwing if it is already open.
            If Con.State = ConnectionState.Closed Then
                Con.Open()
            End If

            SQL = " SELECT Fantasia, "
            SQL += " DataContrato, "
            SQL += " DatabaseContrato "
            SQL += " FROM GestaoContratosCaixaEntrada (NOLOCK) "
            ' OleDb binds ? placeholders by position, not by name, so the two parameters added
            ' below must stay in the order Centralizador then Identificacao.
            SQL += " WHERE Centralizador = ? "
            SQL += " AND Identificacao = ? "

            Query.CommandText = SQL
            ' A Nothing value is replaced by an empty string, so the query runs and matches no row
            ' instead of failing on an unset parameter value.
            Query.Parameters.AddWithValue("@Centralizador", If(Centralizador, String.Empty))
            Query.Parameters.AddWithValue("@Identificacao", If(CaixaEntrada, String.Empty))
            dr = Query.ExecuteReader

            If dr.Read Then

                Fantasia = dr("Fantasia").ToString.Trim
                DataContrato = dr("DataContrato").ToString.Trim

                Dim dsUFProdutos As New DataSet
                Dim daUFProdutos As New OleDbDataAdapter

                NomeDatabaseCaixaEntrada = dr("DatabaseContrato").ToString.Trim

                ' The reader has to be closed before the same connection runs the adapter query
                ' below, because an open reader holds the connection.
                dr.Close()

                '=========================================================================================================================================

                SQL = " SELECT UFProdutos FROM [MYGASGER].dbo.TORROREXCaixaEntrada"
                SQL += " WHERE Centralizador = ? "
                SQL += " AND Identificacao = ? "
                ' The command's parameter collection is not cleared, so this second query reuses
                ' the same two positional values, and its WHERE clause must keep the same order of
                ' placeholders.
                Query.CommandText = SQL

                daUFProdutos.SelectCommand = Query
                ' The connection is still open, so Fill leaves it open and the Finally block
                ' closes it.
                daUFProdutos.Fill(dsUFProdutos, "Tabela")

                DataGridView4.DataSource = dsUFProdutos
                DataGridView4.DataMember = "Tabela"
                DataGridView4.DefaultCellStyle.WrapMode = DataGridViewTriState.False
                DataGridView4.AllowUserToAddRows = False
                DataGridView4.AllowUserToDeleteRows = False
                DataGridView4.AllowUserToResizeColumns = True
                DataGridView4.AllowUserToResizeRows = False
                DataGridView4.RowHeadersVisible = False

                Dim UFImp As String
                cmbUFImp.Items.Clear()
                ' Each non-empty UFProdutos cell is split on "|" and every non-blank piece becomes
                ' a combo item. For example "SP|RJ|" gives the pieces "SP", "RJ" and "", so only
                ' SP and RJ are added. Pieces are tested after Trim but added untrimmed, and
                ' values repeated across rows are added again.
                For i As Integer = 0 To DataGridView4.RowCount - 1
                    If DataGridView4.Rows(i).Cells("UFProdutos").Value.ToString.Length > 0 Then
                        UFImp = CType(DataGridView4.Rows(i).Cells("UFProdutos").Value, String)
                        For a As Integer = 0 To UFImp.Split("|"c).Length - 1
                            If UFImp.Split("|"c)(a).Trim.Length <> 0 Then
                                cmbUFImp.Items.Add(UFImp.Split("|"c)(a).ToString)
                            End If
                        Next
                    End If
                Next

                '=========================================================================================

                cmbUFImpSN.Items.Clear()
                ' Same split rule as the loop above, so cmbUFImpSN ends up with the same items as
                ' cmbUFImp.
                For i As Integer = 0 To DataGridView4.RowCount - 1
                    If DataGridView4.Rows(i).Cells("UFProdutos").Value.ToString.Length > 0 Then
                        UFImp = CType(DataGridView4.Rows(i).Cells("UFProdutos").Value, String)
                        For a As Integer = 0 To UFImp.Split("|"c).Length - 1
                            If UFImp.Split("|"c)(a).Trim.Length <> 0 Then
                                cmbUFImpSN.Items.Add(UFImp.Split("|"c)(a).ToString)
                            End If
                        Next
                    End If
                Next

            End If

        Catch ex As OleDb.OleDbException

            MsgBox("Erro No Banco de Dados: " & ex.Message, vbCritical, "MENSAGEM DE ERRO")

        Catch ex As Exception

            MsgBox(ex.Message, vbCritical, "MENSAGEM DE ERRO")

        Finally

            If Con.State = ConnectionState.Open Then
                Con.Close()
            End If

        End Try

    End Sub

    ''' <summary>
    ''' Runs on every change of the selected state, including changes made by code.
    ''' </summary>
    Private Sub cmbUF_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbUF.SelectedIndexChanged

        ' Invalid states are ignored quietly, so the rate grid keeps whatever it showed before.
        If Funcoes.ValidaUF(cmbUF.SelectedValue.ToString) = False Then
            Exit Sub
        End If

        Try

            ' Loads the interstate ICMS rates for the chosen state into dtgAliquotas, then
            ' reapplies the grid's formatting because repopulating it replaces the columns.
            Dim ProdutosBJ As New Produtos(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)
            ProdutosBJ.PopularGridAliquotaICMSInterUF(dtgAliquotas, cmbUF.SelectedValue.ToString.Trim)

            Call FormataDataGridAliquotas()

        Catch ex As Exception

            MsgBox(ex.Message, vbInformation, "MENSAGEM")

        End Try

    End Sub

    ''' <summary>
    ''' One handler is shared by all these filter checkboxes, so any toggle recomputes which columns
    ''' of dtgIEstadual are active.
    ''' </summary>
    Private Sub chkIndustria_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkVarejo.CheckedChanged, chkSaidas.CheckedChanged, chkIndustria.CheckedChanged, chkTodasEntradas.CheckedChanged, ckbSAT.CheckedChanged, ckbECF.CheckedChanged, chkInter.CheckedChanged, ckbNFCe.CheckedChanged, ckbConsumidorFinal.CheckedChanged, ckbXML.CheckedChanged, chkAtacado.CheckedChanged
        Call AtivarColunasGrid(Me.dtgIEstadual)
    End Sub

    Private Sub LogReferenciais_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LogReferenciais.Click

        Dim dsReferencialAux As DataSet
        Dim Logs As MudancaReferencialFederal

        Try

            Dim curUser As Seguranca
            curUser = New Seguranca(MySettingsUsuarioLogin)

            ' The clicked control is passed as sender, so the permission is checked for that
            ' specific button. An exception during the check is treated as a denial.
            If curUser.TelaAutorizada(MySettingsConnectionStringMYGASGER, sender, MySettingsPerfilUsuario) = False Then
                MsgBox("Usuário Sem Permissão de Acesso!", MsgBoxStyle.Exclamation, "MENSAGEM")
                Return
            End If

        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "MENSAGEM")
            Exit Sub
        End Try

        ' ReferencialAnterior must be set by an earlier selection; an empty value stops the
        ' handler before the log window is built.
        If Me.ReferencialAnterior.ToString.Length = 0 Then
            MsgBox("Nenhum Referencial Selecioinado para a Funcionalidade!", vbCritical, "MENSAGEM")
            Exit Sub
        End If

        dsReferencialAux = New DataSet
        dsReferencialAux = CType(dtgProdutos.DataSource, DataSet)

        Logs = New MudancaReferencialFederal

        Logs.MySettingsConnectionStringMYGASGER = MySettingsConnectionStringMYGASGER
        Logs.ConnectionStringSPED = ConnectionStringSPED
        Logs.ProdutoRef = txtProduto.Text.ToString.Trim
        Logs.ReferencialAtual = ReferencialAtual
        Logs.IndAtiv = Me.IndAtiv

        Logs.Text = "Vigências Referenciais Federal / Estadual - " & "(" & Me.CaixaEntrada & ")"

        ' DoEvents lets the wait cursor paint before the modal dialog starts loading.
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        Logs.ShowDialog()

    End Sub

    Private Sub btnCadProTSPEDSimplificado_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCadProTSPEDSimplificado.Click

        Dim curForm As frmCadProdSimplificado

        Try

            Dim curUser As Seguranca
            curUser = New Seguranca(MySettingsUsuarioLogin)

            If curUser.TelaAutorizada(MySettingsConnectionStringMYGASGER, sender, MySettingsPerfilUsuario) = False Then
                MsgBox("Usuário Sem Permissão de Acesso!", MsgBoxStyle.Exclamation, "MENSAGEM")
                Return
            End If

        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "MENSAGEM")
            Exit Sub
        End Try

        ' The child form gets this form's inbox, regime and connection settings; PLUEspecifico is
        ' left empty.
        curForm = New frmCadProdSimplificado
        curForm.lblCaixaEntrada.Text = Me.CaixaEntrada
        curForm.Text = "Manutenção Cadastro de Produtos -     " & "(" & cmbCaixaEntrada.Text.Trim & ")"
        curForm.WorkStation = Me.Workstation
        curForm.IndAtivSPEDFederal = Me.IndAtiv
        curForm.RegimeTributario = Me.RegimeTributario
        curForm.CaixaEntrada = Me.CaixaEntrada
        curForm.PLUEspecifico = ""
        curForm.UFCaixaEntrada = Me.CaixaEntradaUF
        curForm.NomeDatabaseSPED = Me.NomeDatabaseSPED
        curForm.ConnectionStringSPED = Me.ConnectionStringSPED
        curForm.TSPED = Me.TSPED
        curForm.PRD = Me.PRD
        curForm.MySettingsConnectionStringMYGASGER = Me.MySettingsConnectionStringMYGASGER
        curForm.MySettingsConnectionStringCENTRALIZADOR = Me.MySettingsConnectionStringCENTRALIZADOR
        curForm.IndAtiv = Me.IndAtiv
        curForm.MySettingsUsuarioLogin = Me.MySettingsUsuarioLogin

        curForm.ShowDialog()

    End Sub

    Private Sub btnDesativarProdutosLote_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDesativarProdutosLote.Click

        Dim curForm As frmProdutoDesativarSemMovimento

        Try

            Dim curUser As Seguranca
            curUser = New Seguranca(MySettingsUsuarioLogin)

            If curUser.TelaAutorizada(MySettingsConnectionStringMYGASGER, sender, MySettingsPerfilUsuario) = False Then
                MsgBox("Usuário Sem Permissão de Acesso!", MsgBoxStyle.Exclamation, "MENSAGEM")
                Return
            End If

        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "MENSAGEM")
            Exit Sub
        End Try

        ' Batch activation and deactivation is refused on the historical database connection,
        ' marked by "S".
        If EstaServidorHistorico = "S" Then
            MsgBox("Esta Conexão é com o Database Histórico. Funcionalidade Não Disponível!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        ' The batch action is allowed only on the base inbox that the other inboxes reference; for
        ' any other inbox ManutencaoProibida blocks it and the message names the base inbox.
        If ManutencaoProibida = True Then
            MsgBox("Caixa de Entrada Selecionada Não é a Caixa de Entrada (" & CaixaEntradaBaseRelacionaProduto & ") Usada para Referenciar Todas as Demais." & vbCrLf & _
                   "Esta Funcionalidade esta Desabilitada nesta Caixa de Entrada Selecionada.", MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        End If

        curForm = New frmProdutoDesativarSemMovimento

        curForm.CaixaEntradaBaseRelacionaProduto = Me.CaixaEntradaBaseRelacionaProduto
        curForm.MySettingsConnectionStringMYGASGER = Me.MySettingsConnectionStringMYGASGER
        curForm.MySettingsConnectionStringCENTRALIZADOR = Me.MySettingsConnectionStringCENTRALIZADOR
        curForm.MySettingsConnectionStringSPED = Me.ConnectionStringSPED
        curForm.MySettingsUsuarioLogin = Me.MySettingsUsuarioLogin
        curForm.OrigemTela = "ATIVAR / DESATIVAR POR LOTE"
        curForm.CaixaEntrada = Me.CaixaEntrada
        curForm.WSProducaoPRD = Me.WSProducaoPRD
        curForm.NomeDatabaseSPED = Me.NomeDatabaseSPED
        curForm.TSPED = Me.TSPED
        curForm.TextoMotivo = ""

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        curForm.ShowDialog()

    End Sub

    ''' <summary>
    ''' Shared by the Simples Nacional output checkboxes. Formatting and the code mapping run only
    ''' when the grid already has columns, which keeps an unbound grid from being processed, and
    ''' column activation then runs in every case.
    ''' </summary>
    Private Sub chkSaidasSN_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSaidasSN.CheckedChanged, ckbSATSN.CheckedChanged, ckbNFCeSN.CheckedChanged, ckbECFSN.CheckedChanged, ckbXMLSN.CheckedChanged
        dtgIEstadual_SN.Visible = True
        If dtgIEstadual_SN.Columns.Count > 0 Then
            FormataDataGridIEstadual(dtgIEstadual_SN)
            DeParaSimplesNacionalGrid(dtgIEstadual_SN)
        End If
        Call AtivarColunasGridSN(dtgIEstadual_SN)
    End Sub

    Private Sub bntBeneficioEspecial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bntBeneficioEspecial.Click

        ' Only MG shows a message; RJ and all other states do nothing.
        If Me.UF.ToString = "RJ" Then
        ElseIf Me.UF.ToString = "MG" Then
            MsgBox("'DAS HIPÓTESES DE ISENÇÃO(a que se refere o artigo 6° deste Regulamento)'", MsgBoxStyle.Information, "MENSAGEM")
        Else
        End If
    End Sub

    Private Sub btnDivergenciaCESTProdSAT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDivergenciaCESTProdSAT.Click

        Dim curForm As frmRFDDivergenciasNCM

        Try

            Dim curUser As Seguranca
            curUser = New Seguranca(MySettingsUsuarioLogin)

            If curUser.TelaAutorizada(MySettingsConnectionStringMYGASGER, sender, MySettingsPerfilUsuario) = False Then
                MsgBox("Usuário Sem Permissão de Acesso!", MsgBoxStyle.Exclamation, "MENSAGEM")
                Return
            End If

        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "MENSAGEM")
            Exit Sub
        End Try

        ' Opens the divergence form in SAT mode: the CEST flag is off and its CEST grid is hidden,
        ' so only the SAT comparison is shown.
        curForm = New frmRFDDivergenciasNCM
        curForm.Text = "CESTs Divergentes Cadastro x SAT -    " & "(" & Me.CaixaEntrada & ")"
        curForm.CaixaEntrada = Me.CaixaEntrada
        curForm.NomeCaixaEntrada = Me.NomeCaixaEntrada
        curForm.ConnectionStringSPED = Me.ConnectionStringSPED
        curForm.MySettingsConnectionStringMYGASGER = Me.MySettingsConnectionStringMYGASGER
        curForm.MySettingsConnectionStringCENTRALIZADOR = Me.MySettingsConnectionStringCENTRALIZADOR
        curForm.MySettingsIDCentralizador = Me.MySettingsIDCentralizador
        curForm.MySettingsUsuarioLogin = Me.MySettingsUsuarioLogin
        curForm.MySettingsEstaServidorHistorico = EstaServidorHistorico
        curForm.CEST = False
        curForm.dgvCEST.Visible = False
        curForm.SAT = True
        curForm.UF = Me.UF
        curForm.IndAtiv = Me.IndAtiv

        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        curForm.ShowDialog()

    End Sub

    ''' <summary>
    ''' Reacts only when the first selected cell is in the LinkWeb column. The cell's trimmed text
    ''' is passed to Process.Start, which opens it with whatever handler the system has for that
    ''' kind of target, such as the default browser for a web address.
    ''' </summary>
    Private Sub DataGridView3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridView3.Click
        If DataGridView3.RowCount > 0 Then
            If DataGridView3.Columns.Contains("LinkWeb") Then
                If DataGridView3.Columns.Item(DataGridView3.SelectedCells(0).ColumnIndex).Name = "LinkWeb" Then
                    Dim path As String = DataGridView3.Rows(DataGridView3.SelectedCells(0).RowIndex).Cells("LinkWeb").Value.ToString.Trim
                    System.Diagnostics.Process.Start(path)
                End If
            End If
        End If
    End Sub

End Class
