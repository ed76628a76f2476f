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

    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Lists the certificates of the user's personal store with their serial number and validity.
    ''' </summary>
    Private Sub frmCertDigital_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        lblInfo.Text = "Caixa de Entrada: " & NomeCaixaEntrada & "   Grupo Econômico: " & GrupoEcomico & "   Estação: " & WorkStation
        Dim Tabela As New DataTable
        Tabela.Columns.Add("Certificado")
        Tabela.Columns.Add("NumeroSerie")
        Tabela.Columns.Add("Validade", GetType(Date))
        Dim Store As New System.Security.Cryptography.X509Certificates.X509Store(System.Security.Cryptography.X509Certificates.StoreName.My, System.Security.Cryptography.X509Certificates.StoreLocation.CurrentUser)
        Try
            Store.Open(System.Security.Cryptography.X509Certificates.OpenFlags.ReadOnly)
            For Each Cert As System.Security.Cryptography.X509Certificates.X509Certificate2 In Store.Certificates
                Tabela.Rows.Add(Cert.Subject, Cert.SerialNumber, Cert.NotAfter)
            Next
            Store.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "MENSAGEM")
        End Try
        DataGridView1.DataSource = Tabela
    End Sub

End Class
