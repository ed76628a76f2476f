Imports System.Windows.Forms

' The inbox configuration screen frm02: its designer builds every control and the regime rule runs without a database (its Load lists the inboxes from the database, so the form is not shown here).
Public Class Frm02Tests

    <Fact>
    Public Sub RegimeCumulativo_BloqueiaExclusaoICMSEntradas()
        Using f As New RaldaTor.frm02
            Dim regime = CType(f.Controls.Find("cmbRegimeTributario", True)(0), ComboBox)
            Dim entradas = f.Controls.Find("cmbDeduzirICMSdePisConfinsNFEEntradas", True)(0)
            regime.Items.AddRange(New Object() {"P-Cumulativo", "R-Não Cumulativo"})
            regime.SelectedIndex = 0
            Assert.False(entradas.Enabled)
            regime.SelectedIndex = 1
            Assert.True(entradas.Enabled)
        End Using
    End Sub

    ' A save's change-log line is built also with the R-4080 nature-of-income combo left empty:
    ' its entry stays blank.
    <Fact>
    Public Sub LogDaGravacao_ComNaturezaR4080Vazia()
        Using f As New RaldaTor.frm02
            Dim Monta = GetType(RaldaTor.frm02).GetMethod("MontaStringLogCaixaEntrada", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
            Assert.Contains("NatRendPadraoR4080 =  | ", CStr(Monta.Invoke(f, Nothing)))
        End Using
    End Sub

End Class
