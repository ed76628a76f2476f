' Moves the SPED inventory records H010 (item quantity and values) and H020 (ICMS detail) between
' a DataGridView and the database, and reads them back. Each method points the class-level DB
' connection at ConnectionStringSPED when it is not empty, or else at
' ConnectionStringCENTRALIZADOR. It then runs statements built in the shared SQL string through
' cmd and closes DB in Finally. The grid filled by ConsultaBuffer_Inventario exposes AnoPVA,
' MesPVA and the other column names that EfetivarH010_H020 reads, so the buffer query is meant to
' run before the grid is saved. Errors appear in a message box instead of being rethrown, and the
' Boolean methods report success through their return value.
Imports System.Data.OleDb
Imports System.Windows.Forms
Partial Public Class Inventario

    ''' <summary>
    ''' Replaces the H010 and H020 rows of one period with the grid contents. The period is this
    ''' CaixaEntrada plus the AnoPVA, MesPVA and MOT_INV values of the first grid row. Returns True
    ''' only after every row is written.
    ''' </summary>
    Function EfetivarH010_H020(Datagridview1 As DataGridView, Mes As String, Ano As String,
                              progressbar1 As ToolStripProgressBar) As Boolean
        ' Stays False if any exception is caught below, so callers can tell a partial or failed
        ' save from a complete one.
        EfetivarH010_H020 = False
        Try
            If ConnectionStringSPED <> "" Then
                DB.ConnectionString = ConnectionStringSPED
            Else
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
            End If
            If DB.State = ConnectionState.Closed Then DB.Open()
            progressbar1.Minimum = 0
            progressbar1.Value = 0
            ' One step per grid row, advanced at the end of each loop pass.
            progressbar1.Maximum = Datagridview1.Rows.Count
            progressbar1.Visible = True

            ' Reading Rows(0) throws on an empty grid, which the general handler reports, and the
            ' function then returns False before anything is deleted.
            Dim DtMovAno As String = Datagridview1.Rows(0).Cells("AnoPVA").Value.ToString.Trim()
            Dim DtMovMes As String = Datagridview1.Rows(0).Cells("MesPVA").Value.ToString.Trim()
            Dim MOT_INV As String = Datagridview1.Rows(0).Cells("MOT_INV").Value.ToString.Trim()

            ' Both tables are cleared for the period before inserting, so saving the same grid
            ' twice does not duplicate rows. The deletes are not undone by this method if a later
            ' insert fails.
            SQL = "delete H010"
            SQL += " where CaixaEntrada = " + Funcoes.aspas(Me.CaixaEntrada)
            SQL += " and Ano = " + Funcoes.aspas(DtMovAno)
            SQL += " and Mes = " + Funcoes.aspas(DtMovMes)
            SQL += " and MOT_INV = " & Funcoes.aspas(MOT_INV)
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            SQL = "delete H020"
            SQL += " where CaixaEntrada = " + Funcoes.aspas(Me.CaixaEntrada)
            SQL += " and Ano = " + Funcoes.aspas(DtMovAno)
            SQL += " and Mes = " + Funcoes.aspas(DtMovMes)
            SQL += " and MOT_INV = " & Funcoes.aspas(MOT_INV)
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            For I = 0 To Datagridview1.Rows.Count - 1

                DtMovAno = Datagridview1.Rows(I).Cells("AnoPVA").Value.ToString.Trim()
                DtMovMes = Datagridview1.Rows(I).Cells("MesPVA").Value.ToString.Trim()
                MOT_INV = Datagridview1.Rows(0).Cells("MOT_INV").Value.ToString.Trim()
                Dim Qtd As String = Datagridview1.Rows(I).Cells("Qtd").Value.ToString.Trim()
                ' Val only accepts a period as the decimal separator and stops at the first
                ' character it does not recognise, hence the Replace. For example, Val("1,5")
                ' gives 1 but Val("1.5") gives 1.5. The test also keeps the division below from
                ' dividing by zero.
                If Val(Qtd.Replace(",", ".")) > 0 Then

                    Dim VL_ITEM As String = Datagridview1.Rows(I).Cells("VL_ITEM").Value.ToString.Trim()
                    ' Unit value is item value divided by quantity, with six decimals. For
                    ' example, VL_ITEM "100,50" and Qtd "3" give 100.5 / 3 = 33.5, formatted by
                    ' Format in the current culture as 33.500000 (or 33,500000 where the comma is
                    ' the decimal separator).
                    Dim VL_UNIT As String = Format((Val(VL_ITEM.Replace(",", ".")) / Val(Qtd.Replace(",", "."))), "#0.000000")
                    SQL = "insert	H010 ("
                    SQL += "CaixaEntrada,"
                    SQL += "Ano,"
                    SQL += "Mes,"
                    SQL += "MOT_INV,"
                    SQL += "COD_ITEM,"
                    SQL += "UNID,"
                    SQL += "QTD,"
                    SQL += "VL_UNIT,"
                    SQL += "VL_ITEM,"
                    SQL += "IND_PROP,"
                    SQL += "COD_PART,"
                    SQL += "TXT_COMPL,"
                    SQL += "COD_CTA,"
                    SQL += "VL_ITEM_IR"
                    SQL += ") values ("
                    SQL += Funcoes.aspas(Me.CaixaEntrada) & ","
                    SQL += Funcoes.aspas(Datagridview1.Rows(I).Cells("AnoPVA").Value.ToString.Trim()) & ","
                    SQL += Funcoes.aspas(Datagridview1.Rows(I).Cells("MesPVA").Value.ToString.Trim()) & ","
                    SQL += Funcoes.aspas(Datagridview1.Rows(I).Cells("MOT_INV").Value.ToString.Trim()) & ","
                    SQL += Funcoes.aspas(Datagridview1.Rows(I).Cells("COD_ITEM").Value.ToString.Trim()) & ","
                    SQL += Funcoes.aspas(Datagridview1.Rows(I).Cells("UNID").Value.ToString.Trim()) & ","
                    SQL += Funcoes.SQLDecimal(Qtd) & ","
                    SQL += Funcoes.SQLDecimal(VL_UNIT) & ","
                    SQL += Funcoes.SQLDecimal(VL_ITEM) & ","
                    SQL += Funcoes.aspas(Datagridview1.Rows(I).Cells("IND_PROP").Value.ToString.Trim()) & ","
                    SQL += Funcoes.aspas(Datagridview1.Rows(I).Cells("COD_PART").Value.ToString.Trim()) & ","
                    SQL += Funcoes.aspas(Datagridview1.Rows(I).Cells("TXT_COMPL").Value.ToString.Trim()) & ","
                    SQL += Funcoes.aspas(Datagridview1.Rows(I).Cells("COD_CTA").Value.ToString.Trim()) & ","
                    SQL += Funcoes.SQLDecimal(Datagridview1.Rows(I).Cells("VL_ITEM_IR").Value.ToString.Trim()) & ")"
                    cmd.CommandText = SQL
                    cmd.ExecuteNonQuery()
                End If


                ' The H020 row is inserted for every grid row, including rows whose quantity
                ' skipped the H010 insert above.
                SQL = "insert	H020 ("
                SQL += "CaixaEntrada,"
                SQL += "Ano,"
                SQL += "Mes,"
                SQL += "MOT_INV,"
                SQL += "COD_ITEM,"
                SQL += "CST_ICMS,"
                SQL += "BC_ICMS,"
                SQL += "VL_ICMS"
                SQL += ") values ("
                SQL += Funcoes.aspas(Me.CaixaEntrada) & ","
                SQL += Funcoes.aspas(Datagridview1.Rows(I).Cells("AnoPVA").Value.ToString.Trim()) & ","
                SQL += Funcoes.aspas(Datagridview1.Rows(I).Cells("MesPVA").Value.ToString.Trim()) & ","
                SQL += Funcoes.aspas(Datagridview1.Rows(I).Cells("MOT_INV").Value.ToString.Trim()) & ","
                SQL += Funcoes.aspas(Datagridview1.Rows(I).Cells("COD_ITEM").Value.ToString.Trim()) & ","
                SQL += Funcoes.aspas(Datagridview1.Rows(I).Cells("CST_ICMS").Value.ToString.Trim()) & ","
                SQL += Funcoes.SQLDecimal(Datagridview1.Rows(I).Cells("BC_ICMS").Value.ToString.Trim()) & ","
                SQL += Funcoes.SQLDecimal(Datagridview1.Rows(I).Cells("VL_ICMS").Value.ToString.Trim()) & ")"
                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()
                progressbar1.Value = progressbar1.Value + 1
                ' Lets the form repaint the progress bar and stay responsive during a long loop.
                Application.DoEvents()
            Next

            EfetivarH010_H020 = True
        Catch ex As OleDbException
            ' The database error is shown and the function returns False, while Finally still
            ' closes the connection.
            MsgBox("Mensagem do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

    End Function

    ''' <summary>
    ''' Loads the staged Buffer_Inventario rows for one CaixaEntrada, year, month and MOT_INV into
    ''' the grid, binding it to the "Tabela" table of the shared DataSet.
    ''' </summary>
    Sub ConsultaBuffer_Inventario(ByRef DataGridView1 As DataGridView, Mes As String, Ano As String, MOT_INV As String, FiltroDesc As String)
        Try
            If ConnectionStringSPED <> "" Then
                DB.ConnectionString = ConnectionStringSPED
            Else
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
            End If
            If DB.State = ConnectionState.Closed Then DB.Open()
            ' Removes the old columns so the grid rebuilds its columns from the newly bound table.
            DataGridView1.Columns.Clear()
            ' Ano and Mes are aliased to AnoPVA and MesPVA because EfetivarH010_H020 reads those
            ' column names from the grid.
            SQL = "select Ano       AnoPVA,"
            SQL += " Mes       MesPVA,"
            SQL += " CaixaEntrada,"
            SQL += " MOT_INV,"
            SQL += " COD_ITEM,"
            SQL += " UNID,"
            SQL += " QTD,"
            SQL += " VL_UNIT,"
            SQL += " VL_ITEM,"
            SQL += " IND_PROP,"
            SQL += " COD_PART,"
            SQL += " TXT_COMPL,"
            SQL += " COD_CTA,"
            SQL += " VL_ITEM_IR,"
            SQL += " CST_ICMS,"
            SQL += " BC_ICMS,"
            SQL += " VL_ICMS,"

            SQL += " VL_ICMS_OP,"
            SQL += " VL_BC_ICMS_ST,"
            SQL += " VL_ICMS_ST,"
            SQL += " VL_FCP"

            ' NOLOCK is a SQL Server table hint that reads without taking shared locks.
            SQL += " from	Buffer_Inventario h (nolock) "
            SQL += " Where h.CaixaEntrada = " + Funcoes.aspas(Me.CaixaEntrada)
            SQL += " and h.Ano = " + Funcoes.aspas(Ano)
            SQL += " and h.Mes = " + Funcoes.aspas(Mes)
            SQL += " and h.MOT_INV = " + Funcoes.aspas(MOT_INV)
            cmd.CommandText = SQL
            dtAdapter.SelectCommand = cmd
            ' DataAdapter.Fill adds rows to an existing "Tabela" table in DataSet instead of
            ' replacing it.
            dtAdapter.Fill(DataSet, "Tabela")
            DataGridView1.DataSource = DataSet
            DataGridView1.DataMember = "Tabela"
        Catch ex As OleDbException
            MsgBox("Mensagem do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub
        Catch ex As Exception
            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Sub


    ''' <summary>
    ''' Shows the saved inventory of a period by joining H010, H020 and Produtos. FiltroDesc
    ''' optionally narrows the result by the start of the product description.
    ''' </summary>
    Sub ConsultaInventarioH010_H020(ByRef DataGridView1 As DataGridView, Mes As String, Ano As String, MOT_INV As String,
                          FiltroDesc As String)
        Try
            If ConnectionStringSPED <> "" Then
                DB.ConnectionString = ConnectionStringSPED
            Else
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
            End If
            If DB.State = ConnectionState.Closed Then DB.Open()
            DataGridView1.Columns.Clear()
            SQL = "select h1.Ano       AnoPVA,"
            SQL += " h1.Mes       MesPVA,"
            SQL += " h1.CaixaEntrada,"
            SQL += " h1.MOT_INV,"
            SQL += " h1.COD_ITEM,"
            SQL += " UNID,"
            SQL += " QTD,"
            SQL += " VL_UNIT,"
            SQL += " VL_ITEM,"
            SQL += " IND_PROP,"
            SQL += " COD_PART,"
            SQL += " TXT_COMPL,"
            SQL += " COD_CTA,"
            SQL += " VL_ITEM_IR,"
            SQL += " CST_ICMS,"
            SQL += " BC_ICMS,"
            SQL += " VL_ICMS"

            ' These are inner joins, so an item appears only if it has an H010 row, a matching
            ' H020 row on all five keys, and a Produtos row. Items whose quantity was not positive
            ' when saved have no H010 row, so they are left out.
            SQL += " from	H010 h1  (nolock), Produtos p (nolock), H020  h2 (nolock)"
            SQL += " where	h1.COD_ITEM = p.Produto"
            SQL += " and p.cnpjcpfMandatorio = '99999999999999'"
            SQL += " and h1.CaixaEntrada = h2.CaixaEntrada"
            SQL += " and h1.Ano = h2.Ano"
            SQL += " and h1.Mes = h2.Mes"
            SQL += " and h1.MOT_INV = h2.MOT_INV"
            SQL += " and h1.COD_ITEM = h2.COD_ITEM"

            SQL += " and h1.CaixaEntrada = " + Funcoes.aspas(Me.CaixaEntrada)
            SQL += " and h1.Ano = " + Funcoes.aspas(Ano)
            SQL += " and h1.Mes = " + Funcoes.aspas(Mes)
            SQL += " and h1.MOT_INV = " + Funcoes.aspas(MOT_INV)
            ' The filter is a prefix match with single quotes doubled. For example, D'agua becomes
            ' Like 'D''agua%'.
            If FiltroDesc.Trim.Length <> 0 Then
                SQL += "and   p.Descricao	Like '" & FiltroDesc.Replace("'", "''") & "%'"
            End If
            cmd.CommandText = SQL
            dtAdapter.SelectCommand = cmd
            dtAdapter.Fill(DataSet, "Tabela")
            DataGridView1.DataSource = DataSet
            DataGridView1.DataMember = "Tabela"
        Catch ex As OleDbException
            MsgBox("Mensagem do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub
        Catch ex As Exception
            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Exit Sub
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Sub


    ''' <summary>
    ''' Deletes inventory rows from the table named by Tipo for one period. When Geral is False, it
    ''' deletes one item for each selected grid row, keyed by that row's COD_ITEM. When Geral is
    ''' True, it deletes the whole period.
    ''' </summary>
    Function Excluir(ByRef DataGridView1 As DataGridView, CaixaEntrada As String, Ano As String, Mes As String,
                        MOT_INV As String, Tipo As String, Geral As Boolean) As Boolean
        Excluir = False
        Try
            If ConnectionStringSPED <> "" Then
                DB.ConnectionString = ConnectionStringSPED
            Else
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
            End If
            If DB.State = ConnectionState.Closed Then DB.Open()

            If Geral = False Then
                ' With no rows selected the loop does nothing, and the function still returns
                ' True.
                For I = 0 To DataGridView1.SelectedRows.Count - 1
                    ' Tipo is wrapped by NomeTabela, so it is used as a bracketed identifier.
                    SQL = " DELETE FROM " & NomeTabela(Tipo)
                    SQL += " where CaixaEntrada = " + Funcoes.aspas(CaixaEntrada)
                    SQL += " AND Ano = " + Funcoes.aspas(Ano)
                    SQL += " AND Mes = " + Funcoes.aspas(Mes)
                    SQL += " AND MOT_INV = " + Funcoes.aspas(MOT_INV)
                    SQL += " AND COD_ITEM = " + Funcoes.aspas(DataGridView1.SelectedRows(I).Cells("COD_ITEM").Value.ToString.Trim())
                    cmd.CommandText = SQL
                    ' A CommandTimeout of 0 makes the command wait with no time limit.
                    cmd.CommandTimeout = 0
                    cmd.ExecuteNonQuery()
                Next
            Else
                SQL = " DELETE FROM " & NomeTabela(Tipo)
                SQL += " where CaixaEntrada = " + Funcoes.aspas(CaixaEntrada)
                SQL += " AND Ano = " + Funcoes.aspas(Ano)
                SQL += " AND Mes = " + Funcoes.aspas(Mes)
                SQL += " AND MOT_INV = " + Funcoes.aspas(MOT_INV)
                cmd.CommandText = SQL
                cmd.CommandTimeout = 0
                cmd.ExecuteNonQuery()
            End If
            Excluir = True
        Catch ex As OleDbException
            MsgBox("Mensagem do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

    End Function

    ''' <summary>
    ''' Wraps a table name in square brackets after trimming it, and doubles any closing bracket
    ''' inside it. For example, " H010 " gives [H010] and a]b gives [a]]b].
    ''' </summary>
    Private Shared Function NomeTabela(nome As String) As String
        Return "[" & nome.Trim().Replace("]", "]]") & "]"
    End Function

    ''' <summary>
    ''' Clears both H010 and H020 for one period with a single command.
    ''' </summary>
    Function ExcluirH010H020(ByRef DataGridView1 As DataGridView, CaixaEntrada As String, Ano As String, Mes As String,
                            MOT_INV As String) As Boolean
        ExcluirH010H020 = False
        Try
            If ConnectionStringSPED <> "" Then
                DB.ConnectionString = ConnectionStringSPED
            Else
                DB.ConnectionString = ConnectionStringCENTRALIZADOR
            End If
            If DB.State = ConnectionState.Closed Then DB.Open()
            SQL = " DELETE FROM H010"
            SQL += " where CaixaEntrada = " + Funcoes.aspas(CaixaEntrada)
            SQL += " AND Ano = " + Funcoes.aspas(Ano)
            SQL += " AND Mes = " + Funcoes.aspas(Mes)
            SQL += " AND MOT_INV = " + Funcoes.aspas(MOT_INV)
            ' The two DELETE statements are sent as one batch in one command text, separated by a
            ' line break.
            SQL += vbCrLf
            SQL += " DELETE FROM H020"
            SQL += " where CaixaEntrada = " + Funcoes.aspas(CaixaEntrada)
            SQL += " AND Ano = " + Funcoes.aspas(Ano)
            SQL += " AND Mes = " + Funcoes.aspas(Mes)
            SQL += " AND MOT_INV = " + Funcoes.aspas(MOT_INV)
            cmd.CommandText = SQL
            cmd.CommandTimeout = 0
            cmd.ExecuteNonQuery()

            ExcluirH010H020 = True
        Catch ex As OleDbException
            MsgBox("Mensagem do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

    End Function

End Class
