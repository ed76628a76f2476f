Imports System.Windows.Forms
Imports RaldaTor

' frmNF, as the menu's NF-e listing opens it: unchecking "por responsabilidade" (as its cancel
' button does) drops the protocol and justification typed for the manifestation.
Public Class DocumentosTests

    <Fact>
    Public Sub DesmarcarPorResponsabilidade_LimpaProtocoloEJustificativa()
        Using Form As New frmNF
            Dim Chk As CheckBox = Form.Controls.Find("ChkPorResponsabilidade", True)(0)
            Dim Justificativa As Control = Form.Controls.Find("txtJustificativaManual", True)(0)
            Dim Protocolo As ToolStripItem = CType(Form.Controls.Find("TooBarManifestacao", True)(0), ToolStrip).Items("txtProtocoloSefaz")
            Chk.CheckState = CheckState.Checked
            Protocolo.Text = "135240000000001"
            Justificativa.Text = "Operação confirmada por telefone"
            Chk.CheckState = CheckState.Unchecked
            Assert.Equal("", Justificativa.Text)
            Assert.Equal("", Protocolo.Text)
        End Using
    End Sub

End Class
