' Finds products in the SPED database whose Produto or CB codes are not plain whole numbers and
' shows them in a grid. The constructor stores three connection strings and binds the shared
' command to the shared connection. PopulaGridImpExp rebuilds the in-memory table through
' CriarEstruturaTabela, points the connection at the SPED string, and runs the filter query. It
' then copies each row with trimming and defaults and binds the grid to the result. The
' connection, command, reader and DataSet are fields kept across calls, so each call clears and
' refills the same table.
Imports System.Data.OleDb
Imports System.Security
Imports System.Windows.Forms

Public Class ProdutosInvalidos
    Private Funcoes As New TORROREXMonitorFuncoes
    ''' <summary>
    ''' One connection shared by every query of this instance; its connection string is assigned on
    ''' each call instead of being fixed here.
    ''' </summary>
    Private DB As New OleDbConnection
    Private cmd As New OleDbCommand
    Private objTran As OleDbTransaction
    ''' <summary>
    ''' Holds the single table TabProdutos, which is dropped and recreated on every load.
    ''' </summary>
    Private DataSet As New DataSet
    Private RS As OleDbDataReader
    Private SQL As String
    Private ConnectionStringSPED As String = ""
    Private ConnectionStringCENTRALIZADOR As String = ""
    Private ConnectionStringMYGASGER As String = ""
    Public MySettingsUsuarioLogin As String = ""
    Public Produto As String = ""
    Public Apelido As String = ""
    Public ValorRefVenda As String = ""
    Public ProdutoRegistroSped As String = ""
    Public CB As String = ""
    Public TipoItem As String = ""
    Public Descricao As String = ""
    Public DescricaoFiscal As String = ""
    Public ContaContabil As String = ""
    Public Capitulo As String = ""
    Public ItemNCM As String = ""
    Public CodigoServico As String = ""
    Public OrigemMercadoria As String = ""
    Public GeneroItem As String = ""
    Public UnidadeEstoque As String = ""
    Public UnidadeComercial As String = ""
    Public FatorConvComercial As String = ""
    Public ProdutoReferencialSPED As String = ""
    Public ArmazemSped As String = ""
    Public FlagCombustivel As String = ""
    Public BloqueadoImpSPED As String = ""
    Public cProdANP As String = ""
    Public FormulacaoDireta As String = ""
    Public Desativado As String = ""
    Public NaoSincBuffer As String = ""
    Public IgnorarDivergICMS As String = ""
    Public IndicadorPropriedade As String = ""
    Public CnpjCpfPropriedade As String = ""
    Public EX_IPI As String = ""
    Public VigenciaInicio As String = ""
    Public VigenciaFinal As String = ""
    Public CSTIpi As String = ""
    Public IPI As String = ""
    Public ValorIPIPauta As String = ""
    Public IndicadorApuracaoIPI As String = ""
    Public LeiIPI As String = ""
    '============================================================================================================
    Public CSTPis As String = ""
    Public CSTPisSaida As String = ""
    Public LRealPISAliq As String = ""
    Public LRealPISAliqSaida As String = ""
    Public LRealPISValor As String = ""
    Public LRealPISMonofasico As String = ""
    Public LPresPISAliq As String = ""
    Public LPresPISValor As String = ""
    Public LPresPISMonofasico As String = ""
    Public LeiPIS As String = ""
    Public NatRecPIS As String = ""
    '============================================================================================================
    Public CSTCofins As String = ""
    Public CSTCofinsSaida As String = ""
    Public LRealCOFINSAliq As String = ""
    Public LRealCOFINSAliqSaida As String = ""
    Public LRealCOFINSValor As String = ""
    Public LRealCOFINSMonofasico As String = ""
    Public LPresCOFINSAliq As String = ""
    Public LPresCOFINSValor As String = ""
    Public LPresCOFINSMonofasico As String = ""
    Public LeiCOFINS As String = ""
    Public NatRecCOFINS As String = ""
    Public UnidPISCofins As String = ""
    '============================================================================================================
    Public ICMSPauta As String = ""
    Public ValorICMSPauta As String = ""
    Public LeiICMSPauta As String = ""
    '============================================================================================================
    Public modoBackground As Boolean
    Public NomeDatabaseSPEDOrigem As String = ""
    '============================================================================================================
    Public Sub New(ByVal _ConnectionStringMYGASGER As String, ByVal _ConnectionStringCENTRALIZADOR As String, ByVal _ConnectionStringSPED As String)
        ' The three strings are only stored here; PopulaGridImpExp reads only the SPED one.
        ConnectionStringSPED = _ConnectionStringSPED
        ConnectionStringCENTRALIZADOR = _ConnectionStringCENTRALIZADOR
        ConnectionStringMYGASGER = _ConnectionStringMYGASGER
        ' The command is tied to the connection once, so later calls only need to change the
        ' connection string and CommandText.
        cmd.Connection = DB
    End Sub
    '============================================================================================================
    Private Sub CriarEstruturaTabela(ByVal Modalidade As String)
        ' Removing the previous TabProdutos is required, because adding a second table with the
        ' same name to a DataSet throws a duplicate-name exception.
        DataSet.Tables.Clear()
        Dim Tabela As New DataTable("TabProdutos")

        ' MaxLength is enforced on assignment: a value longer than the limit (for example a
        ' 121-character Descricao) throws when stored in the row, and the generic Catch then ends
        ' the load.
        Tabela.Columns.Add("cnpjcpfMandatorio").MaxLength = 14
        Tabela.Columns.Add("Produto").MaxLength = 25
        Tabela.Columns.Add("CB").MaxLength = 14
        Tabela.Columns.Add("Apelido").MaxLength = 30
        Tabela.Columns.Add("Descricao").MaxLength = 120
        Tabela.Columns.Add("DescricaoFiscal").MaxLength = 29
        Tabela.Columns.Add("ValorRefVenda").MaxLength = 12
        Tabela.Columns.Add("UnidadeEstoque").MaxLength = 6
        Tabela.Columns.Add("UnidadeComercial").MaxLength = 20
        Tabela.Columns.Add("FatorConvComercial").MaxLength = 12
        Tabela.Columns.Add("TipoItem").MaxLength = 2
        Tabela.Columns.Add("GeneroItem").MaxLength = 2
        Tabela.Columns.Add("CodigoServico").MaxLength = 4
        Tabela.Columns.Add("OrigemMercadoria").MaxLength = 1
        Tabela.Columns.Add("ContaContabil").MaxLength = 20
        Tabela.Columns.Add("EX_IPI").MaxLength = 3
        Tabela.Columns.Add("capitulo").MaxLength = 4
        Tabela.Columns.Add("item").MaxLength = 4
        Tabela.Columns.Add("IndicadorPropriedade").MaxLength = 1
        Tabela.Columns.Add("CnpjCpfPropriedade").MaxLength = 14
        Tabela.Columns.Add("ProdutoReferencialSPED").MaxLength = 25
        Tabela.Columns.Add("FlagCombustivel").MaxLength = 1
        Tabela.Columns.Add("BloqueadoImpSPED").MaxLength = 1
        Tabela.Columns.Add("cProdANP").MaxLength = 9
        Tabela.Columns.Add("FormulacaoDireta").MaxLength = 1
        Tabela.Columns.Add("Desativado").MaxLength = 1
        Tabela.Columns.Add("NaoSincBuffer").MaxLength = 1
        Tabela.Columns.Add("ArmazemSped").MaxLength = 2
        Tabela.Columns.Add("IgnorarDivergICMS").MaxLength = 1
        Tabela.Columns.Add("ProdutoRegistroSped").MaxLength = 25
        ' DataCriacao exists only in Exportar mode, and the loop writes it under the same
        ' condition, so any other Modalidade value never touches the missing column.
        If Modalidade = "Exportar" Then
            Tabela.Columns.Add("DataCriacao").MaxLength = 20
        End If
        DataSet.Tables.Add(Tabela)
    End Sub
    '============================================================================================================
    Public Sub PopulaGridImpExp(ByRef DataGridView1 As DataGridView, ByVal Modalidade As String)
        Dim Linhas As DataRow

        ' Called outside the Try, so a failure while building the table reaches the caller rather
        ' than the message boxes.
        CriarEstruturaTabela(Modalidade)

        Try
            ' Clearing the grid columns lets the grid generate its columns again from the rebuilt
            ' table.
            DataGridView1.Columns.Clear()
            ' ConnectionString can only be changed while the connection is closed; the Finally
            ' block closing it is what allows the next call to assign it again.
            DB.ConnectionString = ConnectionStringSPED
            If DB.State = ConnectionState.Closed Then DB.Open()

            SQL = "SELECT "

            SQL += "p.cnpjcpfMandatorio,"
            SQL += "p.Produto,"
            SQL += "p.CB,"
            ' Single quotes in text columns are replaced by spaces in the query, so the grid never
            ' receives an apostrophe in these fields.
            SQL += "Apelido                 = REPLACE(p.Apelido,'''',' '),"
            SQL += "p.ValorRefVenda,"
            SQL += "p.ProdutoRegistroSped,"
            SQL += "Descricao               = REPLACE(p.Descricao,'''',' '),"
            SQL += "DescricaoFiscal         = REPLACE(p.DescricaoFiscal,'''',' '),"
            SQL += "UnidadeEstoque          = REPLACE(p.UnidadeEstoque,'''',' '),"
            SQL += "UnidadeComercial        = REPLACE(p.UnidadeComercial,'''',' '),"
            SQL += "p.FatorConvComercial,"
            SQL += "p.TipoItem,"
            SQL += "p.GeneroItem,"
            SQL += "p.CodigoServico,"
            SQL += "p.OrigemMercadoria,"
            SQL += "p.ContaContabil,"
            SQL += "p.EX_IPI,"
            ' Style 102 returns the date as a ten-character text value with dot separators, not as
            ' a date type.
            SQL += "DataCadastramento = CONVERT(CHAR(10),p.DataCadastramento,102),"
            SQL += "p.UsuarioAlteracao,"
            SQL += "p.Capitulo,"
            SQL += "p.Item,"
            SQL += "DataCriacao = CONVERT(CHAR(10),p.DataCriacao,102),"
            SQL += "p.UsuarioCriacao,"
            SQL += "p.IndicadorPropriedade,"
            SQL += "p.CnpjCpfPropriedade,"
            SQL += "p.ProdutoReferencialSPED,"
            SQL += "p.FlagCombustivel,"
            SQL += "p.BloqueadoImpSPED,"
            SQL += "p.cProdANP,"
            SQL += "p.FormulacaoDireta,"
            SQL += "p.Desativado,"
            SQL += "p.NaoSincBuffer,"
            SQL += "p.IgnorarDivergICMS,"
            SQL += "p.ArmazemSped,"
            SQL += "p.FlagJaUsadoSPED"

            ' NOLOCK reads without taking shared locks, so rows from uncommitted transactions can
            ' appear in the list.
            SQL += " FROM Produtos p WITH (NOLOCK)"

            ' A row is listed when any test fails for Produto or CB: a non-empty value that
            ' ISNUMERIC rejects, a value containing E, or a value that cannot become a bigint. For
            ' example, 1E5 passes ISNUMERIC but is caught by the E test, 12.5 passes ISNUMERIC but
            ' TRY_CONVERT gives null, and a NULL column also gives null.
            SQL += " where ("
            SQL += "    (ISNUMERIC(p.CB)       = 0 AND LEN(p.CB) <> 0)"
            SQL += " OR (ISNUMERIC(p.Produto)  = 0 AND LEN(p.Produto) <> 0)"
            SQL += " OR CHARINDEX('E',p.CB) <> 0"
            SQL += " OR CHARINDEX('E',p.Produto) <> 0"

            SQL += " OR TRY_CONVERT(bigint, p.Produto ) is   null OR TRY_CONVERT(bigint, p.CB ) is   null"

            SQL += " )"

            SQL += " ORDER BY p.Apelido"

            cmd.CommandText = SQL
            ' The reader is stored in the shared RS field and holds the connection until it is
            ' closed.
            RS = cmd.ExecuteReader

            While RS.Read
                Linhas = DataSet.Tables("TabProdutos").NewRow

                Linhas.Item("cnpjcpfMandatorio") = RS("cnpjcpfMandatorio").ToString.Trim
                Linhas.Item("Produto") = RS("Produto").ToString.Trim
                Linhas.Item("CB") = RS("CB").ToString.Trim

                Linhas.Item("Apelido") = RS("Apelido").ToString.Trim
                Linhas.Item("Descricao") = RS("Descricao").ToString.Trim
                Linhas.Item("DescricaoFiscal") = RS("DescricaoFiscal").ToString.Trim
                Linhas.Item("UnidadeEstoque") = RS("UnidadeEstoque").ToString.Trim
                Linhas.Item("UnidadeComercial") = RS("UnidadeComercial").ToString.Trim
                ' The comma is swapped for a period because Val only reads a period as the decimal
                ' separator. For example, 12,5 becomes 12.5 and is formatted as 12.50, with the
                ' current culture's separator. An empty value gives Val 0, and the #.00 pattern
                ' yields .00.
                Linhas.Item("ValorRefVenda") = Format(Val(RS("ValorRefVenda").ToString.Trim.Replace(",", ".")), "#.00")
                Linhas.Item("FatorConvComercial") = RS("FatorConvComercial").ToString.Trim

                Linhas.Item("TipoItem") = RS("TipoItem").ToString.Trim
                Linhas.Item("GeneroItem") = RS("GeneroItem").ToString.Trim
                Linhas.Item("CodigoServico") = RS("CodigoServico").ToString.Trim
                Linhas.Item("OrigemMercadoria") = RS("OrigemMercadoria").ToString.Trim
                Linhas.Item("ContaContabil") = RS("ContaContabil").ToString.Trim
                Linhas.Item("EX_IPI") = RS("EX_IPI").ToString.Trim
                ' DataTable column lookup falls back to case-insensitive matching, so Capitulo and
                ' Item resolve to the columns created as capitulo and item.
                Linhas.Item("Capitulo") = RS("Capitulo").ToString.Trim
                Linhas.Item("Item") = RS("Item").ToString.Trim
                Linhas.Item("IndicadorPropriedade") = RS("IndicadorPropriedade").ToString.Trim
                Linhas.Item("CnpjCpfPropriedade") = RS("CnpjCpfPropriedade").ToString.Trim

                Linhas.Item("FlagCombustivel") = RS("FlagCombustivel").ToString.Trim
                ' A blank BloqueadoImpSPED is shown as N.
                Linhas.Item("BloqueadoImpSPED") = IIf(RS("BloqueadoImpSPED").ToString.Trim.Length = 0, "N", RS("BloqueadoImpSPED").ToString.Trim)
                Linhas.Item("ProdutoReferencialSPED") = RS("ProdutoReferencialSPED").ToString.Trim
                Linhas.Item("FormulacaoDireta") = RS("FormulacaoDireta").ToString.Trim
                Linhas.Item("Desativado") = RS("Desativado").ToString.Trim
                Linhas.Item("NaoSincBuffer") = RS("NaoSincBuffer").ToString.Trim
                ' A blank ArmazemSped is shown as 01.
                Linhas.Item("ArmazemSped") = IIf(RS("ArmazemSped").ToString.Trim.Length = 0, "01", RS("ArmazemSped").ToString.Trim)
                Linhas.Item("IgnorarDivergICMS") = RS("IgnorarDivergICMS").ToString.Trim

                Linhas.Item("ProdutoRegistroSped") = RS("ProdutoRegistroSped").ToString.Trim

                If Modalidade = "Exportar" Then
                    ' A NULL creation date becomes an empty string, so CDate is never called on
                    ' DBNull.
                    If IsDBNull(RS("DataCriacao")) Then
                        Linhas.Item("DataCriacao") = ""
                    Else
                        ' The style-102 text from the query is converted back to a date with CDate
                        ' and then reformatted as dd/MM/yyyy.
                        Linhas.Item("DataCriacao") = Format(CDate(RS("DataCriacao")), "dd/MM/yyyy")
                    End If
                End If

                DataSet.Tables("TabProdutos").Rows.Add(Linhas)

            End While
            ' The reader is closed before binding, because the connection cannot run another
            ' command while a reader is open on it.
            RS.Close()
            ' The grid is bound to the whole DataSet, and DataMember selects which table it shows.
            DataGridView1.DataSource = DataSet
            DataGridView1.DataMember = "TabProdutos"
        Catch ex As OleDbException
            MsgBox("Mensagem do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            ' Closing in Finally releases the connection on every path and lets the next call
            ' reassign its connection string.
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Sub

End Class
