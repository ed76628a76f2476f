' Edits the set of product codes stored for one participant, identified by CNPJCPF, in table
' ParticipanteProdutoFlagNaoPossuiReduc. On Load, CarregaGrid reads that participant's rows, joins
' Produtos for each description, and binds the result to the grid as DataSet table "Tabela".
' FormataDataGrid then hides the cnpjcpf column and fixes the grid's behaviour. The user can add
' blank rows, type codes (CellValidating checks each code against Produtos), remove rows and
' search. Returning replaces the stored set with the grid's codes and closes the form; every query
' reads ConnectionStringDB and CNPJCPF, so both must be set before Load fires.
Imports System.Data.OleDb

Public Class frmParticipanteProdutoFlagNaoPossuiReduc

    Private Carregando As Boolean
    Public ConnectionStringDB
    Public SelecionadoCodigo As String
    Public SelecionadoDescricao As String

    Public CNPJCPF As String

    Private Funcoes As New TORROREXMonitorFuncoes

    ''' <summary>
    ''' Once the form is active, the row-change handler starts recording the selected row.
    ''' </summary>
    Private Sub frm99_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Carregando = False
    End Sub

    Private Sub frm99_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        CarregaGrid()

    End Sub

    ''' <summary>
    ''' Adds a blank row for the current participant. A data-bound grid rejects Rows.Add, so when a
    ''' DataSet is bound the row goes into its "Tabela" table instead.
    ''' </summary>
    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNovo.Click

        ' Columns are empty if CarregaGrid failed after clearing them; unbound columns are then
        ' built so a row can still be added.
        If Me.DataGridView1.Columns.Count = 0 Then
            CriaColunasDataGrid()
        End If

        ' The array order follows the columns cnpjcpf, Produto, Descricao; code and description
        ' stay blank for the user to type.
        Dim item(2) As String
        item(0) = CNPJCPF
        item(1) = ""
        item(2) = ""

        If Not Me.DataGridView1.DataSource Is Nothing Then
            Dim dta As DataSet
            dta = DirectCast(DataGridView1.DataSource, DataSet)
            dta.Tables("Tabela").Rows.Add(item)
        Else
            Me.DataGridView1.Rows.Add(item)
        End If
        ' Reapplied so the cnpjcpf column stays hidden and the row rules hold for the new columns.
        FormataDataGrid()

    End Sub

    ''' <summary>
    ''' Detaches any data source first, so the grid is unbound and its rows can be cleared and added
    ''' by hand. DataPropertyName matches the query's field names.
    ''' </summary>
    Private Sub CriaColunasDataGrid()

        Me.DataGridView1.DataSource = Nothing
        Me.DataGridView1.Rows.Clear()
        Me.DataGridView1.Columns.Clear()

        Me.DataGridView1.Columns.Add("CNPJCPF", "CNPJCPF")
        Me.DataGridView1.Columns("CNPJCPF").DataPropertyName = "CNPJCPF"

        Me.DataGridView1.Columns.Add("Produto", "Código do Produto")
        Me.DataGridView1.Columns("Produto").DataPropertyName = "Produto"

        Me.DataGridView1.Columns.Add("Descricao", "Descrição")
        Me.DataGridView1.Columns("Descricao").DataPropertyName = "Descricao"

    End Sub

    Private Sub CarregaGrid()

        Dim conexao As New OleDbConnection
        Dim cmd As New OleDbCommand
        Dim ds As New DataSet
        Dim da As New OleDbDataAdapter
        Dim sql As String

        conexao.ConnectionString = ConnectionStringDB
        cmd.Connection = conexao

        Try

            ' Clearing lets binding regenerate the columns from the query's fields.
            Me.DataGridView1.Columns.Clear()
            If conexao.State = ConnectionState.Closed Then
                conexao.Open()
            End If

            sql = "Select pp.cnpjcpf,"
            sql += " pp.Produto,"
            sql += " p.Descricao"
            ' The SQL Server hint (nolock) reads without waiting on locks.
            sql += " from ParticipanteProdutoFlagNaoPossuiReduc (nolock) pp "
            sql += " Left Join Produtos (nolock) p "
            sql += " ON p.Produto = pp.Produto "
            ' OleDb parameters are positional, so values bind to each ? in the order they are
            ' added; their names are ignored.
            sql += " Where pp.cnpjcpf = ?"

            cmd.CommandText = sql
            cmd.Parameters.Clear()
            ' A CNPJCPF of Nothing is sent as an empty string.
            cmd.Parameters.AddWithValue("@cnpjcpf", If(CNPJCPF, ""))
            ' Zero means the command waits with no time limit.
            cmd.CommandTimeout = 0
            da.SelectCommand = cmd
            da.Fill(ds, "Tabela")
            Me.DataGridView1.DataSource = ds
            Me.DataGridView1.DataMember = "Tabela"

            ' Only Produto is editable; Descricao is filled by the lookup in CellValidating.
            Me.DataGridView1.Columns("Produto").ReadOnly = False
            Me.DataGridView1.Columns("Produto").AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            Me.DataGridView1.Columns("Descricao").ReadOnly = True
            Me.DataGridView1.Columns("Descricao").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

            FormataDataGrid()

        Catch ex As OleDbException
            MsgBox("Mensagem do Banco de Dados: " + ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Finally
            ' Runs on success and on error. The filled DataSet stays bound after the connection
            ' closes.
            If conexao.State = ConnectionState.Open Then
                conexao.Close()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Saves by deleting all of the partner's rows and inserting every non-blank code in the grid.
    ''' The delete and inserts run in one transaction, so after an error nothing is changed. The
    ''' form closes even if an error occurs.
    ''' </summary>
    Private Sub btnRetornar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRetornar.Click

        ' If nothing was recorded yet, the current row's first two cells, cnpjcpf and Produto in
        ' column order, become the selection.
        If Not Me.DataGridView1.CurrentRow Is Nothing Then
            If SelecionadoCodigo.ToString.Trim = "" And SelecionadoDescricao.ToString.Trim = "" Then
                SelecionadoCodigo = Me.DataGridView1.CurrentRow.Cells(0).Value.ToString.Trim
                SelecionadoDescricao = Me.DataGridView1.CurrentRow.Cells(1).Value.ToString.Trim
            End If
        End If

        Dim conexao As New OleDbConnection
        Dim cmd As New OleDbCommand
        Dim ds As New DataSet
        Dim da As New OleDbDataAdapter
        Dim sql As String

        conexao.ConnectionString = ConnectionStringDB
        cmd.Connection = conexao

        Try
            If conexao.State = ConnectionState.Closed Then
                conexao.Open()
            End If

            ' Closing the connection without a commit rolls back the pending transaction.
            Dim trans As OleDbTransaction = conexao.BeginTransaction()
            cmd.Transaction = trans

            If Not Me.DataGridView1 Is Nothing Then
                ' Deleting first and then inserting makes the grid the full new set: rows removed
                ' in the grid vanish from the table.
                sql = "DELETE ParticipanteProdutoFlagNaoPossuiReduc"
                sql += " where cnpjcpf = ?"
                cmd.CommandText = sql
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@cnpjcpf", If(CNPJCPF, ""))
                cmd.ExecuteNonQuery()

                ' For grid codes "A1", "" and " B2 ", only "A1" and "B2" are inserted; blank or
                ' empty cells are skipped and values are trimmed. Descricao is not stored.
                For i As Integer = 0 To Me.DataGridView1.Rows.Count - 1
                    If Not Me.DataGridView1.Rows(i).Cells("Produto").Value Is Nothing Then
                        If Me.DataGridView1.Rows(i).Cells("Produto").Value.ToString.Trim.Length <> 0 Then

                            sql = "INSERT ParticipanteProdutoFlagNaoPossuiReduc ("
                            sql += " cnpjcpf,"
                            sql += " Produto "
                            sql += ") VALUES ("
                            sql += "?,"
                            sql += "?"
                            sql += ")"
                            cmd.CommandText = sql
                            cmd.Parameters.Clear()
                            cmd.Parameters.AddWithValue("@cnpjcpf", If(CNPJCPF, ""))
                            cmd.Parameters.AddWithValue("@produto", Me.DataGridView1.Rows(i).Cells("Produto").Value.ToString.Trim)
                            cmd.ExecuteNonQuery()

                        End If
                    End If
                Next
            End If

            ' Reached only if every statement succeeded; any exception skips it and goes to Catch.
            trans.Commit()

        Catch ex As OleDbException
            MsgBox("Mensagem do Banco de Dados: " + ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Finally
            If conexao.State = ConnectionState.Open Then
                conexao.Close()
            End If
        End Try

        Me.Close()
        ' Disposes the form right after closing it.
        Me.Dispose()

    End Sub

    ''' <summary>
    ''' One handler for row entry and cell clicks. Header clicks give RowIndex -1 and are ignored.
    ''' Cells 0 and 1 are cnpjcpf and Produto.
    ''' </summary>
    Private Sub DataGridView1_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.RowEnter, DataGridView1.CellClick, DataGridView1.CellContentClick
        If Not Carregando Then
            If e.RowIndex >= 0 Then
                SelecionadoCodigo = Me.DataGridView1.Rows(e.RowIndex).Cells(0).Value.ToString.Trim
                SelecionadoDescricao = Me.DataGridView1.Rows(e.RowIndex).Cells(1).Value.ToString.Trim
            End If
        End If
    End Sub

    ''' <summary>
    ''' Finds the first row after the selected one that has a cell containing the text. The search
    ''' does not wrap around. With row 2 selected it checks rows 3 onward. With nothing selected
    ''' it starts at row 0.
    ''' </summary>
    Private Sub btnProcurar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProcurar.Click

        Dim RowSelect As Integer = -1
        If Me.DataGridView1.SelectedRows.Count > 0 Then
            ' With several rows selected, the search starts after whichever row the collection
            ' lists first.
            RowSelect = Me.DataGridView1.SelectedRows(0).Index
        End If

        Dim s As String = Nothing

        If txtProcurar.Text <> String.Empty Then

            For Each r As DataGridViewRow In Me.DataGridView1.Rows

                If r.Index <= RowSelect Then
                    ' Jumps to the label before Next, skipping this row like Continue For.
                    GoTo fim
                End If

                For Each celula As DataGridViewCell In Me.DataGridView1.Rows(r.Index).Cells

                    ' Both sides are lowercased, then stripped, so typing "acao" finds "Ação".
                    s = TiraAcentos(celula.Value.ToString.Trim.ToLower)
                    If s.Contains(TiraAcentos(txtProcurar.Text.ToLower)) Then
                        Me.DataGridView1.ClearSelection()
                        Me.DataGridView1.Rows(celula.RowIndex).Selected = True
                        SelecionadoCodigo = Me.DataGridView1.Rows(celula.RowIndex).Cells(0).Value.ToString.Trim
                        SelecionadoDescricao = Me.DataGridView1.Rows(celula.RowIndex).Cells(1).Value.ToString.Trim
                        ' Scrolls so the match is the top visible row.
                        Me.DataGridView1.FirstDisplayedScrollingRowIndex = celula.RowIndex
                        Exit Sub
                    End If
                Next
fim:
            Next

        End If

    End Sub

    ''' <summary>
    ''' Lists only lowercase forms, so callers lowercase first. Apostrophes are removed too, so
    ''' "d'agua" becomes "dagua".
    ''' </summary>
    Private Function TiraAcentos(ByVal Texto As String) As String
        Texto = Texto.Replace("ç", "c")
        Texto = Texto.Replace("'", "")
        Texto = Texto.Replace("á", "a")
        Texto = Texto.Replace("é", "e")
        Texto = Texto.Replace("í", "i")
        Texto = Texto.Replace("ó", "o")
        Texto = Texto.Replace("ú", "u")
        Texto = Texto.Replace("ã", "a")
        Texto = Texto.Replace("õ", "o")
        Return Texto
    End Function

    ''' <summary>
    ''' Removes rows from the grid only. The table changes when btnRetornar saves.
    ''' </summary>
    Private Sub btnExcluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcluir.Click
        Try

            If Me.DataGridView1.SelectedRows.Count = 0 Then
                Exit Sub
            End If

            For Each dr As DataGridViewRow In Me.DataGridView1.SelectedRows

                Me.DataGridView1.Rows.RemoveAt(dr.Index)

            Next

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
        End Try
    End Sub

    Private Sub FormataDataGrid()

        If DataGridView1.Columns.Count = 0 Then
            Exit Sub
        End If

        ' Both branches give AllCells, so every column sizes to its contents. This replaces the
        ' DisplayedCells and Fill modes CarregaGrid sets just before calling here.
        For i As Integer = 0 To DataGridView1.ColumnCount - 1
            If i = DataGridView1.ColumnCount - 1 Then
                DataGridView1.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            Else
                DataGridView1.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            End If
        Next
        ' The column name lookup ignores case, so it finds both "cnpjcpf" from the query and
        ' "CNPJCPF" from CriaColunasDataGrid.
        Me.DataGridView1.Columns("cnpjcpf").Visible = False

        ' DBNull values show as blank, such as the description of a code the left join found no
        ' product for.
        Me.DataGridView1.DefaultCellStyle.NullValue = ""
        Me.DataGridView1.DefaultCellStyle.WrapMode = DataGridViewTriState.False

        ' Rows can then be added only through the BtnNovo handler and removed only through
        ' btnExcluir.
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeColumns = True
        Me.DataGridView1.AllowUserToResizeRows = False
        Dim estiloAlternado As New DataGridViewCellStyle()
        estiloAlternado.BackColor = Color.FromArgb(216, 228, 248)
        Me.DataGridView1.AlternatingRowsDefaultCellStyle = estiloAlternado
        Me.DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.RowHeadersVisible = True

    End Sub

    ''' <summary>
    ''' Checks a typed product code against Produtos before the cell accepts it, and copies the
    ''' product's description into the row.
    ''' </summary>
    Private Sub DataGridView1_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DataGridView1.CellValidating
        ' Runs only after a real edit, so moving between cells without typing triggers no query.
        If Not Me.DataGridView1.IsCurrentCellInEditMode Then
            Exit Sub
        End If

        Dim conexao As New OleDbConnection
        Dim cmd As New OleDbCommand
        Dim ds As New DataSet
        Dim da As New OleDbDataAdapter
        Dim sql As String

        conexao.ConnectionString = ConnectionStringDB
        cmd.Connection = conexao
        Try

            If conexao.State = ConnectionState.Closed Then
                conexao.Open()
            End If

            Dim nomeColuna As String = Me.DataGridView1.Columns(e.ColumnIndex).Name
            ' An empty code is accepted here; the save loop skips it.
            If nomeColuna = "Produto" And e.FormattedValue.ToString.Trim <> "" Then
                sql = "Select Descricao from Produtos (Nolock)"
                sql += " where Produto = ?"

                cmd.CommandText = sql
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@produto", e.FormattedValue.ToString.Trim)
                Dim dr As OleDbDataReader = cmd.ExecuteReader
                If dr.Read Then
                    Me.DataGridView1.Rows(e.RowIndex).Cells("Descricao").Value = dr.Item("Descricao").ToString.Trim
                Else
                    ' Cancelling keeps focus in the cell until a valid code is entered or the edit
                    ' is undone.
                    e.Cancel = True
                    MsgBox("Produto Informado não existe no cadastro de Produtos!", MsgBoxStyle.Critical, "MENSAGEM")
                    Exit Sub
                End If
                dr.Close()
            End If

        Catch ex As OleDbException
            MsgBox("Mensagem do Banco de Dados: " + ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Finally
            ' Also runs on the early Exit Sub after an unknown code, so the connection is closed
            ' on every path.
            If conexao.State = ConnectionState.Open Then
                conexao.Close()
            End If
        End Try
    End Sub

End Class
