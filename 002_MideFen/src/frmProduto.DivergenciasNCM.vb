' Event handlers for the product form: a cross-database product comparison, a tax-rate lookup for
' the chosen NCM chapter and item, a forward search in the product grid, and buttons that open
' related dialogs. Choosing an inbox first resolves that inbox's server and database name through
' DescobreConexaoSPEDCaixaEntrada against the central database. It then lists the products found
' there that are missing from the Produtos table of the current SPED connection. The launcher
' buttons each ask Seguranca whether the clicked button is allowed, then copy this form's
' connection strings and settings fields into a new modal form. Shared state lives in the form's
' fields, such as ConnectionStringSPEDOrigem and NomeDatabaseSPEDOrigem, which the inbox lookup
' fills before the product query reads them.
Imports System.Data.OleDb

Partial Public Class frmProduto
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills dtgProdutos with the rows of the selected inbox's Produtos table that have no matching
    ''' row in the Produtos table of the database that ConnectionStringSPED opens. Both tables are
    ''' read through that single connection.
    ''' </summary>
    Private Sub cmbCaixaEntrada_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCaixaEntrada.SelectedIndexChanged

        Dim oConnect As OleDbConnection
        Dim oCommand As OleDbCommand
        Dim oDs As DataSet
        Dim oDa As OleDbDataAdapter
        Dim cAuxSQL As String
        Dim CaixaEntrada As String
        Dim IPServidorSPED As String

        oConnect = New OleDbConnection
        oCommand = New OleDbCommand
        oDs = New DataSet

        ' The inbox code is the second piece of the combo text split on "-". For example, "Loja
        ' 1-0042" gives "0042", and "A-B-C" gives "B". Text with no hyphen has no second piece, so
        ' this indexing throws before the Try below is reached.
        CaixaEntrada = Me.cmbCaixaEntrada.Text.Split("-")(1)

        IPServidorSPED = ""
        ' The lookup writes NomeDatabaseSPEDOrigem by reference. When it fails, it has already
        ' shown its own message and returns an empty string, so the form closes without a second
        ' message.
        ConnectionStringSPEDOrigem = DescobreConexaoSPEDCaixaEntrada(IPServidorSPED, NomeDatabaseSPEDOrigem, CaixaEntrada, MySettingsIDCentralizador)
        If Me.ConnectionStringSPEDOrigem.Length = 0 Then
            Me.Close()
            Exit Sub
        End If

        oCommand.Connection = oConnect

        Try

            ' The connection opened here is the current SPED database, not the origin one. The
            ' origin database is reached by name inside the query text.
            oConnect.ConnectionString = Me.ConnectionStringSPED
            If oConnect.State = ConnectionState.Closed Then
                oConnect.Open()
            End If

            'Monta o Select principal para carregar a Grid
            cAuxSQL = "SELECT Produto,"
            cAuxSQL = cAuxSQL & "CB,"
            cAuxSQL = cAuxSQL & "Descricao = CONVERT(VARCHAR(120), Descricao),"
            cAuxSQL = cAuxSQL & "DataCriacao,"
            cAuxSQL = cAuxSQL & "UsuarioCriacao,"
            cAuxSQL = cAuxSQL & "DataCadastramento,"
            cAuxSQL = cAuxSQL & "UsuarioAlteracao,"
            cAuxSQL = cAuxSQL & "UnidadeEstoque,"
            cAuxSQL = cAuxSQL & "Capitulo,"
            cAuxSQL = cAuxSQL & "Item"

            ' The origin database is written as a bracketed three-part name, so it must sit on the
            ' same server as the ConnectionStringSPED database. The unqualified Produtos in the
            ' subquery resolves to the connection's default database.
            cAuxSQL = cAuxSQL + " FROM [" + Me.NomeDatabaseSPEDOrigem + "].dbo.Produtos o WITH (NOLOCK)"
            ' A product stays in the list only when no local row has the same cnpjcpfMandatorio
            ' and Produto pair. A product present in both databases is excluded even if its other
            ' columns differ.
            cAuxSQL = cAuxSQL + " WHERE NOT EXISTS ( SELECT 1 FROM Produtos d WHERE d.cnpjcpfMandatorio = o.cnpjcpfMandatorio AND d.Produto = o.Produto )"
            cAuxSQL = cAuxSQL + " ORDER BY Apelido"


            'Estabelece o objeto CommandText do OleDBCommand 
            oCommand.CommandText = cAuxSQL

            'Estabelece o objeto SelectCommand do OleDbDataAdapter
            oDa = New OleDbDataAdapter
            oDa.SelectCommand = oCommand
            ' The connection is already open, so Fill leaves it open. The Finally block is what
            ' closes it.
            oDa.Fill(oDs, "Produtos")

            'Faz o Bind da Grid com o Data Source
            Me.dtgProdutos.DataSource = oDs

            'Desta forma que você informa que quer utilizar no DataGridView o DataSet que você carregou. Fica fácil de navegar nas tabelas
            Me.dtgProdutos.DataMember = "Produtos"

            'Formatação das Colunas , Tipo de Dados... que nos interessam
            If Me.dtgProdutos.Columns.Count > 0 Then
                'Chama Rotina de Formatação e Montagem de Colunas da Grid
                Me.FormataDataGridProdutos()
            End If

            ' This message is shown after every successful query, including one that returned no
            ' rows.
            MsgBox("Itens Relacionados Não Existem na Caixa de Entrada" + Me.CaixaEntrada + " - " + Me.NomeCaixaEntrada + " e estão disponíveis para serem Incluídos na mesma!", MsgBoxStyle.Exclamation, "MENSAGEM")


        Catch ex2 As OleDbException
            ' On a database error the handler only reports it. The grid keeps whatever binding it
            ' had before.
            MsgBox("Mensagem do Banco de Dados: " & ex2.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        Finally
            ' Finally also runs after the Exit Sub in either catch, so the connection is closed on
            ' every path that reached Open.
            If oConnect.State = ConnectionState.Open Then
                oConnect.Close()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Reads the inbox's SPED server and database name from TORROREXCaixaEntrada in the central
    ''' database. It returns a connection string, or an empty string after showing a message when
    ''' the inbox row is missing, the server is blank or the database fails.
    ''' </summary>
    Public Function DescobreConexaoSPEDCaixaEntrada(ByRef IPServidorSPED As String, ByRef NomeDatabaseSPEDOrigem As String, ByVal CaixaEntrada As String, ByVal MySettingsIDCentralizador As String) As String
        Dim oConnect As New System.Data.OleDb.OleDbConnection
        Dim oCommand As New System.Data.OleDb.OleDbCommand
        Dim oDs As New DataSet
        Dim oDr As OleDbDataReader = Nothing
        Dim oDa As New System.Data.OleDb.OleDbDataAdapter
        Dim ConnStringSPED As String
        Dim cAuxSQL As String

        Dim resposta As String

        oCommand.Connection = oConnect

        ConnStringSPED = ""
        resposta = ""

        Try

            oConnect.ConnectionString = Me.MySettingsConnectionStringMYGASGER
            If oConnect.State = ConnectionState.Closed Then
                oConnect.Open()
            End If

            ' The inbox row is found by centralizer ID plus inbox identification. Both values are
            ' put into the SQL text through Funcoes.aspas.
            cAuxSQL = "SELECT IPServidorSPED, NomeDatabaseSPED FROM TORROREXCaixaEntrada (NOLOCK)"
            cAuxSQL = cAuxSQL & " WHERE Centralizador = " & Funcoes.aspas(MySettingsIDCentralizador)
            cAuxSQL = cAuxSQL & " AND Identificacao = " & Funcoes.aspas(CaixaEntrada)

            oCommand.CommandText = cAuxSQL

            oDr = oCommand.ExecuteReader
            ' Only the first row the reader returns is used. Any further rows for the same key are
            ' ignored.
            If oDr.Read = False Then
                Throw New Exception("Registro da Caixa de Entrada Não Mais Localizado Na Tabela TORROREXCaixaEntrada no MyGasGER")
            Else
                IPServidorSPED = oDr("IPServidorSPED").ToString.Trim
                If IPServidorSPED.Trim.Length = 0 Then
                    Throw New Exception("Dados do Servidor do SPED e qual Database SPED da Caixa de Entrada Não Configurado no Servidor Central")
                End If

                ' A blank database name falls back to the inbox code. For example, inbox "0042"
                ' with an empty NomeDatabaseSPED yields database "0042".
                NomeDatabaseSPEDOrigem = oDr("NomeDatabaseSPED").ToString.Trim
                If NomeDatabaseSPEDOrigem.Trim.Length = 0 Then
                    NomeDatabaseSPEDOrigem = CaixaEntrada
                End If

            End If
            ' The reader and connection are closed before the connection string is built. The
            ' Finally block checks both again, so an exception between Open and here still
            ' releases them.
            oDr.Close()
            If oConnect.State = ConnectionState.Open Then
                oConnect.Close()
            End If

            ' resposta is assigned only after this call returns. Any exception earlier leaves the
            ' empty string as the result, which the caller treats as failure.
            ConnStringSPED = Funcoes.RetornaProviderDatabaseGenericoNoProvedor(IPServidorSPED, NomeDatabaseSPEDOrigem, Me.MySettingsUsuarioLogin)
            resposta = ConnStringSPED

        Catch ex2 As System.Data.OleDb.OleDbException
            MsgBox("Mensagem do Banco de Dados: " & ex2.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If oDr IsNot Nothing AndAlso Not oDr.IsClosed Then
                oDr.Close()
            End If
            If oConnect.State = ConnectionState.Open Then
                oConnect.Close()
            End If
        End Try
        Return resposta
    End Function
    ''' <summary>
    ''' Searches forward from the current cell, going row by row and, within a row, cell by cell,
    ''' for a case-insensitive substring match. It selects and scrolls to the first hit.
    ''' </summary>
    Private Sub btnLocalizar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLocalizar.Click
        If Me.dtgProdutos.Rows.Count = 0 Then
            MsgBox("Não Existem Registros na GRID Para Serem Localizados", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        Dim cConteudo As String
        cConteudo = ""
        ' InputBox returns an empty string on Cancel, so Cancel and blank input both end the
        ' search below.
        cConteudo = InputBox("Entre com Qualquer Informação:", "Localizar")

        If cConteudo.Trim.Length = 0 Then
            Exit Sub

        End If

        Dim iRow As Long
        Dim iCol As Long
        ' The current cell is the starting point, and a match must lie strictly after it in
        ' reading order. Clicking again therefore moves to the next occurrence.
        iRow = Me.dtgProdutos.CurrentCell.RowIndex
        iCol = Me.dtgProdutos.CurrentCell.ColumnIndex

        Dim cConteudoGrid As String

        cConteudoGrid = Nothing

        ' Rows above the cursor are skipped, and the search never wraps around. When nothing is
        ' found further down, the handler ends silently.
        For Each row As DataGridViewRow In Me.dtgProdutos.Rows
            For Each cell As DataGridViewCell In Me.dtgProdutos.Rows(row.Index).Cells
                'Ignora Busca nas Linhas Acima do Cursor
                If cell.RowIndex < iRow Then

                Else
                    'Se Estiver Percorrendo a Linha do Cursor ignora a Busca anterior ao Cursor
                    If cell.RowIndex = iRow And cell.ColumnIndex <= iCol Then
                    Else

                        ' The grid value is trimmed and lowercased, while the typed text is only
                        ' lowercased, not trimmed. Searching "ab" matches "XABY", but " ab" with a
                        ' leading space needs that space inside the cell text.
                        cConteudoGrid = cell.Value.ToString.Trim.ToLower

                        If cConteudoGrid.Contains(cConteudo.ToLower) Then
                            'found, select, set CurrentCell to cell, return
                            Me.dtgProdutos.Rows(cell.RowIndex).Selected = True
                            cell.Selected = True
                            ' Scrolling puts the matched row at the top of the view before
                            ' CurrentCell moves to the matched cell.
                            Me.dtgProdutos.FirstDisplayedScrollingRowIndex = cell.RowIndex
                            Me.dtgProdutos.CurrentCell = cell
                            Exit Sub
                        End If

                    End If

                End If

            Next
        Next
    End Sub
    ''' <summary>
    ''' This handler is also wired to txtEX_IPI.TextChanged, so the rate query runs again on each
    ''' keystroke in the EX box once a chapter and an item are chosen.
    ''' </summary>
    Private Sub cmbNCMItem_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbNCMItem.SelectedIndexChanged, txtEX_IPI.TextChanged
        If Me.cmbNCMItem.Text.Trim.Length = 0 Then
            Exit Sub
        End If

        If Me.cmbNCMCapitulo.Text.Trim.Length = 0 Then
            MsgBox("Escolha um Capitulo", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        Dim oDR As OleDb.OleDbDataReader
        Dim oConn As New OleDb.OleDbConnection
        Dim oComm As New OleDb.OleDbCommand
        Dim cSQL As String


        oComm.Connection = oConn

        Try

            oConn.ConnectionString = Me.MySettingsConnectionStringMYGASGER
            If oConn.State = ConnectionState.Closed Then
                oConn.Open()
            End If

            cSQL = "SELECT AliqIBPTFedNac, AliqIBPTFedImp, AliqIBPTEst, AliqIBPTMun"
            cSQL = cSQL & " FROM EFDMatrizNCMIBPT2 WITH (NOLOCK)"
            ' Only the first four characters of the chapter and item texts are compared. For
            ' example, a chapter entry "2710 - Óleos" is matched as "2710".
            cSQL = cSQL & " WHERE Capitulo=" & Funcoes.aspas(Mid(Me.cmbNCMCapitulo.Text.Trim, 1, 4))
            cSQL = cSQL & " AND Item=" & Funcoes.aspas(Mid(Me.cmbNCMItem.Text.Trim, 1, 4))
            ' A rate row matches only when the server's current date falls inside its validity
            ' range, and its UF and its exact EX text also match. When no row matches, the four
            ' rate boxes keep their previous values.
            cSQL = cSQL & " AND convert(smalldatetime,getdate()) between VigenciaInicio AND VigenciaFinal "
            cSQL = cSQL & " AND UF = " & Funcoes.aspas(Me.UF)
            cSQL = cSQL & " AND EX = " & Funcoes.aspas(Me.txtEX_IPI.Text.Trim)
            oComm.CommandText = cSQL
            oDR = oComm.ExecuteReader()
            If oDR.Read Then
                ' Commas become dots before Funcoes.MyVal is applied. A stored "4,5" reaches MyVal
                ' as "4.5", and the result is shown with at least one integer digit and two
                ' decimals.
                Me.txtAliqIBPTFedNac.Text = Format(Funcoes.MyVal(oDR("AliqIBPTFedNac").ToString.Trim.Replace(",", ".")), "#0.00")
                Me.txtAliqIBPTFedImp.Text = Format(Funcoes.MyVal(oDR("AliqIBPTFedImp").ToString.Trim.Replace(",", ".")), "#0.00")
                Me.txtAliqIBPTEst.Text = Format(Funcoes.MyVal(oDR("AliqIBPTEst").ToString.Trim.Replace(",", ".")), "#0.00")
                Me.txtAliqIBPTMun.Text = Format(Funcoes.MyVal(oDR("AliqIBPTMun").ToString.Trim.Replace(",", ".")), "#0.00")
            End If
            oDR.Close()

            ' A reference code of at least eight characters, other than the literal
            ' "12345678.999", is cleared when it no longer agrees with the NCM. Characters 1–4
            ' must equal the chapter's first four, and characters 5–8 must equal the item's first
            ' four. Reference "27101259" survives chapter "2710" with item "1259" but is cleared
            ' with item "1921".
            If Me.txtProdutoReferencialSPED.Text.Trim <> "" And Me.txtProdutoReferencialSPED.Text.Trim.Length >= 8 And Me.txtProdutoReferencialSPED.Text <> "12345678.999" Then
                If Mid(Me.txtProdutoReferencialSPED.Text.Trim, 1, 4) <> Mid(Me.cmbNCMCapitulo.Text.Trim, 1, 4) Or Mid(Me.txtProdutoReferencialSPED.Text.Trim, 5, 4) <> Mid(Me.cmbNCMItem.Text.Trim, 1, 4) Then
                    Me.txtProdutoReferencialSPED.Text = ""
                End If

            End If


        Catch ex2 As OleDb.OleDbException
            MsgBox("Mensagem do Banco de Dados: " & ex2.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        Finally
            If oConn.State = ConnectionState.Open Then
                oConn.Close()
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Opens the spreadsheet import dialog for the current SPED connection, but only after the
    ''' permission check passes.
    ''' </summary>
    Private Sub btnConsistirCadastroDeProdutosEEANsRelacionados_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConsistirCadastroDeProdutosEEANsRelacionados.Click
        Try

            Dim oSeguranca As Seguranca = New Seguranca(Me.MySettingsUsuarioLogin)

            ' A False answer, or any exception raised by the check, stops the click before the
            ' dialog is created.
            If oSeguranca.TelaAutorizada(Me.MySettingsConnectionStringMYGASGER, sender, Me.MySettingsPerfilUsuario) = False Then
                MsgBox("Usuário Sem Permissão de Acesso!", MsgBoxStyle.Exclamation, "MENSAGEM")
                Exit Sub
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        End Try

        Dim frm As New TORROREXExcelToDB
        ' Because sender is typed Object, sender.Text and sender.Name are resolved late at run
        ' time. This needs Option Strict Off.
        frm.Text = sender.Text & " -    (" & Me.CaixaEntrada & ")"
        frm.BotaoOrigem = sender.Name
        frm.ConnectionStringSPED = Me.ConnectionStringSPED
        frm.IndAtiv = Me.IndAtiv

        ' DoEvents lets the wait cursor paint before the modal dialog blocks this thread.
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Application.DoEvents()
        frm.ShowDialog()

    End Sub
    ''' <summary>
    ''' The four NCM divergence buttons build frmRFDDivergenciasNCM with the same settings. They
    ''' differ only in the title and in which flag is set: none for entry, NCMSaida, NCMSAT or
    ''' NCMNFC.
    ''' </summary>
    Private Sub btnDivergenciaNCMProdNFE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDivergenciaNCMProdNFE.Click
        Dim frm As frmRFDDivergenciasNCM


        Try

            Dim oSeguranca As Seguranca = New Seguranca(Me.MySettingsUsuarioLogin)

            If oSeguranca.TelaAutorizada(Me.MySettingsConnectionStringMYGASGER, sender, Me.MySettingsPerfilUsuario) = False Then
                MsgBox("Usuário Sem Permissão de Acesso!", MsgBoxStyle.Exclamation, "MENSAGEM")
                Exit Sub
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        End Try

        frm = New frmRFDDivergenciasNCM

        frm.Text = "NCMs Divergentes x NFEs de Entrada -    (" + Me.CaixaEntrada + ")"
        frm.CaixaEntrada = Me.CaixaEntrada
        frm.NomeCaixaEntrada = Me.NomeCaixaEntrada
        frm.ConnectionStringSPED = Me.ConnectionStringSPED
        frm.MySettingsConnectionStringMYGASGER = Me.MySettingsConnectionStringMYGASGER
        frm.MySettingsConnectionStringCENTRALIZADOR = Me.MySettingsConnectionStringCENTRALIZADOR
        frm.MySettingsIDCentralizador = Me.MySettingsIDCentralizador
        frm.MySettingsUsuarioLogin = Me.MySettingsUsuarioLogin
        ' The dialog receives this form's EstaServidorHistorico under its own field name
        ' MySettingsEstaServidorHistorico.
        frm.MySettingsEstaServidorHistorico = Me.EstaServidorHistorico
        frm.IndAtiv = Me.IndAtiv

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Application.DoEvents()
        frm.ShowDialog()


    End Sub
    Private Sub btnDivergenciaNCMProdNFESaida_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDivergenciaNCMProdNFESaida.Click
        Dim frm As frmRFDDivergenciasNCM
        Try

            Dim oSeguranca As Seguranca = New Seguranca(Me.MySettingsUsuarioLogin)

            If oSeguranca.TelaAutorizada(Me.MySettingsConnectionStringMYGASGER, sender, Me.MySettingsPerfilUsuario) = False Then
                MsgBox("Usuário Sem Permissão de Acesso!", MsgBoxStyle.Exclamation, "MENSAGEM")
                Exit Sub
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        End Try

        frm = New frmRFDDivergenciasNCM

        frm.Text = "NCMs Divergentes x NFEs de Saída -    (" + Me.CaixaEntrada + ")"
        frm.CaixaEntrada = Me.CaixaEntrada
        frm.NomeCaixaEntrada = Me.NomeCaixaEntrada
        frm.ConnectionStringSPED = Me.ConnectionStringSPED
        frm.MySettingsConnectionStringMYGASGER = Me.MySettingsConnectionStringMYGASGER
        frm.MySettingsConnectionStringCENTRALIZADOR = Me.MySettingsConnectionStringCENTRALIZADOR
        frm.MySettingsIDCentralizador = Me.MySettingsIDCentralizador
        frm.MySettingsUsuarioLogin = Me.MySettingsUsuarioLogin
        frm.MySettingsEstaServidorHistorico = Me.EstaServidorHistorico

        frm.IndAtiv = Me.IndAtiv

        frm.NCMSaida = True 'Para não incluir consistências de divergência Capítulo/Item = NCM

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Application.DoEvents()
        frm.ShowDialog()

    End Sub
    Private Sub btnDivergenciaNCMProdSAT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDivergenciaNCMProdSAT.Click
        Dim frm As frmRFDDivergenciasNCM

        Try

            Dim oSeguranca As Seguranca = New Seguranca(Me.MySettingsUsuarioLogin)

            If oSeguranca.TelaAutorizada(Me.MySettingsConnectionStringMYGASGER, sender, Me.MySettingsPerfilUsuario) = False Then
                MsgBox("Usuário Sem Permissão de Acesso!", MsgBoxStyle.Exclamation, "MENSAGEM")
                Exit Sub
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        End Try

        frm = New frmRFDDivergenciasNCM

        frm.Text = "NCMs Divergentes Cadastro x SAT -    (" + Me.CaixaEntrada + ")"
        frm.CaixaEntrada = Me.CaixaEntrada
        frm.NomeCaixaEntrada = Me.NomeCaixaEntrada
        frm.ConnectionStringSPED = Me.ConnectionStringSPED
        frm.MySettingsConnectionStringMYGASGER = Me.MySettingsConnectionStringMYGASGER
        frm.MySettingsConnectionStringCENTRALIZADOR = Me.MySettingsConnectionStringCENTRALIZADOR
        frm.MySettingsIDCentralizador = Me.MySettingsIDCentralizador
        frm.MySettingsUsuarioLogin = Me.MySettingsUsuarioLogin
        frm.MySettingsEstaServidorHistorico = Me.EstaServidorHistorico

        frm.IndAtiv = Me.IndAtiv
        ' This flag selects the SAT comparison in the dialog. It is the only flag this handler
        ' sets.
        frm.NCMSAT = True

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Application.DoEvents()
        frm.ShowDialog()

        ' After the SAT dialog closes, the participant link and the CNPJ/CPF box are disabled. The
        ' NFC handler does the same, while the entry and exit handlers leave them untouched.
        Me.lnkCadParticipante.Enabled = False
        Me.txtCnpjCpf.Enabled = False

    End Sub
    Private Sub btnDivergenciaNCMProdNFC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDivergenciaNCMProdNFC.Click
        Dim frm As frmRFDDivergenciasNCM

        Try

            Dim oSeguranca As Seguranca = New Seguranca(Me.MySettingsUsuarioLogin)

            If oSeguranca.TelaAutorizada(Me.MySettingsConnectionStringMYGASGER, sender, Me.MySettingsPerfilUsuario) = False Then
                MsgBox("Usuário Sem Permissão de Acesso!", MsgBoxStyle.Exclamation, "MENSAGEM")
                Exit Sub
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        End Try

        frm = New frmRFDDivergenciasNCM

        frm.Text = "NCMs Divergentes Cadastro x NFC -    (" + Me.CaixaEntrada + ")"
        frm.CaixaEntrada = Me.CaixaEntrada
        frm.NomeCaixaEntrada = Me.NomeCaixaEntrada
        frm.ConnectionStringSPED = Me.ConnectionStringSPED
        frm.MySettingsConnectionStringMYGASGER = Me.MySettingsConnectionStringMYGASGER
        frm.MySettingsConnectionStringCENTRALIZADOR = Me.MySettingsConnectionStringCENTRALIZADOR
        frm.MySettingsIDCentralizador = Me.MySettingsIDCentralizador
        frm.MySettingsUsuarioLogin = Me.MySettingsUsuarioLogin
        frm.MySettingsEstaServidorHistorico = Me.EstaServidorHistorico

        frm.IndAtiv = Me.IndAtiv
        frm.NCMNFC = True

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Application.DoEvents()
        frm.ShowDialog()

        Me.lnkCadParticipante.Enabled = False
        Me.txtCnpjCpf.Enabled = False

    End Sub


    ''' <summary>
    ''' Opens product revision only after four checks in order: permission, not connected to the
    ''' historical database, PRD contracted, and maintenance allowed on this inbox.
    ''' </summary>
    Private Sub btnRevisaoTributaria_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRevisaoTributaria.Click

        Dim frm As frmProdutoRevisao

        Try

            Dim oSeguranca As Seguranca = New Seguranca(Me.MySettingsUsuarioLogin)

            If oSeguranca.TelaAutorizada(Me.MySettingsConnectionStringMYGASGER, sender, Me.MySettingsPerfilUsuario) = False Then
                MsgBox("Usuário Sem Permissão de Acesso!", MsgBoxStyle.Exclamation, "MENSAGEM")
                Exit Sub
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        End Try

        ' Both flags are compared with the exact uppercase "S". Any other value, including
        ' lowercase "s", counts as no.
        If Me.EstaServidorHistorico = "S" Then
            MsgBox("Esta Conexão é com o Database Histórico. Funcionalidade Não Disponível!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        If Me.PRD <> "S" Then
            MsgBox("Funcionalidade Não Contratada!", MsgBoxStyle.Exclamation, "MENSAGEM")
            Exit Sub
        End If

        If Me.ManutencaoProibida = True Then
            ' The message names CaixaEntradaBaseRelacionaProduto, the inbox whose products the
            ' others reference. Maintenance is blocked whenever ManutencaoProibida is True.
            MsgBox("Caixa de Entrada Selecionada Não é a Caixa de Entrada (" + Me.CaixaEntradaBaseRelacionaProduto + ") Usada para Referenciar Todas as Demais." + vbCrLf + _
                   "Operações de Manutenção do Cadastro estão Desabilitadas nesta Caixa de Entrada Selecionada.", MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        End If


        frm = New frmProdutoRevisao

        frm.Text = "Revisão de Produtos -    (" + Me.CaixaEntrada + ")"
        frm.MySettingsConnectionStringMYGASGER = Me.MySettingsConnectionStringMYGASGER
        frm.MySettingsConnectionStringCENTRALIZADOR = Me.MySettingsConnectionStringCENTRALIZADOR
        frm.ConnectionStringSPED = Me.ConnectionStringSPED
        ' Unlike the divergence dialogs, this one also receives the SPED database name, the PRD,
        ' INTE and TSPED flags, the web-service setting, the UF and both ICMS regime fields. It
        ' does not receive the centralizer ID or the historical-server flag.
        frm.NomeDatabaseSPED = Me.NomeDatabaseSPED
        frm.PRD = Me.PRD
        frm.INTE = Me.INTE
        frm.TSPED = Me.TSPED
        frm.WSProducaoPRD = Me.WSProducaoPRD
        frm.UF = Me.UF
        frm.CaixaEntrada = Me.CaixaEntrada
        frm.MySettingsUsuarioLogin = Me.MySettingsUsuarioLogin
        frm.IndAtiv = Me.IndAtiv
        frm.RegimeEspecialICMS = Me.RegimeEspecialICMS
        frm.RegimeBenefEspICMS = Me.RegimeBenefEspICMS

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Application.DoEvents()
        frm.ShowDialog()

    End Sub

End Class
