Imports System.Windows.Forms

' The product filters of the validation monitor follow the item row the user is on.
Public Class ValidacaoTests

    <Fact>
    Public Sub FiltrosProduto_SeguemOItemCorrente()
        Using frm As New RaldaTor.frmRFDMonitorValidacaoNova
            frm.Show()
            Dim C = Function(Nome As String) frm.Controls.Find(Nome, True)(0)
            Dim Grid As DataGridView = C("DataGridItens")
            Dim EAN As CheckBox = C("chkFiltroEAN"), NCM As CheckBox = C("chkFiltroNCM"), Desc As CheckBox = C("chkFiltroDesc"), EANTrib As CheckBox = C("chkFiltroEANTrib")
            Dim Itens As New System.Data.DataTable("TabItens")
            For Each Coluna In {"EAN", "EANTRIB", "NCM", "Descricao", "Unidade"}
                Itens.Columns.Add(Coluna)
            Next
            Itens.Rows.Add("", "", "27101259", "GASOLINA COMUM", "LT")
            Itens.Rows.Add("7891000100103", "17891000100100", "", "OLEO 1L", "UN")
            Grid.DataSource = Itens

            Grid.CurrentCell = Grid.Rows(0).Cells(0)
            EAN.Checked = True
            Assert.False(EAN.Checked)                ' the item has no EAN to search by
            EANTrib.Checked = True
            Assert.False(EANTrib.Checked)            ' nor a taxable EAN
            Desc.Checked = True
            Assert.Equal("GASOLINA COMUM", C("txtFiltroDesc").Text)
            Assert.False(EAN.Enabled)

            Grid.CurrentCell = Grid.Rows(1).Cells(0)
            Assert.False(Desc.Checked)               ' another row clears the filters
            EAN.Checked = True
            Assert.True(EAN.Checked)
            Assert.False(NCM.Enabled)
            Assert.False(Desc.Enabled)
            EAN.Checked = False
            EANTrib.Checked = True
            Assert.True(EANTrib.Checked)

            Grid.CurrentCell = Grid.Rows(0).Cells(0)
            Assert.False(EANTrib.Checked)            ' the taxable-EAN filter is cleared too
        End Using
    End Sub

    ' The ECF validation screen lists a folder's files, leaving out those already chosen.
    <Fact>
    Public Sub Valida_ListaSoArquivosNaoEscolhidos()
        Dim Pasta = IO.Path.Combine(IO.Path.GetTempPath(), "valida_" & Guid.NewGuid.ToString("N"))
        IO.Directory.CreateDirectory(Pasta)
        IO.File.WriteAllText(IO.Path.Combine(Pasta, "A.txt"), "E01")
        IO.File.WriteAllText(IO.Path.Combine(Pasta, "B.txt"), "E01")
        Using frm As New RaldaTor.frmValida
            frm.Show()
            Dim C = Function(Nome As String) frm.Controls.Find(Nome, True)(0)
            CType(C("ListView2"), ListView).Items.Add(IO.Path.Combine(Pasta, "A.txt"))
            C("txtPathCaixaEntrada").Text = Pasta
            CType(C("chkAtivarFiltro"), CheckBox).Checked = False   ' refreshes the folder list
            Dim Lista As ListView = C("ListView1")
            Assert.Equal(1, Lista.Items.Count)
            Assert.Equal(IO.Path.Combine(Pasta, "B.txt"), Lista.Items(0).Text)
        End Using
        IO.Directory.Delete(Pasta, True)
    End Sub

    ' The E01 check of the validation reports a bad SB recording time once, under the time (c9), not the date (c8).
    <Fact>
    Public Sub Valida_E01HoraInvalidaDoSB()
        Dim E01 As New System.Data.DataTable("E01")   ' as LerArquivoECF gives it: c1.., SeqRegistro
        For c = 1 To 18
            E01.Columns.Add("c" & c)
        Next
        E01.Columns.Add("SeqRegistro")
        Dim Linha = E01.NewRow
        Linha("c8") = "01/02/2023"
        Linha("c9") = "25:61:00"
        Linha("SeqRegistro") = "2"
        E01.Rows.Add(Linha)
        Dim Rel As System.Data.DataTable = Activator.CreateInstance(GetType(RaldaTor.frmValida).Assembly.GetType("RaldaTor.GDFE_Relatorios+GDFE_relatorioDataTable"))   ' the validation's report table
        Using frm As New RaldaTor.frmValida
            GetType(RaldaTor.frmValida).GetMethod("CriticarE01", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(frm, {E01, Rel, "01/02/2023"})
        End Using
        Dim Achados = Rel.Rows.Cast(Of System.Data.DataRow).Select(Function(r) r("obs1").ToString)
        Assert.Equal(1, Achados.Count(Function(o) o = "9 - Hora da gravação do SB"))
        Assert.DoesNotContain("8 - Data da gravação do SB", Achados)
    End Sub

End Class
