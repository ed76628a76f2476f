' Builds divergence reports for one CaixaEntrada and date range, comparing values read from fiscal
' documents (NF-e notes, SAT and NFC-e) against the product catalogue: CEST, NCM, EAN and goods
' origin. The opener fills the public fields before the form loads, and the Boolean flags decide
' which report the print and Excel buttons run. Each report method builds a multi-statement SQL
' Server batch as text, usually staging rows in a temp table and trimming them with UPDATE and
' DELETE steps before a final SELECT. The batch runs through the shared DB and cmd objects. The
' rows are then copied into a typed table for a rptViewer report, or bound to a grid that
' Funcoes.ExportToExcel exports.
Imports System.Data.OleDb

Public Class frmRFDDivergenciasNCM
    ''' <summary>
    ''' Shared helper used throughout for Funcoes.aspas around every literal spliced into SQL, for
    ''' VerificaCaixaEntradaDormenia in the CEST builders, and for ExportToExcel in every Excel
    ''' method.
    ''' </summary>
    Dim Funcoes As New TORROREXMonitorFuncoes

    ''' <summary>
    ''' One connection and one command serve every report on this form. Form_Load binds cmd to DB,
    ''' and each method opens DB if it is closed and closes it in its Finally. Settings placed on
    ''' cmd persist between calls. A CommandTimeout of 0 set by one report therefore still applies
    ''' when a later report on the same form instance leaves the timeout untouched.
    ''' </summary>
    Dim DB As New OleDbConnection
    Dim cmd As New OleDbCommand
    Dim RS As OleDbDataReader
    ''' <summary>
    ''' Holds the batch text. The Sql* builders assign to it and return it, and their callers then
    ''' assign the returned value back into it, so after a builder returns, SQL and the result are
    ''' the same text.
    ''' </summary>
    Dim SQL As String = ""
    ''' <summary>
    ''' Inputs the opener must set before showing the form. Form_Load copies ConnectionStringSPED
    ''' into DB, so it has to be assigned before Load fires. CaixaEntrada, UF and IndAtiv are
    ''' spliced into the WHERE clauses of the batches. NomeCaixaEntrada is used only in report
    ''' headers.
    ''' </summary>
    Public CaixaEntrada As String = ""
    Public NomeCaixaEntrada As String = ""
    Public ConnectionStringSPED As String = ""
    Public UF As String = ""
    Public IndAtiv As String = ""
    ''' <summary>
    ''' Report selectors. btnImprimir tests them in the order CEST, OrigemMercadoria, EAN, SAT, NFC,
    ''' NCMSAT, NCMNFC, so when two are set the earlier one wins. With none of them set, ImprimeNCM
    ''' runs and NCMSaida chooses between exit notes and entry notes.
    ''' </summary>
    Public EAN As Boolean = False
    Public CEST As Boolean = False
    Public OrigemMercadoria As Boolean = False
    Public SAT As Boolean = False
    Public NFC As Boolean = False
    Public NCMSaida As Boolean = False
    Public NCMSAT As Boolean = False
    Public NCMNFC As Boolean = False
    ''' <summary>
    ''' Passed on unchanged to frmTORROREXParticipante and to the Participante lookup that resolves
    ''' the typed CNPJ/CPF; none of the report queries reads them.
    ''' </summary>
    Public MySettingsConnectionStringMYGASGER As String = ""
    Public MySettingsConnectionStringCENTRALIZADOR As String = ""
    Public MySettingsIDCentralizador As String = ""
    Public MySettingsUsuarioLogin As String = ""
    Public MySettingsEstaServidorHistorico As String = ""

    ''' <summary>
    ''' Runs on first show, so the public fields must already be set. lblCOD_PART starts blank and
    ''' is filled only by a successful participant lookup.
    ''' </summary>
    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DB.ConnectionString = ConnectionStringSPED
        cmd.Connection = DB
        lblCOD_PART.Text = ""
        grbOrdem.Visible = False
        grbFormas.Visible = False

        ' SAT reports never read txtCnpjCpf, so the participant filter and its lookup link are
        ' hidden for them.
        If SAT Then
            Label51.Visible = False
            txtCnpjCpf.Visible = False
            lnkCadParticipante.Visible = False
        End If

        ' Only the SAT and NFC-e CEST reports read the four checkboxes. The defaults ckbcodigo
        ' plus ckbsimples pass opcaoimpressao=True and opcaorelatorio=True, which gives the
        ' grouped per-product report ordered by CodigoProduto. For every other report the groups
        ' stay hidden and their values are ignored.
        If SAT Or NFC Then
            grbOrdem.Visible = True
            ckbcodigo.Checked = True
            ckbnumeracao.Checked = False
            grbFormas.Visible = True
            ckbsimples.Checked = True
            ckbcompleto.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Close runs the normal closing events first; Dispose then releases the form and its controls,
    ''' so the form cannot be shown again afterwards.
    ''' </summary>
    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Opens the participant register in prompt mode, forwarding the same connection strings and
    ''' settings this form received, and blocks until it is closed.
    ''' </summary>
    Private Sub lnkCadParticipante_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCadParticipante.LinkClicked
        Dim frm As New frmTORROREXParticipante
        frm.MySettingsConnectionStringMYGASGER = MySettingsConnectionStringMYGASGER
        frm.MySettingsConnectionStringCENTRALIZADOR = MySettingsConnectionStringCENTRALIZADOR
        frm.MySettingsIDCentralizador = MySettingsIDCentralizador
        frm.MySettingsUsuarioLogin = MySettingsUsuarioLogin
        frm.EstaServidorHistorico = MySettingsEstaServidorHistorico
        frm.Text = "Cadastro de Participantes -    (" + CaixaEntrada + ")"
        frm.CaixaEntrada = CaixaEntrada
        frm.ConnectionStringSPED = ConnectionStringSPED
        frm.PromptNomePassado = ""
        frm.ModoPrompt = True
        frm.ShowDialog()

        ' A non-blank PromptCodigoRetorno is copied into the filter box and pushed through
        ' txtCnpjCpf_LostFocus, so a value picked in the register is validated exactly like a
        ' typed one. The original sender and e are passed along.
        If frm.PromptCodigoRetorno.Trim.Length <> 0 Then
            txtCnpjCpf.Text = frm.PromptCodigoRetorno.Trim
            txtCnpjCpf_LostFocus(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Resolves the typed CNPJ/CPF into a participant code shown in lblCOD_PART. A blank box skips
    ''' the lookup and leaves lblCOD_PART unchanged. The report queries filter on the trimmed text
    ''' of txtCnpjCpf, not on lblCOD_PART.
    ''' </summary>
    Private Sub txtCnpjCpf_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCnpjCpf.LostFocus
        If txtCnpjCpf.Text.Trim.Length = 0 Then Exit Sub

        ' MySQLBDF ends up holding the centralizador connection string, so the Participante object
        ' receives that string in both its second and third arguments.
        Dim MySQLBDF As String = ConnectionStringSPED
        MySQLBDF = MySettingsConnectionStringCENTRALIZADOR
        Dim objParticipante As New Participante(MySettingsConnectionStringMYGASGER, MySettingsConnectionStringCENTRALIZADOR, MySQLBDF)
        lblCOD_PART.Text = objParticipante.SelectItem(txtCnpjCpf.Text.Trim)

        ' An empty result from SelectItem counts as not found: the box is cleared and refocused.
        ' Because the box is now blank, the report queries then run without the participant
        ' filter.
        If lblCOD_PART.Text.Trim.Length = 0 Then
            MsgBox("CÓDIGO DO PARTICIPANTE inválido!", MsgBoxStyle.Information, "MENSAGEM")
            txtCnpjCpf.Text = ""
            txtCnpjCpf.Focus()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Only the SAT and NFC-e branches read the checkboxes. In each, ckbcodigo.Checked is passed as
    ''' opcaoimpressao, which controls ordering, and ckbsimples.Checked as opcaorelatorio, which
    ''' chooses the grouped or the detailed layout.
    ''' </summary>
    Private Sub btnImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImprimir.Click
        If CEST Then
            ImprimeCEST()
        ElseIf OrigemMercadoria Then
            ImprimeOrigemMercadoria()
        ElseIf EAN Then
            ImprimeEAN()
        ElseIf SAT Then
            ImprimeSATDivergenciaCEST(ckbcodigo.Checked, ckbsimples.Checked)
        ElseIf NFC Then
            ImprimeNFCDivergenciaCEST(ckbcodigo.Checked, ckbsimples.Checked)
        ElseIf NCMSAT Then
            ImprimeSATDivergenciaNCM()
        ElseIf NCMNFC Then
            Imprime_DivergenciaNCM_NFC()
        Else
            ImprimeNCM(NCMSaida)
        End If
    End Sub

    ''' <summary>
    ''' Mirrors btnImprimir except that no branch tests NCMNFC. A form opened with NCMNFC, or with
    ''' NCMSaida, therefore reaches ImprimeNCMExcel, which always selects entry notes (TipoEntrada =
    ''' 'X').
    ''' </summary>
    Private Sub btnExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcel.Click
        If CEST Then
            ImprimeCESTExcel()
        ElseIf OrigemMercadoria Then
            ImprimeOrigMercadoriaExcel()
        ElseIf EAN Then
            ImprimeEANExcel()
        ElseIf SAT Then
            ImprimeSATDivergenciaCESTExcel(ckbcodigo.Checked, ckbsimples.Checked)
        ElseIf NFC Then
            ImprimeNFCDivergenciaCESTExcel(ckbcodigo.Checked, ckbsimples.Checked)
        ElseIf NCMSAT Then
            ImprimeSATDivergenciaNCMExcel()
        Else
            ImprimeNCMExcel()
        End If
    End Sub

    ''' <summary>
    ''' The four handlers below chain through one another because each Checked assignment raises the
    ''' matching CheckedChanged event. Checking ckbcodigo only clears ckbnumeracao; it does not
    ''' touch the layout pair.
    ''' </summary>
    Private Sub ckbcodigo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckbcodigo.CheckedChanged
        If ckbcodigo.Checked Then
            ckbnumeracao.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Document-number ordering forces the complete layout. Trace: ckbnumeracao checked → ckbcodigo
    ''' False, ckbsimples False, ckbcompleto True → ckbcompleto's handler clears ckbsimples again.
    ''' The builders then get opcaoimpressao=False and opcaorelatorio=False, giving detail rows
    ''' ordered by document number.
    ''' </summary>
    Private Sub ckbnumeracao_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckbnumeracao.CheckedChanged
        If ckbnumeracao.Checked Then
            ckbcodigo.Checked = False
            ckbsimples.Checked = False
            ckbcompleto.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' The simple (grouped) layout forces code ordering. Trace: ckbsimples checked → ckbcompleto
    ''' False, ckbnumeracao False, ckbcodigo True → ckbcodigo's handler clears ckbnumeracao again.
    ''' Unchecking a box changes nothing else, so a user can end up with neither box of a pair
    ''' checked.
    ''' </summary>
    Private Sub ckbsimples_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckbsimples.CheckedChanged
        If ckbsimples.Checked Then
            ckbcompleto.Checked = False
            ckbnumeracao.Checked = False
            ckbcodigo.Checked = True
        End If
    End Sub

    Private Sub ckbcompleto_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckbcompleto.CheckedChanged
        If ckbcompleto.Checked Then
            ckbsimples.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Returns, without running it, the batch for NFC-e CEST divergences. It stages each NFC-e
    ''' item, resolves the item code to a catalogue product, looks up the catalogue CEST for UF and
    ''' IndAtiv, and discards matches and out-of-scope products. opcaorelatorio picks grouped or
    ''' detail output, and either flag true orders by product code. On any exception it shows a
    ''' message and returns an empty string.
    ''' </summary>
    Private Function SqlNFCDivergenciaCEST(ByVal opcaoimpressao As Boolean, ByVal opcaorelatorio As Boolean) As String
        Try
            ' The builder does not run the batch itself. The Finally closes DB even when the
            ' caller opened it, and the caller's da.Fill then opens the closed connection for the
            ' duration of the batch and closes it again.
            If DB.State = ConnectionState.Closed Then DB.Open()

            Dim PeriodoDe As String = ""
            Dim PeriodoAte As String = ""
            ' yyyy/MM/dd text is used for both bounds. The bounds are inclusive (>= and <=), so a
            ' range from one day to the same day returns that day's documents.
            PeriodoDe = Format(txtPeriodoDe.Value, "yyyy/MM/dd")
            PeriodoAte = Format(txtPeriodoAte.Value, "yyyy/MM/dd")

            ' #t is a session temp table. Every statement below is appended into one command text
            ' and sent as a single batch, so each later UPDATE, DELETE and SELECT sees it. The
            ' three cadastro-side columns are seeded with '' so that the ISNULL(...,'') = '' tests
            ' below treat unmatched rows as empty.
            SQL = "CREATE TABLE #t ("
            SQL &= " NumeroNFC		        int			NULL,"
            SQL &= " DataEmissao		    date		NULL,"
            SQL &= " CodigoProduto	        char(25)	NULL,"
            SQL &= " Descricao		        char(120)	NULL,"
            SQL &= " CESTNota		        varchar(60)	NULL,"
            SQL &= " CESTCadastro	        varchar(9)	NULL,"
            SQL &= " CodigoProdutoCadastro varchar(25) NULL)"
            SQL &= vbCrLf
            ' Items join their header on CaixaEntrada, emitter, number and series, and headers
            ' with Status '7' are excluded. CESTNota is right-trimmed with NULL turned into '', so
            ' an item without a CEST compares as ''.
            SQL &= "INSERT #t (NumeroNFC, DataEmissao, CodigoProduto, Descricao, CESTNota, CESTCadastro, CodigoProdutoCadastro)"
            SQL &= "SELECT "
            SQL &= "n.NumeroNFE, "
            SQL &= "n.DataEmissao, "
            SQL &= "i.CodigoProduto, "
            SQL &= "i.Descricao, "
            SQL &= "RTRIM(isnull(i.CEST, ''))," '-- Coluna CESTNota
            SQL &= "'',"
            SQL &= "''"
            SQL &= "FROM RFDNFC n WITH (NOLOCK),  RFDNFCItem i WITH (NOLOCK)"
            SQL &= "WHERE(n.CaixaEntrada = i.CaixaEntrada)"
            SQL &= "AND		n.CNPJCPFEmitente	= i.CNPJCPFEmitente  "
            SQL &= "AND		n.NumeroNFE	= i.NumeroNFE  "
            SQL &= "AND		n.Serie	= i.Serie  "
            SQL &= "AND		n.CaixaEntrada      = " & Funcoes.aspas(CaixaEntrada)
            SQL &= "AND		n.DataEmissao		>= " & Funcoes.aspas(PeriodoDe)
            SQL &= "AND		n.DataEmissao		<= " & Funcoes.aspas(PeriodoAte)
            SQL &= "AND		n.Status			<> '7' "
            SQL &= vbCrLf

            SQL &= "UPDATE #t "

            ' Both branches append the same clause. The result of VerificaCaixaEntradaDormenia
            ' therefore does not change the SQL, here or in the three steps below; the call is
            ' still made each time.
            If Funcoes.VerificaCaixaEntradaDormenia(MySettingsConnectionStringMYGASGER, CaixaEntrada) Then
                SQL &= "SET CodigoProdutoCadastro = Produto "
            Else
                '-- caso o cara nao tenha cadastro pelo cod barra do fabricante no cadastro de produtos
                SQL &= "SET CodigoProdutoCadastro = Produto "
            End If


            ' First matching step: a product whose barcode in ProdutosCB equals the item code
            ' numerically. Try_Convert strips leading-zero differences, so '0007891234' and
            ' '7891234' both become 7891234 and match. Non-numeric text converts to NULL, and NULL
            ' never equals NULL, so such codes never match here. No empty check is needed because
            ' every row still holds the seeded ''.
            SQL &= "FROM ProdutosCB "
            SQL &= "WHERE Try_Convert(BigInt,ProdutosCB.CB) = Try_Convert(BigInt,#t.CodigoProduto) "
            SQL &= vbCrLf

            ' Second step: an exact text match on Produtos.Produto, applied only to rows the
            ' barcode step left empty. An earlier match is therefore never overwritten.
            SQL &= "UPDATE #t "

            If Funcoes.VerificaCaixaEntradaDormenia(MySettingsConnectionStringMYGASGER, CaixaEntrada) Then
                SQL &= "SET CodigoProdutoCadastro = Produto "
                SQL &= "FROM Produtos "
                SQL &= "WHERE Produtos.Produto = #t.CodigoProduto "
            Else
                SQL &= "SET CodigoProdutoCadastro = Produto "
                SQL &= "FROM Produtos "
                SQL &= "WHERE Produtos.Produto = #t.CodigoProduto "
            End If

            SQL &= "AND  ISNULL(CodigoProdutoCadastro,'') = ''"
            SQL &= vbCrLf

            ' Third step: a numeric match on Produtos.Produto for rows still unmatched. For
            ' example, item code '00123' reaches product '123' here when the exact-text step
            ' failed.
            SQL &= "UPDATE #t "

            If Funcoes.VerificaCaixaEntradaDormenia(MySettingsConnectionStringMYGASGER, CaixaEntrada) Then
                SQL &= "SET CodigoProdutoCadastro = Produto "
                SQL &= "FROM Produtos "
                SQL &= "WHERE Try_Convert(BigInt,Produtos.Produto) = Try_Convert(BigInt,#t.CodigoProduto) "
            Else
                SQL &= "SET CodigoProdutoCadastro = Produto "
                SQL &= "FROM Produtos "
                SQL &= "WHERE Try_Convert(BigInt,Produtos.Produto) = Try_Convert(BigInt,#t.CodigoProduto) "
            End If

            SQL &= "AND  ISNULL(CodigoProdutoCadastro,'') = ''"
            SQL &= vbCrLf

            ' Last step: a numeric match against the catalogue's own CB column. The order of the
            ' four steps sets precedence: when an item code fits several products by different
            ' rules, the earliest step's product is kept.
            SQL &= "UPDATE #t "

            If Funcoes.VerificaCaixaEntradaDormenia(MySettingsConnectionStringMYGASGER, CaixaEntrada) Then
                SQL &= "SET CodigoProdutoCadastro = Produto "
                SQL &= "FROM Produtos "
                SQL &= "WHERE Try_Convert(BigInt,Produtos.CB) = Try_Convert(BigInt,#t.CodigoProduto) "
            Else
                SQL &= "SET CodigoProdutoCadastro = Produto "
                SQL &= "FROM Produtos "
                SQL &= "WHERE Try_Convert(BigInt,Produtos.CB) = Try_Convert(BigInt,#t.CodigoProduto) "
            End If

            SQL &= "AND  ISNULL(CodigoProdutoCadastro,'') = ''"
            SQL &= vbCrLf

            ' The catalogue CEST comes from ProdutosSefaz for this UF and IndAtiv, restricted to
            ' rows whose validity window contains today's server date, with dots removed:
            ' '17.001.00' becomes '1700100'. Products without such a row keep the seeded ''.
            SQL &= "UPDATE #t "
            SQL &= "SET CESTCadastro = REPLACE(CEST,'.','') "
            SQL &= "FROM ProdutosSefaz p "
            SQL &= "WHERE #t.CodigoProdutoCadastro = p.Produto "
            SQL &= "AND p.UF = " & Funcoes.aspas(UF)
            SQL &= "AND GETDATE() BETWEEN VigenciaInicio AND VigenciaFinal "
            SQL &= "AND p.IndAtivProd = " & Funcoes.aspas(IndAtiv)
            SQL &= vbCrLf

            ' Removes the rows that are not divergences: those whose note CEST equals the cleaned
            ' catalogue CEST, and those whose note CEST is '0000000'. Because unmatched rows hold
            ' '', an item with no CEST whose product also has no valid Sefaz row compares '' = ''
            ' and is dropped as well.
            SQL &= "DELETE FROM #t where CESTNota = REPLACE(CESTCadastro,'.','') or CESTNota = '0000000' "
            SQL &= vbCrLf

            ' Drops any row whose product has a valid ProdutosSefaz row for this UF and IndAtiv
            ' with a CST outside '10', '60' and '70'. Only products in those three CSTs, or with
            ' no valid Sefaz row at all, can appear in the report.
            SQL &= "DELETE FROM #t "
            SQL &= "WHERE exists ( "
            SQL &= "   SELECT 1 FROM ProdutosSefaz p with (NOLOCK) "
            SQL &= "   WHERE #t.CodigoProdutoCadastro = p.Produto "
            SQL &= "   AND p.UF = " & Funcoes.aspas(UF)
            SQL &= "   AND GETDATE() BETWEEN VigenciaInicio AND VigenciaFinal "
            SQL &= "   AND p.IndAtivProd = " & Funcoes.aspas(IndAtiv)
            SQL &= "   AND p.CST not in ('10','60','70') "
            SQL &= ")"
            SQL &= vbCrLf

            ' The grouped layout collapses repeated documents into one row per distinct
            ' CodigoProduto, CodigoProdutoCadastro, CESTNota and CESTCadastro. MAX(Descricao)
            ' picks a single text when the descriptions on the notes differ. The detail layout
            ' keeps one row per remaining item.
            If opcaorelatorio Then
                SQL &= "select "
                SQL &= "CodigoProduto, "
                SQL &= "CodigoProdutoCadastro, "
                SQL &= "Descricao = MAX(Descricao), "
                SQL &= "CESTNota, "
                SQL &= "CESTCadastro "
                SQL &= "from #t "
                SQL &= "group by CESTCadastro, CodigoProdutoCadastro, CESTNota, CodigoProduto "
            Else
                SQL &= " select "
                SQL &= " NumeroNFC,"
                SQL &= " DataEmissao,"
                SQL &= " CodigoProduto,"
                SQL &= " CodigoProdutoCadastro,"
                SQL &= " Descricao,"
                SQL &= " CESTCadastro,"
                SQL &= " CESTNota"
                SQL &= " from #t "
            End If


            ' Product-code ordering applies when either flag is set. Only numeration with the
            ' complete layout (both False) orders by NumeroNFC, a column that exists only in the
            ' detail SELECT chosen in that same case.
            If opcaoimpressao Or opcaorelatorio Then
                SQL &= "order by CodigoProduto"
            Else
                SQL &= "order by NumeroNFC"
            End If

            Return SQL
        Catch ex As OleDb.OleDbException
            MsgBox("Mensagem do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Return String.Empty
        Catch ex As Exception
            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Return String.Empty
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Function

    ''' <summary>
    ''' Returns, without running it, the NF-e entry-note query for EAN divergences; it touches
    ''' neither DB nor SQL. Items are tied to the catalogue through CodigoProdutoEfetivado,
    ''' restricted to catalogue rows whose CnpjCpfMandatorio is the fixed value in the filter, and
    ''' filtered by DataEmissao between the two given yyyy/MM/dd bounds.
    ''' </summary>
    Private Function SqlDivergenciaEANs(ByVal PeriodoDe As String, ByVal PeriodoAte As String) As String
        Dim stringSQL As String = "SELECT"
        stringSQL &= " p.Produto,"
        stringSQL &= " p.Descricao,"
        stringSQL &= " EANCadastro = p.CB,"
        stringSQL &= " n.CaixaEntrada,"
        stringSQL &= " n.CNPJCPFEmitente,"
        stringSQL &= " RazaoSocial = a.RazaoSocial,"
        stringSQL &= " Atividade = case	a.Ativ39ICMS"
        stringSQL &= " 					when 'A' then 'Atacado'"
        stringSQL &= " 					when 'V' then 'Varejo'"
        stringSQL &= " 					when 'I' then 'Indústria' end,"
        stringSQL &= " MAX(n.Serie) as Serie,"
        stringSQL &= " MAX(n.Numero) as Numero,"
        stringSQL &= " MAX(n.DataEmissao) as DataEmissao,"
        stringSQL &= " EANNota = i.EAN, "
        stringSQL &= " EANTribNota = i.EANTrib "
        stringSQL &= " FROM	Produtos p WITH (NOLOCK), RFDNota1 n WITH (NOLOCK)"
        stringSQL &= " LEFT JOIN Participante a ON (a.CnpjCpf = n.CNPJCPFEmitente),"
        stringSQL &= " RFDNota1Item i WITH (NOLOCK) "
        stringSQL &= " WHERE n.CaixaEntrada      =" & Funcoes.aspas(CaixaEntrada)
        stringSQL &= " AND	n.CaixaEntrada		= i.CaixaEntrada"
        stringSQL &= " AND	n.CNPJCPFEmitente	= i.CNPJCPFEmitente"
        stringSQL &= " AND	n.Serie				= i.Serie"
        stringSQL &= " AND	n.Numero			= i.Numero"
        stringSQL &= " AND	p.CnpjCpfMandatorio	= '99999999999999'"
        stringSQL &= " AND	p.Produto			= i.CodigoProdutoEfetivado"
        stringSQL &= " AND	n.TipoEntrada		= 'X'"
        stringSQL &= " AND	n.DataEmissao BETWEEN " & Funcoes.aspas(PeriodoDe) & " AND " & Funcoes.aspas(PeriodoAte)

        ' An item passes this group when its EANTrib is blank, is 'SEM GTIN', or differs from the
        ' catalogue CB. Before that comparison, an EANTrib longer than 13 characters that starts
        ' with '0' loses that one zero: '07891234567890' becomes '7891234567890', so it still
        ' counts as equal when CB is '7891234567890'.
        stringSQL &= " AND (" ' Filtra as diferenças, pode acontecer de o EAN do produto não ser igual e não ser diferença
        stringSQL &= "       ISNULL(i.EANTrib, '') = '' "
        stringSQL &= "       OR i.EANTrib = 'SEM GTIN'  "
        stringSQL &= "       OR (" 'Se os EANs nota e cadastro forem diferentes, mas o EANTrib for uma versão com zero, não é divergência
        stringSQL &= "           i.EANTrib <> 'SEM GTIN'"
        stringSQL &= "           AND ISNULL(i.EANTrib, '') <> ''"
        stringSQL &= "           AND ("
        stringSQL &= "               CASE WHEN LEN(i.EANTrib) > 13 AND LEFT(i.EANTrib, 1) = '0' THEN RIGHT(i.EANTrib, LEN(i.EANTrib) - 1)"
        stringSQL &= "                   ELSE i.EANTrib END"
        stringSQL &= "           ) <> p.CB))"
        ' Neither the note's EANTrib nor its EAN may be among the product's alternative barcodes
        ' in ProdutosCB. A code registered there therefore never shows as a divergence, even when
        ' it differs from CB.
        stringSQL &= " AND i.EANTrib NOT IN (SELECT cb.CB FROM ProdutosCB cb WHERE cb.Produto = p.Produto) "
        stringSQL &= " AND i.EAN NOT IN (SELECT cb.CB FROM ProdutosCB cb WHERE cb.Produto = p.Produto)"
        ' Products with an empty catalogue CB are left out, so there is always a registered EAN to
        ' show. Items whose stock unit is KG, in any letter case, are also excluded.
        stringSQL &= " AND NOT (ISNULL(p.CB, '') = '')"

        stringSQL &= " and UPPER(isnull(p.UnidadeEstoque,'')) <> 'KG'"

        ' Applied only when the filter box holds text, as a comparison against the trimmed box
        ' contents.
        If txtCnpjCpf.Text.Trim.Length > 0 Then
            stringSQL &= " AND	n.CnpjCpf	=" & Funcoes.aspas(txtCnpjCpf.Text.Trim)
        End If

        ' One row per product, emitter and note EAN/EANTrib pair. Serie, Numero and DataEmissao
        ' are separate MAX aggregates, each computed on its own across the grouped notes.
        stringSQL &= " GROUP BY p.Descricao, p.Produto, p.CB, n.CaixaEntrada, n.CNPJCPFEmitente, a.RazaoSocial, a.Ativ39ICMS, i.EAN, i.EANTrib"
        stringSQL &= " ORDER BY p.Descricao, a.RazaoSocial"
        Return stringSQL
    End Function

    ''' <summary>
    ''' This uses the same code-matching steps as the CEST builders, without the
    ''' VerificaCaixaEntradaDormenia call. It then compares the NCM in the NFC-e item with
    ''' Capitulo+Item of the matched product.
    ''' </summary>
    Private Function SqlDivergenciaNCM_NFC() As String
        ' The connection handling and the error path match SqlNFCDivergenciaCEST: the Finally
        ' closes DB, and any exception yields a message and an empty string.
        Try
            If DB.State = ConnectionState.Closed Then DB.Open()

            Dim PeriodoDe As String = ""
            Dim PeriodoAte As String = ""
            PeriodoDe = Format(txtPeriodoDe.Value, "yyyy/MM/dd")
            PeriodoAte = Format(txtPeriodoAte.Value, "yyyy/MM/dd")

            ' Unlike the CEST staging table, this one keeps CaixaEntrada for the report. It stores
            ' the note's NCM as NCMXML, and NCMCadastro stays '' until the final SELECT computes
            ' it.
            SQL = "CREATE TABLE #t ( "
            SQL &= " NumeroNFC		        int			NULL, "
            SQL &= " DataEmissao		    date		NULL, "
            SQL &= " CaixaEntrada	        char(50)	NULL, "
            SQL &= " CodigoProduto	        char(25)	NULL, "
            SQL &= " Descricao		        char(120)	NULL, "
            SQL &= " NCMXML                char(25)	NULL, "
            SQL &= " NCMCadastro           char(25)	NULL, "
            SQL &= " CodigoProdutoCadastro varchar(25) NULL) "
            SQL &= vbCrLf

            SQL &= " INSERT #t (NumeroNFC, DataEmissao, CaixaEntrada, CodigoProduto, Descricao, NCMXML, NCMCadastro, CodigoProdutoCadastro) "
            SQL &= " SELECT "
            SQL &= " n.NumeroNFE, "
            SQL &= " n.DataEmissao, "
            SQL &= " n.CaixaEntrada, "
            SQL &= " i.CodigoProduto, "
            SQL &= " i.Descricao, "
            SQL &= " i.NCM, "
            SQL &= " '', "
            SQL &= " '' "
            SQL &= " FROM RFDNFC n WITH (NOLOCK) "
            SQL &= " INNER JOIN RFDNFCItem i WITH (NOLOCK) ON n.CaixaEntrada = i.CaixaEntrada "
            SQL &= " WHERE	    n.NumeroNFE	= i.NumeroNFE "
            SQL &= " AND		n.Serie	= i.Serie "
            SQL &= " AND		n.CNPJCPFEmitente	= i.CNPJCPFEmitente "
            SQL &= " AND		n.CaixaEntrada  = " & Funcoes.aspas(CaixaEntrada)
            SQL &= " AND		n.DataEmissao  >= " & Funcoes.aspas(PeriodoDe)
            SQL &= " AND		n.DataEmissao  <= " & Funcoes.aspas(PeriodoAte)
            SQL &= " AND		n.Status	   <> '7' "
            SQL &= vbCrLf

            SQL &= " UPDATE #t "
            SQL &= " SET CodigoProdutoCadastro = Produto "
            SQL &= " FROM ProdutosCB "
            SQL &= " WHERE Try_Convert(BigInt,ProdutosCB.CB) = Try_Convert(BigInt,#t.CodigoProduto) "
            SQL &= vbCrLf

            SQL &= " UPDATE #t "
            SQL &= " SET CodigoProdutoCadastro = Produto "
            SQL &= " FROM Produtos "
            SQL &= " WHERE Produtos.Produto = #t.CodigoProduto "
            SQL &= " AND  ISNULL(CodigoProdutoCadastro,'') = ''"
            SQL &= vbCrLf

            SQL &= " UPDATE #t "
            SQL &= " SET CodigoProdutoCadastro = Produto "
            SQL &= " FROM Produtos "
            SQL &= " WHERE Try_Convert(BigInt,Produtos.Produto) = Try_Convert(BigInt,#t.CodigoProduto) "
            SQL &= " AND  ISNULL(CodigoProdutoCadastro,'') = ''"
            SQL &= vbCrLf

            SQL &= " UPDATE #t "
            SQL &= " SET CodigoProdutoCadastro = Produto "
            SQL &= " FROM Produtos "
            SQL &= " WHERE Try_Convert(BigInt,Produtos.CB) = Try_Convert(BigInt,#t.CodigoProduto) "
            SQL &= " AND  ISNULL(CodigoProdutoCadastro,'') = ''"
            SQL &= vbCrLf

            ' The catalogue NCM is Capitulo concatenated with Item. NCMXML is char(25) and keeps
            ' trailing padding, but SQL Server ignores trailing spaces in <>, so '22021000' padded
            ' to 25 characters still equals '22021000'. Rows without a matched product drop out at
            ' the INNER JOIN, and deactivated or SPED-blocked products are excluded.
            SQL &= " select "
            SQL &= " NumeroNFC,"
            SQL &= " DataEmissao,"
            SQL &= " CodigoProduto,"
            SQL &= " #t.CaixaEntrada, "
            SQL &= " #t.Descricao, "
            SQL &= " NCMXML, "
            SQL &= " NCMCadastro = p.Capitulo+p.Item, "
            SQL &= " CodigoProdutoCadastro "
            SQL &= " from #t "
            SQL &= " INNER JOIN produtos p with(nolock) on p.produto = #t.CodigoProdutoCadastro "
            SQL &= " where #t.ncmxml <> p.Capitulo+p.Item "
            SQL &= " AND NOT p.Desativado = 'S'"
            SQL &= " AND NOT p.BloqueadoImpSPED = 'S'"
            SQL &= " order by descricao, numeronfc, CodigoProdutoCadastro "

            Return SQL
        Catch ex As OleDb.OleDbException
            MsgBox("Mensagem do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Return String.Empty
        Catch ex As Exception
            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Return String.Empty
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Function

    ''' <summary>
    ''' Prints the NFC-e CEST report after a Yes/No confirmation. The batch from
    ''' SqlNFCDivergenciaCEST runs through the shared cmd, the rows are copied into one of two typed
    ''' tables according to opcaorelatorio, and the matching report opens modally in rptViewer.
    ''' </summary>
    Private Sub ImprimeNFCDivergenciaCEST(ByVal opcaoimpressao As Boolean, ByVal opcaorelatorio As Boolean)
        If MsgBox("Deseja Gerar o Relatório de Divergências Cadastro x NFC-e?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then Exit Sub
        Try
            If DB.State = ConnectionState.Closed Then DB.Open()
            Dim PeriodoDe As String = ""
            Dim PeriodoAte As String = ""
            PeriodoDe = Format(txtPeriodoDe.Value, "yyyy/MM/dd")
            PeriodoAte = Format(txtPeriodoAte.Value, "yyyy/MM/dd")

            SQL = SqlNFCDivergenciaCEST(opcaoimpressao, opcaorelatorio)

            ' 0 removes the command timeout, so long batches are not cut off. The setting stays on
            ' the shared cmd for later reports.
            cmd.CommandTimeout = 0
            cmd.CommandText = SQL
            Dim ds As New DataSet
            Dim da As New OleDbDataAdapter

            da.SelectCommand = cmd
            ' Fill returns the result set of the final SELECT; the temp-table statements before it
            ' produce no rows of their own. ds.Tables(0) below therefore holds the report rows.
            da.Fill(ds, "Tabela")

            Dim LinhaRelatorio As MideFen.Relatorio.DivergenciaCESTSATRow
            Dim LinhaRelatorio_PorProduto As MideFen.Relatorio.DivergenciaCESTSAT_PorProdutoRow

            ' Both typed tables are created on every run, but only the one chosen by
            ' opcaorelatorio is filled. The Namespace values set here identify the two tables.
            Dim objRelatorio As New MideFen.Relatorio.DivergenciaCESTSATDataTable
            objRelatorio.Namespace = "DivergenciaCESTNFC"

            Dim objRelatorio_PorProduto As New MideFen.Relatorio.DivergenciaCESTSAT_PorProdutoDataTable
            objRelatorio_PorProduto.Namespace = "DivergenciaCESTNFC_PorProduto"

            ' Maximum equals the row count and each loop pass adds 1, so Value ends exactly at
            ' Maximum. With zero rows the loop body never runs. DoEvents lets the form repaint
            ' during long copies.
            ProgressBar1.Maximum = ds.Tables(0).Rows.Count
            ProgressBar1.Value = 0
            ProgressBar1.Visible = True

            If opcaorelatorio Then
                For i As Integer = 0 To ds.Tables(0).Rows.Count - 1

                    ProgressBar1.Value += 1
                    Application.DoEvents()
                    LinhaRelatorio_PorProduto = objRelatorio_PorProduto.NewRow

                    LinhaRelatorio_PorProduto.CodigoProduto = ds.Tables(0).Rows(i)("CodigoProduto").ToString.Trim
                    ' The catalogue code is left-padded with zeros to 6 characters: '123' becomes
                    ' '000123'. A code of 6 or more characters is unchanged, and an empty code
                    ' becomes '000000'.
                    LinhaRelatorio_PorProduto.CodigoProdutoCadastro = ds.Tables(0).Rows(i)("CodigoProdutoCadastro").ToString.PadLeft(6, "0"c)
                    LinhaRelatorio_PorProduto.Descricao = ds.Tables(0).Rows(i)("Descricao").ToString.Trim
                    LinhaRelatorio_PorProduto.CESTNota = ds.Tables(0).Rows(i)("CESTNota").ToString.Trim
                    LinhaRelatorio_PorProduto.CESTCadastro = ds.Tables(0).Rows(i)("CESTCadastro").ToString.Trim
                    objRelatorio_PorProduto.Rows.Add(LinhaRelatorio_PorProduto)

                Next
            Else
                For i As Integer = 0 To ds.Tables(0).Rows.Count - 1

                    ProgressBar1.Value += 1
                    Application.DoEvents()
                    LinhaRelatorio = objRelatorio.NewRow

                    LinhaRelatorio.NumeroNFE = ds.Tables(0).Rows(i)("NumeroNFC").ToString.Trim
                    ' The date goes through text and CDate before being formatted as dd/MM/yyyy. A
                    ' NULL date gives an empty string, CDate then throws, and the general Catch
                    ' reports it.
                    LinhaRelatorio.DataEmissao = Format(CDate(ds.Tables(0).Rows(i)("DataEmissao").ToString.Trim), "dd/MM/yyyy")
                    LinhaRelatorio.CodigoProduto = ds.Tables(0).Rows(i)("CodigoProduto").ToString.Trim
                    LinhaRelatorio.CodigoProdutoCadastro = ds.Tables(0).Rows(i)("CodigoProdutoCadastro").ToString.PadLeft(6, "0"c)
                    LinhaRelatorio.Descricao = ds.Tables(0).Rows(i)("Descricao").ToString.Trim
                    LinhaRelatorio.CESTNota = ds.Tables(0).Rows(i)("CESTNota").ToString.Trim
                    LinhaRelatorio.CESTCadastro = ds.Tables(0).Rows(i)("CESTCadastro").ToString.Trim
                    objRelatorio.Rows.Add(LinhaRelatorio)

                Next
            End If

            ' Each typed table is wrapped in its own DataSet so that SetDataSource can receive a
            ' whole set. Only the set that matches opcaorelatorio is attached below.
            Dim objDataSet As New DataSet
            objDataSet.Tables.Add(objRelatorio)

            Dim objDataSet_PorProduto As New DataSet
            objDataSet_PorProduto.Tables.Add(objRelatorio_PorProduto)

            Dim objReport As New rpt_Diverge_CEST_NFC
            Dim objReport_PorProduto As New rpt_Diverge_CEST_NFC_PorProduto

            ' The formula text is a quoted string literal, so apostrophes are removed from
            ' NomeCaixaEntrada to keep the literal closed: a name written X'Y appears as XY. The
            ' period prints both picker values in their default text form.
            objReport.DataDefinition.FormulaFields.Item("CaixaEntrada").Text = "'" & CaixaEntrada & " (" & NomeCaixaEntrada.Replace("'", "").Trim & ")'"
            objReport.DataDefinition.FormulaFields.Item("Periodo").Text = "'" & txtPeriodoDe.Value & " a " & txtPeriodoAte.Value & "'"

            objReport_PorProduto.DataDefinition.FormulaFields.Item("CaixaEntrada").Text = "'" & CaixaEntrada & " (" & NomeCaixaEntrada.Replace("'", "").Trim & ")'"
            objReport_PorProduto.DataDefinition.FormulaFields.Item("Periodo").Text = "'" & txtPeriodoDe.Value & " a " & txtPeriodoAte.Value & "'"

            If opcaorelatorio Then
                objReport_PorProduto.SetDataSource(objDataSet_PorProduto)
            Else
                objReport.SetDataSource(objDataSet)
            End If

            ' The viewer gets the report whose data source was set above. The other report object
            ' is built but receives no data.
            Dim frm As New rptViewer
            If opcaorelatorio Then
                frm.rptDocument = objReport_PorProduto
            Else
                frm.rptDocument = objReport
            End If
            frm.ShowDialog()

        Catch ex As OleDb.OleDbException
            MsgBox("Mensagem do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Excel variant with no confirmation prompt. It runs the same batch, binds the raw result to
    ''' dgvCEST and exports that grid. The progress bar moves in fixed steps of 30, 40 and 30 out of
    ''' 100, regardless of the row count.
    ''' </summary>
    Private Sub ImprimeNFCDivergenciaCESTExcel(ByVal opcaoimpressao As Boolean, ByVal opcaorelatorio As Boolean)
        Try
            If DB.State = ConnectionState.Closed Then DB.Open()
            Dim PeriodoDe As String = ""
            Dim PeriodoAte As String = ""
            PeriodoDe = Format(txtPeriodoDe.Value, "yyyy/MM/dd")
            PeriodoAte = Format(txtPeriodoAte.Value, "yyyy/MM/dd")

            SQL = SqlNFCDivergenciaCEST(opcaoimpressao, opcaorelatorio)

            cmd.CommandText = SQL

            ProgressBar1.Maximum = 100
            ProgressBar1.Value = 0
            ProgressBar1.Visible = True

            ProgressBar1.Value += 30
            Dim ds As New DataSet
            Dim da As New OleDbDataAdapter

            da.SelectCommand = cmd
            da.Fill(ds, "Tabela")
            dgvCEST.DataSource = ds.Tables("Tabela")

            ProgressBar1.Value += 40
            Funcoes.ExportToExcel(dgvCEST, "", True, False)

            ProgressBar1.Value += 30

        Catch ex As OleDb.OleDbException
            MsgBox("Mensagem do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' SAT counterpart of SqlNFCDivergenciaCEST. Items join their header only by CaixaEntrada and
    ''' ChaveAcessoNFE. The staging table keeps nserieSAT, and every matching step also replaces
    ''' Descricao with the catalogue description. The first DELETE has no '0000000' rule, and detail
    ''' output orders by nserieSAT then NumeroNFE.
    ''' </summary>
    Private Function SqlSATDivergenciaCEST(ByVal opcaoimpressao As Boolean, ByVal opcaorelatorio As Boolean) As String
        Try
            If DB.State = ConnectionState.Closed Then DB.Open()

            Dim PeriodoDe As String = ""
            Dim PeriodoAte As String = ""
            PeriodoDe = Format(txtPeriodoDe.Value, "yyyy/MM/dd")
            PeriodoAte = Format(txtPeriodoAte.Value, "yyyy/MM/dd")

            SQL = "CREATE TABLE #t ("
            SQL &= " nserieSAT		        varchar(9)	NULL,"
            SQL &= " NumeroNFE		        int			NULL,"
            SQL &= " DataEmissao		    date		NULL,"
            SQL &= " CodigoProduto	        char(25)	NULL,"
            SQL &= " Descricao		        char(120)	NULL,"
            SQL &= " CESTNota		        varchar(60)	NULL,"
            SQL &= " CESTCadastro	        varchar(9)	NULL,"
            SQL &= " CodigoProdutoCadastro varchar(25) NULL)"
            SQL &= vbCrLf

            SQL &= "INSERT #t (nserieSAT, NumeroNFE, DataEmissao, CodigoProduto, Descricao, CESTNota, CESTCadastro, CodigoProdutoCadastro)"
            SQL &= " SELECT  n.nserieSAT,  "
            SQL &= " n.NumeroNFE, "
            SQL &= " n.DataEmissao, "
            SQL &= " i.CodigoProduto, "
            SQL &= " i.Descricao, "
            ' CESTNota falls back to the right-trimmed xTextoDet when the item's CEST is blank or
            ' NULL, so a CEST that only appears in that text is still compared.
            SQL &= " CESTNota = case when isnull(i.CEST,'') <> '' then i.CEST else RTRIM(isnull(i.xTextoDet, '')) end,"
            SQL &= " '',"
            SQL &= " ''"
            SQL &= " FROM RFDSAT n WITH (NOLOCK),  RFDSATItem i WITH (NOLOCK)"
            SQL &= " WHERE     n.CaixaEntrada      = i.CaixaEntrada"
            SQL &= " AND		n.ChaveAcessoNFE	= i.ChaveAcessoNFE  "
            SQL &= " AND		n.CaixaEntrada      =  " & Funcoes.aspas(CaixaEntrada)
            SQL &= " AND		n.DataEmissao		>= " & Funcoes.aspas(PeriodoDe)
            SQL &= " AND		n.DataEmissao		<= " & Funcoes.aspas(PeriodoAte)
            SQL &= " AND		n.Status			<> '7' "
            SQL &= vbCrLf

            ' As in the NFC-e builder, each If in the four matching steps appends the same text
            ' whichever way VerificaCaixaEntradaDormenia answers. The call still runs four times
            ' per build.
            SQL &= "UPDATE #t "

            If Funcoes.VerificaCaixaEntradaDormenia(MySettingsConnectionStringMYGASGER, CaixaEntrada) Then
                SQL &= "SET CodigoProdutoCadastro = Produto "
            Else
                '-- caso o cara nao tenha cadastro pelo cod barra do fabricante no cadastro de produtos
                SQL &= "SET CodigoProdutoCadastro = Produto "
            End If


            SQL &= "FROM ProdutosCB "
            SQL &= "WHERE Try_Convert(BigInt,ProdutosCB.CB) = Try_Convert(BigInt,#t.CodigoProduto) "
            SQL &= vbCrLf

            SQL &= "UPDATE #t "

            If Funcoes.VerificaCaixaEntradaDormenia(MySettingsConnectionStringMYGASGER, CaixaEntrada) Then
                SQL &= "SET CodigoProdutoCadastro = Produto "
                ' From the second step on, a matched row also takes the catalogue description, so
                ' the report shows catalogue text instead of the SAT item text. Rows matched only
                ' in the ProdutosCB step keep the item text.
                SQL &= " ,Descricao  = Produtos.descricao "
                SQL &= "FROM Produtos "
                SQL &= "WHERE Produtos.Produto = #t.CodigoProduto "
            Else
                SQL &= "SET CodigoProdutoCadastro = Produto "
                SQL &= " ,Descricao  = Produtos.descricao "
                SQL &= "FROM Produtos "
                SQL &= "WHERE Produtos.Produto = #t.CodigoProduto "
            End If

            SQL &= "AND  ISNULL(CodigoProdutoCadastro,'') = ''"
            SQL &= vbCrLf

            SQL &= "UPDATE #t "

            If Funcoes.VerificaCaixaEntradaDormenia(MySettingsConnectionStringMYGASGER, CaixaEntrada) Then
                SQL &= "SET CodigoProdutoCadastro = Produto "
                SQL &= " ,Descricao  = Produtos.descricao "
                SQL &= "FROM Produtos "
                SQL &= "WHERE Try_Convert(BigInt,Produtos.Produto) = Try_Convert(BigInt,#t.CodigoProduto) "
            Else
                SQL &= "SET CodigoProdutoCadastro = Produto "
                SQL &= " ,Descricao  = Produtos.descricao "
                SQL &= "FROM Produtos "
                SQL &= "WHERE Try_Convert(BigInt,Produtos.Produto) = Try_Convert(BigInt,#t.CodigoProduto) "
            End If

            SQL &= "AND  ISNULL(CodigoProdutoCadastro,'') = ''"
            SQL &= vbCrLf

            SQL &= "UPDATE #t "

            If Funcoes.VerificaCaixaEntradaDormenia(MySettingsConnectionStringMYGASGER, CaixaEntrada) Then
                SQL &= "SET CodigoProdutoCadastro = Produto "
                SQL &= " ,Descricao  = Produtos.descricao "
                SQL &= "FROM Produtos "
                SQL &= "WHERE Try_Convert(BigInt,Produtos.CB) = Try_Convert(BigInt,#t.CodigoProduto) "
            Else
                SQL &= "SET CodigoProdutoCadastro = Produto "
                SQL &= " ,Descricao  = Produtos.descricao "
                SQL &= "FROM Produtos "
                SQL &= "WHERE Try_Convert(BigInt,Produtos.CB) = Try_Convert(BigInt,#t.CodigoProduto) "
            End If

            SQL &= "AND  ISNULL(CodigoProdutoCadastro,'') = ''"
            SQL &= vbCrLf

            SQL &= "UPDATE #t "
            SQL &= "SET CESTCadastro = REPLACE(CEST,'.','') "
            SQL &= "FROM ProdutosSefaz p "
            SQL &= "WHERE #t.CodigoProdutoCadastro = p.Produto "
            SQL &= "AND p.UF = " & Funcoes.aspas(UF)
            SQL &= "AND GETDATE() BETWEEN VigenciaInicio AND VigenciaFinal "
            SQL &= "AND p.IndAtivProd = " & Funcoes.aspas(IndAtiv)
            SQL &= vbCrLf

            ' ISNULL guards the catalogue side, so an item whose CESTNota is '' and whose product
            ' has no valid Sefaz CEST counts as equal and is removed.
            SQL &= "DELETE FROM #t where CESTNota = REPLACE(isnull(CESTCadastro,''),'.','') "
            SQL &= vbCrLf

            SQL &= "DELETE FROM #t "
            SQL &= "WHERE exists ( "
            SQL &= "   SELECT 1 FROM ProdutosSefaz p with (NOLOCK) "
            SQL &= "   WHERE #t.CodigoProdutoCadastro = p.Produto "
            SQL &= "   AND p.UF = " & Funcoes.aspas(UF)
            SQL &= "   AND GETDATE() BETWEEN VigenciaInicio AND VigenciaFinal "
            SQL &= "   AND p.IndAtivProd = " & Funcoes.aspas(IndAtiv)
            SQL &= "   AND p.CST not in ('10','60','70') "
            SQL &= ")"
            SQL &= vbCrLf

            If opcaorelatorio Then
                SQL &= "select "
                SQL &= "CodigoProduto, "
                SQL &= "CodigoProdutoCadastro, "
                SQL &= "Descricao = MAX(Descricao), "
                SQL &= "CESTNota, "
                SQL &= "CESTCadastro "
                SQL &= "from #t "
                SQL &= "group by CESTCadastro, CodigoProdutoCadastro, CESTNota, CodigoProduto "
            Else
                SQL &= " select "
                SQL &= " nserieSAT,"
                SQL &= " NumeroNFE,"
                SQL &= " DataEmissao,"
                SQL &= " CodigoProduto,"
                SQL &= " CodigoProdutoCadastro,"
                SQL &= " Descricao,"
                SQL &= " CESTCadastro,"
                SQL &= " CESTNota"
                SQL &= " from #t "
            End If

            ' Detail output without product ordering sorts by device serial and then by document
            ' number, so each device's documents stay together.
            If opcaoimpressao Or opcaorelatorio Then
                SQL &= "order by CodigoProduto"
            Else
                SQL &= "order by nserieSAT, NumeroNFE"
            End If

            Return SQL
        Catch ex As OleDb.OleDbException
            MsgBox("Mensagem do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Return String.Empty
        Catch ex As Exception
            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Return String.Empty
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Function

    ''' <summary>
    ''' Prints the SAT CEST report. Unlike the NFC-e print, it asks for no confirmation. It follows
    ''' the same steps: run the batch, copy into one of two typed tables, and show the report chosen
    ''' by opcaorelatorio.
    ''' </summary>
    Private Sub ImprimeSATDivergenciaCEST(ByVal opcaoimpressao As Boolean, ByVal opcaorelatorio As Boolean)
        Try
            If DB.State = ConnectionState.Closed Then DB.Open()
            Dim PeriodoDe As String = ""
            Dim PeriodoAte As String = ""
            PeriodoDe = Format(txtPeriodoDe.Value, "yyyy/MM/dd")
            PeriodoAte = Format(txtPeriodoAte.Value, "yyyy/MM/dd")

            SQL = SqlSATDivergenciaCEST(opcaoimpressao, opcaorelatorio)

            cmd.CommandTimeout = 0
            cmd.CommandText = SQL
            Dim ds As New DataSet
            Dim da As New OleDbDataAdapter

            da.SelectCommand = cmd
            da.Fill(ds, "Tabela")

            Dim LinhaRelatorio As MideFen.Relatorio.DivergenciaCESTSATRow
            Dim LinhaRelatorio_PorProduto As MideFen.Relatorio.DivergenciaCESTSAT_PorProdutoRow

            Dim objRelatorio As New MideFen.Relatorio.DivergenciaCESTSATDataTable
            objRelatorio.Namespace = "DivergenciaCESTSAT"

            Dim objRelatorio_PorProduto As New MideFen.Relatorio.DivergenciaCESTSAT_PorProdutoDataTable
            objRelatorio_PorProduto.Namespace = "DivergenciaCESTSAT_PorProduto"

            ProgressBar1.Maximum = ds.Tables(0).Rows.Count
            ProgressBar1.Value = 0
            ProgressBar1.Visible = True

            If opcaorelatorio Then
                For i As Integer = 0 To ds.Tables(0).Rows.Count - 1

                    ProgressBar1.Value += 1
                    Application.DoEvents()
                    LinhaRelatorio_PorProduto = objRelatorio_PorProduto.NewRow

                    LinhaRelatorio_PorProduto.CodigoProduto = ds.Tables(0).Rows(i)("CodigoProduto").ToString.Trim
                    ' In the grouped SAT layout the catalogue code is only trimmed, not
                    ' zero-padded; the detail loop below pads it to 6 characters.
                    LinhaRelatorio_PorProduto.CodigoProdutoCadastro = ds.Tables(0).Rows(i)("CodigoProdutoCadastro").ToString.Trim
                    LinhaRelatorio_PorProduto.Descricao = ds.Tables(0).Rows(i)("Descricao").ToString.Trim
                    LinhaRelatorio_PorProduto.CESTNota = ds.Tables(0).Rows(i)("CESTNota").ToString.Trim
                    LinhaRelatorio_PorProduto.CESTCadastro = ds.Tables(0).Rows(i)("CESTCadastro").ToString.Trim
                    objRelatorio_PorProduto.Rows.Add(LinhaRelatorio_PorProduto)

                Next
            Else
                For i As Integer = 0 To ds.Tables(0).Rows.Count - 1

                    ProgressBar1.Value += 1
                    Application.DoEvents()
                    LinhaRelatorio = objRelatorio.NewRow

                    ' Detail rows carry the SAT device serial, which the NFC-e detail layout has
                    ' no column for.
                    LinhaRelatorio.nserieSAT = ds.Tables(0).Rows(i)("nserieSAT").ToString.Trim
                    LinhaRelatorio.NumeroNFE = ds.Tables(0).Rows(i)("NumeroNFE").ToString.Trim
                    LinhaRelatorio.DataEmissao = Format(CDate(ds.Tables(0).Rows(i)("DataEmissao").ToString.Trim), "dd/MM/yyyy")
                    LinhaRelatorio.CodigoProduto = ds.Tables(0).Rows(i)("CodigoProduto").ToString.Trim
                    LinhaRelatorio.CodigoProdutoCadastro = ds.Tables(0).Rows(i)("CodigoProdutoCadastro").ToString.PadLeft(6, "0"c)
                    LinhaRelatorio.Descricao = ds.Tables(0).Rows(i)("Descricao").ToString.Trim
                    LinhaRelatorio.CESTNota = ds.Tables(0).Rows(i)("CESTNota").ToString.Trim
                    LinhaRelatorio.CESTCadastro = ds.Tables(0).Rows(i)("CESTCadastro").ToString.Trim
                    objRelatorio.Rows.Add(LinhaRelatorio)

                Next
            End If

            Dim objDataSet As New DataSet
            objDataSet.Tables.Add(objRelatorio)

            Dim objDataSet_PorProduto As New DataSet
            objDataSet_PorProduto.Tables.Add(objRelatorio_PorProduto)

            Dim objReport As New rpt_Diverge_CEST_SAT
            Dim objReport_PorProduto As New rpt_Diverge_CEST_SAT_PorProduto

            objReport.DataDefinition.FormulaFields.Item("CaixaEntrada").Text = "'" & CaixaEntrada & " (" & NomeCaixaEntrada.Replace("'", "").Trim & ")'"
            objReport.DataDefinition.FormulaFields.Item("Periodo").Text = "'" & txtPeriodoDe.Value & " a " & txtPeriodoAte.Value & "'"

            objReport_PorProduto.DataDefinition.FormulaFields.Item("CaixaEntrada").Text = "'" & CaixaEntrada & " (" & NomeCaixaEntrada.Replace("'", "").Trim & ")'"
            objReport_PorProduto.DataDefinition.FormulaFields.Item("Periodo").Text = "'" & txtPeriodoDe.Value & " a " & txtPeriodoAte.Value & "'"

            If opcaorelatorio Then
                objReport_PorProduto.SetDataSource(objDataSet_PorProduto)
            Else
                objReport.SetDataSource(objDataSet)
            End If

            Dim frm As New rptViewer
            If opcaorelatorio Then
                frm.rptDocument = objReport_PorProduto
            Else
                frm.rptDocument = objReport
            End If
            frm.ShowDialog()

        Catch ex As OleDb.OleDbException
            MsgBox("Mensagem do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Excel form of the SAT CEST report, with no prompt. The raw batch result goes to dgvCEST and
    ''' is exported, using the same fixed 30/40/30 progress steps.
    ''' </summary>
    Private Sub ImprimeSATDivergenciaCESTExcel(ByVal opcaoimpressao As Boolean, ByVal opcaorelatorio As Boolean)
        Try
            If DB.State = ConnectionState.Closed Then DB.Open()
            Dim PeriodoDe As String = ""
            Dim PeriodoAte As String = ""
            PeriodoDe = Format(txtPeriodoDe.Value, "yyyy/MM/dd")
            PeriodoAte = Format(txtPeriodoAte.Value, "yyyy/MM/dd")

            SQL = SqlSATDivergenciaCEST(opcaoimpressao, opcaorelatorio)

            cmd.CommandText = SQL

            ProgressBar1.Maximum = 100
            ProgressBar1.Value = 0
            ProgressBar1.Visible = True

            ProgressBar1.Value += 30
            Dim ds As New DataSet
            Dim da As New OleDbDataAdapter

            da.SelectCommand = cmd
            da.Fill(ds, "Tabela")
            dgvCEST.DataSource = ds.Tables("Tabela")

            ProgressBar1.Value += 40
            Funcoes.ExportToExcel(dgvCEST, "", True, False)

            ProgressBar1.Value += 30

        Catch ex As OleDb.OleDbException
            MsgBox("Mensagem do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' NF-e CEST report over both entry and exit notes of the CaixaEntrada. Products are joined
    ''' through CodigoProdutoEfetivado, with no barcode matching. The optional participant filter
    ''' applies. The result goes into the DivergenciaCEST table and the rpt_Diverge_CEST report.
    ''' </summary>
    Private Sub ImprimeCEST()
        If MsgBox("Deseja Gerar o Relatório de Divergências de CEST?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then Exit Sub
        Try
            If DB.State = ConnectionState.Closed Then DB.Open()
            Dim PeriodoDe As String = ""
            Dim PeriodoAte As String = ""
            PeriodoDe = Format(txtPeriodoDe.Value, "yyyy/MM/dd")
            PeriodoAte = Format(txtPeriodoAte.Value, "yyyy/MM/dd")

            ' SELECT ... INTO from a derived table creates #TEMP with whatever columns the inner
            ' query returns, so adding a column to the inner SELECT adds it to the report source
            ' without any other DDL.
            SQL = "select * into #TEMP from ("
            SQL &= " SELECT p.Produto, p.Descricao, n.CaixaEntrada, n.CNPJCPFEmitente, "
            SQL &= " RazaoSocial = (SELECT a.RazaoSocial FROM Participante a WHERE a.CnpjCpf=n.CNPJCPFEmitente),"

            SQL &= "Atividade = "
            SQL &= "(SELECT Atividade = case a.Ativ39ICMS "
            SQL &= "		 when 'A' then 'Atacado' "
            SQL &= "		 when 'V' then 'Varejo' "
            SQL &= "		 when 'I' then 'Indústria' "
            SQL &= "end "
            SQL &= "FROM Participante a WHERE a.CnpjCpf=n.CNPJCPFEmitente),"

            ' The catalogue CEST is a TOP 1 subquery with no ORDER BY. When several ProdutosSefaz
            ' rows are valid today for the same product, UF and IndAtiv, any one of them may be
            ' taken, with dots stripped as in '17.001.00' → '1700100'.
            SQL &= " n.Serie, n.Numero, n.DataEmissao, 'CESTNota' = RTRIM(isnull(i.CEST, '')),"
            SQL &= " 'CESTCadastro' = REPLACE((select top 1 CEST "
            SQL &= "                           from ProdutosSefaz ps "
            SQL &= "                           where ps.Produto = p.Produto "
            SQL &= "                           and ps.UF = " & Funcoes.aspas(UF)
            SQL &= "                           and ps.IndAtivProd = " & Funcoes.aspas(IndAtiv)
            SQL &= "                           and GETDATE() BETWEEN ps.VigenciaInicio and ps.VigenciaFinal ),'.',''), "
            ' Every row is labelled 'NFE'. Tipo reads 'Entrada' when TipoEntrada is 'X' and
            ' 'Saída' for any other value, including NULL.
            SQL &= " 'Nota' = 'NFE', 'Tipo' = case n.TipoEntrada when 'X' then 'Entrada' else 'Saída' end"
            SQL &= " FROM Produtos p WITH (NOLOCK), RFDNota1 n WITH (NOLOCK), RFDNota1Item i WITH (NOLOCK)"
            SQL &= " WHERE n.CaixaEntrada      =" & Funcoes.aspas(CaixaEntrada)
            SQL &= "AND	n.CaixaEntrada		= i.CaixaEntrada"
            SQL &= " AND	n.CNPJCPFEmitente	= i.CNPJCPFEmitente AND	n.Serie				= i.Serie"
            SQL &= " AND	n.Numero			= i.Numero AND	p.CnpjCpfMandatorio	= '99999999999999'"
            SQL &= " AND	p.Produto			= i.CodigoProdutoEfetivado"
            SQL &= " AND	n.DataEmissao BETWEEN " & Funcoes.aspas(PeriodoDe) & " AND " & Funcoes.aspas(PeriodoAte)
            If txtCnpjCpf.Text.Trim.Length > 0 Then
                SQL &= " AND	n.CnpjCpf	=" & Funcoes.aspas(txtCnpjCpf.Text.Trim)
            End If
            SQL &= ") as TEMP "
            SQL &= vbCrLf
            SQL &= vbCrLf
            ' Rows whose note CEST equals the catalogue CEST are removed. When no valid Sefaz row
            ' exists, CESTCadastro is NULL, the equality is unknown, and the row stays.
            SQL &= "DELETE FROM #TEMP where CESTNota = CESTCadastro "
            SQL &= vbCrLf
            ' The same CST rule as the NFC-e and SAT builders: any product with a valid Sefaz row
            ' outside CST '10', '60' and '70' is dropped.
            SQL &= "DELETE FROM #TEMP "
            SQL &= "WHERE exists ( "
            SQL &= "   SELECT 1 FROM ProdutosSefaz p with (NOLOCK) "
            SQL &= "   WHERE #TEMP.Produto = p.Produto "
            SQL &= "   AND p.UF = " & Funcoes.aspas(UF)
            SQL &= "   AND GETDATE() BETWEEN VigenciaInicio AND VigenciaFinal "
            SQL &= "   AND p.IndAtivProd = " & Funcoes.aspas(IndAtiv)
            SQL &= "   AND p.CST not in ('10','60','70') "
            SQL &= ")"
            SQL &= vbCrLf
            SQL &= " select * from #TEMP "
            SQL &= " order by Descricao"

            cmd.CommandTimeout = 0
            cmd.CommandText = SQL
            Dim ds As New DataSet
            Dim da As New OleDbDataAdapter

            da.SelectCommand = cmd
            da.Fill(ds, "Tabela")

            Dim LinhaRelatorio As MideFen.Relatorio.DivergenciaCESTRow

            Dim objRelatorio As New MideFen.Relatorio.DivergenciaCESTDataTable
            objRelatorio.Namespace = "DivergenciaCEST"

            ProgressBar1.Maximum = ds.Tables(0).Rows.Count
            ProgressBar1.Value = 0
            ProgressBar1.Visible = True

            ' Column by column copy into the typed row. Text fields are trimmed, and DataEmissao
            ' is reformatted as dd/MM/yyyy through CDate.
            For i As Integer = 0 To ds.Tables(0).Rows.Count - 1

                ProgressBar1.Value += 1
                Application.DoEvents()
                LinhaRelatorio = objRelatorio.NewRow

                LinhaRelatorio.Atividade = ds.Tables(0).Rows(i)("Atividade").ToString.Trim
                LinhaRelatorio.Produto = ds.Tables(0).Rows(i)("Produto").ToString.Trim
                LinhaRelatorio.Descricao = ds.Tables(0).Rows(i)("Descricao").ToString.Trim
                LinhaRelatorio.CESTCadastro = ds.Tables(0).Rows(i)("CESTCadastro").ToString.Trim
                LinhaRelatorio.CaixaEntrada = ds.Tables(0).Rows(i)("CaixaEntrada").ToString.Trim
                LinhaRelatorio.CNPJCPFEmitente = ds.Tables(0).Rows(i)("CNPJCPFEmitente").ToString.Trim
                LinhaRelatorio.RazaoSocial = ds.Tables(0).Rows(i)("RazaoSocial").ToString.Trim
                LinhaRelatorio.Serie = ds.Tables(0).Rows(i)("Serie").ToString.Trim
                LinhaRelatorio.Numero = ds.Tables(0).Rows(i)("Numero").ToString.Trim
                LinhaRelatorio.DataEmissao = Format(CDate(ds.Tables(0).Rows(i)("DataEmissao").ToString.Trim), "dd/MM/yyyy")
                LinhaRelatorio.CESTNota = ds.Tables(0).Rows(i)("CESTNota").ToString.Trim
                LinhaRelatorio.Nota = ds.Tables(0).Rows(i)("Nota").ToString.Trim
                LinhaRelatorio.Tipo = ds.Tables(0).Rows(i)("Tipo").ToString.Trim
                objRelatorio.Rows.Add(LinhaRelatorio)

            Next

            Dim objDataSet As New DataSet
            objDataSet.Tables.Add(objRelatorio)
            Dim objReport As New rpt_Diverge_CEST

            objReport.DataDefinition.FormulaFields.Item("CaixaEntrada").Text = "'" & CaixaEntrada & " (" & NomeCaixaEntrada.Replace("'", "").Trim & ")'"
            objReport.DataDefinition.FormulaFields.Item("Periodo").Text = "'" & txtPeriodoDe.Value & " a " & txtPeriodoAte.Value & "'"
            objReport.SetDataSource(objDataSet)

            Dim frm As New rptViewer
            frm.rptDocument = objReport
            frm.ShowDialog()

        Catch ex As OleDb.OleDbException
            MsgBox("Mensagem do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Excel form of ImprimeCEST with the same filters and deletes. Several text columns get two
    ''' trailing spaces through space(2), which the print version does not add. The result is bound
    ''' to dgvCEST and exported.
    ''' </summary>
    Private Sub ImprimeCESTExcel()
        Try
            If DB.State = ConnectionState.Closed Then DB.Open()

            Dim PeriodoDe As String = ""
            Dim PeriodoAte As String = ""
            PeriodoDe = Format(txtPeriodoDe.Value, "yyyy/MM/dd")
            PeriodoAte = Format(txtPeriodoAte.Value, "yyyy/MM/dd")

            SQL = "select * into #TEMP from ("
            SQL &= " SELECT p.Produto, p.Descricao, n.CaixaEntrada + space(2) as CaixaEntrada, n.CNPJCPFEmitente  + space(2) as CNPJCPFEmitente, "

            SQL &= " RazaoSocial = (SELECT a.RazaoSocial FROM Participante a WHERE a.CnpjCpf=n.CNPJCPFEmitente),"

            SQL &= "Atividade = "
            SQL &= "(SELECT Atividade = case a.Ativ39ICMS "
            SQL &= "		 when 'A' then 'Atacado' "
            SQL &= "		 when 'V' then 'Varejo' "
            SQL &= "		 when 'I' then 'Indústria' "
            SQL &= "end "
            SQL &= "FROM Participante a WHERE a.CnpjCpf=n.CNPJCPFEmitente),"

            SQL &= " n.Serie + space(2) as Serie, n.Numero + space(2) as Numero, n.DataEmissao, "
            SQL &= " 'CESTCadastro' = REPLACE((select top 1 CEST "
            SQL &= "                           from ProdutosSefaz ps "
            SQL &= "                           where ps.Produto = p.Produto "
            SQL &= "                           and ps.UF = " & Funcoes.aspas(UF)
            SQL &= "                           and ps.IndAtivProd = " & Funcoes.aspas(IndAtiv)
            SQL &= "                           and GETDATE() BETWEEN ps.VigenciaInicio and ps.VigenciaFinal ),'.',''), "
            ' The padding does not disturb the later DELETE, because SQL Server's = ignores
            ' trailing spaces: '1700100  ' = '1700100' is true, so matching rows are still
            ' removed.
            SQL &= " 'CESTNota' = RTRIM(isnull(i.CEST, '')) + space(2),"
            SQL &= " 'Nota' = 'NFE', 'Tipo' = case n.TipoEntrada when 'X' then 'Entrada' else 'Saída' end"
            SQL &= " FROM Produtos p WITH (NOLOCK), RFDNota1 n WITH (NOLOCK), RFDNota1Item i WITH (NOLOCK)"
            SQL &= " WHERE n.CaixaEntrada      =" & Funcoes.aspas(CaixaEntrada)
            SQL &= "AND	n.CaixaEntrada		= i.CaixaEntrada"
            SQL &= " AND	n.CNPJCPFEmitente	= i.CNPJCPFEmitente AND	n.Serie				= i.Serie"
            SQL &= " AND	n.Numero			= i.Numero AND	p.CnpjCpfMandatorio	= '99999999999999'"
            SQL &= " AND	p.Produto			= i.CodigoProdutoEfetivado"
            SQL &= " AND	n.DataEmissao BETWEEN " & Funcoes.aspas(PeriodoDe) & " AND " & Funcoes.aspas(PeriodoAte)
            If txtCnpjCpf.Text.Trim.Length > 0 Then
                SQL &= " AND	n.CnpjCpf	=" & Funcoes.aspas(txtCnpjCpf.Text.Trim)
            End If
            SQL &= ") as TEMP "
            SQL &= vbCrLf
            SQL &= vbCrLf
            SQL &= "DELETE FROM #TEMP where CESTNota = CESTCadastro "
            SQL &= vbCrLf
            SQL &= "DELETE FROM #TEMP "
            SQL &= "WHERE exists ( "
            SQL &= "   SELECT 1 FROM ProdutosSefaz p with (NOLOCK) "
            SQL &= "   WHERE #TEMP.Produto = p.Produto "
            SQL &= "   AND p.UF = " & Funcoes.aspas(UF)
            SQL &= "   AND GETDATE() BETWEEN VigenciaInicio AND VigenciaFinal "
            SQL &= "   AND p.IndAtivProd = " & Funcoes.aspas(IndAtiv)
            SQL &= "   AND p.CST not in ('10','60','70') "
            SQL &= ")"
            SQL &= vbCrLf
            SQL &= " select * from #TEMP "
            SQL &= " order by Descricao"

            cmd.CommandText = SQL

            ProgressBar1.Maximum = 100
            ProgressBar1.Value = 0
            ProgressBar1.Visible = True

            ProgressBar1.Value += 30

            Dim ds As New DataSet
            Dim da As New OleDbDataAdapter

            da.SelectCommand = cmd
            da.Fill(ds, "Tabela")
            dgvCEST.DataSource = ds.Tables("Tabela")

            ProgressBar1.Value += 40

            Funcoes.ExportToExcel(dgvCEST, "", True, False)

            ProgressBar1.Value += 30
        Catch ex As OleDb.OleDbException
            MsgBox("Mensagem do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Prints SAT NCM divergences after confirmation. This method does not set CommandTimeout, so
    ''' the command runs with whatever value the shared cmd already holds.
    ''' </summary>
    Private Sub ImprimeSATDivergenciaNCM()
        If MsgBox("Deseja Gerar o Relatório de Divergências de NCM SAT?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then Exit Sub

        Try
            If DB.State = ConnectionState.Closed Then DB.Open()

            SQL = SqlSATDivergenciaNCM()
            cmd.CommandText = SQL

            Dim ds As New DataSet
            Dim da As New OleDbDataAdapter

            da.SelectCommand = cmd
            da.Fill(ds, "Tabela")

            Dim LinhaRelatorio As MideFen.Relatorio.DivergenciasNCMRow

            Dim objRelatorio As New MideFen.Relatorio.DivergenciasNCMDataTable
            objRelatorio.Namespace = "DivergenciasNCM"

            ProgressBar1.Maximum = ds.Tables(0).Rows.Count
            ProgressBar1.Value = 0
            ProgressBar1.Visible = True

            For i As Integer = 0 To ds.Tables(0).Rows.Count - 1

                ProgressBar1.Value += 1
                Application.DoEvents()
                LinhaRelatorio = objRelatorio.NewRow
                ' Column names follow SqlSATDivergenciaNCM's final SELECT. The note's NCM comes
                ' back aliased as NCMNota.
                LinhaRelatorio.NSerieSAT = ds.Tables(0).Rows(i)("nserieSAT").ToString.Trim
                LinhaRelatorio.Numero = ds.Tables(0).Rows(i)("numeroNFE").ToString.Trim
                LinhaRelatorio.DataEmissao = Format(CDate(ds.Tables(0).Rows(i)("DataEmissao").ToString.Trim), "dd/MM/yyyy")
                LinhaRelatorio.Produto = ds.Tables(0).Rows(i)("Produto").ToString.Trim
                LinhaRelatorio.Descricao = ds.Tables(0).Rows(i)("Descricao").ToString.Trim
                LinhaRelatorio.CaixaEntrada = ds.Tables(0).Rows(i)("CaixaEntrada").ToString.Trim
                LinhaRelatorio.NCMCadastro = ds.Tables(0).Rows(i)("NCMCadastro").ToString.Trim
                LinhaRelatorio.NCMNota = ds.Tables(0).Rows(i)("NCMNota").ToString.Trim
                objRelatorio.Rows.Add(LinhaRelatorio)

            Next

            Dim objDataSet As New DataSet
            objDataSet.Tables.Add(objRelatorio)

            Dim objReport As New rpt_Diverge_NCM_SAT
            objReport.DataDefinition.FormulaFields.Item("CaixaEntrada").Text = "'" & CaixaEntrada & " (" & NomeCaixaEntrada.Replace("'", "").Trim & ")'"
            objReport.DataDefinition.FormulaFields.Item("Periodo").Text = "'" & txtPeriodoDe.Value & " a " & txtPeriodoAte.Value & "'"
            objReport.SetDataSource(objDataSet)

            Dim frm As New rptViewer
            frm.rptDocument = objReport
            frm.ShowDialog()

        Catch ex As OleDb.OleDbException
            MsgBox("Mensagem do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Excel form of the SAT NCM report with no prompt. The raw result goes to dgvCEST and is
    ''' exported with the fixed progress steps.
    ''' </summary>
    Private Sub ImprimeSATDivergenciaNCMExcel()
        Try
            If DB.State = ConnectionState.Closed Then DB.Open()

            SQL = SqlSATDivergenciaNCM()
            cmd.CommandText = SQL

            ProgressBar1.Maximum = 100
            ProgressBar1.Value = 0
            ProgressBar1.Visible = True

            ProgressBar1.Value += 30
            Dim ds As New DataSet
            Dim da As New OleDbDataAdapter

            da.SelectCommand = cmd
            da.Fill(ds, "Tabela")
            dgvCEST.DataSource = ds.Tables("Tabela")

            ProgressBar1.Value += 40
            Funcoes.ExportToExcel(dgvCEST, "", True, False)

            ProgressBar1.Value += 30

        Catch ex As OleDb.OleDbException
            MsgBox("Mensagem do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Returns three SELECT ... INTO statements, each ending in ';', followed by the final SELECT.
    ''' It does not touch DB. On an exception it shows a message and returns an empty string.
    ''' </summary>
    Private Function SqlSATDivergenciaNCM() As String
        Try
            Dim PeriodoDe As String = Format(txtPeriodoDe.Value, "yyyy/MM/dd")
            Dim PeriodoAte As String = Format(txtPeriodoAte.Value, "yyyy/MM/dd")

            ' #TempProdutos holds the catalogue rows that are neither deactivated nor
            ' SPED-blocked, with NCMCadastro precomputed as Capitulo+Item.
            Dim sqlInsert As String =
                        "SELECT Produto, Descricao, Capitulo, Item, NCMCadastro = (Capitulo+Item)"
            sqlInsert = sqlInsert & " INTO #TempProdutos"
            sqlInsert = sqlInsert & " FROM Produtos"
            sqlInsert = sqlInsert & " WHERE Desativado <> 'S'"
            sqlInsert = sqlInsert & " AND BloqueadoImpSPED <> 'S';"

            ' #TempRFDSAT holds this CaixaEntrada's SAT headers in the inclusive date range,
            ' excluding Status '7'.
            sqlInsert = sqlInsert & " SELECT nserieSAT, numeroNFE, DataEmissao, CaixaEntrada, ChaveAcessoNFE"
            sqlInsert = sqlInsert & " INTO #TempRFDSAT"
            sqlInsert = sqlInsert & " FROM RFDSAT"
            sqlInsert = sqlInsert & " WHERE CaixaEntrada = " & Funcoes.aspas(CaixaEntrada)
            sqlInsert = sqlInsert & " AND Status <> '7'"
            sqlInsert = sqlInsert & " AND DataEmissao BETWEEN " & Funcoes.aspas(PeriodoDe) & " AND " & Funcoes.aspas(PeriodoAte) & ";"

            ' Items are narrowed to those headers by joining on both the access key and
            ' CaixaEntrada, so the final join works only on the period's data.
            sqlInsert = sqlInsert & " SELECT i.CodigoProduto, i.NCM, i.CaixaEntrada, i.ChaveAcessoNFE"
            sqlInsert = sqlInsert & " INTO #TempRFDSATItem"
            sqlInsert = sqlInsert & " FROM RFDSATItem i"
            sqlInsert = sqlInsert & " INNER JOIN #TempRFDSAT n ON i.ChaveAcessoNFE = n.ChaveAcessoNFE"
            sqlInsert = sqlInsert & " AND i.CaixaEntrada = n.CaixaEntrada;"

            ' Items reach products by exact text equality between Produto and CodigoProduto, with
            ' none of the barcode or numeric fallbacks used for NFC-e. DISTINCT merges repeated
            ' items of one document that share the same product and NCM.
            Dim sqlFinal As String =
                        " SELECT DISTINCT n.nserieSAT, " &
                        " n.numeroNFE, " &
                        " n.DataEmissao, " &
                        " p.Produto, " &
                        " p.Descricao, " &
                        " n.CaixaEntrada, " &
                        " p.NCMCadastro, " &
                        " i.NCM AS NCMNota " &
                        " FROM #TempProdutos p " &
                        " INNER JOIN #TempRFDSATItem i ON p.Produto = i.CodigoProduto " &
                        " INNER JOIN #TempRFDSAT n ON i.ChaveAcessoNFE = n.ChaveAcessoNFE " &
                        " WHERE p.NCMCadastro <> i.NCM " &
                        " ORDER BY p.Descricao; "

            Return sqlInsert + sqlFinal
        Catch ex As Exception
            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
            Return String.Empty
        End Try
    End Function

    ''' <summary>
    ''' Prints NFC-e NCM divergences with no confirmation prompt. The batch comes from
    ''' SqlDivergenciaNCM_NFC, runs with no timeout, and fills the DivergenciasNCM table under the
    ''' namespace 'DivergenciaNCM'.
    ''' </summary>
    Private Sub Imprime_DivergenciaNCM_NFC()
        Try
            If DB.State = ConnectionState.Closed Then DB.Open()

            Dim PeriodoDe As String = Format(txtPeriodoDe.Value, "yyyy/MM/dd")
            Dim PeriodoAte As String = Format(txtPeriodoAte.Value, "yyyy/MM/dd")

            SQL = SqlDivergenciaNCM_NFC()

            cmd.CommandTimeout = 0
            cmd.CommandText = SQL
            Dim ds As New DataSet
            Dim da As New OleDbDataAdapter

            da.SelectCommand = cmd
            da.Fill(ds, "Tabela")

            Dim LinhaRelatorio As MideFen.Relatorio.DivergenciasNCMRow

            Dim objRelatorio As New MideFen.Relatorio.DivergenciasNCMDataTable
            objRelatorio.Namespace = "DivergenciaNCM"

            ProgressBar1.Maximum = ds.Tables(0).Rows.Count
            ProgressBar1.Value = 0
            ProgressBar1.Visible = True

            For i As Integer = 0 To ds.Tables(0).Rows.Count - 1

                ProgressBar1.Value += 1
                Application.DoEvents()
                LinhaRelatorio = objRelatorio.NewRow

                ' The note's raw item code fills Produto, NCMXML fills NCMNota, and the resolved
                ' catalogue code gets its own CodigoProdutoCadastro column. Nothing is zero-padded
                ' here.
                LinhaRelatorio.Numero = ds.Tables(0).Rows(i)("NumeroNFC").ToString.Trim
                LinhaRelatorio.DataEmissao = Format(CDate(ds.Tables(0).Rows(i)("DataEmissao").ToString.Trim), "dd/MM/yyyy")
                LinhaRelatorio.CaixaEntrada = ds.Tables(0).Rows(i)("CaixaEntrada").ToString.Trim
                LinhaRelatorio.Produto = ds.Tables(0).Rows(i)("CodigoProduto").ToString.Trim
                LinhaRelatorio.Descricao = ds.Tables(0).Rows(i)("Descricao").ToString.Trim
                LinhaRelatorio.NCMNota = ds.Tables(0).Rows(i)("NCMXML").ToString.Trim
                LinhaRelatorio.NCMCadastro = ds.Tables(0).Rows(i)("NCMCadastro").ToString.Trim
                LinhaRelatorio.CodigoProdutoCadastro = ds.Tables(0).Rows(i)("CodigoProdutoCadastro").ToString.Trim

                objRelatorio.Rows.Add(LinhaRelatorio)
            Next

            Dim objDataSet As New DataSet
            objDataSet.Tables.Add(objRelatorio)

            Dim objReport As New rpt_Diverge_NCM_NFC
            objReport.DataDefinition.FormulaFields.Item("CaixaEntrada").Text = "'" & CaixaEntrada & " (" & NomeCaixaEntrada.Replace("'", "").Trim & ")'"
            objReport.DataDefinition.FormulaFields.Item("Periodo").Text = "'" & txtPeriodoDe.Value & " a " & txtPeriodoAte.Value & "'"
            objReport.SetDataSource(objDataSet)

            Dim frm As New rptViewer
            frm.rptDocument = objReport
            frm.ShowDialog()

        Catch ex As OleDb.OleDbException
            MsgBox("Mensagem do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' NF-e NCM report. saida=True selects exit notes and skips deactivated or SPED-blocked
    ''' products; saida=False selects entry notes. The title formula changes to match.
    ''' </summary>
    Private Sub ImprimeNCM(ByVal saida As Boolean)
        If MsgBox("Deseja Gerar o Relatório de Divergências de NCM?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then Exit Sub

        Try
            If DB.State = ConnectionState.Closed Then DB.Open()

            Dim PeriodoDe As String = ""
            Dim PeriodoAte As String = ""
            PeriodoDe = Format(txtPeriodoDe.Value, "yyyy/MM/dd")
            PeriodoAte = Format(txtPeriodoAte.Value, "yyyy/MM/dd")
            Dim TituloRelatorio

            TituloRelatorio = "Divergências NCM Cadastro x Nota Entrada"
            If saida Then TituloRelatorio = "Divergências NCM Cadastro x Nota de Saída"

            ' DISTINCT feeds #t, so identical product/note/NCM lines are kept once. The later
            ' deletes and the final SELECT read only #t.
            SQL = "SELECT DISTINCT"
            SQL &= " p.Produto,"
            SQL &= " p.Descricao,"
            SQL &= " NCMCadastro = p.Capitulo+p.Item,"
            SQL &= " n.CaixaEntrada,"
            SQL &= " n.CNPJCPFEmitente,"
            SQL &= " RazaoSocial = a.RazaoSocial,"
            SQL &= " Atividade = case	a.Ativ39ICMS"
            SQL &= " 					when 'A' then 'Atacado'"
            SQL &= " 					when 'V' then 'Varejo'"
            SQL &= " 					when 'I' then 'Indústria' end,"
            SQL &= " n.Serie,"
            SQL &= " n.Numero,"
            SQL &= " n.DataEmissao,"
            SQL &= " NCMNota = i.NCM,"
            SQL &= " p.TipoItem"
            SQL &= " into #t"
            SQL &= " FROM	Produtos p WITH (NOLOCK), RFDNota1 n WITH (NOLOCK)"
            SQL &= " LEFT JOIN Participante a ON (a.CnpjCpf = n.CNPJCPFEmitente),"
            SQL &= " RFDNota1Item i WITH (NOLOCK) "
            SQL &= " WHERE n.CaixaEntrada      =" & Funcoes.aspas(CaixaEntrada)
            SQL &= " AND	n.CaixaEntrada		= i.CaixaEntrada"
            SQL &= " AND	n.CNPJCPFEmitente	= i.CNPJCPFEmitente"
            SQL &= " AND	n.Serie				= i.Serie"
            SQL &= " AND	n.Numero			= i.Numero"
            SQL &= " AND	p.CnpjCpfMandatorio	= '99999999999999'"
            SQL &= " AND	p.Produto			= i.CodigoProdutoEfetivado"
            If saida Then
                SQL &= " AND	n.TipoSaida		     = 'X'"
                SQL &= " AND NOT p.Desativado       = 'S'"
                SQL &= " AND NOT p.BloqueadoImpSPED = 'S'"
            Else
                SQL &= " AND	n.TipoEntrada		= 'X'"
            End If
            SQL &= " AND	n.DataEmissao BETWEEN " & Funcoes.aspas(PeriodoDe) & " AND " & Funcoes.aspas(PeriodoAte)
            SQL &= " AND	p.Capitulo+p.Item	<> i.NCM"
            ' Notes that have an RFDNFEEVE event of type 210220 or 210240 for the same
            ' CaixaEntrada and access key are left out entirely.
            SQL &= " AND	NOT EXISTS (select 1 from RFDNFEEVE e WITH (NOLOCK) WHERE n.CaixaEntrada = e.CaixaEntrada and n.ChaveAcessoNFE = e.ChaveAcessoNFE and tpEvento in (210220,210240))"
            ' Items with one of the listed CFOPs are skipped only when their NCM is '00'. The same
            ' CFOP with a real NCM is still compared.
            SQL &= " AND	NOT (i.CFOPItem in ('1604','5605','5602','5933','6933') and i.NCM = '00')"
            If txtCnpjCpf.Text.Trim.Length > 0 Then
                SQL &= " AND	n.CnpjCpf	=" & Funcoes.aspas(txtCnpjCpf.Text.Trim)
            End If
            SQL &= " ORDER BY p.Descricao, a.RazaoSocial"

            ' Entry reports only. For TipoItem '7', '07', '8', '08' or '99', a shared first four
            ' digits counts as a match: note '22021000' against catalogue '22029900' share '2202'
            ' and the row is removed.
            If Not saida Then
                '-- Se as 4 primeiras posições para nota e cadastro forem iguais para CESTs em uso, não é divergência
                SQL &= " DELETE FROM #t "
                SQL &= " WHERE LEFT(NCMNota,4) = LEFT(NCMCadastro,4) "
                SQL &= " AND TipoItem in ('7','07','8','08', '99')"
            End If

            SQL &= " SELECT * "
            SQL &= " FROM #t "
            SQL &= " ORDER BY Descricao, RazaoSocial"

            cmd.CommandText = SQL
            Dim ds As New DataSet
            Dim da As New OleDbDataAdapter

            da.SelectCommand = cmd
            da.Fill(ds, "Tabela")

            Dim LinhaRelatorio As MideFen.Relatorio.DivergenciasNCMRow
            Dim objRelatorio As New MideFen.Relatorio.DivergenciasNCMDataTable
            objRelatorio.Namespace = "DivergenciasNCM"

            ProgressBar1.Maximum = ds.Tables(0).Rows.Count
            ProgressBar1.Value = 0
            ProgressBar1.Visible = True

            For i As Integer = 0 To ds.Tables(0).Rows.Count - 1

                ProgressBar1.Value += 1
                Application.DoEvents()
                LinhaRelatorio = objRelatorio.NewRow
                LinhaRelatorio.Produto = ds.Tables(0).Rows(i)("Produto").ToString.Trim
                LinhaRelatorio.Descricao = ds.Tables(0).Rows(i)("Descricao").ToString.Trim
                LinhaRelatorio.NCMCadastro = ds.Tables(0).Rows(i)("NCMCadastro").ToString.Trim
                LinhaRelatorio.CaixaEntrada = ds.Tables(0).Rows(i)("CaixaEntrada").ToString.Trim
                LinhaRelatorio.CNPJCPFEmitente = ds.Tables(0).Rows(i)("CNPJCPFEmitente").ToString.Trim
                LinhaRelatorio.RazaoSocial = ds.Tables(0).Rows(i)("RazaoSocial").ToString.Trim
                LinhaRelatorio.Atividade = ds.Tables(0).Rows(i)("Atividade").ToString.Trim
                LinhaRelatorio.Serie = ds.Tables(0).Rows(i)("Serie").ToString.Trim
                LinhaRelatorio.Numero = ds.Tables(0).Rows(i)("Numero").ToString.Trim
                LinhaRelatorio.DataEmissao = Format(CDate(ds.Tables(0).Rows(i)("DataEmissao").ToString.Trim), "dd/MM/yyyy")
                LinhaRelatorio.NCMNota = ds.Tables(0).Rows(i)("NCMNota").ToString.Trim
                objRelatorio.Rows.Add(LinhaRelatorio)
            Next

            Dim objDataSet As New DataSet
            objDataSet.Tables.Add(objRelatorio)
            Dim objReport As New rpt_Diverge_NCM

            objReport.DataDefinition.FormulaFields.Item("CaixaEntrada").Text = "'" & CaixaEntrada & " (" & NomeCaixaEntrada.Replace("'", "").Trim & ")'"
            objReport.DataDefinition.FormulaFields.Item("Periodo").Text = "'" & txtPeriodoDe.Value & " a " & txtPeriodoAte.Value & "'"
            ' Only this report receives a Titulo formula; its text is the title chosen from saida
            ' above.
            objReport.DataDefinition.FormulaFields.Item("Titulo").Text = "'" & TituloRelatorio & "'"
            objReport.SetDataSource(objDataSet)

            Dim frm As New rptViewer
            frm.rptDocument = objReport
            frm.ShowDialog()

        Catch ex As OleDb.OleDbException
            MsgBox("Mensagem do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Excel NCM export, always for entry notes. It has no DISTINCT and none of the event, CFOP or
    ''' four-digit exclusions used by ImprimeNCM, so it can list rows that the printed report drops.
    ''' Two trailing spaces are appended to several columns, and the result goes to dgvNCM.
    ''' </summary>
    Private Sub ImprimeNCMExcel()
        Try
            If DB.State = ConnectionState.Closed Then DB.Open()

            Dim PeriodoDe As String = ""
            Dim PeriodoAte As String = ""
            PeriodoDe = Format(txtPeriodoDe.Value, "yyyy/MM/dd")
            PeriodoAte = Format(txtPeriodoAte.Value, "yyyy/MM/dd")

            SQL = "SELECT"
            SQL &= " p.Produto,"
            SQL &= " p.Descricao,"
            SQL &= " NCMCadastro = p.Capitulo+p.Item + space(2),"
            SQL &= " 'CaixaEntrada' = n.CaixaEntrada + space(2),"
            SQL &= " 'CNPJCPFEmitente' = n.CNPJCPFEmitente + space(2),"
            SQL &= " RazaoSocial = a.RazaoSocial,"
            SQL &= " Atividade = case	a.Ativ39ICMS"
            SQL &= " 					when 'A' then 'Atacado'"
            SQL &= " 					when 'V' then 'Varejo'"
            SQL &= " 					when 'I' then 'Indústria' end,"
            SQL &= " 'Serie'  = n.Serie + space(2),"
            SQL &= " 'Numero' = n.Numero + space(2),"
            SQL &= " n.DataEmissao,"
            SQL &= " NCMNota = i.NCM + space(2)"
            SQL &= " FROM	Produtos p WITH (NOLOCK), RFDNota1 n WITH (NOLOCK)"
            SQL &= " LEFT JOIN Participante a ON (a.CnpjCpf = n.CNPJCPFEmitente),"
            SQL &= " RFDNota1Item i WITH (NOLOCK) "
            SQL &= " WHERE n.CaixaEntrada      =" & Funcoes.aspas(CaixaEntrada)
            SQL &= " AND	n.CaixaEntrada		= i.CaixaEntrada"
            SQL &= " AND	n.CNPJCPFEmitente	= i.CNPJCPFEmitente"
            SQL &= " AND	n.Serie				= i.Serie"
            SQL &= " AND	n.Numero			= i.Numero"
            SQL &= " AND	p.CnpjCpfMandatorio	= '99999999999999'"
            SQL &= " AND	p.Produto			= i.CodigoProdutoEfetivado"
            SQL &= " AND	n.TipoEntrada		= 'X'"
            SQL &= " AND	n.DataEmissao BETWEEN " & Funcoes.aspas(PeriodoDe) & " AND " & Funcoes.aspas(PeriodoAte)
            SQL &= " AND	p.Capitulo+p.Item	<> i.NCM"
            If txtCnpjCpf.Text.Trim.Length > 0 Then
                SQL &= " AND	n.CnpjCpf	=" & Funcoes.aspas(txtCnpjCpf.Text.Trim)
            End If
            SQL &= " ORDER BY p.Descricao, n.RazaoSocial"

            cmd.CommandText = SQL

            ProgressBar1.Maximum = 100
            ProgressBar1.Value = 0
            ProgressBar1.Visible = True

            ProgressBar1.Value += 30

            Dim ds As New DataSet
            Dim da As New OleDbDataAdapter

            da.SelectCommand = cmd
            da.Fill(ds, "Tabela")
            dgvNCM.DataSource = ds.Tables("Tabela")

            ProgressBar1.Value += 40

            Funcoes.ExportToExcel(dgvNCM, "", True, False)

            ProgressBar1.Value += 30
        Catch ex As OleDb.OleDbException
            MsgBox("Mensagem do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Prints EAN divergences after confirmation, reusing the NCM typed table and rows with the EAN
    ''' values placed in NCM-named columns.
    ''' </summary>
    Private Sub ImprimeEAN()
        If MsgBox("Deseja Gerar o Relatório de Divergências de EAN?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then Exit Sub
        Try
            If DB.State = ConnectionState.Closed Then DB.Open()

            Dim PeriodoDe As String = ""
            Dim PeriodoAte As String = ""
            PeriodoDe = Format(txtPeriodoDe.Value, "yyyy/MM/dd")
            PeriodoAte = Format(txtPeriodoAte.Value, "yyyy/MM/dd")

            Dim strSQL As String = SqlDivergenciaEANs(PeriodoDe, PeriodoAte)

            cmd.CommandText = strSQL
            Dim ds As New DataSet
            Dim da As New OleDbDataAdapter

            da.SelectCommand = cmd
            da.Fill(ds, "Tabela")

            Dim LinhaRelatorio As MideFen.Relatorio.DivergenciasNCMRow

            Dim objRelatorio As New MideFen.Relatorio.DivergenciasNCMDataTable
            objRelatorio.Namespace = "DivergenciasNCM"

            ProgressBar1.Maximum = ds.Tables(0).Rows.Count
            ProgressBar1.Value = 0
            ProgressBar1.Visible = True

            For i As Integer = 0 To ds.Tables(0).Rows.Count - 1

                ProgressBar1.Value += 1
                Application.DoEvents()
                LinhaRelatorio = objRelatorio.NewRow

                LinhaRelatorio.Produto = ds.Tables(0).Rows(i)("Produto").ToString.Trim
                LinhaRelatorio.Descricao = ds.Tables(0).Rows(i)("Descricao").ToString.Trim
                ' Catalogue EAN goes into NCMCadastro and the note's EAN into NCMNota; EANTrib has
                ' its own column. The rpt_Diverge_EAN layout reads the NCM-named columns.
                LinhaRelatorio.NCMCadastro = ds.Tables(0).Rows(i)("EANCadastro").ToString.Trim
                LinhaRelatorio.CaixaEntrada = ds.Tables(0).Rows(i)("CaixaEntrada").ToString.Trim
                LinhaRelatorio.CNPJCPFEmitente = ds.Tables(0).Rows(i)("CNPJCPFEmitente").ToString.Trim
                LinhaRelatorio.RazaoSocial = ds.Tables(0).Rows(i)("RazaoSocial").ToString.Trim
                LinhaRelatorio.Atividade = ds.Tables(0).Rows(i)("Atividade").ToString.Trim
                LinhaRelatorio.Serie = ds.Tables(0).Rows(i)("Serie").ToString.Trim
                LinhaRelatorio.Numero = ds.Tables(0).Rows(i)("Numero").ToString.Trim
                LinhaRelatorio.DataEmissao = Format(CDate(ds.Tables(0).Rows(i)("DataEmissao").ToString.Trim), "dd/MM/yyyy")
                LinhaRelatorio.NCMNota = ds.Tables(0).Rows(i)("EANNota").ToString.Trim
                LinhaRelatorio.EANTrib = ds.Tables(0).Rows(i)("EANTribNota").ToString.Trim
                objRelatorio.Rows.Add(LinhaRelatorio)

            Next

            Dim objDataSet As New DataSet
            objDataSet.Tables.Add(objRelatorio)
            Dim objReport As New rpt_Diverge_EAN

            objReport.DataDefinition.FormulaFields.Item("CaixaEntrada").Text = "'" & CaixaEntrada & " (" & NomeCaixaEntrada.Replace("'", "").Trim & ")'"
            objReport.DataDefinition.FormulaFields.Item("Periodo").Text = "'" & txtPeriodoDe.Value & " a " & txtPeriodoAte.Value & "'"
            objReport.SetDataSource(objDataSet)

            Dim frm As New rptViewer
            frm.rptDocument = objReport
            frm.ShowDialog()

        Catch ex As OleDb.OleDbException
            MsgBox("Mensagem do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Excel form of the EAN report with no prompt; the query text is identical to the printed
    ''' version, bound to dgvNCM and exported.
    ''' </summary>
    Private Sub ImprimeEANExcel()
        Try
            If DB.State = ConnectionState.Closed Then DB.Open()

            Dim PeriodoDe As String = Format(txtPeriodoDe.Value, "yyyy/MM/dd")
            Dim PeriodoAte As String = Format(txtPeriodoAte.Value, "yyyy/MM/dd")

            Dim strSQL As String = SqlDivergenciaEANs(PeriodoDe, PeriodoAte)

            cmd.CommandText = strSQL

            ProgressBar1.Maximum = 100
            ProgressBar1.Value = 0
            ProgressBar1.Visible = True

            ProgressBar1.Value += 30

            Dim ds As New DataSet
            Dim da As New OleDbDataAdapter

            da.SelectCommand = cmd
            da.Fill(ds, "Tabela")
            dgvNCM.DataSource = ds.Tables("Tabela")

            ProgressBar1.Value += 40

            Funcoes.ExportToExcel(dgvNCM, "", True, False)

            ProgressBar1.Value += 30
        Catch ex As OleDb.OleDbException
            MsgBox("Mensagem do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Origin-of-goods report for entry notes, with the date range applied to DataEntradaSaida
    ''' rather than DataEmissao. Items whose catalogue origin differs from the note's origin are
    ''' staged in #NotasComDiferenca, narrowed by two DELETEs, and then selected.
    ''' </summary>
    Private Sub ImprimeOrigemMercadoria()
        If MsgBox("Deseja Gerar o Relatório de Divergências de Origem da Mercadoria?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then Exit Sub
        Try
            If DB.State = ConnectionState.Closed Then DB.Open()

            Dim PeriodoDe As String = ""
            Dim PeriodoAte As String = ""
            PeriodoDe = Format(txtPeriodoDe.Value, "yyyy/MM/dd")
            PeriodoAte = Format(txtPeriodoAte.Value, "yyyy/MM/dd")

            SQL = "SELECT"
            SQL &= " p.Produto,"
            SQL &= " p.Descricao,"
            SQL &= " OrigemMercadoriaNota = i.OrigemMercadoria,"
            SQL &= " OrigemMercadoriaCadastro = p.OrigemMercadoria,"
            SQL &= " n.CaixaEntrada,"
            SQL &= " n.CNPJCPFEmitente,"
            SQL &= " RazaoSocial = a.RazaoSocial,"
            SQL &= " Atividade = case	a.Ativ39ICMS"
            SQL &= " 					when 'A' then 'Atacado'"
            SQL &= " 					when 'V' then 'Varejo'"
            SQL &= " 					when 'I' then 'Indústria' end,"
            SQL &= " n.Serie,"
            SQL &= " n.Numero,"
            SQL &= " n.ChaveAcessoNFE,"
            SQL &= " n.DataEmissao,"
            SQL &= " n.DataEntradaSaida"
            SQL &= " INTO #NotasComDiferenca"
            SQL &= " FROM	Produtos p WITH (NOLOCK), RFDNota1 n WITH (NOLOCK)"
            SQL &= " LEFT JOIN Participante a ON (a.CnpjCpf = n.CNPJCPFEmitente),"
            SQL &= " RFDNota1Item i WITH (NOLOCK) "
            SQL &= " WHERE n.CaixaEntrada      =" & Funcoes.aspas(CaixaEntrada)
            SQL &= " AND	n.CaixaEntrada		= i.CaixaEntrada"
            SQL &= " AND	n.CNPJCPFEmitente	= i.CNPJCPFEmitente"
            SQL &= " AND	n.Serie				= i.Serie"
            SQL &= " AND	n.Numero			= i.Numero"
            SQL &= " AND	p.CnpjCpfMandatorio	= '99999999999999'"
            SQL &= " AND	p.Produto			= i.CodigoProdutoEfetivado"
            SQL &= " AND	n.TipoEntrada		= 'X'"
            SQL &= " AND	n.DataEntradaSaida BETWEEN " & Funcoes.aspas(PeriodoDe) & " AND " & Funcoes.aspas(PeriodoAte)
            SQL &= " AND	p.OrigemMercadoria <> i.OrigemMercadoria "
            If txtCnpjCpf.Text.Trim.Length > 0 Then
                SQL &= " AND	n.CnpjCpf	=" & Funcoes.aspas(txtCnpjCpf.Text.Trim)
            End If
            SQL &= vbCrLf
            ' Two specific note/catalogue origin pairs are not treated as divergences: note '1'
            ' against catalogue '2', and note '6' against catalogue '7'. The reverse pairs are
            ' still reported.
            SQL &= " DELETE FROM #NotasComDiferenca "
            SQL &= " WHERE	"
            SQL &= "    (OrigemMercadoriaNota = '1' AND OrigemMercadoriaCadastro = '2') "
            SQL &= " OR (OrigemMercadoriaNota = '6' AND OrigemMercadoriaCadastro = '7') "
            SQL &= vbCrLf
            ' Notes that have a Buffer_C100 row with the same CaixaEntrada, number, issue date and
            ' access key, and a COD_SIT of '02' to '05', are removed. All four columns must match.
            SQL &= " DELETE FROM #NotasComDiferenca "
            SQL &= " WHERE EXISTS (SELECT 1 "
            SQL &= "               FROM Buffer_C100 b WITH (NOLOCK) "
            SQL &= "               WHERE b.CaixaEntrada = #NotasComDiferenca.CaixaEntrada "
            SQL &= "                 AND b.NUM_DOC = #NotasComDiferenca.Numero "
            SQL &= "                 AND b.DT_DOC = #NotasComDiferenca.DataEmissao "
            SQL &= "                 AND b.CHV_NFE = #NotasComDiferenca.ChaveAcessoNFE "
            SQL &= "                 AND b.COD_SIT IN ('02', '03', '04', '05')); "
            SQL &= vbCrLf
            SQL &= " SELECT * From #NotasComDiferenca "
            SQL &= " ORDER BY Descricao, RazaoSocial"

            cmd.CommandText = SQL
            Dim ds As New DataSet
            Dim da As New OleDbDataAdapter

            da.SelectCommand = cmd
            da.Fill(ds, "Tabela")

            Dim LinhaRelatorio As MideFen.Relatorio.DivergenciasOrigemMercadoriaRow

            Dim objRelatorio As New MideFen.Relatorio.DivergenciasOrigemMercadoriaDataTable
            objRelatorio.Namespace = "DivergenciasOrigemMercadoria"

            ProgressBar1.Maximum = ds.Tables(0).Rows.Count
            ProgressBar1.Value = 0
            ProgressBar1.Visible = True

            For i As Integer = 0 To ds.Tables(0).Rows.Count - 1

                ProgressBar1.Value += 1
                Application.DoEvents()
                LinhaRelatorio = objRelatorio.NewRow

                LinhaRelatorio.Produto = ds.Tables(0).Rows(i)("Produto").ToString.Trim
                LinhaRelatorio.Descricao = ds.Tables(0).Rows(i)("Descricao").ToString.Trim
                LinhaRelatorio.OrigemMercadoriaCadastro = ds.Tables(0).Rows(i)("OrigemMercadoriaCadastro").ToString.Trim
                LinhaRelatorio.CaixaEntrada = ds.Tables(0).Rows(i)("CaixaEntrada").ToString.Trim
                LinhaRelatorio.CNPJCPFEmitente = ds.Tables(0).Rows(i)("CNPJCPFEmitente").ToString.Trim
                LinhaRelatorio.RazaoSocial = ds.Tables(0).Rows(i)("RazaoSocial").ToString.Trim
                LinhaRelatorio.Atividade = ds.Tables(0).Rows(i)("Atividade").ToString.Trim
                LinhaRelatorio.Serie = ds.Tables(0).Rows(i)("Serie").ToString.Trim
                LinhaRelatorio.Numero = ds.Tables(0).Rows(i)("Numero").ToString.Trim
                ' The report's DataEmissao column is filled from DataEntradaSaida, the same date
                ' the period filter uses.
                LinhaRelatorio.DataEmissao = Format(CDate(ds.Tables(0).Rows(i)("DataEntradaSaida").ToString.Trim), "dd/MM/yyyy")
                LinhaRelatorio.OrigemMercadoriaNota = ds.Tables(0).Rows(i)("OrigemMercadoriaNota").ToString.Trim
                objRelatorio.Rows.Add(LinhaRelatorio)

            Next

            Dim objDataSet As New DataSet
            objDataSet.Tables.Add(objRelatorio)
            Dim objReport As New rpt_Diverge_OrigMercadoria

            objReport.DataDefinition.FormulaFields.Item("CaixaEntrada").Text = "'" & CaixaEntrada & " (" & NomeCaixaEntrada.Replace("'", "").Trim & ")'"
            objReport.DataDefinition.FormulaFields.Item("Periodo").Text = "'" & txtPeriodoDe.Value & " a " & txtPeriodoAte.Value & "'"
            objReport.SetDataSource(objDataSet)

            Dim frm As New rptViewer
            frm.rptDocument = objReport
            frm.ShowDialog()

        Catch ex As OleDb.OleDbException
            MsgBox("Mensagem do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Excel form of the origin report with no prompt. It runs the identical batch, binds the final
    ''' SELECT to dgvNCM and exports it with the fixed progress steps.
    ''' </summary>
    Private Sub ImprimeOrigMercadoriaExcel()
        Try
            If DB.State = ConnectionState.Closed Then DB.Open()

            Dim PeriodoDe As String = ""
            Dim PeriodoAte As String = ""
            PeriodoDe = Format(txtPeriodoDe.Value, "yyyy/MM/dd")
            PeriodoAte = Format(txtPeriodoAte.Value, "yyyy/MM/dd")

            SQL = "SELECT"
            SQL &= " p.Produto,"
            SQL &= " p.Descricao,"
            SQL &= " OrigemMercadoriaNota = i.OrigemMercadoria,"
            SQL &= " OrigemMercadoriaCadastro = p.OrigemMercadoria,"
            SQL &= " n.CaixaEntrada,"
            SQL &= " n.CNPJCPFEmitente,"
            SQL &= " RazaoSocial = a.RazaoSocial,"
            SQL &= " Atividade = case	a.Ativ39ICMS"
            SQL &= " 					when 'A' then 'Atacado'"
            SQL &= " 					when 'V' then 'Varejo'"
            SQL &= " 					when 'I' then 'Indústria' end,"
            SQL &= " n.Serie,"
            SQL &= " n.Numero,"
            SQL &= " n.ChaveAcessoNFE,"
            SQL &= " n.DataEmissao,"
            SQL &= " n.DataEntradaSaida"
            SQL &= " INTO #NotasComDiferenca"
            SQL &= " FROM	Produtos p WITH (NOLOCK), RFDNota1 n WITH (NOLOCK)"
            SQL &= " LEFT JOIN Participante a ON (a.CnpjCpf = n.CNPJCPFEmitente),"
            SQL &= " RFDNota1Item i WITH (NOLOCK) "
            SQL &= " WHERE n.CaixaEntrada      =" & Funcoes.aspas(CaixaEntrada)
            SQL &= " AND	n.CaixaEntrada		= i.CaixaEntrada"
            SQL &= " AND	n.CNPJCPFEmitente	= i.CNPJCPFEmitente"
            SQL &= " AND	n.Serie				= i.Serie"
            SQL &= " AND	n.Numero			= i.Numero"
            SQL &= " AND	p.CnpjCpfMandatorio	= '99999999999999'"
            SQL &= " AND	p.Produto			= i.CodigoProdutoEfetivado"
            SQL &= " AND	n.TipoEntrada		= 'X'"
            SQL &= " AND	n.DataEntradaSaida BETWEEN " & Funcoes.aspas(PeriodoDe) & " AND " & Funcoes.aspas(PeriodoAte)
            SQL &= " AND	p.OrigemMercadoria <> i.OrigemMercadoria "
            If txtCnpjCpf.Text.Trim.Length > 0 Then
                SQL &= " AND	n.CnpjCpf	=" & Funcoes.aspas(txtCnpjCpf.Text.Trim)
            End If
            SQL &= vbCrLf
            SQL &= " DELETE FROM #NotasComDiferenca "
            SQL &= " WHERE	"
            SQL &= "    (OrigemMercadoriaNota = '1' AND OrigemMercadoriaCadastro = '2') "
            SQL &= " OR (OrigemMercadoriaNota = '6' AND OrigemMercadoriaCadastro = '7') "
            SQL &= vbCrLf
            SQL &= " DELETE FROM #NotasComDiferenca "
            SQL &= " WHERE EXISTS (SELECT 1 "
            SQL &= "               FROM Buffer_C100 b WITH (NOLOCK) "
            SQL &= "               WHERE b.CaixaEntrada = #NotasComDiferenca.CaixaEntrada "
            SQL &= "                 AND b.NUM_DOC = #NotasComDiferenca.Numero "
            SQL &= "                 AND b.DT_DOC = #NotasComDiferenca.DataEmissao "
            SQL &= "                 AND b.CHV_NFE = #NotasComDiferenca.ChaveAcessoNFE "
            SQL &= "                 AND b.COD_SIT IN ('02', '03', '04', '05')); "
            SQL &= vbCrLf
            SQL &= " SELECT * From #NotasComDiferenca "
            SQL &= " ORDER BY Descricao, RazaoSocial"

            cmd.CommandText = SQL

            ProgressBar1.Maximum = 100
            ProgressBar1.Value = 0
            ProgressBar1.Visible = True

            ProgressBar1.Value += 30

            Dim ds As New DataSet
            Dim da As New OleDbDataAdapter

            da.SelectCommand = cmd
            da.Fill(ds, "Tabela")
            dgvNCM.DataSource = ds.Tables("Tabela")

            ProgressBar1.Value += 40

            Funcoes.ExportToExcel(dgvNCM, "", True, False)

            ProgressBar1.Value += 30
        Catch ex As OleDb.OleDbException
            MsgBox("Mensagem do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Sub

End Class
