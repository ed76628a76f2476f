Imports System.Data.OleDb
Imports System.Windows.Forms

''' <summary>
''' Federal taxes (IPI, PIS/COFINS) of a product per validity in the ProdutosFederal table, for the
''' "Impostos Federais" choice of frmImpExp; the federal sibling of ProdutosSefaz. A row is keyed by
''' cnpjcpfMandatorio, Produto, VigenciaInicio and IndAtivProd, as the product screen saves it.
''' </summary>
Public Class ProdutosFederal

    ''' <summary>
    ''' Provides the CNPJ/CPF check used in ValidaImportacao and MyVal, which GravaImportacao
    ''' applies to the text of each N column before writing it.
    ''' </summary>
    Private Funcoes As New MideFen.TORROREXMonitorFuncoes
    ''' <summary>
    ''' One connection and one command serve every method. Each method points DB at the SPED
    ''' connection string, opens it if it is closed, and closes it in its Finally block.
    ''' </summary>
    Private DB As New OleDbConnection
    Private cmd As New OleDbCommand
    Private DataSet As New DataSet
    Private RS As OleDbDataReader
    Private SQL As String

    Public MySettingsUsuarioLogin As String = ""
    ''' <summary>
    ''' GravaImportacao puts this field into each row's key. ValidaImportacao and PopulaGridImpExp
    ''' take their own IndAtiv parameter, which hides this field, so the caller must set it to the
    ''' activity the grid was loaded for before saving.
    ''' </summary>
    Public IndAtiv As String = ""

    Dim ConnectionStringSPED As String = ""
    Dim ConnectionStringCENTRALIZADOR As String = ""
    Dim ConnectionStringMYGASGER As String = ""

    ' The table's columns after the key, as Produtos writes them: name=length, then D for a date
    ' and N for a decimal column.
    Private Shared ReadOnly Colunas() As String = {"VigenciaFinal=10=D", "CSTIpi=2", "IPI=8=N", "cEnq=3",
        "ValorIPIPauta=12=N", "IndicadorApuracaoIPI=1", "LeiIPI=30", "CSTPis=2", "CSTPisSaida=2",
        "LRealPISAliq=8=N", "LRealPISAliqSaida=8=N", "LRealPISValor=12=N", "LRealPISMonofasico=12=N",
        "LPresPISAliq=8=N", "LPresPISValor=12=N", "LPresPISMonofasico=12=N", "LeiPIS=30", "NatRecPIS=3",
        "NatRecPIS0=3", "CSTCofins=2", "CSTCofinsSaida=2", "LRealCOFINSAliq=8=N", "LRealCOFINSAliqSaida=8=N",
        "LRealCOFINSValor=12=N", "LRealCOFINSMonofasico=12=N", "LPresCOFINSAliq=8=N", "LPresCOFINSValor=12=N",
        "LPresCOFINSMonofasico=12=N", "LeiCOFINS=30", "NatRecCOFINS=3", "NatRecCOFINS0=3", "UnidPISCofins=6",
        "ICMSPauta=8=N", "ValorICMSPauta=12=N", "LeiICMSPauta=30", "CSTPisLP=2", "CSTPisSaidaLP=2",
        "CSTCofinsLP=2", "CSTCofinsSaidaLP=2"}

    Public Sub New(ByVal _ConnectionStringMYGASGER As String,
                   ByVal _ConnectionStringCENTRALIZADOR As String,
                   ByVal _ConnectionStringSPED As String)
        ConnectionStringSPED = _ConnectionStringSPED
        ConnectionStringCENTRALIZADOR = _ConnectionStringCENTRALIZADOR
        ConnectionStringMYGASGER = _ConnectionStringMYGASGER
        ' Binding once is enough because DB is never replaced. Closing DB in every Finally lets
        ' the next method set ConnectionString, which OleDbConnection accepts only while the
        ' connection is closed.
        cmd.Connection = DB
    End Sub

    ''' <summary>
    ''' Builds the schema the grid must match: the key columns, then CB and Descricao if asked for,
    ''' then one column per Colunas entry, in that order. Every column is text, with a MaxLength.
    ''' </summary>
    Private Sub CriarEstruturaTabela(ByVal IncluirCBeDescricao As Boolean)
        DataSet.Tables.Clear()
        Dim tableProdutos As New DataTable("TabProdutosFederal")
        tableProdutos.Columns.Add("cnpjcpfMandatorio").MaxLength = 14
        tableProdutos.Columns.Add("Produto").MaxLength = 25
        If IncluirCBeDescricao Then
            tableProdutos.Columns.Add("CB").MaxLength = 14
            tableProdutos.Columns.Add("Descricao").MaxLength = 100
        End If
        tableProdutos.Columns.Add("VigenciaInicio").MaxLength = 10
        For Each Coluna As String In Colunas
            ' "IPI=8=N" splits into {"IPI","8","N"}, giving a column IPI with MaxLength 8. The D/N
            ' marker is not used here, so VigenciaFinal is limited to 10 characters like any text
            ' column.
            tableProdutos.Columns.Add(Coluna.Split("="c)(0)).MaxLength = CInt(Coluna.Split("="c)(1))
        Next
        DataSet.Tables.Add(tableProdutos)
    End Sub

    ''' <summary>
    ''' False when a column of the table is missing from the grid (then no row is checked) or when a
    ''' row has a value longer than its column, an invalid cnpjcpfMandatorio or an empty Produto;
    ''' each row's faults go into its InconsitImp cell.
    ''' </summary>
    Public Function ValidaImportacao(ByRef DataGridView1 As DataGridView,
                                     ByVal IndAtiv As String,
                                     ByVal RegimeTributario As String) As Boolean
        ' Built without CB and Descricao, so the grid is not required to have those columns.
        CriarEstruturaTabela(IncluirCBeDescricao:=False)
        Return ValidaGradeImportacao(DataGridView1, DataSet.Tables(0),
            Function(Nome As String, Conteudo As String) As String
                ' ValidaCNPJ_CPF is called only when the first three tests hold, because AndAlso
                ' short-circuits the And chain to its left. An empty value, or the all-9 literal
                ' the template writes, passes without that check.
                If Nome.ToUpper = "CNPJCPFMANDATORIO" And Not Conteudo.Length = 0 And Not Conteudo = "99999999999999" AndAlso Not Funcoes.ValidaCNPJ_CPF(Conteudo) Then Return vbNewLine & "Conteúdo em [" & Nome & "] Inválido "
                If Nome.ToUpper = "PRODUTO" And Conteudo.Length = 0 Then Return vbNewLine & "Conteúdo em [" & Nome & "] Inválido "
                Return ""
            End Function)
    End Function

    ''' <summary>
    ''' Template: one sample row. Otherwise every product (filtered by description range, NCM,
    ''' active only, with or without federal taxes) with its ProdutosFederal rows of this activity.
    ''' </summary>
    Public Sub PopulaGridImpExp(ByRef DataGridView1 As DataGridView,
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

        ' The same flag adds p.CB and p.Descricao to the query. This keeps the table and the
        ' SELECT in step, since the reader loop looks up every table column by name.
        CriarEstruturaTabela(IncluirCBeDescricao)
        Dim Tabela As DataTable = DataSet.Tables("TabProdutosFederal")
        Try
            DataGridView1.Columns.Clear()
            If Modalidade = "Template" Then
                Dim drow As DataRow = Tabela.NewRow
                For Each Coluna As String In Colunas
                    ' Only N columns get "0,00". Apart from the key and the two dates set below,
                    ' the rest of the sample row stays DBNull and shows empty.
                    If Coluna.EndsWith("=N") Then drow(Coluna.Split("="c)(0)) = "0,00"
                Next
                drow("cnpjcpfMandatorio") = "99999999999999"
                drow("Produto") = "1234567890"
                drow("VigenciaInicio") = "2010.01.01"
                drow("VigenciaFinal") = "2010.12.31"
                Tabela.Rows.Add(drow)
            Else
                DB.ConnectionString = ConnectionStringSPED
                If DB.State = ConnectionState.Closed Then DB.Open()
                ' Cleared because cmd is shared. The parameters below are added in the order their
                ' placeholders appear in the text, since OLE DB binds "?" by position.
                cmd.Parameters.Clear()

                SQL = "SELECT p.cnpjcpfMandatorio, p.Produto,"
                If IncluirCBeDescricao Then SQL = SQL & " p.CB, p.Descricao,"
                ' Style 102 gives yyyy.mm.dd text. The "name = expression" form gives these
                ' columns the names the reader loop asks for.
                SQL = SQL & " VigenciaInicio = convert(char(10),f.VigenciaInicio ,102),"
                SQL = SQL & " VigenciaFinal = convert(char(10),f.VigenciaFinal ,102)"
                ' D entries are skipped because VigenciaFinal is already selected in its formatted
                ' form. For example, "IPI=8=N" adds ", f.IPI".
                For Each Coluna As String In Colunas
                    If Not Coluna.EndsWith("=D") Then SQL = SQL & ", f." & Coluna.Split("="c)(0)
                Next
                SQL = SQL & " from Produtos p (nolock)"
                ' The LEFT JOIN keeps products that have no federal row, with every f column NULL.
                ' A product with several validities yields one result row per validity.
                SQL = SQL & " LEFT JOIN ProdutosFederal f (nolock)"
                SQL = SQL & " ON (f.cnpjcpfMandatorio = p.cnpjcpfMandatorio and f.Produto = p.Produto and f.IndAtivProd = ?)"
                ' The activity test sits in the ON clause, not in WHERE. Rows of other activities
                ' therefore never remove a product from the result; they only leave its f columns
                ' NULL.
                cmd.Parameters.AddWithValue("@IndAtivProd", IndAtiv)
                SQL = SQL & " where 1 = 1"
                If Not LikeInicio.Trim.Length = 0 Then
                    SQL = SQL & " AND p.Descricao LIKE ?"
                    ' Equal bounds match a prefix: "CAF" and "CAF" give "CAF%". Different bounds
                    ' match by first letter: "Arroz" and "Milho" give "[A-M]%".
                    cmd.Parameters.AddWithValue("@Descricao", IIf(LikeInicio = LikeFinal, LikeInicio & "%", "[" & Mid(LikeInicio, 1, 1) & "-" & Mid(LikeFinal, 1, 1) & "]%"))
                End If
                If SomenteAtivos Then SQL = SQL & " and isnull(p.Desativado, 'N') = 'N'"
                If Not CapituloNCM.Trim.Length = 0 Then
                    SQL = SQL & " AND p.capitulo = ?"
                    ' Only the first four characters of the chapter and item are used. The item
                    ' filter applies only when a chapter is given.
                    cmd.Parameters.AddWithValue("@capitulo", Mid(CapituloNCM, 1, 4))
                    If Not ItemNCM.Trim.Length = 0 Then
                        SQL = SQL & " AND p.item = ?"
                        cmd.Parameters.AddWithValue("@item", Mid(ItemNCM, 1, 4))
                    End If
                End If
                ' Both flags, or neither, add no filter. FiltroImpostosCom alone drops products
                ' lacking a row for this activity, and FiltroImpostosSem alone keeps only those
                ' products, because f.Produto is NULL exactly when the join found nothing.
                If Not (FiltroImpostosCom And FiltroImpostosSem) Then
                    If FiltroImpostosCom Then
                        SQL = SQL & " and f.Produto is not null"
                    ElseIf FiltroImpostosSem Then
                        SQL = SQL & " and f.Produto is null"
                    End If
                End If

                cmd.CommandText = SQL
                RS = cmd.ExecuteReader
                Do While RS.Read
                    Dim drow As DataRow = Tabela.NewRow
                    ' A table column missing from the SELECT would make RS(name) throw. NULLs from
                    ' the join become "" through ToString.
                    For Each Coluna As DataColumn In Tabela.Columns
                        drow(Coluna.ColumnName) = RS(Coluna.ColumnName).ToString.Trim
                    Next
                    Tabela.Rows.Add(drow)
                Loop
                RS.Close()
            End If

            DataGridView1.DataSource = DataSet
            DataGridView1.DataMember = "TabProdutosFederal"

        Catch myerror As OleDbException
            MsgBox("Mensagem do Banco de Dados: " & myerror.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            cmd.Parameters.Clear()
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Writes each grid row into ProdutosFederal for this activity: inserted when its key is new,
    ''' otherwise its other columns are updated. False after the error message.
    ''' </summary>
    Public Function GravaImportacao(ByRef DataGridView1 As DataGridView,
                                    ByRef ProgressBar1 As ToolStripProgressBar,
                                    ByRef lblUltimoRegistro As ToolStripStatusLabel,
                                    ByVal Origem As String,
                                    ByVal AtualizarCompleto As Boolean) As Boolean
        ' Stays False unless every row is written. No transaction wraps the loop, so rows written
        ' before a failure remain in the table.
        Dim Retorno As Boolean = False
        Try
            DB.ConnectionString = ConnectionStringSPED
            If DB.State = ConnectionState.Closed Then DB.Open()
            ProgressBar1.Minimum = 0
            ProgressBar1.Value = 0
            ProgressBar1.Maximum = DataGridView1.Rows.Count
            ProgressBar1.Visible = True
            lblUltimoRegistro.Visible = True

            For linha As Integer = 0 To DataGridView1.Rows.Count - 1
                Dim Celulas As DataGridViewCellCollection = DataGridView1.Rows(linha).Cells
                ' VigenciaInicio is parsed with CDate and sent as yyyy/MM/dd text. An empty or
                ' unparsable value throws, and the Catch ends the loop at that row.
                Dim Chave() As Object = {Celulas("cnpjcpfMandatorio").Value.ToString.Trim, Celulas("Produto").Value.ToString.Trim,
                                         Format(CDate(Celulas("VigenciaInicio").Value.ToString.Trim), "yyyy/MM/dd"), IndAtiv}
                ' Shared by the existence check and the update, so both match the same four key
                ' columns in the order of Chave.
                Const Onde As String = " where cnpjcpfMandatorio = ? and Produto = ? and VigenciaInicio = ? and IndAtivProd = ?"

                cmd.Parameters.Clear()
                cmd.CommandText = "select 1 from ProdutosFederal (nolock)" & Onde
                For Each Valor As Object In Chave
                    ' Produces the names @p0, @p1 and so on. They only need to be unique, since
                    ' binding follows the order in which parameters are added.
                    cmd.Parameters.AddWithValue("@p" & cmd.Parameters.Count, Valor)
                Next
                RS = cmd.ExecuteReader
                Dim Existe As Boolean = RS.Read
                RS.Close()

                Dim Nomes As String = ""
                Dim Valores As New List(Of Object)
                ' Nomes and Valores are built in the same Colunas order, which both statements
                ' below rely on. Every Colunas name must be a grid column, or Celulas(name)
                ' throws.
                For Each Coluna As String In Colunas
                    Dim Parte() As String = Coluna.Split("="c)
                    Dim Conteudo As String = Celulas(Parte(0)).Value.ToString.Trim
                    Nomes = Nomes & IIf(Nomes = "", "", ",") & Parte(0)
                    If Coluna.EndsWith("=D") Then
                        Valores.Add(Format(CDate(Conteudo), "yyyy/MM/dd"))
                    ElseIf Coluna.EndsWith("=N") Then
                        Valores.Add(Funcoes.MyVal(Conteudo))
                    Else
                        Valores.Add(Conteudo)
                    End If
                Next

                cmd.Parameters.Clear()
                If Not Existe Then
                    ' With two Colunas entries, New String gives five commas, which become
                    ' ",?,?,?,?,?". Together with the leading "?", that makes six placeholders:
                    ' four for the key and two for the columns. The key values are therefore
                    ' placed first.
                    SQL = "insert into ProdutosFederal (cnpjcpfMandatorio,Produto,VigenciaInicio,IndAtivProd," & Nomes & ") VALUES (?" & New String(","c, Colunas.Length + 3).Replace(",", ",?") & ")"
                    Valores.InsertRange(0, Chave)
                Else
                    ' "A,B,C" becomes "A = ?,B = ?,C", and the appended " = ?" completes the last
                    ' pair. The key values are added after the column values because Onde's
                    ' placeholders follow the SET list.
                    SQL = "update ProdutosFederal set " & Nomes.Replace(",", " = ?,") & " = ?" & Onde
                    Valores.AddRange(Chave)
                End If
                For Each Valor As Object In Valores
                    cmd.Parameters.AddWithValue("@p" & cmd.Parameters.Count, Valor)
                Next
                cmd.CommandText = SQL
                cmd.ExecuteNonQuery()

                ProgressBar1.Value = ProgressBar1.Value + 1
                lblUltimoRegistro.Text = "Ultimo Produto: " & Celulas("Produto").Value & "  - Linha: " & Str(linha)
                ' Lets the form repaint the progress bar and label between rows.
                System.Windows.Forms.Application.DoEvents()
            Next
            Retorno = True

        Catch myerror As OleDbException
            MsgBox("Mensagem do Banco de Dados: " & myerror.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            cmd.Parameters.Clear()
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
        Return Retorno
    End Function

End Class
