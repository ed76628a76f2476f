Imports System.Windows.Forms

Partial Public Class ArquivoNFE

    ''' <summary>
    ''' Writes the stored XML (NFEXML.ConteudoXML) of each note selected in the grid to the folder,
    ''' named after its access key: with the "-nfe" suffix GerarXML uses, or the key alone when the
    ''' simplified name is asked for. A note with no stored XML writes no file.
    ''' </summary>
    Public Sub NF_MontaArquivoXMLOriginal(ByRef DataGridView1 As DataGridView, ByVal Identificacao As String, ByVal PastaXML As String, ByVal ExcluirArquivos As Boolean, ByVal NomeSimplificado As Boolean)
        Dim ConteudoXML As String = ""
        Dim ProtocoloXMLCancel As String = ""
        Try
            If ExcluirArquivos Then
                For Each Arquivo As String In System.IO.Directory.GetFiles(PastaXML, "*.xml")
                    System.IO.File.Delete(Arquivo)
                Next
            End If

            DB.ConnectionString = My.Settings.ConnectionStringDB
            If DB.State = ConnectionState.Closed Then DB.Open()
            For i = 0 To DataGridView1.SelectedRows.Count - 1
                Dim ChaveAcessoNFE As String = DataGridView1.SelectedRows(i).Cells("ChaveAcessoNFE").Value.ToString.Trim
                Funcoes.ARCHIVE_XMLNFE(cmd, ChaveAcessoNFE, ConteudoXML, ProtocoloXMLCancel)
                If ConteudoXML.Length <> 0 Then
                    System.IO.File.WriteAllText(PastaXML & ChaveAcessoNFE & IIf(NomeSimplificado, "", "-nfe") & ".XML", ConteudoXML, System.Text.Encoding.UTF8)
                End If
            Next
        Finally
            If DB.State = ConnectionState.Open Then DB.Close()
        End Try
    End Sub

End Class
