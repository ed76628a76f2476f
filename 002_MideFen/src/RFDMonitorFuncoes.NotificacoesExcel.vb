' Reads and records per-user notification state, fills a freight-type combo, exports two grids to
' Excel, imports a worksheet into a DataTable, and checks an inbox row. Each database method opens
' its own OleDb connection from the connection string it is given, sends positional "?"
' parameters, and closes the connection in Finally. Errors are shown with MsgBox instead of being
' thrown, except in the combo and import methods. RecuperaNotificacoesAtivas and
' AtualizaStatusVisualizacaoNotificacao share RFDNotificacoesClientesUsuarios: a row written by
' the second hides that notification from the first's result sets. The Excel methods drive Excel
' through COM and release it in Finally blocks.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports System.Net.Mail
Imports System.Reflection
Imports System.Drawing.Printing
Imports System.Windows
Imports Microsoft.Win32
Imports System.Windows.Forms
Imports DocumentFormat.OpenXml.Wordprocessing
Imports DocumentFormat.OpenXml.Packaging
Imports System.Windows.Forms.CurrencyManager
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System.ComponentModel
Imports RFDCripto
Imports System.Runtime.InteropServices
Imports RestSharp
Imports RestSharp.Authenticators
Imports System.Net.Mime.MediaTypeNames

