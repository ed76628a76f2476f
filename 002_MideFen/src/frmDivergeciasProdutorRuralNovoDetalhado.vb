' Shows, for one month of a caixa de entrada, the R1400 amounts of participants tied to rural
' producers and the contributions computed on them, with export to a spreadsheet and a
' per-document detail. Before the form loads, the caller fills the public fields: connection
' strings, CaixaEntrada, Centralizador and the historical-server flags. Load then blocks the form
' or fixes the month range. Each change of the dtpDe month checks whether calculation is allowed
' and empties the grid. Refresh first runs Funcoes.CalculaSaldoProdutorRural for the month, then
' PopulaGrid reads R1400 into DataGridView1, which FormataDataGridView lays out. Both query
' methods share one connection, command, adapter and DataSet, and each closes the connection when
' it ends.
Imports System.Data.OleDb
Imports Microsoft.Office.Interop
Imports RalvaNia.Produto
Imports TORROREXCripto

Public Class frmDivergeciasProdutorRuralNovoDetalhado

    'Definindo Variaveis Publicas
    Dim Funcoes As New TORROREXMonitorFuncoes
    ''' <summary>
    ''' Shared by PopulaGrid, PopulaGridNotasExcel and btnRefresh_Click. Only PopulaGrid sets its
    ''' connection string, so it has to run before PopulaGridNotasExcel can open this connection.
    ''' </summary>
    Dim DB As New OleDbConnection
    ''' <summary>
    ''' Shared command whose Connection is assigned in PopulaGrid; both query methods overwrite
    ''' CommandText before each use.
    ''' </summary>
    Dim cmd As New OleDbCommand
    Dim RS As OleDbDataReader
    ''' <summary>
    ''' When this holds a valid date, Load moves dtpDe to it after the default month. In historical
    ''' mode it must fall inside the chosen year, since a DateTimePicker rejects values outside
    ''' MinDate and MaxDate.
    ''' </summary>
    Public CompetenciaHerdada As String = ""
    Dim DataMinima As DateTime
    Dim CompetenciaInicial As DateTime 'Informado no Load do Formulario ref. ao primeiro dia do mes
    ''' <summary>
    ''' Set to True by the month checks in dtpCompetencia_ValueChanged and btnRefresh_Click, and
    ''' reset to False at each month change.
    ''' </summary>
    Public OperacaoProibida As Boolean = False
    Dim SQL As String = ""
    Dim dtAdapter As New OleDbDataAdapter
    ''' <summary>
    ''' Holds the tables Tabela and NotasExcel across calls. Each is cleared before it is filled
    ''' again, because Fill into an existing table adds rows to it.
    ''' </summary>
    Dim Dataset As New Data.DataSet
    Public CaixaEntrada As String = ""
    Public NomeCaixaEntrada As String = ""
    Public Acao As String = ""
    Public Origem As String = ""
    ''' <summary>
    ''' With "S", each month change asks TSPEDCompetencia for the apuração status of the month.
    ''' </summary>
    Public TSPED As String = "S"
    Public Centralizador As String = ""
    Public GrupoEconomico As String = ""
    Public CaixaEntradaBaseRelacionaProdu As String = ""
    Public ListaCaixasCentralizadores As String = ""
    Public RegimeEspecialICMS2 As String = ""
    Public RegimeTributario As String = ""
    Public RegimeBenefEspICMS As String = ""
    Public RegimeEspecialICMSDePara As String = ""
    Public GCD As String = ""
    Public ConnectionStringDB As String = ""
    Public ConnectionStringDB2 As String = ""
    ''' <summary>
    ''' With "S" and a nonzero ExercicioEscolhido, Load limits both pickers to that single year.
    ''' </summary>
    Public EstaServidorHistorico As String = "N"
    Public ExercicioEscolhido As String = ""
    Public MySettingsPathNFeXML As String = ""
    Public UFCaixaEntrada As String = ""
    Dim StatusCorrente As String = ""
    Dim StatusCorrenteFederal As String = ""
    Dim CODSEQUENCIAL As String = ""


    ''' <summary>
    ''' Decides whether the form may be used at all, then sets the starting month of dtpDe.
    ''' </summary>
    Private Sub frmR1400_Load(sender As Object, e As EventArgs) Handles Me.Load

        Dim DadosSPEDInstancia As New DadosSPED(ConnectionStringDB2, ConnectionStringDB, ConnectionStringDB, CaixaEntrada)

        ' If the caixa is flagged to ignore Sefaz, the form closes at once. Return keeps the rest
        ' of Load from touching the pickers of a closed form.
        Dim IgnorarSefaz As Boolean = DadosSPEDInstancia.VerificarSeIgnoraSefaz(CaixaEntrada)

        If (IgnorarSefaz) Then
            Beep()
            MsgBox("Caixa de Entrada Esta Com o Indicador 'Ignorar Sefaz' como 'SIM'." + vbNewLine +
                   "Impossível Operar Esta Funcionalidade!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Me.Close()
            Return
        End If

        If EstaServidorHistorico = "S" And Val(ExercicioEscolhido) <> 0 Then

            ' CDate reads these literals with the system culture, so "31/12/" parses only where
            ' the day comes first. With a year Y, both pickers span 01/01/Y to 31/12/Y.
            CompetenciaInicial = CDate("01/01/" + ExercicioEscolhido)

            dtpDe.Value = CDate("01/01/" + ExercicioEscolhido)
            dtpDe.MinDate = CDate("01/01/" + ExercicioEscolhido)
            dtpDe.MaxDate = CDate("31/12/" + ExercicioEscolhido)

            dtpAte.Value = CDate("01/01/" + ExercicioEscolhido)
            dtpAte.MinDate = CDate("01/01/" + ExercicioEscolhido)
            dtpAte.MaxDate = CDate("31/12/" + ExercicioEscolhido)


        Else
            ' First day of the current month, built as day/month/year text from Now.
            CompetenciaInicial = CDate("01/" + Format(Now, "MM/yyyy"))
        End If


        ' Assigning Value raises dtpDe.ValueChanged whenever the date differs, so the competência
        ' checks run from here once the connection string is set.
        dtpDe.Value = CompetenciaInicial

        ' An inherited competência wins over the default month, and this assignment raises
        ' ValueChanged again.
        If IsDate(CompetenciaHerdada) Then
            dtpDe.Value = CDate(CompetenciaHerdada)
        End If

    End Sub

    Private Sub btnSair_Click(sender As Object, e As EventArgs) Handles btnSair.Click
        Me.Close()
        ' Dispose after Close releases the form even when it was shown modally, where Close alone
        ' only hides it.
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Lays out the grid that PopulaGrid fills. Captions, number formats and hidden helper columns
    ''' apply only when the grid is DataGridView1, while the behaviour settings after the With block
    ''' apply to any grid passed in. Columns are looked up by the aliases of the PopulaGrid query,
    ''' so renaming an alias there without changing it here makes Columns(name) return Nothing and
    ''' the call fail.
    ''' </summary>
    Private Sub FormataDataGridView(ByRef dgv As DataGridView)

        With dgv.Columns

            If dgv.Name = "DataGridView1" Then

                ' Under PopulaGrid's filter, MUN is always 'P_RURAL', so it is hidden, though
                ' btnImprimir_Click still reads it.
                dgv.Columns("MUN").Visible = False

                dgv.Columns("COD_ITEM").HeaderText = "Código do Participante"
                dgv.Columns("CPFProdutorRural").HeaderText = "CPF Produtor Rural"
                dgv.Columns("RazaoSocial").HeaderText = "Razao Social"
                dgv.Columns("VL_ENTRADA").HeaderText = "Valor total da Nota"
                dgv.Columns("VL_ENTRADA").DefaultCellStyle.Format = "###,###,##0.00"

                dgv.Columns("ValorItem").HeaderText = "Valor Total do Item "
                dgv.Columns("ValorItem").DefaultCellStyle.Format = "###,###,##0.00"
                dgv.Columns("VL_ENTRADA").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                dgv.Columns("VL_DEVOLUCAO").HeaderText = "Valor Devolucao"
                dgv.Columns("VL_DEVOLUCAO").DefaultCellStyle.Format = "###,###,##0.00"
                dgv.Columns("VL_DEVOLUCAO").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                dgv.Columns("VL_SLD_ANTERIOR").HeaderText = "Saldo Periodos Anteriores"
                dgv.Columns("VL_SLD_ANTERIOR").DefaultCellStyle.Format = "###,###,##0.00"
                dgv.Columns("VL_SLD_ANTERIOR").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                dgv.Columns("VL_SLD_PERIODO").HeaderText = "Saldo Para Os Proximos Periodos"
                dgv.Columns("VL_SLD_PERIODO").DefaultCellStyle.Format = "###,###,##0.00"
                dgv.Columns("VL_SLD_PERIODO").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                dgv.Columns("VALOR_DEVOLUCAO").HeaderText = "Valor Total da Nota" & vbNewLine & "(Total Nota - Devolução)"
                dgv.Columns("VALOR_DEVOLUCAO").DefaultCellStyle.Format = "###,###,##0.00"

                dgv.Columns("VALOR").HeaderText = "Valor Liquido " & vbNewLine & "(Valor Item - Devolução)"
                dgv.Columns("VALOR").DefaultCellStyle.Format = "###,###,##0.00"
                dgv.Columns("VALOR").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                dgv.Columns("VALOR").Width = 1500

                dgv.Columns("VALORCALCULADO").HeaderText = "Valor Calculado"
                dgv.Columns("VALORCALCULADO").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                dgv.Columns("ALIQUOTA").HeaderText = "Alíquota"
                dgv.Columns("ALIQUOTA").DefaultCellStyle.Format = "#0.00"
                dgv.Columns("ALIQUOTA").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                ' TIPO and the three rate columns stay in the data but are hidden; their fixed
                ' rates already appear in the captions below.
                dgv.Columns("TIPO").Visible = False

                dgv.Columns("ALIQUOTA_INSS").Visible = False
                dgv.Columns("ALIQUOTA_RAT").Visible = False
                dgv.Columns("ALIQUOTA_SENAR").Visible = False

                dgv.Columns("VALORCALCULADO").HeaderText = "Valor Calculado"
                dgv.Columns("VALORCALCULADO").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                dgv.Columns("VALORCALCULADO_INSS").HeaderText = "Valor da Contribuição INSS 1,2%"
                dgv.Columns("VALORCALCULADO_INSS").DefaultCellStyle.Format = "###,###,##0.00"
                dgv.Columns("VALORCALCULADO_INSS").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                dgv.Columns("VALORCALCULADO_RAT").HeaderText = "Valor da Contribuição RAT 0,1%"
                dgv.Columns("VALORCALCULADO_RAT").DefaultCellStyle.Format = "###,###,##0.00"
                dgv.Columns("VALORCALCULADO_RAT").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                dgv.Columns("VALORCALCULADO_SENAR").HeaderText = "Valor da Contribuição SENAR 0,2%"
                dgv.Columns("VALORCALCULADO_SENAR").DefaultCellStyle.Format = "###,###,##0.00"
                dgv.Columns("VALORCALCULADO_SENAR").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                dgv.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.DisplayedCells
                ' Sorting on COD_ITEM lists the one-row-per-participant result in code order.
                dgv.Sort(dgv.Columns("COD_ITEM"), System.ComponentModel.ListSortDirection.Ascending)

                ' Every column sizes to its visible cells except the last, which takes Fill so the
                ' grid has no empty band at its right edge.
                For i As Integer = 0 To dgv.ColumnCount - 1
                    If i = dgv.ColumnCount - 1 Then
                        dgv.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                    Else
                        dgv.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                    End If
                Next

            End If

        End With

        ' Null cells show as blank. ALIQUOTA is such a cell when the matching
        ' ParticipanteProdutorRural row has a null rate.
        dgv.DefaultCellStyle.NullValue = ""
        dgv.DefaultCellStyle.WrapMode = DataGridViewTriState.False

        dgv.AllowUserToAddRows = False 'Desabilitando a criação de linhas para usuario
        dgv.AllowUserToDeleteRows = False 'Desabilitando a apagar linhas para usuario
        dgv.AllowUserToResizeColumns = True 'Permitindo ao usuario redimensionar colunas
        dgv.AllowUserToResizeRows = False 'Desabilitando o redimensionamento de linhas

        Dim dgvCellStyle1 As New DataGridViewCellStyle
        dgvCellStyle1.BackColor = Color.FromArgb(216, 228, 248)
        dgv.AlternatingRowsDefaultCellStyle = dgvCellStyle1

        dgv.MultiSelect = True
        ' Read-only, full-row multi-select grid. Its selected rows are what brtnExcel_Click
        ' requires and what PopulaGridNotasExcel reads as dgvMun.
        dgv.ReadOnly = True
        dgv.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        dgv.RowHeadersVisible = False
    End Sub

    Private Sub LimpaTela()
        txtCNPJ.Text = ""
        txtRazaoSocial.Text = ""
        txtValor.Text = ""
    End Sub

    ''' <summary>
    ''' Decides, for the month now in dtpDe, whether values may be calculated. It also discards the
    ''' grid, so data of one month is never shown under another.
    ''' </summary>
    Private Sub dtpCompetencia_ValueChanged(sender As Object, e As EventArgs) Handles dtpDe.ValueChanged

        ' Skips every check while the connection string is still empty, as it is before the caller
        ' assigns it.
        If ConnectionStringDB.Trim.Length = 0 Then
            Return
        End If

        ' Year and month as fixed-width text, e.g. month 3 becomes "03", the same form the queries
        ' compare with Ano and Mes.
        Dim Ano As String = Format(dtpDe.Value.Year, "0000")
        Dim Mes As String = Format(dtpDe.Value.Month, "00")
        OperacaoProibida = False

        If TSPED = "S" Then

            Dim ApuracaoInstancia As New TSPEDCompetencia(ConnectionStringDB)
            Dim StatusNotas As String = ""
            Dim StatusApuracao As String = ""
            ApuracaoInstancia.RetornarStatusCompetencia(Me.CaixaEntrada, Ano, Mes, StatusNotas, StatusApuracao, "", "")

            ' Only status "A" lets calculation go on. Any other value forbids it, including the
            ' empty string StatusApuracao starts with if the call leaves it unset.
            If StatusApuracao <> "A" Then
                OperacaoProibida = True
                MsgBox("Competência " + dtpDe.Text + " Já Fechada/Encerrada. Nenhum Valor Poderá Ser Calculado", MsgBoxStyle.Exclamation, "MENSAGEM")
            End If
        End If

        ' Both sides are fixed-width yyyyMM text, so this string comparison orders them as months.
        If Format(dtpDe.Value, "yyyyMM") < "202101" Then
            OperacaoProibida = True
            MsgBox("Uso dessa tela somente A partir 01/2021! A partir desse período deve ser acessada a tela (T407) - Produtor Rural", MsgBoxStyle.Exclamation, "MENSAGEM")
        End If


        ' DataSource is detached first so the bound columns of the old table can be removed.
        DataGridView1.DataSource = Nothing
        DataGridView1.Columns.Clear()
        DataGridView1.Rows.Clear()

    End Sub

    ''' <summary>
    ''' After a yes/no confirmation, copies every grid row, not only the selected ones, into a typed
    ''' R1400 table.
    ''' </summary>
    Private Sub btnImprimir_Click(sender As Object, e As EventArgs) Handles btnImprimir.Click
        Dim Titulo As String = "1 - Listagem das notas relacionadas ao Produtor Rural"
        If MsgBox("Deseja Imprimir a " + Titulo, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then Exit Sub

        Dim Tabela As New Relatorio.R1400DataTable
        Tabela.Namespace = "R1400"

        For Linha As Integer = 0 To DataGridView1.Rows.Count - 1
            Dim Row As Relatorio.R1400Row = Tabela.NewRow
            ' Cell names must match the PopulaGrid aliases; COD_ITEM goes to COD_PART and
            ' RazaoSocial to DescricaoMunicipio.
            Row.COD_PART = DataGridView1.Rows(Linha).Cells("COD_ITEM").Value.ToString
            Row.MUN = DataGridView1.Rows(Linha).Cells("MUN").Value.ToString
            Row.DescricaoMunicipio = DataGridView1.Rows(Linha).Cells("RazaoSocial").Value.ToString

            ' CDec parses the cell text with the current culture, so the text's decimal separator
            ' has to match it; VALORCALCULADO and ALIQUOTA below are copied as text instead.
            Row.Valor = CDec(DataGridView1.Rows(Linha).Cells("VALOR").Value.ToString)
            Row.VL_DEVOLUCAO = CDec(DataGridView1.Rows(Linha).Cells("VL_DEVOLUCAO").Value.ToString)
            Row.VL_ENTRADA = CDec(DataGridView1.Rows(Linha).Cells("VL_ENTRADA").Value.ToString)
            Row.VALOR_ITEM = CDec(DataGridView1.Rows(Linha).Cells("ValorItem").Value.ToString)
            Row.VL_SLD_ANTERIOR = CDec(DataGridView1.Rows(Linha).Cells("VL_SLD_ANTERIOR").Value.ToString)
            Row.VL_SLD_PERIODO = CDec(DataGridView1.Rows(Linha).Cells("VL_SLD_PERIODO").Value.ToString)


            Row.VL_CALCULADO = DataGridView1.Rows(Linha).Cells("VALORCALCULADO").Value.ToString
            Row.ALIQ = DataGridView1.Rows(Linha).Cells("ALIQUOTA").Value.ToString

            Tabela.Rows.Add(Row)
        Next

        Try

            Dim Dataset As DataSet = New DataSet()
            Dataset.Tables.Add(Tabela)

        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Recalculates the month and reloads the grid, refusing months before the cutoff checked in
    ''' dtpCompetencia_ValueChanged.
    ''' </summary>
    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click

        If Format(dtpDe.Value, "yyyyMM") < "202101" Then
            OperacaoProibida = True
            MsgBox("Uso dessa tela somente a partir 01/2021! A partir desse período deve ser acessada a tela (T407) - Produtor Rural", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        Dim AtualizarAutomaticamente As Boolean = True

        ' sender is late-bound here. A control named "relatoriorural" gets
        ' AtualizarAutomaticamente False; the refresh button gets True.
        If sender.name = "relatoriorural" Then AtualizarAutomaticamente = False

        DataGridView1.DataSource = Nothing
        DataGridView1.Columns.Clear()
        DataGridView1.Rows.Clear()
        ' TabelaR1400 is cleared only if an earlier fill created it in the shared DataSet.
        If Dataset.Tables.Contains("TabelaR1400") Then Dataset.Tables("TabelaR1400").Clear()

        LimpaTela()

        Try

            Dim Ano As String = Format(Val(dtpDe.Value.Year), "0000")
            Dim Mes As String = Format(Val(dtpDe.Value.Month), "00")
            ' Runs before PopulaGrid, so the grid reads R1400 after the month's saldo calculation
            ' has finished.
            Funcoes.CalculaSaldoProdutorRural(Centralizador, CaixaEntrada, ConnectionStringDB, Ano, Mes, AtualizarAutomaticamente)
            PopulaGrid()

        Catch ex As System.Data.OleDb.OleDbException
            MsgBox("Mensagem do Banco de Dados: " + ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox("Mensagem: " + ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            ' Closes the shared connection in every outcome, including an exception raised before
            ' PopulaGrid's own Finally ran.
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try


    End Sub

    ''' <summary>
    ''' Sends one SQL batch. It aggregates the month's R1400 rows per participant into the temporary
    ''' table #R1400, applies participant rates and zero floors, and binds the final SELECT to
    ''' DataGridView1 as the Tabela table of the shared DataSet.
    ''' </summary>
    Private Sub PopulaGrid()

        Try

            ' Sets the connection of the shared DB and cmd, which PopulaGridNotasExcel later
            ' reuses without setting them.
            DB.ConnectionString = ConnectionStringDB
            cmd.Connection = DB

            If DB.State = ConnectionState.Closed Then DB.Open()

            ' Without this Clear, Fill would add the new rows to those of the previous refresh.
            If Dataset.Tables.Contains("Tabela") Then Dataset.Tables("Tabela").Clear()

            DataGridView1.DataSource = Nothing
            DataGridView1.Rows.Clear()

            Dim Ano As String = Format(Val(dtpDe.Value.Year), "0000")
            Dim Mes As String = Format(Val(dtpDe.Value.Month), "00")


            If DB.State = ConnectionState.Closed Then DB.Open()

            'Obter final da tabela Produtor Rural

            SQL = " SELECT "
            SQL += "	   r.COD_ITEM, "
            SQL += "	   p.CPFProdutorRural, "
            SQL += "	   r.MUN,"
            SQL += "	   p.RazaoSocial,"
            ' The sums collapse one participant's R1400 rows for the month into a single row; e.g.
            ' VL_ENTRADA 600 and 400 give 1000.
            SQL += "	   sum(r.VL_ENTRADA) VL_ENTRADA,"

            SQL += "	   sum(r.ValorItem) ValorItem,"
            SQL += "	   sum(r.VL_DEVOLUCAO) VL_DEVOLUCAO,"
            SQL += "	   sum(r.VL_SLD_ANTERIOR) VL_SLD_ANTERIOR,"
            SQL += "	   sum(r.VL_SLD_PERIODO) VL_SLD_PERIODO, "
            ' VALOR_DEVOLUCAO starts at 0.00 and is filled by a later UPDATE once the sums exist.
            SQL += "      VALOR_DEVOLUCAO  = convert(decimal(12, 2), '0.00'),"
            SQL += "	   sum(r.VALOR) VALOR,"
            ' The default rate is kept as the text '1,5' with a comma. VALORCALCULADO takes 1.5%
            ' of the summed VALOR, e.g. 10000 gives 150.00, and is replaced below when the
            ' participant has its own rate.
            SQL += "	   ALIQUOTA = Convert(varchar(10),'1,5'),"
            SQL += "	   VALORCALCULADO = CONVERT(DECIMAL(12,2),sum(VALOR) * (1.5/100)),"
            ' A non-blank CPFProdutorRural always means Pessoa Física. Otherwise a 14-character
            ' cnpjcpf means Pessoa Juridica, and any other length falls back to Pessoa Física.
            SQL += "	   TIPO = CASE  WHEN ISNULL(p.CPFProdutorRural,'') <> '' THEN 'Pessoa Física' "
            SQL += "	                WHEN LEN(p.cnpjcpf) = 14 THEN 'Pessoa Juridica' ELSE 'Pessoa Física' END,"
            ' Fixed rates; with VALOR 10000, INSS, RAT and SENAR come to 120.00, 10.00 and 20.00.
            SQL += "	   ALIQUOTA_INSS = Convert(varchar(10),'1,2'),"
            SQL += "	   VALORCALCULADO_INSS = CONVERT(DECIMAL(12,2),sum(VALOR) * (1.2/100)),"
            SQL += "	   ALIQUOTA_RAT = Convert(varchar(10),'0,1'),"
            SQL += "	   VALORCALCULADO_RAT = CONVERT(DECIMAL(12,2),sum(VALOR) * (0.1/100)),"
            SQL += "	   ALIQUOTA_SENAR = Convert(varchar(10),'0,2'),"
            SQL += "	   VALORCALCULADO_SENAR = CONVERT(DECIMAL(12,2),sum(VALOR) * (0.2/100))"
            ' SELECT INTO creates #R1400, so the batch needs a session where that temporary table
            ' does not exist yet; the Finally closes the connection afterwards.
            SQL += " Into #R1400 "
            SQL += " FROM R1400 r(NOLOCK) ,Participante p"
            ' The inner join on COD_ITEM = cnpjcpf leaves out R1400 rows with no Participante.
            ' Only rows with MUN 'P_RURAL' for this caixa, year and month count.
            SQL += " WHERE	r.COD_ITEM = p.cnpjcpf"
            SQL &= " And	r.CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
            SQL &= " AND Ano	= " & Funcoes.aspas(Ano)
            SQL &= " AND Mes	= " & Funcoes.aspas(Mes)
            SQL += " AND MUN = 'P_RURAL'"
            ' CaixaEntrada, Ano and Mes are fixed by the WHERE, so the grouping yields one row per
            ' participant code, name and CPF.
            SQL += " GROUP BY r.ANo, r.mes, r.caixaentrada, r.cod_item, r.mun,p.razaosocial, p.cnpjcpf ,p.CPFProdutorRural"

            ' A ParticipanteProdutorRural rule valid on the yyyy-MM-01 day of the month sets that
            ' participant's rate; e.g. Aliquota 2 on VALOR 10000 gives 200.00. A null Aliquota
            ' still computes with 1.5 but leaves ALIQUOTA null.
            SQL += " UPDATE #R1400 "
            SQL += " SET ALIQUOTA = Convert(varchar(10),pr.Aliquota),"
            SQL += " VALORCALCULADO = CONVERT(DECIMAL(12,2),VALOR * (ISNULL(pr.Aliquota,1.5)/100))"
            SQL += " FROM  ParticipanteProdutorRural pr "
            SQL += " Where Convert(varchar(14),COD_ITEM) = Convert(varchar(14),pr.cnpjcpf) and '" + Ano + "-" + Mes + "-" + "01' between pr.VigenciaInicio and pr.VigenciaFinal "


            ' Entrada minus devolução, e.g. 5000 and 1200 give 3800. This column is not floored
            ' and may be negative.
            SQL += " Update #R1400 "
            SQL += " Set VALOR_DEVOLUCAO = VL_ENTRADA - VL_DEVOLUCAO"

            ' A devolução larger than the entrada makes VALOR negative, and the computed
            ' contributions with it, so each is floored at 0.00.
            SQL += " Update #R1400 "
            SQL += " Set VALORCALCULADO = 0.00"
            SQL += " Where VALORCALCULADO < 0"

            SQL += " Update #R1400 "
            SQL += " Set VALORCALCULADO_INSS = 0.00"
            SQL += " Where VALORCALCULADO_INSS < 0"

            SQL += " Update #R1400 "
            SQL += " Set VALORCALCULADO_INSS = 0.00"
            SQL += " Where VALORCALCULADO_INSS < 0"

            SQL += " Update #R1400 "
            SQL += " Set VALORCALCULADO_RAT = 0.00"
            SQL += " Where VALORCALCULADO_RAT < 0"

            SQL += " Update #R1400 "
            SQL += " Set VALORCALCULADO_SENAR = 0.00"
            SQL += " Where VALORCALCULADO_SENAR < 0"

            ' Only this SELECT returns rows, so it is what Fill loads into Tabela.
            SQL += " SELECT * FROM #R1400"

            cmd.CommandText = SQL
            dtAdapter.SelectCommand = cmd
            dtAdapter.Fill(Dataset, "Tabela")
            ' The grid binds through DataSource plus DataMember to show Tabela. Formatting comes
            ' after binding because it finds columns by name.
            DataGridView1.DataSource = Dataset
            DataGridView1.DataMember = "Tabela"
            FormataDataGridView(DataGridView1)

        Catch ex As OleDbException
            MsgBox("Erro No Banco de Dados: " + ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

    End Sub


    Private Sub brtnExcel_Click(sender As Object, e As EventArgs) Handles brtnExcel.Click

        ' Export needs at least one selected participant row.
        If DataGridView1.SelectedRows.Count = 0 Then
            MsgBox("Selecione pelo menos 1 (um) participante para exportar.", MsgBoxStyle.Information, "MENSAGEM")
            Return
        End If

        If MsgBox("Dependendo do Numero de Linhas x Colunas Esta Operação Pode Levar Algum Tempo." & vbNewLine & vbNewLine &
                  "Exportar?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then Exit Sub

        ' The wait cursor and DoEvents let the window repaint before the export holds the UI
        ' thread.
        Me.Cursor = Cursors.WaitCursor
        System.Windows.Forms.Application.DoEvents()

        Funcoes.ExportToExcel(DataGridView1, "", False, False)

        Me.Cursor = Cursors.Default


    End Sub


    ''' <summary>
    ''' Builds a per-document detail from the month's Buffer_C100 rows for the participants selected
    ''' in dgvMun, and binds it to dgv as the NotasExcel table. It does not set DB's connection
    ''' string, so PopulaGrid must have run on this form first.
    ''' </summary>
    Sub PopulaGridNotasExcel(ByRef dgv As DataGridView, dgvMun As DataGridView)

        Dim Ano As String = Format(dtpDe.Value.Year, "0000")
        Dim Mes As String = Format(dtpDe.Value.Month, "00")

        Try

            If Dataset.Tables.Contains("NotasExcel") Then Dataset.Tables("NotasExcel").Clear()


            If DB.State = ConnectionState.Closed Then DB.Open()

            ' Grouping gives one row per document. COD_PART and CPFProdutorRural get a leading
            ' apostrophe, which is why the rate UPDATE below compares COD_PART with '''' +
            ' cnpjcpf.
            SQL = "SELECT DISTINCT NUM_DOC, DT_DOC, " _
                   & "SER, COD_PART = '''' + c.COD_PART, RazaoSocial = max(p.RazaoSocial), " _
                   & "CPFProdutorRural = '''' + max(p.CPFProdutorRural), "

            ' The document total counts only CFOPs starting with 1, 2 or 3: item minus discount
            ' plus freight, insurance, other charges, II, ICMS ST and IPI, with nulls read as 0;
            ' e.g. item 1000, discount 50 and freight 20 give 970.
            SQL += " [Valor Total da Nota]             = SUM( case When left (C170_cfop,1) in ('1','2','3') then  (ISNULL(c.C170_VL_ITEM,0) - ISNULL(c.C170_VL_DESC,0) + ISNULL(c.C170_VL_FRT,0) + ISNULL(c.C170_VL_SEG,0) + ISNULL(c.C170_VL_OUT_DA,0) + ISNULL(c.C170_ValorII,0) + ISNULL(c.C170_VL_ICMS_ST,0) + ISNULL(c.C170_VL_IPI,0)) else 0  end) ,"
            ' Item value counts only lines with IND_OPER '0'.
            SQL += " [Valor Total do Item]             = SUM( case When IND_OPER = '0' then ISNULL(c.C170_VL_ITEM,0) else 0 end), "
            ' Return CFOPs 5202, 6202, 5411 and 6411 are summed with the same formula into
            ' VAlorDevolucao.
            SQL += " VAlorDevolucao                    = SUM( case When C170_cfop in ('5202','6202','5411','6411')  then (ISNULL(c.C170_VL_ITEM,0) - ISNULL(c.C170_VL_DESC,0) + ISNULL(c.C170_VL_FRT,0) + ISNULL(c.C170_VL_SEG,0) + ISNULL(c.C170_VL_OUT_DA,0) + ISNULL(c.C170_ValorII,0) + ISNULL(c.C170_VL_ICMS_ST,0) + ISNULL(c.C170_VL_IPI,0)) else 0  end),"
            ' These result columns start at 0 and are filled by the UPDATEs once the table exists.
            SQL += " [Valor Total da Nota (Total Nota - Devolução)] = CONVERT(DECIMAL(12,2),0),"
            SQL += " [Valor Liquido (Valor Item - Devolução)]                   = CONVERT(DECIMAL(12,2),0),"

            SQL += "	   [Alíquota] = Convert(varchar(10),'1,5'),"
            SQL += "	   [Valor Calculado] = CONVERT(DECIMAL(12,2),0),"
            SQL += "	   TIPO = CASE  WHEN ISNULL(p.CPFProdutorRural,'') <> '' THEN 'Pessoa Física' "
            SQL += "	                WHEN LEN(p.cnpjcpf) = 14 THEN 'Pessoa Juridica' ELSE 'Pessoa Física' END,"
            SQL += "	   ALIQUOTA_INSS = Convert(varchar(10),'1,2'),"
            SQL += "	   [Valor da Contribuição INSS 1,2%] = CONVERT(DECIMAL(12,2),0),"
            SQL += "	   ALIQUOTA_RAT = Convert(varchar(10),'0,1'),"
            SQL += "	   [Valor da Contribuição RAT 0,1%] = CONVERT(DECIMAL(12,2),0),"
            SQL += "	   ALIQUOTA_SENAR = Convert(varchar(10),'0,2'),"
            SQL += "	   [Valor da Contribuição SENAR 0,2%] = CONVERT(DECIMAL(12,2),0)"

            SQL += " Into #R1400 "

            SQL += " FROM  Buffer_C100 c, Participante p"
            SQL &= " WHERE CaixaEntrada                =" & Funcoes.aspas(CaixaEntrada)
            SQL &= " AND   ANO                         =" & Funcoes.aspas(Ano)
            SQL &= " AND   MES                         =" & Funcoes.aspas(Mes)
            SQL += " AND   p.cnpjcpf                   = c.COD_PART"
            ' Documents with COD_SIT 02 or 03 are left out, and only participants flagged 'P' in
            ' Ativ39ICMS count.
            SQL += " AND   COD_SIT NOT IN ('02','03')"
            SQL += " AND   p.Ativ39ICMS                = 'P'"

            ' Only entry CFOPs and the listed return CFOPs are read, matching the two CASE
            ' expressions above.
            SQL += " AND ( left (C170_cfop,1) in ('1','2','3') or C170_cfop in ('5202','6202','5411','6411'))"

            ' The IN list comes from dgvMun's selected rows, with a comma before every code but
            ' the first; e.g. three rows give a, b, c. With no selected row the list would be
            ' empty, so a selection is a precondition.
            SQL += " AND c.COD_PART in ("

            Dim PrimeiroItem As Boolean = False
            For Each R As DataGridViewRow In dgvMun.SelectedRows
                If PrimeiroItem Then
                    SQL &= "," & Funcoes.aspas(R.Cells("COD_ITEM").Value) & Space(1)
                Else
                    SQL &= Funcoes.aspas(R.Cells("COD_ITEM").Value) & Space(1)
                    PrimeiroItem = True
                End If
            Next
            SQL += ")"


            SQL += " GROUP BY  IND_OPER, IND_EMIT, COD_PART, COD_MOD, COD_SIT, SER," _
                   & "NUM_DOC, DT_DOC, SER, p.cnpjcpf, p.CPFProdutorRural"

            ' Same rate rule as PopulaGrid, here matching the apostrophe-prefixed COD_PART; the
            ' next UPDATE recomputes the value from the text this one stores.
            SQL += " UPDATE #R1400 "
            SQL += " SET [Alíquota] = Convert(varchar(10),pr.Aliquota),"
            SQL += " [Valor Calculado] = CONVERT(DECIMAL(12,2),([Valor Total do Item] - VAlorDevolucao) * (ISNULL(pr.Aliquota,1.5)/100))"
            SQL += " FROM  ParticipanteProdutorRural pr "
            SQL += " Where COD_PART = '''' + Convert(varchar(14),pr.cnpjcpf) and '" + Ano + "-" + Mes + "-" + "01' between pr.VigenciaInicio and pr.VigenciaFinal "

            ' Recomputes every value from the net item minus devolução. The rate is read back from
            ' the text column with the comma turned into a dot, so '1,5' becomes 1.5, and a null
            ' rate falls back to 1.5. Net 800 then gives 12.00, and INSS, RAT and SENAR give 9.60,
            ' 0.80 and 1.60.
            SQL += " UPDATE #R1400 SET "
            SQL += "	   [Valor Total da Nota (Total Nota - Devolução)] = CONVERT(DECIMAL(12,2),([Valor Total da Nota] - VAlorDevolucao)),"
            SQL += "	   [Valor Liquido (Valor Item - Devolução)] = CONVERT(DECIMAL(12,2),([Valor Total do Item] - VAlorDevolucao)),"
            SQL += "	   [Valor Calculado] = CONVERT(DECIMAL(12,2),([Valor Total do Item] - VAlorDevolucao) * (ISNULL(CONVERT(DECIMAL(12,4),REPLACE([Alíquota],',','.')),1.5)/100)),"
            SQL += "	   [Valor da Contribuição INSS 1,2%] = CONVERT(DECIMAL(12,2),([Valor Total do Item] - VAlorDevolucao) * (1.2/100)),"
            SQL += "	   [Valor da Contribuição RAT 0,1%] = CONVERT(DECIMAL(12,2),([Valor Total do Item] - VAlorDevolucao) * (0.1/100)),"
            SQL += "	   [Valor da Contribuição SENAR 0,2%] = CONVERT(DECIMAL(12,2),([Valor Total do Item] - VAlorDevolucao) * (0.2/100))"

            ' Drops the helper columns so SELECT * no longer returns them, then floors negative
            ' results at 0.00 as in PopulaGrid.
            SQL += " Alter Table #R1400 Drop Column TIPO, ALIQUOTA_INSS, ALIQUOTA_RAT ,ALIQUOTA_SENAR "
            SQL += " Update #R1400 "
            SQL += " Set [Valor Calculado] = 0.00"
            SQL += " Where [Valor Calculado] < 0"

            SQL += " Update #R1400 "
            SQL += " Set [Valor da Contribuição INSS 1,2%] = 0.00"
            SQL += " Where [Valor da Contribuição INSS 1,2%] < 0"

            SQL += " Update #R1400 "
            SQL += " Set [Valor da Contribuição RAT 0,1%] = 0.00"
            SQL += " Where [Valor da Contribuição RAT 0,1%] < 0"

            SQL += " Update #R1400 "
            SQL += " Set [Valor da Contribuição SENAR 0,2%] = 0.00"
            SQL += " Where [Valor da Contribuição SENAR 0,2%] < 0"

            SQL += " SELECT * FROM #R1400"

            cmd.CommandText = SQL
            dtAdapter.SelectCommand = cmd
            dtAdapter.Fill(Dataset, "NotasExcel")

            ' Binds the caller's grid to the shared DataSet; the table was cleared above so
            ' earlier documents are not repeated.
            dgv.DataSource = Dataset
            dgv.DataMember = "NotasExcel"


        Catch ex As OleDbException
            MsgBox("Erro No Banco de Dados: " + ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try


    End Sub

    ''' <summary>
    ''' Appends one line of the form "dd/MM/yyyy HH:mm:ss -&gt; message" to the given file.
    ''' AppendAllText creates the file when it is missing, but not its folder.
    ''' </summary>
    Sub GravaLogOperacao(ByVal ArquivoLogOperacao As String, ByVal Mensagem As String)
        '========================================================================================================
        '= Grava LOG de Operacao Efetuado Pelo Usuario
        '========================================================================================================
        Dim Texto As String
        Texto = Format(Now(), "dd/MM/yyyy HH:mm:ss")
        Texto += " -> " + Mensagem + vbNewLine
        'Grava a mensagem com a data e hora no arquivo passado via parametro
        System.IO.File.AppendAllText(ArquivoLogOperacao, Texto)
    End Sub

End Class
