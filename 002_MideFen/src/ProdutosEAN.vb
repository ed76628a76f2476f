' Moves the product-to-barcode table ProdutosCB in and out of the application through a
' DataGridView. PopulaGridImpExp fills the grid with either one sample row or all current rows,
' using the column set built by CriarEstruturaTabela. An import runs ValidaImportacao on the grid,
' then GravaImportacaoPre, which rewrites the staging table ProdutosCB_ImpExp from the grid.
' GravaImportacao then reads that staging table: it asks a stored procedure for inconsistencies,
' and only when there are none does it copy new rows into ProdutosCB and empty the staging table.
' Every database method shares one connection and one command, setting the connection string and
' opening the connection at the start and closing it in Finally.
Imports System.Data.OleDb


Public Class ProdutosEAN
    ''' <summary>
    ''' Supplies the CNPJ/CPF check, the quoting helper and the decimal formatting used when
    ''' building the SQL.
    ''' </summary>
    Private Funcoes As New TORROREXMonitorFuncoes
    ''' <summary>
    ''' All methods share this connection and the command below, so each method sets its own
    ''' CommandText before running.
    ''' </summary>
    Private DB As New OleDbConnection
    Private cmd As OleDbCommand
    Private objTran As OleDbTransaction
    ''' <summary>
    ''' Holds the single TabProdutosCB table that CriarEstruturaTabela builds and PopulaGridImpExp
    ''' binds to the grid.
    ''' </summary>
    Private DataSet As New DataSet
    Private dtAdapter As New OleDbDataAdapter
    Private RS As OleDbDataReader
    Private SQL As String
    Public MySettingsUsuarioLogin As String = ""

    ''' <summary>
    ''' All queries in this class run against the SPED database; the other two strings are only
    ''' passed on to Produtos during validation.
    ''' </summary>
    Private ConnectionStringSPED As String = ""
    Private ConnectionStringCENTRALIZADOR As String = ""
    Private ConnectionStringMYGASGER As String = ""

    ''' <summary>
    ''' The arguments come in the order MYGASGER, CENTRALIZADOR, SPED, and ValidaImportacao passes
    ''' them to Produtos in the same order.
    ''' </summary>
    Public Sub New(ByVal _ConnectionStringMYGASGER As String, ByVal _ConnectionStringCENTRALIZADOR As String, ByVal _ConnectionStringSPED As String)

        ConnectionStringSPED = _ConnectionStringSPED
        ConnectionStringCENTRALIZADOR = _ConnectionStringCENTRALIZADOR
        ConnectionStringMYGASGER = _ConnectionStringMYGASGER
        cmd = New OleDbCommand
        ' The command is tied to the connection once; each method sets the connection string
        ' before opening it.
        cmd.Connection = DB
    End Sub

