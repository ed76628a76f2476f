' Checks an imported grid of product tax-rule rows against a fixed column template before the rows
' are accepted. CriarEstruturaTabela builds an in-memory DataTable whose column names and
' MaxLength values serve as that template. ValidaImportacao first requires every template column
' to be present in the grid, then checks each row: cell lengths against the template, the
' cnpjcpfMandatorio value through Funcoes.ValidaCNPJ_CPF, and a non-blank Produto. Each row's
' problems are written into an InconsitImp column added to the grid. The constructor stores three
' connection strings and attaches cmd to the DB connection object.
Imports System.Data
Imports System.Data.OleDb
Imports System.Math
Imports System.Windows.Forms
Imports MideFen.TORROREXMonitorFuncoes
Public Class RegrasFiscaisClasssificacaoProdutosSimplficado
    ''' <summary>
    ''' Provides ValidaCNPJ_CPF, which is called for every non-blank cnpjcpfMandatorio cell other
    ''' than the fourteen-nines value.
    ''' </summary>
    Dim Funcoes As New TORROREXMonitorFuncoes
    Dim DB As New OleDbConnection
    Dim cmd As New OleDbCommand
    Dim objTran As OleDbTransaction
    ''' <summary>
    ''' Holds the template table built by CriarEstruturaTabela; ValidaImportacao reads it as
    ''' Tables(0).
    ''' </summary>
    Dim DataSet As New DataSet
    Dim dtAdapter As New OleDbDataAdapter
    Dim RS As OleDbDataReader
    Dim SQL As String
    Public MySettingsUsuarioLogin As String = ""
    Public IndAtiv As String = ""

    Dim ConnectionStringSPED As String = ""
    Dim ConnectionStringCENTRALIZADOR As String = ""
    Dim ConnectionStringMYGASGER As String = ""

    ''' <summary>
    ''' Only stores the connection strings and links cmd to DB; the connection is not opened here.
    ''' </summary>
    Public Sub New(ByVal _ConnectionStringMYGASGER As String, ByVal _ConnectionStringCENTRALIZADOR As String, ByVal _ConnectionStringSPED As String)

        ConnectionStringSPED = _ConnectionStringSPED
        ConnectionStringCENTRALIZADOR = _ConnectionStringCENTRALIZADOR
        ConnectionStringMYGASGER = _ConnectionStringMYGASGER
        cmd.Connection = DB
    End Sub
    ''' <summary>
    ''' MaxLength is used only as a limit that ValidaImportacao compares against; the grid itself
    ''' does not enforce it. Passing True also adds Apelido, CB and Descricao, so those three would
    ''' then become required import columns with their own length limits.
    ''' </summary>
    Private Sub CriarEstruturaTabela(ByVal IncluirCBeDescricao As Boolean)
        ' Clearing first lets the method run on every validation without adding a second table
        ' with the same name, which the DataTableCollection would reject.
        DataSet.Tables.Clear()
        Dim TabProdutos As New DataTable("TabProdutos")
        TabProdutos.Columns.Add("cnpjcpfMandatorio").MaxLength = 14
        TabProdutos.Columns.Add("Produto").MaxLength = 25

        If IncluirCBeDescricao Then
            TabProdutos.Columns.Add("Apelido").MaxLength = 14
            TabProdutos.Columns.Add("CB").MaxLength = 14
            TabProdutos.Columns.Add("Descricao").MaxLength = 100
        End If

        TabProdutos.Columns.Add("UF").MaxLength = 2
        TabProdutos.Columns.Add("VigenciaInicio").MaxLength = 10
        TabProdutos.Columns.Add("VigenciaFinal").MaxLength = 10
        TabProdutos.Columns.Add("CreditoOutorgado").MaxLength = 5
        TabProdutos.Columns.Add("CSTInd").MaxLength = 2
        TabProdutos.Columns.Add("ICMSAliqOpeInt").MaxLength = 5
        TabProdutos.Columns.Add("ICMSAliqOpeIntFCP").MaxLength = 5
        TabProdutos.Columns.Add("ICMSReducOpeInt").MaxLength = 5
        TabProdutos.Columns.Add("ICMSAliqFinalOpeInt").MaxLength = 5
        TabProdutos.Columns.Add("IVAOpeInt").MaxLength = 6
        TabProdutos.Columns.Add("ICMSValorPautaOpeInt").MaxLength = 12
        TabProdutos.Columns.Add("LeiICMSOpetInt").MaxLength = 250
        TabProdutos.Columns.Add("IVAAjustado").MaxLength = 6
        TabProdutos.Columns.Add("IVAAjustadoImp").MaxLength = 6
        TabProdutos.Columns.Add("Artigo").MaxLength = 6
        TabProdutos.Columns.Add("LeiICMSOpetIntFCP").MaxLength = 250
        TabProdutos.Columns.Add("CSTBenefEspEntradaInd").MaxLength = 2
        TabProdutos.Columns.Add("AliqBenefEspEntradaInd").MaxLength = 5
        TabProdutos.Columns.Add("LeiBenefEspEntradaInd").MaxLength = 250
        TabProdutos.Columns.Add("CSTVar").MaxLength = 2
        TabProdutos.Columns.Add("ICMSAliqOpeIntVar").MaxLength = 5
        TabProdutos.Columns.Add("ICMSAliqOpeIntFCPVar").MaxLength = 5
        TabProdutos.Columns.Add("ICMSReducOpeIntVar").MaxLength = 5
        TabProdutos.Columns.Add("ICMSAliqFinalOpeIntVar").MaxLength = 5
        TabProdutos.Columns.Add("IVAOpeIntVar").MaxLength = 6
        TabProdutos.Columns.Add("ICMSValorPautaOpeIntVar").MaxLength = 12
        TabProdutos.Columns.Add("LeiICMSOpetIntVar").MaxLength = 250
        TabProdutos.Columns.Add("IVAAjustadoVar").MaxLength = 6
        TabProdutos.Columns.Add("IVAAjustadoImpVar").MaxLength = 6
        TabProdutos.Columns.Add("ArtigoVar").MaxLength = 6
        TabProdutos.Columns.Add("LeiICMSOpetIntFCPVar").MaxLength = 250
        TabProdutos.Columns.Add("CST").MaxLength = 2
        TabProdutos.Columns.Add("ICMSAliqOpeIntAtc").MaxLength = 5
        TabProdutos.Columns.Add("ICMSAliqOpeIntFCPAtc").MaxLength = 5
        TabProdutos.Columns.Add("ICMSReducOpeIntAtc").MaxLength = 5
        TabProdutos.Columns.Add("ICMSAliqFinalOpeIntAtc").MaxLength = 5
        TabProdutos.Columns.Add("IVAOpeIntAtc").MaxLength = 6
        TabProdutos.Columns.Add("ICMSValorPautaOpeIntAtc").MaxLength = 12
        TabProdutos.Columns.Add("LeiICMSOpetIntAtc").MaxLength = 250
        TabProdutos.Columns.Add("IVAAjustadoAtc").MaxLength = 6
        TabProdutos.Columns.Add("IVAAjustadoImpAtc").MaxLength = 6
        TabProdutos.Columns.Add("ArtigoAtc").MaxLength = 6
        TabProdutos.Columns.Add("LeiICMSOpetIntFCPAtc").MaxLength = 250
        TabProdutos.Columns.Add("CSTBenefEspEntradaAtc").MaxLength = 2
        TabProdutos.Columns.Add("AliqBenefEspEntradaAtc").MaxLength = 5
        TabProdutos.Columns.Add("LeiBenefEspEntradaAtc").MaxLength = 250
        TabProdutos.Columns.Add("SaidaCSTInterEst").MaxLength = 2
        TabProdutos.Columns.Add("CSTBenefEspSaidaInterEst").MaxLength = 2
        TabProdutos.Columns.Add("ICMSReducOpeInterEst").MaxLength = 5
        TabProdutos.Columns.Add("ICMSAliqOpeInterEst").MaxLength = 5
        TabProdutos.Columns.Add("AliqBenefEspSaidaInterEst").MaxLength = 5
        TabProdutos.Columns.Add("LeiBenefEspSaidaInterEst").MaxLength = 250
        TabProdutos.Columns.Add("LeiICMSOpeInterEst").MaxLength = 250
        TabProdutos.Columns.Add("ICMSReducOpeInterAliq1").MaxLength = 5
        TabProdutos.Columns.Add("ICMSReducOpeInterReduc1").MaxLength = 5
        TabProdutos.Columns.Add("ICMSReducOpeInterAliq2").MaxLength = 5
        TabProdutos.Columns.Add("ICMSReducOpeInterReduc2").MaxLength = 5
        TabProdutos.Columns.Add("ICMSReducOpeInterAliq3").MaxLength = 5
        TabProdutos.Columns.Add("ICMSReducOpeInterReduc3").MaxLength = 5
        TabProdutos.Columns.Add("ICMSReducOpeInterAliq4").MaxLength = 5
        TabProdutos.Columns.Add("ICMSReducOpeInterReduc4").MaxLength = 5
        TabProdutos.Columns.Add("ICMSReducOpeInterAliq5").MaxLength = 5
        TabProdutos.Columns.Add("ICMSReducOpeInterReduc5").MaxLength = 5
        TabProdutos.Columns.Add("ICMSReducOpeInterAliq6").MaxLength = 5
        TabProdutos.Columns.Add("ICMSReducOpeInterReduc6").MaxLength = 5
        TabProdutos.Columns.Add("ICMSAliqConfaz").MaxLength = 5
        TabProdutos.Columns.Add("IVAConfaz").MaxLength = 6
        TabProdutos.Columns.Add("LeiICMSConfaz").MaxLength = 250
        TabProdutos.Columns.Add("SaidaCST").MaxLength = 2
        TabProdutos.Columns.Add("SaidaCSTECF").MaxLength = 2
        TabProdutos.Columns.Add("CEST").MaxLength = 9
        TabProdutos.Columns.Add("SaidaICMSAliq").MaxLength = 5
        TabProdutos.Columns.Add("SaidaICMSAliqFCP").MaxLength = 5
        TabProdutos.Columns.Add("SaidaICMSAliqReducao").MaxLength = 5
        TabProdutos.Columns.Add("SaidaICMSAliqECF").MaxLength = 5
        TabProdutos.Columns.Add("SaidaLeiICMSFCP").MaxLength = 250
        TabProdutos.Columns.Add("SaidaLeiICMS").MaxLength = 250
        DataSet.Tables.Add(TabProdutos)
    End Sub
    ''' <summary>
    ''' The grid is modified in place, because an InconsitImp column may be appended and then filled
    ''' for every row. Returns False on any structural or row error.
    ''' </summary>
    Public Function ValidaImportacao(ByRef DataGridView1 As DataGridView, ByVal IndAtiv As String, ByVal RegimeTributario As String) As Boolean
        Dim Valido As Boolean = True

        ' Passing False leaves Apelido, CB and Descricao out of the template. The grid may still
        ' contain them, but they are neither required nor length-checked.
        CriarEstruturaTabela(False)

        Dim Impossibilidade As String = ""
        'VALIDA A ESTRUTURA
        For i = 0 To DataSet.Tables(0).Columns.Count - 1
            Dim Achou As Boolean = False
            For J = 0 To DataGridView1.Columns.Count - 1
                If DataGridView1.Columns(J).Name.ToUpper = DataSet.Tables(0).Columns(i).ColumnName.ToUpper Then
                    Achou = True
                    Exit For
                End If
            Next
            If Not Achou Then Impossibilidade += vbNewLine + DataSet.Tables(0).Columns(i).ColumnName + " -> não presente na importação"

        Next
        ' The Integer length is converted implicitly to Boolean, so any nonzero length counts as
        ' True.
        If Impossibilidade.Trim.Length Then
            MsgBox("Erro na Estrutura: " + Impossibilidade)
            Valido = False
        Else
            'VALIDA OS DADOS

            If DataGridView1.Columns(DataGridView1.Columns.Count - 1).Name <> "InconsitImp" Then DataGridView1.Columns.Add("InconsitImp", "Inconsistência")

            ' The InconsitImp column was added above only when it was not already the last column,
            ' so running the validation again reuses the same column.
            For i = 0 To DataGridView1.Rows.Count - 1
                Impossibilidade = ""
                ' The loop stops at Count - 2 so that the last column, InconsitImp, is not
                ' validated as data.
                For J = 0 To DataGridView1.Rows(i).Cells.Count - 2
                    Dim Conteudo As String = DataGridView1.Rows(i).Cells(J).Value.ToString.Trim
                    For K = 0 To DataSet.Tables(0).Columns.Count - 1
                        If DataSet.Tables(0).Columns(K).ColumnName.ToUpper = DataGridView1.Columns(J).Name.ToUpper Then
                            ' Only grid columns that appear in the template are length-checked.
                            ' For example, a 30-character Produto exceeds its limit of 25 and
                            ' produces "Conteúdo em [Produto] Maior que 25 caracteres".
                            If Conteudo.Length > DataSet.Tables(0).Columns(K).MaxLength Then
                                Impossibilidade += vbNewLine + "Conteúdo em [" + DataGridView1.Columns(J).Name + "] Maior que " & DataSet.Tables(0).Columns(K).MaxLength & " caracteres"
                            End If
                            Exit For
                        End If
                    Next
                    If DataGridView1.Columns(J).Name.ToUpper = "cnpjcpfMandatorio".ToUpper Then
                        ' A blank value and the literal fourteen-nines value are both accepted
                        ' without calling the validator. Every other value must pass
                        ' ValidaCNPJ_CPF.
                        If Not Conteudo.Trim.Length = 0 And Not Conteudo.Trim = "99999999999999" Then
                            If Not Funcoes.ValidaCNPJ_CPF(Trim(Conteudo)) Then
                                Impossibilidade += vbNewLine + "Conteúdo em [" + DataGridView1.Columns(J).Name + "] Inválido "
                            End If
                        End If
                    End If
                    ' Produto is the only column that must not be blank.
                    If DataGridView1.Columns(J).Name.ToUpper = "Produto".ToUpper Then
                        If Conteudo.Trim.Length = 0 Then
                            Impossibilidade += vbNewLine + "Conteúdo em [" + DataGridView1.Columns(J).Name + "] Inválido "
                        End If
                    End If

                Next
                ' Each message starts with a newline, so Trim removes the leading one. A row that
                ' passes has its cell cleared, so stale messages from an earlier run do not
                ' remain.
                If Impossibilidade.Trim.Length > 0 Then
                    DataGridView1.Rows(i).Cells("InconsitImp").Value = Impossibilidade.Trim
                    Valido = False
                Else
                    DataGridView1.Rows(i).Cells("InconsitImp").Value = ""
                End If
            Next
        End If
        ' The result is True only when the structure check found no missing columns and every row
        ' passed. When columns are missing, the row checks are skipped entirely and only the
        ' message box is shown.
        Return Valido
    End Function
End Class
