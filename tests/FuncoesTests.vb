Imports MideFen

' The shared functions of 002_MideFen that the program's screens call through a Funcoes field.
Public Class FuncoesTests

    <Fact>
    Public Sub CodigoUFCodigo_ConverteNosDoisSentidos()
        Dim Funcoes As New TORROREXMonitorFuncoes
        Assert.Equal("SP", Funcoes.CodigoUFCodigo("35"))
        Assert.Equal("35", Funcoes.CodigoUFCodigo("SP"))
        Assert.Equal("", Funcoes.CodigoUFCodigo(" 35"))
    End Sub

    <Fact>
    Public Sub CalculaDigitoEAN_EAN8ComZeroInicial()
        Dim Funcoes As New TORROREXMonitorFuncoes
        Assert.Equal("5", Funcoes.CalculaDigitoEAN("01234565"))
    End Sub

    <Fact>
    Public Sub RetornaProviderExcel_OpcoesDoExcelEmExtendedProperties()
        Dim Funcoes As New TORROREXMonitorFuncoes
        Dim Conexao As New System.Data.Common.DbConnectionStringBuilder With {.ConnectionString = Funcoes.RetornaProviderExcel("C:\Planilhas\Plan.xlsx ")}
        Assert.Equal("Excel 12.0;HDR=YES", Conexao("Extended Properties"))
        Assert.Equal("C:\Planilhas\Plan.xlsx", Conexao("Data Source"))
    End Sub

    <Fact>
    Public Sub ZipUnzip_ArquivoQueNaoEGzip_NaoFicaPreso()
        ' The manifest download unpacks the returned file; when that file is no gzip the call
        ' fails, and the file can then be written again.
        Dim Arquivo As String = System.IO.Path.GetTempFileName()
        System.IO.File.WriteAllText(Arquivo, "<retDistDFeInt/>")
        Assert.ThrowsAny(Of Exception)(Sub() Call New TORROREXMonitorFuncoes().ZipUnzip("D", Arquivo, ""))
        Using Escrita As New System.IO.FileStream(Arquivo, System.IO.FileMode.Open, System.IO.FileAccess.Write, System.IO.FileShare.None)
        End Using
        System.IO.File.Delete(Arquivo)
    End Sub

    <Fact>
    Public Sub NFESimpleHash_HashComSaltConfereNaVerificacao()
        ' The Base64 hash carries its salt; verifying the same text reads the salt back from it.
        Dim Hash As String = NFESimpleHash.ComputeHash("texto", "SHA256", False, Nothing)
        Assert.True(NFESimpleHash.VerifyHash("texto", "SHA256", Hash))
    End Sub

End Class