#Region "Importação Exportação"
    '=========================================================================================================================================
    'COMECO-IMPORTAÇÃO EXPORTAÇÃO
    '=============================================================================
    Private Sub CriarEstruturaTabela()
        '=============================================================================
        ' DESCRIÇÃO:   Monta grid exibido no form para apresentar os dados a serem Impostados e Exportados
        '              OBS: Atenção com os campos que são numeric.        
        ' Parametros:    
        ' Observacao: 
        ' Retorno:      
        '=============================================================================
        DataSet.Tables.Clear()
        ' The tables are cleared first so repeated calls always leave exactly one table, which
        ' ValidaImportacao reaches as Tables.Item(0).
        Dim Tabela As DataTable

        ' This name is the DataMember that PopulaGridImpExp binds to the grid.
        Tabela = New DataTable("TabProdutosCB")

        ' These column names are the headers an import grid must contain, and each MaxLength is
        ' the limit ValidaImportacao checks the trimmed cell text against.
        Tabela.Columns.Add("cnpjcpfMandatorio").MaxLength = 14
        Tabela.Columns.Add("Produto").MaxLength = 25 'codigo plu 
        Tabela.Columns.Add("CB").MaxLength = 25
        Tabela.Columns.Add("FatorConvComercial").MaxLength = 12

        DataSet.Tables.Add(Tabela)
    End Sub

    Public Function ValidaImportacao(ByRef DataGridView1 As System.Windows.Forms.DataGridView, ByVal IndAtiv As String, ByVal RegimeTributario As String) As Boolean
        '=============================================================================
        ' DESCRIÇÃO:   efetua validações na Importação 
        ' Parametros:
        ' 1 - Dgrid com Dados a serem Importados
        ' 2 - Indicador de Atividade
        ' 3 - Regime Tributario
        ' Observacao:
        '   Atenção: Tirar Todos os Caracteres Alfa dos Campos Numéricos.
        ' Retorno:
        ' true=Sem Erro
        ' false=Com Erros
        '=============================================================================
        'Cria tabela e seta campos
        ValidaImportacao = True
        ' Rebuilds the table only to read the expected column names and length limits; no rows are
        ' added.
        CriarEstruturaTabela()
        Dim Msg As String = ""
        'Conferencia da estrutura
        For i1 As Integer = 0 To DataSet.Tables.Item(0).Columns.Count - 1
            ' Each expected column is matched by name against the grid columns, ignoring case.
            ' Extra grid columns are allowed, but any missing one stops validation before the
            ' content checks run.
            Dim ColunaEncontrada As Boolean = False
            For i As Integer = 0 To DataGridView1.Columns.Count - 1
                If DataGridView1.Columns.Item(i).Name.ToUpper = DataSet.Tables.Item(0).Columns.Item(i1).ColumnName.ToUpper Then
                    ColunaEncontrada = True
                    Exit For
                End If
            Next
            If Not ColunaEncontrada Then
                Msg = Msg & vbNewLine & DataSet.Tables.Item(0).Columns.Item(i1).ColumnName & " -> não presente na importação"
            End If
        Next
        If Msg.Trim.Length <> 0 Then
            'erro na estrutura
            MsgBox("Erro na Estrutura: " & Msg)
            ValidaImportacao = False
            Exit Function
        End If

        'validações de conteudo
        If DataGridView1.Columns.Item(DataGridView1.Columns.Count - 1).Name <> "InconsitImp" Then
            ' The column is added only when it is not already last, so running validation again
            ' reuses it instead of adding another.
            DataGridView1.Columns.Add("InconsitImp", "Inconsistência")
        End If

        ' Used only to check that each row's product code exists in the product register.
        Dim Produtos As New Produtos(ConnectionStringMYGASGER, ConnectionStringCENTRALIZADOR, ConnectionStringSPED)
        For irow As Integer = 0 To DataGridView1.Rows.Count - 1
            Dim Msg1 As String = ""
            Dim Produto As String = ""
            Dim CB As String = ""
            Dim ConteudoGridView As String
            ' The loop stops at Count - 2 so that the last column, InconsitImp, is never validated
            ' as data.
            For icol As Integer = 0 To DataGridView1.Rows(irow).Cells.Count - 2
                ConteudoGridView = DataGridView1.Rows.Item(irow).Cells(icol).Value.ToString.Trim
                'campos com mais de n carateres
                For i As Integer = 0 To DataSet.Tables.Item(0).Columns.Count - 1
                    ' Cells whose column has no match in the table get no length check. A
                    ' 15-character cnpjcpfMandatorio, for example, exceeds its limit of 14.
                    If DataSet.Tables.Item(0).Columns.Item(i).ColumnName.ToUpper = DataGridView1.Columns(icol).Name.ToUpper Then
                        If ConteudoGridView.Length > DataSet.Tables.Item(0).Columns.Item(i).MaxLength Then
                            Msg1 = Msg1 & vbNewLine & "Conteúdo em [" & DataGridView1.Columns(icol).Name & "] Maior que " & DataSet.Tables.Item(0).Columns.Item(i).MaxLength & " caracteres"
                        End If
                        Exit For
                    End If
                Next
                If DataGridView1.Columns(icol).Name.ToUpper = "cnpjcpfMandatorio".ToUpper Then
                    ' An empty value and the template value 99999999999999 both skip the CNPJ/CPF
                    ' check.
                    If ConteudoGridView.Trim.Length <> 0 And ConteudoGridView.Trim <> "99999999999999" Then
                        If Not Funcoes.ValidaCNPJ_CPF(Trim(ConteudoGridView)) Then
                            Msg1 = Msg1 & vbNewLine & "Conteúdo em [" & DataGridView1.Columns(icol).Name & "] Inválido "
                        End If
                    End If
                End If
                If DataGridView1.Columns(icol).Name.ToUpper = "FatorConvComercial".ToUpper Then
                    ' Val reads only the leading number and uses "." as the decimal separator, so
                    ' a comma is turned into "." first. "1,000000" gives 1 and "0,5" gives 0.5;
                    ' both pass. "12000" is rejected for being over 9999.
                    If Val(ConteudoGridView.Replace(",", ".")) = 0 Or Val(ConteudoGridView.Replace(",", ".")) > 9999 Then
                        Msg1 = Msg1 & vbNewLine & "Conteúdo em [" & DataGridView1.Columns(icol).Name & "] Inválido "
                    End If
                End If
                ' The code is kept for the lookup after the cell loop. Empty or longer than 25 is
                ' reported here as well as by the length check.
                If DataGridView1.Columns(icol).Name.ToUpper = "Produto".ToUpper Then
                    Produto = ConteudoGridView.Trim
                    If ConteudoGridView.Trim.Length = 0 Or ConteudoGridView.Trim.Length > 25 Then
                        Msg1 = Msg1 & vbNewLine & "Conteúdo em [" & DataGridView1.Columns(icol).Name & "] Inválido "
                    End If
                End If
                If DataGridView1.Columns(icol).Name.ToUpper = "CB".ToUpper Then
                    CB = ConteudoGridView.Trim
                    If ConteudoGridView.Trim.Length = 0 Or ConteudoGridView.Trim.Length > 25 Then
                        Msg1 = Msg1 & vbNewLine & "Conteúdo em [" & DataGridView1.Columns(icol).Name & "] Inválido "
                    End If
                End If

            Next
            ' An empty code skips the lookup. An empty return from SelectItem is taken to mean
            ' that the code is not a registered product.
            If Produto.Trim.Length <> 0 Then
                Dim UnidadeTributavel As String = ""
                Dim DescicaoItem As String = ""
                Dim InfoAdicional As String = ""
                Dim Produto1 As String = Produtos.SelectItem(Produto, False, UnidadeTributavel, DescicaoItem, False, InfoAdicional)
                If Produto1.Trim.Length = 0 Then
                    Msg1 = Msg1 & vbNewLine & "Codigo Produto Não é um PLU Cadastrado ou Existente no Cadastro"
                End If
            End If

            ' Every row gets either its messages or an empty cell, so messages left from an
            ' earlier run are overwritten. All rows are checked even after the first failure.
            If Msg1.Trim.Length > 0 Then
                DataGridView1.Rows.Item(irow).Cells("InconsitImp").Value = Msg1.Trim
                ValidaImportacao = False
            Else
                DataGridView1.Rows.Item(irow).Cells("InconsitImp").Value = ""
            End If
        Next

    End Function

    ''' <summary>
    ''' When Modalidade is "Template" the grid gets one sample row; any other value loads every row
    ''' of ProdutosCB.
    ''' </summary>
    Public Sub PopulaGridImpExp(ByRef DataGridView1 As DataGridView, ByVal Modalidade As String, ByVal CaixaEntrada As String)
        '=============================================================================
        ' DESCRIÇÃO:   Prepara dados para a importação e exportação    
        ' Parametros:    
        ' 1 - Dgrid com Dados a serem Importados
        ' 2 - Template ou Dados
        ' 3 - Local de entrada das informações, arquivo, tela...
        ' Observacao: 
        ' Retorno:      
        '=============================================================================
        CriarEstruturaTabela() 'Cria tabela e seta campos
        Try
            ' The old columns are removed so that binding recreates the grid columns from
            ' TabProdutosCB.
            DataGridView1.Columns.Clear()
            DB.ConnectionString = ConnectionStringSPED
            If DB.State = ConnectionState.Closed Then DB.Open()
            SQL = "select "
            ' A SELECT without FROM that uses only literal aliases returns exactly one row, which
            ' serves as a fill-in sample layout.
            If Modalidade = "Template" Then
                SQL = SQL & "cnpjcpfMandatorio  = '99999999999999',"
                SQL = SQL & "Produto            = '1234567890',"
                SQL = SQL & "CB                 = '78123456789012',"
                SQL = SQL & "FatorConvComercial = '1,000000'"
            Else
                SQL = SQL & "p.cnpjcpfMandatorio,"
                SQL = SQL & "p.Produto,"
                SQL = SQL & "p.CB,"
                SQL = SQL & "p.FatorConvComercial"
                SQL = SQL & " from ProdutosCB p (nolock)"
            End If
            cmd.CommandText = SQL
            RS = cmd.ExecuteReader
            Do While RS.Read
                ' Each value is trimmed before it is stored, so padded database columns show
                ' without trailing blanks.
                Dim Row As DataRow = DataSet.Tables("TabProdutosCB").NewRow
                Row.Item("cnpjcpfMandatorio") = RS("cnpjcpfMandatorio").ToString.Trim
                Row.Item("Produto") = RS("Produto").ToString.Trim
                Row.Item("CB") = RS("CB").ToString.Trim
                Row.Item("FatorConvComercial") = RS("FatorConvComercial").ToString.Trim
                DataSet.Tables("TabProdutosCB").Rows.Add(Row)
            Loop
            RS.Close()
            ' Binding by DataMember selects TabProdutosCB inside the DataSet.
            DataGridView1.DataSource = DataSet
            DataGridView1.DataMember = "TabProdutosCB"

        Catch ex As OleDbException
            MsgBox("Mensagem do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Returns True only when the stored procedure reports no rows and both the copy and the
    ''' staging cleanup finish without an exception.
    ''' </summary>
    Public Function GravaImportacao(ByRef DataGridView1 As System.Windows.Forms.DataGridView, ByRef ProgressBar1 As System.Windows.Forms.ToolStripProgressBar, ByRef lblUltimoRegistro As System.Windows.Forms.ToolStripStatusLabel, ByVal Origem As String) As Boolean
        '=============================================================================
        ' DESCRIÇÃO:   efetua Gravação em base temporaria
        '              Se não houver inconsistencia processa a importação... nos dados definitivos 
        ' Parametros:  
        ' 1 - Dgrid com Dados a serem Importados
        ' 2 - ProgressBar
        ' 3 - lblUltimoRegistro
        ' Observacao:
        '   Atenção: 
        ' Retorno:
        ' true=Sem Erro
        ' false=Com Erros
        '=============================================================================
        GravaImportacao = False
        Try
            DB.ConnectionString = ConnectionStringSPED
            If DB.State = ConnectionState.Closed Then DB.Open()


            ' Every row this procedure returns is treated as an inconsistency. A CommandTimeout of
            ' 0 lets the call wait with no time limit.
            SQL = "exec PrSPEDCadProdutos @Funcao = 'E'"
            cmd.CommandTimeout = 0
            cmd.CommandText = SQL
            Dim dsTemp As New DataSet
            Dim daAdapter As New OleDbDataAdapter
            ' The adapter runs the shared command on the connection that is already open.
            daAdapter.SelectCommand = cmd
            daAdapter.Fill(dsTemp, "Tabela")

            ' Any returned row aborts the import. The grid is rebound to these rows, replacing the
            ' imported data on screen, and the staging table is left as it is.
            If dsTemp.Tables.Item(0).Rows.Count <> 0 Then
                DataGridView1.DataSource = dsTemp
                DataGridView1.DataMember = "Tabela"

                'larguras das colunas
                If DataGridView1.Columns.Count > 0 Then
                    ' The last column stretches to fill the control and the others size to their
                    ' visible cells.
                    For i As Integer = 0 To DataGridView1.ColumnCount - 1
                        'Set the width of the last Column"
                        If i = (DataGridView1.ColumnCount - 1) Then
                            'Automatically grow selected columns to fill the control area.
                            DataGridView1.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                        Else
                            'Automatically grow selected columns to fit their content.
                            DataGridView1.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                        End If
                    Next
                    'FIM DA LARGURA DAS COLUNAS
                    'Wrap Text
                    DataGridView1.DefaultCellStyle.WrapMode = DataGridViewTriState.True
                    'Read Only
                    DataGridView1.AllowUserToAddRows = False
                    ' The grid becomes view-only, since it now shows an error report rather than
                    ' editable data.
                    DataGridView1.AllowUserToDeleteRows = False
                    DataGridView1.AllowUserToResizeColumns = True
                    DataGridView1.AllowUserToResizeRows = False

                    'Alterna cor da linha
                    Dim MyDefaultCellStyle As New DataGridViewCellStyle
                    ' Alternate rows get a light blue background to make long reports easier to
                    ' read.
                    MyDefaultCellStyle.BackColor = Color.FromArgb(216, 228, 248)
                    DataGridView1.AlternatingRowsDefaultCellStyle = MyDefaultCellStyle
                    DataGridView1.MultiSelect = True
                    DataGridView1.ReadOnly = True
                    DataGridView1.RowHeadersVisible = False
                    'CellSelect
                    DataGridView1.SelectionMode = DataGridViewSelectionMode.CellSelect
                End If
                MsgBox("As Inconsisencias Relacionadas Na Grid Foram Encontrados. Importação será DESCARTADA!", MsgBoxStyle.Exclamation, "MENSAGEM")
                ' Leaves with the False set at the start.
                Exit Function
            End If

            'PASSA DO TEMPORARIO PARA O DEFINITIVO
            SQL = "insert into ProdutosCB ("
            ' Only staging rows whose cnpjcpfMandatorio, Produto and CB combination is not yet in
            ' ProdutosCB are copied. For a combination that already exists, a different
            ' FatorConvComercial in staging does not change the stored row.
            SQL = SQL & "cnpjcpfMandatorio,"
            SQL = SQL & "Produto,"
            SQL = SQL & "CB, "
            SQL = SQL & "FatorConvComercial )"
            SQL = SQL & " select "
            SQL = SQL & "cnpjcpfMandatorio,"
            SQL = SQL & "Produto,"
            SQL = SQL & "CB,"
            SQL = SQL & "FatorConvComercial "
            SQL = SQL & " from ProdutosCB_ImpExp o with (nolock)"
            SQL = SQL & " where not exists (select 1 from ProdutosCB d"
            SQL = SQL & " where o.cnpjcpfMandatorio = d.cnpjcpfMandatorio"
            SQL = SQL & " and o.Produto = d.Produto"
            SQL = SQL & " and o.CB = d.CB) "
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            ' Staging is emptied only after the insert succeeds, because an exception in the
            ' insert jumps straight to Catch.
            SQL = "delete ProdutosCB_ImpExp"
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            GravaImportacao = True

        Catch ex As OleDbException
            MsgBox("Mensagem do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Function
    ''' <summary>
    ''' Writes every grid row into ProdutosCB_ImpExp and returns True once all rows are inserted.
    ''' </summary>
    Public Function GravaImportacaoPre(ByRef DataGridView1 As System.Windows.Forms.DataGridView, ByRef ProgressBar1 As System.Windows.Forms.ToolStripProgressBar, ByRef lblUltimoRegistro As System.Windows.Forms.ToolStripStatusLabel, ByVal Origem As String) As Boolean
        '=============================================================================
        ' DESCRIÇÃO:   efetua Gravação em base temporaria
        '              Se não houver inconsistencia processa a importação... nos dados definitivos 
        ' Parametros:  
        ' 1 - Dgrid com Dados a serem Importados
        ' 2 - ProgressBar
        ' 3 - lblUltimoRegistro
        ' Observacao:
        '   Atenção: 
        ' Retorno:
        ' true=Sem Erro
        ' false=Com Erros
        '=============================================================================
        GravaImportacaoPre = False
        Try
            DB.ConnectionString = ConnectionStringSPED
            If DB.State = ConnectionState.Closed Then DB.Open()
            ' The maximum equals the row count and each insert advances the bar by one.
            ProgressBar1.Minimum = 0
            ProgressBar1.Value = 0
            ProgressBar1.Maximum = DataGridView1.Rows.Count
            ProgressBar1.Visible = True
            lblUltimoRegistro.Visible = True
            ' Staging is emptied first so that it holds only this grid's rows when GravaImportacao
            ' reads it.
            SQL = "delete ProdutosCB_ImpExp"
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()
            Dim lngRegistro As Integer
            For lngRegistro = 0 To DataGridView1.Rows.Count - 1
                SQL = "insert into ProdutosCB_ImpExp ("
                SQL = SQL & "cnpjcpfMandatorio,"
                SQL = SQL & "Produto,"
                SQL = SQL & "CB,"
                SQL = SQL & "FatorConvComercial "
                SQL = SQL & ") values ("
                ' The cnpjcpfMandatorio column receives the fixed literal 99999999999999 for every
                ' row, whatever the grid holds.
                SQL = SQL & Funcoes.aspas("99999999999999") & ","
                SQL = SQL & "?,"
                SQL = SQL & "?,"
                ' FatorConvComercial goes into the SQL text through Funcoes.SQLDecimal. Produto
                ' and CB are bound as positional parameters, in the same order as the two "?"
                ' above.
                SQL = SQL & Funcoes.SQLDecimal(DataGridView1.Rows.Item(lngRegistro).Cells("FatorConvComercial").Value.ToString.Trim) & ")"
                cmd.CommandText = SQL
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@Produto", DataGridView1.Rows.Item(lngRegistro).Cells("Produto").Value.ToString.Trim)
                cmd.Parameters.AddWithValue("@CB", DataGridView1.Rows.Item(lngRegistro).Cells("CB").Value.ToString.Trim)
                cmd.ExecuteNonQuery()
                cmd.Parameters.Clear()
                ' The bar and label are updated per row. DoEvents lets the form repaint during the
                ' loop, which would otherwise block the interface.
                ProgressBar1.Value = ProgressBar1.Value + 1
                lblUltimoRegistro.Text = "Ultimo Produto: " & DataGridView1.Rows.Item(lngRegistro).Cells("Produto").Value & _
                                         "  - Linha: " & Str(lngRegistro)
                Application.DoEvents()
            Next
            GravaImportacaoPre = True
        Catch ex As OleDbException
            MsgBox("Mensagem do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            ' The parameters are cleared here as well, so a failed insert does not leave values on
            ' the shared command.
            cmd.Parameters.Clear()
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Function
#End Region


End Class