Partial Public Class TORROREXMonitorFuncoes


    ''' <summary>
    ''' Fills the caller's DataSet with two tables built from the same base filter: message-type
    ''' ('M') notifications with status 'P' whose date window covers today and whose Sistema is 'U'
    ''' or the given system. "Ineditas" keeps only notifications with no user row at all for this
    ''' CPF. "Ativas" excludes only those with a user row whose Acao is 'E'. So every row in
    ''' Ineditas also appears in Ativas.
    ''' </summary>
    Public Sub RecuperaNotificacoesAtivas(ByRef DataSet As DataSet,
                                          MySettingsConnectionStringDB2 As String,
                                          Sistema As String,
                                          UsuarioLogin As String)


        Dim Conn As New OleDb.OleDbConnection
        Dim Cmd As New OleDb.OleDbCommand
        Dim dtAdapter As New OleDb.OleDbDataAdapter
        Dim sql As String = ""

        'Define a Conexao em Tempo de Execucao
        Conn.ConnectionString = MySettingsConnectionStringDB2
        Cmd.Connection = Conn

        Dim dtIneditas As New DataTable("Ineditas")
        Dim dtAtivas As New DataTable("Ativas")

        Try

            'Abre Conexao
            If Conn.State = ConnectionState.Closed Then Conn.Open()

            'Prepara Notificacoes Ineditas para Leitura
            sql = "select	n.IDNotificacao, n.Titulo"
            sql += " from	RFDNotificacoesClientes n with (NOLOCK)"
            sql += " where	n.Tipo = 'M'"
            sql += " and    n.Status = 'P'"
            ' Today's date without its time is compared against the window, and a null end date is
            ' replaced by a far-future literal, so a notification with no end date stays
            ' open-ended.
            sql += " and    convert(date,GETDATE()) between n.DataHoraInicio and isnull(n.DataHoraFinal,'2055-12-31')"
            sql += " and    ( n.Sistema	= 'U' or n.Sistema	= ?)"
            ' Any user row for this notification and CPF hides it from Ineditas, whatever its
            ' Acao.
            sql += " and    not exists (select 1 from RFDNotificacoesClientesUsuarios u with (NOLOCK)"
            sql += " where	u.IDNotificacao = n.IDNotificacao"
            sql += " and    u.CPF = ?)"

            'Define SQL
            Cmd.CommandText = sql
            ' The command is reused for both queries, so old parameters must be removed first.
            Cmd.Parameters.Clear()
            ' OleDb binds parameters by position, not by name: these two calls must follow the
            ' order of the "?" marks, with Sistema first and CPF second.
            Cmd.Parameters.AddWithValue("@Sistema", Sistema)
            Cmd.Parameters.AddWithValue("@CPF", UsuarioLogin)
            dtAdapter.SelectCommand = Cmd

            'Popula Tabela
            dtAdapter.Fill(dtIneditas)

            'Prepara Notificacoes Ativas
            sql = "select	n.IDNotificacao, n.Titulo"
            sql += " from	RFDNotificacoesClientes n with (NOLOCK)"
            sql += " where	n.Tipo = 'M'"
            sql += " and    n.Status = 'P'"
            sql += " and    convert(date,GETDATE()) between n.DataHoraInicio and isnull(n.DataHoraFinal,'2055-12-31')"
            sql += " and    ( n.Sistema	= 'U' or n.Sistema	= ?)"
            sql += " and    not exists (select 1 from RFDNotificacoesClientesUsuarios u with (NOLOCK)"
            sql += " where	u.IDNotificacao = n.IDNotificacao"
            sql += " and    u.CPF = ?"
            ' Only an 'E' action removes a notification from Ativas. A notification the user has
            ' acted on with any other Acao value is still listed here.
            sql += " and    u.Acao = 'E' )"

            'Define SQL
            Cmd.CommandText = sql
            Cmd.Parameters.Clear()
            Cmd.Parameters.AddWithValue("@Sistema", Sistema)
            Cmd.Parameters.AddWithValue("@CPF", UsuarioLogin)
            dtAdapter.SelectCommand = Cmd

            'Popula Tabela
            dtAdapter.Fill(dtAtivas)

            ' The tables are swapped in only after both fills succeed, so a failed query leaves
            ' the DataSet's previous tables in place.
            DataSet.Tables.Clear()
            DataSet.Tables.Add(dtIneditas)
            DataSet.Tables.Add(dtAtivas)

        Catch ex As Exception
            ' The error is shown and swallowed, so the caller gets no signal beyond an unchanged
            ' DataSet.
            MsgBox("Erro: " + ex.Message)
        Finally

            'Fecha Conexao
            If Conn.State = ConnectionState.Open Then Conn.Close()

        End Try

    End Sub

    ''' <summary>
    ''' Records a user's action on a notification as an upsert on RFDNotificacoesClientesUsuarios,
    ''' keyed by IDNotificacao, CPF and Microcomputador. It first reads the notification's Tipo,
    ''' then checks whether the key row exists. It then inserts a new row or updates Acao and
    ''' DataHoraProximaLeitura on the existing one, all on one connection.
    ''' </summary>
    Public Sub AtualizaStatusVisualizacaoNotificacao(MySettingsConnectionStringDB2 As String,
                                                     IDNotificacao As String,
                                                     CPF As String,
                                                     Microcomputador As String,
                                                     Acao As String,
                                                     DataHoraProximaLeitura As String)


        Dim Conn As New OleDb.OleDbConnection
        Dim Cmd As New OleDb.OleDbCommand
        Dim Dr As OleDb.OleDbDataReader
        Dim sql As String = ""

        'Define a Conexao em Tempo de Execucao
        Conn.ConnectionString = MySettingsConnectionStringDB2
        Cmd.Connection = Conn

        Try
            'Abre Conexao
            If Conn.State = ConnectionState.Closed Then Conn.Open()

            ' If the notification is not found, Tipo stays empty and the given Microcomputador is
            ' kept.
            Dim TipoNotificacao As String = ""

            sql = "select Tipo from RFDNotificacoesClientes with (NOLOCK)"
            sql += " where IDNotificacao = ?"

            Cmd.CommandText = sql
            Cmd.Parameters.Clear()
            Cmd.Parameters.AddWithValue("@IDNotificacao", IDNotificacao)
            Dr = Cmd.ExecuteReader

            If Dr.Read Then
                TipoNotificacao = Dr("Tipo").ToString.Trim
            End If

            ' The reader must be closed before the same command and connection run the next
            ' statement.
            Dr.Close()

            'Se for Mensagem forcar Microcomputador vazio para nao gerar multiplas linhas por Microcomputador
            If TipoNotificacao = "M" Then Microcomputador = ""

            'Verifica Se Já Existe Registro
            Dim ExisteRegistro As Boolean = False

            sql = "select IDNotificacao, CPF, Microcomputador"
            sql += " from RFDNotificacoesClientesUsuarios with (NOLOCK) "
            sql += " where IDNotificacao = ?"
            sql += " and CPF = ?"
            sql += " and Microcomputador = ?"

            Cmd.CommandText = sql
            Cmd.Parameters.Clear()
            Cmd.Parameters.AddWithValue("@IDNotificacao", IDNotificacao)
            Cmd.Parameters.AddWithValue("@CPF", CPF)
            Cmd.Parameters.AddWithValue("@Microcomputador", Microcomputador)
            Dr = Cmd.ExecuteReader
            ' True when at least one row matches the key.
            ExisteRegistro = Dr.Read
            Dr.Close()

            ' Both branches below append each "?" and its AddWithValue together, so the positional
            ' parameters stay in the same order as the placeholders.
            Cmd.Parameters.Clear()

            'Insere Registro
            If ExisteRegistro = False Then

                sql = "insert RFDNotificacoesClientesUsuarios ("
                sql += "IDNotificacao,"
                sql += "CPF,"
                sql += "Microcomputador,"
                sql += "DataHoraLeitura,"
                sql += "Acao,"
                sql += "DataHoraProximaLeitura"
                sql += ") values ("
                sql += "?,"
                Cmd.Parameters.AddWithValue("@IDNotificacao", IDNotificacao)
                sql += "?,"
                Cmd.Parameters.AddWithValue("@CPF", CPF)
                sql += "?,"
                Cmd.Parameters.AddWithValue("@Microcomputador", Microcomputador)
                ' The read time comes from the database server's clock, not the client's.
                sql += "GETDATE(),"
                sql += "?,"
                Cmd.Parameters.AddWithValue("@Acao", Acao)


                ' An empty or whitespace-only value stores NULL. Any other value is converted to
                ' DateTime with CType using the current culture and resent as "yyyy/MM/dd HH:mm".
                ' The seconds are dropped, so a time of 14:30:59 is stored as 14:30. Text that
                ' cannot be parsed throws, and nothing is written.
                If DataHoraProximaLeitura.Trim.Length = 0 Then
                    sql += "NULL)"
                Else
                    sql += "?)"
                    Cmd.Parameters.AddWithValue("@DataHoraProximaLeitura", Strings.Format(CType(DataHoraProximaLeitura, DateTime), "yyyy/MM/dd HH:mm"))
                End If

            Else

                ' The update changes only Acao and DataHoraProximaLeitura. DataHoraLeitura keeps
                ' the time of the first insert. Parameter order here is Acao, the optional date,
                ' then IDNotificacao, CPF and Microcomputador.
                sql = "update RFDNotificacoesClientesUsuarios set "
                sql += "Acao = ?,"
                Cmd.Parameters.AddWithValue("@Acao", Acao)

                If DataHoraProximaLeitura.Trim.Length = 0 Then
                    sql += "DataHoraProximaLeitura = NULL"
                Else
                    sql += "DataHoraProximaLeitura = ?"
                    Cmd.Parameters.AddWithValue("@DataHoraProximaLeitura", Strings.Format(CType(DataHoraProximaLeitura, DateTime), "yyyy/MM/dd HH:mm"))
                End If

                sql += " where IDNotificacao = ?"
                Cmd.Parameters.AddWithValue("@IDNotificacao", IDNotificacao)
                sql += " and CPF = ?"
                Cmd.Parameters.AddWithValue("@CPF", CPF)
                sql += " and Microcomputador = ?"
                Cmd.Parameters.AddWithValue("@Microcomputador", Microcomputador)

            End If

            Cmd.CommandText = sql
            Cmd.ExecuteNonQuery()

        Catch ex As Exception
            ' Every failure in this method lands here, including an unparsable date. Because the
            ' write is a single insert or update statement, the table is left as it was.
            MsgBox("Não Foi Possivel Verificar Se Existe uma Nova Versao Disponibilizada ou não!" + ex.Message)
        Finally

            'Fecha Conexao
            If Conn.State = ConnectionState.Open Then Conn.Close()

        End Try

    End Sub


    'Cria Combo Indicador do Tipo de Frete
    Public Function CriaComboIND_FRT(ByRef combo As ComboBox) As Boolean
        ' There is no Try block, so an exception from building or binding the list reaches the
        ' caller. In practice the function either returns True or throws.
        CriaComboIND_FRT = False

        Dim item As New ComboItem

        ' Each label starts with the same digit as its value. The codes are 0 to 4, then 9.
        item.add("0 - Contratação do Frete por conta do Remetente (CIF)", "0")
        item.add("1 - Contratação do Frete por conta do Destinatário (FOB)", "1")
        item.add("2 - Contratação do Frete por conta de Terceiros", "2")
        item.add("3 - Transporte Próprio por conta do Remetente", "3")
        item.add("4 - Transporte Próprio por conta do Destinatário", "4")
        item.add("9 - Sem Ocorrência de Transporte", "9")

        item.Bind(combo)

        CriaComboIND_FRT = True
    End Function

    ''' <summary>
    ''' Exports two grids either through the clipboard into two sheets of one new Excel workbook, or
    ''' through one DisplayExportExcel dialog per grid. The dialogs are used when clipboard export
    ''' is not allowed, when the user answers No to the clipboard question, or when the clipboard
    ''' path raises a COM error and the user accepts the cell-by-cell fallback.
    ''' </summary>
    Public Sub ExportToExcel2Grids(dgvName1 As DataGridView, dgvName2 As DataGridView, Filename As String, Optional OpcaoPorClipBoardPossivel As Boolean = True, Optional msgClipboard As Boolean = True)

        ' Excel is started up front on every path, including the dialog path, which quits it in
        ' its own Finally.
        Dim Excel_App As Excel.Application = New Excel.Application  ' create excel App
        Dim Excel_wkb As Excel.Workbook
        Dim Excel_wks As Excel.Worksheet
        Dim FlagExportavel As Boolean = False
        Dim OpcaoManual As Boolean
        Dim intRow As Integer
        Dim intCol As Integer


        ' Example: OpcaoPorClipBoardPossivel True with msgClipboard False goes straight to the
        ' clipboard with no question. With both True, answering No switches to the dialogs.
        If OpcaoPorClipBoardPossivel = False Then
            FlagExportavel = True
        Else
            If msgClipboard = True Then
                OpcaoManual = MsgBox("Deseja Exportar via Clipboard ?" + vbCrLf + vbCrLf +
                                     "ATENÇÂO: Via Clipboard é necessário ter memória suficiente para o volume a ser exportado",
                                     MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No
                If OpcaoManual = True Then FlagExportavel = True
            Else
                FlagExportavel = False
            End If
        End If

        If FlagExportavel = False Then

            ' backup current SelectionMode and MultiSelect property values
            Dim priorSelectionMode As System.Windows.Forms.DataGridViewSelectionMode = dgvName1.SelectionMode
            Dim priorMultiSelect As Boolean = dgvName1.MultiSelect
            Dim priorSelectionMode2 As System.Windows.Forms.DataGridViewSelectionMode = dgvName2.SelectionMode
            Dim priorMultiSelect2 As Boolean = dgvName2.MultiSelect

            Try

                ' set SelectionMode and MultiSelect to multi-cell settings 
                ' if the current settings preclude multi-cell selection
                If (dgvName1.SelectedRows.Count = 0) Or (dgvName1.SelectedRows.Count = 1) Then
                    dgvName1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
                    dgvName1.MultiSelect = True

                    ' select all of the cells in the DataGridView
                    For intRow = 0 To dgvName1.Rows.Count - 1
                        dgvName1.Rows(intRow).Selected = True
                    Next
                End If

                ' select all of the cells in the DataGridView
                If (dgvName2.SelectedRows.Count = 0) Or (dgvName2.SelectedRows.Count = 1) Then
                    dgvName2.SelectionMode = DataGridViewSelectionMode.FullRowSelect
                    dgvName2.MultiSelect = True

                    ' select all of the cells in the DataGridView
                    For intCol = 0 To dgvName2.Rows.Count - 1
                        dgvName2.Rows(intCol).Selected = True
                    Next
                End If


                ' Header text is always included, so column names reach the first pasted row of
                ' each sheet.
                dgvName1.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
                dgvName2.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText

                ' copy the content of the focussed DataGridView to the clipboard 
                Try
                    Clipboard.Clear()
                    ' A clipboard failure is only reported. Execution then continues to the paste.
                    Clipboard.SetDataObject(CType(dgvName1.GetClipboardContent, System.Windows.Forms.DataObject))
                Catch ex As Exception
                    If ex.Message.ToUpper.IndexOf("OutOfMemory".ToUpper) >= 0 Then
                        MsgBox(ex.Message)
                    Else
                        MsgBox("Erro no Clipboard: " + ex.Message)
                    End If
                End Try


                Excel_wkb = Excel_App.Workbooks.Add
                ' Adding one more sheet to the newly created active workbook ensures that
                ' Worksheets(2), used for the second grid, exists.
                Excel_App.Worksheets.Add(System.Type.Missing, System.Type.Missing, 1, System.Type.Missing)  ' adding more work sheets
                Excel_wks = CType(Excel_wkb.Worksheets(1), Excel.Worksheet)

                Excel_wks.Paste()
                Excel_wks.Columns.EntireColumn.AutoFit()
                Excel_wks.Rows.EntireColumn.AutoFit()
                Excel_wks.Cells.EntireColumn.WrapText = False
                Excel_wks.Cells.EntireRow.WrapText = False
                Excel_wks.Columns.AutoFit()

                ' copy the content of the focussed DataGridView to the clipboard 
                Try
                    Clipboard.Clear()
                    Clipboard.SetDataObject(CType(dgvName2.GetClipboardContent, System.Windows.Forms.DataObject))
                Catch ex As Exception
                    If ex.Message.ToUpper.IndexOf("OutOfMemory".ToUpper) >= 0 Then
                        MsgBox(ex.Message)
                    Else
                        MsgBox("Erro no Clipboard: " + ex.Message)
                    End If
                End Try

                'Seleciona & Cola Segunda Planilha
                Excel_wks = CType(Excel_wkb.Worksheets(2), Excel.Worksheet)
                Excel_wks.Paste()
                Excel_wks.Columns.EntireColumn.AutoFit()
                Excel_wks.Rows.EntireColumn.AutoFit()
                Excel_wks.Cells.EntireColumn.WrapText = False
                Excel_wks.Cells.EntireRow.WrapText = False
                Excel_wks.Columns.AutoFit()

                ' close the Excel book
                If Filename.Trim.Length <> 0 Then
                    ' A ".csv" in the name, in any case, selects CSV. Any other name is saved in
                    ' Excel's default format.
                    If Filename.Trim.ToUpper.IndexOf(".CSV") >= 0 Then
                        ' A CSV file holds a single sheet, so this format cannot keep both grids'
                        ' sheets in one file.
                        CType(Excel_wkb, Excel._Workbook).SaveAs(Filename, Excel.XlFileFormat.xlCSVWindows, AccessMode:=Excel.XlSaveAsAccessMode.xlNoChange)
                    Else
                        CType(Excel_wkb, Excel._Workbook).SaveAs(Filename, AccessMode:=Excel.XlSaveAsAccessMode.xlNoChange)
                    End If

                    'Fecha Connexao Excel
                    CType(Excel_wkb, Excel._Workbook).Close()
                    'Fecha
                    Excel_App.Quit()
                Else

                    ' Without a file name, the workbook is handed to the user in a visible Excel
                    ' that stays open. The Finally block only drops the references.
                    Excel_App.Visible = True

                End If

            Catch ex As Runtime.InteropServices.ExternalException
                ' COMException derives from ExternalException, so Excel interop errors land here.
                ' Alerts are turned off so Quit does not prompt to save the unsaved workbook.
                ' Answering No leaves the method, but the Finally block below still runs.
                Excel_App.DisplayAlerts = False
                Excel_App.Quit()
                OpcaoManual = MsgBox("Operação via Clipboard não Foi Possível!" + vbCrLf + vbCrLf + "Deseja Exportar Célula por Célula?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No
                If OpcaoManual = True Then Exit Sub
                FlagExportavel = True
            Finally
                ' onto release the objects
                '# release the Excel objects created
                Excel_wks = Nothing
                ' The grid settings are restored in Finally, so they return even after an error or
                ' an early Exit Sub. Rows selected above stay selected; only SelectionMode and
                ' MultiSelect are reset.
                Excel_wkb = Nothing
                Excel_App = Nothing
                '# Some extra precaution (invoke garbage collector to release any left over objects)
                System.GC.Collect()
                System.GC.WaitForPendingFinalizers()


                ' restore SelectionMode and MultiSelect property values
                dgvName1.SelectionMode = priorSelectionMode
                dgvName1.MultiSelect = priorMultiSelect

                dgvName2.SelectionMode = priorSelectionMode2
                dgvName2.MultiSelect = priorMultiSelect2

            End Try

        End If


        ' Each dialog is modal, so the second grid's dialog opens only after the first closes.
        ' Both dialogs receive the same Filename.
        If FlagExportavel = True Then

            Try
                Dim frm As New DisplayExportExcel

                frm.dgvName = dgvName1
                frm.Filename = Filename
                frm.ShowDialog()

                Dim frm2 As New DisplayExportExcel

                frm2.dgvName = dgvName2
                frm2.Filename = Filename
                frm2.ShowDialog()


            Catch ex As Exception
                MsgBox("Problema Não Identificado. Mensagem original:" + vbCrLf + ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "MENSAGEM")
            Finally
                ' onto release the objects
                '# release the Excel objects created
                If Excel_App IsNot Nothing Then Excel_App.Quit()
                Excel_wks = Nothing
                Excel_wkb = Nothing
                Excel_App = Nothing
                '# Some extra precaution (invoke garbage collector to release any left over objects)
                System.GC.Collect()
                System.GC.WaitForPendingFinalizers()
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Returns the first day of the month, moved to Monday when it falls on a weekend: +1 day from
    ''' Sunday, +2 from Saturday. Holidays are not considered. Non-numeric Mes or Ano makes CInt
    ''' throw.
    ''' </summary>
    Private Function RetornaPrimeiroDiaUtil(Mes As String, Ano As String) As Date

        Dim dtaPrimeiroDiaMes As Date = DateSerial(CInt(Ano), CInt(Mes), 1)

        If dtaPrimeiroDiaMes.DayOfWeek = DayOfWeek.Sunday Then
            dtaPrimeiroDiaMes = DateAdd(DateInterval.Day, 1, dtaPrimeiroDiaMes)
        ElseIf dtaPrimeiroDiaMes.DayOfWeek = DayOfWeek.Saturday Then
            dtaPrimeiroDiaMes = DateAdd(DateInterval.Day, 2, dtaPrimeiroDiaMes)
        End If

        RetornaPrimeiroDiaUtil = dtaPrimeiroDiaMes


    End Function


    ''' <summary>
    ''' Reads the first worksheet of the first open workbook into a DataTable of strings. Row 1 only
    ''' sets the column count, and each later row becomes a DataRow. There is no Catch, so errors
    ''' reach the caller after the Finally closes the workbook and quits Excel.
    ''' </summary>
    Public Function ImportarExcelParaDataTable(p_FileName As String) As DataTable


        Dim oExcel As New Excel.Application
        Dim oBooks As Excel.Workbooks
        Dim oBook As Excel.Workbook
        Dim oSheets As Excel.Sheets
        Dim oSheet As Excel.Worksheet
        Dim oRows As Excel.Range
        Dim oCells As Excel.Range

        Try
            'Começa excel e pega Range.
            oExcel.Workbooks.Open(p_FileName, 0, True, 5, "", "", True, Excel.XlPlatform.xlWindows, "\t", False, False, 0, True, 1, 0)
            'Instancia o Datatable
            Dim dtExcel As New DataTable("Excel")
            Dim Linha As DataRow
            Dim IsItera As Integer = 1

            oBook = oExcel.Workbooks.Item(1)
            oSheet = oBook.Worksheets(1)
            'apos inicializar a oSheet 
            'preciso criar as colunas do datatable de acordo com a descrição(nomes) 

            For I As Integer = 1 To oSheet.Rows(1).Cells.Count
                'percorro a primeira coluna verificando se nao esta nula 
                If oSheet.Rows(1).Cells(I).Value = Nothing Then Exit For
                'criando as colunas do dataTable 
                dtExcel.Columns.Add(New DataColumn("", System.Type.GetType("System.String")))
            Next
            'agora com todas as colunas com suas devidas nomeçãoes, posso criar as linhas 
            For Each oRows In oSheet.Rows
                'se estiver vazio encerra
                If oRows.Cells(1).Value = Nothing Then Exit For
                If IsItera > 1 Then
                    'adiciono mais 1 linha ao Datarow 
                    Linha = dtExcel.NewRow
                    'preciso converter os dados do Range para String caso estaja nulo não pode ser convertido
                    For Idx As Integer = 1 To oSheet.Rows(1).Cells.Count
                        ' Within a row, copying stops at the first empty cell, and the remaining
                        ' columns stay DBNull. A data row with a non-empty cell beyond the
                        ' header's column count makes Linha(Idx - 1) throw.
                        If oRows.Cells(Idx).Value = Nothing Then Exit For
                        Linha(Idx - 1) = oRows.Cells(Idx).Value.ToString
                    Next
                    dtExcel.Rows.Add(Linha)
                End If
                'aonde iterou
                'sempre add +1 pois não random acess não pode ser usada com excel valida
                IsItera += 1

            Next

            Return dtExcel

        Finally
            oSheet = Nothing

            ' oBook is only assigned after the workbook opens, so the Nothing check covers a
            ' failed Open.
            If oBook IsNot Nothing Then oBook.Close()
            oBook = Nothing

            oExcel.Quit()
            oExcel = Nothing
        End Try


    End Function

    ''' <summary>
    ''' Returns True when Rfdcaixaentrada has an active ('A') row with this Identificacao and the
    ''' GrupoEconomico literal shown below. A null GrupoEconomico is treated as empty and never
    ''' matches. Any error is shown and the result stays False.
    ''' </summary>
    Public Function VerificaCaixaEntradaDormenia(ConnectionStringMYGASGER As String, CaixaEntrada As String) As Boolean
        Dim Conn As OleDb.OleDbConnection
        Dim Cmd As OleDb.OleDbCommand
        Dim Dr As OleDb.OleDbDataReader
        Dim sql As String

        VerificaCaixaEntradaDormenia = False

        Conn = New OleDb.OleDbConnection
        Cmd = New OleDb.OleDbCommand

        'Define a Conexao em Tempo de Execucao
        Conn.ConnectionString = ConnectionStringMYGASGER
        Cmd.Connection = Conn

        Try

            'Abre Conexao
            If Conn.State = ConnectionState.Closed Then Conn.Open()

            sql = "select  1 "
            sql += " from Rfdcaixaentrada with (nolock)"
            sql += " where IsNull(GrupoEconomico,'') = 'DORMENIA' "
            sql += " and status ='A'"
            sql += " and Identificacao = ?"

            Cmd.CommandText = sql
            ' Square brackets are stripped before matching, so "[ABC]" is looked up as "ABC".
            Cmd.Parameters.AddWithValue("@Identificacao", CaixaEntrada.Replace("[", "").Replace("]", ""))
            Dr = Cmd.ExecuteReader

            If Dr.Read = True Then
                VerificaCaixaEntradaDormenia = True
            End If
            Dr.Close()

        Catch ex As OleDb.OleDbException
            ' Database errors are caught first to label the message. Both handlers leave the
            ' return value False.
            MsgBox("Mensagem do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")

        Catch ex As Exception
            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")

        Finally
            'Fecha Conexao
            If Conn.State = ConnectionState.Open Then Conn.Close()
        End Try

    End Function


End Class
