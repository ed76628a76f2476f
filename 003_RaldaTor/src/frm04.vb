' Shows, for one month (the competência), a per-day status histogram of ECFs, either for one inbox
' or for every inbox the user may see, and lets the user set or clear a day's status one day at a
' time or over a date range. btnConsultar_Click is the hub. It checks that equipment is
' registered, asks Funcoes to fill a table, binds that table to the grid, fits the day columns to
' the month's length and colours the status letters. A cell click stores the chosen row, column,
' serial and day in form fields and enables only the menu items that fit that cell's letter. The
' menu handlers then either call SubEfetuarManutencao for that day, or open panReserva and set
' Reserva so that btnOk_Click can loop over a range. Changing the month, the function or the
' deactivated toggle clears the grid columns, and double clicks open a drill-down frm04 for one
' inbox or frm03 for one day.
Option Explicit On

Public Class frm04
    ''' <summary>
    ''' Helper used for the INI file in frm04_Activated and for building the histogram table in
    ''' btnConsultar_Click.
    ''' </summary>
    Dim Funcoes As New MideFen.TORROREXMonitorFuncoes
    ''' <summary>
    ''' Inbox id set by the opener before the form is shown. The exact placeholder text for all
    ''' permitted inboxes switches the form into the overview mode that Load, CellClick and
    ''' CellContentDoubleClick all check for.
    ''' </summary>
    Public Identificacao As String = ""
    ''' <summary>
    ''' Not read by this form's own logic; both values are only passed on to frm03 when a day's
    ''' files are opened.
    ''' </summary>
    Public ConnectionStringSPED As String = "" : Public TSPED As String = ""
    ''' <summary>
    ''' Trimmed inbox name, left empty in the all-inboxes view; used only in the frm03 window title.
    ''' </summary>
    Private NomeCaixaEntrada As String
    ''' <summary>
    ''' Selected day, built in CellClick as the unpadded day number plus the competência text, e.g.
    ''' 5/03/2024. It is empty when no day cell is selected, and SubEfetuarManutencao refuses
    ''' single-day actions while it is empty.
    ''' </summary>
    Private DataMovimento As String
    ''' <summary>
    ''' Serial of the ECF on the selected row; both single-day and period actions send it to
    ''' Arquivos.
    ''' </summary>
    Private NroFabricacao As String
    ''' <summary>
    ''' Grid row and column of the selected day cell. SubEfetuarManutencao uses them to reread the
    ''' cell's current letter, and both are reset to 0 whenever the selection is cleared.
    ''' </summary>
    Private LinhaCorrente As Integer
    Private ColunaCorrente As Integer
    ''' <summary>
    ''' True only in the all-inboxes view. In that view day editing is off and the Identificacao and
    ''' Nome columns stay visible.
    ''' </summary>
    Private VisaoTodasCaixasEntrada As Boolean
    ''' <summary>
    ''' Set to True by an opener that has already put a competência in txtCompetencia, so that Load
    ''' does not overwrite it with the current month.
    ''' </summary>
    Public VindoTelaTodasCompetencias As Boolean = False
    ''' <summary>
    ''' Copied from the inbox record by the opener and handed on unchanged to frm03.
    ''' </summary>
    Public IndAtiv As String = ""
    ''' <summary>
    ''' Pending period action read by btnOk_Click. C, M and S set the status R, M and S over the
    ''' range; T, MT and ST clear it; an empty value means no period action is pending.
    ''' </summary>
    Private Reserva As String = ""

    ''' <summary>
    ''' Runs every time the window gains focus. A competência left in RFD.INI by another screen
    ''' triggers an automatic query.
    ''' </summary>
    Private Sub frm04_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Dim CompTodosEstabs As String
        Dim xArqIni As String = AppDomain.CurrentDomain.BaseDirectory & "RFD.INI"
        CompTodosEstabs = Funcoes.INIRead(xArqIni, "MALOTE", "CompetenciaVindaMalote", "")
        ' The keys are blanked right after being read, so the next activation does not run the
        ' query again.
        If CompTodosEstabs.Trim.Length <> 0 Then
            ' If the date differs from the current one, txtCompetencia_ValueChanged clears the
            ' grid columns before btnConsultar_Click rebuilds them.
            txtCompetencia.Value = CDate(CompTodosEstabs)
            Funcoes.INIWrite(xArqIni, "MALOTE", "CompetenciaVindaMalote", "")
            Funcoes.INIWrite(xArqIni, "MALOTE", "TipoDOC", "")
            btnConsultar_Click(btnConsultar, e)
        End If
    End Sub

    Private Sub RaldaTorArq_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Inbox record loader; it is used only in the single-inbox branch, to fetch the inbox
        ' name.
        Dim X As New MideFen.CaixaEntrada(My.Settings.ConnectionStringDB2, My.Settings.ConnectionStringDB)
        cmbFuncao.Items.Clear()
        cmbFuncao.Items.Add("NFP")
        cmbFuncao.Items.Add("SPED")
        cmbFuncao.SelectedIndex = 0
        ' The placeholder is compared as exact text, and any other value is treated as a real
        ' inbox id.
        If Me.Identificacao = "<todas as caixas de entrada que tenho permissão>" Then
            Me.VisaoTodasCaixasEntrada = True
            Me.lblMensagem.Visible = True
            Me.mnuTirarSMovto.Enabled = False
            Me.mnuTirarMan.Enabled = False
            Me.mnuTirarRes.Enabled = False
            Me.mnuMan.Enabled = False
            Me.mnuRes.Enabled = False
            Me.mnuSMovto.Enabled = False
            Me.NomeCaixaEntrada = ""
        Else
            Me.VisaoTodasCaixasEntrada = False
            Me.lblMensagem.Visible = False
            X.Identificacao = Me.Identificacao
            ' When the inbox record is not found, Load stops here. The default competência, the
            ' unchecked toggle and the history-server menu lock below are then all skipped.
            If Not X.SelectRegistro() Then
                Exit Sub
            End If
            Me.NomeCaixaEntrada = X.Nome.Trim
        End If
        If VindoTelaTodasCompetencias = False Then
            ' Keeps only the month and year of today. It is skipped when the opener has already
            ' chosen the competência.
            Me.txtCompetencia.Value = CDate(Format(Now(), "MM/yyyy"))
        End If
        btnIncluiDesativadas.Checked = False
        ' On a history server the editing menus stay disabled; CellClick applies a similar lock
        ' after enabling items.
        If My.Settings.EstaServidorHistorico = "S" Then
            mnuMan.Enabled = False
            mnuRes.Enabled = False
            mnuTirarMan.Enabled = False
            mnuTirarRes.Enabled = False
            mnuTirarSMovto.Enabled = False
            mnuResPeriodo.Enabled = False
            mnuTirarResPeriodo.Enabled = False
            mnuTirarSMovtoPeriodo.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Public so that the drill-down opener can attach it to the new form's Shown event. It
    ''' rebuilds the whole grid for the chosen competência and function, and every action handler
    ''' calls it afterwards to show the new state.
    ''' </summary>
    Public Sub btnConsultar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnConsultar.Click
        Dim myConn As New OleDb.OleDbConnection, myCmd As OleDb.OleDbCommand
        Dim Comando As String, DataArquivo As String, myReader As OleDb.OleDbDataReader
        Dim NomeColuna As String, Comp1 As String
        Dim desi As Integer
        ' Any earlier cell selection is dropped and the day menus are disabled, because the grid
        ' is about to be replaced and the stored row and column would no longer point at the same
        ' cell.
        Me.NroFabricacao = ""
        Me.DataMovimento = "" : Me.LinhaCorrente = 0 : Me.ColunaCorrente = 0
        mnuMan.Enabled = False : mnuRes.Enabled = False : mnuSMovto.Enabled = False
        mnuTirarMan.Enabled = False : mnuTirarRes.Enabled = False : mnuTirarSMovto.Enabled = False

        myCmd = New OleDb.OleDbCommand
        myConn.ConnectionString = My.Settings.ConnectionStringDB
        myCmd.Connection = myConn
        ' Text for the first day of the competência, e.g. 03/2024 gives 01/03/2024; it is handed
        ' to the histogram builder.
        DataArquivo = CStr("01/" & Me.txtCompetencia.Text)
        Me.Cursor = Cursors.WaitCursor
        Try
            If myConn.State = ConnectionState.Closed Then
                myConn.Open()
            End If
            ' Counts the active equipment registered for the inbox. OleDb binds the ? by position,
            ' so the name given to the single parameter below is only a label.
            Comando = "select qtde = count(*) from RFDCaixaEntradaEquipamentos e (nolock)"
            Comando = Comando & " where Identificacao = ?"
            Comando = Comando & " and ativo = 'S'"
            myCmd.CommandText = Comando
            myCmd.Parameters.AddWithValue("@Identificacao", Me.Identificacao)
            myReader = myCmd.ExecuteReader
            ' A zero count is accepted in the all-inboxes view. If no result row comes back, the
            ' query stops in either view.
            If Not myReader.Read OrElse (Not Me.VisaoTodasCaixasEntrada AndAlso CInt(myReader("qtde")) = 0) Then
                MsgBox("Para Histograma a Caixa de Entrada Deve ter Cadastrado os Equipamentos!", vbInformation, "MENSAGEM")
                ' Exit Sub inside Try still runs Finally, so the connection is closed and the
                ' cursor restored.
                Exit Sub
            End If
            myReader.Close()
            'Criando Tabela Temporária (Estrutura Inicial)
            Dim tblMovto As New DataTable("Tabela")
            Dim tblRFDRelatorioSelect As String
            ' Function code for the builder: N when NFP is selected, S for anything else.
            tblRFDRelatorioSelect = CStr(IIf(Me.cmbFuncao.Text.Trim = "NFP", "N", "S"))

            ' AdminUser is read with Val, so non-numeric text counts as 0. Zero selects the plain
            ' builder; any other number selects the variant that also receives the
            ' restricted-inbox list.
            If Val(My.Settings.AdminUser) = 0 Then
                Funcoes.ProcessaHistogramaECF(tblMovto, Me.Identificacao, My.Settings.ConnectionStringDB, Me.VisaoTodasCaixasEntrada, My.Settings.UsuarioLogin, My.Settings.AdminUser, DataArquivo, tblRFDRelatorioSelect, Me.btnIncluiDesativadas.Checked)
            Else
                Funcoes.ProcessaHistogramaECF2(tblMovto, Me.Identificacao, My.Settings.ConnectionStringDB, Me.VisaoTodasCaixasEntrada, My.Settings.UsuarioLogin, My.Settings.AdminUser, My.Settings.CaixasEntradasRestritas, DataArquivo, tblRFDRelatorioSelect, Me.btnIncluiDesativadas.Checked)
            End If

            ' The table is named Tabela and wrapped in a DataSet so that the grid can bind to it
            ' through DataMember.
            Dim dsRelatorio As DataSet
            dsRelatorio = New DataSet()
            dsRelatorio.Tables.Add(tblMovto)
            Me.DataGridView1.DataSource = dsRelatorio
            Me.DataGridView1.DataMember = "Tabela"
            ' desi holds the day number while the day columns are styled, and is reused below as a
            ' column index.
            desi = 0
            Me.DataGridView1.Columns("Identificacao").HeaderText = "Caixa Entrada"
            Me.DataGridView1.Columns("Identificacao").Width = 100
            Me.DataGridView1.Columns("Identificacao").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            Me.DataGridView1.Columns("Identificacao").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            Me.DataGridView1.Columns("Identificacao").ReadOnly = True

            Me.DataGridView1.Columns("Nome").HeaderText = "Nome"
            Me.DataGridView1.Columns("Nome").Width = 290
            Me.DataGridView1.Columns("Nome").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            Me.DataGridView1.Columns("Nome").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            Me.DataGridView1.Columns("Nome").ReadOnly = True

            Me.DataGridView1.Columns("NroFabricacao").HeaderText = "Nro. Fabricacao da ECF"
            Me.DataGridView1.Columns("NroFabricacao").Width = 160
            Me.DataGridView1.Columns("NroFabricacao").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            Me.DataGridView1.Columns("NroFabricacao").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            Me.DataGridView1.Columns("NroFabricacao").ReadOnly = True

            Me.DataGridView1.Columns("CodigoLocal").HeaderText = "Ident. Local (PDV)"
            Me.DataGridView1.Columns("CodigoLocal").Width = 130
            Me.DataGridView1.Columns("CodigoLocal").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            Me.DataGridView1.Columns("CodigoLocal").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            Me.DataGridView1.Columns("CodigoLocal").ReadOnly = True

            Me.DataGridView1.Columns("Status").HeaderText = "Status"
            Me.DataGridView1.Columns("Status").Width = 75
            Me.DataGridView1.Columns("Status").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            Me.DataGridView1.Columns("Status").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            Me.DataGridView1.Columns("Status").ReadOnly = True
            ' Columns from index 5 onward are taken to be d01, d02 and so on in order, after the
            ' five fixed columns. So index 5 becomes d01 with header 01, index 6 becomes d02, and
            ' so on; a table built with another column order would break these lookups by name.
            For X As Integer = 5 To CInt(Me.DataGridView1.Columns.Count - 1)
                desi += 1
                NomeColuna = "d" & Format(desi, "00")
                Me.DataGridView1.Columns(NomeColuna).HeaderText = Format(desi, "00")
                Me.DataGridView1.Columns(NomeColuna).Width = 25
                Me.DataGridView1.Columns(NomeColuna).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                Me.DataGridView1.Columns(NomeColuna).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                Me.DataGridView1.Columns(NomeColuna).ReadOnly = True
            Next
            ' Days 29 to 31 start hidden, and the loop below shows only the days this month has.
            Me.DataGridView1.Columns("d29").Visible = False
            Me.DataGridView1.Columns("d30").Visible = False
            Me.DataGridView1.Columns("d31").Visible = False
            ' Walks from day 28 until the date rolls into the next month; day n sits at column
            ' index 4 + n. For 02/2024, day 28 is index 32 (d28) and day 29 shows index 33 (d29);
            ' 01/03 then leaves the month, so d30 and d31 stay hidden. The month is read from the
            ' first two characters of the competência text, so that text must start with MM.
            Comp1 = "28/" & Me.txtCompetencia.Text
            While DatePart(DateInterval.Month, CDate(Comp1)) = CInt(Me.txtCompetencia.Text.Substring(0, 2))
                desi = 4 + DatePart(DateInterval.Day, CDate(Comp1))
                Me.DataGridView1.Columns(desi).Visible = True
                Comp1 = CStr(DateAdd(DateInterval.Day, 1, CDate(Comp1)))
            End While
            ' The inbox id and name columns are shown only in the all-inboxes view, so
            ' CellDoubleClick on Identificacao can only happen there.
            If Not VisaoTodasCaixasEntrada Then
                Me.DataGridView1.Columns("Identificacao").Visible = False
                Me.DataGridView1.Columns("Nome").Visible = False
            End If
            Dim MyCellStyle As New DataGridViewCellStyle
            MyCellStyle.BackColor = System.Drawing.Color.FromArgb(216, 228, 248)
            Me.DataGridView1.AlternatingRowsDefaultCellStyle = MyCellStyle
            ' Colours start at column 5, the first day column.
            ColorirStatus(5)

            MsgBox("A VISÃO SITUACIONAL RETRATA O STATUS DO ULTIMO SEQUENCIAL DE CADA ARQUIVO EXISTENTE NA BASE", MsgBoxStyle.Exclamation, "MENSAGEM")
        Catch ex As OleDb.OleDbException
            MsgBox("Aviso do Banco de Dados: " + ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        Finally
            myConn.Close()
            Me.Cursor = Cursors.Default
        End Try
        ' The grid behaviour below is set only after a successful load, because the equipment
        ' check and both catches leave the method before this point.
        Me.DataGridView1.DefaultCellStyle.NullValue = ""
        Me.DataGridView1.DefaultCellStyle.WrapMode = DataGridViewTriState.True
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.MultiSelect = True
        ' Every column was already made read-only above, so clearing the grid-wide flag still
        ' allows no editing while cells can be selected.
        Me.DataGridView1.ReadOnly = False
        Me.DataGridView1.SelectionMode = DataGridViewSelectionMode.CellSelect
        Me.DataGridView1.RowHeadersVisible = False
        lblMensagem.Text = "Duplo-Click no Status de Dia de um Arquivo para Visualizar o Processamento/Conteúdo do Mesmo."
        lblMensagem.Visible = True
        ' Preloads the first row's serial. A day action still needs a cell click, because
        ' DataMovimento stays empty until then.
        If Me.DataGridView1.Rows.Count > 0 Then
            Me.NroFabricacao = CStr(Me.DataGridView1.Rows(0).Cells("NroFabricacao").Value)
        End If
    End Sub

    ''' <summary>
    ''' Records the clicked cell as the target of the menu actions and enables only the actions that
    ''' fit its letter.
    ''' </summary>
    Private Sub DataGridView1_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        ' State is cleared first, so a click outside a day cell or a serial cell leaves no stale
        ' target for SubEfetuarManutencao.
        Me.NroFabricacao = "" : Me.DataMovimento = "" : Me.LinhaCorrente = 0 : Me.ColunaCorrente = 0
        mnuMan.Enabled = False : mnuRes.Enabled = False : mnuSMovto.Enabled = False
        mnuTirarMan.Enabled = False : mnuTirarRes.Enabled = False : mnuTirarSMovto.Enabled = False
        mnuResPeriodo.Enabled = False
        mnuTirarResPeriodo.Enabled = False
        ' In the all-inboxes view nothing can be chosen for editing, so every item stays disabled.
        If Me.VisaoTodasCaixasEntrada Then Exit Sub
        ' An index above 4 is a day column. M, R and S cells offer only the matching removal item;
        ' any other letter, including an empty cell, offers setting M, R or S.
        If e.ColumnIndex > 4 And e.RowIndex >= 0 Then
            If Me.DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = "M" Then
                mnuTirarMan.Enabled = True
            ElseIf Me.DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = "R" Then
                mnuTirarRes.Enabled = True
            ElseIf Me.DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = "S" Then
                mnuTirarSMovto.Enabled = True
            Else
                mnuMan.Enabled = True : mnuRes.Enabled = True : mnuSMovto.Enabled = True
            End If
            Me.NroFabricacao = CStr(Me.DataGridView1.Rows(e.RowIndex).Cells("NroFabricacao").Value)
            ' The column index minus 4 is the day, e.g. index 9 with competência 03/2024 gives
            ' 5/03/2024.
            Me.DataMovimento = CStr(e.ColumnIndex - 4) & "/" & Me.txtCompetencia.Text
            Me.LinhaCorrente = e.RowIndex : Me.ColunaCorrente = e.ColumnIndex
        ElseIf Me.DataGridView1.Columns(e.ColumnIndex).Name = "NroFabricacao" And e.RowIndex >= 0 Then
            Me.NroFabricacao = CStr(Me.DataGridView1.Rows(e.RowIndex).Cells("NroFabricacao").Value)
            If Me.NroFabricacao.Trim.Length <> 0 Then
                Me.LinhaCorrente = e.RowIndex
                mnuResPeriodo.Enabled = True
                mnuTirarResPeriodo.Enabled = True
            End If
        End If
        ' Runs after the branches above, so it overrides anything they enabled.
        If My.Settings.EstaServidorHistorico = "S" Then
            mnuMan.Enabled = False : mnuRes.Enabled = False
            mnuTirarMan.Enabled = False : mnuTirarRes.Enabled = False : mnuTirarSMovto.Enabled = False
            mnuResPeriodo.Enabled = False : mnuTirarResPeriodo.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Applies Status to one ECF day through Arquivos.ManutencaoECF. The set menus pass M, R or S,
    ''' and the removal menus pass an empty string. With a non-empty DataProcessarPeriodo it serves
    ''' btnOk_Click's loop and reports failure by throwing, so the loop can stop. Otherwise it uses
    ''' the selection stored by CellClick and reports problems in message boxes. sender and e are
    ''' not read.
    ''' </summary>
    Private Sub SubEfetuarManutencao(ByVal Status As String, ByVal sender As System.Object, ByVal e As System.EventArgs, ByVal DataProcessarPeriodo As String)
        Dim X As New Arquivos, Sts As String
        If DataProcessarPeriodo.Trim.Length <> 0 Then
            X.Identificacao = Me.Identificacao
            X.DataMovimento = DataProcessarPeriodo
            X.NroFabricacao = Me.NroFabricacao
            If Not X.ManutencaoECF(Status) Then
                ' The exception text names the failed day, and btnOk_Click shows it before ending
                ' the loop.
                Throw New Exception("Função Não Interrompida ao Processar o Dia: " & DataProcessarPeriodo)
            End If
        Else
            ' Checks run in order: rows present, then a day selected, then a serial known; the
            ' first one that fails shows its message and ends the call.
            If Me.DataGridView1.Rows.Count = 0 Then
                MsgBox("Não Existem Registros Selecionados", MsgBoxStyle.Information, "MENSAGEM")
            ElseIf Me.DataMovimento.Trim.Length = 0 Then
                MsgBox("Dia Nao Selecionado", MsgBoxStyle.Information, "MENSAGEM")
            ElseIf Me.NroFabricacao.Trim.Length = 0 Then
                MsgBox("Nro. de Fabricaçao da ECF Não Identificado", MsgBoxStyle.Information, "MENSAGEM")
            Else
                ' The letter is reread from the grid at the stored row and column, so the grid
                ' must not have been rebuilt since the click. Only O, M, R or S lets the change go
                ' ahead.
                Sts = CStr(Me.DataGridView1.Rows(Me.LinhaCorrente).Cells(Me.ColunaCorrente).Value)
                If Sts <> "O" And Sts <> "M" And Sts <> "R" And Sts <> "S" Then
                    MsgBox("Para Coloca a ECF em Manutenção Não Pode ter havido Operação/Arquivo da Mesma no dia", MsgBoxStyle.Exclamation, "MENSAGEM")
                    Exit Sub
                End If
                X.Identificacao = Me.Identificacao
                X.DataMovimento = DataMovimento
                X.NroFabricacao = Me.NroFabricacao
                ' A failed call only shows a message, and the caller refreshes the grid either
                ' way.
                If Not X.ManutencaoECF(Status) Then
                    MsgBox("Função Não Executada", MsgBoxStyle.Critical, "MENSAGEM")
                Else
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears the selected day's status, then runs a fresh query to show the result.
    ''' </summary>
    Private Sub mnuTirarMan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTirarMan.Click
        SubEfetuarManutencao("", sender, e, "")
        btnConsultar_Click(btnConsultar, e)
    End Sub

    ''' <summary>
    ''' Shared by the single-day and period removal items; sender.name is resolved by late binding.
    ''' The period branch fills both dates with the competência, opens panReserva and leaves the
    ''' work to btnOk_Click with code T.
    ''' </summary>
    Private Sub mnuTirarRes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTirarRes.Click, mnuTirarResPeriodo.Click
        If sender.name = "mnuTirarRes" Then
            SubEfetuarManutencao("", sender, e, "")
            btnConsultar_Click(btnConsultar, e)
        Else
            txtDtInicio.Value = txtCompetencia.Value
            txtDtFim.Value = txtCompetencia.Value
            MsgBox("ATENÇÃO: Será Solicitado que voce Entre com o Período (Data Inicial e Data Final) para o Processamento!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Me.Reserva = "T" : Me.panReserva.Visible = True
        End If
    End Sub

    Private Sub mnuMan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMan.Click
        SubEfetuarManutencao("M", sender, e, "")
        btnConsultar_Click(btnConsultar, e)
    End Sub

    ''' <summary>
    ''' Shared by the single-day and period reserva items. The single item sets R on the selected
    ''' day; the period item opens panReserva with code C for btnOk_Click.
    ''' </summary>
    Private Sub mnuRes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRes.Click, mnuResPeriodo.Click
        If sender.name = "mnuRes" Then
            SubEfetuarManutencao("R", sender, e, "")
            btnConsultar_Click(btnConsultar, e)
        Else
            txtDtInicio.Value = txtCompetencia.Value
            txtDtFim.Value = txtCompetencia.Value
            MsgBox("ATENÇÃO: Será Solicitado que voce Entre com o Período (Data Inicial e Data Final) para o Processamento!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Me.panReserva.Visible = True : Me.Reserva = "C"
        End If
    End Sub

    ''' <summary>
    ''' Bolds every cell from ApartirColuna to the last column and colours it by its trimmed letter.
    ''' Letters not listed keep the default colour, and E and C share red while X and V share green.
    ''' </summary>
    Private Sub ColorirStatus(ByVal ApartirColuna As Integer)
        Dim X As Integer, Y As Integer
        For X = 0 To CInt(Me.DataGridView1.Rows.Count - 1)
            For Y = ApartirColuna To Me.DataGridView1.Columns.Count - 1
                Me.DataGridView1.Rows(X).Cells(Y).Style.Font = New Font(DataGridView1.Font, FontStyle.Bold)
                If Me.DataGridView1.Rows(X).Cells(Y).Value.ToString.Trim = "E" Then
                    Me.DataGridView1.Rows(X).Cells(Y).Style.ForeColor = Drawing.Color.Red
                ElseIf Me.DataGridView1.Rows(X).Cells(Y).Value.ToString.Trim = "X" Then
                    Me.DataGridView1.Rows(X).Cells(Y).Style.ForeColor = Drawing.Color.Green
                ElseIf Me.DataGridView1.Rows(X).Cells(Y).Value.ToString.Trim = "I" Then
                    Me.DataGridView1.Rows(X).Cells(Y).Style.ForeColor = Drawing.Color.Purple
                ElseIf Me.DataGridView1.Rows(X).Cells(Y).Value.ToString.Trim = "B" Then
                    Me.DataGridView1.Rows(X).Cells(Y).Style.ForeColor = Drawing.Color.Brown
                ElseIf Me.DataGridView1.Rows(X).Cells(Y).Value.ToString.Trim = "O" Then
                    Me.DataGridView1.Rows(X).Cells(Y).Style.ForeColor = Drawing.Color.Blue
                ElseIf Me.DataGridView1.Rows(X).Cells(Y).Value.ToString.Trim = "V" Then
                    Me.DataGridView1.Rows(X).Cells(Y).Style.ForeColor = Drawing.Color.Green
                ElseIf Me.DataGridView1.Rows(X).Cells(Y).Value.ToString.Trim = "C" Then
                    Me.DataGridView1.Rows(X).Cells(Y).Style.ForeColor = Drawing.Color.Red
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' The cell styles are applied again after every sort.
    ''' </summary>
    Private Sub DataGridView1_Sorted(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.Sorted
        ColorirStatus(5)
    End Sub

    ''' <summary>
    ''' Copies each grid row into the typed report table and shows rptCen04 in a modal viewer. An
    ''' empty grid is refused before any work is done.
    ''' </summary>
    Private Sub mnuImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuImprimir.Click
        Dim Reg As GDFE_Relatorios.GDFE_relatorioRow, myDataTable As GDFE_Relatorios.GDFE_relatorioDataTable
        If Me.DataGridView1.Rows.Count = 0 Then
            MsgBox("Não Existem Registros a Serem Impressos", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        myDataTable = New GDFE_Relatorios.GDFE_relatorioDataTable
        myDataTable.Namespace = "Relatorio"
        For X As Integer = 0 To CInt(Me.DataGridView1.Rows.Count - 1)
            Reg = CType(myDataTable.NewRow(), GDFE_Relatorios.GDFE_relatorioRow)
            ' Identificacao and Nome are read even when hidden, since hidden columns still hold
            ' their values.
            Reg.Identificacao = Me.DataGridView1.Rows(X).Cells("Identificacao").Value.ToString.Trim
            Reg.Nome = Me.DataGridView1.Rows(X).Cells("Nome").Value.ToString.Trim
            Reg.NroFabricacao = Me.DataGridView1.Rows(X).Cells("NroFabricacao").Value.ToString.Trim
            ' CodigoLocal is stored in the report's obs field.
            Reg.obs = Me.DataGridView1.Rows(X).Cells("CodigoLocal").Value.ToString.Trim
            ' Status becomes S only for the exact text ATIVA, and N for anything else.
            Reg.Status = CStr(IIf(Me.DataGridView1.Rows(X).Cells("Status").Value.ToString.Trim = "ATIVA", "S", "N"))
            Reg.d1 = Me.DataGridView1.Rows(X).Cells("d01").Value.ToString.Trim
            Reg.d2 = Me.DataGridView1.Rows(X).Cells("d02").Value.ToString.Trim
            Reg.d3 = Me.DataGridView1.Rows(X).Cells("d03").Value.ToString.Trim
            Reg.d4 = Me.DataGridView1.Rows(X).Cells("d04").Value.ToString.Trim
            Reg.d5 = Me.DataGridView1.Rows(X).Cells("d05").Value.ToString.Trim
            Reg.d6 = Me.DataGridView1.Rows(X).Cells("d06").Value.ToString.Trim
            Reg.d7 = Me.DataGridView1.Rows(X).Cells("d07").Value.ToString.Trim
            Reg.d8 = Me.DataGridView1.Rows(X).Cells("d08").Value.ToString.Trim
            Reg.d9 = Me.DataGridView1.Rows(X).Cells("d09").Value.ToString.Trim
            Reg.d10 = Me.DataGridView1.Rows(X).Cells("d10").Value.ToString.Trim
            Reg.d11 = Me.DataGridView1.Rows(X).Cells("d11").Value.ToString.Trim
            Reg.d12 = Me.DataGridView1.Rows(X).Cells("d12").Value.ToString.Trim
            Reg.d13 = Me.DataGridView1.Rows(X).Cells("d13").Value.ToString.Trim
            Reg.d14 = Me.DataGridView1.Rows(X).Cells("d14").Value.ToString.Trim
            Reg.d15 = Me.DataGridView1.Rows(X).Cells("d15").Value.ToString.Trim
            Reg.d16 = Me.DataGridView1.Rows(X).Cells("d16").Value.ToString.Trim
            Reg.d17 = Me.DataGridView1.Rows(X).Cells("d17").Value.ToString.Trim
            Reg.d18 = Me.DataGridView1.Rows(X).Cells("d18").Value.ToString.Trim
            Reg.d19 = Me.DataGridView1.Rows(X).Cells("d19").Value.ToString.Trim
            Reg.d20 = Me.DataGridView1.Rows(X).Cells("d20").Value.ToString.Trim
            Reg.d21 = Me.DataGridView1.Rows(X).Cells("d21").Value.ToString.Trim
            Reg.d22 = Me.DataGridView1.Rows(X).Cells("d22").Value.ToString.Trim
            Reg.d23 = Me.DataGridView1.Rows(X).Cells("d23").Value.ToString.Trim
            Reg.d24 = Me.DataGridView1.Rows(X).Cells("d24").Value.ToString.Trim
            Reg.d25 = Me.DataGridView1.Rows(X).Cells("d25").Value.ToString.Trim
            Reg.d26 = Me.DataGridView1.Rows(X).Cells("d26").Value.ToString.Trim
            Reg.d27 = Me.DataGridView1.Rows(X).Cells("d27").Value.ToString.Trim
            Reg.d28 = Me.DataGridView1.Rows(X).Cells("d28").Value.ToString.Trim
            ' Days 29 to 31 are copied only for days the month has, as decided by
            ' btnConsultar_Click's visibility loop; otherwise these fields stay unset.
            If Me.DataGridView1.Columns("d29").Visible Then Reg.d29 = Me.DataGridView1.Rows(X).Cells("d29").Value.ToString.Trim
            If Me.DataGridView1.Columns("d30").Visible Then Reg.d30 = Me.DataGridView1.Rows(X).Cells("d30").Value.ToString.Trim
            If Me.DataGridView1.Columns("d31").Visible Then Reg.d31 = Me.DataGridView1.Rows(X).Cells("d31").Value.ToString.Trim
            myDataTable.Rows.Add(CType(Reg, DataRow))
        Next
        Try
            Dim myDataTable0 As DataTable
            myDataTable0 = New DataTable("Tabela")
            myDataTable0 = myDataTable
            Dim rptRelatorio As rptCen04
            rptRelatorio = New rptCen04
            rptRelatorio.SetDataSource(myDataTable0)
            ' A formula field takes a formula expression, so the competência is wrapped in single
            ' quotes to form a string literal.
            rptRelatorio.DataDefinition.FormulaFields("competencia").Text = "'" + Me.txtCompetencia.Text + "'"
            Dim myRel As New rptViewer
            myRel.rptDocument = rptRelatorio
            ' The viewer is modal, so the cursor is restored only after it closes.
            myRel.ShowDialog()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Any change of competência drops the columns, so a histogram built for one month is never
    ''' shown under another; the user has to query again.
    ''' </summary>
    Private Sub txtCompetencia_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCompetencia.ValueChanged
        Me.DataGridView1.Columns.Clear()
    End Sub

    ''' <summary>
    ''' Opens a separate frm04 for the inbox on the clicked row, at the same competência, and waits
    ''' until it closes.
    ''' </summary>
    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        If e.RowIndex >= 0 AndAlso Me.DataGridView1.Columns(e.ColumnIndex).Name = "Identificacao" Then
            Dim Identificacao As String = Me.DataGridView1.Rows(e.RowIndex).Cells("Identificacao").Value.ToString.Trim
            Dim NomeCaixaEntrada As String = Me.DataGridView1.Rows(e.RowIndex).Cells("Nome").Value.ToString.Trim
            ' The name is padded or cut to 40 characters and the id to 14, e.g. the name LOJA
            ' becomes LOJA plus 36 spaces, then a dash and the padded id.
            Dim X As String = (NomeCaixaEntrada & Space(40)).Substring(0, 40) & "-" & (Identificacao & Space(14)).Substring(0, 14)
            Dim NovoForm As New frm04()
            ' The shared counter is raised before use, so each window title carries a new number.
            frmMenu.m_ChildFormNumber += 1
            NovoForm.Text = "RFDMonitor.NET Central - Visão Situacional das ECFs - " & CStr(frmMenu.m_ChildFormNumber) & "   (" & X & ")"
            NovoForm.Identificacao = CStr(Identificacao)
            ' Tells Load to keep the competência set on the next line.
            NovoForm.VindoTelaTodasCompetencias = True
            NovoForm.txtCompetencia.Value = Me.txtCompetencia.Value
            Dim RFDCaixaEntrada As New MideFen.CaixaEntrada(My.Settings.ConnectionStringDB2, My.Settings.ConnectionStringDB)
            RFDCaixaEntrada.Identificacao = Identificacao
            ' If the inbox record cannot be read, the new form is never shown.
            If Not RFDCaixaEntrada.SelectRegistro Then
                Exit Sub
            End If
            NovoForm.IndAtiv = RFDCaixaEntrada.IndAtiv
            ' The new form runs its own query when it is first shown, so it opens already filled.
            AddHandler NovoForm.Shown, AddressOf NovoForm.btnConsultar_Click
            NovoForm.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Opens frm03 for the files of one ECF day.
    ''' </summary>
    Private Sub DataGridView1_CellContentDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentDoubleClick
        ' In the all-inboxes view no single day can be opened.
        If Me.Identificacao = "<todas as caixas de entrada que tenho permissão>" Then Exit Sub
        ' The fixed columns have text headers that Val reads as 0, so only day columns with
        ' headers 01 to 31 pass.
        If Val(Me.DataGridView1.Columns(e.ColumnIndex).HeaderText.Trim) <= 0 Then Exit Sub
        ' Cells holding O do not open anything.
        If Me.DataGridView1.CurrentRow.Cells(e.ColumnIndex).Value = "O" Then Exit Sub
        ' Header 07 with competência 03/2024 gives 07/03/2024.
        Dim Data1 As String = Format(Val(Me.DataGridView1.Columns(e.ColumnIndex).HeaderText.Trim), "00") & "/" & Me.txtCompetencia.Text
        ' The serial is read from the grid's current row, and a blank serial stops with a message.
        Dim NroFabricacao As String = Me.DataGridView1.CurrentRow.Cells("NroFabricacao").Value.ToString.Trim
        If NroFabricacao.Trim.Length = 0 Then
            MsgBox("Selecione uma Linha para a Consulta do Arquivo", MsgBoxStyle.Information, "MENSAGEM")
            Exit Sub
        End If
        Dim X As New frm03()
        X.Text = "RFDMonitor.NET Central - Pesquisa de Arquivos - (" & Me.NomeCaixaEntrada & "-" & Me.Identificacao & ")"
        X.Identificacao = Me.Identificacao
        X.NroFabricacao = NroFabricacao
        X.DataArquivo = Data1
        X.IndAtiv = Me.IndAtiv
        X.TSPED = Me.TSPED
        X.ConnectionStringSPED = Me.ConnectionStringSPED
        X.ShowDialog()
    End Sub

    ''' <summary>
    ''' Switching between NFP and SPED drops the columns, so the query must be run again.
    ''' </summary>
    Private Sub cmbFuncao_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbFuncao.SelectedIndexChanged
        Me.DataGridView1.Columns.Clear()
    End Sub

    ''' <summary>
    ''' Toggling deactivated ECFs also drops the columns until the next query.
    ''' </summary>
    Private Sub btnIncluiDesativadas_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnIncluiDesativadas.Click
        Me.DataGridView1.Columns.Clear()
    End Sub

    ''' <summary>
    ''' Runs the period action stored in Reserva for each day from txtDtInicio to txtDtFim, then
    ''' closes the panel and runs the query again.
    ''' </summary>
    Private Sub btnOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Dim DataInicio As String, DataFim As String, DataIncrementar As String, Comps As String = ""
        Dim MsgSave As String = Me.lblMensagem.Text, LMG As Boolean = Me.lblMensagem.Visible
        ' Both dates must fall in the competência's month and year, e.g. with 04/2024 a range from
        ' 28/04/2024 to 02/05/2024 is rejected.
        If Month(Me.txtDtInicio.Value) <> Month(Me.txtCompetencia.Value) Or _
           Month(Me.txtDtFim.Value) <> Month(Me.txtCompetencia.Value) Or _
           Year(Me.txtDtInicio.Value) <> Year(Me.txtCompetencia.Value) Or _
           Year(Me.txtDtFim.Value) <> Year(Me.txtCompetencia.Value) Then
            MsgBox("Competência Informada é Divergente da Selecionada!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If
        DataInicio = CStr(Me.txtDtInicio.Value) : DataFim = CStr(Me.txtDtFim.Value)
        Comps = ""
        If Not IsDate(DataInicio) Then
            MsgBox("Data Informada Inválida!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If
        If Not IsDate(DataFim) Then
            MsgBox("Data Informada Inválida!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If
        ' The dates are compared as yyyyMMdd strings, whose text order matches date order.
        If Format(CDate(DataFim), "yyyyMMdd") < Format(CDate(DataInicio), "yyyyMMdd") Then
            MsgBox("Data Final Deve Ser Maior ou Igual a Inicial", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If
        If Me.Reserva = "C" Then
            Comps = "Colocar a ECF Selecionada em RESERVA para todo o período abaixo informado:" & vbCrLf
            Comps = Comps & vbCrLf & "Data Inical: " & DataInicio
            Comps = Comps & vbCrLf & "Data Final: " & DataFim
            Comps = Comps & vbCrLf & vbCrLf & "Não Pode ter havido Operação/Arquivo da Mesma entre estes dias. Se Houve FAÇA PRIMEIRO A EXCLUSÃO DOS MESMOS!"
            Comps = Comps & vbCrLf & vbCrLf & "Confirma ?"

            ' Answering No leaves the panel open and Reserva set, so the user can change the dates
            ' and confirm again.
            If MsgBox(Comps, MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, "MENSAGEM") = MsgBoxResult.No Then Exit Sub
            ' The grid stays disabled while the loop runs, and DoEvents lets the progress label
            ' repaint for each day.
            Me.lblMensagem.Visible = True : Me.DataGridView1.Enabled = False
            DataIncrementar = DataInicio
            ' Each pass processes one day and then advances it. The first value is the picker's
            ' text, and later ones are dd/MM/yyyy. E.g. 29/04/2024 to 30/04/2024 runs twice and
            ' stops at 01/05/2024. An exception shows its message and ends the loop, and days
            ' already done stay done.
            While Format(CDate(DataIncrementar), "yyyyMMdd") <= Format(CDate(DataFim), "yyyyMMdd")
                Me.lblMensagem.Text = "Processando dia...: " & DataIncrementar
                Application.DoEvents()
                Try
                    SubEfetuarManutencao("R", sender, e, DataIncrementar)
                    DataIncrementar = Format(CDate(DataIncrementar).AddDays(1), "dd/MM/yyyy")
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
                    Exit While
                End Try
            End While
        ElseIf Me.Reserva = "M" Then
            ' Same loop as the reserva branch, but it sets M on each day.
            Comps = "Colocar a ECF Selecionada em MANUTENÇÃO para todo o período abaixo informado:" & vbCrLf
            Comps = Comps & vbCrLf & "Data Inicial: " & DataInicio
            Comps = Comps & vbCrLf & "Data Final: " & DataFim
            Comps = Comps & vbCrLf & vbCrLf & "Não Pode ter havido Operação/Arquivo da Mesma entre estes dias. Se Houve FAÇA PRIMEIRO A EXCLUSÃO DOS MESMOS!"
            Comps = Comps & vbCrLf & vbCrLf & "Confirma ?"

            If MsgBox(Comps, MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, "MENSAGEM") = MsgBoxResult.No Then Exit Sub
            Me.lblMensagem.Visible = True : Me.DataGridView1.Enabled = False
            DataIncrementar = DataInicio
            While Format(CDate(DataIncrementar), "yyyyMMdd") <= Format(CDate(DataFim), "yyyyMMdd")
                Me.lblMensagem.Text = "Processando dia...: " & DataIncrementar
                Application.DoEvents()
                Try
                    SubEfetuarManutencao("M", sender, e, DataIncrementar)
                    DataIncrementar = Format(CDate(DataIncrementar).AddDays(1), "dd/MM/yyyy")
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
                    Exit While
                End Try
            End While
        ElseIf Me.Reserva = "MT" Then
            ' MT and T both clear the status and differ only in their confirmation text.
            Comps = "Tirar a ECF Selecionada em MANUTENÇÃO para todo o período abaixo informado:" & vbCrLf
            Comps = Comps & vbCrLf & "Data Inicial: " & DataInicio
            Comps = Comps & vbCrLf & "Data Final: " & DataFim
            Comps = Comps & vbCrLf & vbCrLf & "Confirma ?"

            If MsgBox(Comps, MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, "MENSAGEM") = MsgBoxResult.No Then Exit Sub
            Me.lblMensagem.Visible = True : Me.DataGridView1.Enabled = False
            DataIncrementar = DataInicio
            While Format(CDate(DataIncrementar), "yyyyMMdd") <= Format(CDate(DataFim), "yyyyMMdd")
                Me.lblMensagem.Text = "Processando dia...: " & DataIncrementar
                Application.DoEvents()
                Try
                    SubEfetuarManutencao("", sender, e, DataIncrementar)
                    DataIncrementar = Format(CDate(DataIncrementar).AddDays(1), "dd/MM/yyyy")
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
                    Exit While
                End Try
            End While
        ElseIf Me.Reserva = "T" Then
            ' Period removal started from mnuTirarResPeriodo, using the same loop with an empty
            ' status.
            Comps = "Colocar a ECF Selecionada em RESERVA para todo o período abaixo informado:" & vbCrLf
            Comps = Comps & vbCrLf & "Data Inical: " & DataInicio
            Comps = Comps & vbCrLf & "Data Final: " & DataFim
            Comps = Comps & vbCrLf & vbCrLf & "Confirma ?"

            If MsgBox(Comps, MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, "MENSAGEM") = MsgBoxResult.No Then Exit Sub
            Me.lblMensagem.Visible = True : Me.DataGridView1.Enabled = False
            DataIncrementar = DataInicio
            While Format(CDate(DataIncrementar), "yyyyMMdd") <= Format(CDate(DataFim), "yyyyMMdd")
                Me.lblMensagem.Text = "Processando dia...: " & DataIncrementar
                Application.DoEvents()
                Try
                    SubEfetuarManutencao("", sender, e, DataIncrementar)
                    DataIncrementar = Format(CDate(DataIncrementar).AddDays(1), "dd/MM/yyyy")
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
                    Exit While
                End Try
            End While
        ElseIf Me.Reserva = "S" Then
            ' Same loop, setting S on each day of the range.
            Comps = "Colocar a ECF Selecionada em SEM MOVIMENTAÇÃO para todo o período abaixo informado:" & vbCrLf
            Comps = Comps & vbCrLf & "Data Inicial: " & DataInicio
            Comps = Comps & vbCrLf & "Data Final: " & DataFim
            Comps = Comps & vbCrLf & vbCrLf & "Não Pode ter havido Operação/Arquivo da Mesma entre estes dias. Se Houve FAÇA PRIMEIRO A EXCLUSÃO DOS MESMOS!"
            Comps = Comps & vbCrLf & vbCrLf & "Confirma ?"

            If MsgBox(Comps, MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, "MENSAGEM") = MsgBoxResult.No Then Exit Sub
            Me.lblMensagem.Visible = True : Me.DataGridView1.Enabled = False
            DataIncrementar = DataInicio
            While Format(CDate(DataIncrementar), "yyyyMMdd") <= Format(CDate(DataFim), "yyyyMMdd")
                Me.lblMensagem.Text = "Processando dia...: " & DataIncrementar
                Application.DoEvents()
                Try
                    SubEfetuarManutencao("S", sender, e, DataIncrementar)
                    DataIncrementar = Format(CDate(DataIncrementar).AddDays(1), "dd/MM/yyyy")
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
                    Exit While
                End Try
            End While
        ElseIf Me.Reserva = "ST" Then
            ' Clears the status over the range, like MT and T.
            Comps = "Tirar a ECF Selecionada em SEM MOVIMENTAÇÃO para todo o período abaixo informado:" & vbCrLf
            Comps = Comps & vbCrLf & "Data Inicial: " & DataInicio
            Comps = Comps & vbCrLf & "Data Final: " & DataFim
            Comps = Comps & vbCrLf & vbCrLf & "Confirma ?"

            If MsgBox(Comps, MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, "MENSAGEM") = MsgBoxResult.No Then Exit Sub
            Me.lblMensagem.Visible = True : Me.DataGridView1.Enabled = False
            DataIncrementar = DataInicio
            While Format(CDate(DataIncrementar), "yyyyMMdd") <= Format(CDate(DataFim), "yyyyMMdd")
                Me.lblMensagem.Text = "Processando dia...: " & DataIncrementar
                Application.DoEvents()
                Try
                    SubEfetuarManutencao("", sender, e, DataIncrementar)
                    DataIncrementar = Format(CDate(DataIncrementar).AddDays(1), "dd/MM/yyyy")
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
                    Exit While
                End Try
            End While
        End If
        ' Reached after a loop finishes or stops, and also when Reserva matches no branch. It
        ' restores the label saved at the start, closes the panel and runs the query again.
        Me.lblMensagem.Text = MsgSave
        Me.lblMensagem.Visible = LMG
        Me.panReserva.Visible = False
        Me.Reserva = ""
        Me.DataGridView1.Enabled = True
        btnConsultar_Click(btnConsultar, e)
    End Sub

    ''' <summary>
    ''' Closes the date panel without processing and forgets the pending period action.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.panReserva.Visible = False
        Me.Reserva = ""
        Me.DataGridView1.Enabled = True
    End Sub

    ''' <summary>
    ''' Fills both dates with the competência and opens panReserva with code M for btnOk_Click.
    ''' </summary>
    Private Sub mnuManPeriodo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuManPeriodo.Click
        If sender.name = "mnuMan" Then
            SubEfetuarManutencao("M", sender, e, "")
            btnConsultar_Click(btnConsultar, e)
        Else
            txtDtInicio.Value = txtCompetencia.Value
            txtDtFim.Value = txtCompetencia.Value
            MsgBox("ATENÇÃO: Será Solicitado que voce Entre com o Período (Data Inicial e Data Final) para o Processamento!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Me.panReserva.Visible = True : Me.Reserva = "M"
        End If
    End Sub

    ''' <summary>
    ''' Fills both dates with the competência and opens panReserva with code MT for btnOk_Click.
    ''' </summary>
    Private Sub mnuTirarManPeriodo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTirarManPeriodo.Click
        If sender.name = "mnuTirarMan" Then
            SubEfetuarManutencao("", sender, e, "")
            btnConsultar_Click(btnConsultar, e)
        Else
            txtDtInicio.Value = txtCompetencia.Value
            txtDtFim.Value = txtCompetencia.Value
            MsgBox("ATENÇÃO: Será Solicitado que voce Entre com o Período (Data Inicial e Data Final) para o Processamento!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Me.Reserva = "MT" : Me.panReserva.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Sets S on the selected day, then runs the query again.
    ''' </summary>
    Private Sub mnuSMovto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSMovto.Click
        SubEfetuarManutencao("S", sender, e, "")
        btnConsultar_Click(btnConsultar, e)
    End Sub

    ''' <summary>
    ''' Clears the selected day's status, then runs the query again.
    ''' </summary>
    Private Sub mnuTirarSMovto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTirarSMovto.Click
        SubEfetuarManutencao("", sender, e, "")
        btnConsultar_Click(btnConsultar, e)
    End Sub

    ''' <summary>
    ''' Opens panReserva with code S for a period of S status.
    ''' </summary>
    Private Sub mnuSMovtoPeriodo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSMovtoPeriodo.Click
        txtDtInicio.Value = txtCompetencia.Value
        txtDtFim.Value = txtCompetencia.Value
        MsgBox("ATENÇÃO: Será Solicitado que voce Entre com o Período (Data Inicial e Data Final) para o Processamento!", MsgBoxStyle.Exclamation, "MENSAGEM")
        Me.panReserva.Visible = True : Me.Reserva = "S"
    End Sub

    ''' <summary>
    ''' Opens panReserva with code ST for a period removal.
    ''' </summary>
    Private Sub mnuTirarSMovtoPeriodo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTirarSMovtoPeriodo.Click
        txtDtInicio.Value = txtCompetencia.Value
        txtDtFim.Value = txtCompetencia.Value
        MsgBox("ATENÇÃO: Será Solicitado que voce Entre com o Período (Data Inicial e Data Final) para o Processamento!", MsgBoxStyle.Exclamation, "MENSAGEM")
        Me.Reserva = "ST" : Me.panReserva.Visible = True
    End Sub

End Class
