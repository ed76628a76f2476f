Imports System.Security.Cryptography.X509Certificates

' Stand-in: the maker's own public certificate, which the callers use to query Sefaz on a
' customer's behalf, is kept on the maker's servers (the callers name its database server), and
' nothing in this repository says where or how. It can't be had here, so this always refuses:
' the callers' own error handling takes over, as with any certificate that can't be found.
Partial Public Class TORROREXMonitorFuncoes

    Public Sub RecuperaCertificadoPublicoTelveza(ByRef Certificado As X509Certificate2, ByVal ServidorDeBancoDeDados As String, ByVal ConnectionStringDB2 As String)
        Throw New Exception("Certificado público não disponível.")
    End Sub

End Class
