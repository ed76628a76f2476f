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

End Class
