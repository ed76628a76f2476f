''' <summary>
''' Manages the digital certificates of one inbox. The Load handler asks Funcoes.BrowseInfoCertDig
''' for the stored certificates and binds them to the grid. The include button reads an A1 file and
''' saves it through Funcoes, and the delete button removes the certificate in the selected row.
''' Both re-run the Load handler afterwards to refresh the grid. The public fields are read in Load
''' and in both buttons, so the caller sets them before the form opens.
''' </summary>
Public Class frmCertDigital

    ''' <summary>
    ''' Digital certificate management, from the menu or its expiry alert (Origem "AtalhoAlerta").
    ''' </summary>
    Public DiversosConnectionStringDB2 As String = ""
    Public DiversosIDCentralizador As String = ""
    Public DiversosUsuarioLogin As String = ""
    Public WorkStation As String = ""
    Public NomeCaixaEntrada As String = ""
    Public GrupoEcomico As String = ""
    Public CaixaEntrada As String = ""
    Public Origem As String = ""
    Dim Funcoes As New MideFen.TORROREXMonitorFuncoes

    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Lists the certificates kept in the library for the inbox, with their serial number and validity.
    ''' </summary>
    Private Sub frmCertDigital_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        lblInfo.Text = "Caixa de Entrada: " & NomeCaixaEntrada & "   Grupo Econômico: " & GrupoEcomico & "   Estação: " & WorkStation
        Dim msgErro As String = "", Registros As String = ""
        ' This combo is never placed on the form. It only carries the inbox name into
        ' BrowseInfoCertDig.
        Dim Combo As New ToolStripComboBox
        Combo.Text = NomeCaixaEntrada
        Dim Tabela As New DataTable
        ' Each record's pipe-separated values are placed into these columns by position, so the
        ' column order must follow the field order in Registros.
        For Each Coluna As String In "CaixaEntrada|NomeCaixaEntrada|CNPJ|DataInclusao|EstacaoInclusao|UsuarioInclusao|DataInicioValidade|DataFinalValidade|SerialNumber|SubjectName|TipoCertificado|LocalServer".Split("|")
            Tabela.Columns.Add(Coluna)
        Next
        If Not Funcoes.BrowseInfoCertDig(msgErro, Registros, DiversosConnectionStringDB2, DiversosIDCentralizador, Combo, "", "", "", DiversosUsuarioLogin) Then
            MsgBox(msgErro, MsgBoxStyle.Exclamation, "MENSAGEM")
        ElseIf Registros.Length <> 0 Then
            ' Records are separated by line feeds, and each one becomes one row.
            For Each Linha As String In Registros.Split(vbLf)
                Tabela.Rows.Add(Linha.Split("|"))
            Next
        End If
        DataGridView1.DataSource = Tabela
    End Sub

    ''' <summary>
    ''' Stores an A1 certificate file (.pfx) with its password in the library of the inbox.
    ''' </summary>
    Private Sub btnIncluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIncluir.Click
        Dim Arquivo As New OpenFileDialog
        Arquivo.Filter = "Certificado A1|*.pfx;*.p12"
        If Arquivo.ShowDialog() <> DialogResult.OK Then Exit Sub
        ' InputBox returns an empty string on cancel. A wrong or empty password makes the
        ' certificate constructor throw, and the Catch below reports it.
        Dim Senha As String = InputBox("Senha do Certificado:", "Incluir Certificado")
        Dim msgErro As String = ""
        Try
            Dim Bytes() As Byte = System.IO.File.ReadAllBytes(Arquivo.FileName)
            Dim Cert As New System.Security.Cryptography.X509Certificates.X509Certificate2(Bytes, Senha)
            ' Mid passes the first eight characters of the inbox. For example, "12345678000199"
            ' becomes "12345678".
            Funcoes.SalvarCertificado(msgErro, DiversosConnectionStringDB2, My.Settings.ConnectionStringDB, "A1", Cert.SerialNumber, Cert.NotBefore.ToString, Cert.NotAfter.ToString, Cert.Subject, Senha, Bytes, DiversosIDCentralizador, CaixaEntrada, Mid(CaixaEntrada, 1, 8), CaixaEntrada, WorkStation, DiversosUsuarioLogin)
            MsgBox("Certificado Incluído!", MsgBoxStyle.Information, "MENSAGEM")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        End Try
        ' The grid is reloaded after a success or an error, but not when the file dialog is
        ' cancelled.
        frmCertDigital_Load(sender, e)
    End Sub

    Private Sub btnExcluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcluir.Click
        If DataGridView1.CurrentRow Is Nothing Then Exit Sub
        Dim Linha As DataGridViewRow = DataGridView1.CurrentRow
        If MsgBox("Excluir o Certificado " & Linha.Cells("SerialNumber").Value & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MENSAGEM") = MsgBoxResult.No Then Exit Sub
        Try
            ' The inbox is taken from the grid row rather than from the form's CaixaEntrada field.
            Funcoes.ExcluirCertificado(DiversosConnectionStringDB2, DiversosIDCentralizador, Linha.Cells("CaixaEntrada").Value, Linha.Cells("SerialNumber").Value)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "MENSAGEM")
        End Try
        frmCertDigital_Load(sender, e)
    End Sub

End Class
