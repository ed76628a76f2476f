' Keeps links between the product code an issuer uses on its notes (ProdutoEmitente, stored with
' CnpjCpf and cnpjcpfMandatorio) and an internal Produto code, and moves them between DataGridView
' controls and the database reached through ConnectionStringSPED. PopulaGridImpExp fills grids
' with one of four sets of rows: a template row, an export, note items that have no link yet, or
' one product's links together with their log. ValidaImportacao checks an imported grid row by
' row, and GravaImportacao writes the rows back. All methods share one connection, one command and
' one DataSet, and the methods that query open the connection and close it in Finally.
' CriarEstruturaTabela rebuilds the DataSet before validation and before filling, and the column
' lengths it sets are the limits validation enforces. Public fields such as CaixaEntrada,
' UsarBaseFisicaSPED, TelaOrigem and PRD must be set before calling, since they change both the
' columns and the SQL.
Imports System.Data.OleDb
Imports System.Security.Cryptography
Imports TORROREXCripto.TORROREXCripto
Imports DocumentFormat.OpenXml
Imports DocumentFormat.OpenXml.Packaging
Imports Ionic.Utils.Zip
Imports System.Web.Services.Protocols
Imports RalvaNia.MonitorWS

Public Class ProdutoEmitente
    ''' <summary>
    ''' Supplies ValidaCNPJ_CPF, aspas and SQLDecimal, which check cells and build the SQL text.
    ''' </summary>
    Dim Funcoes As New TORROREXMonitorFuncoes
    ''' <summary>
    ''' Expected value of every CaixaEntrada cell during validation, and the constant or filter
    ''' value for CaixaEntrada in the queries of PopulaGridImpExp.
    ''' </summary>
    Public CaixaEntrada As String = ""
    Dim DB As New OleDbConnection
    Dim cmd As New OleDbCommand
    Dim objTran As OleDbTransaction
    ''' <summary>
    ''' Shared by all methods: CriarEstruturaTabela clears and rebuilds it, PopulaGridImpExp fills
    ''' it and binds grids to it, and ValidaImportacao reads its column lengths.
    ''' </summary>
    Dim DataSet As New DataSet
    Dim dtAdapter As New OleDbDataAdapter
    ''' <summary>
    ''' Reused for every query. Each reader is closed before the same command runs again, because an
    ''' open reader on the connection would block the next command.
    ''' </summary>
    Dim RS As OleDbDataReader
    ''' <summary>
    ''' Rebuilt from scratch for every statement.
    ''' </summary>
    Dim SQL As String
    Public MySettingsUsuarioLogin As String = ""

    Dim ConnectionStringSPED As String = ""
    Dim ConnectionStringCENTRALIZADOR As String = ""
    Dim ConnectionStringMYGASGER As String = ""
    ''' <summary>
    ''' When True, the tables get no CaixaEntrada column, validation skips that column, and
    ''' GravaImportacao neither filters on CaixaEntrada nor inserts it.
    ''' </summary>
    Public UsarBaseFisicaSPED As Boolean = False

    ''' <summary>
    ''' Read by CriarEstruturaTabela and GravaImportacao. PopulaGridImpExp has its own parameter
    ''' with the same name, which hides this field inside that method. The value
    ''' "SomenteExportarINTE" drops CaixaEntrada from the layout and from the key.
    ''' </summary>
    Public TelaOrigem As String = ""
    ''' <summary>
    ''' Only the value "N" makes validation look up each Produto and report it when it is not found.
    ''' </summary>
    Public RelacionarProdutosNaoCadastrados As String = ""
    ''' <summary>
    ''' Picks the Produtos column compared with a note item's EAN in the Inexistente query: "N" uses
    ''' EAN, and any other value uses CB.
    ''' </summary>
    Public PRD As String = "N"


    ''' <summary>
    ''' Only the SPED string is used to open DB. The other two strings are passed on to
    ''' MideFen.Produtos during validation.
    ''' </summary>
    Public Sub New(ByVal _ConnectionStringMYGASGER As String, ByVal _ConnectionStringCENTRALIZADOR As String, ByVal _ConnectionStringSPED As String)
        MyBase.New()
        ConnectionStringSPED = _ConnectionStringSPED
        ConnectionStringCENTRALIZADOR = _ConnectionStringCENTRALIZADOR
        ConnectionStringMYGASGER = _ConnectionStringMYGASGER
        ' The command is bound to the connection once, here. Each method sets DB.ConnectionString
        ' before opening, which the provider allows only while the connection is closed; the
        ' Finally blocks make sure it is closed.
        cmd.Connection = DB

    End Sub


    ''' <summary>
    ''' Rebuilds the shared DataSet with TabProdutoEmitente, and also TabProdutoEmitenteLog when
    ''' Modalidade is "CadProduto". "CadProduto" and "Inexistente" add razaosocial; "Inexistente"
    ''' adds EAN and NCM; "CadProduto" adds the relation date, UltimoNFE and Microcomputador. Any
    ''' other value, including the "" that validation passes, gives the base layout that an import
    ''' grid must match.
    ''' </summary>
    Private Sub CriarEstruturaTabela(ByVal Modalidade As String)
        Dim DataTable1 As DataTable
        Dim DataTable2 As DataTable

        ' Tables from an earlier call are removed first. Without this, Tables.Add would throw on a
        ' second table with the same name.
        DataSet.Tables.Clear()

        DataTable1 = New DataTable("TabProdutoEmitente")
        ' Uses the TelaOrigem field, not PopulaGridImpExp's parameter.
        If Not UsarBaseFisicaSPED And Not TelaOrigem = "SomenteExportarINTE" Then
            DataTable1.Columns.Add("CaixaEntrada").MaxLength = 14
        End If

        ' Each MaxLength is also the limit ValidaImportacao checks. For example, a 15-character
        ' CnpjCpf is reported as longer than 14.
        DataTable1.Columns.Add("CnpjCpf").MaxLength = 14
        If Modalidade = "CadProduto" Or Modalidade = "Inexistente" Then
            DataTable1.Columns.Add("razaosocial").MaxLength = 100
        End If
        DataTable1.Columns.Add("ProdutoEmitente").MaxLength = 25
        DataTable1.Columns.Add("cnpjcpfMandatorio").MaxLength = 14
        DataTable1.Columns.Add("Produto").MaxLength = 25
        If Modalidade = "Inexistente" Then
            DataTable1.Columns.Add("EAN").MaxLength = 25
            DataTable1.Columns.Add("Descricao").MaxLength = 120
            DataTable1.Columns.Add("NCM").MaxLength = 8
        Else
            DataTable1.Columns.Add("Descricao").MaxLength = 120
        End If
        DataTable1.Columns.Add("UnidadeCompra").MaxLength = 6
        ' Kept as text of at most 12 characters ("1.000000" is 8). Its numeric range is checked
        ' separately in validation.
        DataTable1.Columns.Add("FatorConvEstoque").MaxLength = 12
        DataTable1.Columns.Add("UsoNFEntrada").MaxLength = 1
        DataTable1.Columns.Add("Usuario").MaxLength = 30
        DataTable1.Columns.Add("UsuarioAlteracao").MaxLength = 30

        If Modalidade = "CadProduto" Then
            ' Only this layout stores the relation date as DateTime; the log table keeps it as
            ' formatted text.
            DataTable1.Columns.Add("DataHoraRelacionamento").DataType = Type.GetType("System.DateTime")
            DataTable1.Columns.Add("UltimoNFE").MaxLength = 9
            DataTable1.Columns.Add("Microcomputador").MaxLength = 50
            ' Widened to 60 because PopulaGridImpExp writes "name (cpf)" into these two columns in
            ' this mode.
            DataTable1.Columns("Usuario").MaxLength = 60
            DataTable1.Columns("UsuarioAlteracao").MaxLength = 60
        End If

        DataTable1.Columns.Add("Desativado").MaxLength = 1
        DataSet.Tables.Add(DataTable1)

        If Modalidade = "CadProduto" Then
            ' Every column of the log table is text, so dates must arrive already formatted.
            DataTable2 = New DataTable("TabProdutoEmitenteLog")

            If Not UsarBaseFisicaSPED Then
                DataTable2.Columns.Add("CaixaEntrada").MaxLength = 14
            End If

            DataTable2.Columns.Add("CnpjCpf").MaxLength = 14
            DataTable2.Columns.Add("razaosocial").MaxLength = 100
            DataTable2.Columns.Add("ProdutoEmitente").MaxLength = 25
            DataTable2.Columns.Add("DataHoraAlteracao").MaxLength = 100

            DataTable2.Columns.Add("cnpjcpfMandatorio").MaxLength = 14
            DataTable2.Columns.Add("Produto").MaxLength = 25
            DataTable2.Columns.Add("UnidadeCompra").MaxLength = 6
            DataTable2.Columns.Add("FatorConvEstoque").MaxLength = 12
            DataTable2.Columns.Add("UsoNFEntrada").MaxLength = 1
            DataTable2.Columns.Add("IdentificacaoUsuario").MaxLength = 30
            DataTable2.Columns.Add("Usuario").MaxLength = 30
            DataTable2.Columns.Add("IdentificacaoUsuarioAlteracao").MaxLength = 30
            DataTable2.Columns.Add("UsuarioAlteracao").MaxLength = 30
            DataTable2.Columns.Add("DataHoraRelacionamento").MaxLength = 100
            DataTable2.Columns.Add("UltimoNFE").MaxLength = 9
            DataTable2.Columns.Add("Microcomputador").MaxLength = 50
            DataTable2.Columns.Add("Desativado").MaxLength = 1
            DataSet.Tables.Add(DataTable2)
        End If

    End Sub

    ''' <summary>
    ''' Returns False when the grid lacks a required column, in which case no row is checked. It
    ''' also returns False when any checked row has an inconsistency. Each checked row gets its
    ''' messages in the InconsitImp column, or an empty string if it passed.
    ''' </summary>
    Public Function ValidaImportacao(ByRef DataGridView1 As DataGridView _
                                     , ByVal IndAtiv As String _
                                     , ByVal RegimeTributario As String) As Boolean
        Dim MSG, Erro As String
        Dim Achou As Boolean
        Dim I, C, Contador As Integer
        Dim Conteudo As String

        ValidaImportacao = True
        ' Base layout. Whether CaixaEntrada is required depends on UsarBaseFisicaSPED and on the
        ' TelaOrigem field.
        CriarEstruturaTabela("")
        Erro = ""
        ' Names are matched case-insensitively and in one direction only. Extra grid columns are
        ' allowed; only layout columns missing from the grid are errors.
        For I = 0 To DataSet.Tables(0).Columns.Count - 1
            Achou = False
            For C = 0 To DataGridView1.Columns.Count - 1
                If DataGridView1.Columns(C).Name.ToUpper = DataSet.Tables(0).Columns(I).ColumnName.ToUpper Then
                    Achou = True
                    Exit For
                End If
            Next
            If Not Achou Then
                Erro &= vbNewLine & DataSet.Tables(0).Columns(I).ColumnName & " -> não presente na importação"
            End If
        Next
        If Not Erro.Trim.Length = 0 Then
            MsgBox("Erro na Estrutura: " & Erro)
            ValidaImportacao = False
            Exit Function
        End If
        ' The per-cell loop below stops one column short of the end, so InconsitImp must be the
        ' last column. It is appended only when the current last column has another name, so
        ' validation can run again on the same grid.
        If Not DataGridView1.Columns(DataGridView1.Columns.Count - 1).Name = "InconsitImp" Then
            DataGridView1.Columns.Add("InconsitImp", "Inconsistência")
        End If
        ' Every row is checked even after a failure, so all inconsistencies show at once.
        ' Scrolling to the row and calling DoEvents keep the grid moving and the window responsive
        ' on long imports.
        For I = 0 To DataGridView1.Rows.Count - 1
            DataGridView1.FirstDisplayedScrollingRowIndex = I
            Application.DoEvents()
            ' Rows with an empty cnpjcpf, ProdutoEmitente or cnpjcpfMandatorio are skipped, and
            ' their InconsitImp cell keeps whatever it held. GravaImportacao applies the same test
            ' and skips the same rows.
            If DataGridView1.Rows(I).Cells("cnpjcpf").Value.ToString.Length > 0 And _
                DataGridView1.Rows(I).Cells("ProdutoEmitente").Value.ToString.Length > 0 And _
                   DataGridView1.Rows(I).Cells("cnpjcpfMandatorio").Value.ToString.Length > 0 Then
                MSG = ""
                ' Cells.Count - 2 leaves out InconsitImp itself.
                For C = 0 To DataGridView1.Rows(I).Cells.Count - 2
                    Conteudo = DataGridView1.Rows(I).Cells(C).Value.ToString.Trim
                    ' The cell's trimmed text is compared with the MaxLength of the layout column
                    ' of the same name. Cells whose column is not in the layout have no length
                    ' limit.
                    For Contador = 0 To DataSet.Tables(0).Columns.Count - 1
                        If DataSet.Tables(0).Columns(Contador).ColumnName.ToUpper() = DataGridView1.Columns(C).Name.ToUpper Then
                            If Conteudo.Length > DataSet.Tables(0).Columns(Contador).MaxLength Then
                                MSG &= vbNewLine & "Conteúdo em [" & DataGridView1.Columns(C).Name & "] Maior que " & DataSet.Tables(0).Columns(Contador).MaxLength & " caracteres"
                            End If
                            Exit For
                        End If
                    Next
                    If Not UsarBaseFisicaSPED Then
                        If DataGridView1.Columns(C).Name.ToUpper() = "CaixaEntrada".ToUpper() Then
                            If (Conteudo.Trim.Length = 0) Then
                                MSG &= vbNewLine & "Conteúdo em [" & DataGridView1.Columns(C).Name & "] Inválido "
                            Else
                                ' Must equal the CaixaEntrada field exactly, case included, after
                                ' the cell is trimmed.
                                If Not Conteudo = CaixaEntrada Then
                                    MSG &= vbNewLine & "Conteúdo em [" & DataGridView1.Columns(C).Name & "] Inválido "
                                End If
                            End If
                        End If
                    End If
                    If DataGridView1.Columns(C).Name.ToUpper() = "cnpjcpfMandatorio".ToUpper() Then
                        ' An empty value or 99999999999999 is accepted without calling
                        ' ValidaCNPJ_CPF.
                        If (Not Conteudo.Trim.Length = 0) And Not Conteudo.Trim() = "99999999999999" Then
                            If Not Funcoes.ValidaCNPJ_CPF(Trim(Conteudo)) Then
                                MSG &= vbNewLine & "Conteúdo em [" & DataGridView1.Columns(C).Name & "] Inválido "
                            End If
                        End If

                    End If

                    If DataGridView1.Columns(C).Name.ToUpper() = "CnpjCpf".ToUpper() Then
                        If (Conteudo.Trim.Length = 0) Then
                            MSG &= vbNewLine & "Conteúdo em [" & DataGridView1.Columns(C).Name & "] Inválido "
                        Else
                            If Not Funcoes.ValidaCNPJ_CPF(Trim(Conteudo)) Then
                                MSG &= vbNewLine & "Conteúdo em [" & DataGridView1.Columns(C).Name & "] Inválido "
                            End If

                        End If
                    End If

                    If DataGridView1.Columns(C).Name.ToUpper() = "ProdutoEmitente".ToUpper() Then
                        If (Conteudo.Trim.Length = 0) Then
                            MSG &= vbNewLine & "Conteúdo em [" & DataGridView1.Columns(C).Name & "] Inválido "
                        End If
                    End If

                    If DataGridView1.Columns(C).Name.ToUpper() = "Produto".ToUpper() Then
                        ' The layout also limits Produto to 25, so a longer code gets both the
                        ' length message and this one.
                        If (Conteudo.Trim.Length = 0) Or (Conteudo.Trim.Length > 25) Then
                            MSG &= vbNewLine & "Conteúdo em [" & DataGridView1.Columns(C).Name & "] Inválido "
                        End If
                        If RelacionarProdutosNaoCadastrados = "N" Then
                            ' A new Produtos object is created for each row. The lookup uses the
                            ' untrimmed cell value, and an empty string returned by SelectItem
                            ' counts as not found.
                            Dim DBCentralizador As New MideFen.Produtos(ConnectionStringMYGASGER, ConnectionStringCENTRALIZADOR, ConnectionStringSPED)
                            If DBCentralizador.SelectItem(DataGridView1.Rows(I).Cells("Produto").Value.ToString, False, "", "", False, "") = "" Then
                                MSG &= vbNewLine & "Produto não existe no cadastro"
                            End If

                        End If

                    End If

                    If DataGridView1.Columns(C).Name.ToUpper() = "UnidadeCompra".ToUpper() Then
                        If (Conteudo.Trim.Length = 0) Then
                            MSG &= vbNewLine & "Conteúdo em [" & DataGridView1.Columns(C).Name & "] Inválido "
                        End If
                    End If
                    ' Val reads the leading number, with a period as the decimal separator.
                    ' "1.000000" gives 1 and passes. "0" and "abc" give 0, and "10000" gives
                    ' 10000; all of these are rejected. "1,5" gives 1, because Val stops at the
                    ' comma.
                    If DataGridView1.Columns(C).Name.ToUpper() = "FatorConvEstoque".ToUpper() Then
                        If (Val(Conteudo) = 0) Then
                            MSG &= vbNewLine & "Conteúdo em [" & DataGridView1.Columns(C).Name & "] Inválido "
                        ElseIf (Val(Conteudo) >= 10000) Then
                            MSG &= vbNewLine & "Conteúdo em [" & DataGridView1.Columns(C).Name & "] Inválido "
                        End If
                    End If
                    ' Must be non-empty, and its Val must be above 0 and at most 6: "3" passes,
                    ' while "0" and "7" fail. "2.5" passes this range test but exceeds the layout
                    ' length of 1.
                    If DataGridView1.Columns(C).Name.ToUpper() = "UsoNFEntrada".ToUpper() Then
                        If Not (Conteudo.Trim.Length = 0) Then
                            If (Val(Conteudo) <= 0) Or (Val(Conteudo) > 6) Then
                                MSG &= vbNewLine & "Conteúdo em [" & DataGridView1.Columns(C).Name & "] Inválido "
                            End If
                        Else
                            MSG &= vbNewLine & "Conteúdo em [" & DataGridView1.Columns(C).Name & "] Inválido "
                        End If
                    End If
                Next C

                ' Each message starts with a newline, so Trim removes the leading blank line
                ' before the text is stored.
                If Not MSG.Trim.Length = 0 Then
                    DataGridView1.Rows(I).Cells("InconsitImp").Value = MSG.Trim
                    ValidaImportacao = False
                Else
                    ' Clearing the cell removes messages left by an earlier run.
                    DataGridView1.Rows(I).Cells("InconsitImp").Value = ""
                End If
            End If
        Next
    End Function

    ''' <summary>
    ''' Fills TabProdutoEmitente from one of four queries chosen by Modalidade and binds it to
    ''' DataGridView1. For "CadProduto" it also fills TabProdutoEmitenteLog and binds it to
    ''' DataGridView2. LikeInicio and LikeFinal mean different things per mode: a name prefix or
    ''' letter range for "Exportar", a date range for "Inexistente", and the product code for
    ''' "CadProduto". Any other Modalidade leaves the SQL as a bare "select ", which the database
    ''' rejects. Errors are shown in a message box and are not raised to the caller.
    ''' </summary>
    Public Sub PopulaGridImpExp(ByRef DataGridView1 As DataGridView, ByRef DataGridView2 As DataGridView, ByVal Modalidade As String, ByVal TelaOrigem As String, ByVal LikeInicio As String, ByVal LikeFinal As String)
        Dim DataRow As DataRow
        CriarEstruturaTabela(Modalidade)

        Try
            ' Columns are cleared so the grid takes the new layout's columns from the binding
            ' below.
            DataGridView1.Columns.Clear()
            DB.ConnectionString = ConnectionStringSPED
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If

            SQL = "select "
            ' Builds a single row of literal sample values with no FROM clause. Its columns match
            ' the base layout that validation requires, so the grid shows the expected import
            ' shape.
            If Modalidade = "Template" Then
                If Not UsarBaseFisicaSPED Then
                    SQL = SQL + "CaixaEntrada       = '" + Replace(CaixaEntrada, "'", "''") + "',"
                End If
                SQL += "CnpjCpf                = '12345678000199',"
                SQL += "ProdutoEmitente        = '543234',"
                SQL += "cnpjcpfMandatorio      = '99999999999999',"
                SQL += "Produto                = '1234567890',"
                SQL += "Descricao              = 'PRODUTO DE TESTE',"
                SQL += "UnidadeCompra          = 'PC',"
                SQL += "FatorConvEstoque       = '1.000000',"
                SQL += "UsoNFEntrada           = '1',"
                SQL += "Usuario                = 'Nononono Nononono',"
                SQL += "UsuarioAlteracao       = 'Nononono Nononono',"
                SQL += "Desativado             = 'N'"
            ElseIf Modalidade = "Exportar" Then
                If Not UsarBaseFisicaSPED And Not TelaOrigem = "SomenteExportarINTE" Then
                    SQL = SQL + "CaixaEntrada = '" + Replace(CaixaEntrada, "'", "''") + "',"
                End If
                SQL += "e.CnpjCpf,"
                SQL += "e.ProdutoEmitente,"
                SQL += "e.cnpjcpfMandatorio,"
                SQL += "e.Produto,"
                SQL += "p.Descricao,"
                SQL += "e.UnidadeCompra,"
                SQL += "e.FatorConvEstoque,"
                SQL += "e.UsoNFEntrada,"
                SQL += "e.Usuario,"
                SQL += "e.UsuarioAlteracao,"
                SQL += "e.Desativado"

                If TelaOrigem = "SomenteExportarINTE" Then
                    SQL += " , n.CaixaEntrada"
                End If
                SQL += " from ProdutoEmitente e (nolock)"
                If TelaOrigem = "SomenteExportarINTE" Then
                    ' A link is returned once for each issuer with notes in this CaixaEntrada,
                    ' and CaixaEntrada comes from the note.
                    SQL += " INNER JOIN (select distinct CNPJCPFEmitente, CaixaEntrada from TORROREXNota1 (nolock)) n ON ( n.CNPJCPFEmitente = e.CnpjCpf )"
                    ' OUTER APPLY keeps a link even when no note item in this CaixaEntrada uses
                    ' its code. Descricao is then null and becomes an empty string when copied.
                    ' Top 1 without ORDER BY takes the description of any one matching item.
                    SQL += " OUTER APPLY (select top 1 i.Descricao from TORROREXNota1Item i (nolock) where i.CaixaEntrada = n.CaixaEntrada and i.CNPJCPFEmitente = n.CNPJCPFEmitente and i.CodigoProduto = e.ProdutoEmitente) p "
                    SQL += " where n.CaixaEntrada = " + Funcoes.aspas(CaixaEntrada)
                Else
                    ' The left join keeps links whose internal product is missing from Produtos;
                    ' those rows get an empty Descricao.
                    SQL += " left join Produtos p (nolock)"
                    SQL += " ON (e.cnpjcpfMandatorio = p.cnpjcpfMandatorio and e.Produto = p.Produto)"
                    ' For "GADGETS" no participant join is made, and LikeInicio and LikeFinal are
                    ' ignored.
                    If Not TelaOrigem = "GADGETS" Then
                        SQL += " left join Participante f (nolock)"
                        SQL += " ON (f.CnpjCpf =  e.CnpjCpf)"
                        If Not LikeInicio.Trim.Length = 0 Then
                            ' Equal values give a prefix match: "ABC" becomes LIKE 'ABC%'.
                            ' Different values use only their first characters as a range: "Alfa"
                            ' and "Fox" become LIKE '[A-F]%'. An empty LikeInicio applies no
                            ' filter.
                            If LikeInicio = LikeFinal Then
                                SQL = SQL + " where f.razaosocial LIKE '" + Replace(LikeInicio, "'", "''") + "%'"
                            Else
                                SQL += " WHERE f.razaosocial LIKE '[" + Replace(Mid(LikeInicio, 1, 1), "'", "''") + "-" + Replace(Mid(LikeFinal, 1, 1), "'", "''") + "]%'"
                            End If
                        End If
                    End If

                End If
            ElseIf Modalidade = "Inexistente" Then
                ' DISTINCT merges repeats of the same issuer and code across notes only when every
                ' selected value agrees. Items that differ in description, unit, EAN or NCM still
                ' give separate rows.
                SQL += " DISTINCT "
                If Not UsarBaseFisicaSPED Then
                    SQL = SQL + "CaixaEntrada       = '" + Replace(CaixaEntrada, "'", "''") + "',"
                End If
                SQL += "CnpjCpf                = n.CNPJCPFEmitente,"
                SQL += "RazaoSocial = e.RazaoSocialEmitente,"
                SQL += "ProdutoEmitente        = i.CodigoProduto,"
                SQL += "cnpjcpfMandatorio      = '99999999999999',"
                ' Produto starts as 25 blanks, so the SELECT INTO types #p.Produto as char(25) and
                ' the updates below can fill it. Items that no update matches keep the blanks,
                ' which are trimmed to an empty string when copied.
                SQL += "Produto                = convert(char(25),''),"
                SQL += "EAN                    = i.EAN, "
                SQL += "DescricaoProduto       = i.Descricao,"
                SQL += "UnidadeCompra          = i.Unidade,"
                SQL += "FatorConvEstoque       = '1.000000',"
                SQL += "NCM                    = i.NCM,"
                SQL += "UsoNFEntrada           = '',"
                SQL += "Usuario                = 'Nononono Nononono',"
                SQL += "UsuarioAlteracao       = 'Nononono Nononono',"
                SQL += "Desativado             = 'N' into #p"

                SQL += " from TORROREXNota1Item i (nolock), TORROREXNota1 n (nolock), RFDNFE e (nolock)"
                SQL += " where	n.CaixaEntrada = i.CaixaEntrada"
                SQL += " and	n.CNPJCPFEmitente = i.CNPJCPFEmitente"
                SQL += " and	n.Serie = i.Serie"
                SQL += " and	n.Numero = i.Numero"
                SQL = SQL + " and	n.CaixaEntrada = " + Funcoes.aspas(CaixaEntrada)

                SQL += " and	n.CaixaEntrada = e.CaixaEntrada"
                SQL += " and	n.CNPJCPFEmitente = e.CNPJCPFEmitente"
                SQL += " and	n.Serie = e.Serie"
                SQL += " and	n.Numero = e.Numero"

                ' In this mode LikeInicio and LikeFinal are dates. CDate parses them and they are
                ' sent as yyyy/MM/dd. Text that CDate cannot parse raises an error, which the
                ' general handler shows.
                SQL = SQL + " and	n.DataEmissao >= " + Funcoes.aspas(Format(CDate(LikeInicio), "yyyy/MM/dd"))
                SQL = SQL + " and	n.DataEmissao <= " + Funcoes.aspas(Format(CDate(LikeFinal), "yyyy/MM/dd"))

                ' Only notes with TipoEntrada 'X' are used, and only items whose issuer and code
                ' have no link with cnpjcpfMandatorio 99999999999999.
                SQL += " and   n.TipoEntrada = 'X'"
                SQL += " and not exists ( select 1 from ProdutoEmitente pe (nolock)"
                SQL += " where pe.cnpjcpfMandatorio      = '99999999999999'"
                SQL += " and pe.CnpjCpf = n.CNPJCPFEmitente"
                SQL += " and pe.ProdutoEmitente = i.CodigoProduto )"
                ' Notes whose issuer equals the CaixaEntrada itself are excluded.
                SQL = SQL + " and n.CNPJCPFEmitente <> " + Funcoes.aspas(CaixaEntrada)

                If TelaOrigem = "SomenteExportarINTE" Then
                    ' SUBSTRING with start 1 and length 8 returns the first 8 characters. For
                    ' example, "12345678000199" gives "12345678".
                    SQL += " and SUBSTRING(n.CNPJCPFEmitente,1,8) <> SUBSTRING(n.CaixaEntrada,1,8) "
                End If

                ' The two updates run in order on #p: first from Produtos, then from ProdutosCB.
                ' When both match, the ProdutosCB product is the one kept. Codes are compared as
                ' bigint, so leading zeros do not matter: '07891234567895' and '7891234567895'
                ' both give 7891234567895.
                SQL += " Update #p set produto = p.produto "
                SQL += " from Produtos p "
                SQL += " where "

                ' Both branches require the Produtos code to be non-empty and numeric.
                If PRD = "N" Then
                    SQL += " try_convert(bigint,p.EAN) = try_convert(bigint,#p.EAN) "
                    SQL += " and isnull(p.EAN,'') <>'' "
                    SQL += " and isnumeric(p.EAN) = 1  "
                Else
                    SQL += " try_convert(bigint,p.CB) = try_convert(bigint,#p.EAN) "
                    SQL += " and isnull(p.CB,'') <>'' "
                    SQL += " and isnumeric(p.CB) = 1  "
                End If

                SQL += " and isnull(#p.EAN,'') <>'' "
                ' Items whose EAN is empty or equals the padded text 'SEM GTIN      ' are never
                ' matched.
                SQL += " and #p.EAN <>'SEM GTIN      ' "


                SQL += " Update #p set produto = p.produto "
                SQL += " from ProdutosCB p "
                SQL += " where "

                SQL += " try_convert(bigint,p.CB) = try_convert(bigint,#p.EAN) "
                SQL += " and isnull(#p.EAN,'') <>'' "
                SQL += " and #p.EAN <>'SEM GTIN      ' "
                SQL += " and isnumeric(p.CB) = 1 "


                ' The final select returns #p. The loop below reads its columns by name, including
                ' DescricaoProduto, which goes into Descricao.
                SQL += " select * from #p "
            ElseIf Modalidade = "CadProduto" Then
                ' Starts from Produtos, so the chosen product (LikeInicio) comes back even when it
                ' has no links. Such a row has a null e.CnpjCpf and is dropped by the reader loop.
                ' User names come from a table on another server, joined on the CPF stored in
                ' Usuario and UsuarioAlteracao; blank CPFs are not joined.
                If Not UsarBaseFisicaSPED Then
                    SQL = SQL + "CaixaEntrada       = '" + Replace(CaixaEntrada, "'", "''") + "',"
                End If
                SQL += "e.CnpjCpf,"
                SQL += "f.razaosocial,"
                SQL += "e.ProdutoEmitente,"
                SQL += "e.cnpjcpfMandatorio,"
                SQL += "e.Produto,"
                SQL += "e.UnidadeCompra,"
                SQL += "e.FatorConvEstoque,"
                SQL += "e.UsoNFEntrada,"
                SQL += "e.Usuario,"
                SQL += "NomeUsuario=u.nome,"
                SQL += "e.UsuarioAlteracao,"
                SQL += "NomeUsuarioAlteracao=u2.nome,"
                SQL += "e.DataHoraRelacionamento,"
                SQL += "e.UltimoNFE,"
                SQL += "e.Microcomputador,"
                SQL += "e.Desativado"

                SQL += " from Produtos p (nolock) "
                SQL += " left join ProdutoEmitente e (nolock)"
                SQL += " ON (e.Produto = p.Produto and e.cnpjcpfMandatorio = p.cnpjcpfMandatorio)"
                SQL += " left join Participante f (nolock)"
                SQL += " ON (f.CnpjCpf =  e.CnpjCpf)"
                SQL += " left join BRANCO.MYGASGER.dbo.TORROREXUsuariosAdmin u with (NOLOCK) on (u.cpf=e.Usuario) and len(rtrim(u.cpf))>0"
                SQL += " left join BRANCO.MYGASGER.dbo.TORROREXUsuariosAdmin u2 with (NOLOCK) on (u2.cpf=e.UsuarioAlteracao) and len(rtrim(u2.cpf))>0"

                SQL = SQL + " where p.Produto = " + Funcoes.aspas(LikeInicio)
                SQL += " order by e.cnpjcpf"
            End If
            cmd.CommandText = SQL

            ' In every mode, rows with a null CnpjCpf are skipped.
            RS = cmd.ExecuteReader
            Do While RS.Read()
                If Not IsDBNull(RS("CnpjCpf")) Then
                    DataRow = DataSet.Tables("TabProdutoEmitente").NewRow()
                    ' Me.TelaOrigem is the field, so this test matches CriarEstruturaTabela, which
                    ' built the column under the same condition.
                    If Not UsarBaseFisicaSPED And Not Me.TelaOrigem = "SomenteExportarINTE" Then
                        DataRow("CaixaEntrada") = RS("CaixaEntrada").ToString.Trim
                    End If
                    DataRow("CnpjCpf") = RS("CnpjCpf").ToString.Trim
                    If Modalidade = "Inexistente" Then
                        DataRow("razaosocial") = RS("razaosocial").ToString.Trim
                    ElseIf Modalidade = "CadProduto" Then
                        DataRow("razaosocial") = RS("razaosocial").ToString.Trim
                        ' Left empty when the stored value does not parse as a date, for example
                        ' when it is null.
                        If IsDate(RS("DataHoraRelacionamento").ToString.Trim) Then
                            DataRow("DataHoraRelacionamento") = CDate(RS("DataHoraRelacionamento").ToString.Trim)
                        End If
                        DataRow("UltimoNFE") = RS("UltimoNFE").ToString.Trim
                        DataRow("Microcomputador") = RS("Microcomputador").ToString.Trim
                    End If
                    DataRow("ProdutoEmitente") = RS("ProdutoEmitente").ToString.Trim
                    DataRow("cnpjcpfMandatorio") = RS("cnpjcpfMandatorio").ToString.Trim
                    DataRow("Produto") = RS("Produto").ToString.Trim
                    If Modalidade = "Inexistente" Then
                        DataRow("Descricao") = RS("DescricaoProduto").ToString.Trim
                        DataRow("NCM") = RS("NCM").ToString.Trim
                        DataRow("EAN") = RS("EAN").ToString.Trim
                    End If
                    DataRow("UnidadeCompra") = RS("UnidadeCompra").ToString.Trim
                    DataRow("FatorConvEstoque") = RS("FatorConvEstoque").ToString.Trim
                    DataRow("UsoNFEntrada") = RS("UsoNFEntrada").ToString.Trim
                    If Modalidade = "CadProduto" Then
                        ' Shows "NOME (cpf)" when a name was found, otherwise only the stored CPF.
                        ' The CadProduto layout widened these columns to 60 to hold this text.
                        If Not RS("NomeUsuario").ToString.Trim = "" Then
                            DataRow("Usuario") = RS("NomeUsuario").ToString.Trim & " (" & RS("Usuario").ToString.Trim & ")"
                        Else
                            DataRow("Usuario") = RS("Usuario").ToString.Trim
                        End If
                        If Not RS("NomeUsuarioAlteracao").ToString.Trim = "" Then
                            DataRow("UsuarioAlteracao") = RS("NomeUsuarioAlteracao").ToString.Trim & " (" & RS("UsuarioAlteracao").ToString.Trim & ")"
                        Else
                            DataRow("UsuarioAlteracao") = RS("UsuarioAlteracao").ToString.Trim
                        End If
                    Else
                        ' The Inexistente query returns Descricao as DescricaoProduto, which was
                        ' read above, so only the other modes read Descricao here.
                        If Modalidade = "Inexistente" Then
                            DataRow("Usuario") = RS("Usuario").ToString.Trim
                            DataRow("UsuarioAlteracao") = RS("UsuarioAlteracao").ToString.Trim
                        Else
                            DataRow("Descricao") = RS("Descricao").ToString.Trim
                            DataRow("Usuario") = RS("Usuario").ToString.Trim
                            DataRow("UsuarioAlteracao") = RS("UsuarioAlteracao").ToString.Trim
                        End If
                    End If
                    DataRow("Desativado") = RS("Desativado").ToString.Trim
                    DataSet.Tables("TabProdutoEmitente").Rows.Add(DataRow)
                End If
            Loop
            RS.Close()
            ' Binding after the loop shows all rows at once.
            DataGridView1.DataSource = DataSet
            DataGridView1.DataMember = "TabProdutoEmitente"

            ' Reads the same product's history from ProdutoEmitente_Log. User names here come from
            ' a local Usuario table.
            If Modalidade = "CadProduto" Then
                SQL = "select "
                If Not UsarBaseFisicaSPED Then
                    SQL = SQL + "CaixaEntrada       = '" + Replace(CaixaEntrada, "'", "''") + "',"
                End If
                SQL += "e.CnpjCpf,"
                SQL += "f.razaosocial,"
                SQL += "e.ProdutoEmitente,"
                SQL += "e.DataHoraAlteracao,"
                SQL += "e.cnpjcpfMandatorio,"
                SQL += "e.Produto,"
                SQL += "e.UnidadeCompra,"
                SQL += "e.FatorConvEstoque,"
                SQL += "e.UsoNFEntrada,"
                SQL += "e.Usuario,"
                SQL += "IdentificacaoUsuario=u.nome,"
                SQL += "e.UsuarioAlteracao,"
                SQL += "IdentificacaoUsuarioAlteracao=u2.nome,"
                SQL += "e.DataHoraRelacionamento,"
                SQL += "e.UltimoNFE,"
                SQL += "e.Microcomputador,"
                SQL += "e.Desativado"
                SQL += " from ProdutoEmitente_Log e (nolock)"
                SQL += " left join Participante f (nolock)"
                SQL += " ON (f.CnpjCpf =  e.CnpjCpf)"
                SQL += " left join Usuario u with (NOLOCK) on (u.cpf=e.Usuario) and len(rtrim(u.cpf))>0"
                SQL += " left join Usuario u2 with (NOLOCK) on (u2.cpf=e.UsuarioAlteracao) and len(rtrim(u2.cpf))>0"
                SQL = SQL + " where e.Produto = " + Funcoes.aspas(LikeInicio)
                SQL += " order by e.cnpjcpf"
                cmd.CommandText = SQL

                RS = cmd.ExecuteReader
                Do While RS.Read()

                    DataRow = DataSet.Tables("TabProdutoEmitenteLog").NewRow()
                    If Not UsarBaseFisicaSPED Then
                        DataRow("CaixaEntrada") = RS("CaixaEntrada").ToString.Trim
                    End If
                    DataRow("CnpjCpf") = RS("CnpjCpf").ToString.Trim
                    DataRow("razaosocial") = RS("razaosocial").ToString.Trim
                    DataRow("DataHoraRelacionamento") = RS("DataHoraRelacionamento").ToString.Trim
                    ' Dates become text in dd/MM/yyyy HH:mm:ss because the log table's columns are
                    ' strings. A value that is not a date is kept as it was read.
                    If IsDate(DataRow("DataHoraRelacionamento")) Then
                        DataRow("DataHoraRelacionamento") = Format(CDate(DataRow("DataHoraRelacionamento")), "dd/MM/yyyy HH:mm:ss")
                    End If
                    DataRow("ProdutoEmitente") = RS("ProdutoEmitente").ToString.Trim
                    ' DataHoraAlteracao always goes through CDate. A value it cannot parse raises
                    ' an error that stops the loop before DataGridView2 is bound, and the handler
                    ' below shows the message.
                    DataRow("DataHoraAlteracao") = Format(CDate(RS("DataHoraAlteracao").ToString.Trim), "dd/MM/yyyy HH:mm:ss")
                    DataRow("cnpjcpfMandatorio") = RS("cnpjcpfMandatorio").ToString.Trim
                    DataRow("Produto") = RS("Produto").ToString.Trim
                    DataRow("UnidadeCompra") = RS("UnidadeCompra").ToString.Trim
                    DataRow("FatorConvEstoque") = RS("FatorConvEstoque").ToString.Trim
                    DataRow("UsoNFEntrada") = RS("UsoNFEntrada").ToString.Trim
                    DataRow("Usuario") = RS("Usuario").ToString.Trim
                    DataRow("UsuarioAlteracao") = RS("UsuarioAlteracao").ToString.Trim
                    DataRow("UltimoNFE") = RS("UltimoNFE").ToString.Trim
                    DataRow("Microcomputador") = RS("Microcomputador").ToString.Trim
                    DataRow("Desativado") = RS("Desativado").ToString.Trim
                    DataSet.Tables("TabProdutoEmitenteLog").Rows.Add(DataRow)
                Loop
                RS.Close()
                DataGridView2.DataSource = DataSet
                DataGridView2.DataMember = "TabProdutoEmitenteLog"

            End If

        Catch ex1 As OleDbException
            ' Database errors show the provider's message; any other error is caught by the next
            ' handler.
            MsgBox("Mensagem do Banco de Dados: " &
               ex1.Message, vbCritical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox("Mensagem: " & ex.Message,
               vbCritical, "MENSAGEM DE ERRO")
        Finally
            ' Runs on both success and failure, so the connection does not stay open between
            ' calls.
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Writes each qualifying grid row to ProdutoEmitente by deleting any row with the same key and
    ''' then inserting the grid's values, so the grid replaces existing links. The key is CnpjCpf,
    ''' ProdutoEmitente and cnpjcpfMandatorio, plus CaixaEntrada unless UsarBaseFisicaSPED is set or
    ''' TelaOrigem is "SomenteExportarINTE". Returns True only when no statement failed. Each
    ''' statement runs on its own, so rows written before a failure stay in the table.
    ''' </summary>
    Public Function GravaImportacao(ByRef DataGridView1 As DataGridView, ByRef ProgressBar1 As ToolStripProgressBar _
                                    , ByRef lblUltimoRegistro As ToolStripStatusLabel, ByVal Origem As String _
                                    , ByVal AtualizarCompleto As Boolean) As Boolean
        Dim TemReg As Boolean
        Dim I As Integer

        GravaImportacao = False

        Try
            DB.ConnectionString = ConnectionStringSPED
            If DB.State = ConnectionState.Closed Then
                DB.Open()
            End If


            ProgressBar1.Minimum = 0
            ProgressBar1.Value = 0
            ' The maximum counts every row, but the value advances only for rows that pass the key
            ' test below, so skipped rows leave the bar short of full.
            ProgressBar1.Maximum = DataGridView1.Rows.Count
            ProgressBar1.Visible = True
            lblUltimoRegistro.Visible = True

            For I = 0 To DataGridView1.Rows.Count - 1
                DataGridView1.FirstDisplayedScrollingRowIndex = I
                ' Same skip rule as ValidaImportacao. No other check happens here; lengths and
                ' values are written as the grid holds them.
                If DataGridView1.Rows(I).Cells("cnpjcpf").Value.ToString.Length > 0 And _
                   DataGridView1.Rows(I).Cells("ProdutoEmitente").Value.ToString.Length > 0 And _
                   DataGridView1.Rows(I).Cells("cnpjcpfMandatorio").Value.ToString.Length > 0 Then

                    ' Existence is checked first, so the delete runs only when a matching row is
                    ' there.
                    SQL = "select 1 from ProdutoEmitente (nolock)"
                    SQL += " where CnpjCpf = " + Funcoes.aspas(DataGridView1.Rows(I).Cells("CnpjCpf").Value.ToString.Trim)
                    SQL += " and ProdutoEmitente = " + Funcoes.aspas(DataGridView1.Rows(I).Cells("ProdutoEmitente").Value.ToString.Trim)
                    SQL += " and cnpjcpfMandatorio = " + Funcoes.aspas(DataGridView1.Rows(I).Cells("cnpjcpfMandatorio").Value.ToString.Trim)
                    If Not UsarBaseFisicaSPED And Not TelaOrigem = "SomenteExportarINTE" Then
                        SQL += " and CaixaEntrada = " + Funcoes.aspas(DataGridView1.Rows(I).Cells("CaixaEntrada").Value.ToString.Trim)
                    End If

                    cmd.CommandText = SQL
                    RS = cmd.ExecuteReader()
                    TemReg = RS.Read()
                    RS.Close()

                    If TemReg Then
                        ' Because the row is deleted and reinserted, columns missing from the
                        ' insert list, such as UltimoNFE and Microcomputador, are not carried over
                        ' from the old row.
                        SQL = "delete ProdutoEmitente "
                        SQL += " where CnpjCpf = " + Funcoes.aspas(DataGridView1.Rows(I).Cells("CnpjCpf").Value.ToString.Trim)
                        SQL += " and ProdutoEmitente = " + Funcoes.aspas(DataGridView1.Rows(I).Cells("ProdutoEmitente").Value.ToString.Trim)
                        SQL += " and cnpjcpfMandatorio = " + Funcoes.aspas(DataGridView1.Rows(I).Cells("cnpjcpfMandatorio").Value.ToString.Trim)
                        If Not UsarBaseFisicaSPED And Not TelaOrigem = "SomenteExportarINTE" Then
                            SQL += " and CaixaEntrada = " + Funcoes.aspas(DataGridView1.Rows(I).Cells("CaixaEntrada").Value.ToString.Trim)
                        End If
                        cmd.CommandText = SQL
                        cmd.ExecuteNonQuery()
                    End If

                    SQL = "insert into ProdutoEmitente ("
                    ' The column list and the value list are built under matching conditions, so
                    ' their counts agree.
                    If Not UsarBaseFisicaSPED Then
                        SQL += " CaixaEntrada,"
                    End If
                    SQL += "CnpjCpf,"
                    SQL += "ProdutoEmitente,"
                    SQL += "cnpjcpfMandatorio,"
                    SQL += "Produto,"
                    SQL += "DataHoraRelacionamento,"
                    SQL += "UnidadeCompra,"
                    SQL += "FatorConvEstoque,"
                    SQL += "UsoNFEntrada,"
                    SQL += "Usuario,"
                    SQL += "UsuarioAlteracao,"
                    SQL += "Desativado"

                    SQL += ") values ("
                    If Not UsarBaseFisicaSPED Then
                        ' With "SomenteExportarINTE" the layout has no CaixaEntrada column, so no
                        ' cell is read and Funcoes.aspas("") is written instead.
                        If Not TelaOrigem = "SomenteExportarINTE" Then
                            SQL += Funcoes.aspas(DataGridView1.Rows(I).Cells("CaixaEntrada").Value.ToString.Trim) & ","
                        Else
                            SQL += Funcoes.aspas("") & ","
                        End If
                    End If
                    SQL += Funcoes.aspas(DataGridView1.Rows(I).Cells("CnpjCpf").Value.ToString.Trim) & ","
                    SQL += Funcoes.aspas(DataGridView1.Rows(I).Cells("ProdutoEmitente").Value.ToString.Trim) & ","
                    SQL += Funcoes.aspas(DataGridView1.Rows(I).Cells("cnpjcpfMandatorio").Value.ToString.Trim) & ","
                    SQL += Funcoes.aspas(DataGridView1.Rows(I).Cells("Produto").Value.ToString.Trim) & ","
                    ' DataHoraRelacionamento takes the database clock at insert time, even when
                    ' the row only replaces an existing link.
                    SQL += "Getdate(),"
                    SQL += Funcoes.aspas(DataGridView1.Rows(I).Cells("UnidadeCompra").Value.ToString.Trim) & ","
                    ' FatorConvEstoque goes through Funcoes.SQLDecimal rather than Funcoes.aspas,
                    ' unlike the text columns.
                    SQL += Funcoes.SQLDecimal(DataGridView1.Rows(I).Cells("FatorConvEstoque").Value.ToString.Trim) & ","
                    SQL += Funcoes.aspas(DataGridView1.Rows(I).Cells("UsoNFEntrada").Value.ToString.Trim) & ","
                    SQL += Funcoes.aspas(DataGridView1.Rows(I).Cells("Usuario").Value.ToString.Trim) & ","
                    SQL += Funcoes.aspas(DataGridView1.Rows(I).Cells("UsuarioAlteracao").Value.ToString.Trim) & ","
                    SQL += Funcoes.aspas(DataGridView1.Rows(I).Cells("Desativado").Value.ToString.Trim) & ")"

                    cmd.CommandText = SQL
                    cmd.ExecuteNonQuery()
                    ProgressBar1.Value = ProgressBar1.Value + 1
                    ' Str puts a leading space before non-negative numbers; for example, Str(5)
                    ' gives " 5".
                    lblUltimoRegistro.Text = "Ultimo Produto: " & DataGridView1.Rows(I).Cells("Produto").Value & " - Ultimo Produto Emitente " &
                                             DataGridView1.Rows(I).Cells("ProdutoEmitente").Value & "  - Linha: " & Str(I)
                    Application.DoEvents()


                End If

            Next
            ' Reached only when no row raised an error.
            GravaImportacao = True

        Catch ex1 As OleDbException
            ' The error is shown and not raised, and the function returns False.
            MsgBox("Mensagem do Banco de Dados: " & ex1.Message,
                   vbCritical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox("Mensagem: " & ex.Message,
               vbCritical, "MENSAGEM DE ERRO")
        Finally
            ' Closes the connection whether or not the loop finished.
            If DB.State = ConnectionState.Open Then
                DB.Close()
            End If
        End Try
    End Function

End Class
