''' <summary>
''' Lets the user split an item's total quantity among storage tanks and save that split. The caller
''' fills the public fields before showing the form. Form_Load lists the distinct tanks from R1320
''' for the entry box, closing date and item, each with zero quantity. It then calls
''' btnRefresh_Click, which overlays quantities already saved in C171 and recomputes totals through
''' TotalizaGrid. Saving replaces the item's C171 rows and the note item's tank list in one
''' transaction, but only when the balance is zero. Each handler opens the shared connection itself
''' and closes it in Finally.
''' </summary>
Public Class frmTORROREXMonitorLMC171_2
    ''' <summary>
    ''' Used here only for SQLDecimal, which builds the quantity literal placed straight into the
    ''' insert statement.
    ''' </summary>
    Dim Funcoes As New MideFen.TORROREXMonitorFuncoes
    Dim DB As New OleDb.OleDbConnection
    ''' <summary>
    ''' One command is reused by every query, so each statement must call Parameters.Clear before
    ''' its first Parametro call, or stale positional parameters would shift the values.
    ''' </summary>
    Dim cmd As New OleDb.OleDbCommand
    ''' <summary>
    ''' Set by the save and delete handlers. Rollback is attempted only when it is not Nothing and
    ''' the connection is still open.
    ''' </summary>
    Dim objTran As OleDb.OleDbTransaction
    Dim RS As OleDb.OleDbDataReader
    Dim SQL As String = ""

    'Parametro Informado Externamente
    Public QtdeTotalItem As String = ""
    ''' <summary>
    ''' After a successful save this holds the saved tank names joined by "|", for example "T1|T3".
    ''' It is written to TORROREXNota1Item.Tanques.
    ''' </summary>
    Public TanquesSalvos As String = ""
    '================================

    'Parametro Informado Externamente
    Public Ano As String = ""
    Public Mes As String = ""
    Public CaixaEntrada As String = ""
    Public IND_OPER As String = ""
    Public IND_EMIT As String = ""
    Public COD_PART As String = ""
    Public COD_MOD As String = ""
    Public COD_SIT As String = ""
    Public SER As String = ""
    Public NUM_DOC As String = ""
    Public NUM_ITEM As String = ""
    ''' <summary>
    ''' DT_FECH and DT_DOC must be parsable by CDate. Otherwise the queries that use them throw, and
    ''' the generic handler reports the error.
    ''' </summary>
    Public DT_FECH As String = ""
    Public DT_DOC As String = ""
    Public COD_ITEM As String = ""
    '================================

    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DB.ConnectionString = My.Settings.ConnectionStringDB
        cmd.Connection = DB

        DataGridView1.Columns.Clear()
        Try
            ' The connection may already be open, so it is opened only when closed. Finally always
            ' closes it again.
            If DB.State = ConnectionState.Closed Then DB.Open()

            cmd.Parameters.Clear()
            SQL = "SELECT distinct "
            SQL += " Tanque = b.NUM_TANQUE,"
            ' Every tank starts with a decimal zero quantity. That creates an editable Qtde column
            ' before any saved values are known.
            SQL += " Qtde = convert(decimal(12,3),0)"
            SQL += " FROM R1320 b with (nolock)"
            SQL += " WHERE b.CaixaEntrada = " & Parametro(Me.CaixaEntrada)
            ' The date goes through as text in yyyy/MM/dd form, independent of the culture used to
            ' parse DT_FECH.
            SQL += " AND b.DT_FECH = " & Parametro(Format(CDate(Me.DT_FECH), "yyyy/MM/dd"))
            SQL += " AND b.COD_ITEM = " & Parametro(Me.COD_ITEM)
            SQL += " ORDER BY b.NUM_TANQUE"

            cmd.CommandText = SQL
            Dim ds As New DataSet
            Dim da As New OleDb.OleDbDataAdapter
            da.SelectCommand = cmd
            da.Fill(ds, "Tabela")
            DataGridView1.DataSource = ds
            DataGridView1.DataMember = "Tabela"

        Catch ex As OleDb.OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

        ' The grid has no columns when the fill did not run, and FormataDataGrid indexes columns
        ' by name, so it is skipped in that case.
        If DataGridView1.Columns.Count > 0 Then
            FormataDataGrid()
        End If

        ' Must run after the grid is built, because it matches saved rows to grid rows by the
        ' Tanque cell.
        btnRefresh_Click(sender, e)
        Me.lblDT_FECH.Text = "Data: " + Me.DT_FECH

    End Sub

    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Close()
        Dispose()
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        For LinhaGrid = 0 To DataGridView1.Rows.Count - 1
            ' Tanks without a saved C171 row keep this zero, so a refresh also discards the user's
            ' unsaved edits.
            DataGridView1.Rows(LinhaGrid).Cells("Qtde").Value = "0,000"
        Next
        Try
            If DB.State = ConnectionState.Closed Then DB.Open()

            cmd.Parameters.Clear()
            ' The filter includes Ano, Mes and COD_SIT, so only allocations for this exact
            ' document and period are loaded.
            SQL = "SELECT NUM_TANQUE, Qtde"
            SQL += " FROM C171 with (nolock)"
            SQL &= " WHERE CaixaEntrada = " & Parametro(Me.CaixaEntrada)
            SQL &= " AND ANO = " & Parametro(Me.Ano)
            SQL &= " AND MES = " & Parametro(Me.Mes)
            SQL &= " AND IND_OPER = " & Parametro(Me.IND_OPER)
            SQL &= " AND IND_EMIT = " & Parametro(Me.IND_EMIT)
            SQL &= " AND COD_PART = " & Parametro(Me.COD_PART)
            SQL &= " AND COD_MOD = " & Parametro(Me.COD_MOD)
            SQL &= " AND COD_SIT = " & Parametro(Me.COD_SIT)
            SQL &= " AND SER = " & Parametro(Me.SER)
            SQL &= " AND NUM_DOC = " & Parametro(Me.NUM_DOC)
            SQL &= " AND NUM_ITEM = " & Parametro(Me.NUM_ITEM)

            cmd.CommandText = SQL
            RS = cmd.ExecuteReader

            While RS.Read()
                For LinhaGrid = 0 To DataGridView1.Rows.Count - 1
                    ' Matching uses trimmed text. The first grid row with the same tank gets the
                    ' value, and a later reader row for the same tank overwrites it.
                    If DataGridView1.Rows(LinhaGrid).Cells("Tanque").Value.ToString.Trim = RS("NUM_TANQUE").ToString.Trim Then
                        ' Val only accepts "." as a decimal point, so commas are replaced first.
                        ' For example, "12,5" becomes 12.5 and is shown as 12.500 in the current
                        ' culture's format. Without the replacement, Val would stop at the comma
                        ' and return 12.
                        DataGridView1.Rows(LinhaGrid).Cells("Qtde").Value = Format(Val(RS("Qtde").ToString.Trim.Replace(",", ".")), "#0.000")
                        Exit For
                    End If
                Next
            End While
            RS.Close()
        Catch ex As OleDb.OleDbException
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

        ' With a single tank, that tank always receives the whole item quantity, overriding any
        ' value loaded from C171.
        If DataGridView1.Rows.Count = 1 Then
            DataGridView1.Rows(0).Cells("Qtde").Value = Format(Val(Me.QtdeTotalItem.Trim.Replace(",", ".")), "#0.000")
        End If

        TotalizaGrid()

    End Sub

    Private Sub TotalizaGrid()

        ' Worked example: total "100,000" with rows 60,000 and 40,000 gives an allocated value of
        ' 100.000 and a balance of 0.000, which makes saving allowed.
        Me.txtQtdeTotalItem.Text = Me.QtdeTotalItem
        ' Starting empty works because Val("") returns 0. Each pass re-parses the running total
        ' after normalising its separator.
        Me.txtJaAlocado.Text = ""
        For LinhaGrid = 0 To DataGridView1.Rows.Count - 1
            Me.txtJaAlocado.Text = Format(Val(Me.txtJaAlocado.Text.Replace(",", ".")) + Val(Me.DataGridView1.Rows(LinhaGrid).Cells("Qtde").Value.ToString.Trim.Replace(",", ".")), "#0.000")
        Next
        Me.txtSaldo.Text = Format(Val(Me.txtQtdeTotalItem.Text.Replace(",", ".")) - Val(Me.txtJaAlocado.Text.Replace(",", ".")), "#0.000")

    End Sub

    Private Sub btnSalvar_Click_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalvar.Click
        ' Saving is refused unless the allocated sum exactly equals the item total. For example, a
        ' balance of "0,500" gives 0.5 and blocks the save.
        If Val(Me.txtSaldo.Text.Replace(",", ".")) <> 0 Then
            MsgBox("Saldo/Balanço Não Esta Correto!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        If MsgBox("Deseja Salvar as Informações?", vbQuestion + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton1, "MENSAGEM") = MsgBoxResult.No Then
            Exit Sub
        End If

        Try

            If DB.State = ConnectionState.Closed Then DB.Open()
            ' The delete, the inserts and the note update all share this transaction, so a failure
            ' in any of them rolls back the whole allocation.
            objTran = DB.BeginTransaction
            cmd.Transaction = objTran

            cmd.Parameters.Clear()
            ' This filter leaves out Ano, Mes and COD_SIT. It therefore removes the item's C171
            ' rows for every value of those columns before the new rows are inserted.
            SQL = "DELETE C171"
            SQL &= " WHERE CaixaEntrada = " & Parametro(Me.CaixaEntrada)
            SQL &= " AND IND_OPER = " & Parametro(Me.IND_OPER)
            SQL &= " AND IND_EMIT = " & Parametro(Me.IND_EMIT)
            SQL &= " AND COD_PART = " & Parametro(Me.COD_PART)
            SQL &= " AND COD_MOD = " & Parametro(Me.COD_MOD)
            SQL &= " AND SER = " & Parametro(Me.SER)
            SQL &= " AND NUM_DOC = " & Parametro(Me.NUM_DOC)
            SQL &= " AND NUM_ITEM = " & Parametro(Me.NUM_ITEM)

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            For LinhaGrid = 0 To DataGridView1.Rows.Count - 1
                ' Only tanks with a positive quantity get a row. A tank left at zero has no C171
                ' row, and btnRefresh_Click later shows it as zero.
                If Val(DataGridView1.Rows(LinhaGrid).Cells("Qtde").Value.ToString.Trim.Replace(",", ".")) > 0 Then
                    cmd.Parameters.Clear()
                    SQL = "insert C171 ("
                    SQL += "Ano,"
                    SQL += "Mes,"
                    SQL += "CaixaEntrada,"
                    SQL += "IND_OPER,"
                    SQL += "IND_EMIT,"
                    SQL += "COD_PART,"
                    SQL += "COD_MOD,"
                    SQL += "COD_SIT,"
                    SQL += "SER,"
                    SQL += "NUM_DOC,"
                    SQL += "NUM_ITEM,"
                    SQL += "NUM_TANQUE,"
                    SQL += "QTDE,"
                    SQL += "DT_FECH,"
                    SQL += "DT_DOC,"
                    SQL += "COD_ITEM"
                    SQL += ") values ("
                    ' The placeholders are positional. Parametro calls must follow the column
                    ' order exactly, because each call appends the next parameter.
                    SQL &= Parametro(Me.Ano) & ","
                    SQL &= Parametro(Me.Mes) & ","
                    SQL &= Parametro(Me.CaixaEntrada) & ","
                    SQL &= Parametro(Me.IND_OPER) & ","
                    SQL &= Parametro(Me.IND_EMIT) & ","
                    SQL &= Parametro(Me.COD_PART) & ","
                    SQL &= Parametro(Me.COD_MOD) & ","
                    SQL &= Parametro(Me.COD_SIT) & ","
                    SQL &= Parametro(Me.SER) & ","
                    SQL &= Parametro(Me.NUM_DOC) & ","
                    SQL &= Parametro(Me.NUM_ITEM) & ","
                    SQL &= Parametro(DataGridView1.Rows(LinhaGrid).Cells("Tanque").Value.ToString.Trim) & ","
                    ' The quantity is inlined rather than passed as "?". It adds no parameter, so
                    ' the following placeholders still line up with their values.
                    SQL += Funcoes.SQLDecimal(DataGridView1.Rows(LinhaGrid).Cells("Qtde").Value.ToString.Trim.Replace(",", ".")) & ","

                    SQL &= Parametro(Format(CDate(Me.DT_FECH), "yyyy/MM/dd")) & ","
                    SQL &= Parametro(Format(CDate(Me.DT_DOC), "yyyy/MM/dd")) & ","
                    SQL &= Parametro(Me.COD_ITEM) & ")"

                    cmd.CommandText = SQL
                    cmd.ExecuteNonQuery()
                End If
            Next

            Me.TanquesSalvos = ""

            ' Uses the same positive-quantity test as the insert loop, so the tank list matches
            ' exactly the rows just written.
            For LinhaGrid = 0 To DataGridView1.Rows.Count - 1
                If Val(DataGridView1.Rows(LinhaGrid).Cells("Qtde").Value.ToString.Trim.Replace(",", ".")) > 0 Then
                    Me.TanquesSalvos += DataGridView1.Rows(LinhaGrid).Cells("Tanque").Value.ToString.Trim + "|"
                End If
            Next

            If Me.TanquesSalvos.Trim.Length > 0 Then
                ' Removes the trailing separator. For example, "T1|T3|" becomes "T1|T3". When no
                ' tank was saved, the empty string is kept.
                Me.TanquesSalvos = Mid(Me.TanquesSalvos, 1, Me.TanquesSalvos.Trim.Length - 1)
            End If

            cmd.Parameters.Clear()
            SQL = "update TORROREXNota1Item set "
            SQL &= "Tanques = " & Parametro(Me.TanquesSalvos)
            SQL &= " WHERE CaixaEntrada = " & Parametro(Me.CaixaEntrada)
            ' The note item table uses its own column names. COD_PART, SER, NUM_DOC and NUM_ITEM
            ' map to CNPJCPFEmitente, Serie, Numero and Sequencial.
            SQL &= " AND CNPJCPFEmitente = " & Parametro(Me.COD_PART)
            SQL &= " AND Serie = " & Parametro(Me.SER)
            SQL &= " AND Numero = " & Parametro(Me.NUM_DOC)
            SQL &= " AND Sequencial = " & Parametro(Me.NUM_ITEM)

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            objTran.Commit()

            MsgBox("Registros Salvos Com Sucesso!", MsgBoxStyle.Exclamation, "MENSAGEM")
            ' Closes and disposes the form inside the Try. Finally still runs afterwards and
            ' closes the connection.
            btnSair_Click(sender, e)

        Catch ex As OleDb.OleDbException
            If DB.State = ConnectionState.Open Then
                If Not objTran Is Nothing Then objTran.Rollback()
            End If
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub
        Catch ex As Exception
            If DB.State = ConnectionState.Open Then
                If Not objTran Is Nothing Then objTran.Rollback()
            End If
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

    End Sub

    Private Function Parametro(ByVal Valor As String) As String
        ' OleDb binds parameters by position, not by name. The "@p" plus count name only keeps the
        ' names distinct, and the returned "?" marks where this value binds. A Nothing value is
        ' sent as an empty string.
        cmd.Parameters.AddWithValue("@p" & cmd.Parameters.Count.ToString(), If(Valor, String.Empty))
        Return "?"
    End Function

    Private Sub FormataDataGrid()
        With DataGridView1
            .Columns("Tanque").HeaderText = "Tanque"
            ' Tank names are fixed. Only Qtde can be edited, and adding or deleting rows is turned
            ' off below, so the grid rows stay equal to the tank list from Form_Load.
            .Columns("Tanque").ReadOnly = True

            .Columns("Qtde").HeaderText = "Qtde Entrada"
            .Columns("Qtde").ReadOnly = False

        End With
        '-----------------------------------------------

        ' Set auto-size for the columns.
        For ColumnIndex = 0 To DataGridView1.ColumnCount - 1
            If ColumnIndex = DataGridView1.ColumnCount - 1 Then
                DataGridView1.Columns(ColumnIndex).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            Else
                DataGridView1.Columns(ColumnIndex).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            End If
        Next

        DataGridView1.DefaultCellStyle.NullValue = ""
        DataGridView1.DefaultCellStyle.WrapMode = DataGridViewTriState.False

        DataGridView1.AllowUserToAddRows = False
        DataGridView1.AllowUserToDeleteRows = False
        DataGridView1.AllowUserToResizeColumns = True
        DataGridView1.AllowUserToResizeRows = False

        Dim alternatingCellStyle As New DataGridViewCellStyle()
        alternatingCellStyle.BackColor = Color.FromArgb(216, 228, 248)
        DataGridView1.AlternatingRowsDefaultCellStyle = alternatingCellStyle

        DataGridView1.MultiSelect = False
        DataGridView1.ReadOnly = False
        DataGridView1.SelectionMode = DataGridViewSelectionMode.CellSelect
        DataGridView1.RowHeadersVisible = False
    End Sub

    Private Sub DataGridView1_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit
        DataGridView1.Rows(e.RowIndex).ErrorText = String.Empty
    End Sub

    ''' <summary>
    ''' Because this event is handled, DataGridView does not show its default data-error dialog for
    ''' bad cell values.
    ''' </summary>
    Private Sub DataGridView1_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError
        Try

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub DataGridView1_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DataGridView1.CellValidating
        ' Validation runs only for a real edit. Moving focus across cells without editing does not
        ' reformat or re-total anything.
        If Not DataGridView1.IsCurrentCellInEditMode Then Exit Sub

        Dim str As String
        str = DataGridView1.Columns(e.ColumnIndex).Name
        Select Case str
            Case "Qtde"
                'coluna que pode validar

                If Not e.FormattedValue.ToString().Length = 0 Then
                    ' An empty entry skips this check and is formatted below as zero. For example,
                    ' "-5" gives -5, which is rejected and leaves the cell's old value in place.
                    If Val(e.FormattedValue.ToString().Replace(",", ".")) < 0 Then
                        sender.Rows(e.RowIndex).ErrorText = "Qtde Não Pode Ser Negativa!"
                        e.Cancel = True
                        Exit Select
                    End If
                End If

                ' Writes the normalised number back. For example, "12,5" becomes 12.500 in the
                ' current culture's format. The "#.000" pattern drops the leading zero for values
                ' below one.
                sender.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Format(Val(e.FormattedValue.ToString().Replace(",", ".")), "#.000")
        End Select
        'parte que será validada
        If sender.Rows(e.RowIndex).ErrorText.Trim.Length > 0 Then
            If e.Cancel = True Then
                MsgBox(sender.Rows(e.RowIndex).ErrorText, vbInformation, "MENSAGEM")
                sender.Rows(e.RowIndex).ErrorText = String.Empty
            End If
        Else
            ' Reloads the editing control so the user sees the reformatted value instead of what
            ' was typed.
            sender.RefreshEdit()
        End If
        ' Re-totals on every validated edit. After a rejected entry it still uses the stored,
        ' unchanged cell values.
        TotalizaGrid()
    End Sub

    Private Sub btnExcluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcluir.Click
        If MsgBox("Deseja Excluir Toda a Alocação do Item para o(s) Tanque(s) ?", vbQuestion + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton1, "MENSAGEM") = MsgBoxResult.No Then
            Exit Sub
        End If

        Try

            If DB.State = ConnectionState.Closed Then DB.Open()
            objTran = DB.BeginTransaction
            cmd.Transaction = objTran

            cmd.Parameters.Clear()
            ' Deletes every C171 allocation for the item under the same key as the save handler.
            ' It then blanks the note item's tank list in the same transaction.
            SQL = "delete C171"
            SQL &= " WHERE CaixaEntrada = " & Parametro(Me.CaixaEntrada)
            SQL &= " AND IND_OPER = " & Parametro(Me.IND_OPER)
            SQL &= " AND IND_EMIT = " & Parametro(Me.IND_EMIT)
            SQL &= " AND COD_PART = " & Parametro(Me.COD_PART)
            SQL &= " AND COD_MOD = " & Parametro(Me.COD_MOD)
            SQL &= " AND SER = " & Parametro(Me.SER)
            SQL &= " AND NUM_DOC = " & Parametro(Me.NUM_DOC)
            SQL &= " AND NUM_ITEM = " & Parametro(Me.NUM_ITEM)

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            cmd.Parameters.Clear()
            SQL = "update TORROREXNota1Item set "

            SQL += "Tanques = ''"

            SQL &= " WHERE CaixaEntrada = " & Parametro(Me.CaixaEntrada)
            SQL &= " AND CNPJCPFEmitente = " & Parametro(Me.COD_PART)
            SQL &= " AND Serie = " & Parametro(Me.SER)
            SQL &= " AND Numero = " & Parametro(Me.NUM_DOC)
            SQL &= " AND Sequencial = " & Parametro(Me.NUM_ITEM)

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            objTran.Commit()

            MsgBox("Registros Excluídos Com Sucesso!", MsgBoxStyle.Exclamation, "MENSAGEM")
            btnSair_Click(sender, e)

        Catch ex As OleDb.OleDbException
            If DB.State = ConnectionState.Open Then
                If Not objTran Is Nothing Then objTran.Rollback()
            End If
            MsgBox("Erro No Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub
        Catch ex As Exception
            If DB.State = ConnectionState.Open Then
                If Not objTran Is Nothing Then objTran.Rollback()
            End If
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

    End Sub
End Class
