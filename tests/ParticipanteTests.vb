Imports System.Reflection
Imports System.Windows.Forms
Imports MideFen

' The participant register created as frmMenu's "Participantes" item creates it. Its Load starts
' with a database call that Mono's OleDb can't make, so the screen is not shown here.
Public Class ParticipanteTests

    Private Shared Function Cria() As frmTORROREXParticipante
        Dim Tela As New frmTORROREXParticipante
        Tela.MySettingsConnectionStringMYGASGER = "Provider=SQLOLEDB.1;Data Source=localhost"
        Tela.MySettingsConnectionStringCENTRALIZADOR = "Provider=SQLOLEDB.1;Data Source=localhost"
        Tela.MySettingsUsuarioLogin = "usuario"
        Tela.EstaServidorHistorico = "N"
        Tela.CaixaEntrada = "12345678000190"
        Tela.ConnectionStringSPED = "Provider=SQLOLEDB.1;Data Source=localhost"
        Return Tela
    End Function

    ' The listing selects Participante's columns; the test fills the grid as the listing would.
    ' Choosing the second row puts it in the fields and frees the tabs that Load disables.
    <Fact>
    Public Sub EscolherParticipanteDaLista_PreencheCamposELiberaAbas()
        Using Tela = Cria()
            Dim Campo = Function(Nome As String) Tela.Controls.Find(Nome, True)(0)
            Campo("TabControl1").Enabled = False
            Dim Tabela As New System.Data.DataTable
            For Each Coluna In {"CnpjCpf", "RazaoSocial", "Endereco", "Nro", "Complemento", "Bairro", "CodigoCidade", "Cidade", "CodigoPais", "Pais", "CEP", "UF",
                                "Telefone", "email", "IE", "InscricaoMunicipal", "Suframa", "DataInclusao", "Ativ39ICMS", "RegimePISCOFINS", "ConsiderarDesconto",
                                "ConsiderarFreteSegDespesas", "RegimeTributario", "ALIQ_SN", "ContaContabil", "CodigoServico", "CodigoServicoSP", "tpServicoREINF",
                                "FlagPossuiBenef", "FlagPossuiBenef44989", "FlagPossuiBenef38398", "FlagIgnorarConvenio34", "FlagNaoPossuiReduc", "FlagNaoPossuiReducST",
                                "FlagCaixaEntradaNaoPossuiReduc", "FlagListaBranca", "SIMEI", "CPRB", "DataInicioCPRB", "DataFIMCPRB", "CPFProdutorRural",
                                "OptanteSimplesSublimiteReceitaBruta", "TermoDeAcordo", "ProdutorRuralRecolhimentoFunrural", "DeduzirICMSdePisConfinsParticipante",
                                "UltimaOrigemInformacao", "FlagPossuiBenef36453_04", "FlagPossuiBenef47437_20", "FlagPossuiBenef35418_04", "CPOM", "DataHoraCPOM"}
                Tabela.Columns.Add(Coluna)
            Next
            Tabela.Rows.Add("11111111000111", "PRIMEIRO LTDA", "RUA A")
            Dim Linha = Tabela.Rows.Add("98765432000155", "SEGUNDO LTDA ", "RUA B")
            Linha("FlagNaoPossuiReduc") = "S"
            Linha("CPOM") = "N"
            Dim Grade As DataGridView = Campo("dtgDados")
            Grade.DataSource = Tabela
            Grade.CurrentCell = Grade.Rows(1).Cells(0)

            Assert.Equal("98765432000155", Campo("txtCnpjCpf").Text)
            Assert.Equal("SEGUNDO LTDA", Campo("txtRazaoSocial").Text)
            Assert.Equal("RUA B", Campo("txtEndereco").Text)
            Assert.True(CType(Campo("chkNaoPossuiReduc"), CheckBox).Checked)
            Assert.False(CType(Campo("ckbCPOM"), CheckBox).Checked)
            Assert.True(Campo("TabControl1").Enabled)
        End Using
    End Sub

    ' What the CPOM import hands GravaImportacaoCPOM: its reading step takes the chosen file's
    ' CNPJs, one a line, blank lines left out.
    <Fact>
    Public Sub ImportacaoCPOM_LeOsCNPJsDoArquivo()
        Dim Arquivo As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & "-cpom.txt")
        File.WriteAllLines(Arquivo, {"12345678000190", "", " 98765432000155 "})
        Try
            Using Tela = Cria()
                Dim Lista = GetType(frmTORROREXParticipante).GetMethod("LeArquivoCPOM", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Tela, {Arquivo})
                Assert.Equal({"12345678000190", "98765432000155"}, Lista)
            End Using
        Finally
            File.Delete(Arquivo)
        End Try
    End Sub

End Class
