' Loads a product lookup grid from an OLE DB database and, when a row is clicked, fills the tax
' panels and the protocol grid for that product. CarregaGrid runs a two-statement SQL batch and
' binds the result to DataGridView1. DataGridView1_CellClick records SelecionadoCodigo and
' SelecionadoDescricao from the clicked row, unless Carregando is set. btnRetornar_Click reads
' those two values and falls back to the current row only when both are still blank.
' LimpaTelaImpostos blanks the tax controls, unbinds the state and protocol grids, and rebuilds
' the state grid's columns.
Imports System.Data.OleDb
Imports Microsoft.VisualBasic.FileIO
Imports System.IO
Imports System.Data.SqlClient
Partial Public Class frmProdutoReferencial
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds SQL text only when Tabela is "EFDMatrizProdutos". The first statement puts the
    ''' matching product rows into the session temp table #t. The second collapses #t to one row per
    ''' codigo, Descricao and CEST, with the states of each row joined into Estados. The result is
    ''' bound to DataGridView1 under the table name "Tabela".
    ''' </summary>
    Private Sub CarregaGrid()
        Dim TabelaDescricao As String

        Dim objCmdSelect As OleDbCommand
        Dim objDatAdapt As OleDbDataAdapter
        Dim objConnection As OleDbConnection
        Dim objDataSet As DataSet

        objConnection = New OleDbConnection
        objCmdSelect = New OleDbCommand
        objDataSet = New DataSet
        objDatAdapt = New OleDbDataAdapter

        objConnection.ConnectionString = ConnectionStringDB 'sSQL de conexão com o BD
        objCmdSelect.Connection = objConnection
        Try
            ' Removes the columns left from an earlier load, so the bind below creates fresh ones
            ' and the header settings are applied to them by name.
            DataGridView1.Columns.Clear()
            If objConnection.State = ConnectionState.Closed Then objConnection.Open()

            TabelaDescricao = ""


            If Tabela = "EFDMatrizProdutos" Then
                TabelaDescricao = "select distinct codigo = s.Produto, Descricao = isnull(s.OBS,''), UF,CEST"
                TabelaDescricao = TabelaDescricao & " into	#t "

                TabelaDescricao = TabelaDescricao & " from	EFDMatrizProdutosSefaz s (nolock), "
                TabelaDescricao = TabelaDescricao & "		EFDMatrizProdutos p (nolock) "

                ' OLE DB placeholders are positional, so parameters must be added in the same
                ' order as their "?" marks in the text. The chapter-plus-item value comes first
                ' and the UF value second.
                TabelaDescricao += " where s.produto = p.produto and p.capitulo + p.item = ?"
                ' A DescricaoDefault of Nothing is sent as an empty string rather than as a null
                ' parameter.
                objCmdSelect.Parameters.AddWithValue("?", If(DescricaoDefault, ""))


                '28/02/2020
                If (RestringirVigenciaParaEFDMatrizProdutos) Then
                    ' The current-date validity filter is added only here.
                    TabelaDescricao = TabelaDescricao & " and GetDate() between s.VigenciaInicio and s.VigenciaFinal"
                End If

                ' With UF blank, rows for every state go into #t and each result row lists all of
                ' them in Estados. With UF set, Estados holds that one state.
                If UF <> "" Then
                    TabelaDescricao = TabelaDescricao & " and  s.Uf  = ?"
                    objCmdSelect.Parameters.AddWithValue("?", UF)
                End If
                If RestringeVisaoNCMPermissoesUsuario.Trim.Length <> 0 Then
                    ' The permission clause is appended as plain text with no parameter, so it
                    ' does not shift the order of the "?" placeholders.
                    TabelaDescricao += Funcoes.AdicionarClausulaPermissaoCapituloUsuario(RestringeVisaoNCMPermissoesUsuario, "p.capitulo")
                End If
                ' The leading semicolon ends the SELECT INTO, because a WITH clause must begin a
                ' new statement.
                TabelaDescricao = TabelaDescricao & vbCrLf
                TabelaDescricao = TabelaDescricao & ";WITH CTE AS"
                TabelaDescricao = TabelaDescricao & " ("
                TabelaDescricao = TabelaDescricao & " SELECT	DISTINCT "
                TabelaDescricao = TabelaDescricao & "		codigo, Descricao,CEST"
                TabelaDescricao = TabelaDescricao & " FROM	#t"
                TabelaDescricao = TabelaDescricao & " )"
                TabelaDescricao = TabelaDescricao & " SELECT	codigo, Descricao, CEST,"
                ' FOR XML PATH('') concatenates ",UF" for each matching #t row in UF order, and
                ' STUFF removes the first character. For example, the rows SP and MG give
                ' ",MG,SP", which becomes "MG,SP".
                TabelaDescricao = TabelaDescricao & "		Estados = STUFF(("
                TabelaDescricao = TabelaDescricao & "					SELECT	',' + UF"
                TabelaDescricao = TabelaDescricao & "                    FROM	#t"
                TabelaDescricao = TabelaDescricao & "                    WHERE	codigo		= CTE.codigo"
                TabelaDescricao = TabelaDescricao & "                    and		Descricao	= CTE.Descricao"
                TabelaDescricao = TabelaDescricao & "                    ORDER BY UF"
                TabelaDescricao = TabelaDescricao & "						FOR XML PATH(''), "
                TabelaDescricao = TabelaDescricao & "								TYPE).value('.','varchar(max)'),1,1,'')"

                TabelaDescricao = TabelaDescricao & " FROM	CTE"
                TabelaDescricao = TabelaDescricao & " ORDER BY codigo, Descricao;"
            End If

            objCmdSelect.CommandText = TabelaDescricao
            objDatAdapt.SelectCommand = objCmdSelect
            ' The SELECT INTO returns no rows, so the table that is filled holds the final
            ' SELECT's result. #t belongs to this connection's session.
            objDatAdapt.Fill(objDataSet, "Tabela")

            DataGridView1.DataSource = objDataSet
            DataGridView1.DataMember = "Tabela"

            ' Columns are looked up by the names the SQL aliases produce (codigo, Descricao,
            ' CEST). A missing name throws, and the generic Catch below reports it.
            DataGridView1.Columns("codigo").HeaderText = "Código"
            DataGridView1.Columns("codigo").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridView1.Columns("codigo").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            DataGridView1.Columns("codigo").DefaultCellStyle.Format = ""
            DataGridView1.Columns("codigo").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

            DataGridView1.Columns("descricao").HeaderText = "Descrição"
            DataGridView1.Columns("descricao").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridView1.Columns("descricao").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            DataGridView1.Columns("descricao").DefaultCellStyle.Format = ""
            DataGridView1.Columns("descricao").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

            DataGridView1.DefaultCellStyle.NullValue = ""
            ' CEST stays in the bound data but is hidden from the user.
            DataGridView1.Columns("CEST").Visible = False

            ' For these table names, every column except the last sizes to its displayed cells.
            ' For "EFDMatrizProdutos" the last column (Estados) also uses DisplayedCells, and this
            ' overrides the Fill mode set on codigo and descricao above.
            If Tabela = "EFDMatrizProdutos" Or Tabela = "NCMItem" Or Tabela = "EFDMatrizNCM" Or Tabela = "COLECAO_PRODUTOS_ITWORKS" Then
                For i As Integer = 0 To DataGridView1.ColumnCount - 1
                    If i = DataGridView1.ColumnCount - 1 Then
                        If Tabela = "EFDMatrizProdutos" Then
                            DataGridView1.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                        Else
                            DataGridView1.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                        End If
                    Else
                        DataGridView1.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                    End If
                Next
            End If

            DataGridView1.DefaultCellStyle.WrapMode = DataGridViewTriState.True
            DataGridView1.AllowUserToAddRows = False
            DataGridView1.AllowUserToDeleteRows = False
            DataGridView1.AllowUserToResizeColumns = True
            DataGridView1.AllowUserToResizeRows = False
            Dim estiloLinha As New DataGridViewCellStyle()
            estiloLinha.BackColor = Color.FromArgb(216, 228, 248)
            DataGridView1.AlternatingRowsDefaultCellStyle = estiloLinha
            DataGridView1.MultiSelect = False
            DataGridView1.ReadOnly = True
            '27/08/2013
            DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            DataGridView1.RowHeadersVisible = False
            ' The first row is selected only when DescricaoDefault is not Nothing but is blank. A
            ' Nothing or non-blank value leaves no row selected by code.
            If DataGridView1.Rows.Count > 0 Then
                If DescricaoDefault IsNot Nothing Then
                    If DescricaoDefault.Trim.Length = 0 Then
                        DataGridView1.Rows(0).Selected = True
                    End If
                End If
            End If

        Catch ex As OleDbException

            ' Errors are shown in a message box and not rethrown, so the grid may be left partly
            ' configured.
            MsgBox("Mensagem do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Finally
            ' This runs on every path, including after an error, so the connection and its temp
            ' table do not stay open.
            If objConnection.State = ConnectionState.Open Then objConnection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' SelecionadoCodigo and SelecionadoDescricao keep whatever the last cell click stored. The
    ''' current row is read only when both are blank, using column 0 as the code and column 1 as the
    ''' description. The form is then closed and disposed.
    ''' </summary>
    Private Sub btnRetornar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRetornar.Click

        If DataGridView1.CurrentRow IsNot Nothing Then
            If SelecionadoCodigo.ToString.Trim = "" And SelecionadoDescricao.ToString.Trim = "" Then
                SelecionadoCodigo = DataGridView1.CurrentRow.Cells(0).Value.ToString.Trim
                SelecionadoDescricao = DataGridView1.CurrentRow.Cells(1).Value.ToString.Trim
            End If
        End If
        Me.Close()
        Me.Dispose()

    End Sub

    ''' <summary>
    ''' Stores the selected row's code and description, then loads the product's full record and tax
    ''' data and fills the protocol grid. PopularGridProtocolo must run before
    ''' FormataGridProtocolos, which looks up the "LinkWeb" column by name.
    ''' </summary>
    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        ' While Carregando is True, the click does not overwrite the stored selection, but the tax
        ' and protocol loading below still runs.
        If Carregando = False And DataGridView1.SelectedRows.Count > 0 Then
            SelecionadoCodigo = DataGridView1.SelectedRows(0).Cells(0).Value.ToString.Trim
            SelecionadoDescricao = DataGridView1.SelectedRows(0).Cells(1).Value.ToString.Trim
        End If
        ' Both lookups below read SelectedRows(0), so the method stops here when nothing is
        ' selected.
        If DataGridView1.SelectedRows.Count = 0 Then Exit Sub


        Dim dataSetProduto As DataSet

        ' The product class is built from three separate connection strings and then supplies both
        ' the tax record and the protocol rows.
        Dim objclasse As New Produtos(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, ConnectionStringSPED)
        Dim Produto As String

        Produto = DataGridView1.SelectedRows(0).Cells.Item(0).Value.ToString.Trim

        dataSetProduto = New DataSet

        ' V1 starts empty, and this same variable is passed to CarregaImpostos after the record is
        ' loaded.
        Dim V1 As String = ""

        ' The product code is passed twice. The date argument is the current time converted to a
        ' string and back, which drops its fractions of a second.
        objclasse.SelectRegistroCompleto("M", dataSetProduto, Produto, Me.IndAtiv, CDate(DateTime.Now.ToString), Me.CaixaEntrada, "N", V1, Me.IndAtiv1, Me.IndAtiv2, Produto, Me.RegimeEspecialICMS, Me.RegimeEspecialICMSDePara, Me.RegimeEspecialICMS2, Me.RegimeBenefEspICMS, Me.CaixaEntradaUF)

        CarregaImpostos(dataSetProduto, V1, "M")

        'Protocolo de ST
        'Alterado 30/04/2013
        objclasse.PopularGridProtocolo(DataGridView3, UF, Produto, IndAtiv, ChkVigenciaConcluidaProtocolo.Checked, cmbFiltroUFOrigem.Text, cmbFiltroUFDestino.Text)
        ' Formatting depends on the columns PopularGridProtocolo just created. If the "LinkWeb"
        ' column is absent, the exception is not caught in this method.
        FormataGridProtocolos()

    End Sub

    Private Sub FormataGridProtocolos()

        ' Both branches set AllCells, so every column sizes to its full content, the last one
        ' included.
        For i As Integer = 0 To DataGridView3.ColumnCount - 1
            If i = DataGridView3.ColumnCount - 1 Then
                DataGridView3.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            Else
                DataGridView3.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            End If
        Next

        DataGridView3.DefaultCellStyle.NullValue = ""
        DataGridView3.DefaultCellStyle.WrapMode = DataGridViewTriState.False
        DataGridView3.AllowUserToAddRows = False
        DataGridView3.AllowUserToDeleteRows = False
        DataGridView3.ReadOnly = True
        DataGridView3.AllowUserToResizeColumns = True
        DataGridView3.AllowUserToResizeRows = False
        Dim estiloLinha As New DataGridViewCellStyle()
        estiloLinha.BackColor = Color.FromArgb(216, 228, 248)
        DataGridView3.AlternatingRowsDefaultCellStyle = estiloLinha
        DataGridView3.MultiSelect = False
        ' Unlike DataGridView1, clicking a cell here selects only that cell, not the whole row.
        DataGridView3.SelectionMode = DataGridViewSelectionMode.RowHeaderSelect
        DataGridView3.RowHeadersVisible = False

        With DataGridView3
            DataGridView3.Columns("LinkWeb").HeaderText = "Click no Link"
            DataGridView3.Columns("LinkWeb").DefaultCellStyle.Format = 4
            DataGridView3.Columns("LinkWeb").DefaultCellStyle.ForeColor = Color.Blue

        End With

    End Sub


    ''' <summary>
    ''' Works on three parallel sets of tax controls: unsuffixed, "_1" and "_2". Each set covers
    ''' IPI, PIS, COFINS and ICMS pauta. All three sets are emptied, but only the unsuffixed set is
    ''' then made read-only or disabled. The "_1" and "_2" controls keep their current editable
    ''' state.
    ''' </summary>
    Private Sub LimpaTelaImpostos()
        'IpiDestino
        Me.cmbSITIPI.SelectedIndex = -1
        Me.txtIPI.Text = ""
        Me.txtcEnq.Text = ""
        Me.txtValorIPIPauta.Text = ""
        Me.cmbIndicadorApuracaoIPI.SelectedIndex = -1
        Me.txtLeiIPI.Text = ""
        '31/01/2017
        Me.txtVigenciaFinal.Text = ""
        Me.cmbVigenciaInicio.Text = ""
        'PISDestino
        Me.cmbSITPIS.SelectedIndex = -1
        Me.cmbSITPISSaida.SelectedIndex = -1
        Me.txtLRealPISAliq.Text = ""
        Me.txtLRealPISAliqSaida.Text = ""
        Me.txtLRealPISValor.Text = ""
        Me.txtLRealPISMonofasico.Text = ""
        Me.txtLPresPISAliq.Text = ""
        Me.txtLPresPISValor.Text = ""
        Me.txtLPresPISMonofasico.Text = ""
        Me.txtLeiPIS.Text = ""
        Me.txtNatRecPIS.Text = ""
        Me.txtNatRecPisInd.Text = ""
        'CofinsMerc

        Me.cmbSITCOFINS.SelectedIndex = -1
        Me.cmbSITCOFINSSaida.SelectedIndex = -1
        Me.txtLRealCOFINSAliq.Text = ""
        Me.txtLRealCOFINSAliqSaida.Text = ""
        Me.txtLRealCOFINSValor.Text = ""
        Me.txtLRealCOFINSMonofasico.Text = ""
        Me.txtLPresCOFINSAliq.Text = ""
        Me.txtLPresCOFINSValor.Text = ""
        Me.txtLPresCOFINSMonofasico.Text = ""
        Me.txtLeiCOFINS.Text = ""
        Me.txtNatRecCOFINS.Text = ""
        Me.txtNatRecCofinsInd.Text = ""

        Me.txtUnidPISCofins.Text = ""
        'icms Pauta ST
        Me.txtICMSPauta.Text = ""
        Me.txtValorICMSPauta.Text = ""
        Me.txtLeiICMSPauta.Text = ""

        'IpiFabricante
        Me.cmbSITIPI_1.SelectedIndex = -1
        Me.txtIPI_1.Text = ""
        Me.txtcEnq_1.Text = ""
        Me.txtValorIPIPauta_1.Text = ""
        Me.cmbIndicadorApuracaoIPI_1.SelectedIndex = -1
        Me.txtLeiIPI_1.Text = ""

        'PISFabricante
        Me.cmbSITPIS_1.SelectedIndex = -1
        Me.cmbSITPISSaida_1.SelectedIndex = -1
        Me.txtLRealPISAliq_1.Text = ""
        Me.txtLRealPISAliqSaida_1.Text = ""
        Me.txtLRealPISValor_1.Text = ""
        Me.txtLRealPISMonofasico_1.Text = ""
        Me.txtLPresPISAliq_1.Text = ""
        Me.txtLPresPISValor_1.Text = ""
        Me.txtLPresPISMonofasico_1.Text = ""
        Me.txtLeiPIS_1.Text = ""
        Me.txtNatRecPIS_1.Text = ""
        Me.txtNatRecPISInd_1.Text = ""
        'Cofins

        Me.cmbSITCOFINS_1.SelectedIndex = -1
        Me.cmbSITCOFINSSaida_1.SelectedIndex = -1
        Me.txtLRealCOFINSAliq_1.Text = ""
        Me.txtLRealCOFINSAliqSaida_1.Text = ""
        Me.txtLRealCOFINSValor_1.Text = ""
        Me.txtLRealCOFINSMonofasico_1.Text = ""
        Me.txtLPresCOFINSAliq_1.Text = ""
        Me.txtLPresCOFINSValor_1.Text = ""
        Me.txtLPresCOFINSMonofasico_1.Text = ""
        Me.txtLeiCOFINS_1.Text = ""
        Me.txtNatRecCOFINS_1.Text = ""
        Me.txtNatRecCOFINSInd_1.Text = ""

        'icms Pauta ST
        Me.txtICMSPauta_1.Text = ""
        Me.txtValorICMSPauta_1.Text = ""
        Me.txtLeiICMSPauta_1.Text = ""

        'IpiDataCenter
        Me.cmbSITIPI_2.SelectedIndex = -1
        Me.txtIPI_2.Text = ""
        Me.txtcEnq_2.Text = ""
        Me.txtValorIPIPauta_2.Text = ""
        Me.cmbIndicadorApuracaoIPI_2.SelectedIndex = -1
        Me.txtLeiIPI_2.Text = ""

        'PISDataCenter
        Me.cmbSITPIS_2.SelectedIndex = -1
        Me.cmbSITPISSaida_2.SelectedIndex = -1
        Me.txtLRealPISAliq_2.Text = ""
        Me.txtLRealPISAliqSaida_2.Text = ""
        Me.txtLRealPISValor_2.Text = ""
        Me.txtLRealPISMonofasico_2.Text = ""
        Me.txtLPresPISAliq_2.Text = ""
        Me.txtLPresPISValor_2.Text = ""
        Me.txtLPresPISMonofasico_2.Text = ""
        Me.txtLeiPIS_2.Text = ""
        Me.txtNatRecPIS_2.Text = ""
        Me.txtNatRecPisInd_2.Text = ""

        'CofinsDataCenter
        Me.cmbSITCOFINS_2.SelectedIndex = -1
        Me.cmbSITCOFINSSaida_2.SelectedIndex = -1
        Me.txtLRealCOFINSAliq_2.Text = ""
        Me.txtLRealCOFINSAliqSaida_2.Text = ""
        Me.txtLRealCOFINSValor_2.Text = ""
        Me.txtLRealCOFINSMonofasico_2.Text = ""
        Me.txtLPresCOFINSAliq_2.Text = ""
        Me.txtLPresCOFINSValor_2.Text = ""
        Me.txtLPresCOFINSMonofasico_2.Text = ""
        Me.txtLeiCofins_2.Text = ""
        Me.txtNatRecCOFINS_2.Text = ""
        Me.txtNatRecCOFINSInd_2.Text = ""
        'icms Pauta ST
        Me.txtICMSPauta_2.Text = ""
        Me.txtValorICMSPauta_2.Text = ""
        Me.txtLeiICMSPauta_2.Text = ""

        ' The DataSource is removed before Rows.Clear, because a data-bound DataGridView does not
        ' allow its rows to be cleared directly.
        Me.dtgIEstadual.DataSource = Nothing
        Me.dtgIEstadual.Columns.Clear()
        Me.dtgIEstadual.Rows.Clear()

        ' The protocol grid is fully unbound here, so a later FormataGridProtocolos call works
        ' only after PopularGridProtocolo has refilled it.
        Me.DataGridView3.DataSource = Nothing
        Me.DataGridView3.Columns.Clear()
        Me.DataGridView3.Rows.Clear()

        'IpiDestino
        Me.cmbSITIPI.Enabled = False
        Me.txtIPI.ReadOnly = True
        Me.txtcEnq.ReadOnly = True
        Me.txtValorIPIPauta.ReadOnly = True
        Me.cmbIndicadorApuracaoIPI.Enabled = False
        Me.txtLeiIPI.ReadOnly = True
        '31/01/2017
        Me.txtVigenciaFinal.ReadOnly = True
        Me.cmbVigenciaInicio.Enabled = False

        'PISDestino
        Me.cmbSITPIS.Enabled = False
        Me.cmbSITPISSaida.Enabled = False
        Me.txtLRealPISAliq.ReadOnly = True
        Me.txtLRealPISAliqSaida.ReadOnly = True
        Me.txtLRealPISValor.ReadOnly = True
        Me.txtLRealPISMonofasico.ReadOnly = True
        Me.txtLPresPISAliq.ReadOnly = True
        Me.txtLPresPISValor.ReadOnly = True
        Me.txtLPresPISMonofasico.ReadOnly = True
        Me.txtLeiPIS.ReadOnly = True
        Me.txtNatRecPIS.ReadOnly = True
        Me.txtNatRecPisInd.ReadOnly = True

        'CofinsMerc

        Me.cmbSITCOFINS.Enabled = False
        Me.cmbSITCOFINSSaida.Enabled = False
        Me.txtLRealCOFINSAliq.ReadOnly = True
        Me.txtLRealCOFINSAliqSaida.ReadOnly = True
        Me.txtLRealCOFINSValor.ReadOnly = True
        Me.txtLRealCOFINSMonofasico.ReadOnly = True
        Me.txtLPresCOFINSAliq.ReadOnly = True
        Me.txtLPresCOFINSValor.ReadOnly = True
        Me.txtLPresCOFINSMonofasico.ReadOnly = True
        Me.txtLeiCOFINS.ReadOnly = True
        Me.txtNatRecCOFINS.ReadOnly = True
        Me.txtNatRecCofinsInd.ReadOnly = True

        Me.txtUnidPISCofins.ReadOnly = True
        'icms Pauta ST
        Me.txtICMSPauta.ReadOnly = True
        Me.txtValorICMSPauta.ReadOnly = True
        Me.txtLeiICMSPauta.ReadOnly = True

        'GridIcms Interestadual

        CriaColunasDataGridEstadual(dtgIEstadual)

    End Sub

End Class
