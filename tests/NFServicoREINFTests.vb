Imports System.Windows.Forms

' frmNFServico as frmMenu opens it, with what frmMenu hands on from the inbox record.
Public Class NFServicoREINFTests

    Private Const Caixa As String = "12345678000100"

    Private Function TelaComoOMenuAbre() As MideFen.frmNFServico
        Dim frm As New MideFen.frmNFServico
        frm.CaixaEntrada = Caixa
        frm.TSPED = "N"
        frm.MySettingsEstaServidorHistorico = "N"
        frm.MySettingsPermNotaServico = "S"
        frm.InscricaoMunicipal = "1234567"
        frm.CodigoCidadeCaixaEntrada = "3509502"
        frm.CodigoGenericoNFServicoPrestado = "SERVPREST"
        frm.CodigoGenericoNFServicoContratado = "SERVCONTR"
        Return frm
    End Function

    ' Mono's folder dialog is a form of its own: this timer answers it with OK on Pasta. Started
    ' before Mensagens.Durante's timer, it ticks first in each pass, so the dialog is answered
    ' before Durante closes what is open.
    Private Function RespondePasta(ByVal Pasta As String) As Timer
        Dim Responde As New Timer With {.Interval = 200}
        AddHandler Responde.Tick, Sub()
                                      For Each Aberto As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                          Dim Dono = Aberto.GetType().GetField("owner", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)?.GetValue(Aberto)
                                          If TypeOf Dono Is FolderBrowserDialog Then
                                              CType(Dono, FolderBrowserDialog).SelectedPath = Pasta
                                              Aberto.DialogResult = DialogResult.OK
                                          End If
                                      Next
                                  End Sub
        Responde.Start()
        Return Responde
    End Function

    <Fact>
    Public Sub ImportacaoXMLGinfes_NotaPrestadaETomada_ChegaAoBancoDeDados()
        Dim Pasta As String = Path.Combine(Path.GetTempPath(), "ginfes_" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Pasta)
        Dim Nota As String = "<CompNfse><Nfse><InfNfse><Numero>{0}</Numero><DataEmissao>2024-03-15T10:00:00</DataEmissao>" &
            "<Servico><Valores><ValorServicos>100.00</ValorServicos></Valores><ItemListaServico>1.07</ItemListaServico></Servico>" &
            "<PrestadorServico><IdentificacaoPrestador><Cnpj>{1}</Cnpj></IdentificacaoPrestador></PrestadorServico>" &
            "<TomadorServico><IdentificacaoTomador><CpfCnpj><Cnpj>{2}</Cnpj></CpfCnpj></IdentificacaoTomador></TomadorServico>" &
            "</InfNfse></Nfse></CompNfse>"
        File.WriteAllText(Path.Combine(Pasta, "prestada.xml"), String.Format(Nota, "1", Caixa, "11111111000111"))
        File.WriteAllText(Path.Combine(Pasta, "tomada.xml"), String.Format(Nota, "2", "11111111000111", Caixa))
        Dim frm = TelaComoOMenuAbre()
        ' Load fills the note's lists before its first database call, which Mono stops.
        For Each Lista As ComboBox In {frm.cmbIND_OPER, frm.cmbIND_EMIT, frm.cmbCOD_SIT, frm.cmbIND_PGTO, frm.cmbCodContribuicao, frm.cmbCodCred}
            Lista.Items.AddRange(New Object() {"0", "1"})
        Next
        Dim Textos As New List(Of String)
        Dim Responde = RespondePasta(Pasta)
        Try
            Mensagens.Durante(frm, AddressOf frm.btnImportarArquivosXML.PerformClick, Textos)

            Assert.Contains(Textos, Function(t) t IsNot Nothing AndAlso t.StartsWith("Importar os XMLs de NFSe"))
            Assert.Contains(Textos, Function(t) t IsNot Nothing AndAlso t.Contains("OleDb"))
            Assert.DoesNotContain(Textos, Function(t) t IsNot Nothing AndAlso (t.Contains("inscrição municipal") Or t.Contains("Código de Serviço")))
        Finally
            Responde.Stop()
            frm.Dispose()
            Directory.Delete(Pasta, True)
        End Try
    End Sub

    <Fact>
    Public Sub ExportarServicosTomados_ArquivoDeLarguraFixa()
        Dim Pasta As String = Path.Combine(Path.GetTempPath(), "servtomados_" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Pasta)
        Dim frm = TelaComoOMenuAbre()
        frm.txtCompetencia.Value = New Date(2024, 3, 1)
        ' The listing as RFDNFS.PopulaGridNotasA100 shows it: NFServico.MontaDataSet's columns.
        Dim Notas As New DataTable("Tabela")
        For Each Coluna As String In {"IND_OPER", "COD_PART", "RazaoSocial", "endereco", "Nro", "Cod. Servico", "NUM_DOC_EXCLUIR"}
            Notas.Columns.Add(Coluna)
        Next
        Notas.Columns.Add("NUM_DOC", GetType(Long))
        Notas.Columns.Add("DT_DOC", GetType(Date))
        Notas.Columns.Add("VL_DOC", GetType(Decimal))
        Notas.Columns.Add("ISS_RET", GetType(Decimal))
        Notas.Rows.Add("0", "11111111000111", "PRESTADOR A", "RUA A", "10", "7.10", "15", 15, New Date(2024, 3, 10), 1500.55D, 30.01D)
        Notas.Rows.Add("0", "22222222000122", "PRESTADOR B", "RUA B", "20", "7.10", "16", 16, New Date(2024, 3, 11), 200.25D, 0D)
        frm.DataGridView1.DataSource = Notas.DefaultView
        Dim Textos As New List(Of String)
        Dim Responde = RespondePasta(Pasta)
        Try
            Mensagens.Durante(frm, AddressOf frm.btnExportarServTomados.PerformClick, Textos)

            ' The notes' data comes from NFServico.PopulaNFTS: Mono stops it at NFServico's database
            ' connection, before a line of the file is written.
            Assert.Contains(Textos, Function(t) t IsNot Nothing AndAlso t.Contains("OleDb") AndAlso t.Contains("MideFen.NFServico"))
            Assert.False(File.Exists(Path.Combine(Pasta, Caixa & "_ServicosTomados_3_2024.Dat")))
        Finally
            Responde.Stop()
            frm.Dispose()
            Directory.Delete(Pasta, True)
        End Try
    End Sub

End Class
