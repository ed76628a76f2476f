Imports System.Data.OleDb
Imports Ionic.Utils.Zip
Imports System.Data.SqlClient

''' <summary>
''' Works on one shared OleDbConnection, command and DataSet. PopulaGridImpExp and ValidaImportacao
''' both rebuild the DataSet's single table, and all three public methods use the connection. Calls
''' therefore run one at a time. A grid bound by PopulaGridImpExp stays tied to the table that the
''' next CriarEstruturaTabela call removes.
''' </summary>
Public Class ProdutosSefaz

    ''' <summary>
    ''' Helper object for CNPJ/CPF validation, quoting text into SQL literals, formatting decimals
    ''' and building the activity filter. Every statement in the class goes through it.
    ''' </summary>
    Private Funcoes As New MideFen.TORROREXMonitorFuncoes
    ''' <summary>
    ''' One connection shared by all methods. Each public method sets its ConnectionString, opens it
    ''' if closed and closes it in its Finally block.
    ''' </summary>
    Private DB As New OleDbConnection
    ''' <summary>
    ''' Bound to DB once in the constructor. Later code only swaps CommandText, so every query and
    ''' write runs on the shared connection.
    ''' </summary>
    Private cmd As New OleDbCommand
    Private objTran As OleDbTransaction
    Private DataSet As New DataSet
    Private dtAdapter As New OleDbDataAdapter
    ''' <summary>
    ''' Reader reused by PopulaGridImpExp and GravaImportacao. It has to be closed before the same
    ''' connection runs another command.
    ''' </summary>
    Private RS As OleDbDataReader
    ''' <summary>
    ''' Statement text rebuilt from scratch by each method before it runs. No method reads a value
    ''' left by an earlier call.
    ''' </summary>
    Private SQL As String

    Public MySettingsUsuarioLogin As String = ""
    ''' <summary>
    ''' Activity indicator read by GravaImportacao. It goes into IndAtivProd on insert and into
    ''' Funcoes.AjustaAtividade for the existence check and the update. That method takes no IndAtiv
    ''' parameter, so set this field before calling it. The other methods' IndAtiv parameters hide
    ''' this field.
    ''' </summary>
    Public IndAtiv As String = ""

    ''' <summary>
    ''' The connection string that every method here assigns to DB before opening it.
    ''' </summary>
    Dim ConnectionStringSPED As String = ""
    Dim ConnectionStringCENTRALIZADOR As String = ""
    Dim ConnectionStringMYGASGER As String = ""

    ''' <summary>
    ''' Keeps the three connection strings for later calls. It also ties the shared command to the
    ''' shared connection, so no method has to set cmd.Connection again.
    ''' </summary>
    Public Sub New(ByVal _ConnectionStringMYGASGER As String,
                   ByVal _ConnectionStringCENTRALIZADOR As String,
                   ByVal _ConnectionStringSPED As String)

        'variavel global
        ConnectionStringSPED = _ConnectionStringSPED
        ConnectionStringCENTRALIZADOR = _ConnectionStringCENTRALIZADOR
        ConnectionStringMYGASGER = _ConnectionStringMYGASGER

        ' Set here once, so every later ExecuteReader or ExecuteNonQuery runs against DB with
        ' whatever ConnectionString was assigned just before opening.
        cmd.Connection = DB
    End Sub

    ''' <summary>
    ''' Defines the single in-memory table, TabProdutosSefaz. Its columns fix three things: the grid
    ''' column order after binding, the names the reader loop copies by, and the length limits
    ''' ValidaImportacao enforces. All columns are untyped text. With the flag on, CB and Descricao
    ''' come right after Produto; with it off, the same columns appear without them.
    ''' </summary>
    Private Sub CriarEstruturaTabela(ByVal IncluirCBeDescricao As Boolean)

        ' The old table has to go first. The DataSet would reject a second table named
        ' TabProdutosSefaz, and both PopulaGridImpExp and ValidaImportacao call this method
        ' repeatedly.
        DataSet.Tables.Clear()

        ' The reader loop and the grid's DataMember find the table by this name, so it must match
        ' the strings used there.
        Dim tableProdutos As New DataTable("TabProdutosSefaz")

        With tableProdutos
            ' Fourteen characters is the length of an unformatted CNPJ. A CPF has eleven digits
            ' and fits as well. Because the column is a string column, a longer value assigned to
            ' it raises an exception instead of being cut short.
            .Columns.Add("cnpjcpfMandatorio").MaxLength = 14
            .Columns.Add("Produto").MaxLength = 25

            ' CB and Descricao come from the Produtos master table. ValidaImportacao builds the
            ' table without them, so an import file may carry those columns without them being
            ' required or length-checked.
            If IncluirCBeDescricao Then

                .Columns.Add("CB").MaxLength = 14
                .Columns.Add("Descricao").MaxLength = 100

            End If

            ' Two-letter state code. Together with cnpjcpfMandatorio, Produto and VigenciaInicio
            ' it forms the key GravaImportacao uses to find an existing row.
            .Columns.Add("UF").MaxLength = 2
            ' Ten characters matches the 'yyyy.mm.dd' text produced by SQL Server style 102 in the
            ' product query and by the template's sample dates. For example, '2010.01.01' is
            ' exactly 10 characters.
            .Columns.Add("VigenciaInicio").MaxLength = 10
            .Columns.Add("VigenciaFinal").MaxLength = 10
            ' Decimal values are kept here as text. In the template, '0,00' (5 characters) fills
            ' this column exactly.
            .Columns.Add("CreditoOutorgado").MaxLength = 5
            .Columns.Add("CSTInd").MaxLength = 2
            .Columns.Add("ICMSAliqOpeInt").MaxLength = 5
            .Columns.Add("ICMSAliqOpeIntFCP").MaxLength = 5
            ' Twelve characters leaves room for the query's char(10) conversion of the reduction
            ' value, which is trimmed before it is stored.
            .Columns.Add("ICMSReducOpeInt").MaxLength = 12
            .Columns.Add("ICMSAliqFinalOpeInt").MaxLength = 5
            .Columns.Add("IVAOpeInt").MaxLength = 6
            .Columns.Add("ICMSValorPautaOpeInt").MaxLength = 12
            ' Legal-reference text columns like this one allow 250 characters. That is the widest
            ' limit the import validation checks against.
            .Columns.Add("LeiICMSOpetInt").MaxLength = 250
            .Columns.Add("IVAAjustado").MaxLength = 6
            .Columns.Add("IVAAjustadoImp").MaxLength = 6
            .Columns.Add("Artigo").MaxLength = 6
            .Columns.Add("LeiICMSOpetIntFCP").MaxLength = 250
            .Columns.Add("CSTBenefEspEntradaInd").MaxLength = 2
            .Columns.Add("AliqBenefEspEntradaInd").MaxLength = 5
            .Columns.Add("LeiBenefEspEntradaInd").MaxLength = 250
            .Columns.Add("CSTVar").MaxLength = 2
            .Columns.Add("ICMSAliqOpeIntVar").MaxLength = 5
            .Columns.Add("ICMSAliqOpeIntFCPVar").MaxLength = 5
            .Columns.Add("ICMSReducOpeIntVar").MaxLength = 12
            .Columns.Add("ICMSAliqFinalOpeIntVar").MaxLength = 5
            .Columns.Add("IVAOpeIntVar").MaxLength = 6
            .Columns.Add("ICMSValorPautaOpeIntVar").MaxLength = 12
            .Columns.Add("LeiICMSOpetIntVar").MaxLength = 250
            .Columns.Add("IVAAjustadoVar").MaxLength = 6
            .Columns.Add("IVAAjustadoImpVar").MaxLength = 6
            .Columns.Add("ArtigoVar").MaxLength = 6
            .Columns.Add("LeiICMSOpetIntFCPVar").MaxLength = 250
            ' CST sits among the Atc columns. The template fills it with '30', and the product
            ' query fills it from i.CST.
            .Columns.Add("CST").MaxLength = 2
            .Columns.Add("ICMSAliqOpeIntAtc").MaxLength = 5
            .Columns.Add("ICMSAliqOpeIntFCPAtc").MaxLength = 5
            .Columns.Add("ICMSReducOpeIntAtc").MaxLength = 12
            .Columns.Add("ICMSAliqFinalOpeIntAtc").MaxLength = 5
            .Columns.Add("IVAOpeIntAtc").MaxLength = 6
            .Columns.Add("ICMSValorPautaOpeIntAtc").MaxLength = 12
            .Columns.Add("LeiICMSOpetIntAtc").MaxLength = 250
            .Columns.Add("IVAAjustadoAtc").MaxLength = 6
            .Columns.Add("IVAAjustadoImpAtc").MaxLength = 6
            .Columns.Add("ArtigoAtc").MaxLength = 6
            .Columns.Add("LeiICMSOpetIntFCPAtc").MaxLength = 250
            .Columns.Add("CSTBenefEspEntradaAtc").MaxLength = 2
            .Columns.Add("AliqBenefEspEntradaAtc").MaxLength = 5
            .Columns.Add("LeiBenefEspEntradaAtc").MaxLength = 250
            ' The interstate group starts here, followed by six pairs of rate and reduction
            ' columns numbered 1 to 6. PopulaGridImpExp and GravaImportacao handle those pairs in
            ' that same order.
            .Columns.Add("SaidaCSTInterEst").MaxLength = 2
            .Columns.Add("CSTBenefEspSaidaInterEst").MaxLength = 2
            .Columns.Add("ICMSReducOpeInterEst").MaxLength = 12
            .Columns.Add("ICMSAliqOpeInterEst").MaxLength = 5
            .Columns.Add("AliqBenefEspSaidaInterEst").MaxLength = 5
            .Columns.Add("LeiBenefEspSaidaInterEst").MaxLength = 250
            .Columns.Add("LeiICMSOpeInterEst").MaxLength = 250
            .Columns.Add("ICMSReducOpeInterAliq1").MaxLength = 12
            .Columns.Add("ICMSReducOpeInterReduc1").MaxLength = 12
            .Columns.Add("ICMSReducOpeInterAliq2").MaxLength = 12
            .Columns.Add("ICMSReducOpeInterReduc2").MaxLength = 12
            .Columns.Add("ICMSReducOpeInterAliq3").MaxLength = 12
            .Columns.Add("ICMSReducOpeInterReduc3").MaxLength = 12
            .Columns.Add("ICMSReducOpeInterAliq4").MaxLength = 12
            .Columns.Add("ICMSReducOpeInterReduc4").MaxLength = 12
            .Columns.Add("ICMSReducOpeInterAliq5").MaxLength = 12
            .Columns.Add("ICMSReducOpeInterReduc5").MaxLength = 12
            .Columns.Add("ICMSReducOpeInterAliq6").MaxLength = 12
            .Columns.Add("ICMSReducOpeInterReduc6").MaxLength = 12
            ' The CONFAZ rate, IVA and law columns. They are read, validated and written like the
            ' other decimal and text columns.
            .Columns.Add("ICMSAliqConfaz").MaxLength = 5
            .Columns.Add("IVAConfaz").MaxLength = 6
            .Columns.Add("LeiICMSConfaz").MaxLength = 250
            ' The outbound CST columns are two characters wide, the same as every CST column in
            ' this table.
            .Columns.Add("SaidaCST").MaxLength = 2
            .Columns.Add("SaidaCSTECF").MaxLength = 2
            ' Nine characters. The template's sample CEST '123456789' fills it exactly.
            .Columns.Add("CEST").MaxLength = 9
            .Columns.Add("SaidaICMSAliq").MaxLength = 12
            .Columns.Add("SaidaICMSAliqFCP").MaxLength = 12
            .Columns.Add("SaidaICMSAliqReducao").MaxLength = 12
            .Columns.Add("SaidaICMSAliqECF").MaxLength = 12
            .Columns.Add("SaidaLeiICMSFCP").MaxLength = 250
            .Columns.Add("SaidaLeiICMS").MaxLength = 250

        End With

        ' Once added, the table is what PopulaGridImpExp fills and binds, and what
        ' ValidaImportacao reads names and MaxLength values from.
        DataSet.Tables.Add(tableProdutos)

    End Sub

    ''' <summary>
    ''' Checks an imported grid before it is written. First, every schema column (CB and Descricao
    ''' excluded) must appear by name, ignoring case. If that passes, each row is checked for
    ''' lengths, CNPJ/CPF and a non-empty product, and the row's messages go into an InconsitImp
    ''' column. Returns True only when the structure matches and no row got a message. Extra grid
    ''' columns are allowed and ignored.
    ''' </summary>
    Public Function ValidaImportacao(ByRef DataGridView1 As System.Windows.Forms.DataGridView,
                                     ByVal IndAtiv As String,
                                     ByVal RegimeTributario As String) As Boolean

        Dim Estrutura As String
        ' Starts True and is set to False at the first problem in any row. Its final value is what
        ' the function returns, so True means the grid passed every check.
        Dim Estrutura_Inadequada As Boolean = True

        ' Rebuilds the schema without CB and Descricao, so those two are never demanded from an
        ' import file. This replaces any table a previous PopulaGridImpExp call had bound.
        Call CriarEstruturaTabela(IncluirCBeDescricao:=False)

        Estrutura = ""
        ' For each schema column, look for a grid column with the same name in any case. Each
        ' missing name adds one line to Estrutura. For example, a file without UF and CEST
        ' produces two lines ending in "-> não presente na importação".
        For col As Integer = 0 To DataSet.Tables(0).Columns.Count - 1
            Dim ColunaSPED As Boolean = False
            For c As Integer = 0 To DataGridView1.Columns.Count - 1
                ' The comparison upper-cases both names, so a header like "produto" or "PRODUTO"
                ' matches the schema's "Produto".
                If DataGridView1.Columns(c).Name.ToUpper = DataSet.Tables(0).Columns(col).ColumnName.ToUpper Then
                    ColunaSPED = True
                    Exit For
                End If
            Next
            ' Only missing schema columns are reported. A grid column the schema doesn't know is
            ' skipped silently.
            If Not ColunaSPED Then
                Estrutura = Estrutura & vbNewLine & DataSet.Tables(0).Columns(col).ColumnName & " -> não presente na importação"
            End If

        Next

        ' Any missing column stops validation before row checks. The user sees all missing names
        ' in one message box.
        If Not Estrutura.Trim.Length = 0 Then
            MsgBox("Erro na Estrutura: " & Estrutura)
            ' Exit Function leaves before the final Return. The function then yields the Boolean
            ' default, False, and no row gets an InconsitImp value.
            Estrutura_Inadequada = False
            Exit Function
        Else
            ' Appended only when the last grid column isn't already InconsitImp. Validating the
            ' same grid again reuses that column. The row loop depends on it being last, because
            ' it stops at Cells.Count - 2.
            If DataGridView1.Columns(DataGridView1.Columns.Count - 1).Name <> "InconsitImp" Then
                DataGridView1.Columns.Add("InconsitImp", "Inconsistência")
            End If
        End If

        ' Each row gets its own message list. Problems are collected rather than stopping at the
        ' first one, so a row can show several complaints at once.
        For Linha As Integer = 0 To DataGridView1.Rows.Count - 1

            Dim MsgImp As String = ""

            ' The upper bound Count - 2 leaves out the last cell, the InconsitImp column. The
            ' row's own messages are therefore never length-checked or validated.
            For c As Integer = 0 To DataGridView1.Rows(Linha).Cells.Count - 2

                ' The value is trimmed before any check, so leading and trailing spaces don't
                ' count toward the length limit and a blank-only Produto counts as empty.
                Dim Conteudo As String = DataGridView1.Rows(Linha).Cells(c).Value.ToString.Trim

                'Validação de Tamanho
                For cOri As Integer = 0 To DataSet.Tables(0).Columns.Count - 1

                    ' Finds the schema column with the same name, ignoring case, to get its
                    ' MaxLength. Grid columns with no schema counterpart, such as CB or Descricao
                    ' here, get no length check.
                    If DataSet.Tables(0).Columns(cOri).ColumnName.ToUpper = DataGridView1.Columns(c).Name.ToUpper Then
                        ' For example, a 30-character product code compared with Produto's
                        ' MaxLength of 25 adds "Conteúdo em [Produto] Maior que 25 caracteres".
                        If Conteudo.Length > DataSet.Tables(0).Columns(cOri).MaxLength Then
                            MsgImp += vbNewLine & "Conteúdo em [" & DataGridView1.Columns(c).Name & "] Maior que " & DataSet.Tables(0).Columns(cOri).MaxLength & " caracteres"
                        End If
                        ' Names are unique in the schema, so the search ends at the first match.
                        Exit For
                    End If
                Next

                'Validações Específicas
                If DataGridView1.Columns(c).Name.ToUpper = "cnpjcpfMandatorio".ToUpper Then

                    ' An empty value passes, and so does "99999999999999", the placeholder the
                    ' Template modality writes. Only other values go on to the CNPJ/CPF check.
                    If Not Conteudo.Trim.Length = 0 And Not Conteudo.Trim = "99999999999999" Then
                        ' A value Funcoes.ValidaCNPJ_CPF rejects is reported as invalid. The row
                        ' keeps being checked, so later columns can add more messages.
                        If Not Funcoes.ValidaCNPJ_CPF(Trim(Conteudo)) Then
                            MsgImp += vbNewLine & "Conteúdo em [" & DataGridView1.Columns(c).Name & "] Inválido "
                        End If
                    End If

                End If

                ' Produto is the one column that must not be empty. An empty cell gets an
                ' "Inválido" message whatever the other columns hold.
                If DataGridView1.Columns(c).Name.ToUpper = "Produto".ToUpper Then

                    If Conteudo.Trim.Length = 0 Then
                        MsgImp += vbNewLine & "Conteúdo em [" & DataGridView1.Columns(c).Name & "] Inválido "
                    End If

                End If

            Next

            ' Messages are built with a line break before each one. Trimming drops the break
            ' before the first, so the cell starts with text. For example, two problems show as
            ' two lines.
            If MsgImp.Trim.Length > 0 Then
                ' One row with a message is enough to make the whole function return False. Every
                ' row is still examined, so each one shows its own problems.
                DataGridView1.Rows(Linha).Cells("InconsitImp").Value = MsgImp.Trim
                Estrutura_Inadequada = False
            Else
                ' Clears any message left from an earlier validation, so a corrected row ends up
                ' with an empty InconsitImp cell.
                DataGridView1.Rows(Linha).Cells("InconsitImp").Value = ""
            End If

        Next
        ' Reached only after the structure check passed. True here means no row collected a
        ' message.
        Return Estrutura_Inadequada
    End Function

    ''' <summary>
    ''' Fills the grid in one of two ways. In the Template modality it binds a single row of
    ''' constant sample values. Otherwise it lists products from Produtos joined with their
    ''' ProdutosSefaz rows, narrowed by description range, NCM chapter and item, active flag and
    ''' whether tax rows exist. Results are copied column by column into the schema table and bound
    ''' to the grid. Errors are shown in a message box and not passed to the caller, which then sees
    ''' an empty grid.
    ''' </summary>
    Public Sub PopulaGridImpExp(ByRef DataGridView1 As System.Windows.Forms.DataGridView,
                                ByVal Modalidade As String,
                                ByVal CapituloNCM As String,
                                ByVal ItemNCM As String,
                                ByVal LikeInicio As String,
                                ByVal LikeFinal As String,
                                ByVal FiltroImpostosCom As Boolean,
                                ByVal FiltroImpostosSem As Boolean,
                                ByVal IncluirCBeDescricao As Boolean,
                                ByVal IndAtiv As String,
                                Optional ByVal SomenteAtivos As Boolean = False)

        ' The schema has to include CB and Descricao exactly when the query selects them.
        ' Otherwise the reader loop below would assign to columns the table doesn't have.
        Call CriarEstruturaTabela(IncluirCBeDescricao)

        Dim drow As DataRow

        Try

            ' Removing the old columns lets the binding below generate a fresh column set from the
            ' rebuilt table. This matters when IncluirCBeDescricao differs from the last call. If
            ' an exception happens before binding, the grid stays empty.
            DataGridView1.Columns.Clear()
            ' The ConnectionString can only change while the connection is closed. The Finally
            ' block below closes it after every call, so this assignment works on the next call.
            DB.ConnectionString = ConnectionStringSPED
            ' Opens only when closed. Each method's Finally block then closes the connection again
            ' at the end of the call.
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            SQL = "SELECT "

            ' Exact, case-sensitive match. Any other Modalidade value runs the product query
            ' instead.
            If Modalidade = "Template" Then

                '    I - DECLARANTE DO SPED EFD ICMS IPI:
                '        cnpjcpfMandatorio

                SQL = SQL & "cnpjcpfMandatorio          = '99999999999999',"

                '    0 - REGISTRO MESTRE PRODUTOS:
                '        Produto 
                '        CB 
                '        Descricao 

                SQL = SQL & "Produto                    = '1234567890',"

                ' Blank CB and Descricao are emitted only when the schema has those columns, so
                ' the template has the same column set as a real listing with the same flag.
                If IncluirCBeDescricao Then

                    SQL = SQL & "CB                     = '',"
                    SQL = SQL & "Descricao              = '',"

                End If

                '    1 - REGISTRO VIGÊNCIA PRODUTOS:
                '        Vigencia Inicio
                '        Vigencia Final
                '        Crédito Outorgado 
                '        Saida CST  
                '        Saida Aliquota Valor ICMS
                '        Saida Aliquota Valor FCP
                '        Saída Aliquota Valor Redução
                '        IVA Saída Operação Interna 
                '        Valor de Pauta  
                '        Lei Operação Interna 
                '        Saída IVA Ajustado 
                '        Saída IVA Ajustado Importação
                '        Artigo
                '        Lei Saída ICMS FCP

                SQL = SQL & "UF                         = 'SP',"
                ' The sample dates use the same 'yyyy.mm.dd' shape that style 102 produces in the
                ' real query. Template and data rows therefore look alike, and each fits the
                ' 10-character limit.
                SQL = SQL & "VigenciaInicio             = '2010.01.01',"
                SQL = SQL & "VigenciaFinal              = '2010.12.31',"
                ' Sample decimals are plain text with a comma separator. They go into the string
                ' columns unchanged and reach the database later only through Funcoes.SQLDecimal
                ' in GravaImportacao.
                SQL = SQL & "CreditoOutorgado           = '0,00',"
                ' The template's CST value '30' fills the schema column CST, placed among the Atc
                ' group.
                SQL = SQL & "CST                        = '30',"
                SQL = SQL & "ICMSAliqOpeInt             = '0,00',"
                SQL = SQL & "ICMSAliqOpeIntFCP          = '0,00',"
                SQL = SQL & "ICMSReducOpeInt            = '0,00',"
                SQL = SQL & "ICMSAliqFinalOpeInt        = '0,00',"
                SQL = SQL & "IVAOpeInt                  = '0,00',"
                SQL = SQL & "ICMSValorPautaOpeInt       = '0,00',"
                SQL = SQL & "LeiICMSOpetInt             = 'DECRETO DA LEI TAL/1900',"
                SQL = SQL & "IVAAjustado                = '0,00',"
                SQL = SQL & "IVAAjustadoImp             = '0,00',"
                SQL = SQL & "Artigo                     = '99',"
                SQL = SQL & "LeiICMSOpetIntFCP          = 'DECRETO DA LEI TAL/1900',"

                '    3 - BENEFÌCIO FISCAL ESPECIFÌCO:
                '        CST
                '        Alíquota
                '        Lei

                SQL = SQL & "CSTBenefEspEntradaInd      = '30',"
                SQL = SQL & "AliqBenefEspEntradaInd     = '0,00',"
                SQL = SQL & "LeiBenefEspEntradaInd      = 'DECRETO DA LEI TAL/1900',"

                '    Vigência_VAR
                '        Saida CST Variação
                '        Aliquota Valor ICMS Variação
                '        Aliquota Valor FCP Variação
                '        Aliquota Valor Redução Variação
                '        IVA - Saída Operação Interna Variação
                '        Valor de Pauta  Variação
                '        Lei Operação Interna Variação
                '        IVA - Saída Operação Interna Ajustado Variação
                '        IVA - Saída Operação Interna Ajustado Importação Variação
                '        Artigo Variação
                '        Lei Saída ICMS FCP Variação

                SQL = SQL & "CSTVar                     = '30',"
                SQL = SQL & "ICMSAliqOpeIntVar          = '0,00',"
                SQL = SQL & "ICMSAliqOpeIntFCPVar       = '0,00',"
                SQL = SQL & "ICMSReducOpeIntVar         = '0,00',"
                SQL = SQL & "ICMSAliqFinalOpeIntVar     = '0,00',"
                SQL = SQL & "IVAOpeIntVar               = '0,00',"
                SQL = SQL & "ICMSValorPautaOpeIntVar    = '0,00',"
                SQL = SQL & "LeiICMSOpetIntVar          = 'DECRETO DA LEI TAL/1900',"
                SQL = SQL & "IVAAjustadoVar             = '0,00',"
                SQL = SQL & "IVAAjustadoImpVar          = '0,00',"
                SQL = SQL & "ArtigoVar                  = '99',"
                SQL = SQL & "LeiICMSOpetIntFCPVar       = 'DECRETO DA LEI TAL/1900',"

                SQL = SQL & "CSTAtc                     = '00',"
                SQL = SQL & "ICMSAliqOpeIntAtc          = '0,00',"
                SQL = SQL & "ICMSAliqOpeIntFCPAtc       = '0,00',"
                SQL = SQL & "ICMSReducOpeIntAtc         = '0,00',"
                SQL = SQL & "ICMSAliqFinalOpeIntAtc     = '0,00',"
                SQL = SQL & "IVAOpeIntAtc               = '0,00',"
                SQL = SQL & "ICMSValorPautaOpeIntAtc    = '0,00',"
                SQL = SQL & "LeiICMSOpetIntAtc          = 'DECRETO DA LEI TAL/1900',"
                SQL = SQL & "IVAAjustadoAtc             = '0,00',"
                SQL = SQL & "IVAAjustadoImpAtc          = '0,00',"
                SQL = SQL & "ArtigoAtc                  = '99',"
                SQL = SQL & "LeiICMSOpetIntFCPAtc       = 'DECRETO DA LEI TAL/1900',"
                SQL = SQL & "CSTBenefEspEntradaAtc      = '30',"
                SQL = SQL & "AliqBenefEspEntradaAtc     = '0,00',"
                SQL = SQL & "LeiBenefEspEntradaAtc      = 'DECRETO DA LEI TAL/1900',"

                ' CSTInd is read into the schema's CSTInd column, the one defined right after
                ' CreditoOutorgado.
                SQL = SQL & "CSTInd                     = '00',"

                '    INTERESTADUAIS (SPED)
                '        Saida CST Interestadual
                '        Benef Fiscal Espec Saida CST Interestadual
                '        ICMS Saida Interestadual Aliquota Valor Redução
                '        ICMS Saida Interestadual Aliquota Valor
                '        Benef Fiscal Espec Saida CST Interestadual - Alíquota
                '        Lei Operação Interestadual Benefício Fiscal Saída Operação Interestadual
                '        Redução Base Cálculo ICMS ST Interestadual

                SQL = SQL & "SaidaCSTInterEst           = '00',"
                SQL = SQL & "CSTBenefEspSaidaInterEst   = '00',"
                SQL = SQL & "ICMSReducOpeInterEst       = '0,00',"
                SQL = SQL & "ICMSAliqOpeInterEst        = '0,00',"
                SQL = SQL & "LeiICMSOpeInterEst         = 'DECRETO DA LEI TAL/1900',"
                SQL = SQL & "AliqBenefEspSaidaInterEst  = '0,00',"
                SQL = SQL & "LeiBenefEspSaidaInterEst   = 'DECRETO DA LEI TAL/1900',"
                SQL = SQL & "ICMSReducOpeInterAliq1     = '0,00',"
                SQL = SQL & "ICMSReducOpeInterReduc1    = '0,00',"
                SQL = SQL & "ICMSReducOpeInterAliq2     = '0,00',"
                SQL = SQL & "ICMSReducOpeInterReduc2    = '0,00',"
                SQL = SQL & "ICMSReducOpeInterAliq3     = '0,00',"
                SQL = SQL & "ICMSReducOpeInterReduc3    = '0,00',"
                SQL = SQL & "ICMSReducOpeInterAliq4     = '0,00',"
                SQL = SQL & "ICMSReducOpeInterReduc4    = '0,00',"
                SQL = SQL & "ICMSReducOpeInterAliq5     = '0,00',"
                SQL = SQL & "ICMSReducOpeInterReduc5    = '0,00',"
                SQL = SQL & "ICMSReducOpeInterAliq6     = '0,00',"
                SQL = SQL & "ICMSReducOpeInterReduc6    = '0,00',"
                SQL = SQL & "ICMSAliqConfaz             = '0,00',"
                SQL = SQL & "IVAConfaz                  = '0,00',"
                SQL = SQL & "LeiICMSConfaz              = 'DECRETO DA LEI TAL/1900',"
                ' Each name = 'value' item is SQL Server's alias form. With no FROM clause, the
                ' statement returns exactly one row. That single row is all the Template modality
                ' ever shows.
                SQL = SQL & "SaidaCST                   = '70',"
                SQL = SQL & "SaidaCSTECF                = '70',"
                ' Nine characters, equal to the CEST column's MaxLength, so the sample also passes
                ' ValidaImportacao's length check.
                SQL = SQL & "CEST                       = '123456789',"
                SQL = SQL & "SaidaICMSAliq              = '0,00',"
                SQL = SQL & "SaidaICMSAliqFCP           = '0,00',"
                SQL = SQL & "SaidaICMSAliqReducao       = '0,00',"
                SQL = SQL & "SaidaICMSAliqECF           = '0,00',"
                SQL = SQL & "SaidaLeiICMSFCP            = 'DECRETO DA LEI TAL /1900',"
                ' The last template item has no trailing comma, and nothing follows it. The
                ' Template statement is complete here and skips the FROM and every filter below.
                SQL = SQL & "SaidaLeiICMS               = 'DECRETO DA LEI TAL/1900'"

            Else

                '    I - DECLARANTE DO SPED EFD ICMS IPI:
                '        cnpjcpfMandatorio

                SQL = SQL & "p.cnpjcpfMandatorio,"

                '    0 - REGISTRO MESTRE PRODUTOS:
                '        Produto 
                '        CB 
                '        Descricao 

                SQL = SQL & "p.Produto,"

                ' Taken from the Produtos side, so CB and Descricao are filled even for products
                ' with no ProdutosSefaz row.
                If IncluirCBeDescricao Then

                    SQL = SQL & "p.CB,"
                    SQL = SQL & "p.Descricao,"

                End If

                '    1 - REGISTRO VIGÊNCIA PRODUTOS:
                '        Vigencia Inicio
                '        Vigencia Final
                '        Crédito Outorgado 
                '        Saida CST  
                '        Saida Aliquota Valor ICMS
                '        Saida Aliquota Valor FCP
                '        Saída Aliquota Valor Redução
                '        IVA Saída Operação Interna 
                '        Valor de Pauta  
                '        Lei Operação Interna 
                '        Saída IVA Ajustado 
                '        Saída IVA Ajustado Importação
                '        Artigo
                '        Lei Saída ICMS FCP

                SQL = SQL & "i.UF,"
                ' Style 102 renders a date as 'yyyy.mm.dd', 10 characters, matching the
                ' VigenciaInicio column limit. A product with no tax row gets null here, which
                ' becomes empty text in the grid.
                SQL = SQL & "VigenciaInicio = convert(char(10),i.VigenciaInicio ,102),"
                SQL = SQL & "VigenciaFinal = convert(char(10),i.VigenciaFinal ,102),"
                ' This one column is replaced with 0 when null. A product without a matching tax
                ' row therefore shows CreditoOutorgado as 0, while every other i.* column is
                ' empty.
                SQL = SQL & "isnull(CreditoOutorgado,0) as CreditoOutorgado,"
                SQL = SQL & "i.CST,"
                SQL = SQL & "i.ICMSAliqOpeInt,"
                SQL = SQL & "i.ICMSAliqOpeIntFCP,"
                ' Converted to char(10), which pads with spaces. The Trim in the reader loop
                ' removes them before the value is stored.
                SQL = SQL & "ICMSReducOpeInt = convert(char(10),i.ICMSReducOpeInt),"
                SQL = SQL & "i.ICMSAliqFinalOpeInt,"
                SQL = SQL & "i.IVAOpeInt,"
                SQL = SQL & "i.ICMSValorPautaOpeInt,"
                SQL = SQL & "i.LeiICMSOpetInt,"
                SQL = SQL & "i.IVAAjustado,"
                SQL = SQL & "i.IVAAjustadoImp,"
                SQL = SQL & "i.Artigo,"
                SQL = SQL & "i.LeiICMSOpetIntFCP,"

                '    3 - BENEFÌCIO FISCAL ESPECIFÌCO:
                '        CST
                '        Alíquota
                '        Lei

                SQL = SQL & "i.CSTBenefEspEntradaInd,"
                SQL = SQL & "i.AliqBenefEspEntradaInd,"
                SQL = SQL & "i.LeiBenefEspEntradaInd,"

                '    Vigência_VAR
                '        Saida CST Variação
                '        Aliquota Valor ICMS Variação
                '        Aliquota Valor FCP Variação
                '        Aliquota Valor Redução Variação
                '        IVA - Saída Operação Interna Variação
                '        Valor de Pauta  Variação
                '        Lei Operação Interna Variação
                '        IVA - Saída Operação Interna Ajustado Variação
                '        IVA - Saída Operação Interna Ajustado Importação Variação
                '        Artigo Variação
                '        Lei Saída ICMS FCP Variação

                SQL = SQL & "i.CSTVar,"
                SQL = SQL & "i.ICMSAliqOpeIntVar,"
                SQL = SQL & "i.ICMSAliqOpeIntFCPVar,"
                SQL = SQL & "i.ICMSReducOpeIntVar,"
                SQL = SQL & "i.ICMSAliqFinalOpeIntVar,"
                SQL = SQL & "i.IVAOpeIntVar,"
                SQL = SQL & "i.ICMSValorPautaOpeIntVar,"
                SQL = SQL & "i.LeiICMSOpetIntVar,"
                SQL = SQL & "i.IVAAjustadoVar,"
                SQL = SQL & "i.IVAAjustadoImpVar,"
                SQL = SQL & "i.ArtigoVar,"
                SQL = SQL & "i.LeiICMSOpetIntFCPVar,"

                SQL = SQL & "i.CSTAtc,"
                SQL = SQL & "i.ICMSAliqOpeIntAtc,"
                SQL = SQL & "i.ICMSAliqOpeIntFCPAtc,"
                SQL = SQL & "i.ICMSReducOpeIntAtc,"
                SQL = SQL & "i.ICMSAliqFinalOpeIntAtc,"
                SQL = SQL & "i.IVAOpeIntAtc,"
                SQL = SQL & "i.ICMSValorPautaOpeIntAtc,"
                SQL = SQL & "i.LeiICMSOpetIntAtc,"
                SQL = SQL & "i.IVAAjustadoAtc,"
                SQL = SQL & "i.IVAAjustadoImpAtc,"
                SQL = SQL & "i.ArtigoAtc,"
                SQL = SQL & "i.LeiICMSOpetIntFCPAtc,"
                SQL = SQL & "i.CSTBenefEspEntradaAtc,"
                SQL = SQL & "i.AliqBenefEspEntradaAtc,"
                SQL = SQL & "i.LeiBenefEspEntradaAtc,"

                SQL = SQL & "i.CSTInd,"

                SQL = SQL & "i.SaidaCSTInterEst,"
                SQL = SQL & "i.CSTBenefEspSaidaInterEst,"
                SQL = SQL & "i.ICMSReducOpeInterEst,"
                SQL = SQL & "i.ICMSAliqOpeInterEst,"
                SQL = SQL & "i.LeiICMSOpeInterEst,"
                SQL = SQL & "i.AliqBenefEspSaidaInterEst,"
                SQL = SQL & "i.LeiBenefEspSaidaInterEst,"
                SQL = SQL & "i.ICMSReducOpeInterAliq1,"
                SQL = SQL & "i.ICMSReducOpeInterReduc1,"
                SQL = SQL & "i.ICMSReducOpeInterAliq2,"
                SQL = SQL & "i.ICMSReducOpeInterReduc2,"
                SQL = SQL & "i.ICMSReducOpeInterAliq3,"
                SQL = SQL & "i.ICMSReducOpeInterReduc3,"
                SQL = SQL & "i.ICMSReducOpeInterAliq4,"
                SQL = SQL & "i.ICMSReducOpeInterReduc4,"
                SQL = SQL & "i.ICMSReducOpeInterAliq5,"
                SQL = SQL & "i.ICMSReducOpeInterReduc5,"
                SQL = SQL & "i.ICMSReducOpeInterAliq6,"
                SQL = SQL & "i.ICMSReducOpeInterReduc6,"

                SQL = SQL & "i.ICMSAliqConfaz,"
                SQL = SQL & "i.IVAConfaz,"
                SQL = SQL & "i.LeiICMSConfaz,"
                SQL = SQL & "i.SaidaCST,"
                SQL = SQL & "i.SaidaCSTECF,"
                SQL = SQL & "i.CEST,"
                SQL = SQL & "i.SaidaICMSAliq,"
                SQL = SQL & "i.SaidaICMSAliqFCP,"
                SQL = SQL & "i.SaidaICMSAliqReducao,"
                SQL = SQL & "i.SaidaICMSAliqECF,"
                SQL = SQL & "i.SaidaLeiICMSFCP,"
                SQL = SQL & "i.SaidaLeiICMS"

                ' The (nolock) hint lets SQL Server read without waiting on other sessions' locks,
                ' at the cost of possibly seeing uncommitted changes.
                SQL = SQL & " from Produtos p (nolock)"
                ' LEFT JOIN keeps every product that passes the WHERE filters. A product with
                ' three matching tax rows, say three UFs or periods, appears three times. A
                ' product with none appears once with empty tax columns.
                SQL = SQL & " LEFT JOIN ProdutosSefaz i (nolock)"
                SQL = SQL & " ON ("
                SQL = SQL & "   i.cnpjcpfMandatorio = p.cnpjcpfMandatorio"
                SQL = SQL & "   and   i.Produto     = p.Produto"
                ' The activity condition from Funcoes.AjustaAtividade is appended inside the ON
                ' clause. It limits which tax rows join but does not remove products from the
                ' list. It uses the IndAtiv parameter, not the class field.
                SQL = SQL & Funcoes.AjustaAtividade(IndAtiv, "i")
                SQL = SQL & " )"
                ' An always-true condition, so each optional filter below can start with AND
                ' whether or not another filter came before it.
                SQL = SQL & " where 1 = 1"

                ' With an empty LikeInicio no description filter is applied, whatever LikeFinal
                ' holds.
                If Not LikeInicio.Trim.Length = 0 Then
                    ' Equal bounds mean a prefix search. For example, "CAF" becomes p.Descricao
                    ' LIKE 'CAF%'. Single quotes are doubled so the text stays inside the literal.
                    If LikeInicio = LikeFinal Then
                        SQL = SQL & " AND p.Descricao LIKE '" & LikeInicio.Replace("'", "''") & "%'"
                    Else
                        ' Different bounds use only the first character of each, forming a range.
                        ' For example, LikeInicio "Arroz" and LikeFinal "Feijao" give LIKE
                        ' '[A-F]%', matching descriptions starting with A through F.
                        SQL = SQL & " AND p.Descricao LIKE '[" & Mid(LikeInicio, 1, 1).Replace("'", "''") & "-" & Mid(LikeFinal, 1, 1).Replace("'", "''") & "]%'"
                    End If
                End If

                ' A null Desativado counts as 'N', so products never flagged are treated as
                ' active.
                If SomenteAtivos Then
                    SQL = SQL & " and isnull(p.Desativado, 'N') = 'N'"
                End If

                ' Only the first four characters of the chapter are used. For example, "8471.30"
                ' filters on '8471'.
                If Not CapituloNCM.Trim.Length = 0 Then
                    SQL = SQL & " AND p.capitulo = " & Funcoes.aspas(Mid(CapituloNCM, 1, 4))
                    ' The item filter sits inside the chapter branch. An item given without a
                    ' chapter is ignored.
                    If Not ItemNCM.Trim.Length = 0 Then
                        SQL = SQL & " AND p.item = " & Funcoes.aspas(Mid(ItemNCM, 1, 4))
                    End If
                End If

                ' Both flags on, or both off, applies no filter. Only FiltroImpostosCom keeps
                ' products that have a joined tax row. Only FiltroImpostosSem keeps products
                ' without one.
                If Not (FiltroImpostosCom And FiltroImpostosSem) Then
                    If FiltroImpostosCom Then
                        SQL = SQL & " and i.Produto is not null"
                    ElseIf FiltroImpostosSem Then
                        SQL = SQL & " and i.Produto is  null"
                    End If
                End If

            End If

            ' Both modalities end up here. The reader returns the single template row or one row
            ' per product and tax-row pair.
            cmd.CommandText = SQL
            RS = cmd.ExecuteReader
            ' Each result row is copied by column name into a new table row, so the statement's
            ' column order doesn't have to match the schema.
            Do While RS.Read

                drow = DataSet.Tables("TabProdutosSefaz").NewRow

                ' DBNull converts to empty text, so missing tax values become empty strings. Trim
                ' removes char padding, which keeps values within the column lengths.
                drow("cnpjcpfMandatorio") = RS("cnpjcpfMandatorio").ToString.Trim
                drow("Produto") = RS("Produto").ToString.Trim

                ' Guarded by the same flag used at CriarEstruturaTabela. Assigning CB or Descricao
                ' to a table built without them would throw.
                If IncluirCBeDescricao Then
                    drow("CB") = RS("CB").ToString.Trim
                    drow("Descricao") = RS("Descricao").ToString.Trim
                End If

                drow("UF") = RS("UF").ToString.Trim
                ' Each string column enforces its MaxLength on assignment. A database value longer
                ' than the limit throws. The generic handler catches it before the grid is bound,
                ' leaving the grid with no columns.
                drow("VigenciaInicio") = RS("VigenciaInicio").ToString.Trim
                drow("VigenciaFinal") = RS("VigenciaFinal").ToString.Trim
                ' After the isnull in the query, this is "0" for products without a tax row, not
                ' empty text.
                drow("CreditoOutorgado") = RS("CreditoOutorgado").ToString.Trim
                ' CSTInd comes from i.CSTInd in the product query, or from the template's '00'.
                drow("CSTInd") = RS("CSTInd").ToString.Trim
                drow("ICMSAliqOpeInt") = RS("ICMSAliqOpeInt").ToString.Trim
                drow("ICMSAliqOpeIntFCP") = RS("ICMSAliqOpeIntFCP").ToString.Trim
                drow("ICMSReducOpeInt") = RS("ICMSReducOpeInt").ToString.Trim
                drow("ICMSAliqFinalOpeInt") = RS("ICMSAliqFinalOpeInt").ToString.Trim
                drow("IVAOpeInt") = RS("IVAOpeInt").ToString.Trim
                drow("ICMSValorPautaOpeInt") = RS("ICMSValorPautaOpeInt").ToString.Trim
                drow("LeiICMSOpetInt") = RS("LeiICMSOpetInt").ToString.Trim
                drow("IVAAjustado") = RS("IVAAjustado").ToString.Trim
                drow("IVAAjustadoImp") = RS("IVAAjustadoImp").ToString.Trim
                drow("Artigo") = RS("Artigo").ToString.Trim
                drow("LeiICMSOpetIntFCP") = RS("LeiICMSOpetIntFCP").ToString.Trim
                drow("CSTBenefEspEntradaInd") = RS("CSTBenefEspEntradaInd").ToString.Trim
                drow("AliqBenefEspEntradaInd") = RS("AliqBenefEspEntradaInd").ToString.Trim
                drow("LeiBenefEspEntradaInd") = RS("LeiBenefEspEntradaInd").ToString.Trim
                drow("CSTVar") = RS("CSTVar").ToString.Trim
                drow("ICMSAliqOpeIntVar") = RS("ICMSAliqOpeIntVar").ToString.Trim
                drow("ICMSAliqOpeIntFCPVar") = RS("ICMSAliqOpeIntFCPVar").ToString.Trim
                drow("ICMSReducOpeIntVar") = RS("ICMSReducOpeIntVar").ToString.Trim
                drow("ICMSAliqFinalOpeIntVar") = RS("ICMSAliqFinalOpeIntVar").ToString.Trim
                drow("IVAOpeIntVar") = RS("IVAOpeIntVar").ToString.Trim
                drow("ICMSValorPautaOpeIntVar") = RS("ICMSValorPautaOpeIntVar").ToString.Trim
                drow("LeiICMSOpetIntVar") = RS("LeiICMSOpetIntVar").ToString.Trim
                drow("IVAAjustadoVar") = RS("IVAAjustadoVar").ToString.Trim
                drow("IVAAjustadoImpVar") = RS("IVAAjustadoImpVar").ToString.Trim
                drow("ArtigoVar") = RS("ArtigoVar").ToString.Trim
                drow("LeiICMSOpetIntFCPVar") = RS("LeiICMSOpetIntFCPVar").ToString.Trim
                ' Fills the schema's CST column from the query's CST value, '30' in the template.
                drow("CST") = RS("CST").ToString.Trim
                drow("ICMSAliqOpeIntAtc") = RS("ICMSAliqOpeIntAtc").ToString.Trim
                drow("ICMSAliqOpeIntFCPAtc") = RS("ICMSAliqOpeIntFCPAtc").ToString.Trim
                drow("ICMSReducOpeIntAtc") = RS("ICMSReducOpeIntAtc").ToString.Trim
                drow("ICMSAliqFinalOpeIntAtc") = RS("ICMSAliqFinalOpeIntAtc").ToString.Trim
                drow("IVAOpeIntAtc") = RS("IVAOpeIntAtc").ToString.Trim
                drow("ICMSValorPautaOpeIntAtc") = RS("ICMSValorPautaOpeIntAtc").ToString.Trim
                drow("LeiICMSOpetIntAtc") = RS("LeiICMSOpetIntAtc").ToString.Trim
                drow("IVAAjustadoAtc") = RS("IVAAjustadoAtc").ToString.Trim
                drow("IVAAjustadoImpAtc") = RS("IVAAjustadoImpAtc").ToString.Trim
                drow("ArtigoAtc") = RS("ArtigoAtc").ToString.Trim
                drow("LeiICMSOpetIntFCPAtc") = RS("LeiICMSOpetIntFCPAtc").ToString.Trim
                drow("CSTBenefEspEntradaAtc") = RS("CSTBenefEspEntradaAtc").ToString.Trim
                drow("AliqBenefEspEntradaAtc") = RS("AliqBenefEspEntradaAtc").ToString.Trim
                drow("LeiBenefEspEntradaAtc") = RS("LeiBenefEspEntradaAtc").ToString.Trim
                drow("SaidaCSTInterEst") = RS("SaidaCSTInterEst").ToString.Trim
                drow("CSTBenefEspSaidaInterEst") = RS("CSTBenefEspSaidaInterEst").ToString.Trim
                drow("ICMSReducOpeInterEst") = RS("ICMSReducOpeInterEst").ToString.Trim
                drow("ICMSAliqOpeInterEst") = RS("ICMSAliqOpeInterEst").ToString.Trim
                drow("AliqBenefEspSaidaInterEst") = RS("AliqBenefEspSaidaInterEst").ToString.Trim
                drow("LeiBenefEspSaidaInterEst") = RS("LeiBenefEspSaidaInterEst").ToString.Trim
                drow("LeiICMSOpeInterEst") = RS("LeiICMSOpeInterEst").ToString.Trim
                drow("ICMSReducOpeInterAliq1") = RS("ICMSReducOpeInterAliq1").ToString.Trim
                drow("ICMSReducOpeInterReduc1") = RS("ICMSReducOpeInterReduc1").ToString.Trim
                drow("ICMSReducOpeInterAliq2") = RS("ICMSReducOpeInterAliq2").ToString.Trim
                drow("ICMSReducOpeInterReduc2") = RS("ICMSReducOpeInterReduc2").ToString.Trim
                drow("ICMSReducOpeInterAliq3") = RS("ICMSReducOpeInterAliq3").ToString.Trim
                drow("ICMSReducOpeInterReduc3") = RS("ICMSReducOpeInterReduc3").ToString.Trim
                drow("ICMSReducOpeInterAliq4") = RS("ICMSReducOpeInterAliq4").ToString.Trim
                drow("ICMSReducOpeInterReduc4") = RS("ICMSReducOpeInterReduc4").ToString.Trim
                drow("ICMSReducOpeInterAliq5") = RS("ICMSReducOpeInterAliq5").ToString.Trim
                drow("ICMSReducOpeInterReduc5") = RS("ICMSReducOpeInterReduc5").ToString.Trim
                drow("ICMSReducOpeInterAliq6") = RS("ICMSReducOpeInterAliq6").ToString.Trim
                drow("ICMSReducOpeInterReduc6") = RS("ICMSReducOpeInterReduc6").ToString.Trim

                drow("ICMSAliqConfaz") = RS("ICMSAliqConfaz").ToString.Trim
                drow("IVAConfaz") = RS("IVAConfaz").ToString.Trim
                drow("LeiICMSConfaz") = RS("LeiICMSConfaz").ToString.Trim
                drow("SaidaCST") = RS("SaidaCST").ToString.Trim
                drow("SaidaCSTECF") = RS("SaidaCSTECF").ToString.Trim
                drow("CEST") = RS("CEST").ToString.Trim
                drow("SaidaICMSAliq") = RS("SaidaICMSAliq").ToString.Trim
                drow("SaidaICMSAliqFCP") = RS("SaidaICMSAliqFCP").ToString.Trim
                drow("SaidaICMSAliqReducao") = RS("SaidaICMSAliqReducao").ToString.Trim
                drow("SaidaICMSAliqECF") = RS("SaidaICMSAliqECF").ToString.Trim
                drow("SaidaLeiICMSFCP") = RS("SaidaLeiICMSFCP").ToString.Trim
                drow("SaidaLeiICMS") = RS("SaidaLeiICMS").ToString.Trim

                ' The row only joins the table here. An exception partway through the assignments
                ' above leaves that row out.
                DataSet.Tables("TabProdutosSefaz").Rows.Add(drow)

            Loop

            ' The reader must be closed before the connection can run anything else. It is closed
            ' before the Finally block closes the connection.
            RS.Close()

            ' Binding to the DataSet with DataMember set to the table name makes the grid generate
            ' one column per schema column, in schema order.
            DataGridView1.DataSource = DataSet
            DataGridView1.DataMember = "TabProdutosSefaz"

        Catch myerror As OleDbException
            ' OleDbException is caught first because the general Exception handler would also
            ' match it. Either way the message is shown and the method returns normally.
            MsgBox("Mensagem do Banco de Dados: " & myerror.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            ' Runs on success and on error, so the connection never stays open between calls and
            ' the next method can change its ConnectionString.
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Writes every grid row to ProdutosSefaz. For each row it queries by cnpjcpfMandatorio,
    ''' Produto, UF, VigenciaInicio and the activity filter, then runs an INSERT if nothing matched
    ''' or an UPDATE otherwise, advancing the progress bar and label as it goes. Cells are read by
    ''' column name, so the grid must hold every column the statements name. Returns True only if
    ''' the loop reaches the end without an exception.
    ''' </summary>
    Public Function GravaImportacao(ByRef DataGridView1 As System.Windows.Forms.DataGridView,
                                    ByRef ProgressBar1 As System.Windows.Forms.ToolStripProgressBar,
                                    ByRef lblUltimoRegistro As System.Windows.Forms.ToolStripStatusLabel,
                                    ByVal Origem As String,
                                    ByVal AtualizarCompleto As Boolean) As Boolean

        ' Set to True only after the last row is written. Any exception leaves it False.
        Dim Retorno As Boolean = False

        Try

            ' Same connection string as the listing. Writing targets the database PopulaGridImpExp
            ' reads from.
            DB.ConnectionString = ConnectionStringSPED
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If
            ' Minimum 0, Maximum equal to the row count, and one step per row. The bar is full
            ' exactly when the loop ends. For example, 250 rows mean 250 steps.
            ProgressBar1.Minimum = 0
            ProgressBar1.Value = 0
            ProgressBar1.Maximum = DataGridView1.Rows.Count
            ProgressBar1.Visible = True
            lblUltimoRegistro.Visible = True
            ' Rows are processed in grid order, one existence query and one write per row.
            For linha As Integer = 0 To DataGridView1.Rows.Count - 1

                'VERIFICA EXISTENCIA DO REGISTRO NO BANCO DE DADOS
                SQL = "select 1 from ProdutosSefaz (nolock)"
                ' Every key value is trimmed before quoting, matching the trimming done when the
                ' grid was filled and validated.
                SQL = SQL & " where cnpjcpfMandatorio = " & Funcoes.aspas(DataGridView1.Rows(linha).Cells("cnpjcpfMandatorio").Value.ToString.Trim)
                SQL = SQL & " and Produto = " & Funcoes.aspas(DataGridView1.Rows(linha).Cells("Produto").Value.ToString.Trim)
                SQL = SQL & " and UF = " & Funcoes.aspas(DataGridView1.Rows(linha).Cells("UF").Value.ToString.Trim)
                ' CDate parses the cell text and Format rewrites it as yyyy/MM/dd. A cell CDate
                ' cannot read raises an exception, which stops the whole import through the
                ' generic handler.
                SQL = SQL & " and VigenciaInicio = " & Funcoes.aspas(Format(CDate(DataGridView1.Rows(linha).Cells("VigenciaInicio").Value.ToString.Trim), "yyyy/MM/dd"))
                ' The activity condition uses the class field IndAtiv with ProdutosSefaz as the
                ' table qualifier, so the same activity scopes the existence check and the update
                ' below.
                SQL = SQL & Funcoes.AjustaAtividade(IndAtiv, "ProdutosSefaz")
                cmd.CommandText = SQL
                ' Only whether a row comes back matters. The select returns the constant 1, and no
                ' column is read.
                RS = cmd.ExecuteReader
                ' Read returns True when at least one row matched, so a key with several matching
                ' rows still counts as existing.
                Dim Existe As Boolean = RS.Read
                ' Closed before the INSERT or UPDATE runs. The same command and connection cannot
                ' run another statement while this reader is open.
                RS.Close()

                If Not Existe Then

                    SQL = "insert into ProdutosSefaz ("
                    ' IndAtivProd is filled from the class field, not from the grid. Rows inserted
                    ' in one call all get the same activity.
                    SQL = SQL & "IndAtivProd,"
                    SQL = SQL & "cnpjcpfMandatorio,"
                    SQL = SQL & "Produto,"
                    SQL = SQL & "UF,"
                    ' The column list and the VALUES list below are matched by position. A column
                    ' added here needs its value at the same place there.
                    SQL = SQL & "VigenciaInicio,"
                    SQL = SQL & "VigenciaFinal,"
                    SQL = SQL & "CreditoOutorgado,"
                    SQL = SQL & "CSTInd,"
                    SQL = SQL & "ICMSAliqOpeInt,"
                    SQL = SQL & "ICMSAliqOpeIntFCP,"
                    SQL = SQL & "ICMSReducOpeInt,"
                    SQL = SQL & "ICMSAliqFinalOpeInt,"
                    SQL = SQL & "IVAOpeInt,"
                    SQL = SQL & "ICMSValorPautaOpeInt,"
                    SQL = SQL & "LeiICMSOpetInt,"
                    SQL = SQL & "IVAAjustado,"
                    SQL = SQL & "IVAAjustadoImp,"
                    SQL = SQL & "Artigo,"
                    SQL = SQL & "LeiICMSOpetIntFCP,"
                    SQL = SQL & "CSTBenefEspEntradaInd,"
                    SQL = SQL & "AliqBenefEspEntradaInd,"
                    SQL = SQL & "LeiBenefEspEntradaInd,"
                    SQL = SQL & "CSTVar,"
                    SQL = SQL & "ICMSAliqOpeIntVar,"
                    SQL = SQL & "ICMSAliqOpeIntFCPVar,"
                    SQL = SQL & "ICMSReducOpeIntVar,"
                    SQL = SQL & "ICMSAliqFinalOpeIntVar,"
                    SQL = SQL & "IVAOpeIntVar,"
                    SQL = SQL & "ICMSValorPautaOpeIntVar,"
                    SQL = SQL & "LeiICMSOpetIntVar,"
                    SQL = SQL & "IVAAjustadoVar,"
                    SQL = SQL & "IVAAjustadoImpVar,"
                    SQL = SQL & "ArtigoVar,"
                    SQL = SQL & "LeiICMSOpetIntFCPVar,"
                    SQL = SQL & "CST,"
                    SQL = SQL & "ICMSAliqOpeIntAtc,"
                    SQL = SQL & "ICMSAliqOpeIntFCPAtc,"
                    SQL = SQL & "ICMSReducOpeIntAtc,"
                    SQL = SQL & "ICMSAliqFinalOpeIntAtc,"
                    SQL = SQL & "IVAOpeIntAtc,"
                    SQL = SQL & "ICMSValorPautaOpeIntAtc,"
                    SQL = SQL & "LeiICMSOpetIntAtc,"
                    SQL = SQL & "IVAAjustadoAtc,"
                    SQL = SQL & "IVAAjustadoImpAtc,"
                    SQL = SQL & "ArtigoAtc,"
                    SQL = SQL & "LeiICMSOpetIntFCPAtc,"
                    SQL = SQL & "CSTBenefEspEntradaAtc,"
                    SQL = SQL & "AliqBenefEspEntradaAtc,"
                    SQL = SQL & "LeiBenefEspEntradaAtc,"
                    SQL = SQL & "SaidaCSTInterEst,"
                    SQL = SQL & "CSTBenefEspSaidaInterEst,"
                    SQL = SQL & "ICMSReducOpeInterEst,"
                    SQL = SQL & "ICMSAliqOpeInterEst,"
                    SQL = SQL & "AliqBenefEspSaidaInterEst,"
                    SQL = SQL & "LeiBenefEspSaidaInterEst,"
                    SQL = SQL & "LeiICMSOpeInterEst,"
                    SQL = SQL & "ICMSReducOpeInterAliq1,"
                    SQL = SQL & "ICMSReducOpeInterReduc1,"
                    SQL = SQL & "ICMSReducOpeInterAliq2,"
                    SQL = SQL & "ICMSReducOpeInterReduc2,"
                    SQL = SQL & "ICMSReducOpeInterAliq3,"
                    SQL = SQL & "ICMSReducOpeInterReduc3,"
                    SQL = SQL & "ICMSReducOpeInterAliq4,"
                    SQL = SQL & "ICMSReducOpeInterReduc4,"
                    SQL = SQL & "ICMSReducOpeInterAliq5,"
                    SQL = SQL & "ICMSReducOpeInterReduc5,"
                    SQL = SQL & "ICMSReducOpeInterAliq6,"
                    SQL = SQL & "ICMSReducOpeInterReduc6,"
                    SQL = SQL & "ICMSAliqConfaz,"
                    SQL = SQL & "IVAConfaz,"
                    SQL = SQL & "LeiICMSConfaz,"
                    SQL = SQL & "SaidaCST,"
                    SQL = SQL & "SaidaCSTECF,"
                    SQL = SQL & "CEST,"
                    SQL = SQL & "SaidaICMSAliq,"
                    SQL = SQL & "SaidaICMSAliqFCP,"
                    SQL = SQL & "SaidaICMSAliqReducao,"
                    SQL = SQL & "SaidaICMSAliqECF,"
                    SQL = SQL & "SaidaLeiICMSFCP,"
                    SQL = SQL & "SaidaLeiICMS"
                    SQL = SQL & ") VALUES ("
                    ' The first value goes with IndAtivProd, the first name in the column list.
                    SQL = SQL & Funcoes.aspas(IndAtiv) & ","
                    SQL = SQL & Funcoes.aspas(DataGridView1.Rows(linha).Cells("cnpjcpfMandatorio").Value.ToString.Trim) & ","
                    SQL = SQL & Funcoes.aspas(DataGridView1.Rows(linha).Cells("Produto").Value.ToString.Trim) & ","
                    SQL = SQL & Funcoes.aspas(DataGridView1.Rows(linha).Cells("UF").Value.ToString.Trim) & ","
                    ' Both dates go through CDate and Format to yyyy/MM/dd, the same form used for
                    ' VigenciaInicio in the existence query. The later update finds the row again
                    ' by that value.
                    SQL = SQL & Funcoes.aspas(Format(CDate(DataGridView1.Rows(linha).Cells("VigenciaInicio").Value.ToString.Trim), "yyyy/MM/dd")) & ","
                    SQL = SQL & Funcoes.aspas(Format(CDate(DataGridView1.Rows(linha).Cells("VigenciaFinal").Value.ToString.Trim), "yyyy/MM/dd")) & ","
                    ' Numeric columns go through Funcoes.SQLDecimal and text or code columns
                    ' through Funcoes.aspas. The UPDATE below uses the same choice for each shared
                    ' column.
                    SQL = SQL & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("CreditoOutorgado").Value.ToString.Trim) & ","
                    ' CST-type values are two-character codes, kept as quoted text so a code like
                    ' '00' keeps its leading zero.
                    SQL = SQL & Funcoes.aspas(DataGridView1.Rows(linha).Cells("CSTInd").Value.ToString.Trim) & ","
                    SQL = SQL & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSAliqOpeInt").Value.ToString.Trim) & ","
                    SQL = SQL & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSAliqOpeIntFCP").Value.ToString.Trim) & ","
                    SQL = SQL & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSReducOpeInt").Value.ToString.Trim) & ","
                    SQL = SQL & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSAliqFinalOpeInt").Value.ToString.Trim) & ","
                    SQL = SQL & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("IVAOpeInt").Value.ToString.Trim) & ","
                    SQL = SQL & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSValorPautaOpeInt").Value.ToString.Trim) & ","
                    SQL = SQL & Funcoes.aspas(DataGridView1.Rows(linha).Cells("LeiICMSOpetInt").Value.ToString.Trim) & ","
                    SQL = SQL & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("IVAAjustado").Value.ToString.Trim) & ","
                    SQL = SQL & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("IVAAjustadoImp").Value.ToString.Trim) & ","
                    SQL = SQL & Funcoes.aspas(DataGridView1.Rows(linha).Cells("Artigo").Value.ToString.Trim) & ","
                    SQL = SQL & Funcoes.aspas(DataGridView1.Rows(linha).Cells("LeiICMSOpetIntFCP").Value.ToString.Trim) & ","
                    SQL = SQL & Funcoes.aspas(DataGridView1.Rows(linha).Cells("CSTBenefEspEntradaInd").Value.ToString.Trim) & ","
                    SQL = SQL & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("AliqBenefEspEntradaInd").Value.ToString.Trim) & ","
                    SQL = SQL & Funcoes.aspas(DataGridView1.Rows(linha).Cells("LeiBenefEspEntradaInd").Value.ToString.Trim) & ","
                    SQL = SQL & Funcoes.aspas(DataGridView1.Rows(linha).Cells("CSTVar").Value.ToString.Trim) & ","
                    SQL = SQL & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSAliqOpeIntVar").Value.ToString.Trim) & ","
                    SQL = SQL & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSAliqOpeIntFCPVar").Value.ToString.Trim) & ","
                    SQL = SQL & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSReducOpeIntVar").Value.ToString.Trim) & ","
                    SQL = SQL & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSAliqFinalOpeIntVar").Value.ToString.Trim) & ","
                    SQL = SQL & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("IVAOpeIntVar").Value.ToString.Trim) & ","
                    SQL = SQL & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSValorPautaOpeIntVar").Value.ToString.Trim) & ","
                    SQL = SQL & Funcoes.aspas(DataGridView1.Rows(linha).Cells("LeiICMSOpetIntVar").Value.ToString.Trim) & ","
                    SQL = SQL & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("IVAAjustadoVar").Value.ToString.Trim) & ","
                    SQL = SQL & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("IVAAjustadoImpVar").Value.ToString.Trim) & ","
                    SQL = SQL & Funcoes.aspas(DataGridView1.Rows(linha).Cells("ArtigoVar").Value.ToString.Trim) & ","
                    SQL = SQL & Funcoes.aspas(DataGridView1.Rows(linha).Cells("LeiICMSOpetIntFCPVar").Value.ToString.Trim) & ","
                    SQL = SQL & Funcoes.aspas(DataGridView1.Rows(linha).Cells("CST").Value.ToString.Trim) & ","
                    SQL = SQL & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSAliqOpeIntAtc").Value.ToString.Trim) & ","
                    SQL = SQL & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSAliqOpeIntFCPAtc").Value.ToString.Trim) & ","
                    SQL = SQL & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSReducOpeIntAtc").Value.ToString.Trim) & ","
                    SQL = SQL & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSAliqFinalOpeIntAtc").Value.ToString.Trim) & ","
                    SQL = SQL & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("IVAOpeIntAtc").Value.ToString.Trim) & ","
                    SQL = SQL & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSValorPautaOpeIntAtc").Value.ToString.Trim) & ","
                    SQL = SQL & Funcoes.aspas(DataGridView1.Rows(linha).Cells("LeiICMSOpetIntAtc").Value.ToString.Trim) & ","
                    SQL = SQL & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("IVAAjustadoAtc").Value.ToString.Trim) & ","
                    SQL = SQL & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("IVAAjustadoImpAtc").Value.ToString.Trim) & ","
                    SQL = SQL & Funcoes.aspas(DataGridView1.Rows(linha).Cells("ArtigoAtc").Value.ToString.Trim) & ","
                    SQL = SQL & Funcoes.aspas(DataGridView1.Rows(linha).Cells("LeiICMSOpetIntFCPAtc").Value.ToString.Trim) & ","
                    SQL = SQL & Funcoes.aspas(DataGridView1.Rows(linha).Cells("CSTBenefEspEntradaAtc").Value.ToString.Trim) & ","
                    SQL = SQL & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("AliqBenefEspEntradaAtc").Value.ToString.Trim) & ","
                    SQL = SQL & Funcoes.aspas(DataGridView1.Rows(linha).Cells("LeiBenefEspEntradaAtc").Value.ToString.Trim) & ","
                    SQL = SQL & Funcoes.aspas(DataGridView1.Rows(linha).Cells("SaidaCSTInterEst").Value.ToString.Trim) & ","
                    SQL = SQL & Funcoes.aspas(DataGridView1.Rows(linha).Cells("CSTBenefEspSaidaInterEst").Value.ToString.Trim) & ","
                    SQL = SQL & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSReducOpeInterEst").Value.ToString.Trim) & ","
                    SQL = SQL & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSAliqOpeInterEst").Value.ToString.Trim) & ","
                    SQL = SQL & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("AliqBenefEspSaidaInterEst").Value.ToString.Trim) & ","
                    SQL = SQL & Funcoes.aspas(DataGridView1.Rows(linha).Cells("LeiBenefEspSaidaInterEst").Value.ToString.Trim) & ","
                    SQL = SQL & Funcoes.aspas(DataGridView1.Rows(linha).Cells("LeiICMSOpeInterEst").Value.ToString.Trim) & ","
                    SQL = SQL & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSReducOpeInterAliq1").Value.ToString.Trim) & ","
                    SQL = SQL & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSReducOpeInterReduc1").Value.ToString.Trim) & ","
                    SQL = SQL & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSReducOpeInterAliq2").Value.ToString.Trim) & ","
                    SQL = SQL & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSReducOpeInterReduc2").Value.ToString.Trim) & ","
                    SQL = SQL & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSReducOpeInterAliq3").Value.ToString.Trim) & ","
                    SQL = SQL & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSReducOpeInterReduc3").Value.ToString.Trim) & ","
                    SQL = SQL & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSReducOpeInterAliq4").Value.ToString.Trim) & ","
                    SQL = SQL & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSReducOpeInterReduc4").Value.ToString.Trim) & ","
                    SQL = SQL & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSReducOpeInterAliq5").Value.ToString.Trim) & ","
                    SQL = SQL & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSReducOpeInterReduc5").Value.ToString.Trim) & ","
                    SQL = SQL & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSReducOpeInterAliq6").Value.ToString.Trim) & ","
                    SQL = SQL & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSReducOpeInterReduc6").Value.ToString.Trim) & ","
                    SQL = SQL & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSAliqConfaz").Value.ToString.Trim) & ","
                    SQL = SQL & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("IVAConfaz").Value.ToString.Trim) & ","
                    SQL = SQL & Funcoes.aspas(DataGridView1.Rows(linha).Cells("LeiICMSConfaz").Value.ToString.Trim) & ","
                    SQL = SQL & Funcoes.aspas(DataGridView1.Rows(linha).Cells("SaidaCST").Value.ToString.Trim) & ","
                    SQL = SQL & Funcoes.aspas(DataGridView1.Rows(linha).Cells("SaidaCSTECF").Value.ToString.Trim) & ","
                    SQL = SQL & Funcoes.aspas(DataGridView1.Rows(linha).Cells("CEST").Value.ToString.Trim) & ","
                    SQL = SQL & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("SaidaICMSAliq").Value.ToString.Trim) & ","
                    SQL = SQL & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("SaidaICMSAliqFCP").Value.ToString.Trim) & ","
                    SQL = SQL & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("SaidaICMSAliqReducao").Value.ToString.Trim) & ","
                    SQL = SQL & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("SaidaICMSAliqECF").Value.ToString.Trim) & ","
                    SQL = SQL & Funcoes.aspas(DataGridView1.Rows(linha).Cells("SaidaLeiICMSFCP").Value.ToString.Trim) & ","
                    SQL = SQL & Funcoes.aspas(DataGridView1.Rows(linha).Cells("SaidaLeiICMS").Value.ToString.Trim) & ")"

                Else

                    ' The SET list leaves out the key columns and IndAtivProd. An update never
                    ' moves a row to another product, state or start date. It only replaces that
                    ' row's values.
                    SQL = "update ProdutosSefaz set "
                    ' VigenciaFinal can change on update, while VigenciaInicio stays part of the
                    ' key below.
                    SQL = SQL & "VigenciaFinal = " & Funcoes.aspas(Format(CDate(DataGridView1.Rows(linha).Cells("VigenciaFinal").Value.ToString.Trim), "yyyy/MM/dd")) & ","
                    SQL = SQL & "CSTInd = " & Funcoes.aspas(DataGridView1.Rows(linha).Cells("CSTInd").Value.ToString.Trim) & ","
                    SQL = SQL & "ICMSAliqOpeInt = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSAliqOpeInt").Value.ToString.Trim) & ","
                    SQL = SQL & "ICMSAliqOpeIntFCP = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSAliqOpeIntFCP").Value.ToString.Trim) & ","
                    SQL = SQL & "ICMSReducOpeInt = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSReducOpeInt").Value.ToString.Trim) & ","
                    SQL = SQL & "ICMSAliqFinalOpeInt = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSAliqFinalOpeInt").Value.ToString.Trim) & ","
                    SQL = SQL & "IVAOpeInt = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("IVAOpeInt").Value.ToString.Trim) & ","
                    SQL = SQL & "ICMSValorPautaOpeInt = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSValorPautaOpeInt").Value.ToString.Trim) & ","
                    SQL = SQL & "LeiICMSOpetInt = " & Funcoes.aspas(DataGridView1.Rows(linha).Cells("LeiICMSOpetInt").Value.ToString.Trim) & ","
                    SQL = SQL & "IVAAjustado = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("IVAAjustado").Value.ToString.Trim) & ","
                    SQL = SQL & "IVAAjustadoImp = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("IVAAjustadoImp").Value.ToString.Trim) & ","
                    SQL = SQL & "Artigo = " & Funcoes.aspas(DataGridView1.Rows(linha).Cells("Artigo").Value.ToString.Trim) & ","
                    SQL = SQL & "LeiICMSOpetIntFCP = " & Funcoes.aspas(DataGridView1.Rows(linha).Cells("LeiICMSOpetIntFCP").Value.ToString.Trim) & ","
                    SQL = SQL & "CSTBenefEspEntradaInd = " & Funcoes.aspas(DataGridView1.Rows(linha).Cells("CSTBenefEspEntradaInd").Value.ToString.Trim) & ","
                    SQL = SQL & "AliqBenefEspEntradaInd = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("AliqBenefEspEntradaInd").Value.ToString.Trim) & ","
                    SQL = SQL & "LeiBenefEspEntradaInd = " & Funcoes.aspas(DataGridView1.Rows(linha).Cells("LeiBenefEspEntradaInd").Value.ToString.Trim) & ","
                    SQL = SQL & "CSTVar = " & Funcoes.aspas(DataGridView1.Rows(linha).Cells("CSTVar").Value.ToString.Trim) & ","
                    SQL = SQL & "ICMSAliqOpeIntVar = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSAliqOpeIntVar").Value.ToString.Trim) & ","
                    SQL = SQL & "ICMSAliqOpeIntFCPVar = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSAliqOpeIntFCPVar").Value.ToString.Trim) & ","
                    SQL = SQL & "ICMSReducOpeIntVar = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSReducOpeIntVar").Value.ToString.Trim) & ","
                    SQL = SQL & "ICMSAliqFinalOpeIntVar = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSAliqFinalOpeIntVar").Value.ToString.Trim) & ","
                    SQL = SQL & "IVAOpeIntVar = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("IVAOpeIntVar").Value.ToString.Trim) & ","
                    SQL = SQL & "ICMSValorPautaOpeIntVar = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSValorPautaOpeIntVar").Value.ToString.Trim) & ","
                    SQL = SQL & "LeiICMSOpetIntVar = " & Funcoes.aspas(DataGridView1.Rows(linha).Cells("LeiICMSOpetIntVar").Value.ToString.Trim) & ","
                    SQL = SQL & "IVAAjustadoVar = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("IVAAjustadoVar").Value.ToString.Trim) & ","
                    SQL = SQL & "IVAAjustadoImpVar = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("IVAAjustadoImpVar").Value.ToString.Trim) & ","
                    SQL = SQL & "ArtigoVar = " & Funcoes.aspas(DataGridView1.Rows(linha).Cells("ArtigoVar").Value.ToString.Trim) & ","
                    SQL = SQL & "LeiICMSOpetIntFCPVar = " & Funcoes.aspas(DataGridView1.Rows(linha).Cells("LeiICMSOpetIntFCPVar").Value.ToString.Trim) & ","
                    SQL = SQL & "CST = " & Funcoes.aspas(DataGridView1.Rows(linha).Cells("CST").Value.ToString.Trim) & ","
                    SQL = SQL & "ICMSAliqOpeIntAtc = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSAliqOpeIntAtc").Value.ToString.Trim) & ","
                    SQL = SQL & "ICMSAliqOpeIntFCPAtc = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSAliqOpeIntFCPAtc").Value.ToString.Trim) & ","
                    SQL = SQL & "ICMSReducOpeIntAtc = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSReducOpeIntAtc").Value.ToString.Trim) & ","
                    SQL = SQL & "ICMSAliqFinalOpeIntAtc = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSAliqFinalOpeIntAtc").Value.ToString.Trim) & ","
                    SQL = SQL & "IVAOpeIntAtc = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("IVAOpeIntAtc").Value.ToString.Trim) & ","
                    SQL = SQL & "ICMSValorPautaOpeIntAtc = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSValorPautaOpeIntAtc").Value.ToString.Trim) & ","
                    SQL = SQL & "LeiICMSOpetIntAtc = " & Funcoes.aspas(DataGridView1.Rows(linha).Cells("LeiICMSOpetIntAtc").Value.ToString.Trim) & ","
                    SQL = SQL & "IVAAjustadoAtc = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("IVAAjustadoAtc").Value.ToString.Trim) & ","
                    SQL = SQL & "IVAAjustadoImpAtc = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("IVAAjustadoImpAtc").Value.ToString.Trim) & ","
                    SQL = SQL & "ArtigoAtc = " & Funcoes.aspas(DataGridView1.Rows(linha).Cells("ArtigoAtc").Value.ToString.Trim) & ","
                    SQL = SQL & "LeiICMSOpetIntFCPAtc = " & Funcoes.aspas(DataGridView1.Rows(linha).Cells("LeiICMSOpetIntFCPAtc").Value.ToString.Trim) & ","
                    SQL = SQL & "CSTBenefEspEntradaAtc = " & Funcoes.aspas(DataGridView1.Rows(linha).Cells("CSTBenefEspEntradaAtc").Value.ToString.Trim) & ","
                    SQL = SQL & "AliqBenefEspEntradaAtc = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("AliqBenefEspEntradaAtc").Value.ToString.Trim) & ","
                    SQL = SQL & "LeiBenefEspEntradaAtc = " & Funcoes.aspas(DataGridView1.Rows(linha).Cells("LeiBenefEspEntradaAtc").Value.ToString.Trim) & ","
                    SQL = SQL & "SaidaCSTInterEst = " & Funcoes.aspas(DataGridView1.Rows(linha).Cells("SaidaCSTInterEst").Value.ToString.Trim) & ","
                    SQL = SQL & "CSTBenefEspSaidaInterEst = " & Funcoes.aspas(DataGridView1.Rows(linha).Cells("CSTBenefEspSaidaInterEst").Value.ToString.Trim) & ","
                    SQL = SQL & "ICMSReducOpeInterEst = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSReducOpeInterEst").Value.ToString.Trim) & ","
                    SQL = SQL & "ICMSAliqOpeInterEst = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSAliqOpeInterEst").Value.ToString.Trim) & ","
                    SQL = SQL & "AliqBenefEspSaidaInterEst = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("AliqBenefEspSaidaInterEst").Value.ToString.Trim) & ","
                    SQL = SQL & "LeiBenefEspSaidaInterEst = " & Funcoes.aspas(DataGridView1.Rows(linha).Cells("LeiBenefEspSaidaInterEst").Value.ToString.Trim) & ","
                    SQL = SQL & "LeiICMSOpeInterEst = " & Funcoes.aspas(DataGridView1.Rows(linha).Cells("LeiICMSOpeInterEst").Value.ToString.Trim) & ","
                    SQL = SQL & "ICMSReducOpeInterAliq1 = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSReducOpeInterAliq1").Value.ToString.Trim) & ","
                    SQL = SQL & "ICMSReducOpeInterReduc1 = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSReducOpeInterReduc1").Value.ToString.Trim) & ","
                    SQL = SQL & "ICMSReducOpeInterAliq2 = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSReducOpeInterAliq2").Value.ToString.Trim) & ","
                    SQL = SQL & "ICMSReducOpeInterReduc2 = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSReducOpeInterReduc2").Value.ToString.Trim) & ","
                    SQL = SQL & "ICMSReducOpeInterAliq3 = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSReducOpeInterAliq3").Value.ToString.Trim) & ","
                    SQL = SQL & "ICMSReducOpeInterReduc3 = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSReducOpeInterReduc3").Value.ToString.Trim) & ","
                    SQL = SQL & "ICMSReducOpeInterAliq4 = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSReducOpeInterAliq4").Value.ToString.Trim) & ","
                    SQL = SQL & "ICMSReducOpeInterReduc4 = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSReducOpeInterReduc4").Value.ToString.Trim) & ","
                    SQL = SQL & "ICMSReducOpeInterAliq5 = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSReducOpeInterAliq5").Value.ToString.Trim) & ","
                    SQL = SQL & "ICMSReducOpeInterReduc5 = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSReducOpeInterReduc5").Value.ToString.Trim) & ","
                    SQL = SQL & "ICMSReducOpeInterAliq6 = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSReducOpeInterAliq6").Value.ToString.Trim) & ","
                    SQL = SQL & "ICMSReducOpeInterReduc6 = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSReducOpeInterReduc6").Value.ToString.Trim) & ","
                    SQL = SQL & "ICMSAliqConfaz = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("ICMSAliqConfaz").Value.ToString.Trim) & ","
                    SQL = SQL & "IVAConfaz = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("IVAConfaz").Value.ToString.Trim) & ","
                    SQL = SQL & "LeiICMSConfaz = " & Funcoes.aspas(DataGridView1.Rows(linha).Cells("LeiICMSConfaz").Value.ToString.Trim) & ","
                    SQL = SQL & "SaidaCST = " & Funcoes.aspas(DataGridView1.Rows(linha).Cells("SaidaCST").Value.ToString.Trim) & ","
                    SQL = SQL & "SaidaCSTECF = " & Funcoes.aspas(DataGridView1.Rows(linha).Cells("SaidaCSTECF").Value.ToString.Trim) & ","
                    SQL = SQL & "CEST = " & Funcoes.aspas(DataGridView1.Rows(linha).Cells("CEST").Value.ToString.Trim) & ","
                    SQL = SQL & "SaidaICMSAliq = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("SaidaICMSAliq").Value.ToString.Trim) & ","
                    SQL = SQL & "SaidaICMSAliqFCP = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("SaidaICMSAliqFCP").Value.ToString.Trim) & ","
                    SQL = SQL & "SaidaICMSAliqReducao = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("SaidaICMSAliqReducao").Value.ToString.Trim) & ","
                    SQL = SQL & "SaidaICMSAliqECF = " & Funcoes.SQLDecimal(DataGridView1.Rows(linha).Cells("SaidaICMSAliqECF").Value.ToString.Trim) & ","
                    SQL = SQL & "SaidaLeiICMSFCP = " & Funcoes.aspas(DataGridView1.Rows(linha).Cells("SaidaLeiICMSFCP").Value.ToString.Trim) & ","
                    SQL = SQL & "SaidaLeiICMS = " & Funcoes.aspas(DataGridView1.Rows(linha).Cells("SaidaLeiICMS").Value.ToString.Trim)
                    ' The WHERE clause repeats the existence query's conditions. The update
                    ' therefore hits exactly the rows that made Existe True.
                    SQL = SQL & " where cnpjcpfMandatorio = " & Funcoes.aspas(DataGridView1.Rows(linha).Cells("cnpjcpfMandatorio").Value.ToString.Trim)
                    SQL = SQL & " and Produto = " & Funcoes.aspas(DataGridView1.Rows(linha).Cells("Produto").Value.ToString.Trim)
                    SQL = SQL & " and UF = " & Funcoes.aspas(DataGridView1.Rows(linha).Cells("UF").Value.ToString.Trim)
                    SQL = SQL & " and VigenciaInicio = " & Funcoes.aspas(Format(CDate(DataGridView1.Rows(linha).Cells("VigenciaInicio").Value.ToString.Trim), "yyyy/MM/dd"))
                    ' Same activity condition as the existence query, from the class field
                    ' IndAtiv. A row under another activity is neither found nor updated.
                    SQL = SQL & Funcoes.AjustaAtividade(IndAtiv, "ProdutosSefaz")

                End If

                ' One statement per grid row, run with no transaction. If a later row fails, the
                ' rows already written stay in the database.
                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()

                ' The bar moves one step per written row and reaches Maximum when the last row is
                ' done.
                ProgressBar1.Value = ProgressBar1.Value + 1
                ' Str puts a leading space before non-negative numbers, and linha is zero-based.
                ' For example, the third row shows "Linha:  2".
                lblUltimoRegistro.Text = "Ultimo Produto: " & DataGridView1.Rows(linha).Cells("Produto").Value & "  - Linha: " & Str(linha)
                ' Lets the form repaint the bar and label during a long import. Other queued
                ' window events are processed too while the loop runs.
                System.Windows.Forms.Application.DoEvents()

            Next

            ' Reached only if every row was written without an exception.
            Retorno = True

        Catch myerror As OleDbException
            ' Errors are reported to the user and not rethrown. The caller learns of the failure
            ' only from the False return.
            MsgBox("Mensagem do Banco de Dados: " & myerror.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            ' Closed whether the loop finished or failed, so the shared connection is ready for
            ' the next call.
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try

        ' True only when every grid row was written. False after any reported error, including one
        ' partway through the rows.
        Return Retorno

    End Function

End Class
