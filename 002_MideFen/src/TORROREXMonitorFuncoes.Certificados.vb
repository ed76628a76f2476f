Imports System.Data.OleDb
Imports System.Security.Cryptography.X509Certificates

Partial Public Class TORROREXMonitorFuncoes
    ''' <summary>
    ''' Com GCD = "S" a caixa de entrada guarda o seu certificado no servidor (SalvarCertificado):
    ''' traz o certificado válido hoje, que não seja A3, do Centralizador e da caixa (CNPJ raiz, 8
    ''' dígitos), com a senha que FormatCriptoInfoCliente devolve. Com outro GCD não mexe no
    ''' certificado. Sem certificado válido lança exceção, que os chamadores tratam.
    ''' </summary>
    Public Sub RecuperaCertificadoProprioNoServidor(ByVal GCD As String, ByRef oCertificado As X509Certificate2, ByVal Centralizador As String, ByVal CaixaEntradaRaiz As String, ByVal SerialNumber As String, ByVal ConnectionStringDB2 As String, ByVal CaixaEntrada As String)
        If GCD <> "S" Then Exit Sub
        Dim cn As New OleDbConnection(ConnectionStringDB2)
        Dim cmd As New OleDbCommand
        Dim Senha As String = ""
        Dim btCertificado() As Byte = New Byte() {}
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            cmd.Connection = cn
            cmd.CommandText = "select * from TORROREXCertificadosPublicosClientes WITH (nolock)" &
                              " where Centralizador = ? and CaixaEntrada = ?" &
                              " and GETDATE() between DataInicioValidade and DataFinalValidade" &
                              " and TipoCertificado <> 'A3'"
            cmd.Parameters.AddWithValue("?", If(Centralizador, ""))
            cmd.Parameters.AddWithValue("?", If(CaixaEntradaRaiz, ""))
            If SerialNumber.Trim.Length <> 0 Then
                cmd.CommandText &= " and SerialNumber = ?"
                cmd.Parameters.AddWithValue("?", SerialNumber)
            End If
            cmd.CommandText &= " order by DataFinalValidade desc"
            Dim dr As OleDbDataReader = cmd.ExecuteReader
            If dr.Read Then
                Senha = dr.Item("Senha").ToString()
                btCertificado = CType(dr.Item("RawData"), Byte())
            End If
            dr.Close()
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
        End Try
        If btCertificado.Length = 0 Then
            Throw New Exception("Certificado Digital Válido Não Encontrado no Servidor para a Caixa de Entrada: " & CaixaEntrada)
        End If
        oCertificado = New X509Certificate2(btCertificado, FormatCriptoInfoCliente(Senha, False))
    End Sub
End Class
