' Shows, for one inbox or for all of them, a month of NFC numbering per series, loaded by one
' stored procedure call into the shared Dataset. btnConsultar_Click fills Dataset and selects the
' first filter entry, which makes cmbFiltros_SelectedIndexChanged bind either the per-day grid
' from the second result table or a filtered list from the first. Only the print button that fits
' the bound view is enabled. Changing the month or the deactivated option clears the grid, so a
' new consult is needed. Double-clicking a cell opens frmNFC for that series and date, and the two
' print buttons copy the grid rows into typed report tables.
Imports System.Windows.Forms
Imports System
Imports System.Drawing
Imports System.Data
Imports System.Data.OleDb
Imports System.IO.TextReader

Public Class frmMonitorCentralNFCVisaoSit
  Dim Funcoes As New MideFen.TORROREXMonitorFuncoes
  Dim DB As New OleDbConnection
  Dim cmd As New OleDbCommand
  Dim RS As New OleDbDataAdapter
  Dim SQL As String
  Public Identificacao As String = ""
  Public ChaveConsultaSATSefaz As String = ""
  Public UF As String = ""

  Dim NomeCaixaEntrada As String
  Dim Serie As String

  Dim LinhaCorrente As Integer
  Dim ColunaCorrente As Integer
  Dim VisaoTodasCaixasEntrada As Boolean
  ''' <summary>
  ''' Holds the procedure's result sets, named Tabela, Tabela1 and so on by Fill; Tables(0) feeds
  ''' the list filters and Tables(1) feeds the "&lt;grafico&gt;" day grid.
  ''' </summary>
  Dim Dataset As New System.Data.DataSet

  ''' <summary>
  ''' Runs on every activation, but acts only when the MALOTE section of RFD.INI carries a month.
  ''' The key and TipoDOC are blanked right away, so later activations do not repeat the consult.
  ''' </summary>
  Private Sub Form_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
    Dim CompetenciaVindaMalote As String
    Dim FileINI As String
    FileINI = System.AppDomain.CurrentDomain.BaseDirectory & "RFD.INI"
    CompetenciaVindaMalote = Funcoes.INIRead(FileINI, "MALOTE", "CompetenciaVindaMalote", "")
    If CompetenciaVindaMalote.Trim.Length <> 0 Then
      ' Setting the value fires txtCompetencia_ValueChanged, which drops the grid and the tables,
      ' so the consult has to come after this line.
      Me.txtCompetencia.Value = CompetenciaVindaMalote
      Call Funcoes.INIWrite(FileINI, "MALOTE", "CompetenciaVindaMalote", "")
      Call Funcoes.INIWrite(FileINI, "MALOTE", "TipoDOC", "")
      Call btnConsultar_Click(btnConsultar, e)
    End If
  End Sub

  Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Dim dtCaixaEntrada As New MideFen.CaixaEntrada(My.Settings.ConnectionStringDB2, My.Settings.ConnectionStringDB)
    ' An empty Identificacao means every inbox is queried and the report name stays blank.
    If Identificacao.Trim.Length = 0 Then
      VisaoTodasCaixasEntrada = True
      NomeCaixaEntrada = ""
    Else
      VisaoTodasCaixasEntrada = False
      dtCaixaEntrada.Identificacao = Identificacao
      ' If the inbox record is not found, the load stops here, before the month and the filter
      ' list are set up.
      If dtCaixaEntrada.SelectRegistro = False Then
        Exit Sub
      End If
      NomeCaixaEntrada = dtCaixaEntrada.Nome.Trim
    End If

    ' The string is converted to a date with the current culture, so it needs a day-first format;
    ' the month defaults to the current one.
    Me.txtCompetencia.Value = "01/" & Format(Now, "MM/yyyy")
    Me.cmbFiltros.Items.Clear()
    Me.cmbFiltros.Items.Add("<grafico>")
    Me.cmbFiltros.Items.Add("<todos>")
    Me.cmbFiltros.Items.Add("Numeros Ausentes Por Dia (Diário)")
    Me.cmbFiltros.Items.Add("Sem Movimento")
    Me.cmbFiltros.Items.Add("Sem Divergencias")
    ' Nothing is selected until a consult sets index 0, so the selection handler binds nothing
    ' before data exists.
    Me.cmbFiltros.SelectedIndex = -1

    Me.btnIncluiDesativadas.Checked = False
  End Sub

  Public Sub btnConsultar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConsultar.Click
    If VisaoTodasCaixasEntrada Then
      ' MsgBoxStyle.DefaultButton2 makes No the default, so pressing Enter cancels the long
      ' all-inbox run.
      If MsgBox("ATENÇÃO:" & vbCrLf & vbCrLf & "Executar Para Todas as Caixas de Entradas Implicará em um Tempo de Processamento Significativo" & vbCrLf & vbCrLf & "Deseja Continuar ?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "MENSAGEM") = MsgBoxResult.No Then
        Exit Sub
      End If
    End If

    DataGridView1.Columns.Clear()
    DataGridView1.DataSource = Nothing
    DataGridView1.Rows.Clear()
    ' Resetting the index fires the selection handler with empty text, which only disables both
    ' print buttons.
    Me.cmbFiltros.SelectedIndex = -1
    Me.txtSerie.Text = ""

    ' These locals shadow the form's DB and cmd fields, so this connection is opened and closed
    ' entirely within this method.
    Dim DB As New OleDbConnection
    Dim Cmd As New OleDbCommand

    DB.ConnectionString = My.Settings.ConnectionStringDB
    Cmd.Connection = DB

    Dim Competencia As String = "01/" & Me.txtCompetencia.Text

    Dim SQL As String

    Cursor = Cursors.WaitCursor

    ' Builds the month's first and last day. For example, a March 2024 month gives 01/03/2024, and
    ' DataFinal becomes 01/04/2024 minus one day, which is 31/03/2024; February 2024 ends on
    ' 29/02/2024.
    Dim DataInicio As Date = "01/" + Format(Me.txtCompetencia.Value.Month, "00") + "/" + Format(Me.txtCompetencia.Value.Year, "0000")
    Dim DataFinal As Date = "01/" + Format(Me.txtCompetencia.Value.Month, "00") + "/" + Format(Me.txtCompetencia.Value.Year, "0000")
    DataFinal = DataFinal.AddMonths(1).AddDays(-1)

    Try
      If DB.State = ConnectionState.Closed Then
        DB.Open()
      End If

      ' OleDb binds ? markers by position, so the AddWithValue calls must follow the same order as
      ' the markers. In the all-inbox case NULL is written literally and no parameter is added,
      ' which keeps the positions aligned.
      SQL = "exec PrRFDNumerosAusentesNFCSaida2"
      If VisaoTodasCaixasEntrada = False Then
        SQL += " @CaixaEntrada = ?,"
        Cmd.Parameters.AddWithValue("@CaixaEntrada", Identificacao)
      Else
        SQL += " @CaixaEntrada = NULL,"
      End If
      SQL += " @DataInicio = ?,"
      ' Dates go as yyyy/MM/dd strings, not Date values, so the procedure receives a
      ' culture-independent text form.
      Cmd.Parameters.AddWithValue("@DataInicio", Format(DataInicio, "yyyy/MM/dd"))
      SQL += " @DataFinal = ?"
      Cmd.Parameters.AddWithValue("@DataFinal", Format(DataFinal, "yyyy/MM/dd"))
      SQL += ", @IncluirDesativadas = ?"
      Cmd.Parameters.AddWithValue("@IncluirDesativadas", CStr(IIf(Me.btnIncluiDesativadas.Checked, "S", "N")))

      Cmd.CommandText = SQL
      Dim adapter As New OleDbDataAdapter
      adapter.SelectCommand = Cmd
      ' Old tables are cleared first; otherwise Fill would merge the new rows into the tables left
      ' from a previous month.
      Dataset.Tables.Clear()
      Call adapter.Fill(Dataset, "Tabela")
      ' Index 0 is "<grafico>", so this line is what actually binds and formats the grid.
      Me.cmbFiltros.SelectedIndex = 0

    Catch e1 As Exception
      MsgBox("Mensagem Database: " & e1.Message, MsgBoxStyle.Information, "MENSAGEM")
    Finally
      If DB.State = ConnectionState.Open Then
        DB.Close()
      End If
      Cursor = Cursors.Default
    End Try
  End Sub

  Private Sub ColorirStatus(ByVal ApartirColuna As Integer)
    For iLinha = 0 To DataGridView1.Rows.Count - 1
      For iColunas As Integer = ApartirColuna To DataGridView1.Columns.Count - 1
        DataGridView1.Rows(iLinha).Cells(iColunas).Style.Font = New Font(DataGridView1.Font, FontStyle.Bold)
        If DataGridView1.Rows(iLinha).Cells(iColunas).Value.ToString.Trim = "X" Then
          DataGridView1.Rows(iLinha).Cells(iColunas).Style.ForeColor = Color.Green
        ElseIf DataGridView1.Rows(iLinha).Cells(iColunas).Value.ToString.Trim = "O" Then
          DataGridView1.Rows(iLinha).Cells(iColunas).Style.ForeColor = Color.Blue
        ElseIf DataGridView1.Rows(iLinha).Cells(iColunas).Value.ToString.Trim = "Z" Then
          DataGridView1.Rows(iLinha).Cells(iColunas).Style.ForeColor = Color.Red
        ElseIf DataGridView1.Rows(iLinha).Cells(iColunas).Value.ToString.Trim = "S" Then
          DataGridView1.Rows(iLinha).Cells(iColunas).Style.ForeColor = Color.Black
        ElseIf DataGridView1.Rows(iLinha).Cells(iColunas).Value.ToString.Trim = "A" Then
          DataGridView1.Rows(iLinha).Cells(iColunas).Style.ForeColor = Color.Red
        ElseIf DataGridView1.Rows(iLinha).Cells(iColunas).Value.ToString.Trim = "P" Then
          DataGridView1.Rows(iLinha).Cells(iColunas).Style.ForeColor = Color.Red
        ElseIf DataGridView1.Rows(iLinha).Cells(iColunas).Value.ToString.Trim = "M" Then
          DataGridView1.Rows(iLinha).Cells(iColunas).Style.ForeColor = Color.Black
        ElseIf DataGridView1.Rows(iLinha).Cells(iColunas).Value.ToString.Trim = "I" Then
          DataGridView1.Rows(iLinha).Cells(iColunas).Style.ForeColor = Color.Purple
        ElseIf DataGridView1.Rows(iLinha).Cells(iColunas).Value.ToString.Trim = "D" Then
          DataGridView1.Rows(iLinha).Cells(iColunas).Style.ForeColor = Color.Red
        End If
      Next
    Next
  End Sub

  Private Sub DataGridView1_Sorted(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.Sorted
    ' Sorting rebuilds the bound rows and loses per-cell styles, so the colours are applied again.
    ' Day columns start at index 3, which is 2 plus the day.
    Call ColorirStatus(2)
  End Sub

  ''' <summary>
  ''' The button is enabled only after the "&lt;grafico&gt;" view is bound, so the d01 to d31
  ''' columns exist. d29 to d31 are copied only when visible, which means only when the month has
  ''' those days.
  ''' </summary>
  Private Sub btnImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImprimir.Click
    Cursor = Cursors.WaitCursor

    Dim row As GDFE_Relatorios.GDFE_relatorioRow
    Dim dt As New GDFE_Relatorios.GDFE_relatorioDataTable
    'Configura o namespace para a datatable poder ser associado ao XSD do DataSet. 
    dt.Namespace = "Relatorio"

    For X = 0 To DataGridView1.Rows.Count - 1

      row = dt.NewRow() 'Linha Branco OBS: Não podemos utilizar New, deve ser DataTable.NewRow.
      row.Identificacao = DataGridView1.Rows(X).Cells("CaixaEntrada").Value.ToString.Trim
      ' NomeCaixaEntrada is blank in the all-inboxes view, so the name field is empty there, while
      ' the Identificacao column still comes from each row.
      row.Nome = NomeCaixaEntrada
      row.NroFabricacao = DataGridView1.Rows(X).Cells("Serie").Value.ToString.Trim
      row.codigoacesso = DataGridView1.Rows(X).Cells("CodigoLocal").Value.ToString.Trim
      row.d1 = DataGridView1.Rows(X).Cells("d01").Value.ToString.Trim
      row.d2 = DataGridView1.Rows(X).Cells("d02").Value.ToString.Trim
      row.d3 = DataGridView1.Rows(X).Cells("d03").Value.ToString.Trim
      row.d4 = DataGridView1.Rows(X).Cells("d04").Value.ToString.Trim
      row.d5 = DataGridView1.Rows(X).Cells("d05").Value.ToString.Trim
      row.d6 = DataGridView1.Rows(X).Cells("d06").Value.ToString.Trim
      row.d7 = DataGridView1.Rows(X).Cells("d07").Value.ToString.Trim
      row.d8 = DataGridView1.Rows(X).Cells("d08").Value.ToString.Trim
      row.d9 = DataGridView1.Rows(X).Cells("d09").Value.ToString.Trim
      row.d10 = DataGridView1.Rows(X).Cells("d10").Value.ToString.Trim
      row.d11 = DataGridView1.Rows(X).Cells("d11").Value.ToString.Trim
      row.d12 = DataGridView1.Rows(X).Cells("d12").Value.ToString.Trim
      row.d13 = DataGridView1.Rows(X).Cells("d13").Value.ToString.Trim
      row.d14 = DataGridView1.Rows(X).Cells("d14").Value.ToString.Trim
      row.d15 = DataGridView1.Rows(X).Cells("d15").Value.ToString.Trim
      row.d16 = DataGridView1.Rows(X).Cells("d16").Value.ToString.Trim
      row.d17 = DataGridView1.Rows(X).Cells("d17").Value.ToString.Trim
      row.d18 = DataGridView1.Rows(X).Cells("d18").Value.ToString.Trim
      row.d19 = DataGridView1.Rows(X).Cells("d19").Value.ToString.Trim
      row.d20 = DataGridView1.Rows(X).Cells("d20").Value.ToString.Trim
      row.d21 = DataGridView1.Rows(X).Cells("d21").Value.ToString.Trim
      row.d22 = DataGridView1.Rows(X).Cells("d22").Value.ToString.Trim
      row.d23 = DataGridView1.Rows(X).Cells("d23").Value.ToString.Trim
      row.d24 = DataGridView1.Rows(X).Cells("d24").Value.ToString.Trim
      row.d25 = DataGridView1.Rows(X).Cells("d25").Value.ToString.Trim
      row.d26 = DataGridView1.Rows(X).Cells("d26").Value.ToString.Trim
      row.d27 = DataGridView1.Rows(X).Cells("d27").Value.ToString.Trim
      row.d28 = DataGridView1.Rows(X).Cells("d28").Value.ToString.Trim
      If Me.DataGridView1.Columns("d29").Visible = True Then row.d29 = DataGridView1.Rows(X).Cells("d29").Value.ToString.Trim
      If Me.DataGridView1.Columns("d30").Visible = True Then row.d30 = DataGridView1.Rows(X).Cells("d30").Value.ToString.Trim
      If Me.DataGridView1.Columns("d31").Visible = True Then row.d31 = DataGridView1.Rows(X).Cells("d31").Value.ToString.Trim

      dt.Rows.Add(row)
    Next

    'Coloca uma linha em Branco devido a nao ter nada no Relatorio
    'Esta situacao vai acontecer somente quando nao tiver nenhum registro nas Linhas da Grid.
    If Me.DataGridView1.Rows.Count = 0 Then
      ' With no rows, one row carrying just the inbox is added so the report still renders, and
      ' SubMensagem explains the empty result.
      row = dt.NewRow() 'Linha Branco OBS: Não podemos utilizar New, deve ser DataTable.NewRow.
      row.Identificacao = Identificacao
      row.Nome = NomeCaixaEntrada
      If Me.DataGridView1.Columns("d29").Visible = True Then row.d29 = ""
      If Me.DataGridView1.Columns("d30").Visible = True Then row.d30 = ""
      If Me.DataGridView1.Columns("d31").Visible = True Then row.d31 = ""
      dt.Rows.Add(row)
    End If

    Try
      Dim GDFE_DataSet As New DataTable("Tabela")
      GDFE_DataSet = dt

      Dim Rel As New rptVisaoSitNFC()
      Rel.SetDataSource(GDFE_DataSet)

      ' Crystal formula text must be a quoted literal, so the month is wrapped in single quotes.
      Rel.DataDefinition.FormulaFields("competencia").Text = "'" & txtCompetencia.Text & "'"
      If Me.DataGridView1.Rows.Count = 0 Then Rel.DataDefinition.FormulaFields("SubMensagem").Text = "'Não existem registros a serem impressos.'"

      Dim frmrptView As New rptViewer
      frmrptView.rptDocument = Rel
      frmrptView.ShowDialog()

    Catch ex As Exception
      MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
      Exit Sub
    Finally
      Cursor = Cursors.Default
    End Try
  End Sub

  ''' <summary>
  ''' The grid layout and the previous month's tables are dropped here, so nothing is shown until
  ''' btnConsultar runs again.
  ''' </summary>
  Private Sub txtCompetencia_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCompetencia.ValueChanged
    DataGridView1.Columns.Clear()
    Dataset.Tables.Clear()
    Me.btnImprimir.Enabled = False
  End Sub

  Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
    ' Columns 0 and 1 and the header row (RowIndex -1) are ignored.
    If DataGridView1.SelectedCells.Count < 0 Or e.ColumnIndex < 2 Or e.RowIndex < 0 Then Exit Sub
    Dim DataUltima As String
    Dim DataPrimeira As String = ""
    If Me.cmbFiltros.Text = "<grafico>" Then
      If e.ColumnIndex < 3 Then Exit Sub
      ' In the day grid, the day comes from the column name with "D" removed. A column named D05
      ' with month text 03/2024 gives 05/03/2024.
      DataPrimeira = Format(Val(DataGridView1.Columns(e.ColumnIndex).Name.Replace("D", "")), "00") + "/" + Me.txtCompetencia.Text
    Else
      ' In the list views, each row already carries its own Data value.
      DataPrimeira = DataGridView1.Rows(e.RowIndex).Cells("Data").Value.ToString.Trim
    End If

    ' The first and last date are equal, so frmNFC opens on a single day.
    DataUltima = DataPrimeira

    Dim f As New frmNFC
    f.Text = "RFDMonitor.NET Central - Visão Situacional das NFC's - " & frmMenu.m_ChildFormNumber & "   (" & NomeCaixaEntrada & ")"
    ' The inbox comes from the clicked row, not from Identificacao, so this also works in the
    ' all-inboxes view.
    f.Identificacao = DataGridView1.Rows(e.RowIndex).Cells("CaixaEntrada").Value.ToString.Trim
    f.VisaoSit = True
    f.SerieEspecifico = DataGridView1.Rows(e.RowIndex).Cells("Serie").Value.ToString.Trim
    f.dataNFC = CDate(DataPrimeira)
    f.txtAte.Value = CDate(DataUltima)
    Cursor = Cursors.Default
    Me.Refresh()
    System.Windows.Forms.Application.DoEvents()
    f.Refresh()
    f.ShowDialog()
  End Sub

  ''' <summary>
  ''' The button is enabled only in the list views, whose first result table has the Data, Serie,
  ''' UltimaNFE, PrimeiraNFE and FaixasAusentes columns read below.
  ''' </summary>
  Private Sub btnRelatorioQuebraSequencial_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRelatorioQuebraSequencial.Click
    Try

      If Me.DataGridView1.Rows.Count = 0 Then
        Me.Cursor = Cursors.Default
        System.Windows.Forms.Application.DoEvents()
        MsgBox("Não existe dados na Grid para ser Impresso!")
        Exit Sub
      End If

      Dim row As GDFE_Relatorios.GDFE_RelQuebraSeqSATRow
      Dim Dt As New GDFE_Relatorios.GDFE_RelQuebraSeqSATDataTable
      Dt.Namespace = "QuebradeSequencial"

      For X As Integer = 0 To DataGridView1.Rows.Count - 1

        'Define as colunas
        row = Dt.NewRow() 'Linha Branco OBS: Não podemos utilizar New, deve ser DataTable.NewRow.
        ' Data is parsed and rewritten as dd/MM/yyyy so the report shows one date form whatever
        ' the source text is.
        row.DataEmissao = CStr(Format(CDate(DataGridView1.Rows(X).Cells("Data").Value.ToString), "dd/MM/yyyy"))
        row.NSerieSAT = DataGridView1.Rows(X).Cells("Serie").Value.ToString
        row.UltimoCFeAnterior = DataGridView1.Rows(X).Cells("UltimaNFE").Value.ToString
        row.PrimeiroCFe = DataGridView1.Rows(X).Cells("PrimeiraNFE").Value.ToString
        row.FaixasAusentes = DataGridView1.Rows(X).Cells("FaixasAusentes").Value.ToString
        Dt.Rows.Add(row)
      Next

      Dim ds As New DataSet()
      ds.Tables.Add(Dt)

      Dim r As New CrystalDecisions.CrystalReports.Engine.ReportClass
      Dim rep As New rptQuebraSeqNFC
      r = rep
      r.SetDataSource(ds)
      r.DataDefinition.FormulaFields("Data").Text = "'" & Me.txtCompetencia.Text.Trim & "'"
      ' Single quotes in the inbox name are doubled so they cannot end the Crystal string literal
      ' early.
      r.DataDefinition.FormulaFields("NomeEmpresa").Text = "'( " & Me.Identificacao & " ) - " & NomeCaixaEntrada.Replace("'", "''") & "              Filtro/Critério: " & Me.cmbFiltros.Text & "'"

      Dim frmrptView As New rptViewer
      frmrptView.rptDocument = r
      frmrptView.ShowDialog()
    Catch ex As Exception
      MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
    Finally
      If DB.State = ConnectionState.Open Then
        DB.Close()
      End If
      Me.Cursor = Cursors.Default
      System.Windows.Forms.Application.DoEvents()
    End Try
  End Sub

  ''' <summary>
  ''' Also handles txtSerie losing focus, so leaving the series box reapplies the current filter to
  ''' the stored tables without querying again.
  ''' </summary>
  Private Sub cmbFiltros_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbFiltros.SelectedIndexChanged, txtSerie.LostFocus
    'Esta Flag tem que ser inicializada a cada mudanca nesta funcao
    Me.btnImprimir.Enabled = False
    Me.btnRelatorioQuebraSequencial.Enabled = False

    If Me.cmbFiltros.Text.Trim.Length = 0 Then Exit Sub
    ' There are no tables before the first consult, or after a month change clears them.
    If Dataset.Tables.Count = 0 Then Exit Sub

    If Me.cmbFiltros.Text = "<grafico>" Then

      Dim Filtro As String
      Filtro = "1 = 1"

      ' Empty, zero or non-numeric input (Val gives 0) leaves the series unfiltered. The number
      ' Val reads is appended unquoted, so trailing letters never reach the filter.
      If Val(Me.txtSerie.Text) <> 0 Then
        Filtro = Filtro + " AND Serie = " + Str(Val(Me.txtSerie.Text)).Trim
      End If

      ' The DataView filters Dataset rows in memory; RowFilter uses DataColumn expression syntax,
      ' and "1 = 1" keeps every row.
      Dim data As New DataView(Dataset.Tables(1))
      If (Not data Is Nothing) Then
        data.RowFilter = Filtro.Trim
      End If

      Me.DataGridView1.DataSource = data

      ' If the result table has no columns, the day layout below cannot be applied, so the method
      ' stops.
      If DataGridView1.Columns.Count = 0 Then
        Exit Sub
      End If

      'Coloca as colunas de D29, D30 e D31 como Invisivol
      DataGridView1.Columns("d29").Visible = False
      DataGridView1.Columns("d30").Visible = False
      DataGridView1.Columns("d31").Visible = False
      DataGridView1.Columns("CaixaEntrada").Width = 100
      DataGridView1.Columns("Serie").Width = 30

      '20020905 Tratamento da Quebra de Senquencia de Numeros
      Dim DataAux As Date = "01/" & Me.txtCompetencia.Text
      Dim Coluna As Integer
      ' Walks each day of the selected month and shows its column at index 2 plus the day. For
      ' February 2023, days 1 to 28 reveal indices 3 to 30, so d29 to d31 stay hidden.
      Do While Format(DataAux, "yyyyMM") = Format(Me.txtCompetencia.Value, "yyyyMM")
        Coluna = 2 + DataAux.Day 'Deslocar em duas colunas a frente.
        DataGridView1.Columns(Coluna).Width = 32   'Redimensiona para 32 pixel
        DataGridView1.Columns(Coluna).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns(Coluna).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns(Coluna).ReadOnly = True
        DataGridView1.Columns(Coluna).Visible = True   'True para apresenta-las
        DataAux = DataAux.AddDays(1)
      Loop

      Dim Style As New DataGridViewCellStyle
      Style.BackColor = Color.FromArgb(CType(216, Byte), CType(228, Byte), CType(248, Byte))
      DataGridView1.AlternatingRowsDefaultCellStyle = Style
      DataGridView1.SelectionMode = DataGridViewSelectionMode.CellSelect

      DataGridView1.Columns("CodigoLocal").HeaderText = "Ident. Local (PDV)"

      DataGridView1.Columns("CodigoLocal").Width = 90
      DataGridView1.Columns("CodigoLocal").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
      DataGridView1.Columns("CodigoLocal").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
      DataGridView1.Columns("CodigoLocal").ReadOnly = True

      Call ColorirStatus(2)

      'Ativando o Menu de Impressao...
      Me.btnImprimir.Enabled = True

    Else
      ' This checks the rows currently bound from the previous view; an empty grid leaves the
      ' binding as it is.
      If DataGridView1.Rows.Count = 0 Then Exit Sub

      Dim Filtro As String
      Filtro = "1 = 1"
      If Me.cmbFiltros.Text = "Numeros Ausentes Por Dia (Diário)" Then
        Filtro = Filtro + " AND [FaixasAusentes] <> ''"
      ElseIf Me.cmbFiltros.Text = "Sem Movimento" Then
        Filtro = Filtro + " AND [PrimeiraNFE] = 0 AND [UltimaNFE] = 0 "
      ElseIf Me.cmbFiltros.Text = "Sem Divergencias" Then
        Filtro = Filtro + " AND [FaixasAusentes] = '' AND [PrimeiraNFE] <> 0 AND [UltimaNFE] <> 0 "
      End If

      ' Works like the series filter in the day grid: zero, empty or non-numeric text leaves the
      ' series unfiltered.
      If Val(Me.txtSerie.Text) <> 0 Then
        Filtro = Filtro + " AND Serie = " + Str(Val(Me.txtSerie.Text)).Trim
      End If

      Dim data As New DataView(Dataset.Tables(0))
      If (Not data Is Nothing) Then
        data.RowFilter = Filtro.Trim
      End If

      Me.DataGridView1.DataSource = data
      DataGridView1.DefaultCellStyle.NullValue = ""

      ' Every column fits its displayed cells, except the last one, which fills the remaining
      ' width.
      For i As Integer = 0 To Me.DataGridView1.ColumnCount - 1
        If i = Me.DataGridView1.ColumnCount - 1 Then
          Me.DataGridView1.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        Else
          Me.DataGridView1.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
        End If
      Next
      Me.DataGridView1.DefaultCellStyle.WrapMode = DataGridViewTriState.True

      Me.DataGridView1.AllowUserToAddRows = False
      Me.DataGridView1.AllowUserToDeleteRows = False
      Me.DataGridView1.AllowUserToResizeColumns = True
      Me.DataGridView1.AllowUserToResizeRows = False

      Dim Style As New DataGridViewCellStyle
      Style.BackColor = Color.FromArgb(CType(216, Byte), CType(228, Byte), CType(248, Byte))
      DataGridView1.AlternatingRowsDefaultCellStyle = Style

      Me.DataGridView1.MultiSelect = True
      Me.DataGridView1.ReadOnly = True
      Me.DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect

      Me.DataGridView1.RowHeadersVisible = True

      'Ativando a Impressao da Grid...
      Me.btnRelatorioQuebraSequencial.Enabled = True


    End If
  End Sub

  ''' <summary>
  ''' The option is sent only as a procedure parameter, so the grid is cleared and printing blocked
  ''' until the user consults again.
  ''' </summary>
  Private Sub btnIncluiDesativadas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIncluiDesativadas.Click
    DataGridView1.Columns.Clear()
    Me.btnImprimir.Enabled = False
  End Sub
End Class
