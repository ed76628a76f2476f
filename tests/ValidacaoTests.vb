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

End Class
