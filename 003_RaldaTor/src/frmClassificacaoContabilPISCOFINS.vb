' Windows form for editing the accounting parameters of one CaixaEntrada: debit and credit
' accounts, a history code and a history complement for each PIS, COFINS or service code. Load
' titles the form by TipoImposto, fills the filter combo and lists related bases. btnRefresh_Click
' maps the chosen filter to TipoCodigo, loads the grid through Arquivos and seeds default rows
' when the grid is empty. btnSalvar_Click writes each grid row, or the "Créditos Utilizados" text
' boxes, then, if chkRefletirSalvar is ticked, copies the same values into every base selected in
' lstCaixasEntrada. TipoCodigo (set by the filter handlers) and the TabelaBasesSPED table (filled
' on load) are shared state that save and delete read later.
Imports MideFen.TORROREXMonitorFuncoes
Public Class frmClassificacaoContabilPISCOFINS
    ''' <summary>
    ''' Shared helper instance used for the tax flags, the base lists, quoting values and building
    ''' the default code tables.
    ''' </summary>
    Private Funcoes As New MideFen.TORROREXMonitorFuncoes
    Private objTran As OleDb.OleDbTransaction

    ''' <summary>
    ''' DB and cmd are used only by the replication step in btnSalvar_Click, which points DB at
    ''' My.Settings.ConnectionStringDB2 and runs cmd on it.
    ''' </summary>
    Public DB As New OleDb.OleDbConnection
    Public cmd As New OleDb.OleDbCommand
    ''' <summary>
    ''' Holds the "TabelaBasesSPED" table filled during Load. Save looks up each selected base's
    ''' Centralizador and ServidorLocalRemoto in it, so it must still hold the rows that fed
    ''' lstCaixasEntrada.
    ''' </summary>
    Private DataSet As New DataSet

    ''' <summary>
    ''' Load reads CaixaEntrada, TipoImposto and the two MySettings connection strings, so they must
    ''' hold their values before the form is shown.
    ''' </summary>
    Public CaixaEntrada As String = ""
    ''' <summary>
    ''' "P" gives the PIS captions and "C" the COFINS captions. Any other value puts the form in
    ''' services mode, with the "&lt;Serviço Tomado&gt;"/"&lt;Serviço Prestado&gt;" filters and
    ''' SalvarContaServicos.
    ''' </summary>
    Public TipoImposto As String = ""
    ''' <summary>
    ''' Filter code sent to Arquivos: C, N, A, R or F for PIS/COFINS (set in btnRefresh_Click), T or
    ''' P for services (set in cmbFiltro_SelectedIndexChanged), and empty for "&lt;Créditos
    ''' Utilizados&gt;".
    ''' </summary>
    Public TipoCodigo As String = ""
    ''' <summary>
    ''' Passed through CDec when default rows are seeded, so it must stay numeric text. The default
    ''' "0.0000" seeds rows with a rate of 0.
    ''' </summary>
    Public Aliquota As String = "0.0000"
    Public ListaCaixasCentralizadores As String = ""
    Public MySettingsConnectionStringMYGASGER As String = ""
    Public MySettingsConnectionStringCENTRALIZADOR As String = ""

    ''' <summary>
    ''' These regime fields and CodContribuicao are passed to Funcoes.RecuperaFlagsTributarias
    ''' during Load together with CaixaEntrada.
    ''' </summary>
    Public RegimeTributario As String = ""
    Public UF As String = ""
    Public RegimeEspecialICMS As String = ""
    Public RegimeEspecialICMSDePara As String = ""
    Public RegimeEspecialICMS2 As String = ""
    Public RegimeBenefEspICMS As String = ""
    Public CodContribuicao As String = ""

    Public ManutencaoProibida As Boolean = False
    ''' <summary>
    ''' Passed to RecuperaFlagsTributarias and then to PopulaTabelaBasesSPEDFilhasComNome. Because
    ''' the second call comes after the first, it sees whatever the first left in this field.
    ''' </summary>
    Public CaixaEntradaBaseRelacionaProduto As String = ""

    Private Sub frmRFDMonitorPIS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The title and the two group captions depend only on TipoImposto. The services mode
        ' changes only the title, because the credit groups stay hidden there.
        If TipoImposto = "P" Then
            Me.Text = "(RFD) - Manutenção dos Parâmetros de Contabilização do PIS - " & CaixaEntrada
            grpPerSaldoAnt.Text = "PIS - Valor do Crédito Descontado nesta competência referênte a Saldo Acumulado em períodos Anteriores"
            grpPerSaldoAtu.Text = "PIS - Valor do Crédito Descontado nesta competência referênte a Credito Apurado no Períordo"
        ElseIf TipoImposto = "C" Then
            Me.Text = "(RFD) - Manutenção dos Parâmetros de Contabilização do COFINS - " & CaixaEntrada
            grpPerSaldoAnt.Text = "COFINS - Valor do Crédito Descontado nesta competência referênte a Saldo Acumulado em períodos Anteriores"
            grpPerSaldoAtu.Text = "COFINS - Valor do Crédito Descontado nesta competência referênte a Credito Apurado no Períordo"
        Else
            Me.Text = "(RFD) -  Manutenção dos Parâmetros de Contabilização dos Serviços - " & CaixaEntrada
        End If

        ' Load selects index 0, which is the first item PopulaComboFiltro adds. In services mode
        ' this also fires cmbFiltro_SelectedIndexChanged, which sets TipoCodigo to "T".
        PopulaComboFiltro(cmbFiltro, TipoImposto)
        cmbFiltro.SelectedIndex = 0
        DataGridView1.Width = 1045
        DataGridView1.Height = 600
        lstCaixasEntrada.Height = 575
        grpPerSaldoAnt.Visible = False
        grpPerSaldoAtu.Visible = False
        Me.btnNovo.Enabled = False
        Me.btnEcluir.Enabled = False
        lstCaixasEntrada.Items.Clear()
        Dim Leiaute As String = ""
        Dim RegimeEspecial2 As String = ""
        Dim IsentoZeroNaoTributada As String = ""

        ' Leiaute, RegimeEspecial2 and IsentoZeroNaoTributada are locals that exist only for this
        ' call and are not read again in this form.
        Funcoes.RecuperaFlagsTributarias(MySettingsConnectionStringCENTRALIZADOR, CaixaEntrada, RegimeTributario, Leiaute, UF, CaixaEntradaBaseRelacionaProduto, RegimeEspecial2, RegimeEspecialICMS, RegimeEspecialICMSDePara, RegimeEspecialICMS2, RegimeBenefEspICMS, CodContribuicao, False, IsentoZeroNaoTributada)

        ' B6 is a comma-separated list of codes. IndexOf is a substring test, so CaixaEntrada
        ' counts as present if its text appears anywhere in the list.
        Dim B6 As String = Funcoes.LstCaixaEntradaDORMENIAFilhosRenrirex(MySettingsConnectionStringMYGASGER)
        If B6.IndexOf(CaixaEntrada) >= 0 Then
            Dim CaixasFilhasdoDormenia As String = "", CaixasFilhas() As String
            Dim II As Integer, teste As String, III As Integer
            CaixasFilhas = B6.Trim.Split(","c)
            For II = 0 To CaixasFilhas.Length - 1
                If II = 59 Then
                    teste = ""
                End If
                ' For PIS/COFINS, a code is kept only when characters 9 to 12 of its trimmed text
                ' are "0001". In services mode every code is kept. Each kept code goes through
                ' Funcoes.aspas and is followed by a comma.
                If TipoImposto = "P" Or TipoImposto = "C" Then
                    If Mid(CaixasFilhas(II).ToString.Trim, 9, 4) = "0001" Then
                        CaixasFilhasdoDormenia += Funcoes.aspas(CaixasFilhas(II).ToString.Trim) & ","
                    End If
                Else
                    CaixasFilhasdoDormenia += Funcoes.aspas(CaixasFilhas(II).ToString.Trim) & ","
                End If
            Next
            ' Drops the trailing comma. If no code was kept, no bases are listed.
            If CaixasFilhasdoDormenia.Length > 0 Then
                CaixasFilhasdoDormenia = Mid(CaixasFilhasdoDormenia, 1, CaixasFilhasdoDormenia.Length - 1)
                Funcoes.PopulaTabelaBasesDormenia(MySettingsConnectionStringMYGASGER, CaixasFilhasdoDormenia, DataSet)

                ' Every base except the current CaixaEntrada becomes a list item. The name is
                ' padded or cut to 40 characters, then "-", then the code padded or cut to 20. For
                ' name "Loja" and code "X1" the item is "Loja" plus 36 spaces, "-", "X1" plus 18
                ' spaces. Save recovers "X1" by splitting on "-" and trimming the last piece.
                For III = 0 To DataSet.Tables("TabelaBasesSPED").Rows.Count - 1
                    If CaixaEntrada <> DataSet.Tables("TabelaBasesSPED").Rows(III).Item("CaixaEntrada").ToString Then
                        lstCaixasEntrada.Items.Add(Mid(DataSet.Tables("TabelaBasesSPED").Rows(III).Item("Nome").ToString & Space(40), 1, 40) & "-" & Mid(DataSet.Tables("TabelaBasesSPED").Rows(III).Item("CaixaEntrada").ToString & Space(20), 1, 20))
                    End If
                Next
            End If
        Else
            ' DataEvento is passed at its default Date value, and the start date is fixed at
            ' 2010-12-31.
            Dim DataEvento As Date, DataInicioVigenciaAnterior201012 As Date = CDate("2010-12-31")
            Funcoes.PopulaTabelaBasesSPEDFilhasComNome(MySettingsConnectionStringMYGASGER, CaixaEntrada, CaixaEntradaBaseRelacionaProduto, DataSet, DataInicioVigenciaAnterior201012, DataEvento)

            For III As Integer = 0 To DataSet.Tables("TabelaBasesSPED").Rows.Count - 1
                If CaixaEntrada <> DataSet.Tables("TabelaBasesSPED").Rows(III).Item("CaixaEntrada").ToString Then
                    lstCaixasEntrada.Items.Add(Mid(DataSet.Tables("TabelaBasesSPED").Rows(III).Item("Nome").ToString & Space(40), 1, 40) & "-" & Mid(DataSet.Tables("TabelaBasesSPED").Rows(III).Item("CaixaEntrada").ToString & Space(20), 1, 20))
                End If
            Next
        End If
        ' The box ends up unchecked after Load whatever the list holds. Its CheckedChanged handler
        ' therefore leaves lstCaixasEntrada disabled until the user ticks it.
        If lstCaixasEntrada.Items.Count <> 0 Then
            Me.chkRefletirSalvar.Checked = True
        Else
            Me.chkRefletirSalvar.Checked = False
        End If
        Me.chkRefletirSalvar.Checked = False

    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        Dim objArquivos As New Arquivos
        ' Built from My.Settings connection strings, not from the MySettingsConnectionString
        ' fields the caller sets.
        Dim objCaixaEntrada As New MideFen.CaixaEntrada(My.Settings.ConnectionStringDB2, My.Settings.ConnectionStringDB)

        DataGridView1.Height = 600
        lstCaixasEntrada.Height = 575
        ' Clearing the columns first means an early Exit Sub leaves an empty grid rather than rows
        ' from the previous filter.
        DataGridView1.Columns.Clear()
        Me.btnNovo.Enabled = False
        Me.btnEcluir.Enabled = False

        ' Each PIS/COFINS filter text maps to a TipoCodigo letter. The New and Delete buttons are
        ' enabled only for "<Codigo Contribuição>" and the two "Ajustes" filters.
        If TipoImposto = "P" Or TipoImposto = "C" Then
            If cmbFiltro.Text = "<Codigo Contribuição>" Then
                TipoCodigo = "C"
                Me.grpPerSaldoAnt.Visible = False
                Me.grpPerSaldoAtu.Visible = False
                Me.btnNovo.Enabled = True
                Me.btnEcluir.Enabled = True

            ElseIf cmbFiltro.Text = "<Natureza base Credito>" Then
                TipoCodigo = "N"
                Me.grpPerSaldoAnt.Visible = False
                Me.grpPerSaldoAtu.Visible = False

            ElseIf cmbFiltro.Text = "<Créditos Utilizados>" Then
                ' "<Créditos Utilizados>" shrinks the grid and the list to make room for the two
                ' group boxes, then loads the CaixaEntrada record whose fields fill the text
                ' boxes.
                TipoCodigo = ""
                DataGridView1.Height = 420
                lstCaixasEntrada.Height = 395
                Me.grpPerSaldoAnt.Visible = True
                Me.grpPerSaldoAtu.Visible = True

                objCaixaEntrada.Identificacao = CaixaEntrada
                ' If the record cannot be read, the handler stops with the grid already cleared
                ' and the text boxes unchanged.
                If objCaixaEntrada.SelectRegistro() = False Then Exit Sub

            ElseIf cmbFiltro.Text = "<Ajustes Acréscimo>" Then
                TipoCodigo = "A"
                Me.grpPerSaldoAnt.Visible = False
                Me.grpPerSaldoAtu.Visible = False
                Me.btnEcluir.Enabled = True
                Me.btnNovo.Enabled = True

            ElseIf cmbFiltro.Text = "<Ajustes Redução>" Then
                TipoCodigo = "R"
                Me.grpPerSaldoAnt.Visible = False
                Me.grpPerSaldoAtu.Visible = False
                Me.btnEcluir.Enabled = True
                Me.btnNovo.Enabled = True

            ElseIf cmbFiltro.Text = "<F100>" Then
                TipoCodigo = "F"
                Me.grpPerSaldoAnt.Visible = False
                Me.grpPerSaldoAtu.Visible = False

            End If
        Else
            Me.grpPerSaldoAnt.Visible = False
            Me.grpPerSaldoAtu.Visible = False
        End If
        ' The credits view fills the grid with empty tax and code values. The eight text boxes
        ' reuse the PIS-named controls for COFINS too, taking the COFINS properties when
        ' TipoImposto is not "P".
        If cmbFiltro.Text <> "<Créditos Utilizados>" Then
            objArquivos.PopularGridPISCOFINS(DataGridView1, CaixaEntrada, TipoImposto, TipoCodigo)
        Else
            objArquivos.PopularGridPISCOFINS(DataGridView1, CaixaEntrada, "", "")
            If TipoImposto = "P" Then
                txtContaContabilDebitoPISCredDescApurPer.Text = objCaixaEntrada.ContaContabilDebitoPISCredDescApurPer
                txtContaContabilCreditoPISCredDescApurPer.Text = objCaixaEntrada.ContaContabilCreditoPISCredDescApurPer
                txtHistoricoCreditoPISCredDescApurPer.Text = objCaixaEntrada.HistoricoCreditoPISCredDescApurPer
                txtComplementoHistoricoPISCredDescApurPer.Text = objCaixaEntrada.ComplementoHistoricoPISCredDescApurPer

                txtContaContabilDebitoPISCredDescApurAnt.Text = objCaixaEntrada.ContaContabilDebitoPISCredDescApurAnt
                txtContaContabilCreditoPISCredDescApurAnt.Text = objCaixaEntrada.ContaContabilCreditoPISCredDescApurAnt
                txtHistoricoCreditoPISCredDescApurAnt.Text = objCaixaEntrada.HistoricoCreditoPISCredDescApurAnt
                txtComplementoHistoricoPISCredDescApurAnt.Text = objCaixaEntrada.ComplementoHistoricoPISCredDescApurAnt

            Else
                txtContaContabilDebitoPISCredDescApurPer.Text = objCaixaEntrada.ContaContabilDebitoCOFINSCredDescApurPer
                txtContaContabilCreditoPISCredDescApurPer.Text = objCaixaEntrada.ContaContabilCreditoCOFINSCredDescApurPer
                txtHistoricoCreditoPISCredDescApurPer.Text = objCaixaEntrada.HistoricoCreditoCOFINSCredDescApurPer
                txtComplementoHistoricoPISCredDescApurPer.Text = objCaixaEntrada.ComplementoHistoricoCOFINSCredDescApurPer

                txtContaContabilDebitoPISCredDescApurAnt.Text = objCaixaEntrada.ContaContabilDebitoCOFINSCredDescApurAnt
                txtContaContabilCreditoPISCredDescApurAnt.Text = objCaixaEntrada.ContaContabilCreditoCOFINSCredDescApurAnt
                txtHistoricoCreditoPISCredDescApurAnt.Text = objCaixaEntrada.HistoricoCreditoCOFINSCredDescApurAnt
                txtComplementoHistoricoPISCredDescApurAnt.Text = objCaixaEntrada.ComplementoHistoricoCOFINSCredDescApurAnt
            End If
        End If

        ' An empty grid for "N" or "C" is seeded from a generated table. Item 0 of the combo is
        ' skipped. The code is taken from characters 1-2 and the description from character 4
        ' onward, so "01-Xyz" gives code "01" and description "Xyz". Each row is saved with flag
        ' "N", and the grid is then reloaded.
        If DataGridView1.Rows.Count = 0 And TipoCodigo = "N" Then

            Dim CABCAB As New ComboBox
            Dim II As Integer
            Call Funcoes.CriaTabela_437(CABCAB, Nothing, Nothing, True, "")
            For II = 1 To CABCAB.Items.Count - 1
                objArquivos.CaixaEntrada = CaixaEntrada
                objArquivos.Codigo = Mid(CABCAB.Items(II).ToString, 1, 2)
                objArquivos.Descricao = Mid(CStr(CABCAB.Items(II)), 4)
                objArquivos.TipoCodigo = TipoCodigo
                objArquivos.TipoImposto = TipoImposto
                objArquivos.Aliquota = CDec(Aliquota)

                objArquivos.salvarPISCOFINS("N")
            Next

            objArquivos.PopularGridPISCOFINS(DataGridView1, CaixaEntrada, TipoImposto, TipoCodigo)

        ElseIf DataGridView1.Rows.Count = 0 And TipoCodigo = "C" Then

            Dim CABCAB As New ComboBox
            Dim II As Integer
            Call Funcoes.CriaTabela_ParametrosContabeisPISCOFINS_CodContribuicao(CABCAB, Nothing, Nothing, True)
            For II = 1 To CABCAB.Items.Count - 1
                objArquivos.CaixaEntrada = CaixaEntrada
                objArquivos.Codigo = Mid(CABCAB.Items(II).ToString, 1, 2)
                objArquivos.Descricao = Mid(CStr(CABCAB.Items(II)), 4)
                objArquivos.TipoCodigo = TipoCodigo
                objArquivos.TipoImposto = TipoImposto
                objArquivos.Aliquota = CDec(Aliquota)

                objArquivos.salvarPISCOFINS("N")
            Next

            objArquivos.PopularGridPISCOFINS(DataGridView1, CaixaEntrada, TipoImposto, TipoCodigo)

        ElseIf cmbFiltro.Text = "<Créditos Utilizados>" Then
            ' The credits view needs neither seeding nor grid formatting, because its data lives
            ' in the text boxes.
            Exit Sub
        Else
            ' In services mode, an empty grid for "T" or "P" is seeded the same way from
            ' CriaTabela_ContaServicos, which receives the current TipoCodigo.
            If DataGridView1.Rows.Count = 0 And (TipoCodigo = "T" Or TipoCodigo = "P") Then

                Dim CABCAB As New ComboBox
                Dim II As Integer
                Call Funcoes.CriaTabela_ContaServicos(CABCAB, TipoCodigo, True)
                For II = 1 To CABCAB.Items.Count - 1
                    objArquivos.CaixaEntrada = CaixaEntrada
                    objArquivos.Codigo = Mid(CABCAB.Items(II).ToString, 1, 2)
                    objArquivos.Descricao = Mid(CStr(CABCAB.Items(II)), 4)
                    objArquivos.TipoCodigo = TipoCodigo
                    objArquivos.TipoImposto = TipoImposto
                    objArquivos.Aliquota = CDec(Aliquota)

                    objArquivos.salvarPISCOFINS("N")
                Next

                objArquivos.PopularGridPISCOFINS(DataGridView1, CaixaEntrada, TipoImposto, TipoCodigo)

            Else
                ' FormataDataGrid runs only on this path, meaning the grid already had rows or
                ' needed no seeding. It expects the column names that PopularGridPISCOFINS
                ' produced.
                FormataDataGrid()
            End If
        End If

    End Sub

    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub btnSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalvar.Click

        ' Refuses to save while a cell still holds an uncommitted edit. The value shown in the
        ' message is the cell's stored value, not the text being typed.
        If DataGridView1.IsCurrentCellInEditMode Then
            MsgBox("Ainda esta em Modo de Edição a Informaçao: " & DataGridView1.CurrentCell.Value, MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        If cmbFiltro.Text <> "<Créditos Utilizados>" Then
            Dim objArquivos As New Arquivos
            If MsgBox("Deseja Salvar os Dados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then
                Exit Sub
            End If

            ' One Arquivos object is reused for every row, so every property must be reassigned on
            ' each pass. A field left unset would carry over from the previous row.
            For II As Integer = 0 To DataGridView1.Rows.Count - 1
                objArquivos.CaixaEntrada = CaixaEntrada
                objArquivos.Codigo = DataGridView1.Rows(II).Cells("Codigo").Value.ToString.Trim
                objArquivos.Descricao = DataGridView1.Rows(II).Cells("Descricao").Value.ToString.Trim
                objArquivos.TipoCodigo = TipoCodigo
                objArquivos.TipoImposto = TipoImposto
                ' A rate is read only for the filters whose Aliquota column FormataDataGrid makes
                ' visible. Every other filter saves a rate of 0.
                If cmbFiltro.Text = "<Ajustes Acréscimo>" Or cmbFiltro.Text = "<Ajustes Redução>" Or cmbFiltro.Text = "<Codigo Contribuição>" Then
                    ' A non-numeric rate cell makes CDec throw; an empty one stops the save with a message.
                    If DataGridView1.Rows(II).Cells("Aliquota").Value.ToString.Trim = "" Then
                        MsgBox("Informe a Aliquota da linha " & (II + 1).ToString, MsgBoxStyle.Exclamation, "MENSAGEM")
                        Exit Sub
                    End If
                    objArquivos.Aliquota = CDec(DataGridView1.Rows(II).Cells("Aliquota").Value.ToString.Trim)
                Else
                    objArquivos.Aliquota = 0
                End If
                ' Cells are read with Value.ToString. A DBNull cell becomes an empty string, but a
                ' cell whose Value is Nothing makes ToString throw.
                objArquivos.ContaContabilDebito = DataGridView1.Rows(II).Cells("ContaContabilDebito").Value.ToString.Trim
                objArquivos.ContaContabilCredito = DataGridView1.Rows(II).Cells("ContaContabilCredito").Value.ToString.Trim
                objArquivos.CodigoHistoricoPadrao = DataGridView1.Rows(II).Cells("Historico").Value.ToString.Trim
                objArquivos.ComplementoHistoricoPadrao = DataGridView1.Rows(II).Cells("ComplementoHistoricoPadrao").Value.ToString.Trim

                ' Save and delete both go through salvarPISCOFINS or SalvarContaServicos. Save
                ' passes "N" and btnEcluir_Click passes "S".
                If TipoImposto = "P" Or TipoImposto = "C" Then
                    objArquivos.salvarPISCOFINS("N")
                Else
                    objArquivos.SalvarContaServicos("N")
                End If

            Next
        Else

            ' This branch is reached only when the filter is "<Créditos Utilizados>", so the test
            ' reduces to TipoImposto being "P" or "C". AlterarRegistroPisCofis receives the tax
            ' type together with values set through the PIS-named properties.
            If TipoImposto = "P" Or TipoImposto = "C" And cmbFiltro.Text = "<Créditos Utilizados>" Then
                Dim objCaixaEntrada As New MideFen.CaixaEntrada(My.Settings.ConnectionStringDB2, My.Settings.ConnectionStringDB)
                objCaixaEntrada.ContaContabilDebitoPISCredDescApurPer = txtContaContabilDebitoPISCredDescApurPer.Text.Trim
                objCaixaEntrada.ContaContabilCreditoPISCredDescApurPer = txtContaContabilCreditoPISCredDescApurPer.Text.Trim
                objCaixaEntrada.HistoricoCreditoPISCredDescApurPer = txtHistoricoCreditoPISCredDescApurPer.Text.Trim
                objCaixaEntrada.ComplementoHistoricoPISCredDescApurPer = txtComplementoHistoricoPISCredDescApurPer.Text.Trim

                objCaixaEntrada.ContaContabilDebitoPISCredDescApurAnt = txtContaContabilDebitoPISCredDescApurAnt.Text.Trim
                objCaixaEntrada.ContaContabilCreditoPISCredDescApurAnt = txtContaContabilCreditoPISCredDescApurAnt.Text.Trim
                objCaixaEntrada.HistoricoCreditoPISCredDescApurAnt = txtHistoricoCreditoPISCredDescApurAnt.Text.Trim
                objCaixaEntrada.ComplementoHistoricoPISCredDescApurAnt = txtComplementoHistoricoPISCredDescApurAnt.Text.Trim

                objCaixaEntrada.AlterarRegistroPisCofis(TipoImposto, CaixaEntrada, My.Settings.UsuarioLogin, My.Settings.UsuarioNome)

            End If
        End If

        ' The success message appears before replication, so an error in the replication step is
        ' reported after the user was already told the save succeeded.
        MsgBox("Registros Salvos com Sucesso!", MsgBoxStyle.Information, "MENSAGEM")
        ' Replication applies only to items selected in lstCaixasEntrada. With the box ticked but
        ' nothing selected, the loop does nothing except open and close the connection.
        If chkRefletirSalvar.Checked Then
            Dim i1 As Integer, RowFilha As DataRow, CaixaEntradaFilha As String
            Dim CaixaEntradasplit() As String
            Dim BaseCentralizadorFilha As String, BaseServidorLocalRemotoFilha As String, TabelaDestino As String
            Try
                DB.ConnectionString = My.Settings.ConnectionStringDB2
                cmd.Connection = DB
                If DB.State = ConnectionState.Closed Then DB.Open()
                For i1 = 0 To lstCaixasEntrada.SelectedItems.Count - 1
                    CaixaEntradasplit = lstCaixasEntrada.SelectedItems(i1).ToString.Split("-"c)
                    ' The code is the text after the last "-" in the list item, trimmed of the
                    ' padding added in Load.
                    CaixaEntradaFilha = CaixaEntradasplit(lstCaixasEntrada.SelectedItems(i1).ToString.Split("-"c).Length - 1).Trim
                    ' Looks up the base in the table loaded at form load. If no row matches,
                    ' indexing (0) throws, and the Catch shows the error and ends the handler
                    ' without refreshing.
                    RowFilha = DataSet.Tables("TabelaBasesSPED").Select("CaixaEntrada = " & Funcoes.aspas(CaixaEntradaFilha))(0)
                    BaseCentralizadorFilha = RowFilha.Item("Centralizador").ToString.Trim
                    BaseServidorLocalRemotoFilha = Funcoes.RetornaNomeInstanciaServidorLocalRemoto(RowFilha.Item("ServidorLocalRemoto").ToString.Trim)
                    TabelaDestino = ""
                    ' Grid filters replace each row in the target base by a delete followed by an
                    ' insert. The credits filter updates the target's RFDCaixaEntrada record
                    ' instead.
                    If cmbFiltro.Text <> "<Créditos Utilizados>" Then
                        For II As Integer = 0 To DataGridView1.Rows.Count - 1
                            ' Every filter reads the Aliquota cell here, including those that
                            ' saved a rate of 0. An empty or non-numeric cell makes CDec throw,
                            ' and the Catch stops replication at that row.
                            Dim AliquotaFilha As Decimal = CDec(DataGridView1.Rows(II).Cells("Aliquota").Value.ToString.Trim)
                            cmd.Parameters.Clear()
                            ' OleDb placeholders are positional. The five AddWithValue calls must
                            ' stay in the same order as the "?" marks: code, TipoCodigo,
                            ' TipoImposto, rate, base.
                            TabelaDestino = " Delete " & NomeTabelaRemota(BaseServidorLocalRemotoFilha, BaseCentralizadorFilha, "RFDClassificacaoPISCOFINS")
                            TabelaDestino += " Where codigo = ?"
                            TabelaDestino += " and TipoCodigo = ?"
                            TabelaDestino += " and TipoImposto = ?"
                            TabelaDestino += " and Aliquota = ?"
                            TabelaDestino += " and CaixaEntrada = ?"
                            cmd.Parameters.AddWithValue("?", DataGridView1.Rows(II).Cells("Codigo").Value.ToString.Trim)
                            cmd.Parameters.AddWithValue("?", TipoCodigo)
                            cmd.Parameters.AddWithValue("?", TipoImposto)
                            cmd.Parameters.AddWithValue("?", AliquotaFilha)
                            cmd.Parameters.AddWithValue("?", CaixaEntradaFilha)
                            cmd.CommandText = TabelaDestino
                            cmd.ExecuteNonQuery()

                            cmd.Parameters.Clear()
                            ' The ten values must match the column list in order. The row keeps
                            ' the grid's code, description and accounts, but CaixaEntrada is set
                            ' to the target base.
                            TabelaDestino = "Insert Into " & NomeTabelaRemota(BaseServidorLocalRemotoFilha, BaseCentralizadorFilha, "RFDClassificacaoPISCOFINS") & "("
                            TabelaDestino += "CaixaEntrada,"
                            TabelaDestino += "Codigo,"
                            TabelaDestino += "Descricao,"
                            TabelaDestino += "TipoCodigo,"
                            TabelaDestino += "TipoImposto,"
                            TabelaDestino += "Aliquota,"
                            TabelaDestino += "ContaContabilDebito,"
                            TabelaDestino += "ContaContabilCredito,"
                            TabelaDestino += "Historico,"
                            TabelaDestino += "ComplementoHistoricoPadrao"
                            TabelaDestino += ") Values (?,?,?,?,?,?,?,?,?,?)"
                            cmd.Parameters.AddWithValue("?", CaixaEntradaFilha)
                            cmd.Parameters.AddWithValue("?", DataGridView1.Rows(II).Cells("Codigo").Value.ToString.Trim)
                            cmd.Parameters.AddWithValue("?", DataGridView1.Rows(II).Cells("Descricao").Value.ToString.Trim)
                            cmd.Parameters.AddWithValue("?", TipoCodigo)
                            cmd.Parameters.AddWithValue("?", TipoImposto)
                            cmd.Parameters.AddWithValue("?", AliquotaFilha)
                            cmd.Parameters.AddWithValue("?", DataGridView1.Rows(II).Cells("ContaContabilDebito").Value.ToString.Trim)
                            cmd.Parameters.AddWithValue("?", DataGridView1.Rows(II).Cells("ContaContabilCredito").Value.ToString.Trim)
                            cmd.Parameters.AddWithValue("?", DataGridView1.Rows(II).Cells("Historico").Value.ToString.Trim)
                            cmd.Parameters.AddWithValue("?", DataGridView1.Rows(II).Cells("ComplementoHistoricoPadrao").Value.ToString.Trim)
                            cmd.CommandText = TabelaDestino
                            cmd.ExecuteNonQuery()
                            cmd.Parameters.Clear()

                        Next

                    Else
                        ' TabelaDestino2 starts as a copy of the "Update ... Set " text. It then
                        ' grows into a readable record with the values inlined through aspas, and
                        ' is stored in LogAlteracao as a parameter rather than executed.
                        cmd.Parameters.Clear()
                        TabelaDestino = "Update " & NomeTabelaRemota(BaseServidorLocalRemotoFilha, BaseCentralizadorFilha, "RFDCaixaEntrada") & " Set "
                        Dim TabelaDestino2 As String = TabelaDestino
                        If TipoImposto = "P" Or TipoImposto = "C" Then
                            Dim Imposto As String = If(TipoImposto = "P", "PIS", "COFINS")
                            ' Column names are built from the tax name. With TipoImposto "C" the
                            ' first one is "ContaContabilDebitoCOFINSCredDescApurPer". Campos and
                            ' Valores are matched by index, so both arrays must keep the same
                            ' order.
                            Dim Campos() As String = {"ContaContabilDebito" & Imposto & "CredDescApurPer", "ContaContabilCredito" & Imposto & "CredDescApurPer", "HistoricoCredito" & Imposto & "CredDescApurPer", "ComplementoHistorico" & Imposto & "CredDescApurPer", _
                                                      "ContaContabilDebito" & Imposto & "CredDescApurAnt", "ContaContabilCredito" & Imposto & "CredDescApurAnt", "HistoricoCredito" & Imposto & "CredDescApurAnt", "ComplementoHistorico" & Imposto & "CredDescApurAnt"}
                            Dim Valores() As String = {txtContaContabilDebitoPISCredDescApurPer.Text, txtContaContabilCreditoPISCredDescApurPer.Text, txtHistoricoCreditoPISCredDescApurPer.Text, txtComplementoHistoricoPISCredDescApurPer.Text, _
                                                       txtContaContabilDebitoPISCredDescApurAnt.Text, txtContaContabilCreditoPISCredDescApurAnt.Text, txtHistoricoCreditoPISCredDescApurAnt.Text, txtComplementoHistoricoPISCredDescApurAnt.Text}
                            For iCampo As Integer = 0 To Campos.Length - 1
                                TabelaDestino = TabelaDestino & Campos(iCampo) & " = ?,"
                                TabelaDestino2 = TabelaDestino2 & Campos(iCampo) & " = " & Funcoes.aspas(Valores(iCampo)) & ","
                                cmd.Parameters.AddWithValue("?", Valores(iCampo))
                            Next
                        End If
                        ' The log text appends the user login and name side by side with no
                        ' separator, followed by the current time in yyyy/MM/dd HH:mm format.
                        TabelaDestino2 = TabelaDestino2 & "Usuario = " & My.Settings.UsuarioLogin & My.Settings.UsuarioNome & ","
                        TabelaDestino2 += "DataAlteracao = " & Funcoes.aspas(Format(Now, "yyyy/MM/dd HH:mm"))
                        ' A null log is treated as empty, so the first entry starts with "|". Each
                        ' save adds "|" plus the new text. When TipoImposto is neither "P" nor
                        ' "C", only the log and nothing else is updated.
                        TabelaDestino = TabelaDestino & "LogAlteracao = ltrim(rtrim(isnull(LogAlteracao,''))) + '|' + ?"
                        TabelaDestino = TabelaDestino & " where Identificacao = ?"
                        ' Parameter order is the eight field values, then the log text, then the
                        ' Identificacao filter, matching the "?" marks in TabelaDestino.
                        cmd.Parameters.AddWithValue("?", TabelaDestino2)
                        cmd.Parameters.AddWithValue("?", CaixaEntradaFilha)

                        cmd.CommandText = TabelaDestino
                        cmd.ExecuteNonQuery()
                        cmd.Parameters.Clear()

                    End If
                Next
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
                Exit Sub
            Finally
                ' The connection is closed whether replication succeeded or failed. The Exit Sub
                ' in Catch skips the refresh below.
                If DB.State = ConnectionState.Open Then DB.Close()
            End Try
        End If

        ' Reloads the grid after saving, which also re-seeds defaults if the saved grid ended up
        ' empty.
        btnRefresh_Click(sender, e)

    End Sub

    ''' <summary>
    ''' Builds a four-part name such as "[Srv].[Base].dbo.RFDClassificacaoPISCOFINS". Any "]" inside
    ''' a name is doubled, so "A]B" becomes "[A]]B]" and stays inside its brackets.
    ''' </summary>
    Private Function NomeTabelaRemota(ByVal Servidor As String, ByVal Base As String, ByVal Tabela As String) As String
        Return "[" & Servidor.Replace("]", "]]") & "].[" & Base.Replace("]", "]]") & "].dbo." & Tabela
    End Function

    Private Sub FormataDataGrid()

        ' Each Columns("...") lookup returns Nothing if the column is missing, and setting a
        ' property on it then throws. The grid source must therefore supply all nine named
        ' columns.
        DataGridView1.Columns("Codigo").HeaderText = "Codigo"
        DataGridView1.Columns("Codigo").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns("Codigo").DefaultCellStyle.Format = ""
        DataGridView1.Columns("Codigo").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        ' Codigo is locked here, but btnNovo_Click unlocks every column so a new row can receive a
        ' code.
        DataGridView1.Columns("Codigo").ReadOnly = True

        DataGridView1.Columns("Descricao").HeaderText = "Descricao"
        DataGridView1.Columns("Descricao").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns("Descricao").DefaultCellStyle.Format = ""
        DataGridView1.Columns("Descricao").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridView1.Columns("Descricao").ReadOnly = False

        DataGridView1.Columns("TipoCodigo").HeaderText = "TipoCodigo"
        DataGridView1.Columns("TipoCodigo").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns("TipoCodigo").DefaultCellStyle.Format = ""
        DataGridView1.Columns("TipoCodigo").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridView1.Columns("TipoCodigo").Visible = False

        DataGridView1.Columns("TipoImposto").HeaderText = "TipoImposto"
        DataGridView1.Columns("TipoImposto").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns("TipoImposto").DefaultCellStyle.Format = ""
        DataGridView1.Columns("TipoImposto").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridView1.Columns("TipoImposto").Visible = False

        DataGridView1.Columns("Aliquota").HeaderText = "Aliquota"
        DataGridView1.Columns("Aliquota").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns("Aliquota").DefaultCellStyle.Format = ""
        DataGridView1.Columns("Aliquota").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns("Aliquota").ReadOnly = False
        ' The Aliquota column is shown for the same three filters whose rate btnSalvar_Click and
        ' btnEcluir_Click read from the grid.
        If cmbFiltro.Text = "<Ajustes Acréscimo>" Or cmbFiltro.Text = "<Ajustes Redução>" Or cmbFiltro.Text = "<Codigo Contribuição>" Then
            DataGridView1.Columns("Aliquota").Visible = True
        Else
            DataGridView1.Columns("Aliquota").Visible = False
        End If

        DataGridView1.Columns("ContaContabilDebito").HeaderText = "Conta Contabil de  Débito"
        DataGridView1.Columns("ContaContabilDebito").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns("ContaContabilDebito").DefaultCellStyle.Format = ""
        DataGridView1.Columns("ContaContabilDebito").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns("ContaContabilDebito").ReadOnly = False

        DataGridView1.Columns("ContaContabilCredito").HeaderText = "Conta Contabil de Credito"
        DataGridView1.Columns("ContaContabilCredito").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns("ContaContabilCredito").DefaultCellStyle.Format = ""
        DataGridView1.Columns("ContaContabilCredito").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns("ContaContabilCredito").ReadOnly = False

        DataGridView1.Columns("Historico").HeaderText = "Historico"
        DataGridView1.Columns("Historico").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns("Historico").DefaultCellStyle.Format = ""
        DataGridView1.Columns("Historico").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns("Historico").ReadOnly = False

        DataGridView1.Columns("ComplementoHistoricoPadrao").HeaderText = "Complemento Histórico Padrão"
        DataGridView1.Columns("ComplementoHistoricoPadrao").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns("ComplementoHistoricoPadrao").DefaultCellStyle.Format = ""
        DataGridView1.Columns("ComplementoHistoricoPadrao").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns("ComplementoHistoricoPadrao").ReadOnly = False

        DataGridView1.Columns("Codigo").Width = 50
        DataGridView1.Columns("Descricao").Width = 300
        DataGridView1.Columns("Aliquota").Width = 70
        DataGridView1.Columns("ContaContabilDebito").Width = 100
        DataGridView1.Columns("ContaContabilCredito").Width = 100
        DataGridView1.Columns("Historico").Width = 50
        DataGridView1.Columns("ComplementoHistoricoPadrao").Width = 300

        ' Empty cells show "<digite>" as their display value, which does not change what Value
        ' holds when the row is saved.
        DataGridView1.DefaultCellStyle.NullValue = "<digite>"
        DataGridView1.DefaultCellStyle.WrapMode = DataGridViewTriState.False

        ' Users cannot add rows through the grid itself. New rows come only from btnNovo_Click,
        ' and rows are removed only through btnEcluir_Click.
        DataGridView1.AllowUserToAddRows = False
        DataGridView1.AllowUserToDeleteRows = False
        DataGridView1.AllowUserToResizeColumns = True
        DataGridView1.AllowUserToResizeRows = False
        Dim NewStyle As New DataGridViewCellStyle()
        NewStyle.BackColor = Color.FromArgb(216, 228, 248)
        DataGridView1.AlternatingRowsDefaultCellStyle = NewStyle

        DataGridView1.MultiSelect = True
        DataGridView1.ReadOnly = False
        ' Row-header selection lets btnEcluir_Click see whole selected rows through SelectedRows.
        DataGridView1.SelectionMode = DataGridViewSelectionMode.RowHeaderSelect
        DataGridView1.RowHeadersVisible = True

    End Sub

    ''' <summary>
    ''' Handling this event keeps the grid from showing its default error dialog when a cell value
    ''' cannot be parsed or committed. Cancel is set on the failing operation.
    ''' </summary>
    Private Sub dtg_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError
        Try
            e.Cancel = True
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub dtg_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick

        ' A double-click on a header row (index -1) returns at once, and other rows trigger no
        ' action either.
        If e.RowIndex < 0 Then
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Fills the form's cmbFiltro, which is also the control that Load passes in. These item texts
    ''' are compared literally throughout the form, so any change in wording must be repeated
    ''' everywhere.
    ''' </summary>
    Sub PopulaComboFiltro(ByRef combo As System.Windows.Forms.ToolStripComboBox, ByVal tipoimposto As String)
        Try
            If tipoimposto = "P" Or tipoimposto = "C" Then
                Me.cmbFiltro.Items.Clear()
                Me.cmbFiltro.Items.Add("<Codigo Contribuição>")
                Me.cmbFiltro.Items.Add("<Natureza base Credito>")
                Me.cmbFiltro.Items.Add("<Créditos Utilizados>")
                Me.cmbFiltro.Items.Add("<Ajustes Acréscimo>")
                Me.cmbFiltro.Items.Add("<Ajustes Redução>")
                Me.cmbFiltro.Items.Add("<F100>")
            Else
                Me.cmbFiltro.Items.Clear()
                Me.cmbFiltro.Items.Add("<Serviço Tomado>")
                Me.cmbFiltro.Items.Add("<Serviço Prestado>")
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, "MENSAGEM")
        End Try
    End Sub

    ''' <summary>
    ''' Only the services filters set TipoCodigo here. The PIS/COFINS letters are assigned in
    ''' btnRefresh_Click. Clearing the columns keeps rows from the previous filter from being saved
    ''' under the new one.
    ''' </summary>
    Private Sub cmbFiltro_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbFiltro.SelectedIndexChanged
        If cmbFiltro.Text = "<Serviço Tomado>" Then
            TipoCodigo = "T"
        End If
        If cmbFiltro.Text = "<Serviço Prestado>" Then
            TipoCodigo = "P"
        End If
        If DataGridView1.Rows.Count > 0 Then
            DataGridView1.Columns.Clear()
        End If
    End Sub

    Private Sub chkRefletirSalvar_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRefletirSalvar.CheckedChanged
        ' The base list can be used only while replication on save is ticked.
        If chkRefletirSalvar.Checked Then
            lstCaixasEntrada.Enabled = True
        Else
            lstCaixasEntrada.Enabled = False
        End If
    End Sub

    Private Sub btnNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNovo.Click

        ' Switching to CellSelect mode leaves SelectedRows empty, so btnEcluir_Click reports no
        ' selection until selection mode is reset by another refresh.
        DataGridView1.MultiSelect = True
        DataGridView1.SelectionMode = DataGridViewSelectionMode.CellSelect
        Dim DTS As New DataSet
        ' Assumes the grid is bound to a DataSet whose first table holds the rows. Any other
        ' DataSource makes this assignment fail.
        DTS = DataGridView1.DataSource
        Dim DTT As New DataTable
        DTT = DTS.Tables(0)

        Dim DR As DataRow
        ' The blank row is added to the bound table, so it appears in the grid and is saved with
        ' the other rows by btnSalvar_Click.
        DR = DTT.NewRow
        DTT.Rows.Add(DR)
        For i As Integer = 0 To DataGridView1.Columns.Count - 1
            DataGridView1.Columns(i).ReadOnly = False
        Next

    End Sub

    Private Sub DataGridView1_CellValidating(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DataGridView1.CellValidating

        ' Acts only on cells being edited. Under "<Codigo Contribuição>" the typed text is written
        ' back trimmed, so codes and rates are saved without surrounding spaces.
        If Me.DataGridView1.IsCurrentCellInEditMode = False Then
            Exit Sub
        End If

        If cmbFiltro.Text = "<Codigo Contribuição>" Then
            Me.DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = e.FormattedValue.ToString.Trim
        End If

    End Sub

    Private Sub btnEcluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEcluir.Click
        If DataGridView1.IsCurrentCellInEditMode Then
            MsgBox("Ainda esta em Modo de Edição a Informaçao: " & DataGridView1.CurrentCell.Value, MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        ' Only whole rows selected through the row headers count. A selection of individual cells
        ' gives a count of 0 and shows this message.
        If DataGridView1.SelectedRows.Count = 0 Then
            MsgBox("Não há linha selecionada para exclusão! ", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        Else
            If MsgBox("Deseja exluir a linha selecionada ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then
                Exit Sub
            Else

                Try
                    Dim objArquivos As New Arquivos
                    ' Each selected row is sent with flag "S", filling the same properties that
                    ' btnSalvar_Click uses. As on save, a rate is read only for the three filters
                    ' that show the Aliquota column.
                    For II As Integer = 0 To DataGridView1.SelectedRows.Count - 1
                        objArquivos.CaixaEntrada = CaixaEntrada
                        objArquivos.Codigo = DataGridView1.SelectedRows(II).Cells("Codigo").Value.ToString.Trim
                        objArquivos.Descricao = DataGridView1.SelectedRows(II).Cells("Descricao").Value.ToString.Trim
                        objArquivos.TipoCodigo = TipoCodigo
                        objArquivos.TipoImposto = TipoImposto
                        If cmbFiltro.Text = "<Ajustes Acréscimo>" Or cmbFiltro.Text = "<Ajustes Redução>" Or cmbFiltro.Text = "<Codigo Contribuição>" Then
                            objArquivos.Aliquota = CDec(DataGridView1.SelectedRows(II).Cells("Aliquota").Value.ToString.Trim)
                        Else
                            objArquivos.Aliquota = 0
                        End If

                        objArquivos.ContaContabilDebito = DataGridView1.SelectedRows(II).Cells("ContaContabilDebito").Value.ToString.Trim
                        objArquivos.ContaContabilCredito = DataGridView1.SelectedRows(II).Cells("ContaContabilCredito").Value.ToString.Trim
                        objArquivos.CodigoHistoricoPadrao = DataGridView1.SelectedRows(II).Cells("Historico").Value.ToString.Trim
                        objArquivos.ComplementoHistoricoPadrao = DataGridView1.SelectedRows(II).Cells("ComplementoHistoricoPadrao").Value.ToString.Trim

                        If TipoImposto = "P" Or TipoImposto = "C" Then
                            objArquivos.salvarPISCOFINS("S")
                        Else
                            objArquivos.SalvarContaServicos("S")
                        End If

                    Next

                    ' The grid is reloaded before the message. btnRefresh_Click does not use
                    ' sender or e, so passing Nothing is enough, and it re-seeds defaults if every
                    ' row was removed.
                    btnRefresh_Click(Nothing, Nothing)
                    MsgBox("Registros Excluidos com Sucesso!", MsgBoxStyle.Information, "MENSAGEM")
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
                End Try

            End If
        End If
    End Sub

End Class
