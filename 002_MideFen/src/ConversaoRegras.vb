' Loads, edits and deletes CFOP conversion rules stored per tax type and rule name, and lists
' incoming notes and note-item combinations checked against those rules, binding the results to
' Windows Forms list boxes, combos and grids. Every method uses the one connection DB and command
' cmd, the shared SQL string and, for grids, the shared DataSet table "Tabela". Each method opens
' DB if it is closed and closes it in Finally, so calls must not overlap. The grid loaders produce
' the column names that SalvaCFOPConversaoSintegra reads by name, so a grid filled by
' PopulaGridCFOPConvSintegra or PopulaGridRegrasFaltantes, then edited, is what the save expects.
' The tax type decides which credit-flag columns are read or written: ICMS and ICMS-SN use the two
' ICMS flags, PIS/COFINS the PIS and COFINS flags, and IPI the single IPI flag.
Imports System.Data.OleDb
Imports System.Windows.Forms

''' <summary>
''' Reads and writes CFOP/CST/usage conversion rules in TORROREXRegrasConvCFOP, keyed by tax type
''' and rule name. Every method reports errors in a message box instead of throwing.
''' </summary>
Public Class ConversaoRegras
    ''' <summary>
    ''' Every text value spliced into the SQL below goes through Funcoes.aspas before it is
    ''' appended.
    ''' </summary>
    Dim Funcoes As New TORROREXMonitorFuncoes
    ''' <summary>
    ''' DB and cmd serve every method; cmd.Connection is bound once in the constructor, and the
    ''' methods only change CommandText and, when saving, Transaction.
    ''' </summary>
    Dim DB As New OleDb.OleDbConnection
    Dim cmd As New OleDb.OleDbCommand
    ''' <summary>
    ''' Set only by SalvaCFOPConversaoSintegra, where one transaction wraps all the row deletes and
    ''' inserts of a save.
    ''' </summary>
    Dim objTran As OleDb.OleDbTransaction
    Dim DB2 As New OleDb.OleDbConnection
    Dim cmd2 As New OleDb.OleDbCommand
    Dim objTran2 As OleDb.OleDbTransaction
    ''' <summary>
    ''' Holds the single table "Tabela" that all three grid loaders refill; because it is shared,
    ''' any grid still bound to it from an earlier call shows the new contents too.
    ''' </summary>
    Dim DataSet As New DataSet
    ''' <summary>
    ''' Kept at class level so the Finally blocks can close a reader left open by an exception.
    ''' </summary>
    Dim RS As OleDb.OleDbDataReader
    ''' <summary>
    ''' Each query starts with a plain assignment that discards the previous text, then grows
    ''' through += appends.
    ''' </summary>
    Dim SQL As String

    ''' <summary>
    ''' The first argument configures DB2 and the second configures DB. Every method here runs on
    ''' DB, so swapping the arguments points all queries at the other database.
    ''' </summary>
    Public Sub New(ByVal MySettingsConnectionStringDB2 As String, ByVal MySettingsConnectionStringDB As String)
        DB.ConnectionString = MySettingsConnectionStringDB
        cmd.Connection = DB


        DB2.ConnectionString = MySettingsConnectionStringDB2
        cmd2.Connection = DB2
    End Sub
    ''' <summary>
    ''' Fills two parallel list boxes in the same loop, so index i of lstCFOP and index i of
    ''' lstCFOPDesc always describe the same CFOP. Both lists are cleared first, so an error partway
    ''' through leaves them partly filled.
    ''' </summary>
    Sub PopulaListaCFOPConversao(ByRef lstCFOP As ListBox, ByRef lstCFOPDesc As ListBox)
        Try
            If DB.State = ConnectionState.Closed Then DB.Open()

            lstCFOP.Items.Clear()
            lstCFOPDesc.Items.Clear()

            SQL = "select CFOP, Descricao from RFDCFOP with (NOLOCK)"


            cmd.CommandText = SQL
            RS = cmd.ExecuteReader
            Do While RS.Read = True
                lstCFOP.Items.Add(RS("CFOP").ToString.Trim)
                lstCFOPDesc.Items.Add(RS("Descricao").ToString.Trim)
            Loop

            RS.Close()

        Catch ex As OleDbException
            MsgBox("Aviso do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Catch excecao As Exception
            MsgBox(excecao.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Finally
            ' On success RS was already closed above, and the IsClosed test stops a second close;
            ' after an exception this releases the reader before the connection closes.
            If Not RS Is Nothing AndAlso Not RS.IsClosed Then RS.Close()
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try


    End Sub
    ''' <summary>
    ''' "Template" yields one blank row for entering new rules, and "Cadastro" loads the saved rules
    ''' of TipoImposto and NomeRegra. An empty Modalidade runs no query but still leaves the grid
    ''' with its columns cleared.
    ''' </summary>
    Sub PopulaGridCFOPConvSintegra(ByRef DataGridView1 As DataGridView, ByVal TipoImposto As String, ByVal NomeRegra As String, ByVal Modalidade As String)

        Try

            DataGridView1.Columns.Clear()

            If DB.State = ConnectionState.Closed Then DB.Open()
            ' A SELECT of constants with no FROM returns exactly one row. It gives the grid the
            ' Cadastro column names without ID, the maintenance columns or the *Original columns,
            ' so a save from it deletes by the current key values.
            If Modalidade = "Template" Then

                SQL = "SELECT "
                SQL += " CFOP = ''"
                SQL += " ,Descricao  = '' "
                SQL += " ,CST = ''"
                SQL += " ,Aplicacao = ''"
                SQL += " ,CFOPPara = ''"
                SQL += " ,CSTPara = ''"
                ' With an unrecognised tax type the template gets no credit-flag column, while the
                ' Cadastro query below falls into its Else and adds the IPI flag.
                If TipoImposto.Trim = "ICMS" Or TipoImposto.Trim = "ICMS-SN" Then
                    SQL += " ,RF_TomarCreditoICMS = ''"
                    SQL += " ,RF_TomarCreditoICMSST = ''"
                ElseIf TipoImposto.Trim = "PIS/COFINS" Then
                    SQL += " ,RF_TomarCreditoPIS = ''"
                    SQL += " ,RF_TomarCreditoCOFINS = ''"
                ElseIf TipoImposto.Trim = "IPI" Then
                    SQL += " ,RF_TomarCreditoIPI = ''"
                End If
                SQL += " ,AplicacaoComportamento = ''"
                SQL += " ,CodContIntegracao = ''"
                SQL += " ,CodContAux1 = ''"
                SQL += " ,FlagSalvar = 'N'"

            ElseIf Modalidade = "Cadastro" Then
                SQL = "select "
                SQL += "r.CFOP, "
                SQL += "c.Descricao,"
                SQL += "r.CST,"
                SQL += "r.Aplicacao,"
                SQL += "r.CFOPPara,"
                SQL += "r.CSTPara,"
                If TipoImposto.Trim = "ICMS" Or TipoImposto.Trim = "ICMS-SN" Then
                    SQL += "r.RF_TomarCreditoICMS,"
                    SQL += "r.RF_TomarCreditoICMSST,"
                ElseIf TipoImposto.Trim = "PIS/COFINS" Then
                    SQL += "r.RF_TomarCreditoPIS,"
                    SQL += "r.RF_TomarCreditoCOFINS,"
                Else
                    SQL += "r.RF_TomarCreditoIPI, "
                End If
                SQL += "r.AplicacaoComportamento,"
                SQL += "r.CodContIntegracao,"
                SQL += "r.CodContAux1,"
                ' isnull turns missing values into empty strings for the grid. Style 121 gives
                ' year-month-day hour:minute:second.milliseconds, and varchar(19) cuts the text
                ' just before the milliseconds.
                SQL += "UsuarioManutencao = isnull(r.UsuarioManutencao,''),"
                SQL += "DataHoraManutencao = isnull(convert(varchar(19),r.DataHoraManutencao,121),''),"
                SQL += "ID, "
                ' Every loaded row starts unflagged; SalvaCFOPConversaoSintegra writes only the
                ' rows whose FlagSalvar cell reads "S".
                SQL += "FlagSalvar = 'N', "
                ' These copies keep the key as it was loaded. If the user edits CFOP, CST or
                ' Aplicacao, the save deletes the row under the old key and inserts the new one,
                ' so the edit replaces the rule instead of adding a second rule.
                SQL += "CFOPOriginal = r.CFOP, "
                SQL += "CSTOriginal = r.CST, "
                SQL += "AplicacaoOriginal = r.Aplicacao "

                ' The left join keeps rules whose CFOP is absent from RFDCFOP; their Descricao
                ' comes back null.
                SQL += " from TORROREXRegrasConvCFOP r (nolock) left join RFDCFOP c (nolock) ON (c.cfop = r.cfop )"
                SQL += " where TipoImposto = " & Funcoes.aspas(TipoImposto)
                SQL += " and NomeRegra = " & Funcoes.aspas(NomeRegra)
                SQL += " order by r.CFOP, r.CST, r.Aplicacao"

            End If

            If Modalidade <> "" Then
                cmd.CommandText = SQL

                Dim da As New OleDb.OleDbDataAdapter
                da.SelectCommand = cmd
                ' Reset drops both the rows and the columns of the previous result, so Fill
                ' rebuilds the schema from this query. Without it, columns from another tax type
                ' would linger and the rows would pile up.
                If DataSet.Tables.Contains("Tabela") Then DataSet.Tables("Tabela").Reset()
                da.Fill(DataSet, "Tabela")
                DataGridView1.DataSource = DataSet
                DataGridView1.DataMember = "Tabela"
            End If

        Catch ex As OleDbException
            MsgBox("Aviso do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        Catch excecao As Exception
            MsgBox(excecao.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try


    End Sub

    ''' <summary>
    ''' Works as an upsert inside one transaction: each qualifying row first deletes the stored rule
    ''' with the same key and then inserts the grid values. It returns True only after the commit
    ''' succeeds; any exception rolls back every row, shows the message and returns False.
    ''' </summary>
    Function SalvaCFOPConversaoSintegra(ByRef DataGridView2 As DataGridView, ByVal TipoImposto As String, ByVal NomeRegra As String, ByVal VindoTelaIntegracao As Boolean, ByVal VindoImportacao As Boolean, ByVal MySettingsUsuarioLogin As String) As Boolean

        SalvaCFOPConversaoSintegra = False

        Try

            If DB.State = ConnectionState.Closed Then DB.Open()

            objTran = DB.BeginTransaction
            cmd.Transaction = objTran

            ' A row whose CSTPara, FlagSalvar or other read cell holds Nothing makes .ToString
            ' throw. The generic Catch then rolls back the whole save.
            For linha As Integer = 0 To DataGridView2.Rows.Count - 1
                ' Rows with an empty CSTPara are skipped even when flagged, so clearing CSTPara
                ' does not remove the stored rule.
                If DataGridView2.Rows(linha).Cells("CSTPara").Value.ToString.Trim.Length = 0 Then
                Else
                    If DataGridView2.Rows(linha).Cells("FlagSalvar").Value.ToString.Trim = "S" Then
                        ' Imported rows carry no original key, so they delete by their current
                        ' CFOP, CST and Aplicacao. Other rows use the *Original columns when the
                        ' grid has them, as Cadastro grids do, and fall back to the current values
                        ' for template or missing-rule grids.
                        If VindoImportacao Then
                            SQL = "delete TORROREXRegrasConvCFOP"
                            SQL += " where TipoImposto = " & Funcoes.aspas(TipoImposto)
                            SQL += " and NomeRegra = " & Funcoes.aspas(NomeRegra)
                            SQL += " and CFOP = " & Funcoes.aspas(DataGridView2.Rows(linha).Cells("CFOP").Value.ToString.Trim)
                            SQL += " and CST = " & Funcoes.aspas(DataGridView2.Rows(linha).Cells("CST").Value.ToString.Trim)
                            SQL += " and Aplicacao = " & Funcoes.aspas(DataGridView2.Rows(linha).Cells("Aplicacao").Value.ToString.Trim)
                            cmd.CommandText = SQL
                            cmd.ExecuteNonQuery()
                        Else
                            SQL = "delete TORROREXRegrasConvCFOP"
                            SQL += " where TipoImposto = " & Funcoes.aspas(TipoImposto)
                            SQL += " and NomeRegra = " & Funcoes.aspas(NomeRegra)
                            If DataGridView2.Columns.Contains("CFOPOriginal") Then
                                SQL += " and CFOP = " & Funcoes.aspas(DataGridView2.Rows(linha).Cells("CFOPOriginal").Value.ToString.Trim)
                            Else
                                SQL += " and CFOP = " & Funcoes.aspas(DataGridView2.Rows(linha).Cells("CFOP").Value.ToString.Trim)
                            End If
                            If DataGridView2.Columns.Contains("CSTOriginal") Then
                                SQL += " and CST = " & Funcoes.aspas(DataGridView2.Rows(linha).Cells("CSTOriginal").Value.ToString.Trim)
                            Else
                                SQL += " and CST = " & Funcoes.aspas(DataGridView2.Rows(linha).Cells("CST").Value.ToString.Trim)
                            End If
                            If DataGridView2.Columns.Contains("AplicacaoOriginal") Then
                                SQL += " and Aplicacao = " & Funcoes.aspas(DataGridView2.Rows(linha).Cells("AplicacaoOriginal").Value.ToString.Trim)
                            Else
                                SQL += " and Aplicacao = " & Funcoes.aspas(DataGridView2.Rows(linha).Cells("Aplicacao").Value.ToString.Trim)
                            End If
                            cmd.CommandText = SQL
                            cmd.ExecuteNonQuery()
                        End If


                        ' The column list and the value list must stay in the same order. The two
                        ' tax-type branches use identical conditions, so for an unrecognised tax
                        ' type both lists simply omit the flags.
                        SQL = "insert into TORROREXRegrasConvCFOP ("
                        SQL += "TipoImposto,"
                        SQL += "NomeRegra,"
                        SQL += "CFOP,"
                        SQL += "CST,"
                        SQL += "Aplicacao,"
                        SQL += "CFOPPara,"
                        SQL += "CSTPara,"
                        SQL += "AplicacaoComportamento,"
                        SQL += "CodContIntegracao,"
                        SQL += "CodContAux1,"

                        If TipoImposto.Trim = "ICMS" Or TipoImposto.Trim = "ICMS-SN" Then
                            SQL += "RF_TomarCreditoICMS,"
                            SQL += "RF_TomarCreditoICMSST,"
                        ElseIf TipoImposto.Trim = "PIS/COFINS" Then
                            SQL += "RF_TomarCreditoPIS,"
                            SQL += "RF_TomarCreditoCOFINS,"
                        ElseIf TipoImposto.Trim = "IPI" Then
                            SQL += "RF_TomarCreditoIPI,"
                        End If

                        SQL += "UsuarioManutencao,"
                        SQL += "DataHoraManutencao"

                        SQL += ") values ("

                        SQL += Funcoes.aspas(TipoImposto) & ","
                        SQL += Funcoes.aspas(NomeRegra) & ","
                        SQL += Funcoes.aspas(DataGridView2.Rows(linha).Cells("CFOP").Value.ToString.Trim) & ","
                        SQL += Funcoes.aspas(DataGridView2.Rows(linha).Cells("CST").Value.ToString.Trim) & ","
                        ' Unlike the other columns, Aplicacao is inserted as an unquoted number
                        ' through Val, which reads leading digits: " 3 " gives 3, "12x" gives 12
                        ' and "" gives 0.
                        SQL += Val(DataGridView2.Rows(linha).Cells("Aplicacao").Value.ToString.Trim) & ","
                        SQL += Funcoes.aspas(DataGridView2.Rows(linha).Cells("CFOPPara").Value.ToString.Trim) & ","
                        SQL += Funcoes.aspas(DataGridView2.Rows(linha).Cells("CSTPara").Value.ToString.Trim) & ","
                        SQL += Funcoes.aspas(DataGridView2.Rows(linha).Cells("AplicacaoComportamento").Value.ToString.Trim) & ","
                        SQL += Funcoes.aspas(DataGridView2.Rows(linha).Cells("CodContIntegracao").Value.ToString.Trim) & ","
                        SQL += Funcoes.aspas(DataGridView2.Rows(linha).Cells("CodContAux1").Value.ToString.Trim) & ","


                        If TipoImposto.Trim = "ICMS" Or TipoImposto.Trim = "ICMS-SN" Then
                            SQL += Funcoes.aspas(DataGridView2.Rows(linha).Cells("RF_TomarCreditoICMS").Value.ToString.Trim) & ","
                            SQL += Funcoes.aspas(DataGridView2.Rows(linha).Cells("RF_TomarCreditoICMSST").Value.ToString.Trim) & ","
                        ElseIf TipoImposto.Trim = "PIS/COFINS" Then
                            SQL += Funcoes.aspas(DataGridView2.Rows(linha).Cells("RF_TomarCreditoPIS").Value.ToString.Trim) & ","
                            SQL += Funcoes.aspas(DataGridView2.Rows(linha).Cells("RF_TomarCreditoCOFINS").Value.ToString.Trim) & ","
                        ElseIf TipoImposto.Trim = "IPI" Then
                            SQL += Funcoes.aspas(DataGridView2.Rows(linha).Cells("RF_TomarCreditoIPI").Value.ToString.Trim) & ","
                        End If


                        ' The maintenance user comes from the caller, while the timestamp is taken
                        ' by the server through Getdate.
                        SQL += Funcoes.aspas(MySettingsUsuarioLogin) & ","
                        SQL += "Getdate())"


                        cmd.CommandText = SQL
                        cmd.ExecuteNonQuery()

                    End If
                End If

            Next

            ' The commit happens only after every row has been written, so an error on the tenth
            ' row also undoes the first nine.
            objTran.Commit()

            If DB.State = ConnectionState.Open Then DB.Close()

        Catch ex As OleDbException
            Dim MensagemErro As String
            MensagemErro = ex.Message
            ' The message is captured first, then the transaction is rolled back so that no row of
            ' a failed save remains.
            If Not objTran Is Nothing Then
                objTran.Rollback()
            End If
            MsgBox("Aviso do Banco de Dados: " & MensagemErro, MsgBoxStyle.Critical, "MENSAGEM")

            ' Leaving here skips the True assignment below, so the result stays False; Finally
            ' still closes the connection.
            Exit Function

        Catch excecao As Exception
            Dim MensagemErro As String
            MensagemErro = excecao.Message
            If Not objTran Is Nothing Then
                objTran.Rollback()
            End If
            MsgBox(MensagemErro, MsgBoxStyle.Critical, "MENSAGEM")

            Exit Function
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

        SalvaCFOPConversaoSintegra = True

    End Function

    ''' <summary>
    ''' Fills whichever combo is not Nothing, preferring the ComboBox, so callers pass Nothing for
    ''' the control they do not use.
    ''' </summary>
    Function CriaComboNomeRegra(ByRef combobox As ComboBox, ByRef combo As ToolStripComboBox, _
                                    ByVal TipoImposto As String, ByVal AdicionaPadrao As Boolean) As Boolean

        Try

            If Not combobox Is Nothing Then
                combobox.Items.Clear()
            ElseIf Not combo Is Nothing Then
                combo.Items.Clear()
            End If

            ' "<PADRAO>" goes first, and the query then excludes a stored rule with that name so
            ' it is not listed twice. Without AdicionaPadrao, a stored "<PADRAO>" rule appears in
            ' its sorted place instead.
            If AdicionaPadrao Then
                If Not combobox Is Nothing Then
                    combobox.Items.Add("<PADRAO>")
                ElseIf Not combo Is Nothing Then
                    combo.Items.Add("<PADRAO>")
                End If
            End If

            If DB.State = ConnectionState.Closed Then DB.Open()

            ' The table holds one row per CFOP, CST and Aplicacao, so distinct is needed to list
            ' each rule name once.
            SQL = "select distinct NomeRegra"
            SQL += " from  TORROREXRegrasConvCFOP with (NOLOCK)"
            SQL += " where TipoImposto = " & Funcoes.aspas(TipoImposto)
            If AdicionaPadrao Then
                SQL += " and NomeRegra <> " & Funcoes.aspas("<PADRAO>")
            End If
            SQL += " order by NomeRegra"

            cmd.CommandText = SQL
            RS = cmd.ExecuteReader
            Do While RS.Read = True
                If Not combobox Is Nothing Then
                    combobox.Items.Add(RS("NomeRegra").ToString.Trim)
                ElseIf Not combo Is Nothing Then
                    combo.Items.Add(RS("NomeRegra").ToString.Trim)
                End If
            Loop

            RS.Close()


        Catch ex As OleDbException
            MsgBox("Aviso do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Catch excecao As Exception
            MsgBox(excecao.Message, MsgBoxStyle.Critical, "MENSAGEM")
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try


    End Function

    ''' <summary>
    ''' Deletes the one rule identified by all five key values, with no transaction. It returns True
    ''' whenever the statement runs, even if no row matched; on error it shows the message and
    ''' returns False.
    ''' </summary>
    Function ExcluiCFOPConversaoSintegra(ByVal TipoImposto As String, ByVal NomeRegra As String, ByVal CFOP As String, ByVal CST As String, ByVal Aplicacao As String) As Boolean

        ExcluiCFOPConversaoSintegra = False

        Try

            If DB.State = ConnectionState.Closed Then DB.Open()

            SQL = "delete TORROREXRegrasConvCFOP"
            SQL += " where TipoImposto = " & Funcoes.aspas(TipoImposto)
            SQL += " and NomeRegra = " & Funcoes.aspas(NomeRegra)
            SQL += " and CFOP = " & Funcoes.aspas(CFOP)
            SQL += " and CST = " & Funcoes.aspas(CST)
            SQL += " and Aplicacao = " & Funcoes.aspas(Aplicacao)
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            If DB.State = ConnectionState.Open Then DB.Close()

        Catch ex As OleDbException
            Dim MensagemErro As String
            MensagemErro = ex.Message
            MsgBox("Aviso do Banco de Dados: " & MensagemErro, MsgBoxStyle.Critical, "MENSAGEM")

            ' Jumping to SaiFuncao still runs Finally but bypasses the True assignment.
            GoTo SaiFuncao

        Catch excecao As Exception
            Dim MensagemErro As String
            MensagemErro = excecao.Message
            MsgBox(MensagemErro, MsgBoxStyle.Critical, "MENSAGEM")

            GoTo SaiFuncao
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

        ExcluiCFOPConversaoSintegra = True

SaiFuncao:

    End Function
    ''' <summary>
    ''' Lists note headers of one box within an emission-date range, limited to TipoEntrada 'X',
    ''' that have at least one item matching the given CFOP, the CST in the tax type's column and
    ''' the usage Aplicacao.
    ''' </summary>
    Sub PopularGridRegraNFE(ByRef DataGridView1 As DataGridView, ByVal CaixaEntrada As String, ByVal DataInicio As String, ByVal DataFinal As String, ByVal TipoImposto As String, ByVal CFOP As String, ByVal CST As String, ByVal Aplicacao As String, ByVal DefaulUsoNFEntrada As String)

        Try

            ' The default usage is spliced directly inside a quoted literal rather than through
            ' aspas, so its single quotes are doubled here: O'X becomes O''X.
            DefaulUsoNFEntrada = Replace(DefaulUsoNFEntrada, "'", "''")

            DataGridView1.Columns.Clear()
            If DB.State = ConnectionState.Closed Then DB.Open()

            SQL = "select n.Serie,"
            SQL += "n.Numero,"
            SQL += "n.DataEmissao,"
            SQL += "n.CnpjCpf,"
            SQL += "n.RazaoSocial,"
            SQL += "n.ValorTotal,"
            SQL += "n.NumeroNFE,"
            SQL += "n.ChaveAcessoNFE"
            SQL += " from TORROREXNota1 n (nolock)"
            SQL += " where n.CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
            ' CDate parses the text with the machine's date settings, and Format rewrites it as
            ' year/month/day so the comparison does not depend on them. Text that is not a date
            ' throws and ends in the generic message.
            SQL += " and n.DataEmissao	>= " & Funcoes.aspas(Format(CDate(DataInicio), "yyyy/MM/dd"))
            SQL += " and n.DataEmissao	<= " & Funcoes.aspas(Format(CDate(DataFinal), "yyyy/MM/dd"))
            SQL += " and n.TipoEntrada = 'X'"
            SQL += " and exists ("
            SQL += "select 1 from TORROREXNota1Item i (nolock)"
            SQL += " where i.CaixaEntrada = n.CaixaEntrada"
            SQL += " and i.CNPJCPFEmitente = n.CNPJCPFEmitente"
            SQL += " and i.Serie = n.Serie"
            SQL += " and i.Numero = n.Numero"
            SQL += " and i.CFOPItem	= " & Funcoes.aspas(CFOP)
            ' For an unrecognised tax type no CST condition is added, so items with any tax code
            ' match.
            If TipoImposto = "ICMS" Then
                SQL += " and  i.Tributacao = " & Funcoes.aspas(CST)
            ElseIf TipoImposto = "ICMS-SN" Then
                SQL += " and  i.Tributacao = " & Funcoes.aspas(CST)
            ElseIf TipoImposto = "IPI" Then
                SQL += " and i.TributacaoIPI = " & Funcoes.aspas(CST)
            ElseIf TipoImposto = "PIS/COFINS" Then
                SQL += " and i.TributacaoPIS = " & Funcoes.aspas(CST)
            End If
            ' Items with a null usage count as the default usage, so asking for the default
            ' Aplicacao also returns notes whose items never recorded one.
            SQL += " and isnull(i.UsoNFEntrada,'" & DefaulUsoNFEntrada & "') = " & Funcoes.aspas(Aplicacao)
            SQL += ")"

            cmd.CommandText = SQL
            If DataSet.Tables.Contains("Tabela") Then DataSet.Tables("Tabela").Reset()

            Dim da As New OleDb.OleDbDataAdapter
            da.SelectCommand = cmd
            da.Fill(DataSet, "Tabela")
            DataGridView1.DataSource = DataSet
            DataGridView1.DataMember = "Tabela"

        Catch ex As OleDbException
            MsgBox("Aviso do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        Catch excecao As Exception
            MsgBox(excecao.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try


    End Sub

    ''' <summary>
    ''' Lists the distinct CFOP, CST and usage combinations found on items of the box's 'X' notes in
    ''' the period that no rule under this tax type and rule name covers. The columns match the
    ''' Cadastro grid without the *Original columns, so the user can fill CFOPPara and CSTPara, flag
    ''' rows and save them, and the save deletes by the current values. All five credit flags come
    ''' back 'N'; the save reads only those its tax type uses.
    ''' </summary>
    Sub PopulaGridRegrasFaltantes(ByRef DataGridView1 As DataGridView, ByVal CaixaEntrada As String, ByVal DataInicio As String, ByVal DataFinal As String, ByVal TipoImposto As String, ByVal NomeRegra As String, ByVal DefaulUsoNFEntrada As String)

        Try

            DefaulUsoNFEntrada = Replace(DefaulUsoNFEntrada, "'", "''")

            DataGridView1.Columns.Clear()
            If DB.State = ConnectionState.Closed Then DB.Open()

            SQL = "select distinct "
            SQL += "CFOP	= i.CFOPItem,"
            SQL += "Descricao = c.Descricao,"
            If TipoImposto = "ICMS" Then
                SQL += "CST	= i.Tributacao,"
            ElseIf TipoImposto = "ICMS-SN" Then
                SQL += "CST	= i.Tributacao,"
            ElseIf TipoImposto = "IPI" Then
                SQL += "CST	= i.TributacaoIPI,"
            ElseIf TipoImposto = "PIS/COFINS" Then
                SQL += "CST	= i.TributacaoPIS,"
            End If
            ' The effective usage is the default when the item's value is null, empty or below 1,
            ' and otherwise the item's own value. With default '1', an item usage of '0' gives '1'
            ' and '3' stays '3'.
            SQL += "Aplicacao	= case 	when isnull(i.UsoNFEntrada,'') = '' then '" & DefaulUsoNFEntrada & "'"
            SQL += "			        when i.UsoNFEntrada < 1 then '" & DefaulUsoNFEntrada & "'"
            SQL += "			        else i.UsoNFEntrada end,"
            SQL += "CFOPPara = '',"
            SQL += "CSTPara = '',"
            SQL += "AplicacaoComportamento = '',"
            SQL += "CodContIntegracao = '',"
            SQL += "CodContAux1 = '',"
            SQL += "UsuarioManutencao = '',"
            SQL += "DataHoraManutencao = '',"
            SQL += "RF_TomarCreditoIPI = 'N',"
            SQL += "RF_TomarCreditoPIS = 'N',"
            SQL += "RF_TomarCreditoCOFINS = 'N',"
            SQL += "RF_TomarCreditoICMS = 'N',"
            SQL += "RF_TomarCreditoICMSST = 'N',"
            SQL += "FlagSalvar = 'N'"

            SQL += " from	TORROREXNota1 n(nolock), TORROREXNota1Item i (nolock) left join RFDCFOP c (nolock) ON (c.cfop = i.CFOPItem )"
            SQL += " where	n.CaixaEntrada	= i.CaixaEntrada"
            SQL += " and	n.CNPJCPFEmitente= i.CNPJCPFEmitente"
            SQL += " and	n.Serie			= i.Serie "
            SQL += " and	n.Numero		= i.Numero"
            SQL += " and	n.CaixaEntrada	= " & Funcoes.aspas(CaixaEntrada)
            ' The period is tested on the entry date, falling back to the emission date when the
            ' entry date is null.
            SQL += " and isnull(n.DataEntradaSaida, n.DataEmissao) >= " & Funcoes.aspas(Format(CDate(DataInicio), "yyyy/MM/dd"))
            SQL += " and isnull(n.DataEntradaSaida, n.DataEmissao) <= " & Funcoes.aspas(Format(CDate(DataFinal), "yyyy/MM/dd"))
            ' ICMS and ICMS-SN read the same Tributacao column and are told apart by its length: a
            ' three-character code such as '101' counts only for ICMS-SN, and a two-character code
            ' such as '00' counts only for ICMS.
            If TipoImposto = "ICMS" Then
                SQL += " and len(i.Tributacao) <> 3"
            ElseIf TipoImposto = "ICMS-SN" Then
                SQL += " and len(i.Tributacao) = 3"
            End If
            SQL += " and	n.TipoEntrada = 'X'"
            ' An item passes only if it ends up with a non-empty usage. With an empty default,
            ' items whose usage is missing drop out of the list.
            SQL += " and (	isnull(i.UsoNFEntrada,'" & DefaulUsoNFEntrada & "') <> '' "
            SQL += " 		or"
            SQL += " 		case when i.UsoNFEntrada < 1 then '" & DefaulUsoNFEntrada & "' end <> ''"
            SQL += " 	  )"
            ' A combination is listed only when no rule with the same CFOP, CST, effective usage,
            ' tax type and rule name exists, which is what makes these the missing rules.
            SQL += " and	not exists (select 1 from TORROREXRegrasConvCFOP r (nolock)"
            SQL += " where	r.CFOP			= i.CFOPItem"
            If TipoImposto = "ICMS" Then
                SQL += " and r.CST	= i.Tributacao"
            ElseIf TipoImposto = "ICMS-SN" Then
                SQL += " and r.CST	= i.Tributacao"
            ElseIf TipoImposto = "IPI" Then
                SQL += " and r.CST	= i.TributacaoIPI"
            ElseIf TipoImposto = "PIS/COFINS" Then
                SQL += " and r.CST = i.TributacaoPIS"
            End If
            ' Null, empty and below-1 usages all map to the default here too, so the value
            ' compared with r.Aplicacao equals the Aplicacao column shown in the grid.
            SQL += " and	r.Aplicacao		= case 	when isnull(i.UsoNFEntrada,'" & DefaulUsoNFEntrada & "') = '" & DefaulUsoNFEntrada & "' then '" & DefaulUsoNFEntrada & "'"
            SQL += "			                    when i.UsoNFEntrada < 1 then '" & DefaulUsoNFEntrada & "'"
            SQL += "			                    else i.UsoNFEntrada end"
            SQL += " and	r.TipoImposto = " & Funcoes.aspas(TipoImposto)
            SQL += " and	r.NomeRegra = " & Funcoes.aspas(NomeRegra) & ")"

            cmd.CommandText = SQL
            ' Clears the previous rows and columns of the shared table before this query's result
            ' replaces them.
            If DataSet.Tables.Contains("Tabela") Then DataSet.Tables("Tabela").Reset()

            Dim da As New OleDb.OleDbDataAdapter
            da.SelectCommand = cmd
            da.Fill(DataSet, "Tabela")
            DataGridView1.DataSource = DataSet
            DataGridView1.DataMember = "Tabela"

        Catch ex As OleDbException
            MsgBox("Aviso do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        Catch excecao As Exception
            MsgBox(excecao.Message, MsgBoxStyle.Critical, "MENSAGEM")
            Exit Sub
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try


    End Sub

End Class
