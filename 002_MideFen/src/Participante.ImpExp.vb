Imports System.Data.OleDb
Imports System.Windows.Forms

Partial Public Class Participante

    ' The sheet columns GravaImportacao reads, with their lengths (the participant screen's limits;
    ' flags hold S/N and Atividade the one-letter Ativ39ICMS code).
    Private Shared ReadOnly ColunasImpExp() As String = {"CnpjCpf=14", "RazaoSocial=100", "Endereco=50", "Nro=10",
        "Complemento=30", "Bairro=30", "CodigoCidade=7", "Cidade=30", "CodigoPais=4", "Pais=50", "CEP=8", "UF=2",
        "Telefone=14", "email=60", "IE=14", "Suframa=9", "Atividade=1", "RegimePISCOFINS=1", "ConsiderarDesconto=1",
        "ConsiderarFreteSegDespesas=1", "RegimeTributario=1", "ALIQ_SN=6", "ContaContabil=20", "CodigoServico=20",
        "CodigoServicoSP=20", "tpServicoREINF=9", "FlagPossuiBenef=1", "FlagPossuiBenef44989=1", "FlagPossuiBenef38398=1",
        "FlagIgnorarConvenio34=1", "FlagNaoPossuiReduc=1", "FlagNaoPossuiReducST=1", "FlagCaixaEntradaNaoPossuiReduc=1",
        "FlagListaBranca=1", "SIMEI=1", "OptanteSimplesSublimiteReceitaBruta=1", "TermoDeAcordo=1",
        "ProdutorRuralRecolhimentoFunrural=1", "DeduzirICMSdePisConfinsParticipante=1"}

    Private Sub CriarEstruturaTabelaImpExp()
        DataSet = New DataSet
        Dim Tabela As New DataTable("TabParticipante")
        For Each Coluna As String In ColunasImpExp
            Tabela.Columns.Add(Coluna.Split("="c)(0)).MaxLength = CInt(Coluna.Split("="c)(1))
        Next
        DataSet.Tables.Add(Tabela)
    End Sub

    ''' <summary>
    ''' Template: one row with a sample CnpjCpf. Otherwise the participants whose RazaoSocial starts
    ''' with LikeInicio (or falls in the LikeInicio-LikeFinal letter range). The screen passes True,
    ''' "" and "" after the range; no code says what they select, so they select nothing.
    ''' </summary>
    Public Sub PopulaGridImpExp(ByRef DataGridView1 As DataGridView, ByVal Modalidade As String, ByVal LikeInicio As String, ByVal LikeFinal As String,
                                ByVal Opcao As Boolean, ByVal Opcao2 As String, ByVal Opcao3 As String)
        CriarEstruturaTabelaImpExp()
        Dim Tabela As DataTable = DataSet.Tables("TabParticipante")
        Try
            DataGridView1.Columns.Clear()
            If Modalidade = "Template" Then
                Dim Linha As DataRow = Tabela.NewRow
                Linha("CnpjCpf") = "12345678000199"
                Tabela.Rows.Add(Linha)
            Else
                DB.ConnectionString = ConnectionStringSPED
                If DB.State = ConnectionState.Closed Then DB.Open()
                SQL = "select Atividade = Ativ39ICMS, *"
                SQL += " from Participante (nolock)"
                If Not LikeInicio.Trim.Length = 0 Then
                    SQL += " where RazaoSocial LIKE ?"
                    cmd.Parameters.AddWithValue("@RazaoSocial", IIf(LikeInicio = LikeFinal, LikeInicio & "%", "[" & Mid(LikeInicio, 1, 1) & "-" & Mid(LikeFinal, 1, 1) & "]%"))
                End If
                SQL += " order by RazaoSocial"
                cmd.CommandText = SQL
                RS = cmd.ExecuteReader
                While RS.Read
                    Dim Linha As DataRow = Tabela.NewRow
                    For Each Coluna As DataColumn In Tabela.Columns
                        Linha(Coluna.ColumnName) = RS(Coluna.ColumnName).ToString.Trim
                    Next
                    Tabela.Rows.Add(Linha)
                End While
                RS.Close()
            End If
            DataGridView1.DataSource = DataSet
            DataGridView1.DataMember = "TabParticipante"
        Catch ex As OleDbException
            MsgBox("Mensagem do Banco de Dados: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Catch ex As Exception
            MsgBox("Mensagem: " & ex.Message, MsgBoxStyle.Critical, "MENSAGEM DE ERRO")
        Finally
            cmd.Parameters.Clear()
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Sub

    ''' <summary>
    ''' False when a column GravaImportacao reads is missing from the grid (then no row is checked)
    ''' or when a row has a value longer than its column or an empty or invalid CnpjCpf; each row's
    ''' faults go into its InconsitImp cell.
    ''' </summary>
    Public Function ValidaImportacao(ByRef DataGridView1 As DataGridView, ByVal IndAtiv As String, ByVal RegimeTributario As String) As Boolean
        CriarEstruturaTabelaImpExp()
        Return ValidaGradeImportacao(DataGridView1, DataSet.Tables(0),
            Function(Nome As String, Conteudo As String) As String
                If Nome.ToUpper = "CNPJCPF" AndAlso (Conteudo.Length = 0 OrElse Not Funcoes.ValidaCNPJ_CPF(Conteudo)) Then Return vbNewLine & "Conteúdo em [" & Nome & "] Inválido "
                Return ""
            End Function)
    End Function

End Class
