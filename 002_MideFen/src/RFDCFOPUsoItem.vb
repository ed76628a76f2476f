''' <summary>
''' A form for maintaining the RFDCFOPUsoItem table in the centralizer database, which links a CFOP
''' key to a UsoItem code from 1 to 7, and for copying that table into selected child bases. On Load
''' it fills the CFOP combo and builds the list of child bases from the class-level DataSet table
''' "TabelaBasesSPED". Refresh binds the table to the grid. Selecting a grid row fills the inputs.
''' Save inserts or updates one row and reloads the grid, and when the checkbox is ticked it copies
''' every grid row into each selected base. Every handler shares one connection and command, opening
''' them per block and closing them in Finally.
''' </summary>
Public Class RFDCFOPUsoItem
    Dim Funcoes As New TORROREXMonitorFuncoes
    Dim objTran As OleDb.OleDbTransaction

    ''' <summary>
    ''' The caller sets these public fields before the form loads, because Load reads the connection
    ''' strings, CaixaEntrada, CaixaEntradaBaseRelacionaProduto and UsuarioLogin. A selected base
    ''' whose code equals IDCentralizador is skipped when rows are copied to child bases.
    ''' </summary>
    Public IDCentralizador As String = ""
    Public CaixaEntrada As String = ""
    Public MySettingsConnectionStringMYGASGER As String = ""
    Public MySettingsConnectionStringCENTRALIZADOR As String = ""
    Public CaixaEntradaBaseRelacionaProduto As String = ""
    Public UsuarioLogin As String = ""
    ''' <summary>
    ''' One connection and one command are reused by every handler. Each block sets the connection
    ''' string again, opens the connection only if it is closed, and closes it in Finally, so no
    ''' handler leaves it open.
    ''' </summary>
    Private DB As New OleDb.OleDbConnection
    Private cmd As New OleDb.OleDbCommand
    ''' <summary>
    ''' Load fills this with table "TabelaBasesSPED", and the copy loops in Save and Excluir look
    ''' bases up in it. btnRefresh declares its own local DataSet, so grid data is never stored
    ''' here.
    ''' </summary>
    Dim DataSet As New DataSet


    ''' <summary>
    ''' This runs on LostFocus, not on TextChanged. Val reads only the leading number, so text with
    ''' no leading digits gives 0 and is rejected. Only a single digit 1 to 7 is accepted.
    ''' </summary>
    Private Sub TextBox2_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtUsoItem.LostFocus
        If txtUsoItem.Text <> "" Then
            If txtUsoItem.Text.Trim.Length <> 1 Or Val(txtUsoItem.Text.Trim) <= 0 Or Val(txtUsoItem.Text.Trim) > 7 Then
                MsgBox("UsoItem Inválido.", MsgBoxStyle.Exclamation, "ERRO")
                txtUsoItem.Text = ""
                Return
            End If

            ' The label is cleared first so that only the description of the value just accepted
            ' is shown.
            lblDescUsoItem.Text = ""
            Select Case Val(txtUsoItem.Text.Trim)
                Case 1
                    lblDescUsoItem.Text = "1-Revenda"
                Case 2
                    lblDescUsoItem.Text = "2-Industrialização"
                Case 3
                    lblDescUsoItem.Text = "3-Uso e Consumo"
                Case 4
                    lblDescUsoItem.Text = "4-Ativo"
                Case 5
                    lblDescUsoItem.Text = "5-Outros"
                Case 6
                    lblDescUsoItem.Text = "6-Formulação Dir."
                Case 7
                    lblDescUsoItem.Text = "7-Uso e Consumo Sem Cred. PIS/Cofins"
            End Select
        End If

    End Sub

    Private Sub btnSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalvar.Click
        Dim Comando As String = ""
        Dim CaixaEntrada As String
        Dim NomeServidor As String
        Dim FlagErro As Boolean

        ' Both inputs are needed because the insert and update write the CFOP key and the UsoItem
        ' together.
        If cmbCFOP.Text.Trim = "" Or txtUsoItem.Text.Trim = "" Then
            MsgBox("Informe o CFOP e o UsoItem.", MsgBoxStyle.Exclamation, "ERRO")
            Return
        End If

        If MsgBox("Deseja Salvar os Dados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then Return

        Try

            DB.ConnectionString = MySettingsConnectionStringCENTRALIZADOR
            cmd.Connection = DB
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            Comando = " SELECT count(*) from RFDCFOPUsoItem "
            ' Only the first four characters of the combo text are used as the key. For example,
            ' text "5102 - Venda" gives "5102". The same Mid expression is used in the insert and
            ' the update below, so both address the same row.
            Comando = Comando & " WHERE CFOP = " & Funcoes.aspas(Mid(cmbCFOP.Text.Trim, 1, 4))
            cmd.CommandText = Comando
            ' A count of zero means no row has this CFOP, so one is inserted. Otherwise the
            ' existing row is updated, which keeps one row per CFOP.
            If Val(cmd.ExecuteScalar) = 0 Then
                Comando = "INSERT INTO RFDCFOPUsoItem ("
                Comando = Comando & " CFOP, UsoItem, Usuario, DataAlteracao "
                Comando = Comando & " ) VALUES ("
                Comando = Comando & Funcoes.aspas(Mid(cmbCFOP.Text.Trim, 1, 4)) & ","
                Comando = Comando & Funcoes.aspas(txtUsoItem.Text.Trim) & ","
                Comando = Comando & Funcoes.aspas(UsuarioLogin.Trim) & ","
                ' The change date comes from the database server's clock, not from this machine.
                Comando = Comando & "GETDATE())"
            Else
                Comando = "UPDATE RFDCFOPUsoItem "
                Comando = Comando & " SET UsoItem = " & Funcoes.aspas(txtUsoItem.Text.Trim) & ","
                Comando = Comando & " Usuario = " & Funcoes.aspas(UsuarioLogin.Trim) & ","
                Comando = Comando & " DataAlteracao = getdate()"
                Comando = Comando & " WHERE CFOP = " & Funcoes.aspas(Mid(cmbCFOP.Text.Trim, 1, 4))
            End If
            cmd.CommandText = Comando
            cmd.ExecuteNonQuery()

            ' The inputs are cleared only after the write succeeds. On an exception the Catch
            ' returns, which also skips the refresh and the copy below.
            cmbCFOP.SelectedIndex = -1
            txtUsoItem.Text = ""
            lblDescUsoItem.Text = ""

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Return
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try

        ' Reloading the grid first means the copy below sends the grid's current rows, including
        ' the one just saved.
        btnRefresh_Click(sender, e)

        If chkRefletirSalvar.Checked Then
            Try
                DB.ConnectionString = MySettingsConnectionStringCENTRALIZADOR
                cmd.Connection = DB
                If DB.State = ConnectionState.Closed Then
                    DB.Open()
                End If
                For i As Integer = 0 To lstCaixasEntrada.SelectedItems.Count - 1
                    ' List items hold the padded name, then "-", then the base code, so the last
                    ' piece after splitting on "-" is the code, even when the name itself contains
                    ' dashes. Trim removes the padding added in Load.
                    CaixaEntrada = lstCaixasEntrada.SelectedItems(i).ToString().Split("-"c)(lstCaixasEntrada.SelectedItems(i).ToString.Split("-"c).Length - 1).Trim
                    If CaixaEntrada <> IDCentralizador Then
                        ' The base is looked up by code in TabelaBasesSPED. If no row matches,
                        ' index (0) throws, and the Catch below reports the error and stops the
                        ' remaining bases.
                        NomeServidor = Funcoes.RetornaNomeInstanciaServidorLocalRemoto(DataSet.Tables("TabelaBasesSPED").Select("CaixaEntrada = " & CaixaEntrada)(0).Item("ServidorLocalRemoto").ToString.Trim)
                        ' Every grid row is written to the base through a [base].dbo name on the
                        ' centralizer connection, so that database must be reachable from the same
                        ' server.
                        For Local As Integer = 0 To dtg.Rows.Count - 1
                            FlagErro = False
                            ' Deleting before inserting leaves exactly one row per CFOP in the
                            ' child base. The insert copies the grid's own UsoItem, user and date
                            ' rather than current values.
                            Comando = "DELETE from [" & CaixaEntrada & "].dbo.RFDCFOPUsoItem "
                            Comando += " Where CFOP = " & Funcoes.aspas(dtg.Rows(Local).Cells("CFOP").Value.ToString.Trim)
                            cmd.CommandText = Comando
                            cmd.ExecuteNonQuery()

                            Comando = "INSERT INTO [" & CaixaEntrada & "].dbo.RFDCFOPUsoItem ("
                            Comando = Comando & " CFOP, UsoItem, Usuario, DataAlteracao "
                            Comando = Comando & " ) VALUES ("
                            Comando = Comando & Funcoes.aspas(dtg.Rows(Local).Cells("CFOP").Value.ToString.Trim) & ","
                            Comando = Comando & Funcoes.aspas(dtg.Rows(Local).Cells("UsoItem").Value.ToString.Trim) & ","
                            Comando = Comando & Funcoes.aspas(dtg.Rows(Local).Cells("Usuario").Value.ToString.Trim) & ","
                            Comando += Funcoes.SQLDate(dtg.Rows(Local).Cells("DataAlteracao").Value.ToString.Trim, "S", "SMALLDATETIME") & ")"
                            cmd.CommandText = Comando
                            cmd.ExecuteNonQuery()

                        Next Local
                    End If
                Next i

                ' This message appears only after every selected base is done. If a base fails
                ' partway, no transaction wraps the commands, so the deletes and inserts already
                ' run stay applied.
                MsgBox("Salvo com sucesso!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
                Return
            Finally
                If DB.State = ConnectionState.Open Then
                    DB.Close()
                End If
            End Try
        End If

    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        Dim Comando As String = ""

        Dim Adapter As New OleDb.OleDbDataAdapter
        Dim DataSet As New DataSet

        Try

            DB.ConnectionString = MySettingsConnectionStringCENTRALIZADOR
            cmd.Connection = DB
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If


            ' All columns are loaded, and the copy in Save and the delete read the CFOP, UsoItem,
            ' Usuario and DataAlteracao columns by name from the grid.
            Comando = " SELECT * from RFDCFOPUsoItem "
            cmd.CommandText = Comando
            Adapter.SelectCommand = cmd
            DataSet.Clear()
            Adapter.Fill(DataSet, "UsoItemCFOP")

            ' The grid is bound to the local DataSet through the table name "UsoItemCFOP" given to
            ' Fill.
            dtg.DataSource = DataSet
            dtg.DataMember = "UsoItemCFOP"
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Return
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try

        ' Formatting runs after binding because the columns exist only once the grid has a data
        ' source. The Return in Catch skips it when loading fails.
        FormataDataGrid()
    End Sub

    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Close()
    End Sub

    Private Sub RFDCFOPUsoItem_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        'CFOP
        Dim CriaEvento As DateTime

        Funcoes.CriaComboCFOP(cmbCFOP, "", False, MySettingsConnectionStringCENTRALIZADOR)
        ' No CFOP is preselected, so Save asks for one until the user picks it.
        cmbCFOP.SelectedIndex = -1

        Dim VetArray() As String
        Dim Caixas As String
        Dim Caixas_Temp As String

        lstCaixasEntrada.Items.Clear()

        'LISTA DE MINHAS BASES FILHAS
        Funcoes.PopulaTabelaCentralizadoresBasesFilhas(MySettingsConnectionStringMYGASGER, Me.CaixaEntrada, Me.CaixaEntradaBaseRelacionaProduto, DataSet, CDate("2010-12-31"), CriaEvento, UsuarioLogin)
        'LISTA DE BASES CONTROLADAS DE CENTRALIZADOR RENRIREX E FILIAIS INCONTROLADAS
        If Funcoes.LstCentralizadoresRenrirex("N", Nothing, MySettingsConnectionStringMYGASGER).IndexOf(Me.CaixaEntrada) >= 0 Then
            ' Caixas is a comma-separated list of base codes, which is split below.
            Caixas = Funcoes.LstCaixaEntradaDORMENIAFilhosRenrirex(MySettingsConnectionStringMYGASGER)

            ' This empties the tables filled above, so the list box then shows only what
            ' PopulaTabelaBasesDormenia fills.
            DataSet.Clear()
            Caixas_Temp = ""

            VetArray = Caixas.Trim.Split(","c)
            For linha = 0 To VetArray.Length - 1
                ' Only entries whose characters 9 to 12 are "0001" are kept, each quoted and
                ' followed by a comma.
                If Mid(VetArray(linha).ToString.Trim, 9, 4) = "0001" Then
                    Caixas_Temp += Funcoes.aspas(VetArray(linha).ToString.Trim) & ","
                End If
            Next
            ' This drops the trailing comma. If no entry matched, no bases are loaded.
            If Caixas_Temp.Length > 0 Then
                Caixas_Temp = Mid(Caixas_Temp, 1, Caixas_Temp.Length - 1)

                Funcoes.PopulaTabelaBasesDormenia(MySettingsConnectionStringMYGASGER, Caixas_Temp, DataSet)
            End If
        End If

        ' Each row of TabelaBasesSPED becomes one list entry, whether it was filled by the first
        ' load or by PopulaTabelaBasesDormenia.
        For lin As Integer = 0 To DataSet.Tables("TabelaBasesSPED").Rows.Count - 1
            ' The name is padded and cut to 40 characters and the code to 20, so every entry has
            ' the same layout: 40 characters, "-", then 20. Save and Excluir rely on this layout
            ' when they split on "-" and trim.
            lstCaixasEntrada.Items.Add(Mid(DataSet.Tables("TabelaBasesSPED").Rows(lin).Item("Nome").ToString + Space(40), 1, 40) & "-" & Mid(DataSet.Tables("TabelaBasesSPED").Rows(lin).Item("CaixaEntrada").ToString & Space(20), 1, 20))
        Next
        If lstCaixasEntrada.Items.Count <> 0 Then
            chkRefletirSalvar.Checked = True
        Else
            chkRefletirSalvar.Checked = False
        End If
        ' Whatever the count above, the checkbox ends unchecked, so copying to child bases happens
        ' only after the user ticks it.
        chkRefletirSalvar.Checked = False
    End Sub
   
    Private Sub FormataDataGrid()

        ' Every column is made read-only and sized to its displayed cells, so values change only
        ' through the inputs and Save.
        For nlin = 0 To dtg.ColumnCount - 1
            If nlin = dtg.ColumnCount - 1 Then
                dtg.Columns(nlin).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                dtg.Columns(nlin).ReadOnly = True
            Else
                dtg.Columns(nlin).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                dtg.Columns(nlin).ReadOnly = True
            End If
        Next

        dtg.DefaultCellStyle.WrapMode = DataGridViewTriState.False
        ' Adding and deleting rows in the grid is turned off. Rows are removed only through
        ' btnExcluir, which deletes them from the database and reloads the grid.
        dtg.AllowUserToAddRows = False
        dtg.AllowUserToDeleteRows = False
        dtg.AllowUserToResizeColumns = True
        dtg.AllowUserToResizeRows = False

        Dim style As DataGridViewCellStyle

        style = New DataGridViewCellStyle

        style.BackColor = Color.FromArgb(216, 228, 248)
        dtg.AlternatingRowsDefaultCellStyle = style
        ' Selecting several full rows lets btnExcluir delete several CFOPs in one pass, since it
        ' walks SelectedRows.
        dtg.MultiSelect = True
        dtg.ReadOnly = False
        dtg.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        dtg.RowHeadersVisible = True

    End Sub

    Private Sub btnExcluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcluir.Click
        Dim Comando As String = ""
        Dim FlagErro As Boolean
        Dim CaixaEntrada As String
        Dim NomeServidor As String

        If MsgBox("Deseja Salvar os Dados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then Return

        Try

            DB.ConnectionString = MySettingsConnectionStringCENTRALIZADOR
            cmd.Connection = DB
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            ' Each selected row's CFOP is deleted from the centralizer table, and the grid is
            ' reloaded afterwards. Deleting a CFOP that is already gone affects no rows and raises
            ' no error.
            For Local As Integer = 0 To dtg.SelectedRows.Count - 1
                FlagErro = False
                Comando = "DELETE from RFDCFOPUsoItem "
                Comando += " Where CFOP = " & Funcoes.aspas(dtg.SelectedRows(Local).Cells("CFOP").Value.ToString.Trim)
                cmd.CommandText = Comando
                cmd.ExecuteNonQuery()

            Next Local

            cmbCFOP.SelectedIndex = -1
            txtUsoItem.Text = ""
            lblDescUsoItem.Text = ""

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Return
        Finally
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try


        btnRefresh_Click(sender, e)

        If chkRefletirSalvar.Checked Then
            Try
                DB.ConnectionString = MySettingsConnectionStringCENTRALIZADOR
                cmd.Connection = DB
                If DB.State = ConnectionState.Closed Then
                    DB.Open()
                End If
                For i As Integer = 0 To lstCaixasEntrada.SelectedItems.Count - 1
                    CaixaEntrada = lstCaixasEntrada.SelectedItems(i).ToString().Split("-"c)(lstCaixasEntrada.SelectedItems(i).ToString.Split("-"c).Length - 1).Trim
                    If CaixaEntrada <> IDCentralizador Then
                        ' As in Save, a selected base that has no row in TabelaBasesSPED makes
                        ' index (0) throw, and the Catch reports it.
                        NomeServidor = Funcoes.RetornaNomeInstanciaServidorLocalRemoto(DataSet.Tables("TabelaBasesSPED").Select("CaixaEntrada = " & CaixaEntrada)(0).Item("ServidorLocalRemoto").ToString.Trim)
                    End If
                Next i

                MsgBox("Salvo com sucesso!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
                Return
            Finally
                If DB.State = ConnectionState.Open Then
                    DB.Close()
                End If
            End Try
        End If
    End Sub

    Private Sub dtg_SelectionChanged(sender As Object, e As System.EventArgs) Handles dtg.SelectionChanged
        If dtg.SelectedRows.Count > 0 Then
            ' Only the first selected row fills the inputs, even when several rows are selected.
            txtUsoItem.Text = dtg.SelectedRows(0).Cells("UsoItem").Value
            For l As Integer = 0 To cmbCFOP.Items.Count - 1
                ' Items are compared late-bound through getvalue against the row's trimmed CFOP.
                ' The first match sets the combo, and so the key used by Save. If nothing matches,
                ' the previous selection stays.
                If cmbCFOP.Items(l).getvalue = dtg.SelectedRows(0).Cells("CFOP").Value.ToString.Trim Then
                    cmbCFOP.SelectedIndex = l
                    Exit For
                End If
            Next
        End If
    End Sub

End Class
